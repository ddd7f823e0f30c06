' Drives the certificate-data form: loading stored data into the controls, tracking unsaved edits,
' keeping trade check boxes paired with their caption labels, and handing the data on to the
' certificate request form. Two shared flags coordinate everything: bLoad is True while the form
' fills its controls, so change events do not count as edits, and bEdit is set by any later text
' or check change. FormClosing and the request-form button read bEdit to decide whether to offer a
' save. Each trade has a label and a check box whose names are matched in two Select Case tables,
' so adding a trade means updating both tables and every Handles list. The date boxes share
' sOldDate, captured on Enter and restored on Leave when a typed date cannot be converted.
Partial Public Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown, because Load passes CustID to ConvertErrorDate and
    ''' later code uses it for the applicant dialog and the request form; the property is
    ''' write-only, so callers cannot read the value back.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' Order matters here: menus, toolbar and sheet panel are set up first, then the stored table
    ''' is converted, then the stored data is loaded, and only after that do the fallbacks run for
    ''' fields that are still empty. bLoad stays True throughout, so text and check changes made by
    ''' the loaders never set bEdit.
    ''' </summary>
    Private Sub frmKyokaShomeiHyogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Set before any control is filled; the TextChanged and CheckedChanged handlers test
            ' this flag, and Resize skips layout while it is True.
            bLoad = True
            bEdit = False
            ' The bare caption is kept in sDlgTitle before the file information is appended, so
            ' later message boxes use the plain title instead of the extended window text.
            sDlgTitle = Text
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            'メニュー・ツールバーの初期化
            InitMnu()
            InitTlb()

            InitPnlSheet()

            ' The conversion runs before any data is read into the controls, and Using disposes
            ' the converter as soon as ConvertDate returns.
            Using ced As New ConvertErrorDate
                ced.CustID = CustID
                ced.ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_MAIN)
            End Using

            '許可・確認証明データの読込
            If LoadKyokaShomeiData() = False Then
                ' A failed load only shows a warning; the form stays open and the fallback steps
                ' below still run. Only an exception closes the form.
                MessageBox.Show("データを読み込めませんでした。　", _
                                "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '証明使用目的か申請日が空白なら証明願を参照する
            If Len(txtShiyoMokuteki.Text) <= 0 OrElse Len(txtSubmitDate.Text) <= 0 Then
                ' The fallback runs when either the purpose of use or the submit date is blank
                ' after the main load. The message says the purpose of use and the application
                ' date could not be read from the certificate request.
                If LoadShomeiNegaiData() = False Then
                    MessageBox.Show("証明願から証明の使用目的、申請日を読み込めませんでした。　", _
                                    "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            '許可業種の読込
            If CheckInputKyokaGyoshu() = False Then
                ' The two trade loaders form a chain: each runs only while CheckInputKyokaGyoshu
                ' still returns False. If the first call leaves it True, the KYO_REC lookup below
                ' is skipped.
                LoadPermitDateRec()
            End If
            '許可業種の読込、KYO_RECテーブルから
            If CheckInputKyokaGyoshu() = False Then
                ' The second check re-evaluates the controls after LoadPermitDateRec has run, so
                ' this lookup is a fallback rather than a second overwrite.
                LoadKyo_RecGyoshu()
            End If

            ' Focus goes to the submit date box while bLoad is still True, and the flag is cleared
            ' only after every loader has finished.
            txtSubmitDate.Select()
            bLoad = False

        Catch ex As Exception          'エラーの場合
            ' Any exception during loading is reported to the user and the form closes, so the
            ' half-loaded data cannot be saved over the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　" & ControlChars.CrLf & ex.Message, _
                            "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is still False at this point, because change events were ignored while bLoad
            ' was True, so FormClosing closes the form without offering a save.
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Prompts only when bEdit is True. Yes saves and cancels the close if SaveData returns False.
    ''' No closes without saving. Cancel keeps the form open.
    ''' </summary>
    Private Sub frmKyokaShomeiHyogo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bEdit = True Then
            Dim dlgrtn As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", _
                                                         "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgrtn = System.Windows.Forms.DialogResult.Yes Then
                'データ保存処理
                If SaveData() = False Then
                    ' Keeping the form open on a failed save means the edits are not lost; the
                    ' user can correct the data and close again.
                    e.Cancel = True
                End If
            ElseIf dlgrtn = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Centres pnlSheet inside pnlBase with a 20-pixel minimum margin and keeps pnlShadow offset 10
    ''' pixels down and right of it. Example: with pnlBase 1000×600 and pnlSheet 800×700, Left =
    ''' (1000-800)\2 = 100 and Top falls back to 20; the Left&gt;20/Top=20 rule then gives Left 92,
    ''' and the shadow lands at 102, 30.
    ''' </summary>
    Private Sub frmKyokaShomeiHyogo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try

            'フォームのウィンドウステートが最小化だったら終了
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then
                ' Layout is skipped while minimised, where the client size is not usable, and
                ' during Load, when the panels are still being built.
                Exit Try
            End If

            ' Auto-scroll is off while the panels move and is turned back on afterwards, so the
            ' scroll range is laid out again for the final positions.
            Me.pnlBase.AutoScroll = False

            With Me.pnlSheet
                'pnlSheetを中央にセット
                If Me.pnlBase.Width > (.Width + 40) Then
                    ' Integer division (\) keeps the position whole; centring applies only when
                    ' there is more than 40 pixels of slack, or the sheet is pinned at 20.
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                If Me.pnlBase.Height > (.Height + 40) Then
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' When only one axis is pinned at 20, the centred axis is pulled back 8 pixels.
                ' When both are pinned, both become 10, which overrides the 20-pixel margin.
                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                ' The shadow follows the final sheet position, so any new rule that moves pnlSheet
                ' must come before these two lines.
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With

            ' Not reached on the early exit above, which leaves AutoScroll as it was.
            Me.pnlBase.AutoScroll = True

        Catch ex As Exception           'エラーの場合
            'エラーは発生しないと思われるため、実装しない
        End Try

    End Sub

    ''' <summary>
    ''' The two date boxes switch the IME off and store their current text in sOldDate, which
    ''' textBox_Leave restores if conversion fails. The free-text boxes switch the IME to hiragana.
    ''' Every box selects its whole text on entry.
    ''' </summary>
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter _
                                                                                        , txtCheckDate.Enter _
                                                                                        , txtShiyoMokuteki.Enter _
                                                                                        , txtTeishutsuSaki.Enter _
                                                                                        , txtBiko.Enter
        Try

            'テキストボックスオブジェクトの取得
            Dim targetTextBox As TextBox = CType(sender, TextBox)

            With targetTextBox
                If .Name = txtSubmitDate.Name Or .Name = txtCheckDate.Name Then
                    .ImeMode() = Windows.Forms.ImeMode.Off
                    ' sOldDate is shared by both date boxes; this works because each box's Enter
                    ' always fires before its own Leave.
                    sOldDate = .Text
                Else
                    .ImeMode() = Windows.Forms.ImeMode.Hiragana
                End If
                .SelectAll()
            End With

        Catch ex As Exception          'エラーの場合

        End Try
    End Sub

    ''' <summary>
    ''' An empty box is left empty. Otherwise the text is replaced by ChangeJpDate's result, and an
    ''' empty result puts back the text the box had on Enter. Setting Text here fires TextChanged,
    ''' which marks the form edited once bLoad is False.
    ''' </summary>
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckDate.Leave _
                                                                                        , txtSubmitDate.Leave
        Try

            'テキストボックスオブジェクトの取得
            Dim targetTextBox As TextBox = CType(sender, TextBox)

            With targetTextBox
                ' Skipping empty text lets the user clear a date deliberately; an empty result
                ' from conversion is treated differently and reverts.
                If Len(.Text) <= 0 Then
                    Exit Try
                End If
                .Text = ChangeJpDate(.Text)
                If Len(.Text) <= 0 Then
                    ' If the input was unconvertible and the box was also empty on Enter, the box
                    ' ends up empty again.
                    .Text = sOldDate
                End If
            End With

        Catch ex As Exception          'エラーの場合
            'エラーは発生しないと思われるため、実装しない
        End Try

    End Sub

    ''' <summary>
    ''' Selects all text only on the first click into a box whose name differs from
    ''' sSelectedTextBoxName. Further clicks in the same box place the caret normally. The name is
    ''' only replaced when a different box is clicked.
    ''' </summary>
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click _
                                                                                        , txtCheckDate.Click _
                                                                                        , txtShiyoMokuteki.Click _
                                                                                        , txtTeishutsuSaki.Click _
                                                                                        , txtBiko.Click

        Try

            'テキストボックスオブジェクトの取得
            Dim targetTextBox As TextBox = CType(sender, TextBox)

            With targetTextBox
                If .Name <> sSelectedTextBoxName Then
                    sSelectedTextBoxName = .Name
                    .SelectAll()
                End If
            End With

        Catch ex As Exception          'エラーの場合
            'エラーは発生しないと思われるため、実装しない
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the date with whatever SelectDate returns for the current text; the assignment goes
    ''' through TextChanged, so a picked date marks the form as edited.
    ''' </summary>
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick _
                                                                                        , txtCheckDate.DoubleClick

        Try
            'テキストボックスオブジェクトの取得
            Dim targetTextBox As TextBox = CType(sender, TextBox)

            With targetTextBox
                .Text = mdlInputDate.SelectDate(targetTextBox.Text, 0, 0, 0, False)
            End With

        Catch ex As Exception          'エラーの場合
            'エラーは発生しないと思われるため、実装しない
        End Try

    End Sub

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown _
                                                                                        , txtShiyoMokuteki.KeyDown _
                                                                                        , txtTeishutsuSaki.KeyDown _
                                                                                        , txtBiko.KeyDown _
                                                                                        , txtCheckDate.KeyDown
        ' Every text box routes KeyDown through the shared ControlKeyDown with the flag True; the
        ' check boxes use EnterKeyDown instead.
        ControlKeyDown(e, True)
    End Sub

    ''' <summary>
    ''' Marking the Enter and Escape characters as handled keeps the text box from treating them as
    ''' typed input; KeyDown has already seen the key by this point.
    ''' </summary>
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress _
                                                                                        , txtShiyoMokuteki.KeyPress _
                                                                                        , txtTeishutsuSaki.KeyPress _
                                                                                        , txtBiko.KeyPress _
                                                                                        , txtCheckDate.KeyPress
        With e
            If .KeyChar = ControlChars.Cr OrElse .KeyChar = ChrW(27) Then
                .Handled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Any text change after loading marks the form edited; there is no comparison with the loaded
    ''' value, so retyping the same text still counts.
    ''' </summary>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged _
                                                                                        , txtShiyoMokuteki.TextChanged _
                                                                                        , txtTeishutsuSaki.TextChanged _
                                                                                        , txtBiko.TextChanged _
                                                                                        , txtCheckDate.TextChanged
        If bLoad = False Then
            bEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Each trade label acts as a clickable caption for its check box; the label's Name picks the
    ''' box in ChangeChkKyokaGyoshuChecked.
    ''' </summary>
    Private Sub lblKyokaGyoshu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKenchiku.Click _
                                                                                            , lblDoboku.Click _
                                                                                            , lblDaiku.Click _
                                                                                            , lblSakan.Click _
                                                                                            , lblTobiDoko.Click _
                                                                                            , lblIshi.Click _
                                                                                            , lblYane.Click _
                                                                                            , lblDenki.Click _
                                                                                            , lblKan.Click _
                                                                                            , lblTile.Click _
                                                                                            , lblKoKozobutsu.Click _
                                                                                            , lblTekkin.Click _
                                                                                            , lblHoso.Click _
                                                                                            , lblShunsetsu.Click _
                                                                                            , lblBankin.Click _
                                                                                            , lblGlass.Click _
                                                                                            , lblToso.Click _
                                                                                            , lblBosui.Click _
                                                                                            , lblNaiso.Click _
                                                                                            , lblKikaiKigu.Click _
                                                                                            , lblNetsuZetsuen.Click _
                                                                                            , lblDenkiTsushin.Click _
                                                                                            , lblZoen.Click _
                                                                                            , lblSakusei.Click _
                                                                                            , lblTategu.Click _
                                                                                            , lblSuido.Click _
                                                                                            , lblShobo.Click _
                                                                                            , lblSeiso.Click
        Try

            'ラベルオブジェクトの取得
            Dim targetLabel As Label = CType(sender, Label)

            ChangeChkKyokaGyoshuChecked(targetLabel.Name)

        Catch ex As Exception          'エラーの場合
            'エラーは発生しないと思われるため、実装しない
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the check box paired with the given label name and moves focus to it. Focusing fires
    ''' chkKyokaGyoshu_Enter, which turns the label blue, and the toggle fires CheckedChanged, which
    ''' sets bEdit once loading is over. A name that matches no case changes nothing.
    ''' </summary>
    Private Sub ChangeChkKyokaGyoshuChecked(ByVal lblName As String)
        Try
            Select Case lblName
                Case lblSeiso.Name
                    chkSeiso.Checked = Not chkSeiso.Checked
                    chkSeiso.Select()
                Case lblShobo.Name
                    chkShobo.Checked = Not chkShobo.Checked
                    chkShobo.Select()
                Case lblSuido.Name
                    chkSuido.Checked = Not chkSuido.Checked
                    chkSuido.Select()
                Case lblTategu.Name
                    chkTategu.Checked = Not chkTategu.Checked
                    chkTategu.Select()
                Case lblSakusei.Name
                    chkSakusei.Checked = Not chkSakusei.Checked
                    chkSakusei.Select()
                Case lblZoen.Name
                    chkZoen.Checked = Not chkZoen.Checked
                    chkZoen.Select()
                Case lblDenkiTsushin.Name
                    chkDenkiTsushin.Checked = Not chkDenkiTsushin.Checked
                    chkDenkiTsushin.Select()
                Case lblNetsuZetsuen.Name
                    chkNetsuZetsuen.Checked = Not chkNetsuZetsuen.Checked
                    chkNetsuZetsuen.Select()
                Case lblKikaiKigu.Name
                    chkKikaiKigu.Checked = Not chkKikaiKigu.Checked
                    chkKikaiKigu.Select()
                Case lblNaiso.Name
                    chkNaiso.Checked = Not chkNaiso.Checked
                    chkNaiso.Select()
                Case lblBosui.Name
                    chkBosui.Checked = Not chkBosui.Checked
                    chkBosui.Select()
                Case lblToso.Name
                    chkToso.Checked = Not chkToso.Checked
                    chkToso.Select()
                Case lblGlass.Name
                    chkGlass.Checked = Not chkGlass.Checked
                    chkGlass.Select()
                Case lblBankin.Name
                    chkBankin.Checked = Not chkBankin.Checked
                    chkBankin.Select()
                Case lblShunsetsu.Name
                    chkShunsetsu.Checked = Not chkShunsetsu.Checked
                    chkShunsetsu.Select()
                Case lblHoso.Name
                    chkHoso.Checked = Not chkHoso.Checked
                    chkHoso.Select()
                Case lblTekkin.Name
                    chkTekkin.Checked = Not chkTekkin.Checked
                    chkTekkin.Select()
                Case lblKoKozobutsu.Name
                    chkKoKozobutsu.Checked = Not chkKoKozobutsu.Checked
                    chkKoKozobutsu.Select()
                Case lblTile.Name
                    chkTile.Checked = Not chkTile.Checked
                    chkTile.Select()
                Case lblKan.Name
                    chkKan.Checked = Not chkKan.Checked
                    chkKan.Select()
                Case lblDenki.Name
                    chkDenki.Checked = Not chkDenki.Checked
                    chkDenki.Select()
                Case lblYane.Name
                    chkYane.Checked = Not chkYane.Checked
                    chkYane.Select()
                Case lblIshi.Name
                    chkIshi.Checked = Not chkIshi.Checked
                    chkIshi.Select()
                Case lblTobiDoko.Name
                    chkTobiDoko.Checked = Not chkTobiDoko.Checked
                    chkTobiDoko.Select()
                Case lblSakan.Name
                    chkSakan.Checked = Not chkSakan.Checked
                    chkSakan.Select()
                Case lblDaiku.Name
                    chkDaiku.Checked = Not chkDaiku.Checked
                    chkDaiku.Select()
                Case lblKenchiku.Name
                    chkKenchiku.Checked = Not chkKenchiku.Checked
                    chkKenchiku.Select()
                Case lblDoboku.Name
                    chkDoboku.Checked = Not chkDoboku.Checked
                    chkDoboku.Select()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shares one handler across every trade check box; the box's Name selects which label to
    ''' colour in ChangeChkKyokaGyoshuLblColor.
    ''' </summary>
    Private Sub chkKyokaGyoshu_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles chkSeiso.Enter _
                                                                                        , chkShobo.Enter _
                                                                                        , chkSuido.Enter _
                                                                                        , chkTategu.Enter _
                                                                                        , chkSakusei.Enter _
                                                                                        , chkZoen.Enter _
                                                                                        , chkDenkiTsushin.Enter _
                                                                                        , chkNetsuZetsuen.Enter _
                                                                                        , chkKikaiKigu.Enter _
                                                                                        , chkNaiso.Enter _
                                                                                        , chkBosui.Enter _
                                                                                        , chkToso.Enter _
                                                                                        , chkGlass.Enter _
                                                                                        , chkBankin.Enter _
                                                                                        , chkShunsetsu.Enter _
                                                                                        , chkHoso.Enter _
                                                                                        , chkTekkin.Enter _
                                                                                        , chkKoKozobutsu.Enter _
                                                                                        , chkTile.Enter _
                                                                                        , chkKan.Enter _
                                                                                        , chkDenki.Enter _
                                                                                        , chkYane.Enter _
                                                                                        , chkIshi.Enter _
                                                                                        , chkTobiDoko.Enter _
                                                                                        , chkSakan.Enter _
                                                                                        , chkDaiku.Enter _
                                                                                        , chkKenchiku.Enter _
                                                                                        , chkDoboku.Enter
        Try
            Dim targetChk As CheckBox = CType(sender, CheckBox)

            ' Blue marks the label of the focused trade; the Leave handler below resets it to the
            ' system text colour.
            ChangeChkKyokaGyoshuLblColor(targetChk.Name, Color.Blue)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the label colour when focus leaves a check box, so only the focused trade stays
    ''' highlighted.
    ''' </summary>
    Private Sub chkKyokaGyoshu_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles chkSeiso.Leave _
                                                                                        , chkShobo.Leave _
                                                                                        , chkSuido.Leave _
                                                                                        , chkTategu.Leave _
                                                                                        , chkSakusei.Leave _
                                                                                        , chkZoen.Leave _
                                                                                        , chkDenkiTsushin.Leave _
                                                                                        , chkNetsuZetsuen.Leave _
                                                                                        , chkKikaiKigu.Leave _
                                                                                        , chkNaiso.Leave _
                                                                                        , chkBosui.Leave _
                                                                                        , chkToso.Leave _
                                                                                        , chkGlass.Leave _
                                                                                        , chkBankin.Leave _
                                                                                        , chkShunsetsu.Leave _
                                                                                        , chkHoso.Leave _
                                                                                        , chkTekkin.Leave _
                                                                                        , chkKoKozobutsu.Leave _
                                                                                        , chkTile.Leave _
                                                                                        , chkKan.Leave _
                                                                                        , chkDenki.Leave _
                                                                                        , chkYane.Leave _
                                                                                        , chkIshi.Leave _
                                                                                        , chkTobiDoko.Leave _
                                                                                        , chkSakan.Leave _
                                                                                        , chkDaiku.Leave _
                                                                                        , chkKenchiku.Leave _
                                                                                        , chkDoboku.Leave
        Try
            Dim targetChk As CheckBox = CType(sender, CheckBox)

            ChangeChkKyokaGyoshuLblColor(targetChk.Name, SystemColors.ControlText)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a check box name to its label and sets that label's ForeColor; an unmatched name is
    ''' ignored. This table and the one in ChangeChkKyokaGyoshuChecked must list the same pairs.
    ''' </summary>
    Private Sub ChangeChkKyokaGyoshuLblColor(ByVal chkBoxName As String, ByVal col As Color)
        Try
            Select Case chkBoxName
                Case chkSeiso.Name
                    lblSeiso.ForeColor = col
                Case chkShobo.Name
                    lblShobo.ForeColor = col
                Case chkSuido.Name
                    lblSuido.ForeColor = col
                Case chkTategu.Name
                    lblTategu.ForeColor = col
                Case chkSakusei.Name
                    lblSakusei.ForeColor = col
                Case chkZoen.Name
                    lblZoen.ForeColor = col
                Case chkDenkiTsushin.Name
                    lblDenkiTsushin.ForeColor = col
                Case chkNetsuZetsuen.Name
                    lblNetsuZetsuen.ForeColor = col
                Case chkKikaiKigu.Name
                    lblKikaiKigu.ForeColor = col
                Case chkNaiso.Name
                    lblNaiso.ForeColor = col
                Case chkBosui.Name
                    lblBosui.ForeColor = col
                Case chkToso.Name
                    lblToso.ForeColor = col
                Case chkGlass.Name
                    lblGlass.ForeColor = col
                Case chkBankin.Name
                    lblBankin.ForeColor = col
                Case chkShunsetsu.Name
                    lblShunsetsu.ForeColor = col
                Case chkHoso.Name
                    lblHoso.ForeColor = col
                Case chkTekkin.Name
                    lblTekkin.ForeColor = col
                Case chkKoKozobutsu.Name
                    lblKoKozobutsu.ForeColor = col
                Case chkTile.Name
                    lblTile.ForeColor = col
                Case chkKan.Name
                    lblKan.ForeColor = col
                Case chkDenki.Name
                    lblDenki.ForeColor = col
                Case chkYane.Name
                    lblYane.ForeColor = col
                Case chkIshi.Name
                    lblIshi.ForeColor = col
                Case chkTobiDoko.Name
                    lblTobiDoko.ForeColor = col
                Case chkSakan.Name
                    lblSakan.ForeColor = col
                Case chkDaiku.Name
                    lblDaiku.ForeColor = col
                Case chkKenchiku.Name
                    lblKenchiku.ForeColor = col
                Case chkDoboku.Name
                    lblDoboku.ForeColor = col
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same edit rule as the text boxes: check changes made by the loaders during Load are ignored,
    ''' and any later change, including one made by a label click, sets bEdit.
    ''' </summary>
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeiso.CheckedChanged _
                                                                                        , chkShobo.CheckedChanged _
                                                                                        , chkSuido.CheckedChanged _
                                                                                        , chkTategu.CheckedChanged _
                                                                                        , chkSakusei.CheckedChanged _
                                                                                        , chkZoen.CheckedChanged _
                                                                                        , chkDenkiTsushin.CheckedChanged _
                                                                                        , chkNetsuZetsuen.CheckedChanged _
                                                                                        , chkKikaiKigu.CheckedChanged _
                                                                                        , chkNaiso.CheckedChanged _
                                                                                        , chkBosui.CheckedChanged _
                                                                                        , chkToso.CheckedChanged _
                                                                                        , chkGlass.CheckedChanged _
                                                                                        , chkBankin.CheckedChanged _
                                                                                        , chkShunsetsu.CheckedChanged _
                                                                                        , chkHoso.CheckedChanged _
                                                                                        , chkTekkin.CheckedChanged _
                                                                                        , chkKoKozobutsu.CheckedChanged _
                                                                                        , chkTile.CheckedChanged _
                                                                                        , chkKan.CheckedChanged _
                                                                                        , chkDenki.CheckedChanged _
                                                                                        , chkYane.CheckedChanged _
                                                                                        , chkIshi.CheckedChanged _
                                                                                        , chkTobiDoko.CheckedChanged _
                                                                                        , chkSakan.CheckedChanged _
                                                                                        , chkDaiku.CheckedChanged _
                                                                                        , chkKenchiku.CheckedChanged _
                                                                                        , chkDoboku.CheckedChanged
        If bLoad = False Then
            bEdit = True
        End If
    End Sub

    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSeiso.KeyDown _
                                                                                        , chkShobo.KeyDown _
                                                                                        , chkSuido.KeyDown _
                                                                                        , chkTategu.KeyDown _
                                                                                        , chkSakusei.KeyDown _
                                                                                        , chkZoen.KeyDown _
                                                                                        , chkDenkiTsushin.KeyDown _
                                                                                        , chkNetsuZetsuen.KeyDown _
                                                                                        , chkKikaiKigu.KeyDown _
                                                                                        , chkNaiso.KeyDown _
                                                                                        , chkBosui.KeyDown _
                                                                                        , chkToso.KeyDown _
                                                                                        , chkGlass.KeyDown _
                                                                                        , chkBankin.KeyDown _
                                                                                        , chkShunsetsu.KeyDown _
                                                                                        , chkHoso.KeyDown _
                                                                                        , chkTekkin.KeyDown _
                                                                                        , chkKoKozobutsu.KeyDown _
                                                                                        , chkTile.KeyDown _
                                                                                        , chkKan.KeyDown _
                                                                                        , chkDenki.KeyDown _
                                                                                        , chkYane.KeyDown _
                                                                                        , chkIshi.KeyDown _
                                                                                        , chkTobiDoko.KeyDown _
                                                                                        , chkSakan.KeyDown _
                                                                                        , chkDaiku.KeyDown _
                                                                                        , chkKenchiku.KeyDown _
                                                                                        , chkDoboku.KeyDown
        ' Check boxes use EnterKeyDown rather than ControlKeyDown.
        EnterKeyDown(e)
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click

        ' Opens applicant entry for the current CustID; nothing on this form is reloaded or marked
        ' edited after the call returns.
        mdlInputShinseisha.InputShinseishaData(CustID, "", 0)

    End Sub

    ''' <summary>
    ''' After OK, the trades are reloaded by the same chain used in Load. The message asks to check
    ''' the trades entered as application destination and permitted trades, and if none are entered,
    ''' to use the trades already permitted when the construction business permit was applied for.
    ''' </summary>
    Private Sub btnGyoshuSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGyoshuSansho.Click

        Dim buttonSelected As DialogResult

        buttonSelected = MessageBox.Show("申請先・許可業種に入力されている業種にチェックを付けます。よろしいですか？" & ControlChars.CrLf _
            & ControlChars.CrLf & "※申請先・許可業種が未入力の場合は建設業許可申請書の申請時において既に許可を　" & ControlChars.CrLf _
            & "　 受けている業種を参照します。" _
            , "許可業種参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

        ' Unlike Load, LoadPermitDateRec runs here whether or not trades are already checked; only
        ' the KYO_REC fallback depends on CheckInputKyokaGyoshu.
        If buttonSelected = System.Windows.Forms.DialogResult.OK Then

            '許可業種を取得
            LoadPermitDateRec()
            '取得できなかった場合はKYO_RECテーブルを参照
            If CheckInputKyokaGyoshu() = False Then
                LoadKyo_RecGyoshu()
            End If

        End If

    End Sub

    ''' <summary>
    ''' With unsaved edits the user chooses between Yes, which saves first and aborts if the save
    ''' fails, and No, which drops the edit flag. The saved data is then reloaded and passed to the
    ''' certificate request. If either step fails, a warning is shown and this form stays open.
    ''' </summary>
    Private Sub btnMakeShomeiNegai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeShomeiNegai.Click

        If bEdit = True Then
            Dim dlgrtn As DialogResult
            dlgrtn = MessageBox.Show("編集されたデータを保存してから証明願の入力画面を開きますか？　", _
                                     "証明願の作成", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If dlgrtn = System.Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf dlgrtn = System.Windows.Forms.DialogResult.No Then
                ' Clearing bEdit here means the edits on screen are not saved and the closing
                ' prompt will not appear.
                bEdit = False
            Else
                Exit Sub
            End If
        End If

        'ヒット成功の場合
        If LoadSavedKyokaShomeiData() = True Then
            'データを証明願に受渡し
            If SaveDataToShomeiNegai() = True Then
            Else
                ' Uses the plain caption kept in sDlgTitle during Load, not the window text with
                ' the file information.
                MessageBox.Show("証明願にデータを反映できませんでした。　", _
                                sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            MessageBox.Show("証明願にデータを反映できませんでした。　", _
                            sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' This form is hidden while the certificate request form is open and closes after it. On the
        ' No path bEdit is already False, so there is no save prompt.
        Me.Hide()

        ' The request form is shown modally, so Me.Close only runs after it has been closed and
        ' disposed.
        Dim shomeiNegaiHyogo As New frmShomeiNegaiHyogo
        With shomeiNegaiHyogo
            .Text = mdlPaperCustom.GetPaperName(2801)
            ' The request form is never smaller than this form. Example: this form at 900×700 and
            ' the request form at 800×750 give 900×750.
            If .Width < Me.Width Then
                .Width = Me.Width
            End If
            If .Height < Me.Height Then
                .Height = Me.Height
            End If
            ' CustID is handed over before ShowDialog, since that form's own load runs inside
            ' ShowDialog.
            .SetCustID = CustID
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
            .Dispose()
        End With
        ' Closing afterwards runs FormClosing; bEdit is False on both the saved and the discarded
        ' path, so no prompt appears.
        Me.Close()
    End Sub

End Class
