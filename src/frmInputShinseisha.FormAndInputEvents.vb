' Holds the applicant-entry form's load sequence and its input events: it fills the applicant and
' contact fields and keeps them consistent as the user types, links or unlinks. Load first fills
' two panel arrays and sets up the combos and record, then converts stored dates for CustID and
' reads the stored applicant data. Depending on the two link check boxes, each section is then
' filled from the company base record or registry values, or from the stored print data. The
' shared bLoad flag stops chk_CheckedChanged from storing or reloading data while Load runs or
' while a cancelled unlink re-checks a box. Focus, click and key handlers switch the IME mode,
' select text, filter keys and normalise values when the user leaves a field.
Option Strict On
Option Explicit On

Imports cymefen.mdlMain
Imports cymefen.mdlFunctionCommon

Partial Public Class frmInputShinseisha
    Inherits System.Windows.Forms.Form

#Region "Property"
    ''' <summary>
    ''' Load reads CustID when it converts dates, so this must be assigned before the form is
    ''' loaded.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the value in the ViewMode field; no handler here reads it.
    ''' </summary>
    Public WriteOnly Property SetViewMode() As Long
        Set(ByVal value As Long)
            ViewMode = value
        End Set
    End Property
#End Region

#Region "連動チェックボックスをチェックする時、基本情報表から値を読込む"
    ''' <summary>
    ''' Runs after Load has finished. If CheckInputKihonData returns True, the user may pull company
    ''' data into the applicant section. Checking chkKihonRendo here, with bLoad already False,
    ''' fires chk_CheckedChanged if the box was unchecked. That handler stores the current values,
    ''' loads the base data and disables the base panels before the explicit LoadWsKihonData call
    ''' below. Any exception is swallowed, and the form stays as Load left it.
    ''' </summary>
    Private Sub frmInputShinseisha_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' Makes sure the form is visible before the confirmation box appears.
            Me.Show()
            If CheckInputKihonData() Then
                Dim oDialog As New DialogResult
                oDialog = MessageBox.Show("会社情報を参照します。よろしいですか？　", "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If oDialog = Windows.Forms.DialogResult.OK Then
                    chkKihonRendo.Checked = True
                    Call LoadWsKihonData()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Form load"
    Private Sub frmInputShinseisha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step below is skipped and the rest still run, so a partly filled form can
        ' appear without an error.
        On Error Resume Next
        'フォームロード時はイベントハンドルさせない
        bLoad = True

        ' ReDim 15 gives sixteen slots, 0 to 15. chk_CheckedChanged walks every slot to enable or
        ' disable the base-info inputs, so a new panel needs both a slot here and a larger bound.
        ReDim pnlKihon(15)
        pnlKihon(0) = Me.pnlKyokaNum
        pnlKihon(1) = Me.pnlKyokaDate
        pnlKihon(2) = Me.pnlPostalCode
        pnlKihon(3) = Me.pnlTAddress
        pnlKihon(4) = Me.pnlAddress
        pnlKihon(5) = Me.pnlAddressKana
        pnlKihon(6) = Me.pnlCorpName
        pnlKihon(7) = Me.pnlCorpNameKana
        pnlKihon(8) = Me.pnlPostName
        pnlKihon(9) = Me.pnlPostNameKana
        pnlKihon(10) = Me.pnlTel
        pnlKihon(11) = Me.pnlFax
        pnlKihon(12) = Me.pnlCoepNum
        pnlKihon(13) = Me.pnlCity
        pnlKihon(14) = Me.pnlKengyoNaiyo
        pnlKihon(15) = Me.pnlHoKoType

        ' Seven slots, 0 to 6, for the contact section. These panels are toggled by chkChRendo in
        ' the same way as pnlKihon.
        ReDim pnlCh(6)
        pnlCh(0) = Me.pnlChTitle
        pnlCh(1) = Me.pnlChAdd
        pnlCh(2) = Me.pnlChOffice
        pnlCh(3) = Me.pnlChPostName
        pnlCh(4) = Me.pnlChTel
        pnlCh(5) = Me.pnlChFax
        pnlCh(6) = Me.pnlChBrought

        'コンボボックス初期化
        Call InitCboPost()
        Call InitCboDaijinChiji()
        'ダミーレコードを読み込む
        Call InitForm()
        ' The date conversion for this customer runs before LoadPrintShinseishaData reads the
        ' customer data. The Using block disposes the converter once the conversion is done.
        Using oConvert As New ConvertErrorDate
            oConvert.CustID = CustID
            oConvert.ConvertDate(tblName_PRINT_CUSTOMERDATA)
        End Using

        ' A failed read only shows a warning; the load goes on and the fields are filled from
        ' whatever the link boxes select.
        If Not LoadPrintShinseishaData() Then
            MessageBox.Show("申請者情報を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The base section is filled from one source only. When linked it comes from the company
        ' base data, otherwise from the stored print data. bLoad is still True, so any
        ' CheckedChanged raised meanwhile skips the store and reload logic.
        If Me.chkKihonRendo.Checked Then
            '連動している場合
            Call LoadWsKihonData()
        Else
            Call ShowPrintShinseishaData()
        End If
        ' The contact section follows chkChRendo. When linked, the values come from the registry
        ' through LoadProxyData; otherwise the stored contact data is shown.
        If Me.chkChRendo.Checked Then
            '連動している場合
            LoadProxyData()
        Else
            Call ShowPrintShinseishaDataCh()
        End If

        ' Runs after both sections are filled, so SetShinseiSaki sees the final combo and code
        ' values.
        Call SetShinseiSaki()
        Me.Text = sDlgTitle

        'フラグOFF
        bLoad = False

    End Sub
#End Region

#Region "Enter/Leave"
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのEnterイベント
    ' 返り値    :なし
    ' 機能説明  :ふりがなはカタカナ、それ以外は漢字
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles txtPmtDate.Enter, txtCorpNameKana.Enter, txtApfNamekana.Enter, txtAddressKana.Enter, _
                                    txtAddress.Enter, txtCity.Enter, txtKengyoNaiyo.Enter, txtCorpName.Enter, txtTAddress.Enter, txtApfName.Enter, txtChName.Enter, txtChPost.Enter, txtChAddress.Enter, txtChOffice.Enter, _
                                    txtChBrought.Enter
        ' Kana fields get Katakana input and the date field gets direct input. Every other field
        ' gets Hiragana. The date field keeps its text in sOldDate instead of selecting it, so
        ' txtBox_Leave can put the text back when date conversion gives nothing.
        Try
            Dim txtSender As TextBox
            txtSender = CType(sender, TextBox)
            With txtSender

                ' Fields are matched by Name, so a renamed control falls through to the Hiragana
                ' branch.
                If .Name = txtApfNamekana.Name Or .Name = txtAddressKana.Name Or .Name = txtCorpNameKana.Name Then
                    'ふりがなはカタカナ
                    .ImeMode = System.Windows.Forms.ImeMode.Katakana
                    .SelectAll()
                ElseIf .Name = txtPmtDate.Name Then
                    .ImeMode = Windows.Forms.ImeMode.Off
                    sOldDate = .Text
                Else
                    .ImeMode = System.Windows.Forms.ImeMode.Hiragana
                    .SelectAll()
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのDoubleClickイベント
    ' 返り値    :なし
    ' 機能説明  :日付の選択処理
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles txtPmtDate.DoubleClick
        Try
            Dim txtSender As TextBox
            txtSender = CType(sender, TextBox)
            With txtSender
                ' The picker gets the current text and its result replaces the field. The three
                ' zeros and False are passed on to SelectDate unchanged.
                .Text = SelectDate(.Text, 0, 0, 0, False)
            End With
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのClickイベント
    ' 返り値    :なし
    ' 機能説明  :選択なら全て選択
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles txtPmtDate.Click, txtCorpNameKana.Click, txtApfNamekana.Click, txtAddressKana.Click, _
                                    txtAddress.Click, txtCity.Click, txtKengyoNaiyo.Click, txtCorpName.Click, txtTAddress.Click, _
                                    txtApfName.Click, txtPhoneNum0.Click, txtPhoneNum1.Click, txtPhoneNum2.Click, _
                                    txtCorpNum0.Click, txtCorpNum1.Click, txtCorpNum2.Click, txtMAndGCode.Click, txtPostalCode0.Click, txtPostalCode1.Click, _
                                    txtChName.Click, txtChPost.Click, txtChAddress.Click, txtChOffice.Click, _
                                    txtChPhoneNum0.Click, txtChPhoneNum1.Click, txtChPhoneNum2.Click, _
                                    txtFax0.Click, txtFax1.Click, txtFax2.Click, txtChFax0.Click, txtChFax1.Click, txtChFax2.Click, _
                                    txtPmtYear.Click, txtPmtNo.Click, txtChBrought.Click
        ' sLastClickName changes only on clicks. After tabbing away and then clicking back into
        ' the previously clicked box, this handler selects nothing, although the Enter handler may
        ' already have selected the text.
        Try
            Dim txtSender As TextBox
            txtSender = CType(sender, TextBox)
            With txtSender
                ' sLastClickName holds the name of the last clicked box. Text is selected only on the
                ' first click into a box, so further clicks in the same box place the caret normally.
                If .Name <> sLastClickName Then
                    '選択なら全て選択
                    sLastClickName = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのKeyDownイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles txtCity.KeyDown, cboDaijinChiji.KeyDown, txtAddressKana.KeyDown, txtCorpNameKana.KeyDown, txtAddress.KeyDown, _
                                    txtKengyoNaiyo.KeyDown, txtCorpName.KeyDown, txtTAddress.KeyDown, txtApfName.KeyDown, txtApfNamekana.KeyDown, _
                                    txtChName.KeyDown, txtChPost.KeyDown, txtChAddress.KeyDown, txtChOffice.KeyDown, _
                                    txtPmtDate.KeyDown, txtPmtNo.KeyDown, txtPmtYear.KeyDown, txtChBrought.KeyDown
        ' These free-text boxes and cboDaijinChiji go through ControlKeyDown with True. The
        ' numeric boxes, the combo cboPost, the check boxes and the radio buttons use EnterKeyDown
        ' instead.
        basKeyBoardEvents.ControlKeyDown(e, True)
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのKeyPressイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles txtCity.KeyPress, txtAddressKana.KeyPress, txtCorpNameKana.KeyPress, txtAddress.KeyPress, _
                                    txtKengyoNaiyo.KeyPress, txtCorpName.KeyPress, txtTAddress.KeyPress, txtApfName.KeyPress, txtApfNamekana.KeyPress, _
                                    txtChName.KeyPress, txtChPost.KeyPress, txtChAddress.KeyPress, txtChOffice.KeyPress, txtChBrought.KeyPress
        ' Chr(13) is Enter and Chr(27) is Escape; marking them handled keeps both characters out
        ' of the text.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :テキストボックスのLeaveイベント
    ' 返り値    :なし
    ' 機能説明  :住所は市町村名を取り出す
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles txtAddress.Leave, txtPmtDate.Leave, txtMAndGCode.Leave
        ' Each field gets its own normalisation on leave. The address sets the city field, the
        ' date is converted to the Japanese format, and the code is padded and used to choose the
        ' combo entry. Exceptions are swallowed, and any step after the failing one is skipped.
        Dim txtSender As TextBox

        Try
            txtSender = CType(sender, TextBox)
            With txtSender
                If .Name = txtAddress.Name Then
                    'Textがある場合、Cityも同時に参照させる
                    txtCity.Text = GetCityName(txtAddress.Text)
                ElseIf .Name = txtPmtDate.Name Then
                    ' An empty date is left empty and not converted.
                    If Len(.Text) <= 0 Then
                        Exit Sub
                    End If
                    .Text = ChangeJpDate(.Text)
                    ' An empty result from ChangeJpDate is treated as a failed conversion, and the
                    ' text saved on Enter is restored. For example, if the field held a valid date
                    ' and the user typed text that does not convert, the old date comes back.
                    If Len(.Text) <= 0 Then
                        .Text = sOldDate
                    End If
                ElseIf .Name = txtMAndGCode.Name Then
                    ' Nothing happens while the code box is hidden, so a hidden value never
                    ' changes the combo or the destination.
                    If txtMAndGCode.Visible Then
                        If Len(.Text) > 0 Then
                            If IsNumeric(.Text) Then
                                ' Numeric text is padded to two digits: "5" becomes "05", "0"
                                ' becomes "00", and "5.6" becomes "06" because CInt rounds. "123"
                                ' stays "123". A number too large for Integer makes CInt throw, so
                                ' the catch skips the combo update and SetShinseiSaki.
                                .Text = Format(CInt(.Text), "00")
                            End If
                        End If
                        ' "00" selects combo index 1 and any other two-character text selects
                        ' index 2. Longer or shorter text, for example "123" or "a", leaves the
                        ' combo as it was.
                        If .Text = "00" Then
                            cboDaijinChiji.SelectedIndex = 1
                        ElseIf Len(.Text) = 2 Then
                            cboDaijinChiji.SelectedIndex = 2
                        End If
                        Call SetShinseiSaki()
                    End If

                End If

            End With
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Combo Enter/ KeyDown / KeyPress"
    Private Sub cboPost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.Enter
        ' The post combo takes Hiragana input.
        cboPost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    End Sub

    Private Sub cboPost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPost.KeyDown
        ' Enter handling for the combo is delegated to the shared keyboard module.
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub

    Private Sub cboPost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPost.KeyPress
        ' Enter and Escape are dropped, as in the text boxes.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
#End Region

#Region "Post Enter / KeyDown / KeyPress"
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :郵便番号テキストボックスのEnterイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub txtPostalCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles txtPostalCode0.Enter, txtPostalCode1.Enter, txtCorpNum0.Enter, txtCorpNum1.Enter, txtCorpNum2.Enter, _
                                    txtPhoneNum0.Enter, txtPhoneNum1.Enter, txtPhoneNum2.Enter, _
                                    txtFax0.Enter, txtFax1.Enter, txtFax2.Enter, _
                                    txtChPhoneNum0.Enter, txtChPhoneNum1.Enter, txtChPhoneNum2.Enter, _
                                    txtChFax0.Enter, txtChFax1.Enter, txtChFax2.Enter, _
                                    txtPmtYear.Enter, txtPmtNo.Enter, txtMAndGCode.Enter
        ' IME is disabled on the digit-only boxes, so characters reach the KeyPress filter as
        ' typed keys and not as composed text.
        Try
            Dim txtSender As TextBox
            txtSender = CType(sender, TextBox)
            With txtSender
                .ImeMode = System.Windows.Forms.ImeMode.Disable
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtPostalCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles txtPostalCode0.KeyDown, txtPostalCode1.KeyDown, txtCorpNum0.KeyDown, txtCorpNum1.KeyDown, txtCorpNum2.KeyDown, _
                                    txtPhoneNum0.KeyDown, txtPhoneNum1.KeyDown, txtPhoneNum2.KeyDown, _
                                    txtFax0.KeyDown, txtFax1.KeyDown, txtFax2.KeyDown, _
                                    txtChPhoneNum0.KeyDown, txtChPhoneNum1.KeyDown, txtChPhoneNum2.KeyDown, _
                                    txtChFax0.KeyDown, txtChFax1.KeyDown, txtChFax2.KeyDown, txtMAndGCode.KeyDown
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub

    Private Sub txtPostalCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles txtPostalCode0.KeyPress, txtPostalCode1.KeyPress, txtCorpNum0.KeyPress, txtCorpNum1.KeyPress, txtCorpNum2.KeyPress, _
                                    txtPhoneNum0.KeyPress, txtPhoneNum1.KeyPress, txtPhoneNum2.KeyPress, _
                                    txtFax0.KeyPress, txtFax1.KeyPress, txtFax2.KeyPress, _
                                    txtChPhoneNum0.KeyPress, txtChPhoneNum1.KeyPress, txtChPhoneNum2.KeyPress, _
                                    txtChFax0.KeyPress, txtChFax1.KeyPress, txtChFax2.KeyPress, txtPmtYear.KeyPress, _
                                    txtPmtDate.KeyPress, txtPmtNo.KeyPress, txtMAndGCode.KeyPress
        ' Only digits and backspace, Chr(8), pass; a slash passes only in txtPmtDate. For example,
        ' "/" is kept in txtPmtDate but rejected in txtPmtYear, and "a" is rejected everywhere.
        Dim oTextBox As New TextBox
        oTextBox = DirectCast(sender, TextBox)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) AndAlso _
        (Not (oTextBox.Name = txtPmtDate.Name And e.KeyChar = "/"c)) AndAlso e.KeyChar <> Chr(8) Then
            e.Handled = True
        End If

        ' Enter and Escape are never digits, so the filter above has already marked them handled.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub
#End Region

#Region "Check KeyDown / Radio KeyDown"
    Private Sub chk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPmt0.KeyDown, chkPmt1.KeyDown, chkChRendo.KeyDown, chkKihonRendo.KeyDown
        ' Lets Enter on the check boxes be handled by the shared keyboard module.
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :連動チェックボックスのCheckedChangedイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKihonRendo.CheckedChanged, chkChRendo.CheckedChanged
        ' Both link boxes follow the same rules. With bLoad False, checking stores the current
        ' entries and then loads the linked data. Unchecking asks for confirmation; OK shows the
        ' stored print data and Cancel re-checks the box. Whatever the outcome, the section's
        ' inputs are then enabled only while the box is unchecked.
        Dim oCheck As CheckBox
        Dim i As Integer

        Try
            oCheck = CType(sender, CheckBox)

            ' The branch is chosen by control name, so only the two boxes listed in Handles reach
            ' either case.
            Select Case oCheck.Name
                Case chkKihonRendo.Name
                    If Not bLoad Then
                        If oCheck.Checked = True Then
                            '保存
                            Call StorePrintShinseishaData()
                            Call LoadWsKihonData()
                        Else
                            Dim oDialog As New DialogResult
                            oDialog = MessageBox.Show("自動連動を解除しますか？" & vbCrLf & "本体の基本情報を編集しても、都道府県特殊書式システムには反映されなくなります。" _
                                                      , "基本情報の自動連動設定", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                            If oDialog = Windows.Forms.DialogResult.OK Then
                                ' Unlinking replaces the fields with the stored print data and not
                                ' with the linked values last shown.
                                Call ShowPrintShinseishaData()
                            Else
                                ' Cancel re-checks the box with bLoad set, so the nested run of
                                ' this handler only applies the enabled state and the stored
                                ' applicant data is kept.
                                bLoad = True
                                oCheck.Checked = True
                                bLoad = False
                            End If
                        End If
                    End If
                    '参照ボタン Enabled / Disabled()
                    btnKihonSansho.Enabled = Not oCheck.Checked
                    '基本情報入力部 Enabled / Disabled
                    Dim pCtrls As Control()
                    Dim pCtrl As Control
                    ' Every control that GetAllControls returns for each panel follows the box, so
                    ' a control added to any listed panel is also locked while linked.
                    For i = 0 To pnlKihon.Length - 1
                        pCtrls = GetAllControls(pnlKihon(i))
                        For Each pCtrl In pCtrls
                            pCtrl.Enabled = Not oCheck.Checked
                        Next
                    Next

                Case chkChRendo.Name
                    If Not bLoad Then

                        If oCheck.Checked = True Then
                            ' Stores the contact entries, then fills the fields from the registry.
                            Call StorePrintShinseishaDataCh()
                            Call LoadProxyData()
                        Else
                            Dim oDialog As New DialogResult
                            oDialog = MessageBox.Show("自動連動を解除しますか？" & vbCrLf & "本体の基本情報を編集しても、都道府県特殊書式システムには反映されなくなります。" _
                                                      , "基本情報の自動連動設定", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                            If oDialog = Windows.Forms.DialogResult.OK Then
                                ' Confirmed unlinking shows the stored contact data.
                                Call ShowPrintShinseishaDataCh()
                            Else
                                ' Cancel re-checks the box with bLoad set, so the nested run of
                                ' this handler only applies the enabled state and the stored
                                ' contact data is kept.
                                bLoad = True
                                oCheck.Checked = True
                                bLoad = False
                            End If
                        End If
                    End If
                    Dim pCtrls2 As Control()
                    Dim pCtrl2 As Control

                    For i = 0 To pnlCh.Length - 1
                        pCtrls2 = GetAllControls(pnlCh(i))
                        For Each pCtrl2 In pCtrls2
                            ' The link box is left enabled so the user can still unlink; Label1 is
                            ' also left as it is.
                            If Not pCtrl2.Name = chkChRendo.Name And Not pCtrl2.Name = Label1.Name Then
                                pCtrl2.Enabled = Not oCheck.Checked
                            End If
                        Next
                    Next
            End Select
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :ラジオボックスのKeyDownイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub rdo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoKojin.KeyDown, rdoHojin.KeyDown
        ' Enter on the radio buttons goes through the shared keyboard module.
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :パネルのPaintイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub pnlChTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlChTitle.Paint

    End Sub

#End Region

#Region "Button 参照"
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :申請書基本情報参照ボタンのClickイベント
    ' 返り値    :なし
    ' 機能説明  :会社情報を読み込む
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub btnKihonSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKihonSansho.Click
        ' Unlike linking, this loads company data without storing the current entries first, so
        ' typed values are overwritten.
        Try
            Dim oDialog As New DialogResult
            oDialog = MessageBox.Show("会社情報のデータを参照します。よろしいですか？　", "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If oDialog = Windows.Forms.DialogResult.OK Then
                Call LoadWsKihonData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :担当者参照ボタンのClickイベント
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub btnChSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChSansyo.Click
        ' After confirmation, copies the contact person from the company base record.
        Try
            Dim oDialog As New DialogResult
            oDialog = MessageBox.Show("会社情報の担当者欄に登録されている内容を参照します。よろしいですか？　", "担当者参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If oDialog = Windows.Forms.DialogResult.OK Then
                Call LoadChData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :担当者参照
    ' 返り値    :なし
    ' 機能説明  :
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub LoadChData()

        ' Only non-empty fields from KihonWisRec2004 are copied. For example, an empty Shozoku
        ' leaves txtChPost as the user typed it.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        With KihonWisRec2004
            '名前
            If Len(.Tantou) > 0 Then
                txtChName.Text = .Tantou
            End If
            '担当者所属
            If Len(.Shozoku) > 0 Then
                txtChPost.Text = .Shozoku
            End If
            '電話FNO
            If Len(.TantouDenwa.FNo) > 0 Then
                txtChPhoneNum0.Text = .TantouDenwa.FNo
            End If
            '担当者電話MNO
            If Len(.TantouDenwa.MNo) > 0 Then
                txtChPhoneNum1.Text = .TantouDenwa.MNo
            End If
            '担当者電話LNO
            If Len(.TantouDenwa.LNo) > 0 Then
                txtChPhoneNum2.Text = .TantouDenwa.LNo
            End If

        End With
        ' Office and address are always cleared, since this source fills neither of them.
        txtChOffice.Text = ""
        txtChAddress.Text = ""

        ' There is no Try here. An exception passes to btnChSansyo_Click, which swallows it and
        ' skips this cursor reset.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub


    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :代理・代行申請者情報参照ボタンのClickイベント
    ' 返り値    :なし
    ' 機能説明  :レジストリを参照する
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub btnProxySansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxySansyo.Click
        Try
            Dim oDialog As New DialogResult
            oDialog = MessageBox.Show("代理・代行申請者情報に登録されている内容を参照します。よろしいですか？　", "代理・代行申請者参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            ' Only Cancel stops the load; OK continues.
            If oDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Call LoadProxyData()
        Catch ex As Exception
        End Try
    End Sub

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    ' 機能      :代理・代行申請者情報参照
    ' 返り値    :なし
    ' 機能説明  :レジストリを参照する
    ' 備考      :
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub LoadProxyData()
        ' Every contact field is overwritten with the value fncGetRegSetting returns for its
        ' registry name, even an empty one, unlike LoadChData, which skips empty values. An
        ' exception stops the remaining assignments, so the fields set before it keep their new
        ' values. Load, linking chkChRendo and btnProxySansyo all reach this method.
        Try
            '住所1
            txtChAddress.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "Address", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '会社名
            txtChOffice.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "KaisyaName", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '役職名
            txtChPost.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "SyokuName", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '担当者名
            txtChName.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "Namae", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '電話番号：ＦＮ
            txtChPhoneNum0.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "TelFNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '電話番号：ＭＮ
            txtChPhoneNum1.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "TelMNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            '電話番号：ＬＮ
            txtChPhoneNum2.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "TelLNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            ''FAX
            'FAX番号：ＦＮ
            txtChFax0.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "FaxFNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            'FAX番号：ＭＮ
            txtChFax1.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "FaxMNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
            'FAX番号：ＬＮ
            txtChFax2.Text = CStr(fncGetRegSetting("Wisdom", "DocuMaker", "FaxLNo", "", basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, "SOFTWARE\BrateTro\"))
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
