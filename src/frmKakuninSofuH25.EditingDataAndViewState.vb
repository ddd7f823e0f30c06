' Copies what the user entered on the sheet into an office record passed by reference. It also
' keeps the title, the "currently editing" label and the page menus and toolbar buttons in step
' with the shared CurrentPage, CurrentMaxPage and DefMaxPage values. SaveEditingEigyoshoData reads
' text boxes, combo boxes and check boxes, turns dates and numbers into stored values, and packs
' check flags into "#"-joined strings; it returns False after showing a message if anything
' throws. Several sections are read only while their panel is visible, so fields behind hidden
' panels keep whatever the record already held. SetViewFuncStatus and SetPageEditFuncStatus only
' set Enabled and Text properties, and their bAllLock argument switches the whole group off.
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

#Region " ツールバーコントロール定義 "
#End Region

#Region " メニューコントロール定義 "

    ' 「Page編集」 メニュー

    ' 「表示」 メニュー

#End Region

#Region "| 画面の保存データの操作 |"

    '**********************************************************************
    '  処理内容  : 保存している全営業所データの編集中営業所データに更新を取り込む
    '              -------------------------------------------------
    '              - シートの編集内容を保存
    '    引数    : ByRef EditingEigyoshoData As EigyoshoDataRec
    '                    : 編集中の営業所保存用変数（ByRefよる内容の変更）
    '**********************************************************************
    Private Function SaveEditingEigyoshoData(ByRef EditingEigyoshoData As EigyoshoDataRec) As Boolean
        ' iRet is not a status code here; it is reused only as the loop counter when the
        ' experience flags are rejoined.
        Dim iRet As Integer
        Try
            ' The wait cursor is put back to Default on both the success path and the Catch path,
            ' so every exit restores it.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '-------------------------
            '- シートの編集内容を保存
            '-------------------------
            '申請（決定）日
            If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                ' Only text that IsDate2 accepts is converted; anything else, including an empty
                ' box, clears the stored date with Nothing instead of keeping the old value.
                EditingEigyoshoData.dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
            Else
                EditingEigyoshoData.dSubmitDate = Nothing
            End If

            ' When pnlKyokaNum is hidden, the code, the two permit flags, the year and the number
            ' are left exactly as they were in the record.
            If pnlKyokaNum.Visible = True Then
                '県細目コード
                EditingEigyoshoData.sMinCode = cboMinCode.Text
                '許可証番号
                If chkPmt0.Checked = True Then
                    ' Check boxes in this section are stored as the integers 1 and 0, unlike the
                    ' later sections, which store "1"/"0" text.
                    EditingEigyoshoData.iPmtCheck0 = 1
                Else
                    EditingEigyoshoData.iPmtCheck0 = 0
                End If
                If chkPmt1.Checked = True Then
                    EditingEigyoshoData.iPmtCheck1 = 1
                Else
                    EditingEigyoshoData.iPmtCheck1 = 0
                End If
                ' OrElse short-circuits, so CInt runs only on text IsNumeric accepted. Valid
                ' values 0 to 99 are zero-padded to two digits, for example "7" gives "07", while
                ' "100" or "abc" store an empty string. CInt rounds, so "3.6" is stored as "04". A
                ' numeric value too large for Integer makes CInt throw, which lands in the Catch
                ' and returns False.
                If (IsNumeric(txtPmtYear.Text) = False) OrElse (CInt(txtPmtYear.Text) < 0) OrElse (99 < CInt(txtPmtYear.Text)) Then
                    EditingEigyoshoData.sPmtYear = ""
                Else
                    EditingEigyoshoData.sPmtYear = CInt(txtPmtYear.Text).ToString("00")
                End If
                ' Same rule with a six-digit range: "42" is stored as "000042", and anything
                ' outside 0 to 999999 or non-numeric stores "".
                If (IsNumeric(txtPmtNo.Text) = False) OrElse (CInt(txtPmtNo.Text) < 0) OrElse (999999 < CInt(txtPmtNo.Text)) Then
                    EditingEigyoshoData.sPmtNo = ""
                Else
                    EditingEigyoshoData.sPmtNo = CInt(txtPmtNo.Text).ToString("000000")
                End If
            End If

            '営業所名等
            EditingEigyoshoData.sOfficeName = Trim(txtOfficeName.Text)
            EditingEigyoshoData.sOfficeAddress = Trim(txtOfficeAddress.Text)

            ' The pnlSekininsha and pnlShiyonin blocks write the same sKeiShiyo fields. If both
            ' panels were visible, the later pnlShiyonin block would overwrite these values.
            If pnlSekininsha.Visible = True Then
                '証明書使用者
                '生年月日
                EditingEigyoshoData.sKeiShiyoName = Trim(cboSekininshaName.Text)
                If IsDate2(Trim(txtSekininshaBirthday.Text)) = True Then
                    EditingEigyoshoData.dKeiShiyoBirthday = CDate2(Trim(txtSekininshaBirthday.Text))
                Else
                    EditingEigyoshoData.dKeiShiyoBirthday = Nothing
                End If
                '住民票コード
                Dim sJuminhyo As String = ""
                ' Each document entry is stored as "flag#text": a checked box with "abc" gives
                ' "1#abc", and an unchecked box with an empty box gives "0#".
                If chkSekininshaJuminhyo.Checked = True Then
                    sJuminhyo = "1"
                Else
                    sJuminhyo = "0"
                End If
                sJuminhyo = sJuminhyo & "#" & Trim(txtSekininshaJuminhyoOr.Text)
                EditingEigyoshoData.sKeiShiyoJuminhyo = sJuminhyo
                '保険証コード
                Dim sHoken As String = ""
                If chkSekininshaHoken.Checked = True Then
                    sHoken = "1"
                Else
                    sHoken = "0"
                End If
                sHoken = sHoken & "#" & Trim(txtSekininshaHokenOr.Text)
                EditingEigyoshoData.sKeiShiyoHoken = sHoken
                '登記事項証明書コード
                Dim sToki As String = ""
                If chkSekininshaToki.Checked = True Then
                    sToki = "1"
                Else
                    sToki = "0"
                End If
                sToki = sToki & "#" & Trim(txtSekininshaTokiOr.Text)
                EditingEigyoshoData.sKeiShiyoToki = sToki
                '許可通知書コード
                Dim sKyoka As String = ""
                If chkSekininshaKyoka.Checked = True Then
                    sKyoka = "1"
                Else
                    sKyoka = "0"
                End If
                sKyoka = sKyoka & "#" & Trim(txtSekininshaKyokaOr.Text)
                EditingEigyoshoData.sKeiShiyoKyoka = sKyoka
            End If

            ' This block fills the same name, birthday, residence record and insurance fields as
            ' the block above, from different controls. It has no registry or permit entries, but
            ' it also sets sKeiShiyoIninjo.
            If pnlShiyonin.Visible = True Then
                '証明書使用者
                '生年月日
                EditingEigyoshoData.sKeiShiyoName = Trim(cboShiyoninName.Text)
                If IsDate2(Trim(txtShiyoninBirthday.Text)) = True Then
                    EditingEigyoshoData.dKeiShiyoBirthday = CDate2(Trim(txtShiyoninBirthday.Text))
                Else
                    EditingEigyoshoData.dKeiShiyoBirthday = Nothing
                End If
                '住民票コード
                Dim sJuminhyo As String = ""
                If chkShiyoninJuminhyo.Checked = True Then
                    sJuminhyo = "1"
                Else
                    sJuminhyo = "0"
                End If
                sJuminhyo = sJuminhyo & "#" & Trim(txtShiyoninJuminhyoOr.Text)
                EditingEigyoshoData.sKeiShiyoJuminhyo = sJuminhyo
                '保険証コード
                Dim sHoken As String = ""
                If chkShiyoninHoken.Checked = True Then
                    sHoken = "1"
                Else
                    sHoken = "0"
                End If
                sHoken = sHoken & "#" & txtShiyoninHokenOr.Text     '現在保険証は存在しない
                EditingEigyoshoData.sKeiShiyoHoken = sHoken
                '委任状
                If chkShiyoninIninjo.Checked = True Then
                    ' The power-of-attorney flag is a bare "1" or "0" with no "#" text part.
                    EditingEigyoshoData.sKeiShiyoIninjo = "1"
                Else
                    EditingEigyoshoData.sKeiShiyoIninjo = "0"
                End If
            End If

            '専任技術者０
            Dim sWork As String
            ' Technicians 0 to 2 are always saved; technician 3 is saved only while pnlSennin3 is
            ' visible.
            EditingEigyoshoData.sSenninName(0) = Trim(cboSenninName0.Text)
            '生年月日
            If IsDate2(Trim(txtSenninBirthday0.Text)) = True Then
                EditingEigyoshoData.dSenninBirthday(0) = CDate2(Trim(txtSenninBirthday0.Text))
            Else
                EditingEigyoshoData.dSenninBirthday(0) = Nothing
            End If
            '住民票コード
            If chkSenninJuminhyo0.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninJuminhyoOr0.Text)
            EditingEigyoshoData.sSenninJuminhyo(0) = sWork
            '保険証コード
            If chkSenninHoken0.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninHokenOr0.Text)
            EditingEigyoshoData.sSenninHoken(0) = sWork
            '実務経験
            sWork = ""
            ' The previously stored experience string is split first, so any slot this screen does
            ' not write keeps its earlier value when the string is rebuilt.
            Dim sSenninKeiken() As String = Split(EditingEigyoshoData.sSenninKeiken(0), "#")
            'NOTE: 実務経験は住宅のみ３つにする。
            If (sSenninKeiken.Length < 4) Then
                ' ReDim without Preserve throws away every element already read, leaving four
                ' empty (Nothing) slots. For example, a stored "1#0" is discarded, and a non-109
                ' save with only the first box checked gives "1###0".
                ReDim sSenninKeiken(3)
            End If
            ' When PrefCode is 109, three check boxes fill slots 1 to 3 and slot 0 is left as
            ' read. Otherwise two check boxes fill slots 0 and 3, and slots 1 and 2 are left as
            ' read.
            If (PrefCode = 109) Then
                If chkSenninKeiken0_0.Checked = True Then
                    sSenninKeiken(1) = "1"
                Else
                    sSenninKeiken(1) = "0"
                End If
                If chkSenninKeiken0_1.Checked = True Then
                    sSenninKeiken(2) = "1"
                Else
                    sSenninKeiken(2) = "0"
                End If
                If chkSenninKeiken0_2.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            Else
                If chkSenninKeiken0_0.Checked = True Then
                    sSenninKeiken(0) = "1"
                Else
                    sSenninKeiken(0) = "0"
                End If
                If chkSenninKeiken0_1.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            End If
            ' Rejoins every element with "#" and no leading separator, for example
            ' {"0","1","1","0"} gives "0#1#1#0". A stored string with more than four parts keeps
            ' its extra parts.
            For iRet = 0 To sSenninKeiken.Length - 1
                If iRet = 0 Then
                    sWork = sSenninKeiken(iRet)
                Else
                    sWork = sWork & "#" & sSenninKeiken(iRet)
                End If
            Next
            EditingEigyoshoData.sSenninKeiken(0) = sWork

            '専任技術者１
            EditingEigyoshoData.sSenninName(1) = Trim(cboSenninName1.Text)
            '生年月日
            If IsDate2(Trim(txtSenninBirthday1.Text)) = True Then
                EditingEigyoshoData.dSenninBirthday(1) = CDate2(Trim(txtSenninBirthday1.Text))
            Else
                EditingEigyoshoData.dSenninBirthday(1) = Nothing
            End If
            '住民票コード
            If chkSenninJuminhyo1.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninJuminhyoOr1.Text)
            EditingEigyoshoData.sSenninJuminhyo(1) = sWork
            '保険証コード
            If chkSenninHoken1.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninHokenOr1.Text)
            EditingEigyoshoData.sSenninHoken(1) = sWork
            '実務経験
            sWork = ""
            ' Technician 1 repeats the technician 0 steps on slot 1, with its own check boxes.
            sSenninKeiken = Split(EditingEigyoshoData.sSenninKeiken(1), "#")
            'NOTE: 実務経験は住宅のみ３つにする。
            If (sSenninKeiken.Length < 4) Then
                ' As for technician 0, a stored string with fewer than four parts is replaced by
                ' four empty slots, not padded.
                ReDim sSenninKeiken(3)
            End If
            ' The same PrefCode 109 slot mapping as technician 0 applies to these check boxes.
            If (PrefCode = 109) Then
                If chkSenninKeiken1_0.Checked = True Then
                    sSenninKeiken(1) = "1"
                Else
                    sSenninKeiken(1) = "0"
                End If
                If chkSenninKeiken1_1.Checked = True Then
                    sSenninKeiken(2) = "1"
                Else
                    sSenninKeiken(2) = "0"
                End If
                If chkSenninKeiken1_2.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            Else
                If chkSenninKeiken1_0.Checked = True Then
                    sSenninKeiken(0) = "1"
                Else
                    sSenninKeiken(0) = "0"
                End If
                If chkSenninKeiken1_1.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            End If
            For iRet = 0 To sSenninKeiken.Length - 1
                If iRet = 0 Then
                    sWork = sSenninKeiken(iRet)
                Else
                    sWork = sWork & "#" & sSenninKeiken(iRet)
                End If
            Next
            EditingEigyoshoData.sSenninKeiken(1) = sWork

            '専任技術者２
            EditingEigyoshoData.sSenninName(2) = Trim(cboSenninName2.Text)
            '生年月日
            If IsDate2(Trim(txtSenninBirthday2.Text)) = True Then
                EditingEigyoshoData.dSenninBirthday(2) = CDate2(Trim(txtSenninBirthday2.Text))
            Else
                EditingEigyoshoData.dSenninBirthday(2) = Nothing
            End If
            '住民票コード
            If chkSenninJuminhyo2.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninJuminhyoOr2.Text)
            EditingEigyoshoData.sSenninJuminhyo(2) = sWork
            '保険証コード
            If chkSenninHoken2.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            sWork = sWork & "#" & Trim(txtSenninHokenOr2.Text)
            EditingEigyoshoData.sSenninHoken(2) = sWork
            '実務経験
            sWork = ""
            ' Technician 2 repeats the same split, reset, fill and rejoin steps on slot 2.
            sSenninKeiken = Split(EditingEigyoshoData.sSenninKeiken(2), "#")
            'NOTE: 実務経験は住宅のみ３つにする。
            If (sSenninKeiken.Length < 4) Then
                ReDim sSenninKeiken(3)
            End If
            If (PrefCode = 109) Then
                If chkSenninKeiken2_0.Checked = True Then
                    sSenninKeiken(1) = "1"
                Else
                    sSenninKeiken(1) = "0"
                End If
                If chkSenninKeiken2_1.Checked = True Then
                    sSenninKeiken(2) = "1"
                Else
                    sSenninKeiken(2) = "0"
                End If
                If chkSenninKeiken2_2.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            Else
                If chkSenninKeiken2_0.Checked = True Then
                    sSenninKeiken(0) = "1"
                Else
                    sSenninKeiken(0) = "0"
                End If
                If chkSenninKeiken2_1.Checked = True Then
                    sSenninKeiken(3) = "1"
                Else
                    sSenninKeiken(3) = "0"
                End If
            End If
            For iRet = 0 To sSenninKeiken.Length - 1
                If iRet = 0 Then
                    sWork = sSenninKeiken(iRet)
                Else
                    sWork = sWork & "#" & sSenninKeiken(iRet)
                End If
            Next
            EditingEigyoshoData.sSenninKeiken(2) = sWork

            ' Slot 3 of every technician array is written only here, so while the panel is hidden
            ' the fourth technician's stored data is left untouched.
            If pnlSennin3.Visible = True Then
                '専任技術者３
                EditingEigyoshoData.sSenninName(3) = Trim(cboSenninName3.Text)
                '生年月日
                If IsDate2(Trim(txtSenninBirthday3.Text)) = True Then
                    EditingEigyoshoData.dSenninBirthday(3) = CDate2(Trim(txtSenninBirthday3.Text))
                Else
                    EditingEigyoshoData.dSenninBirthday(3) = Nothing
                End If
                '住民票コード
                If chkSenninJuminhyo3.Checked = True Then
                    sWork = "1"
                Else
                    sWork = "0"
                End If
                sWork = sWork & "#" & Trim(txtSenninJuminhyoOr3.Text)
                EditingEigyoshoData.sSenninJuminhyo(3) = sWork
                '保険証コード
                If chkSenninHoken3.Checked = True Then
                    sWork = "1"
                Else
                    sWork = "0"
                End If
                sWork = sWork & "#" & Trim(txtSenninHokenOr3.Text)
                EditingEigyoshoData.sSenninHoken(3) = sWork
                '実務経験
                sWork = ""
                ' Same split, reset-to-four and PrefCode-dependent fill as the first three
                ' technicians.
                sSenninKeiken = Split(EditingEigyoshoData.sSenninKeiken(3), "#")
                'NOTE: 実務経験は住宅のみ３つにする。
                If (sSenninKeiken.Length < 4) Then
                    ReDim sSenninKeiken(3)
                End If
                If (PrefCode = 109) Then
                    If chkSenninKeiken3_0.Checked = True Then
                        sSenninKeiken(1) = "1"
                    Else
                        sSenninKeiken(1) = "0"
                    End If
                    If chkSenninKeiken3_1.Checked = True Then
                        sSenninKeiken(2) = "1"
                    Else
                        sSenninKeiken(2) = "0"
                    End If
                    If chkSenninKeiken3_2.Checked = True Then
                        sSenninKeiken(3) = "1"
                    Else
                        sSenninKeiken(3) = "0"
                    End If
                Else
                    If chkSenninKeiken3_0.Checked = True Then
                        sSenninKeiken(0) = "1"
                    Else
                        sSenninKeiken(0) = "0"
                    End If
                    If chkSenninKeiken3_1.Checked = True Then
                        sSenninKeiken(3) = "1"
                    Else
                        sSenninKeiken(3) = "0"
                    End If
                End If

                For iRet = 0 To sSenninKeiken.Length - 1
                    If iRet = 0 Then
                        sWork = sSenninKeiken(iRet)
                    Else
                        sWork = sWork & "#" & sSenninKeiken(iRet)
                    End If
                Next
                EditingEigyoshoData.sSenninKeiken(3) = sWork
            End If

            '保険加入関係書類
            If pnlHokenKanyu.Visible = True Then
                ' Two flags in fixed order, receipt then notice, for example "1#0" when only the
                ' first box is checked; skipped entirely while pnlHokenKanyu is hidden.
                Dim sHokenKanyu As String = ""
                If chkHokenKanyuRyoshusho.Checked = True Then
                    sHokenKanyu = "1"
                Else
                    sHokenKanyu = "0"
                End If
                If chkHokenKanyuTsuchisho.Checked = True Then
                    sHokenKanyu = sHokenKanyu & "#1"
                Else
                    sHokenKanyu = sHokenKanyu & "#0"
                End If
                EditingEigyoshoData.sHokenKanyu = sHokenKanyu
            End If

            '提出書類
            sWork = ""
            ' Four office-document flags are always saved in the fixed order registry, photo,
            ' lease, map; for example, only photo and map checked gives "0#1#0#1".
            If chkOfficeDocToki.Checked = True Then
                sWork = "1"
            Else
                sWork = "0"
            End If
            If chkOfficeDocPic.Checked = True Then
                sWork = sWork & "#1"
            Else
                sWork = sWork & "#0"
            End If
            If chkOfficeDocChintai.Checked = True Then
                sWork = sWork & "#1"
            Else
                sWork = sWork & "#0"
            End If
            If chkOfficeDocMap.Checked = True Then
                sWork = sWork & "#1"
            Else
                sWork = sWork & "#0"
            End If
            EditingEigyoshoData.sOfficeDocument = sWork

            ' The cursor is reset before returning so the form is not left showing the wait
            ' cursor.
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch e As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Fields assigned before the failure are not rolled back, so the record can hold a mix
            ' of new and old values when False is returned.
            MessageBox.Show("現在編集中の営業所のページデータを保存できませんでした。　" & vbCrLf & _
                            "以下のエラーが発生しました。　" & vbCrLf & _
                            vbCrLf & _
                            e.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

#End Region

#Region " フォームビュー処理"

    ''' <summary>
    ''' データフォームビュー処理
    ''' </summary>
    Private Sub SetViewFuncStatus(Optional ByVal bAllLock As Boolean = False)
        ' Any exception in this routine is caught and ignored, so a failure just leaves the labels
        ' and buttons as they were.
        Try
            '' タイトル設定
            Dim lblTitleLabel As Label = Me.lblTitle
            ' The page counter is added only when there is more than one page, for example the
            ' title followed by "（2ページ/3ページ）" for page 2 of 3.
            If CurrentMaxPage <= 1 Then
                lblTitleLabel.Text = sDlgTitle
            Else
                lblTitleLabel.Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
            End If
            '' 位置調整
            If Me.pnlSheet.Width > lblTitleLabel.Width Then
                ' Centres the title inside pnlSheet using integer division. For example, a sheet
                ' 800 wide and a label 300 wide give Left 250; a label wider than the sheet is
                ' pinned at 20.
                lblTitleLabel.Left = (Me.pnlSheet.Width - lblTitleLabel.Width) \ 2
            Else
                lblTitleLabel.Left = 20
            End If
            lblTitleLabel.Top = 25
            ' The backing panel is given the label's size, offset 5 pixels right and down from it,
            ' so it must be placed after the label's position is final.
            Me.pnlTitleBack.SetBounds(lblTitleLabel.Left + 5, lblTitleLabel.Top + 5, lblTitleLabel.Width, lblTitleLabel.Height)
            ' Setting the local variable to Nothing only drops this reference; the label itself
            ' stays on the form.
            lblTitleLabel = Nothing

            '' 現在編集中の営業所表示の更新
            Dim lblEditingOfficeLabel As Label = Me.lblEditingOffice
            ' The main-office radio button decides the wording; otherwise the label names the
            ' selected entry of lstJuEigyosho.
            If Me.rdoEditShuEigyosho.Checked = True Then
                If CurrentMaxPage <= 1 Then
                    lblEditingOfficeLabel.Text = "主たる営業所を編集中"
                Else
                    lblEditingOfficeLabel.Text = "主たる営業所の " & CurrentPage & " ページ目を編集中"
                End If
            Else
                Dim sEigyoshoMei As String = ""
                ' With no list selection the office name is shown empty inside the quotation
                ' marks, rather than throwing.
                If Me.lstJuEigyosho.SelectedItem IsNot Nothing Then
                    sEigyoshoMei = CStr(Me.lstJuEigyosho.SelectedItem)
                End If
                If CurrentMaxPage <= 1 Then
                    lblEditingOfficeLabel.Text = "従たる営業所「" & sEigyoshoMei & "」を編集中"
                Else
                    lblEditingOfficeLabel.Text = "従たる営業所「" & sEigyoshoMei & "」の " & CurrentPage & " ページ目を編集中"
                End If
            End If
            lblEditingOfficeLabel = Nothing

            ' Locking disables the View menu and the four navigation buttons, then Exit Try skips
            ' the per-page rules below. The individual View menu items are not changed.
            If bAllLock = True Then
                mnuView.Enabled = False
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False
                tlbBtnViewNextPage.Enabled = False
                tlbBtnViewLastPage.Enabled = False
                Exit Try
            End If

            '' メニューや操作ボタンの有効無効設定
            mnuView.Enabled = True
            ' On the first page "top" and "previous" are off. "Next" and "last" depend on whether
            ' more pages follow.
            If CurrentPage <= 1 Then
                '先頭ページの場合、「先頭へ」「前のページへ」は機能無効にする
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False
                If CurrentMaxPage > 1 Then
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    ' With a single page the whole View menu is disabled instead of its items, so
                    ' the item states set earlier stay as they were.
                    mnuView.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True
                ' Past the first page, "next" and "last" stay enabled only while CurrentPage is
                ' below CurrentMaxPage. On the last page they are turned off.
                If CurrentPage < CurrentMaxPage Then
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            End If
        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ページ編集関連の機能ボタン状態設定
    ''' </summary>
    Private Sub SetPageEditFuncStatus(Optional ByVal bAllLock As Boolean = False)
        ' Exceptions are swallowed here as well; the lock branch exits early through Exit Try.
        Try
            If bAllLock = True Then
                mnuPEdit.Enabled = False
                tlbBtnInsertPage.Enabled = False
                tlbBtnAddPage.Enabled = False
                tlbBtnDeletePage.Enabled = False
                Exit Try
            End If

            mnuPEdit.Enabled = True
            ' With at most one page, delete is disabled so the last remaining page cannot be
            ' removed, while insert and add stay available.
            If CurrentMaxPage <= 1 Then
                ' 一ページしかない場合、挿入、追加可能
                ' 削除の不能とする
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True

                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False
            Else
                ' Insert and add are allowed only while the page count is below DefMaxPage. Once
                ' it reaches that limit, only delete stays enabled.
                If CurrentMaxPage < DefMaxPage Then
                    ' 一ページ以上の場合、挿入、追加、削除可能
                    mnuPEditInsertPage.Enabled = True
                    tlbBtnInsertPage.Enabled = True
                    mnuPEditAddPage.Enabled = True
                    tlbBtnAddPage.Enabled = True

                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                Else
                    ' 定義最大値の場合
                    ' 挿入、追加の不能とする
                    mnuPEditInsertPage.Enabled = False
                    tlbBtnInsertPage.Enabled = False
                    mnuPEditAddPage.Enabled = False
                    tlbBtnAddPage.Enabled = False

                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                End If
            End If

        Catch e As Exception

        End Try
    End Sub

#End Region

End Class
