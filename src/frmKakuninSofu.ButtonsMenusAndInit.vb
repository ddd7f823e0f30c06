' Handles the buttons, menus, toolbar and setup of the form that edits a main office (主たる営業所) and
' a list of secondary offices (従たる営業所). The delete, up and down buttons change the DictionaryEntry
' items in lstJuEigyosho and set bEdit, which the print and preview handlers check before offering
' to save. SaveEditingEigyoshoData reads the editing controls into an EigyoshoDataRec, and
' ShowSelectedEigyoshoData writes one back into them; the two use the same empty-date marker and
' digit formats, so a record round-trips. Print and preview set PrintRootForm and PrintCustID just
' before calling PrintPreview. The Init routines fill the combo boxes and take menu and toolbar
' images from frmIcon.imglstMain256.
Option Strict Off
Option Explicit On

Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes the selected secondary office after an OK confirmation, then either moves the
    ''' selection or, if the list is now empty, switches the right-hand pane to the caution panel.
    ''' Any exception is caught and dropped without a message, so a failure part-way leaves the list
    ''' and panels as far as they got.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim EigyoData As DictionaryEntry
        Dim lstEigyoBox As ListBox
        Dim oldIndex As Integer

        Try
            lstEigyoBox = lstJuEigyosho
            ' The selected item is converted to a DictionaryEntry, and its Key is the office text
            ' shown in the confirmation message.
            EigyoData = lstEigyoBox.SelectedItem

            If MessageBox.Show(EigyoData.Key & "を削除します。よろしいですか？　", _
                                "従たる営業所の削除", MessageBoxButtons.OKCancel, _
                                 MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.OK Then Exit Sub


            ' The index is read before removal, because Remove shifts every later item down by one
            ' and clears the selection.
            oldIndex = lstEigyoBox.SelectedIndex

            lstEigyoBox.Items.Remove(lstEigyoBox.SelectedItem)

            ' Empty-list case: the list is greyed, the delete and move buttons are disabled, and
            ' the sheet and its shadow are hidden.
            If lstEigyoBox.Items.Count <= 0 Then
                lstJuEigyosho.BackColor = System.Drawing.SystemColors.Control
                btnDelete.Enabled = False
                btnUp.Enabled = False
                btnDown.Enabled = False
                lblInfo.Visible = True
                pnlSheet.Visible = False
                pnlShadow.Visible = False

                With pnlCaution
                    .Visible = True
                    ' Centres the caution panel in Panel2 with integer division; for example, a
                    ' Panel2 width of 801 and a panel width of 300 give Left = 501 \ 2 = 250.
                    .Left = (splContBase.Panel2.Width - .Width) \ 2
                    .Top = (splContBase.Panel2.Height - .Height) \ 2
                End With

                iEditingIndex = -1 ' 0 にしない

            Else
                ' The item before the deleted one is selected, so deleting index 3 selects 2.
                ' Deleting index 0 selects the item that has moved up into index 0.
                If oldIndex > 0 Then
                    lstEigyoBox.SelectedIndex = oldIndex - 1
                Else
                    lstEigyoBox.SelectedIndex = 0
                End If
            End If

            ' Marks the data as changed, so print and preview will ask about saving first.
            bEdit = True


        Catch ex As System.Exception

        End Try
    End Sub

    '#############################################################
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim CurIndex As Integer, NewIndex As Integer
        Dim vTmp As DictionaryEntry, lstEigyoBox As ListBox

        Try
            ' SetNewListData runs before the swap, while SelectedIndex still points at the item
            ' that is about to move.
            SetNewListData()

            With lstJuEigyosho
                CurIndex = .SelectedIndex
                If CurIndex > 0 Then
                    NewIndex = CurIndex - 1

                    ' Swaps through vTmp. With CurIndex 2, item 1 is held, item 2 is copied into
                    ' slot 1, the selection moves to 1, and the held item goes into slot 2. At
                    ' index 0, or with no selection (-1), nothing moves.
                    vTmp = .Items(NewIndex)
                    .Items(NewIndex) = .Items(CurIndex)

                    .SelectedIndex = NewIndex
                    .Items(CurIndex) = vTmp
                End If
            End With

            bEdit = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim CurIndex As Integer, NewIndex As Integer
        Dim vTmp As DictionaryEntry, lstEigyoBox As ListBox

        Try
            ' Same order as btnUp_Click: list data is set first, then the swap is made.
            SetNewListData()

            With lstJuEigyosho
                CurIndex = .SelectedIndex
                ' Excludes no selection (-1) and the last item; with 4 items, only indexes 0 to 2
                ' can move down.
                If CurIndex > -1 AndAlso CurIndex < .Items.Count - 1 Then
                    NewIndex = CurIndex + 1

                    vTmp = .Items(NewIndex)
                    .Items(NewIndex) = .Items(CurIndex)

                    .SelectedIndex = NewIndex
                    .Items(CurIndex) = vTmp
                End If
            End With

            bEdit = True


        Catch ex As System.Exception

        End Try
    End Sub
    '#############################################################


    'メニュー
    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        Call InputShinseishaData(CustID, "", 0)
    End Sub

    '営業所マスタデータの取得
    Private Sub btnGetEigyosho_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnGetEigyosho.Click

        Dim sMsg As String

        Try
            ' A master count of zero or less means there is nothing to load, so the user is warned
            ' and nothing changes.
            If MstEigyoNum <= 0 Then
                MessageBox.Show("営業所マスタにデータが入力されていません。　", "営業所マスタ参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            sMsg = "営業所マスタのデータを読み込みますか？" & vbCrLf & vbCrLf & _
                    "※主たる営業所と入力済みの従たる営業所は所在地などのデータが更新されます。　" & vbCrLf & _
                    "※参照後は主たる営業所のデータが表示されます。"
            If MessageBox.Show(sMsg, "営業所マスタとの連動", _
                                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) _
                                            <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            ' If the main office is being edited, its on-screen values are kept in ShuEigyoshoRec
            ' before the master data is loaded. Otherwise the radio buttons switch to main-office
            ' editing, which matches the message that the main office is shown after loading.
            If rdoEditShuEigyosho.Checked Then
                ShuEigyoshoRec = SaveEditingEigyoshoData()
            Else
                rdoEditShuEigyosho.Checked = True
                rdoEditJuEigyosho.Checked = False
            End If

            Call LoadEigyoMstData(False) '未登録データは許可承継等の転記処理で行う


        Catch ex As Exception
            ' The only recovery on failure is resetting the cursor; no message is shown.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    'ファイルメニュー
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The save result is ignored here, unlike in print and preview, where a False result stops
        ' the action.
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' A failed save stops printing, No prints without saving, and Cancel stops.
        If bEdit Then
            Dim ans As DialogResult
            ans = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If ans = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        ' These shared values tell PrintPreview which form and customer to use, so they must be
        ' set before the call.
        PrintRootForm = Me
        PrintCustID = CustID

        ' The first argument is True for printing; the preview handler passes False and otherwise
        ' makes the same call.
        Call PrintPreview(True, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)
    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' Same save prompt and flow as printing: Yes saves and stops if the save fails, No goes on
        ' without saving, and Cancel stops.
        If bEdit Then
            Dim ans As DialogResult
            ans = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If ans = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID

        Call PrintPreview(False, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)
    End Sub

    'ツールメニュー
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click
        ' The edit commands act only on the control that is active inside splContBase, and only
        ' when it is a TextBox or ComboBox; other controls are left alone.
        If TypeOf Me.splContBase.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.splContBase.ActiveControl, TextBox)
            txt.Cut()
        ElseIf TypeOf Me.splContBase.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.splContBase.ActiveControl, ComboBox)
            ' ComboBox has no Cut method, so the selection is copied to the clipboard and then
            ' cleared. The length check is needed because Clipboard.SetText throws on an empty
            ' string.
            If Len(cbo.SelectedText) > 0 Then
                Clipboard.SetText(cbo.SelectedText)
            End If
            cbo.SelectedText = ""
        End If
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click
        If TypeOf Me.splContBase.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.splContBase.ActiveControl, TextBox)
            txt.Copy()
        ElseIf TypeOf Me.splContBase.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.splContBase.ActiveControl, ComboBox)
            If Len(cbo.SelectedText) > 0 Then
                Clipboard.SetText(cbo.SelectedText)
            End If
        End If
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click
        If TypeOf Me.splContBase.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.splContBase.ActiveControl, TextBox)
            txt.Paste()
        ElseIf TypeOf Me.splContBase.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.splContBase.ActiveControl, ComboBox)
            ' The clipboard text replaces the current selection, or is inserted at the caret when
            ' nothing is selected.
            cbo.SelectedText = Clipboard.GetText()
        End If
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click
        If TypeOf Me.splContBase.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.splContBase.ActiveControl, TextBox)
            ' Delete clears the selection without touching the clipboard.
            txt.SelectedText = ""
        ElseIf TypeOf Me.splContBase.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.splContBase.ActiveControl, ComboBox)
            cbo.SelectedText = ""
        End If
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        ' Select All has no toolbar button; only the menu item is handled here.
        If TypeOf Me.splContBase.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.splContBase.ActiveControl, TextBox)
            txt.SelectAll()
        ElseIf TypeOf Me.splContBase.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.splContBase.ActiveControl, ComboBox)
            cbo.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Builds a record from the editing controls, starting from DefaultNewRec. Main-office-only
    ''' fields are read only while pnlShuEigyoOnly is visible; otherwise they keep their
    ''' DefaultNewRec values. On any exception the whole result is reset to DefaultNewRec, so
    ''' partial input is not returned.
    ''' </summary>
    Private Function SaveEditingEigyoshoData() As EigyoshoDataRec
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            SaveEditingEigyoshoData = DefaultNewRec

            With SaveEditingEigyoshoData
                If pnlShuEigyoOnly.Visible Then
                    ' A blank or invalid date is stored as #12:00:00 AM#, and
                    ' ShowSelectedEigyoshoData turns that value back into an empty box.
                    If IsDate2(Trim$(txtSubmitDate.Text)) Then
                        .dSubmitDate = CDate2(Trim$(txtSubmitDate.Text))
                    Else
                        .dSubmitDate = #12:00:00 AM#
                    End If

                    .sMinCode = cboMinCode.Text

                    ' Each checkbox is stored as 1 or 0, and the display side treats only 1 as
                    ' checked.
                    If chkPmt0.Checked Then
                        .iPmtCheck0 = 1
                    Else
                        .iPmtCheck0 = 0
                    End If

                    If chkPmt1.Checked Then
                        .iPmtCheck1 = 1
                    Else
                        .iPmtCheck1 = 0
                    End If

                    ' Accepts 0 to 99 and stores two digits, so "5" becomes "05"; anything else
                    ' becomes "". OrElse keeps CInt away from non-numeric text. CInt rounds to
                    ' even, so "4.5" gives "04", and a value far out of range also becomes "".
                    If Not IsNumeric(txtPmtYear.Text) OrElse Math.Abs(CDbl(txtPmtYear.Text)) > 999999 _
                    OrElse CInt(txtPmtYear.Text) < 0 _
                    OrElse CInt(txtPmtYear.Text) > 99 Then
                        .sPmtYear = ""
                    Else
                        .sPmtYear = CInt(txtPmtYear.Text).ToString("00")
                    End If

                    ' Same rule as the year, with a range of 0 to 999999 and six digits, so "123"
                    ' becomes "000123". The 9999999 limit is checked first so that CInt only sees
                    ' values that fit.
                    If Not IsNumeric(txtPmtNo.Text) OrElse Math.Abs(CDbl(txtPmtNo.Text)) > 9999999 _
                    OrElse CInt(txtPmtNo.Text) < 0 _
                    OrElse CInt(txtPmtNo.Text) > 999999 Then
                        .sPmtNo = ""
                    Else
                        .sPmtNo = CInt(txtPmtNo.Text).ToString("000000")
                    End If

                    .sPrefName = cboPrefName.Text

                    If IsDate2(Trim$(txtAcceptDate.Text)) Then
                        .dAcceptDate = CDate2(Trim$(txtAcceptDate.Text))
                    Else
                        .dAcceptDate = #12:00:00 AM#
                    End If

                    .sKyokaKubun = cboKyokaKubun.Text

                End If

                .sOfficeName = txtOfficeName.Text
                .sOfficeAddress = txtOfficeAddress.Text
                .sOfficeTel = txtOfficeTel.Text
                ' Gets "2" into sTokuGyoshu and "1" into sHanGyoshu. SetEigyoGyoshu takes them in
                ' the opposite order: Han, then Toku.
                .sTokuGyoshu = GetEigyoGyoshu("2")
                .sHanGyoshu = GetEigyoGyoshu("1")

                .sKeikanShiyoninName = cboKeikanShiyonin.Text

                ' Each of the three name slots pairs with GetSenninGyoshu of the same index (0, 1,
                ' 2).
                .sSenninName0 = cboSenninName0.Text
                .sSenninGyoshu0 = GetSenninGyoshu(0)

                .sSenninName1 = cboSenninName1.Text
                .sSenninGyoshu1 = GetSenninGyoshu(1)

                .sSenninName2 = cboSenninName2.Text
                .sSenninGyoshu2 = GetSenninGyoshu(2)
            End With

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As System.Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveEditingEigyoshoData = DefaultNewRec
        End Try
    End Function


    ''' <summary>
    ''' Does the reverse of SaveEditingEigyoshoData, filling the controls from a record. bShow is
    ''' True only while the controls are being filled and is reset on both the normal and the
    ''' exception path. An exception stops the filling, so later controls keep their old values.
    ''' </summary>
    Private Sub ShowSelectedEigyoshoData(ByVal EigyoshoRec As EigyoshoDataRec)
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            bShow = True

            With EigyoshoRec
                If pnlShuEigyoOnly.Visible Then
                    ' The zero date is the empty marker that the save routine writes, so it is
                    ' shown as an empty box.
                    If .dSubmitDate <> #12:00:00 AM# Then
                        txtSubmitDate.Text = ConvertToDateFromNum(.dSubmitDate, False, False, False)
                    Else
                        txtSubmitDate.Text = ""
                    End If

                    cboMinCode.Text = .sMinCode

                    If .iPmtCheck0 = 1 Then
                        chkPmt0.Checked = True
                    Else
                        chkPmt0.Checked = False
                    End If

                    If .iPmtCheck1 = 1 Then
                        chkPmt1.Checked = True
                    Else
                        chkPmt1.Checked = False
                    End If

                    ' Rewrites the year as two digits, so "7" shows as "07", and non-numeric text
                    ' shows as empty. There is no size check before CInt, so a number too large
                    ' for Integer throws, and the Catch leaves the rest of the controls unfilled.
                    If Not IsNumeric(.sPmtYear) OrElse CInt(.sPmtYear) < 0 _
                    OrElse CInt(.sPmtYear) > 99 Then
                        txtPmtYear.Text = ""
                    Else
                        txtPmtYear.Text = CInt(.sPmtYear).ToString("00")
                    End If

                    If Not IsNumeric(.sPmtNo) OrElse CInt(.sPmtNo) < 0 _
                    OrElse CInt(.sPmtNo) > 999999 Then
                        txtPmtNo.Text = ""
                    Else
                        txtPmtNo.Text = CInt(.sPmtNo).ToString("000000")
                    End If

                    cboPrefName.Text = .sPrefName

                    If .dAcceptDate <> #12:00:00 AM# Then
                        txtAcceptDate.Text = ConvertToDateFromNum(.dAcceptDate, False, False, False)
                    Else
                        txtAcceptDate.Text = ""
                    End If

                    cboKyokaKubun.Text = .sKyokaKubun

                End If

                txtOfficeName.Text = .sOfficeName
                txtOfficeAddress.Text = .sOfficeAddress
                txtOfficeTel.Text = .sOfficeTel
                ' The order is Han, then Toku, matching the GetEigyoGyoshu keys "1" and "2" used
                ' when saving.
                SetEigyoGyoshu(.sHanGyoshu, .sTokuGyoshu)

                cboKeikanShiyonin.Text = .sKeikanShiyoninName

                cboSenninName0.Text = .sSenninName0
                SetSenninGyoshu(.sSenninGyoshu0, 0)

                cboSenninName1.Text = .sSenninName1
                SetSenninGyoshu(.sSenninGyoshu1, 1)

                cboSenninName2.Text = .sSenninName2
                SetSenninGyoshu(.sSenninGyoshu2, 2)
            End With

            bShow = False

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As System.Exception
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try
    End Sub

    'ツールバーボタンイメージの設定
    Private Sub InitMnu()

        ' Menu images are looked up by key in the shared image list; any error is swallowed, so
        ' the menus still work without icons.
        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")

                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub InitTlb()

        Try
            ' Uses the same keys as InitMnu, so each toolbar button shows the same image as its
            ' menu item.
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")

                tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
            End With

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' DropDownList style allows only the 48 listed entries to be chosen, not free text. On Error
    ''' Resume Next lets each following statement run even if one fails.
    ''' </summary>
    Public Sub InitCboMinCode()

        On Error Resume Next

        cboMinCode.DropDownStyle = ComboBoxStyle.DropDownList
        cboMinCode.MaxDropDownItems = 16

        With cboMinCode.Items
            .Clear()
            .Add("国土交通大臣許可")
            .Add("北海道知事許可")
            .Add("青森県知事許可")
            .Add("岩手県知事許可")
            .Add("宮城県知事許可")
            .Add("秋田県知事許可")
            .Add("山形県知事許可")
            .Add("福島県知事許可")
            .Add("茨城県知事許可")
            .Add("栃木県知事許可")
            .Add("群馬県知事許可")
            .Add("埼玉県知事許可")
            .Add("千葉県知事許可")
            .Add("東京都知事許可")
            .Add("神奈川県知事許可")
            .Add("新潟県知事許可")
            .Add("富山県知事許可")
            .Add("石川県知事許可")
            .Add("福井県知事許可")
            .Add("山梨県知事許可")
            .Add("長野県知事許可")
            .Add("岐阜県知事許可")
            .Add("静岡県知事許可")
            .Add("愛知県知事許可")
            .Add("三重県知事許可")
            .Add("滋賀県知事許可")
            .Add("京都府知事許可")
            .Add("大阪府知事許可")
            .Add("兵庫県知事許可")
            .Add("奈良県知事許可")
            .Add("和歌山県知事許可")
            .Add("鳥取県知事許可")
            .Add("島根県知事許可")
            .Add("岡山県知事許可")
            .Add("広島県知事許可")
            .Add("山口県知事許可")
            .Add("徳島県知事許可")
            .Add("香川県知事許可")
            .Add("愛媛県知事許可")
            .Add("高知県知事許可")
            .Add("福岡県知事許可")
            .Add("佐賀県知事許可")
            .Add("長崎県知事許可")
            .Add("熊本県知事許可")
            .Add("大分県知事許可")
            .Add("宮崎県知事許可")
            .Add("鹿児島県知事許可")
            .Add("沖縄県知事許可")
        End With

        On Error GoTo 0

    End Sub

    Private Sub InitCboPrefName()

        On Error Resume Next

        ' DropDown style lets the user type a value beyond the 10 listed entries.
        cboPrefName.DropDownStyle = ComboBoxStyle.DropDown
        cboPrefName.MaxDropDownItems = 10

        With cboPrefName.Items
            .Clear()
            .Add("茨城県")
            .Add("栃木県")
            .Add("群馬県")
            .Add("埼玉県")
            .Add("千葉県")
            .Add("東京都")
            .Add("神奈川県")
            .Add("山梨県")
            .Add("長野県")
            .Add("静岡県")
        End With

        On Error GoTo 0

    End Sub

    Private Sub InitCboKyokaKubun()

        On Error Resume Next

        ' Three fixed choices, and free text is still allowed.
        cboKyokaKubun.DropDownStyle = ComboBoxStyle.DropDown
        With cboKyokaKubun.Items
            .Clear()
            .Add("一般")
            .Add("特定")
            .Add("一般・特定")
        End With

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Fills all three name combos with the same list, taken from the ShokuinRec entries that pass
    ''' the Bunrui test. Each entry is Namae(0) and Namae(1), trimmed and joined by a full-width
    ''' space. On an exception the combos keep whatever had been added so far.
    ''' </summary>
    Private Sub InitCboSenninName()

        Dim bHit As Boolean, i As Integer


        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            cboSenninName0.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName1.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName2.DropDownStyle = ComboBoxStyle.DropDown

            cboSenninName0.MaxDropDownItems = 16
            cboSenninName1.MaxDropDownItems = 16
            cboSenninName2.MaxDropDownItems = 16

            bHit = False

            cboSenninName0.Items.Clear()
            cboSenninName1.Items.Clear()
            cboSenninName2.Items.Clear()

            For i = 0 To ShokuinRec.Length - 1
                With ShokuinRec(i)
                    ' An entry is included only if Bunrui(0) and Bunrui(1) are "○", Bunrui(9) is
                    ' not "○", and Bunrui(10) is empty.
                    If .Bunrui(0) = "○" AndAlso .Bunrui(1) = "○" AndAlso .Bunrui(9) <> "○" _
                    AndAlso Not Len(.Bunrui(10)) > 0 Then
                        bHit = True
                    End If
                    If bHit Then
                        cboSenninName0.Items.Add(Trim$(.Namae(0)) & "　" & Trim$(.Namae(1)))
                        cboSenninName1.Items.Add(Trim$(.Namae(0)) & "　" & Trim$(.Namae(1)))
                        cboSenninName2.Items.Add(Trim$(.Namae(0)) & "　" & Trim$(.Namae(1)))
                    End If

                    ' The flag is reset so that each record is tested on its own.
                    bHit = False
                End With
            Next i

            Cursor.Current = System.Windows.Forms.Cursors.Default


        Catch ex As System.Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills cboKeikanShiyonin from Sekininsha(0) to Sekininsha(SekininshaTotal - 1); a total of 0
    ''' leaves it empty. InitCboShiyonin fills the same combo after a Clear, so whichever of the two
    ''' runs last decides the list.
    ''' </summary>
    Private Sub InitCboSekininsha()

        On Error Resume Next

        Dim i As Integer

        cboKeikanShiyonin.DropDownStyle = ComboBoxStyle.DropDown
        cboKeikanShiyonin.MaxDropDownItems = 16

        With cboKeikanShiyonin.Items
            .Clear()
            For i = 0 To (SekininshaTotal - 1)
                .Add(Sekininsha(i))
            Next i
        End With

        On Error GoTo 0

    End Sub

    Private Sub InitCboShiyonin()

        On Error Resume Next

        Dim i As Integer

        ' Same setup as InitCboSekininsha, but the list is taken from Shiyonin and ShiyoninTotal.
        cboKeikanShiyonin.DropDownStyle = ComboBoxStyle.DropDown
        cboKeikanShiyonin.MaxDropDownItems = 16

        With cboKeikanShiyonin.Items
            .Clear()
            For i = 0 To (ShiyoninTotal - 1)
                .Add(Shiyonin(i))
            Next i
        End With

        On Error GoTo 0

    End Sub

End Class
