' Loads stored basic-record data into the applicant input form, chooses which input panels show
' for the current view mode, and detects whether the user has blanked a field that held stored
' data. InitForm hides every custom panel and then stacks only the panels listed for ViewMode.
' LoadWsKihonData copies values from the shared records (KihonWisRec2004, its Add and AddTouki
' parts, PermitDate, KihonOtherRec and Kyo_Rec) into the controls. CheckInputKihonData compares
' the visible controls against those same records. Because that check tests Visible, its result
' depends on the panel layout InitForm set up. A control inside a hidden panel reports Visible =
' False and is skipped.
Partial Public Class frmInputShinseisha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    Private Function CheckInputKihonData() As Boolean
        ' Returns True as soon as any visible input is empty while its stored record value is
        ' non-empty, meaning the user cleared data that was loaded. The checks run in a fixed
        ' order and the first hit wins. For example, if txtCorpName is shown and empty but
        ' Kaisha(0) holds a name, the result is True, whatever the later fields contain.
        Try
            Dim idx As Integer
            If txtAddress.Visible Then
                ' The three Jusho parts are joined before the length test, so a stored value in
                ' any one part counts. This happens even when LoadWsKihonData left out Jusho(0)
                ' under PrefCustomFlags(0) = 1.
                If Len(txtAddress.Text) <= 0 AndAlso Len(KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)) > 0 Then Return True
            End If
            If txtCity.Visible Then
                ' txtCity is compared against the whole joined address, not the city part that
                ' GetCityName extracts.
                If Len(txtCity.Text) <= 0 AndAlso Len(KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)) > 0 Then Return True
            End If
            If txtCorpName.Visible Then
                If Len(txtCorpName.Text) <= 0 AndAlso Len(KihonWisRec2004.Kaisha(0)) > 0 Then Return True
            End If
            If txtCorpNameKana.Visible Then
                If Len(txtCorpNameKana.Text) <= 0 AndAlso Len(KihonWisRec2004.Kana(0)) > 0 Then Return True
            End If
            If cboPost.Visible Then
                If Len(cboPost.Text) <= 0 AndAlso Len(KihonWisRec2004.Yaku(0)) > 0 Then Return True
            End If
            If txtApfName.Visible Then
                If Len(txtApfName.Text) <= 0 AndAlso Len(KihonWisRec2004.Shin_name(0)) > 0 Then Return True
            End If
            If txtApfNamekana.Visible Then
                If Len(txtApfNamekana.Text) <= 0 AndAlso Len(KihonWisRec2004.Shin_nameKana(0)) > 0 Then Return True
            End If
            If txtPostalCode0.Visible Then
                If Len(txtPostalCode0.Text) <= 0 AndAlso Len(KihonWisRec2004.YubinNo.Tno) > 0 Then Return True
            End If
            If txtPostalCode1.Visible Then
                If Len(txtPostalCode1.Text) <= 0 AndAlso Len(KihonWisRec2004.YubinNo.dno) > 0 Then Return True
            End If
            If txtPhoneNum0.Visible Then
                If Len(txtPhoneNum0.Text) <= 0 AndAlso Len(KihonWisRec2004.Denwa.FNo) > 0 Then Return True
            End If
            If txtPhoneNum1.Visible Then
                If Len(txtPhoneNum1.Text) <= 0 AndAlso Len(KihonWisRec2004.Denwa.MNo) > 0 Then Return True
            End If
            If txtPhoneNum2.Visible Then
                If Len(txtPhoneNum2.Text) <= 0 AndAlso Len(KihonWisRec2004.Denwa.LNo) > 0 Then Return True
            End If
            If txtPmtDate.Visible Then
                ' An empty date box counts as cleared if any EPmtDate entry passes IsDate2. Unlike
                ' the load loop, EPmtCheck is not consulted here.
                If Len(txtPmtDate.Text) <= 0 Then
                    For idx = 0 To PermitDate.EPmtDate.Length - 1
                        If IsDate2(PermitDate.EPmtDate(idx)) Then Return True
                    Next
                End If
            End If
            ' These sub-checks apply only while the license-number panel is shown. Within it, each
            ' part is further gated by its own sub-panel or control visibility.
            If pnlKyokaNum.Visible Then
                If pnlPmtNum.Visible Then
                    If Len(txtPmtNo.Text) <= 0 AndAlso Len(KihonWisRec2004.Gou) > 0 Then Return True
                End If
                If pnlPermit.Visible Then
                    If Len(txtPmtYear.Text) <= 0 AndAlso Len(KihonWisRec2004.Ban(1)) > 0 Then Return True
                End If
                ' Neither permit checkbox ticked counts as cleared when either stored chk flag is
                ' 1. The non-short-circuit And still evaluates both sides, which is harmless here.
                If pnlPermit.Visible And Not (chkPmt0.Checked Or chkPmt1.Checked) Then
                    If KihonWisRec2004.chk(0) = 1 OrElse KihonWisRec2004.chk(1) = 1 Then Return True
                End If
                If cboDaijinChiji.Visible Then
                    ' SelectedIndex 0 or -1 counts as no choice. LoadWsKihonData only ever selects
                    ' index 1 or 2.
                    If cboDaijinChiji.SelectedIndex < 1 AndAlso Len(KihonWisRec2004.Ban(0)) > 0 Then Return True
                End If
                If txtMAndGCode.Visible Then
                    ' This field counts as cleared whenever it is empty, with no stored value
                    ' needed. A visible, empty txtMAndGCode therefore always makes the result
                    ' True.
                    If Len(txtMAndGCode.Text) <= 0 Then Return True
                End If
            End If
            If txtTAddress.Visible Then
                If Len(txtTAddress.Text) <= 0 AndAlso Len(KihonWisRec2004AddTouki.TSyozai(0) & KihonWisRec2004AddTouki.TSyozai(1) & KihonWisRec2004AddTouki.TSyozai(2)) > 0 Then
                    Return True
                End If
            End If
            If txtAddressKana.Visible Then
                If Len(txtAddressKana.Text) <= 0 AndAlso Len(KihonWisRec2004Add.Reserved1(0) & KihonWisRec2004Add.Reserved1(1)) > 0 Then Return True
            End If
            If txtKengyoNaiyo.Visible Then
                If Len(txtKengyoNaiyo.Text) <= 0 AndAlso Len(KihonWisRec2004Add.Reserved1(4)) > 0 Then Return True
            End If
            If pnlHoKoType.Visible Then
                ' Both radio buttons unchecked counts as cleared only when Reserved2(0) is
                ' non-empty and greater than zero. A stored 0 or an empty value never triggers
                ' this check.
                If rdoHojin.Checked = False And rdoKojin.Checked = False AndAlso Len(KihonWisRec2004Add.Reserved2(0)) > 0 AndAlso KihonWisRec2004Add.Reserved2(0) > 0 Then Return True
            End If

            If txtCorpNum0.Visible Then
                ' The length thresholds 2, 6 and 8 match the Mid start positions that
                ' LoadWsKihonData uses to split OtherEx(18). A box is checked only when the stored
                ' string reaches that box's segment. For example, a 5-character value makes only
                ' txtCorpNum0 eligible.
                If Len(txtCorpNum0.Text) <= 0 AndAlso Len(KihonOtherRec.OtherEx(18)) >= 2 Then Return True
            End If
            If txtCorpNum1.Visible Then
                If Len(txtCorpNum1.Text) <= 0 AndAlso Len(KihonOtherRec.OtherEx(18)) >= 6 Then Return True
            End If
            If txtCorpNum2.Visible Then
                If Len(txtCorpNum2.Text) <= 0 AndAlso Len(KihonOtherRec.OtherEx(18)) >= 8 Then Return True
            End If

            ' Nothing visible was cleared. If an exception is thrown, the empty Catch ends the
            ' function without a Return, so the caller receives Boolean's default, False.
            Return False
        Catch ex As Exception
            ' Do Nothing
        End Try
    End Function

    ''' <summary>
    ''' 必要情報取得
    ''' </summary>
    Private Sub LoadWsKihonData()
        Dim idx As Integer

        ' Copies stored record values into the form controls. Most text fields are written only
        ' when the source is non-empty, so a control keeps its existing text when the record is
        ' blank. The checkboxes, txtMAndGCode, txtAddressKana and the corporate-number boxes are
        ' always overwritten. Any exception is swallowed, leaving the form partly filled.
        Try
            Cursor.Current = Cursors.WaitCursor

            ' When PrefCustomFlags(0) is 1, Jusho(0) is left out of both the address box and the
            ' city lookup. Otherwise all three parts are joined.
            If PrefCustomFlags(0) = 1 Then
                txtAddress.Text = KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
                txtCity.Text = GetCityName(KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2))
            Else
                txtAddress.Text = KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
                txtCity.Text = GetCityName(KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2))
            End If
            ' The guarded assignments from here to Gou and Ban(1) share one rule: an empty source
            ' leaves the control untouched.
            If Len(KihonWisRec2004.Kaisha(0)) > 0 Then
                txtCorpName.Text = KihonWisRec2004.Kaisha(0)
            End If
            If Len(KihonWisRec2004.Kana(0)) > 0 Then
                txtCorpNameKana.Text = KihonWisRec2004.Kana(0)
            End If
            If Len(KihonWisRec2004.Yaku(0)) > 0 Then
                cboPost.Text = KihonWisRec2004.Yaku(0)
            End If
            If Len(KihonWisRec2004.Shin_name(0)) > 0 Then
                txtApfName.Text = KihonWisRec2004.Shin_name(0)
            End If
            If Len(KihonWisRec2004.Shin_nameKana(0)) > 0 Then
                txtApfNamekana.Text = KihonWisRec2004.Shin_nameKana(0)
            End If
            If Len(KihonWisRec2004.YubinNo.Tno) > 0 Then
                txtPostalCode0.Text = KihonWisRec2004.YubinNo.Tno
            End If
            If Len(KihonWisRec2004.YubinNo.dno) > 0 Then
                txtPostalCode1.Text = KihonWisRec2004.YubinNo.dno
            End If
            If Len(KihonWisRec2004.Denwa.FNo) > 0 Then
                txtPhoneNum0.Text = KihonWisRec2004.Denwa.FNo
            End If
            If Len(KihonWisRec2004.Denwa.MNo) > 0 Then
                txtPhoneNum1.Text = KihonWisRec2004.Denwa.MNo
            End If
            If Len(KihonWisRec2004.Denwa.LNo) > 0 Then
                txtPhoneNum2.Text = KihonWisRec2004.Denwa.LNo
            End If
            If Len(KihonWisRec2004.Fax.FNo) > 0 Then
                txtFax0.Text = KihonWisRec2004.Fax.FNo
            End If
            If Len(KihonWisRec2004.Fax.MNo) > 0 Then
                txtFax1.Text = KihonWisRec2004.Fax.MNo
            End If
            If Len(KihonWisRec2004.Fax.LNo) > 0 Then
                txtFax2.Text = KihonWisRec2004.Fax.LNo
            End If
            If Len(KihonWisRec2004.Gou) > 0 Then
                txtPmtNo.Text = KihonWisRec2004.Gou
            End If
            If Len(KihonWisRec2004.Ban(1)) > 0 Then
                txtPmtYear.Text = KihonWisRec2004.Ban(1)
            End If
            ' Both checkboxes are set in either direction, so a flag other than 1 clears a box the
            ' user may have ticked earlier.
            If KihonWisRec2004.chk(0) = 1 Then
                chkPmt0.Checked = True
            Else
                chkPmt0.Checked = False
            End If
            If KihonWisRec2004.chk(1) = 1 Then
                chkPmt1.Checked = True
            Else
                chkPmt1.Checked = False
            End If
            ' Keeps the earliest valid date among the 29 entries whose EPmtCheck is positive. Any
            ' text already in txtPmtDate is not cleared first and takes part in the comparison.
            ' For example, checked entries "2020/04/01" and "2019/10/01" leave "2019/10/01" in the
            ' box.
            For idx = 0 To 28
                If PermitDate.EPmtCheck(idx) > 0 AndAlso IsDate2(PermitDate.EPmtDate(idx)) Then

                    If txtPmtDate.Text = "" Then
                        txtPmtDate.Text = PermitDate.EPmtDate(idx)
                    ElseIf (CDate2(txtPmtDate.Text) > CDate2(PermitDate.EPmtDate(idx))) Then
                        txtPmtDate.Text = PermitDate.EPmtDate(idx)
                    End If
                End If
            Next
            ' The chosen date is shown in Japanese era form through GetWareki. Date.MinValue is
            ' excluded, so it is never converted.
            If IsDate2(txtPmtDate.Text) = True AndAlso CDate2(txtPmtDate.Text) <> Date.MinValue Then txtPmtDate.Text = GetWareki(CDate2(txtPmtDate.Text))

            If Len(KihonWisRec2004.Ban(0)) > 0 AndAlso IsNumeric(KihonWisRec2004.Ban(0)) Then
                ' A positive value selects index 2, and zero or negative selects index 1. An empty
                ' or non-numeric value leaves the selection alone.
                If CInt(KihonWisRec2004.Ban(0)) > 0 Then
                    cboDaijinChiji.SelectedIndex = 2
                Else
                    cboDaijinChiji.SelectedIndex = 1
                End If
            End If
            ' Assigned unconditionally, so an empty Ban(0) empties txtMAndGCode.
            ' CheckInputKihonData then reports that field as cleared when it is visible.
            txtMAndGCode.Text = KihonWisRec2004.Ban(0)

            ' Runs after the license-number fields and the date have been filled and before the
            ' registry address is written.
            SetShinseiSaki()

            ' The three TSyozai parts are joined only when at least one is non-empty. Otherwise
            ' txtTAddress keeps its text.
            If Len(KihonWisRec2004AddTouki.TSyozai(0)) > 0 Or Len(KihonWisRec2004AddTouki.TSyozai(1)) > 0 Or Len(KihonWisRec2004AddTouki.TSyozai(2)) > 0 Then
                txtTAddress.Text = KihonWisRec2004AddTouki.TSyozai(0) & KihonWisRec2004AddTouki.TSyozai(1) & KihonWisRec2004AddTouki.TSyozai(2)
            End If
            ' Unlike the neighbouring fields, this always overwrites the box, even with an empty
            ' value.
            txtAddressKana.Text = KihonWisRec2004AddTouki.Reserved1
            ' 兼業内容（CheckInputKihonData が比べるのと同じ欄）
            If Len(KihonWisRec2004Add.Reserved1(4)) > 0 Then
                txtKengyoNaiyo.Text = KihonWisRec2004Add.Reserved1(4)
            End If

            ' OtherEx(18) is split by character position: characters 2–5 go to the first box, 6–7
            ' to the second and 8–13 to the third. Each piece is trimmed before and after taking
            ' the leftmost characters. For example, "A1234BC567890" yields "1234", "BC" and
            ' "567890". A string shorter than a segment's start position empties that box.
            If Len(KihonOtherRec.OtherEx(18)) >= 2 Then
                txtCorpNum0.Text = Trim(Mid(KihonOtherRec.OtherEx(18), 2))
                If Len(txtCorpNum0.Text) >= 4 Then
                    txtCorpNum0.Text = Trim(Strings.Left(txtCorpNum0.Text, 4))
                End If
                ' Line breaks inside the piece are normalised from CR+LF to LF.
                txtCorpNum0.Text = Replace(txtCorpNum0.Text, vbCrLf, vbLf)
            Else
                txtCorpNum0.Text = ""
            End If
            If Len(KihonOtherRec.OtherEx(18)) >= 6 Then
                txtCorpNum1.Text = Trim(Mid(KihonOtherRec.OtherEx(18), 6))
                If Len(txtCorpNum1.Text) >= 2 Then
                    txtCorpNum1.Text = Trim(Strings.Left(txtCorpNum1.Text, 2))
                End If
                txtCorpNum1.Text = Replace(txtCorpNum1.Text, vbCrLf, vbLf)
            Else
                txtCorpNum1.Text = ""
            End If
            If Len(KihonOtherRec.OtherEx(18)) >= 8 Then
                txtCorpNum2.Text = Trim(Mid(KihonOtherRec.OtherEx(18), 8))
                If Len(txtCorpNum2.Text) >= 6 Then
                    txtCorpNum2.Text = Trim(Strings.Left(txtCorpNum2.Text, 6))
                End If
                txtCorpNum2.Text = Replace(txtCorpNum2.Text, vbCrLf, vbLf)
            Else
                txtCorpNum2.Text = ""
            End If

            ' A Kubun(2) of 1 selects the first radio button and 2 selects the second. Any other
            ' value leaves both as they were.
            If Kyo_Rec.Kubun(2) = 1 Then
                rdoHojin.Checked = True
                rdoKojin.Checked = False
            ElseIf Kyo_Rec.Kubun(2) = 2 Then
                rdoHojin.Checked = False
                rdoKojin.Checked = True
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 旧データから市/町名を切り出して返します。
    ''' </summary>
    Private Function GetCityName(ByVal srcAddress As String) As String

        Dim strFu As String = ""
        Dim strSi As String = ""
        Dim strTyoaza As String = ""

        ' The trimmed address is split by DivideAddress, and only the second part, strSi, is
        ' returned. An empty input skips the split and returns "".
        If Len(srcAddress) > 0 Then
            DivideAddress(Trim(srcAddress), strFu, strSi, strTyoaza)
        End If

        Return strSi

    End Function

    ''' <summary>
    ''' 画面初期化
    ''' </summary>
    Private Sub InitForm()
        ' Builds the layout for the current ViewMode. It hides every custom panel, collects the
        ' panels this mode needs into ShowPanels in display order, and stacks them vertically.
        ' Then it resizes the form and selects the first panel. Modes that include pnlKyokaNum
        ' first call InitKyokaNumPanel with a mode-specific argument. Every Case sets ShowCnt to
        ' at least 2, so ShowPanels(0) always exists for the final SetSelect.
        Try
            Dim addWidth As Integer = 0

            ' The starting Top is read before any panel is moved, so the stack always begins where
            ' pnlKyokaNum sits in the designer layout.
            Dim TopPoint As Integer = pnlKyokaNum.Top 'カスタムパネル初期Top座標

            ' pnlHoKoType is hidden for every mode except 221, which turns it back on.
            ' CheckInputKihonData only tests the legal-or-individual choice while this panel is
            ' visible.
            pnlHoKoType.Visible = False '20221026
            ' カスタムパネルを全て消去
            pnlKyokaNum.Visible = False
            pnlKyokaDate.Visible = False
            pnlPostalCode.Visible = False
            pnlAddress.Visible = False
            pnlAddressKana.Visible = False
            pnlTAddress.Visible = False
            pnlCity.Visible = False
            pnlCorpName.Visible = False
            pnlCorpNameKana.Visible = False
            pnlCoepNum.Visible = False
            pnlPostName.Visible = False
            pnlPostNameKana.Visible = False
            pnlTel.Visible = False
            pnlFax.Visible = False
            pnlKengyoNaiyo.Visible = False
            pnlChTitle.Visible = False
            pnlChAdd.Visible = False
            pnlChOffice.Visible = False
            pnlChPostName.Visible = False
            pnlChTel.Visible = False
            pnlChFax.Visible = False
            pnlChBrought.Visible = False

            Dim ShowCnt As Integer '表示カスタムの数
            Dim ShowPanels() As Panel '表示カスタムパネル
            Select Case ViewMode
                Case 1031 '公認会計士事業所関連
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(5)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                Case 1061 '社員等の数の確認
                    ShowCnt = 7
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                    ShowPanels(4) = pnlChTitle
                    ShowPanels(5) = pnlChPostName
                    ShowPanels(6) = pnlChTel
                Case 21
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(3)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    ' A negative addWidth narrows the form by that many pixels after layout. Modes
                    ' that do not set it keep the original width.
                    addWidth = -35
                Case 101 '２次行動開始
                    ShowCnt = 4
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(2)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlKyokaDate
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlCorpNameKana
                Case 111 '指定解除
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(0)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    addWidth = -35
                Case 121
                    ShowCnt = 4
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlPostalCode
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                Case 131, 132
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlCorpName
                    ShowPanels(1) = pnlCorpNameKana
                    addWidth = -35
                Case 142 '特事公認会計士の限定
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    addWidth = -35
                Case 141 '特事決算補助のみ
                    ShowCnt = 3
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlCorpNameKana
                    addWidth = -35
                Case 191
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(4)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                Case 192
                    ShowCnt = 5
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(5)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlKyokaDate
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlAddress
                    ShowPanels(4) = pnlPostName
                Case 211
                    ShowCnt = 3
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ' 許可番号パネル
                    InitKyokaNumPanel(0)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlAddress
                Case 221
                    ShowCnt = 7
                    ReDim ShowPanels(ShowCnt - 1)

                    ' Mode 221 relabels the city field and right-aligns the label 5 pixels left of
                    ' txtCity. It also moves the contact name label and box into the post field's
                    ' position and hides the post field.
                    lblCity.Text = "市町(&I)"
                    lblCity.Left = txtCity.Left - lblCity.Width - 5
                    lblChName.Left = lblChPost.Left
                    txtChName.Left = txtChPost.Left
                    lblChPost.Visible = False
                    txtChPost.Visible = False

                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlCorpName
                    ShowPanels(1) = pnlTel
                    ShowPanels(2) = pnlCity
                    ShowPanels(3) = pnlKengyoNaiyo
                    ShowPanels(4) = pnlChTitle
                    ShowPanels(5) = pnlChPostName
                    ShowPanels(6) = pnlChTel
                    pnlHoKoType.Visible = True
                Case 222
                    ShowCnt = 6
                    ReDim ShowPanels(ShowCnt - 1)
                    ' Mode 222 applies the same contact name shift as 221 but keeps the original
                    ' city label.
                    lblChName.Left = lblChPost.Left
                    txtChName.Left = txtChPost.Left
                    lblChPost.Visible = False
                    txtChPost.Visible = False

                    'カスタムパネルを有効化
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlTel
                    ShowPanels(3) = pnlChTitle
                    ShowPanels(4) = pnlChPostName
                    ShowPanels(5) = pnlChTel
                Case 223
                    ShowCnt = 4
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlPostName
                    ShowPanels(3) = pnlCoepNum
                Case 224
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    InitKyokaNumPanel(0)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    addWidth = -30
                Case 271

                    ShowCnt = 10
                    ReDim ShowPanels(ShowCnt - 1)

                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlPostalCode
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                    ShowPanels(4) = pnlTel
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChAdd
                    ShowPanels(7) = pnlChOffice
                    ShowPanels(8) = pnlChPostName
                    ShowPanels(9) = pnlChTel
                Case 272
                    ShowCnt = 8
                    ReDim ShowPanels(ShowCnt - 1)
                    InitKyokaNumPanel(1)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlPostalCode
                    ShowPanels(2) = pnlAddress
                    ShowPanels(3) = pnlCorpName
                    ShowPanels(4) = pnlPostName
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChPostName
                    ShowPanels(7) = pnlChTel
                Case 273
                    ShowCnt = 10
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlPostalCode
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                    ShowPanels(4) = pnlTel
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChAdd
                    ShowPanels(7) = pnlChOffice
                    ShowPanels(8) = pnlChPostName
                    ShowPanels(9) = pnlChBrought
                Case 274
                    ShowCnt = 11
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlAddress
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlPostName
                    ShowPanels(3) = pnlTel
                    ShowPanels(4) = pnlFax
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChAdd
                    ShowPanels(7) = pnlChOffice
                    ShowPanels(8) = pnlChPostName
                    ShowPanels(9) = pnlChTel
                    ShowPanels(10) = pnlChFax
                Case 275
                    ShowCnt = 10
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlPostalCode
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                    ShowPanels(4) = pnlTel
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChAdd
                    ShowPanels(7) = pnlChOffice
                    ShowPanels(8) = pnlChPostName
                    ShowPanels(9) = pnlChTel
                Case 276
                    ShowCnt = 11
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlPostalCode
                    ShowPanels(1) = pnlAddress
                    ShowPanels(2) = pnlCorpName
                    ShowPanels(3) = pnlPostName
                    ShowPanels(4) = pnlTel
                    ShowPanels(5) = pnlChTitle
                    ShowPanels(6) = pnlChAdd
                    ShowPanels(7) = pnlChOffice
                    ShowPanels(8) = pnlChPostName
                    ShowPanels(9) = pnlChTel
                    ShowPanels(10) = pnlChBrought
                Case 331
                    ShowCnt = 14
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    InitKyokaNumPanel(0)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlKyokaDate
                    ShowPanels(2) = pnlPostalCode
                    ShowPanels(3) = pnlAddress
                    ShowPanels(4) = pnlAddressKana
                    ShowPanels(5) = pnlCorpName
                    ShowPanels(6) = pnlCorpNameKana
                    ShowPanels(7) = pnlPostName
                    ShowPanels(8) = pnlPostNameKana
                    ShowPanels(9) = pnlTel
                    ShowPanels(10) = pnlChTitle
                    ShowPanels(11) = pnlChOffice
                    ShowPanels(12) = pnlChPostName
                    ShowPanels(13) = pnlChTel
                Case 451
                    ShowCnt = 2
                    ReDim ShowPanels(ShowCnt - 1)
                    InitKyokaNumPanel(4)
                    ShowPanels(0) = pnlKyokaNum
                    ShowPanels(1) = pnlCorpName
                    addWidth = -35
                Case Else
                    ShowCnt = 3
                    ReDim ShowPanels(ShowCnt - 1)
                    'カスタムパネルを有効化
                    ShowPanels(0) = pnlAddress
                    ShowPanels(1) = pnlCorpName
                    ShowPanels(2) = pnlPostName
                    addWidth = -35
            End Select

            ' Each panel is placed directly below the previous one with no gap, and tab order
            ' follows display order starting at 2. For example, with a starting Top of 60 and
            ' panel heights 30 and 40, the panels land at 60 and 90, and TopPoint ends at 130.
            For i As Integer = 0 To ShowCnt - 1
                ShowPanels(i).Top = TopPoint
                ShowPanels(i).Visible = True
                ShowPanels(i).TabIndex = i + 2
                TopPoint = ShowPanels(i).Top + ShowPanels(i).Height
            Next

            ' The form height is the bottom of the stack plus the bottom panel's height plus a
            ' 40-pixel margin. With TopPoint 130 and a 50-pixel bottom panel, the height becomes
            ' 220.
            Me.Height = TopPoint + pnlBotton.Height + 40
            Me.Width = Me.Width + addWidth

            ' Initial focus goes to the first panel in display order, for example pnlKyokaNum in
            ' the license-number modes.
            SetSelect(ShowPanels(0))
        Catch ex As Exception
            'do nothing 
        End Try
    End Sub


End Class
