' Loads, lays out and runs the construction-machinery list form, handling its form, control and
' menu events. Load runs with bLoad set, so the TextChanged, SelectedIndexChanged and
' CheckedChanged handlers leave bEdit unset while controls are being filled. bEdit is the shared
' unsaved-changes flag. Closing, printing, previewing and opening the photo sheet each commit the
' grid's pending cell edit first, then offer to save when bEdit is set, and a failed SaveData
' stops the action. The scroll handlers keep CurrentPoint current so Resize can restore the scroll
' offset after it re-lays out pnlSheet and the controls placed below the grid.
Imports System.Data.OleDb

Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    Private Sub frmKikaiIchiran_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' bLoad stays True until the end of the Try, so every change handler in this file
            ' ignores the values written while loading. It is also reset in the Catch so a failed
            ' load does not leave edit tracking switched off.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False
            bPressCellCheck = False
            bDoubleClick = False
            bKeyPress = False
            bDrag = False
            ' Every per-session flag is reset here, before any data is read. bBigDumpCar in
            ' particular is checked after the list loads, so only a set made during the loads
            ' below can trigger the conversion notice.
            bUsedF4 = False     'ADD 2008/11/15
            bBigDumpCar = False 'ADD 2023/01/16

            ' bMinister is later passed to every PrintPreview call in this file, so this range
            ' test decides which variant each print and preview receives.
            Select Case PrefCode
                Case 100 To 109 '2020/05/26 文言変更
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            'ヘッダーの表示
            '-- 2015/11/04 リサイズの際に画面幅を超えないよう修正
            With Screen.PrimaryScreen.WorkingArea
                ' This shrinks the designed size to the primary screen's working area, so the
                ' window never opens larger than the usable desktop. Resize then fits pnlSheet to
                ' the result.
                If Me.Width > .Width Then Me.Width = .Width
                If Me.Height > .Height Then Me.Height = .Height
            End With
            '-- 2015/11/04
            sDlgTitle = Me.Text
            ' sDlgTitle keeps the bare caption before the file information string is appended to
            ' the window title.
            Me.Text = Me.Text & GetFileInfoString()

            '建設機械の帳票名の取得    2011/01/20 以下4件追加
            Select Case PrefCode
                ' The paper-name key follows PrefCode times 100 plus 1: for example, 106 gives
                ' 10601 and 26 gives 2601. Any other code falls back to the fixed title, which
                ' btnMakeKikaiShashin uses for its prompt.
                Case 106
                    sKikaiShashin = GetPaperName(10601)
                Case 26
                    sKikaiShashin = GetPaperName(2601)
                Case 27
                    sKikaiShashin = GetPaperName(2701)
                Case 33
                    sKikaiShashin = GetPaperName(3301)
                Case 36
                    sKikaiShashin = GetPaperName(3601)
                Case Else
                    sKikaiShashin = "建設機械の写真"
            End Select

            InitMnu()
            InitTlb()
            InitContMnu()

            InitCboPost()
            InitCboMinCode()
            InitPnlSheet()
            '申請日印刷の有無の表示
            InitCboPrtSubmitDate(cboPrtShinseiDate)

            ' Both tables are put through the date conversion before any data is read, so the
            ' loads below see the converted values. The Using block disposes the converter even if
            ' a conversion throws.
            Using converter As New ConvertErrorDate
                With converter
                    .CustID = CustID
                    .ConvertDate(tblName_KIKAIICHIRAN_MAIN)
                    .ConvertDate(tblName_KIKAIICHIRAN_SUB)  '2024/01/04 ADD
                End With
            End Using

            'データ読込
            If Not LoadKikaiIchiranKihonISOData() Then
                ' For this group of codes the basic-data load also covers ISO status, so the
                ' failure message names both. A failure only warns and loading continues.
                If PrefCode = 109 OrElse PrefCode = 40 OrElse PrefCode = 41 OrElse PrefCode = 45 Then
                    MessageBox.Show("会社情報、ISOの取得状況を読み込めませんでした。　", "データ読込", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("会社情報を読み込めませんでした。　", "データ読込", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            'FOLLOWING ADD 2008/09/05 *************************************************************************
            If txtSubmitDate.Visible Then
                ' The submit-date print setting is only loaded when the submit-date box is shown.
                ' The example label is refreshed from the current date text and the selected print
                ' option.
                If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then
                    SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                Else
                    MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            'PREVIOUS ADD 2008/09/05 **************************************************************************
            'FOLLOWING ADD 2011/06/02 *************************************************************************
            If Not PrefCode = 109 AndAlso PrefCode <> 31 AndAlso PrefCode <> 41 AndAlso PrefCode <> 45 AndAlso PrefCode <> 46 Then  '2019/02/14 add
                ' Outside the listed codes, basic fields that CheckInputKihonData reports as not
                ' filled are copied in from the company information. The same LoadWsKihonData is
                ' run on demand by btnKihonSansho.
                If Not CheckInputKihonData() Then
                    LoadWsKihonData()
                End If
            End If
            'PREVIOUS ADD 2011/06/02 **************************************************************************
            With txtPmtYear
                ' This normalizes the stored year to two digits. For example, "7" becomes "07",
                ' while "abc", "-1" or "120" clears the box.
                If Not IsNumeric(.Text) OrElse (CInt(.Text) < 0 OrElse 99 < CInt(.Text)) Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("00")
                End If
            End With

            With txtPmtNo
                ' The range check rounds first, then CInt formats to six digits. For example, "42"
                ' becomes "000042", while anything outside 0 to 999999 clears the box. The Leave
                ' handler applies the same rule without rounding.
                If Not IsNumeric(.Text) OrElse (Math.Round(CDbl(.Text)) < 0 OrElse 999999 < Math.Round(CDbl(.Text))) Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("000000")
                End If
            End With

            If Not LoadKikaiIchiranData() Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", _
                              MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Clearing CurrentCell leaves no grid cell selected after loading, so focus can go to
            ' the header text boxes below.
            dgvKikaiIchiranData.CurrentCell = Nothing

            'ADD 2023/01/16
            '「大型ダンプ」データを「ダンプ」データに自動変換
            If bBigDumpCar Then MessageBox.Show( _
                "令和5年1月1日の経審改正に伴い建設機械の種類が変更されたため、" & vbCrLf & _
                "「大型ダンプ車」は「ダンプ」に自動で変換されました。" & vbNewLine & vbNewLine & _
                "「ダンプフルトレーラ」及び「ダンプセミトレーラ」に変換する場合は、" & vbCrLf & _
                "機械名を選択し直してください。", "データ変換", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' For this code the grid gets no new-row line. A list longer than 15 rows shows the
            ' caution label and pushes the ISO button 35 below the grid, the same offset Resize
            ' uses while the label is visible.
            If PrefCode = 43 Then
                dgvKikaiIchiranData.AllowUserToAddRows = False
                If dgvKikaiIchiranData.Rows.Count > 15 Then
                    lblCautionOver15.Visible = True
                    btnInputISOData.Top = dgvKikaiIchiranData.Bottom + 35
                End If
            End If

            ' Focus goes to the first of these three boxes that is visible, in this order of
            ' priority.
            If txtSubmitDate.Visible Then
                txtSubmitDate.Select()
            ElseIf txtCorpName.Visible Then
                txtCorpName.Select()
            ElseIf txtApfName.Visible Then
                txtApfName.Select()
            End If
            bLoad = False
        Catch ex As Exception
            ' Any load error is shown and closes the form without saving, so a half-loaded list
            ' never replaces the stored one.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Because bEdit is cleared before Close, FormClosing sees nothing to save and does not
            ' prompt.
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmKikaiIchiran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim nRetCode As DialogResult
        ' EndEdit commits any grid cell still in edit mode before bEdit is tested and SaveData
        ' runs. Every save, print and preview path below does the same.
        dgvKikaiIchiranData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            ' Yes saves, and if SaveData fails the close is cancelled so the edits stay on screen.
            ' No closes without saving. Cancel keeps the form open.
            If nRetCode = DialogResult.Yes Then
                If Not SaveData() Then e.Cancel = True
            ElseIf nRetCode = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmKikaiIchiran_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Before a drag-resize, the current scroll offset is stored for Resize to restore.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmKikaiIchiran_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            Dim nPrevHeight As Integer
            ' Layout is skipped while minimized and while Load is still running, so sizing during
            ' Load does not move controls before data is in place.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub
            ' AutoScroll is off while controls move, and it is turned back on at the end with the
            ' saved offset.
            pnlBase.AutoScroll = False
            With pnlSheet
                nPrevHeight = .Height
                If Me.WindowState = FormWindowState.Maximized Then
                    ' When maximized, the sheet takes MaxPnlSheetHeight but never more than the
                    ' base height minus 40. Otherwise it fills the base minus 40, with a floor of
                    ' 420 and a cap of MaxPnlSheetHeight when that is positive. For example, a
                    ' base of 300 gives 260, which is raised to 420.
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then .Height = pnlBase.Height - 40
                Else
                    .Height = pnlBase.Height - 40
                    If .Height < 420 Then
                        .Height = 420
                    ElseIf MaxPnlSheetHeight > 0 AndAlso .Height > MaxPnlSheetHeight Then
                        .Height = MaxPnlSheetHeight
                    End If
                End If
                pnlShadow.Height = .Height
                ' The grid grows or shrinks by exactly the change in sheet height, so controls
                ' anchored to the grid's Bottom below stay the same distance from it.
                dgvKikaiIchiranData.Height = dgvKikaiIchiranData.Height + (.Height - nPrevHeight)
                With pnlPromise
                    If .Visible Then
                        .Top = dgvKikaiIchiranData.Bottom + 5
                    End If
                End With

                With lblCautionOver15
                    If .Visible Then
                        .Top = dgvKikaiIchiranData.Bottom + 7
                    End If
                End With

                With btnInputISOData
                    If .Visible Then
                        If lblCautionOver15.Visible Then
                            ' The extra 10 pixels over the normal 25 leave room for the caution
                            ' label, which sits 7 below the grid.
                            .Top = dgvKikaiIchiranData.Bottom + 35
                        Else
                            .Top = dgvKikaiIchiranData.Bottom + 25
                        End If
                    End If
                End With
                With btnMakeKikaiShashin
                    If .Visible Then
                        If PrefCode = 27 Or PrefCode = 36 Then  '2015/10/01 group
                            ' For these codes the photo button sits under pnlPromise rather than
                            ' directly under the grid, so it follows wherever pnlPromise was
                            ' placed just above.
                            .Top = pnlPromise.Bottom + 15
                        ElseIf PrefCode = 106 Then
                            .Top = dgvKikaiIchiranData.Bottom + 15
                        Else
                            .Top = dgvKikaiIchiranData.Bottom + 25
                        End If
                    End If
                End With

                With btnMakeKikaiShashin1   '   2011/01/20 追加
                    If .Visible Then
                        ' The second photo button shares the first one's row, so it must be placed
                        ' after btnMakeKikaiShashin has been positioned.
                        .Top = btnMakeKikaiShashin.Top
                    End If
                End With

                ' The sheet is centered when it leaves more than a 40-pixel margin, otherwise it
                ' is pinned at 20. For example, a base 1000 wide with an 800-wide sheet gives Left
                ' = 100.
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When exactly one axis is pinned at 20, the centered axis is moved 8 pixels back.
                ' When both are pinned, the sheet moves to 10,10. The shadow panel is always
                ' offset 10,10 from the sheet's final position.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back as negative offsets but must be set with positive
            ' ones, so the stored point is negated to restore the same scroll position.
            pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' Scrolling by scrollbar or wheel keeps CurrentPoint up to date, so the next Resize
        ' restores the latest position.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub textBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Enter, txtCorpName.Enter, txtApfName.Enter, txtPmtYear.Enter, txtPmtNo.Enter, _
                   txtAddress.Enter, txtReviewDate.Enter, txtPromiseDate.Enter
        Try
            Dim txtBox As Windows.Forms.TextBox = sender
            With txtBox
                ' The two permit-number boxes get the IME disabled, the three date boxes get it
                ' off, and the name and address boxes switch to hiragana input.
                If .Name = txtPmtYear.Name Or .Name = txtPmtNo.Name Then
                    .ImeMode = ImeMode.Disable
                ElseIf .Name = txtReviewDate.Name Or .Name = txtSubmitDate.Name Or .Name = txtPromiseDate.Name Then
                    .ImeMode = ImeMode.Off
                    ' The date text on entry is kept in sOldDate, so Leave can put it back if the
                    ' typed text cannot be converted.
                    sOldDate = txtBox.Text
                Else
                    .ImeMode = ImeMode.Hiragana
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Leave, txtPmtYear.Leave, txtPmtNo.Leave, txtReviewDate.Leave, txtPromiseDate.Leave
        Try
            Dim txtBox As Windows.Forms.TextBox = sender
            With txtBox
                If .Name = txtPmtYear.Name Then
                    If Not IsNumeric(.Text) OrElse (CInt(.Text) < 0 OrElse 99 < CInt(.Text)) Then
                        .Text = ""
                    Else
                        .Text = CInt(.Text).ToString("00")
                    End If
                ElseIf .Name = txtPmtNo.Name Then
                    ' Unlike Load, this uses CInt directly. For example, "123" becomes "000123",
                    ' and non-numeric or out-of-range text clears the box.
                    If Not IsNumeric(.Text) OrElse (CInt(.Text) < 0 OrElse 999999 < CInt(.Text)) Then
                        .Text = ""
                    Else
                        .Text = CInt(.Text).ToString("000000")
                    End If
                ElseIf .Name = txtReviewDate.Name Or .Name = txtSubmitDate.Name Or .Name = txtPromiseDate.Name Then
                    If Len(txtBox.Text) > 0 Then
                        ' ChangeJpDate returning an empty string is treated as a failed
                        ' conversion, and the text from before editing is restored. An empty box
                        ' is left as it is.
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then
                            .Text = sOldDate   ''add 11/05/02
                        End If
                        'FOLLOWING ADD 2008/09/05 *************************************************************************
                        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                        'PREVIOUS ADD 2008/09/05 **************************************************************************
                    End If
                    '審査基準日からリース期間が1年7か月に満たない行
                    If .Name = txtReviewDate.Name Then CheckLeaseEndOver19MonthsAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Click, txtCorpName.Click, txtApfName.Click, txtPmtYear.Click, txtPmtNo.Click, _
                   txtAddress.Click, txtReviewDate.Click, txtPromiseDate.Click
        Try
            Dim txtBox As Windows.Forms.TextBox = sender
            With txtBox
                ' sLastClickedTextBox holds the last clicked box, so the text is only selected on the first click
                ' into a different box. Later clicks can place the caret.
                If .Name <> sLastClickedTextBox Then    '2024/01/04 upd
                    sLastClickedTextBox = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.DoubleClick, txtReviewDate.DoubleClick, txtPromiseDate.DoubleClick
        Try
            Dim txtBox As Windows.Forms.TextBox = sender
            With txtBox
                ' The result of SelectDate replaces the box text, and the example label is
                ' refreshed, since any of the three date boxes may be the submit date.
                .Text = SelectDate(.Text, 0, 0, 0, False)
                'FOLLOWING ADD 2008/09/05 *************************************************************************
                SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                'PREVIOUS ADD 2008/09/05 **************************************************************************
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtSubmitDate.KeyDown, txtCorpName.KeyDown, txtApfName.KeyDown, txtPmtYear.KeyDown, txtPmtNo.KeyDown, _
                    txtAddress.KeyDown, txtReviewDate.KeyDown, txtPromiseDate.KeyDown
        ' Text boxes pass True to the shared key handler, while the two combo boxes pass False.
        basKeyBoardEvents.ControlKeyDown(e, True)
    End Sub

    Private Sub textBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtSubmitDate.KeyPress, txtCorpName.KeyPress, txtApfName.KeyPress, txtAddress.KeyPress, txtReviewDate.KeyPress, txtPromiseDate.KeyPress
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then   'Esc,Enterキーは無効
            e.Handled = True
        End If
    End Sub

    Private Sub pmtTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtPmtYear.KeyPress, txtPmtNo.KeyPress
        Dim nRet As Integer

        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then   'Esc,Enterキーは無効
            e.Handled = True
            Exit Sub
        End If
        ' nRet is 0 only for the digits 0 to 9. The AND of the three 0/1 flags is non-zero only
        ' when the key is not a digit, not a period and not Backspace. For example, "a" gives 1
        ' And 1 And 1, which blocks the key, while "." gives 1 And 0 And 1, which lets it through.
        nRet = If(Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57, 0, 1)
        If (nRet And If(e.KeyChar = "."c, 0, 1) And If(e.KeyChar = ControlChars.Back, 0, 1)) <> 0 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.TextChanged, txtCorpName.TextChanged, txtApfName.TextChanged, txtPmtYear.TextChanged, _
                    txtPmtNo.TextChanged, txtAddress.TextChanged, txtReviewDate.TextChanged, txtPromiseDate.TextChanged
        ' Any text change after loading marks the form as edited, so saving is offered on close
        ' and before printing.
        If Not bLoad Then bEdit = True
    End Sub

    '---2010/04/06 UPD  : txtPromiseDate_MouseLeaveイベント発生後にToolTipがActiveの状態になると消せないため修正
    Private Sub txtPromiseDate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromiseDate.MouseLeave
        tipKikaiIchiran.Active = False
        tipKikaiIchiran.Active = True
    End Sub
    '---2010/04/06

    Private Sub cboPost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.Enter
        cboPost.ImeMode = ImeMode.Hiragana
    End Sub

    Private Sub comboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboMinCode.SelectedIndexChanged, cboPost.SelectedIndexChanged
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub cboPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPost.TextChanged
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub cboPost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPost.KeyDown
        EnterKeyDown(e)
    End Sub

    Private Sub cboMinCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinCode.KeyDown, cboPrtShinseiDate.KeyDown
        ControlKeyDown(e, False)
    End Sub

    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles cboMinCode.KeyPress, cboPost.KeyPress, cboPrtShinseiDate.KeyPress
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then   'Esc,Enterキーは無効
            e.Handled = True
        End If
    End Sub

    'FOLLOWING ADD 2008/09/05 *************************************************************************
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        ' Unlike the other controls, changing the print option saves it right away through
        ' SavePrtSubmitDate, without setting bEdit or waiting for SaveData.
        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub
    'PREVIOUS ADD 2008/09/05 **************************************************************************

    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkPmt0.CheckedChanged, chkPmt1.CheckedChanged, chkPromise.CheckedChanged
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub checkBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles chkPmt0.KeyDown, chkPmt1.KeyDown, chkPromise.KeyDown
        EnterKeyDown(e)
    End Sub

    Private Sub lnkSonryoCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSonryoCode.LinkClicked
        lnkSonryoCode.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.kkr.mlit.go.jp/kensei/sangyo/pdf/kensetsukikaibetten2.pdf")
    End Sub

    Private Sub btnKihonSansho_Click(sender As System.Object, e As System.EventArgs) Handles btnKihonSansho.Click
        'FOLLOWING ADD 2009/03/30 *************************************************************************
        Try
            Dim nResult As DialogResult
            Dim sMsg As String = ""

            ' Only fields visible for the current layout are listed. If none are visible, the
            ' handler exits without asking.
            If txtCorpName.Visible Then sMsg = sMsg & "「商号又は名称」"
            If txtApfName.Visible Then sMsg = sMsg & "「申請者名（代表者名）」"
            If cboPost.Visible Then sMsg = sMsg & "「役職」"
            If txtPmtNo.Visible Then sMsg = sMsg & "「許可番号」"
            If txtAddress.Visible Then sMsg = sMsg & "「所在地」"
            If txtReviewDate.Visible Then sMsg = sMsg & "「審査基準日」"
            If txtSubmitDate.Visible Then sMsg = sMsg & "「申請日」"
            If Len(sMsg) <= 0 Then Exit Sub

            sMsg = "貼り付ける項目：" & sMsg & "　"
            ' The names are joined back-to-back, and this inserts the separator. For example, corp
            ' name plus address becomes "「商号又は名称」、「所在地」".
            sMsg = Replace(sMsg, "」「", "」、「")
            sMsg = "会社情報から以下の情報を貼り付けます。よろしいですか？　" & vbNewLine & vbNewLine & sMsg

            nResult = MessageBox.Show(sMsg, "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If nResult = DialogResult.OK Then
                LoadWsKihonData()
            End If
        Catch ex As Exception

        End Try
        'PREVIOUS ADD 2009/03/30 **************************************************************************

    End Sub

    Private Sub btnInputISOData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputISOData.Click
        Try
            Dim ISOForm As New frmKikaiIchiranISO
            With ISOForm
                ' For code 45 the ISO dialog is made 170 pixels narrower, with the grid and
                ' buttons shifted to match. For every other code it is made 410 pixels taller,
                ' with the grid grown and the info label and buttons moved down.
                If PrefCode = 45 Then
                    .Width = .Width - 170
                    .dgvKikaiIchiranISOData.Width = .dgvKikaiIchiranISOData.Width - 170
                    .btnOK.Left = .btnOK.Left - 170
                    .btnCancel.Left = .btnCancel.Left - 170
                Else
                    .Height = .Height + 410
                    .dgvKikaiIchiranISOData.Height = .dgvKikaiIchiranISOData.Height + 410
                    .lblInfo.Top = .lblInfo.Top + 410
                    .btnOK.Top = .btnOK.Top + 410
                    .btnCancel.Top = .btnCancel.Top + 410
                End If
                .SetPrefCode = PrefCode
                .StartPosition = FormStartPosition.CenterScreen
                ' bEdit is set only when the dialog returns OK and reports its own edit. A
                ' cancelled dialog leaves this form's flag unchanged.
                If .ShowDialog() = DialogResult.OK And .GetEdit Then bEdit = True
                If ISOForm IsNot Nothing Then .Dispose()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPreviewMoshidesyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewMoshidesyo.Click
        Dim nRetCode As DialogResult
        dgvKikaiIchiranData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存してから建設機械のリース契約に関する申出書の印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            ' This is the same three-way prompt as on closing: a failed save or Cancel aborts the
            ' preview, while No shows it without saving and leaves bEdit set.
            If nRetCode = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf nRetCode = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' PrintRootForm and PrintCustID are set just before PrintPreview for it to read.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*リース契約に関する申出書*", "*リース契約に関する申出書*", bMinister)
    End Sub

    Private Sub btnPreviewSeiyakusyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewSeiyakusyo.Click
        Dim nRetCode As DialogResult
        dgvKikaiIchiranData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存してから建設機械のリース契約に関する誓約書の　" & vbCrLf & _
                                       "印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If nRetCode = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf nRetCode = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        ' The statement preview passes the same False first argument as the application preview,
        ' with a different pair of title patterns.
        PrintPreview(False, "*誓約書*リース*", "*リース*誓約書*", bMinister)
    End Sub

    Private Sub btnMakeKikaiShashin_Click(sender As System.Object, e As System.EventArgs) Handles btnMakeKikaiShashin.Click, _
                                          btnMakeKikaiShashin1.Click    '   2011/01/20 追加
        Dim nRes As Integer = 0
        With DirectCast(sender, Button)
            ' nRes is 1 for the second photo button and 0 for the first. The second button titles
            ' its prompt from paper name 3303 instead of the name chosen in Load.
            If .Name = Me.btnMakeKikaiShashin1.Name Then nRes = 1
            Dim sKikaiShashin1 As String '   2011/01/20 追加
            '   2011/01/20 追加  Begin
            If .Name = Me.btnMakeKikaiShashin1.Name Then
                sKikaiShashin1 = GetPaperName(3303)
            Else
                sKikaiShashin1 = Me.sKikaiShashin
            End If
            '   2011/01/20 追加  end

            dgvKikaiIchiranData.EndEdit()
            If bEdit Then
                Dim res As DialogResult = MessageBox.Show("編集されたデータを保存してから" & sKikaiShashin1 & "の入力画面を開きますか？　", sKikaiShashin1 & "の作成", _
                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Warning) '   2011/01/20 upd
                ' The prompt offers only Yes or No. No drops the edits by clearing bEdit, so
                ' FormClosing does not ask again when Close runs below.
                If res = Windows.Forms.DialogResult.Yes Then
                    If Not SaveData() Then Exit Sub
                ElseIf res = Windows.Forms.DialogResult.No Then
                    bEdit = False
                Else
                    Exit Sub
                End If
            End If
            ' The form is closed and hidden before the photo sheet opens; its starter disposes it
            ' once this handler has returned. MakeKikaiShashin receives only values, not this form.
            Me.Close()
            Me.Hide()

            ' Only CustID, PrefCode, the title and nRes are handed on, so nothing here needs to be
            ' read back from this form once it is closed.
            MakeKikaiShashin(CustID, PrefCode, sKikaiShashin1, nRes)
        End With

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        dgvKikaiIchiranData.EndEdit()
        ' The Save command does not check bEdit and calls SaveData even when nothing has changed.
        SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim nRetCode As DialogResult
        dgvKikaiIchiranData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If nRetCode = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf nRetCode = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        ' Print and Preview differ only in this first argument: True here, False in
        ' mnuFilePreview_Click.
        PrintPreview(True, "*建設機械*保有状況*", "*保有*建設機械*", bMinister)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim nRetCode As DialogResult
        dgvKikaiIchiranData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If nRetCode = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf nRetCode = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*建設機械*保有状況*", "*保有*建設機械*", bMinister)
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
        ' Cut and Copy follow the active control. A focused combo box or other control gets no
        ' action.
        If TypeOf Me.ActiveControl Is TextBox Then
            '------- テキストボックス　-------
            With DirectCast(Me.ActiveControl, TextBox)
                .Cut()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            '------- データグリッドビュー　-------
            dgvCut()
        End If
    End Sub

    Private Sub dgvCut()
        ' The copy must run before the delete, so the removed cells' contents are on the clipboard
        ' before they are cleared.
        dgvCopy()
        dgvDelete()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
        ' sNoDayFlag is cleared before every copy, whichever control is active.
        sNoDayFlag = ""     '2017/01/20

        If TypeOf Me.ActiveControl Is TextBox Then
            '------- テキストボックス　-------
            With DirectCast(Me.ActiveControl, TextBox)
                .Copy()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            '------- データグリッドビュー　-------
            dgvCopy()
        End If
    End Sub

    Private Sub dgvCopy()
        On Error Resume Next
        ' The grid data is placed on the clipboard, then only its text format is read back and set
        ' again, leaving plain text as the clipboard content. Any clipboard error, including a
        ' missing text format, is skipped by On Error Resume Next.
        Clipboard.SetDataObject(dgvGetClipboard())
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

End Class
