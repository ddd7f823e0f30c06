Partial Public Class frmTeiseiTodokede_Garvitra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Name of the text box last clicked; textBox_Click selects all only when a click
    ''' lands in a different box, so further clicks in the same box place the caret normally.
    ''' </summary>
    Dim k As String

    ''' <summary>
    ''' Load fills the form in a fixed order: control arrays and tags, menus and grid setup, the
    ''' empty page array, date conversion, the two data reads, page display and states, then the
    ''' print setting.
    ''' </summary>
    Private Sub frmTeiseiTodokede_Garvitra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' While bLoad is True the change handlers do not set bEdit and Resize skips layout; it
            ' is reset both at the end and in the Catch, so a failed load does not leave later
            ' edits ignored.
            bLoad = True    '読込開始
            bEdit = False

            ' sDlgTitle keeps the title as it was before the file information is appended to the
            ' caption.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            '届出区分のチェックボックス（Tagは番号：パネル名 pnlSubmitCheck1～3 と対応）
            chkSubmitCheck(1) = chkSubmitCheck1
            chkSubmitCheck(2) = chkSubmitCheck2
            chkSubmitCheck(3) = chkSubmitCheck3
            lblSubmitCheck(1) = lblSubmitCheck1
            lblSubmitCheck(2) = lblSubmitCheck2
            lblSubmitCheck(3) = lblSubmitCheck3
            For i As Integer = 1 To 3
                chkSubmitCheck(i).Tag = i
            Next

            ' Menus, toolbar, context menu, grid, sheet and combo boxes are set up before any data
            ' is read, so the loaded values have controls to go into.
            InitMnu()
            InitTlb()
            InitContMnu()
            InitdgvTeiseiJiko()
            InitPnlSheet()
            InitCboPost()
            InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            CurrentPage = 1
            CurrentMaxPage = 1
            ' The array is sized CurrentMaxPage + 1, one slot more than the page count; page n is
            ' kept at index n - 1, so this clears the slot for page 1.
            ReDim TeiseiTodokedePageData(CurrentMaxPage)
            TeiseiTodokedePageData(CurrentMaxPage - 1).initialize()

            ' ConvertErrorDate is run on both the main and sub tables for this customer before
            ' either is read, and is disposed when the block ends.
            Using cnvDate As New ConvertErrorDate
                cnvDate.CustID = CustID
                cnvDate.ConvertDate(tblName_t99_TEISEI_TODOKE_MAIN)
                cnvDate.ConvertDate(tblName_t99_TEISEI_TODOKE_SUB)
            End Using

            ' A failed read only warns; the form stays open with whatever was loaded, and the sub
            ' data is still read after the main data fails.
            If LoadTeiseiTodokedeDataMain() = False Then
                MessageBox.Show("届出日を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            If LoadTeiseiTodokedeDataSub() = False Then
                MessageBox.Show("届出内容を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Once both reads are done the current page is drawn, the view and page-edit commands
            ' are set to match the page count, and each submission panel is styled from its loaded
            ' checkbox, so unchecked sections start greyed and disabled.
            ShowCurrentPageData()
            SetViewFuncStatus()
            SetPageEditFuncStatus()
            For i As Integer = 1 To 3
                SetPanelFuncStatus(chkSubmitCheck(i))
            Next

            '届出日の印刷設定を取得
            If LoadPrtSubmitDate(Me.cboPrtShinseiDate, CustID) = True Then
                ' The example label is drawn from the loaded submit date and the loaded print
                ' format.
                SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("届出日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            bLoad = False   '読込終了
        Catch ex As Exception
            ' bEdit is cleared before Close so FormClosing does not ask to save the half-loaded
            ' data.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmTeiseiTodokede_Garvitra_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' EndEdit commits a cell still being typed in, which can raise CellValueChanged and set
        ' bEdit, so an unfinished grid edit still brings up the save prompt.
        dgvTeiseiJiko.EndEdit()
        If bEdit Then
            ' Yes saves and keeps the form open if SaveData returns False; No closes without
            ' saving; Cancel keeps the form open.
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case System.Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then e.Cancel = True
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmTeiseiTodokede_Garvitra_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' The scroll position is saved here so Resize can put it back after it turns AutoScroll
        ' off and on.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmTeiseiTodokede_Garvitra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub
            ' AutoScroll is off while the sheet and shadow move and back on afterwards, then the
            ' scroll position saved in ResizeBegin is restored.
            pnlBase.AutoScroll = False
            ' pnlSheet is centred in pnlBase when there are more than 40 pixels of room, else it
            ' sits 20 pixels in. For example, a base 1000 wide and 500 high with an 800 by 700
            ' sheet gives Left 100 and Top 20, and the next step moves Left to 92.
            With pnlSheet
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
                ' When only one direction overflows, the centred direction is pulled back 8
                ' pixels; when both overflow, both margins become 10.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones, so
            ' the saved values are negated.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the checkbox's Tag as a number, or 0 when sender is not a CheckBox or its Tag does
    ''' not convert.
    ''' </summary>
    Private Function GetChkTag(ByVal sender As Object) As Integer
        Try
            GetChkTag = CInt(DirectCast(sender, CheckBox).Tag)
        Catch ex As Exception
            GetChkTag = 0
        End Try
    End Function

    Private Sub chkSubmitCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSubmitCheck1.CheckedChanged, chkSubmitCheck2.CheckedChanged, chkSubmitCheck3.CheckedChanged
        ' The panel is restyled on every change, including during loading, but bEdit is set only
        ' outside loading and page display (bShow).
        SetPanelFuncStatus(CType(sender, CheckBox))
        If bLoad = False And bShow = False Then bEdit = True
    End Sub

    Private Sub Edit_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsualPmtCheck0.CheckedChanged, chkUsualPmtCheck1.CheckedChanged, cboUsualPost.TextChanged
        ' These controls have no other handling here; a change outside loading and page display
        ' just marks the data as edited.
        If bLoad = False And bShow = False Then bEdit = True
    End Sub

    Private Sub cboUsualPost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboUsualPost.KeyDown
        ControlKeyDown(e, False)
    End Sub

    Private Sub dgvTeiseiJiko_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTeiseiJiko.CellValueChanged
        ' Every grid change, typed, pasted or cleared, passes here, so this is where grid edits
        ' are recorded in bEdit.
        If bLoad = False And bShow = False Then bEdit = True
    End Sub

    '様式番号は「第○○○号」の形式にする（lblInfo の説明どおり、貼り付けと同じ規則）
    Private Sub dgvTeiseiJiko_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTeiseiJiko.CellEndEdit
        Try
            ' Only the column named 1 is reformatted. Examples: 12 becomes 第 12 号, 第12 becomes
            ' 第12号, 12号 becomes 第12号, and text holding both marks or an empty string is left
            ' alone.
            If dgvTeiseiJiko.Columns(e.ColumnIndex).Name <> "1" Then Exit Sub
            Dim sTemp As String = CStr(dgvTeiseiJiko(e.ColumnIndex, e.RowIndex).Value)
            If 0 <= sTemp.IndexOf("第") And sTemp.IndexOf("号") < 0 Then
                sTemp = sTemp & "号"
            ElseIf sTemp.IndexOf("第") < 0 And 0 <= sTemp.IndexOf("号") Then
                sTemp = "第" & sTemp
            ElseIf 0 < Len(sTemp) AndAlso sTemp.IndexOf("第") < 0 And sTemp.IndexOf("号") < 0 Then
                sTemp = "第 " & sTemp & " 号"
            End If
            ' The value is written only when it changed, so a cell already in form raises no
            ' further CellValueChanged; dgvPaste applies the same three rules to pasted text.
            If sTemp <> CStr(dgvTeiseiJiko(e.ColumnIndex, e.RowIndex).Value) Then dgvTeiseiJiko(e.ColumnIndex, e.RowIndex).Value = sTemp
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvTeiseiJiko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTeiseiJiko.KeyDown
        ' Delete clears every selected cell through dgvDelete rather than editing the current
        ' cell.
        If e.KeyCode = Keys.Delete Then dgvDelete()
    End Sub

    ''' <summary>
    ''' Styles one submission panel from its checkbox: grids get body and header styles, labels a
    ''' text colour, and every other control except checkboxes and labels is enabled only when the
    ''' box is checked.
    ''' </summary>
    Private Sub SetPanelFuncStatus(ByVal chk As CheckBox)
        Dim ctlCollection() As Control
        Dim myStyleBody As New DataGridViewCellStyle
        Dim myStyleHead As New DataGridViewCellStyle
        Dim dgvTemp As DataGridView
        Dim lblTemp As Label
        Dim myLable As New Label
        Dim pnlMainte As Panel
        Dim objControl As Control

        Try
            ' The panel is found by name from the checkbox's tag. Any failure, such as no matching
            ' panel, is swallowed and can leave the panel only partly restyled.
            pnlMainte = CType(Me.pnlSheet.Controls("pnlSubmitCheck" & GetChkTag(chk)), Panel)

            ' Checked gives white cells with black text; unchecked gives grey text on WhiteSmoke.
            ' myLable is not added to any control and only carries the label colour.
            If chk.Checked Then
                myStyleBody.BackColor = Color.White
                myStyleBody.ForeColor = Color.Black
                myStyleHead.BackColor = Color.WhiteSmoke
                myStyleHead.ForeColor = Color.Black
                myStyleHead.Alignment = DataGridViewContentAlignment.MiddleCenter
                myLable.ForeColor = Color.Black
            Else
                myStyleBody.BackColor = Color.WhiteSmoke
                myStyleBody.ForeColor = Color.DarkGray
                myStyleHead.BackColor = Color.WhiteSmoke
                myStyleHead.ForeColor = Color.DarkGray
                myStyleHead.Alignment = DataGridViewContentAlignment.MiddleCenter
                myLable.ForeColor = Color.Gray
            End If

            ctlCollection = GetAllControls(pnlMainte)

            For Each objControl In ctlCollection
                ' Checkboxes and labels stay enabled so the panel can be checked again. Labels are
                ' greyed by colour instead. The type check is exact, so subclasses of CheckBox or
                ' Label are disabled too.
                If Not objControl.GetType.Equals(GetType(CheckBox)) AndAlso Not objControl.GetType.Equals(GetType(Label)) Then
                    objControl.Enabled = chk.Checked
                End If
                'DataGridView
                If objControl.GetType.Equals(GetType(DataGridView)) Then
                    dgvTemp = CType(objControl, DataGridView)
                    ' Mono does not fill a style's missing font from the grid as .NET does.
                    myStyleBody.Font = dgvTemp.Font : myStyleHead.Font = dgvTemp.Font
                    dgvTemp.DefaultCellStyle = myStyleBody
                    dgvTemp.ColumnHeadersDefaultCellStyle = myStyleHead
                End If
                'Label
                If objControl.GetType.Equals(GetType(Label)) Then
                    lblTemp = CType(objControl, Label)
                    lblTemp.ForeColor = myLable.ForeColor
                End If
            Next objControl

        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSubmitCheck1.KeyDown, chkSubmitCheck2.KeyDown, chkSubmitCheck3.KeyDown, chkUsualPmtCheck0.KeyDown, chkUsualPmtCheck1.KeyDown
        EnterKeyDown(e)
    End Sub
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter, txtReceptionDate.Enter, txtNaiyo.Enter, txtUsualApfName.Enter, txtUsualCorpName.Enter, txtUsualAddr.Enter, txtUsualAccountStart.Enter, txtUsualAccountEnd.Enter, txtUsualPmtYear.Enter, txtUsualPmtNo.Enter
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)

            With objTextBox
                ' The IME is chosen per box: Hiragana for the free-text boxes, off for the four
                ' date boxes, and disabled for the payment year and number, which take digits
                ' only.
                Select Case .Name
                    '全角
                    Case txtNaiyo.Name, txtUsualApfName.Name, txtUsualCorpName.Name, txtUsualAddr.Name
                        .ImeMode = ImeMode.Hiragana
                    Case txtReceptionDate.Name, txtSubmitDate.Name, txtUsualAccountStart.Name, txtUsualAccountEnd.Name
                        .ImeMode = ImeMode.Off
                        ' The date is saved on entry so txtBox_Leave can restore it if the typed
                        ' text is not a valid date.
                        sOldDate = .Text
                    Case Else
                        .ImeMode = ImeMode.Disable
                End Select
                ' Selecting all on entry lets typing replace the old value.
                .SelectAll()
            End With

        Catch ex As Exception
        End Try
    End Sub
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick, txtReceptionDate.DoubleClick, txtUsualAccountStart.DoubleClick, txtUsualAccountEnd.DoubleClick
        ' Both account dates are read up front and handed to SelectDatePeriod together with the
        ' joined period text.
        Dim sDateStart As String = Me.txtUsualAccountStart.Text
        Dim sDateEnd As String = Me.txtUsualAccountEnd.Text
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)

            ' The submit and reception dates each open a single-date picker, and the submit date
            ' also refreshes the print example label. Either account date opens one period picker
            ' for both, seeded with start～end, and writes the results back to both boxes.
            If objTextBox.Name = txtReceptionDate.Name OrElse objTextBox.Name = txtSubmitDate.Name Then
                ' SelectDate is given the current text, and its result replaces the box text.
                objTextBox.Text = SelectDate(objTextBox.Text, 0, 0, 0, False)
                If objTextBox.Name = txtSubmitDate.Name Then
                    SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
                End If
            Else
                SelectDatePeriod(Me.txtUsualAccountStart.Text & "～" & Me.txtUsualAccountEnd.Text, sDateStart, sDateEnd, True, 0, 0)
                Me.txtUsualAccountStart.Text = sDateStart
                Me.txtUsualAccountEnd.Text = sDateEnd
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click, txtReceptionDate.Click, txtNaiyo.Click, txtUsualApfName.Click, txtUsualCorpName.Click, txtUsualAddr.Click, txtUsualAccountStart.Click, txtUsualAccountEnd.Click, txtUsualPmtYear.Click, txtUsualPmtNo.Click
        Dim objTextBox As TextBox

        Try
            ' Only a TextBox sender is tracked; any other sender leaves k as it is.
            If TypeOf sender Is TextBox Then
                objTextBox = CType(sender, TextBox)

                '前に選択した名称がこのテキストボックスと同じじゃなかったら
                If k <> objTextBox.Name Then
                    k = objTextBox.Name
                    objTextBox.SelectAll()
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown, txtReceptionDate.KeyDown, txtNaiyo.KeyDown, txtUsualApfName.KeyDown, txtUsualCorpName.KeyDown, txtUsualAddr.KeyDown, txtUsualAccountStart.KeyDown, txtUsualAccountEnd.KeyDown, txtUsualPmtYear.KeyDown, txtUsualPmtNo.KeyDown
        ControlKeyDown(e, True)
    End Sub
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress, txtReceptionDate.KeyPress, txtNaiyo.KeyPress, txtUsualApfName.KeyPress, txtUsualCorpName.KeyPress, txtUsualAddr.KeyPress, txtUsualAccountStart.KeyPress, txtUsualAccountEnd.KeyPress, txtUsualPmtYear.KeyPress, txtUsualPmtNo.KeyPress
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)

            With objTextBox
                Select Case .Name
                    Case txtUsualPmtYear.Name, txtUsualPmtNo.Name
                        ' Payment year and number accept only digits and backspace.
                        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                            If e.KeyChar <> ControlChars.Back Then
                                e.Handled = True
                            End If
                        End If
                End Select
            End With

            ' Enter and Esc are swallowed for every box so they never reach the text box.
            If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ChrW(Keys.Escape) Then
                e.Handled = True
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on leaving one of the four date boxes and normalises the text with ChangeJpDate.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave, txtReceptionDate.Leave, txtUsualAccountStart.Leave, txtUsualAccountEnd.Leave
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)

            With objTextBox
                ' An empty box is left empty; only non-empty text goes through ChangeJpDate.
                If .Text.Length > 0 Then
                    .Text = ChangeJpDate(.Text)
                    ' An empty result from ChangeJpDate marks invalid input, so the text goes back
                    ' to its value on entry.
                    If .Text.Length <= 0 Then
                        .Text = sOldDate
                    Else
                        ' Setting the start always overwrites the end with one year minus one day.
                        ' A start on the 1st of a month gives an end on the last day of the
                        ' previous month one year later.
                        If objTextBox.Name = txtUsualAccountStart.Name Then
                            '契約期間の終了は開始日付の１年後－１日
                            txtUsualAccountEnd.Text = ChangeJpDate(CDate2(.Text).AddYears(1).AddDays(-1))
                        ElseIf objTextBox.Name = txtSubmitDate.Name Then
                            '提出区分例表示
                            SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, txtReceptionDate.TextChanged, txtNaiyo.TextChanged, txtUsualApfName.TextChanged, txtUsualCorpName.TextChanged, txtUsualAddr.TextChanged, txtUsualAccountStart.TextChanged, txtUsualAccountEnd.TextChanged, txtUsualPmtYear.TextChanged, txtUsualPmtNo.TextChanged
        Dim objTextBox As TextBox

        ' Text filled in during loading or page display does not count as an edit.
        If bLoad = False And bShow = False Then
            ' Setting Text from code also lands here, so the reformatting in txtBox_Leave and the
            ' end date it fills in count as edits once loading is over.
            bEdit = True
        End If

        objTextBox = CType(sender, TextBox)
        ' The example label follows every change to the submit date, not only leaving the box.
        If objTextBox.Name = txtSubmitDate.Name Then
            '提出区分例表示
            SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        End If
    End Sub

    Private Sub comboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        '提出区分例表示
        SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        ' The print-format choice is saved as soon as it changes, apart from SaveData and the
        ' bEdit flag.
        SavePrtSubmitDate(Me.cboPrtShinseiDate)
    End Sub
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        ControlKeyDown(e, False)
    End Sub
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        ' Enter and Esc are swallowed here as in the text boxes.
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Cut, copy, paste and delete each act on the active control and are shared by the menu,
    ''' toolbar and context menu.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
        Dim objTextBox As TextBox

        '切り取り
        If TypeOf Me.ActiveControl Is TextBox Then
            ' Only a text box or the grid can be cut from; any other active control does nothing.
            objTextBox = CType(Me.ActiveControl, TextBox)
            objTextBox.Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()
        End If
    End Sub
    Private Sub dgvCut()
        ' dgvCopy swallows its own errors, so the selected cells are cleared even if the clipboard
        ' write failed.
        dgvCopy()
        dgvDelete()
    End Sub
    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
        Dim objTextBox As TextBox

        'コピー
        If TypeOf Me.ActiveControl Is TextBox Then
            objTextBox = CType(Me.ActiveControl, TextBox)
            objTextBox.Copy()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim objComboBox As ComboBox = CType(Me.ActiveControl, ComboBox)
            ' For a combo box only its displayed text is copied.
            Clipboard.SetDataObject(objComboBox.Text)
            Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()
        End If
    End Sub
    Private Sub dgvCopy()
        ' Clipboard errors are ignored, so a failed copy leaves the clipboard as it was and raises
        ' nothing.
        On Error Resume Next
        System.Windows.Forms.Clipboard.SetDataObject(dgvGetClipboard())
        ' Replaces the clipboard contents with their plain-text form.
        System.Windows.Forms.Clipboard.SetDataObject(System.Windows.Forms.Clipboard.GetData(System.Windows.Forms.DataFormats.Text))
        On Error GoTo 0
    End Sub
    Private Function dgvGetClipboard() As String
        Dim ix As Int32, iy As Int32
        Dim sTemp As String, sControlName As String
        Dim i As Integer, j As Integer

        Try

            If dgvTeiseiJiko.SelectedCells.Count > 0 Then
                ' The wait cursor is set back in both the normal and the exception path, as in
                ' dgvPaste and dgvDelete. With no selected cells the result is an empty string,
                ' and any exception also returns an empty string.
                Cursor.Current = Cursors.WaitCursor

                sTemp = ""

                ' The rows ix to iy and columns i to j filled in by these calls are the range
                ' copied; every cell inside it is copied, whether selected or not.
                CountSelectedRows(dgvTeiseiJiko, ix, iy)
                CountSelectedColumns(dgvTeiseiJiko, i, j)

                With dgvTeiseiJiko
                    Dim temp As String
                    ' Both For bounds are evaluated once on entry, so reusing iy as the column
                    ' counter does not change the last row. Each row's trailing tab is cut and a
                    ' CRLF added, so the output is tab-separated rows ending in CRLF.
                    For ix = ix To iy
                        For iy = i To j
                            'クリップボード用
                            If .Rows(ix).Cells(iy).Value IsNot Nothing Then
                                temp = CType(.Rows(ix).Cells(iy).Value, String)
                            Else
                                temp = ""
                            End If
                            sControlName = .Columns(iy).Name
                            ' A cell holding CRLF is wrapped in double quotes with its CRLFs
                            ' turned into LF, so one cell stays one clipboard row. For example,
                            ' cells "a" and "b<CRLF>c" give a<TAB>"b<LF>c"<CRLF>.
                            If temp.IndexOf(vbCrLf) >= 0 Then
                                temp = Replace(temp, vbCrLf, vbLf)
                                ' Quotes inside a multi-line cell are doubled, so dgvPaste can
                                ' tell them from the wrapping quotes.
                                temp = Replace(temp, ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
                                sTemp &= ControlChars.Quote & temp & ControlChars.Quote & ControlChars.Tab
                            Else
                                sTemp &= temp & ControlChars.Tab
                            End If
                        Next
                        '一行終えたらクリップボード用
                        sTemp = Strings.Left(sTemp, sTemp.LastIndexOf(vbTab)) & vbCrLf
                    Next
                End With

                Cursor.Current = Cursors.Default
            Else
                sTemp = String.Empty
            End If

            dgvGetClipboard = sTemp

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            dgvGetClipboard = String.Empty
        End Try
    End Function
    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        Dim objTextBox As TextBox

        '貼り付け
        If TypeOf Me.ActiveControl Is TextBox Then
            objTextBox = CType(Me.ActiveControl, TextBox)
            ' Pasting into a combo box is not handled; only text boxes and the grid take a paste.
            objTextBox.Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()
        End If

    End Sub
    ''' <summary>
    ''' Reads the clipboard as rows split by CRLF and cells split by tab, then writes them into
    ''' dgvTeiseiJiko starting at the selection.
    ''' </summary>
    Private Sub dgvPaste()
        ' This local k hides the form's k field, so pasting does not touch the click tracking in
        ' textBox_Click.
        Dim i As Int32, j As Int32, k As Int32, l As Int32
        Dim iColIndex As Integer
        Dim sTemp As String
        Dim al As ArrayList
        Dim line() As String, lData() As String, ldata2() As String

        Try
            Cursor.Current = Cursors.WaitCursor

            al = New ArrayList
            'クリップボードの文字列を改行で分割
            line = Split(Clipboard.GetText(), vbCrLf)
            For i = 0 To line.Length - 1
                '分割した列をさらに「TAB」で分割
                If i < line.Length - 1 OrElse Len(line(i)) > 0 Then
                    lData = Split(line(i), vbTab)
                    al.Add(lData)
                End If
            Next

            With dgvTeiseiJiko
                ' k and l receive the selected row range and iColIndex the first selected column;
                ' i is only scratch here and is reused by the loop below.
                CountSelectedRows(dgvTeiseiJiko, k, l)
                CountSelectedColumns(dgvTeiseiJiko, iColIndex, i)

                '行選択ならインデックス調整
                If .SelectedRows.Count > 0 Then
                    ' When whole rows are selected, pasting starts one column to the right of the
                    ' first selected column.
                    iColIndex += 1
                End If

                'カレントセルの変更がうまくいかないので選択セル解除してから変更
                .CurrentCell = Nothing
                'カレントセルの変更
                .CurrentCell = dgvTeiseiJiko(iColIndex, k)

                ' Pasting starts at the top-left selected cell. Rows or columns that run past the
                ' grid's edge are dropped, and no rows are added.
                For i = 0 To al.Count - 1
                    '行
                    '増える行をチェック
                    If k + i > (.Rows.Count - 1) Then
                        Exit For
                    End If

                    '列
                    ldata2 = CType(al.Item(i), String())

                    For j = 0 To ldata2.Length - 1
                        '列増
                        If iColIndex + j > (.Columns.Count - 1) Then
                            Exit For
                        End If
                        '改行対応のため先に文字列を調整
                        sTemp = ldata2(j).ToString
                        ' A cell containing LF is read as a quoted multi-line cell: LFs become
                        ' CRLF, everything up to the first quote and from the last quote on is
                        ' cut, and doubled quotes become single. For example "b<LF>c" becomes
                        ' b<CRLF>c. A quoted cell without LF keeps its quotes.
                        If sTemp.IndexOf(ControlChars.Lf) >= 0 Then
                            sTemp = Replace(sTemp, ControlChars.Lf, vbCrLf)
                            sTemp = Microsoft.VisualBasic.Right(sTemp, Len(sTemp) - sTemp.IndexOf(ControlChars.Quote) - 1)
                            If sTemp.LastIndexOf(ControlChars.Quote) >= 0 Then sTemp = Strings.Left(sTemp, sTemp.LastIndexOf(ControlChars.Quote))
                            sTemp = Replace(sTemp, ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)
                        End If

                        ' The column named 1 gets the same numbering rule as
                        ' dgvTeiseiJiko_CellEndEdit; other columns take the text as is. Each
                        ' assignment raises CellValueChanged, which sets bEdit.
                        Select Case .Columns(iColIndex + j).Name
                            Case 1
                                '訂正
                                If 0 <= sTemp.IndexOf("第") And sTemp.IndexOf("号") < 0 Then
                                    sTemp = sTemp & "号"
                                ElseIf sTemp.IndexOf("第") < 0 And 0 <= sTemp.IndexOf("号") Then
                                    sTemp = "第" & sTemp
                                ElseIf 0 < Len(sTemp) AndAlso sTemp.IndexOf("第") < 0 And sTemp.IndexOf("号") < 0 Then
                                    sTemp = "第 " & sTemp & " 号"
                                End If
                                dgvTeiseiJiko(iColIndex + j, k + i).Value = sTemp
                            Case Else
                                dgvTeiseiJiko(iColIndex + j, k + i).Value = sTemp
                        End Select
                        ' Pasted cells are selected, so the pasted block stays highlighted.
                        dgvTeiseiJiko(iColIndex + j, k + i).Selected = True
                    Next
                Next

            End With

            ' Commits the value in a cell still being edited, so it is not lost.
            dgvTeiseiJiko.EndEdit()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click
        Dim objTextBox As TextBox

        '削除
        If TypeOf Me.ActiveControl Is TextBox Then
            objTextBox = CType(Me.ActiveControl, TextBox)
            ' Removes only the selected text, not the whole box.
            objTextBox.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If
    End Sub
    Private Sub dgvDelete()
        Dim data As DataGridViewCell

        Try
            Cursor.Current = Cursors.WaitCursor

            With dgvTeiseiJiko
                ' Every selected cell becomes an empty string, including cells that are not next
                ' to each other.
                For Each data In .SelectedCells
                    '実列名
                    Dim cname As String = .Columns(data.ColumnIndex).Name

                    ' Each assignment raises CellValueChanged, so clearing cells sets bEdit once
                    ' loading is over.
                    data.Value = String.Empty
                Next

            End With

            ' EndEdit commits the cleared value if the current cell was in edit mode.
            dgvTeiseiJiko.EndEdit()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    'ファイル(F)>終了(X)押下
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing goes through FormClosing, which asks about saving unsaved edits.
        Me.Close()
    End Sub
    'ファイル(F)>上書保存(S)押下
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        'データ保存
        SaveData()
    End Sub
    'ファイル(F)>印刷(P)押下
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' No goes on to print without saving. Yes stops here if the save fails.
        If bEdit = True Then
            Dim dlgRes As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgRes = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf dlgRes = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' PrintRootForm and PrintCustID are set just before PrintPreview, which is given True here
        ' to print; the last argument is True only for PrefCode 100 to 109.
        PrintRootForm = Me
        PrintCustID = CustID
        '印刷
        PrintPreview(True, "*建設業に係る訂正等の届出書*", "*建設業に係る訂正等の届出書*", PrefCode >= 100 AndAlso PrefCode <= 109)
    End Sub
    '印刷プレビュー
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' No shows the preview without saving. Yes stops here if the save fails.
        If bEdit = True Then
            Dim dlgRes As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgRes = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf dlgRes = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Same as printing, except PrintPreview is given False for a preview.
        PrintRootForm = Me
        PrintCustID = CustID
        '印刷
        PrintPreview(False, "*建設業に係る訂正等の届出書*", "*建設業に係る訂正等の届出書*", PrefCode >= 100 AndAlso PrefCode <= 109)
    End Sub

    'ページ編集>ページの挿入押下
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click
        InsertPage()
    End Sub
    Private Sub InsertPage()
        Dim intLoopCnt As Integer
        Dim newPageData As New TeiseiTodokedePageDataRec
        ' The blank page is built before the Try and copied in after the shift.
        newPageData.initialize()

        Try
            ' EndEdit first commits any grid cell being edited before pages are rearranged;
            ' AddPage and DeletePage do the same.
            dgvTeiseiJiko.EndEdit()
            ' DefMaxPage caps the number of pages for both insert and add.
            If CurrentMaxPage >= DefMaxPage Then
                Call MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Cursor.Current = Cursors.WaitCursor
                '編集ページが1ページの場合、
                If CurrentPage = 1 Then
                    ' Only when page 1 is current is the on-screen data stored to the array before
                    ' the shift.
                    SaveCurrentPageData()
                End If
                ' CurrentMaxPage goes up first so the array keeps one slot beyond the last page;
                ' the slot cleared here is then overwritten by the shift loop.
                CurrentMaxPage = CurrentMaxPage + 1
                ReDim Preserve TeiseiTodokedePageData(CurrentMaxPage)
                TeiseiTodokedePageData(CurrentMaxPage - 1).initialize()
                ' Shifts pages at and after the current one up by one slot, then puts a blank page
                ' in front of the current page. With 3 pages and page 2 current, index 1 becomes
                ' the new page, old pages 2 and 3 move to indexes 2 and 3, and CurrentPage becomes
                ' 3.
                For intLoopCnt = CurrentMaxPage - 1 To CurrentPage Step -1
                    TeiseiTodokedePageData(intLoopCnt) = TeiseiTodokedePageData(intLoopCnt - 1)
                Next
                TeiseiTodokedePageData(CurrentPage - 1) = newPageData
                ' The current page moves with the data it was showing, so the visible page does
                ' not change and is not redrawn here.
                CurrentPage = CurrentPage + 1
                SetViewFuncStatus()
                SetPageEditFuncStatus()
                ' Inserting, adding and deleting a page all set bEdit directly, since moving array
                ' slots raises no change events.
                bEdit = True
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    'ページ編集>ページの追加押下
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        AddPage()

    End Sub
    'ページを１つ追加する
    Private Sub AddPage()
        Try
            dgvTeiseiJiko.EndEdit()
            If CurrentMaxPage >= DefMaxPage Then
                Call MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Cursor.Current = Cursors.WaitCursor
                ' Adds a blank page at the end; the current page does not change.
                CurrentMaxPage = CurrentMaxPage + 1
                ' As in InsertPage, the array keeps one slot beyond the last page, and the new
                ' last page is cleared.
                ReDim Preserve TeiseiTodokedePageData(CurrentMaxPage)
                TeiseiTodokedePageData(CurrentMaxPage - 1).initialize()
                SetViewFuncStatus()
                SetPageEditFuncStatus()
                bEdit = True
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'ページ編集>ページの削除押下
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        DeletePage()

    End Sub
    'ページを1頁分削除する
    Private Sub DeletePage()
        Dim intLoopCnt As Integer
        Try

            dgvTeiseiJiko.EndEdit()
            ' At least one page always remains. Cancelling the confirmation leaves the pages and
            ' CurrentPage untouched.
            If CurrentMaxPage <= 1 Then
                Call MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf MessageBox.Show(CurrentPage & "ページ目を削除します。よろしいですか？　", "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
            Else
                Cursor.Current = Cursors.WaitCursor

                ' Pages after the current one move down one slot, then the array and
                ' CurrentMaxPage both shrink by one. Deleting page 2 of 3 leaves 2 pages with old
                ' page 3 now at page 2. Deleting the last page moves CurrentPage to the new last
                ' page.
                For intLoopCnt = CurrentPage To CurrentMaxPage - 1
                    TeiseiTodokedePageData(intLoopCnt - 1) = TeiseiTodokedePageData(intLoopCnt)
                Next
                ' ReDim Preserve drops the last slot, keeping one slot beyond the new page count.
                ReDim Preserve TeiseiTodokedePageData(CurrentMaxPage - 1)
                CurrentMaxPage = CurrentMaxPage - 1
                If CurrentPage > CurrentMaxPage Then
                    CurrentPage = CurrentMaxPage
                End If
                SetViewFuncStatus()
                SetPageEditFuncStatus()
                ' Unlike InsertPage, the data for the visible page number has changed, so it is
                ' redrawn after the page states are updated.
                ShowCurrentPageData()
                bEdit = True
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'ページ表示>先頭ページへ押下
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click
        ' ChangePage codes are 0 for the first page, 1 for previous, 2 for next and 3 for the last
        ' page.
        ChangePage(0)
    End Sub
    'ページ表示>前のページへ押下
    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click
        ChangePage(1)
    End Sub
    'ページ表示>次のページへ押下
    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click
        ChangePage(2)
    End Sub
    'ページ表示>最終ページへ押下
    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click
        ChangePage(3)
    End Sub

End Class
