' Wires the checklist form's text boxes, combo boxes, menus, toolbar buttons and the
' period-calculation grid dgvKikanKeisan to editing, clipboard, printing and multi-page handling.
' Page data lives in the CheckListPageData array, one slot per page. CurrentPage (1-based) is the
' shown page and CurrentMaxPage is the page count. SaveCurrentPageData copies the screen into the
' current slot and ShowCurrentPageData copies a slot onto the screen, so a page change has to save
' before it moves CurrentPage and show after. The flags bLoad and bShow mark programmatic updates:
' change handlers set bEdit only when both are clear, and print and preview offer to save while
' bEdit is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Collections
Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    '対象都道府県コード

    '申請予定日(変更前保存用)

    ' 表示中のページ番号

    ' 現在のページ数

    '設定入力用データ

    Private tbName As String

#Region " コントロールイベント "


#Region " テキストボックス系"
    ''' <summary>
    ''' Opens the date-entry dialog seeded with the box's current text and writes back what it
    ''' returns. It then refreshes the printed-date example label from the new text and the
    ''' print-date combo's index. Any exception is swallowed.
    ''' </summary>
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick

        Try

            Dim myText As TextBox = CType(sender, TextBox)
            myText.Text = mdlInputDate.SelectDate(myText.Text, 0, 0, 0, False)
            mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)   '編集例文

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Selects all text when a listed text or combo box is clicked, but only on the first click.
    ''' tbName remembers the last control selected this way, so another click on the same control
    ''' leaves the caret where it lands. tbName is written only here, so it changes only when a
    ''' different listed control is clicked.
    ''' </summary>
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click, txtGoukeiNen1.Click, txtGoukeiTuki1.Click, txtGoukeiNen2.Click, txtGoukeiTuki2.Click, txtGoukeiNen3.Click, txtGoukeiTuki3.Click _
        , cboSennin.Click, cboKeikan.Click, cboDoboku.Click, cboHosaGyoName.Click, cboHosaRouName.Click, cboHosaZaiName.Click

        Try

            If TypeOf sender Is TextBox Then
                Dim myText As TextBox = CType(sender, TextBox)
                With myText
                    If .Name = tbName Then Exit Sub
                    tbName = .Name
                    .SelectAll()
                End With
            ElseIf TypeOf sender Is ComboBox Then
                Dim myCombo As ComboBox = CType(sender, ComboBox)
                With myCombo
                    If .Name = tbName Then Exit Sub
                    tbName = .Name
                    .SelectAll()
                End With
            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' All seven text boxes pass key-down to the shared keyboard helper with True;
    ''' cboPrtShinseiDate uses the same helper with False.
    ''' </summary>
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown, txtGoukeiNen1.KeyDown, txtGoukeiTuki1.KeyDown, txtGoukeiNen2.KeyDown, txtGoukeiTuki2.KeyDown, txtGoukeiNen3.KeyDown, txtGoukeiTuki3.KeyDown
        Call basKeyBoardEvents.ControlKeyDown(e, True)
    End Sub

    ''' <summary>
    ''' The year and month total boxes accept only the digits 0 to 9 and Backspace, while
    ''' txtSubmitDate is exempt from that filter. Enter and Escape are then discarded for every box,
    ''' the submit date included. Setting Handled drops the character.
    ''' </summary>
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress, txtGoukeiNen1.KeyPress, txtGoukeiTuki1.KeyPress, txtGoukeiNen2.KeyPress, txtGoukeiTuki2.KeyPress, txtGoukeiNen3.KeyPress, txtGoukeiTuki3.KeyPress
        Try

            Dim myText As TextBox = CType(sender, TextBox)
            With myText
                '半角数字と制御文字（※BackSpaceキーなど）以外の時は、イベントをキャンセルする
                If .Name <> txtSubmitDate.Name Then
                    ' Characters below '0' or above '9' in code order are rejected unless they are
                    ' Backspace; for example 'a' or '-' sets Handled, while '7' passes.
                    If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                        If e.KeyChar <> vbBack Then
                            e.Handled = True
                        End If
                    End If
                End If
                'エンターキーが押された時にはキャンセルする
                If e.KeyChar = vbCr OrElse e.KeyChar = ChrW(27) Then e.Handled = True
            End With

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Non-empty text is rewritten through changejpdate. An empty result is treated as rejected
    ''' input, and the box falls back to sOldDate, the field the grid's CellBeginEdit also fills. An
    ''' empty box stays empty and the example label is not refreshed.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave

        Try

            Dim myText As TextBox = CType(sender, TextBox)
            With myText
                If Len(.Text) > 0 Then
                    .Text = changejpdate(.Text)
                    If Len(.Text) > 0 Then
                    Else
                        .Text = sOldDate
                    End If
                    mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)   '編集例文
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Changes made while bLoad or bShow is set come from loading or showing a page, not the user,
    ''' and must not mark the data as edited.
    ''' </summary>
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, txtGoukeiTuki1.TextChanged, txtGoukeiNen1.TextChanged, txtGoukeiTuki2.TextChanged, txtGoukeiNen2.TextChanged, txtGoukeiTuki3.TextChanged, txtGoukeiNen3.TextChanged
        If bLoad = True Then Exit Sub
        If bShow = True Then Exit Sub
        bEdit = True
    End Sub

#End Region

#Region " コンボボックス系"


    ''' <summary>
    ''' Switches the IME to Hiragana on entering any of the six name combo boxes; the grid instead
    ''' sets its IME mode per column in CellEnter.
    ''' </summary>
    Private Sub comboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSennin.Enter, cboKeikan.Enter, cboDoboku.Enter, cboHosaGyoName.Enter, cboHosaRouName.Enter, cboHosaZaiName.Enter

        Try

            '直接入力なので日本語入力を有効化する
            Dim myCombo As ComboBox = CType(sender, ComboBox)
            myCombo.ImeMode = Windows.Forms.ImeMode.Hiragana

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same guard as the text boxes: choosing a list item marks the data as edited unless the
    ''' change comes from loading or from ShowCurrentPageData.
    ''' </summary>
    Private Sub cboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSennin.SelectedIndexChanged, cboKeikan.SelectedIndexChanged, cboDoboku.SelectedIndexChanged, cboHosaGyoName.SelectedIndexChanged, cboHosaRouName.SelectedIndexChanged, cboHosaZaiName.SelectedIndexChanged

        If bLoad = True Then Exit Sub
        If bShow = True Then Exit Sub
        bEdit = True

    End Sub
    ''' <summary>
    ''' bCboUpDown is true while a name combo's list is open; comboBox_KeyDown and
    ''' comboBox_MouseWheel read it so that arrows and the wheel act only on an open list.
    ''' </summary>
    Private Sub comboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSennin.DropDown, cboKeikan.DropDown, cboDoboku.DropDown, cboHosaGyoName.DropDown, cboHosaRouName.DropDown, cboHosaZaiName.DropDown

        bCboUpDown = True

    End Sub
    Private Sub comboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSennin.DropDownClosed, cboKeikan.DropDownClosed, cboDoboku.DropDownClosed, cboHosaGyoName.DropDownClosed, cboHosaRouName.DropDownClosed, cboHosaZaiName.DropDownClosed

        bCboUpDown = False

    End Sub
    ''' <summary>
    ''' Typed or pasted names change Text without choosing an item, so this handler marks those as
    ''' edits too.
    ''' </summary>
    Private Sub comboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSennin.TextChanged, cboKeikan.TextChanged, cboDoboku.TextChanged, cboHosaGyoName.TextChanged, cboHosaRouName.TextChanged, cboHosaZaiName.TextChanged

        If bLoad = True Then Exit Sub
        If bShow = True Then Exit Sub
        bEdit = True

    End Sub
    ''' <summary>
    ''' With the list closed, Up and plain Down are swallowed and the method returns before the
    ''' Enter-key helper runs, so arrows cannot step the closed combo's value. Alt+Down still
    ''' reaches the control. While the list is open, every key passes through.
    ''' </summary>
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSennin.KeyDown, cboKeikan.KeyDown, cboDoboku.KeyDown, cboHosaGyoName.KeyDown, cboHosaRouName.KeyDown, cboHosaZaiName.KeyDown

        If bCboUpDown = False Then
            '矢印キーの入力の場合
            If e.KeyCode = Keys.Up OrElse (e.KeyCode = Keys.Down AndAlso Not e.Alt) Then
                'コンボ１・２では矢印キーの入力を無効にする
                e.Handled = True
                Exit Sub
            End If
        End If
        Call basKeyBoardEvents.EnterKeyDown(e)
    End Sub
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSennin.KeyPress, cboKeikan.KeyPress, cboDoboku.KeyPress, cboHosaGyoName.KeyPress, cboHosaRouName.KeyPress, cboHosaZaiName.KeyPress

        'エンターキーが押された時にはキャンセルする
        If e.KeyChar = vbCr OrElse e.KeyChar = ChrW(27) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' While the list is closed, focus moves to the combo's parent container, away from the box; an
    ''' open list keeps normal wheel handling.
    ''' </summary>
    Private Sub comboBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSennin.MouseWheel, cboKeikan.MouseWheel, cboDoboku.MouseWheel, cboHosaGyoName.MouseWheel, cboHosaRouName.MouseWheel, cboHosaZaiName.MouseWheel
        Try

            'コンボボックス展開中は何もしない
            Dim myCombo As ComboBox = CType(sender, ComboBox)
            If bCboUpDown = False Then
                'セレクトモードを解除する
                Call myCombo.Parent.Select()
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " 印刷日付コンボボックス"

    ''' <summary>
    ''' Changing the print-date choice refreshes the example label with the current submit date,
    ''' then stores the choice through SavePrtSubmitDate.
    ''' </summary>
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)   '編集例文
        mdlPrtSubmitDate.SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        Call basKeyBoardEvents.ControlKeyDown(e, False)
    End Sub
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        'エンターキーが押された時にはキャンセルする
        If e.KeyChar = vbCr OrElse e.KeyChar = ChrW(27) Then e.Handled = True
    End Sub

#End Region

#Region " 切り取り"

    ''' <summary>
    ''' Cut dispatches on the active control. A text box uses its own Cut, a combo box copies its
    ''' whole text and resets to its first item, and the grid copies and then clears the selected
    ''' cells. Any other active control is ignored.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            Dim myText As TextBox = CType(Me.ActiveControl, TextBox)
            With myText
                Call .Cut()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim myCombo As ComboBox = CType(Me.ActiveControl, ComboBox)
            With myCombo
                'クリップボードに全文字列をコピー
                Clipboard.SetDataObject(.Text)
                Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
                ' Resetting to index 0 replaces the combo's text with the first list item instead
                ' of emptying it.
                .SelectedIndex = 0
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()
        End If

    End Sub
    ''' <summary>
    ''' Copy runs before delete so the clipboard receives the values before dgvDelete blanks them.
    ''' </summary>
    Private Sub dgvCut()

        dgvCopy()
        dgvDelete()

    End Sub

#End Region

#Region " コピー"

    ''' <summary>
    ''' Copy mirrors Cut without clearing. Combo boxes put their full text on the clipboard whatever
    ''' is selected, and the grid's text is built by dgvGetClipboard.
    ''' </summary>
    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            Dim myText As TextBox = CType(Me.ActiveControl, TextBox)
            With myText
                Call .Copy()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim myCombo As ComboBox = CType(Me.ActiveControl, ComboBox)

            With myCombo
                'クリップボードに全文字列をコピー
                Clipboard.SetDataObject(.Text)
                Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()
        End If


    End Sub
    ''' <summary>
    ''' On Error Resume Next lets a failing clipboard call pass without stopping the menu action,
    ''' and On Error GoTo 0 turns it off before returning. The second call reads the clipboard back
    ''' in text format and sets that value again.
    ''' </summary>
    Private Sub dgvCopy()

        On Error Resume Next
        'クリップボードに全文字列をコピー
        Clipboard.SetDataObject(dgvGetClipboard)
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Builds spreadsheet-style text for the block spanned by the rows and columns that
    ''' CountSelectedRows and CountSelectedColumns report. Cells are separated by tabs and every
    ''' row, the last included, ends with CRLF. Returns an empty string when nothing is selected or
    ''' when any step throws.
    ''' </summary>
    Private Function dgvGetClipboard() As String

        Try


            If Me.dgvKikanKeisan.SelectedCells.Count <= 0 Then

                Return String.Empty

            Else

                Cursor.Current = Cursors.WaitCursor

                Dim lRow As Integer
                Dim lCol As Integer
                Dim lTopRow As Integer
                Dim lBottomRow As Integer
                Dim lLeftCol As Integer
                Dim lRightCol As Integer

                Dim sData As String = ""
                Dim sValue As String

                With Me.dgvKikanKeisan

                    Call mdlCommonDgvFunction.CountSelectedRows(dgvKikanKeisan, lTopRow, lBottomRow)
                    Call mdlCommonDgvFunction.CountSelectedColumns(dgvKikanKeisan, lLeftCol, lRightCol)


                    ' Each row's cells are appended with a trailing tab. After the inner loop, the
                    ' last tab in the string (that row's own) is cut off and CRLF added, so cells
                    ' A and B give A, tab, B, CRLF.
                    For lRow = lTopRow To lBottomRow

                        For lCol = lLeftCol To lRightCol

                            ' A Nothing value becomes an empty string so the cell still fills its
                            ' tab slot and later columns stay aligned.
                            If .Rows(lRow).Cells(lCol).Value IsNot Nothing Then
                                sValue = Convert.ToString(.Rows(lRow).Cells(lCol).Value)
                            Else
                                sValue = ""
                            End If

                            Select Case .Columns(lCol).Name

                                ' The industry column holds a numeric code, and copying emits its
                                ' short name, matching what CellFormatting displays; dgvPaste maps
                                ' the name back with GetGyoshuCode. A non-numeric value yields an
                                ' empty field.
                                Case CStr(KikanKeisanColCode.colGyosyu)

                                    '許可職種が取得されていれば
                                    If IsNumeric(sValue) = True Then

                                        sData &= GetGyoshuNameShort(CInt(sValue)) & vbTab

                                    Else
                                        sData &= vbTab
                                    End If

                                Case Else

                                    ' Multi-line values are wrapped so they cannot be read as row
                                    ' breaks: CRLF becomes LF, embedded quotes are doubled, and
                                    ' the value is enclosed in quotes. For example a"b, CRLF, c is
                                    ' emitted as "a""b, LF, c" followed by a tab.
                                    If sValue.IndexOf(vbCrLf) >= 0 Then
                                        sValue = Replace(sValue, vbCrLf, vbLf)
                                        sValue = Replace(sValue, """", """""")
                                        sData &= """" & sValue & """" & vbTab
                                    Else
                                        sData &= sValue & vbTab
                                    End If

                            End Select

                        Next
                        '行末のタブをはずす
                        sData = VB.Left(sData, sData.LastIndexOf(vbTab)) & vbCrLf

                    Next

                    Cursor.Current = Cursors.Default
                    Return sData

                End With

            End If


        Catch ex As Exception

            ' The wait cursor is reset on failure too, and any partly built text is discarded.
            Cursor.Current = Cursors.Default

            Return String.Empty

        End Try

    End Function

#End Region

#Region " 貼り付け"

    ''' <summary>
    ''' Paste dispatches on the active control like Cut and Copy; a grid paste goes through
    ''' dgvPaste.
    ''' </summary>
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click


        If TypeOf Me.ActiveControl Is TextBox Then
            Dim myText As TextBox = CType(Me.ActiveControl, TextBox)
            With myText
                Call .Paste()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim myCombo As ComboBox = CType(Me.ActiveControl, ComboBox)
            With myCombo
                ' テキストがコンボボックスリストにない時でも貼り付け
                .Text = Clipboard.GetText
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()
        End If


    End Sub
    ''' <summary>
    ''' Parses clipboard text in the layout dgvGetClipboard writes and fills the grid from the
    ''' top-left of the selection, one clipboard row per grid row and one tab field per column. Rows
    ''' and fields that would fall outside the grid are dropped, not added. Failures only restore
    ''' the cursor, and cells already written keep their new values.
    ''' </summary>
    Private Sub dgvPaste()

        Try


            Dim lCol As Integer
            Dim lRow As Integer
            Dim lRightCol As Integer
            Dim lBottomRow As Integer
            Dim myList As New System.Collections.ArrayList
            Dim sData As String
            Dim lLeftCol As Integer
            Dim lTopRow As Integer
            Dim sRow() As String
            Dim sCol() As String

            Cursor.Current = Cursors.WaitCursor

            'クリップボードのデータを改行文字で分割し、ArrayListにセットする
            sData = Clipboard.GetText
            sRow = Split(sData, vbCrLf)
            For lRow = 0 To sRow.Length - 1
                ' A trailing CRLF leaves an empty last piece after Split, which is skipped; empty
                ' pieces elsewhere stay as blank rows. For example a, tab, b, CRLF, c, CRLF splits
                ' into three pieces and pastes two rows.
                If lRow < sRow.Length - 1 OrElse Len(sRow(lRow)) > 0 Then
                    sCol = Split(sRow(lRow), vbTab)
                    myList.Add(sCol)
                End If
            Next

            With Me.dgvKikanKeisan

                Call mdlCommonDgvFunction.CountSelectedRows(dgvKikanKeisan, lTopRow, lBottomRow)
                Call mdlCommonDgvFunction.CountSelectedColumns(dgvKikanKeisan, lLeftCol, lRightCol)
                ' When whole rows are selected, the paste starts one column right of the leftmost
                ' selected column.
                If .SelectedRows.Count > 0 Then
                    lLeftCol = lLeftCol + 1
                End If

                .CurrentCell = Nothing
                .CurrentCell = dgvKikanKeisan.Item(lLeftCol, lTopRow)
                For lRow = 0 To myList.Count - 1
                    ' Bounds are checked per row and per field: a five-row clipboard pasted at row
                    ' index 8 of a ten-row grid writes rows 8 and 9 only.
                    If lTopRow + lRow > (.Rows.Count - 1) Then
                        Exit For
                    End If
                    sCol = CType(myList(lRow), String())
                    For lCol = 0 To sCol.Length - 1
                        If lLeftCol + lCol > (.Columns.Count - 1) Then
                            Exit For
                        Else
                            sData = sCol(lCol).ToString
                            ' Only fields holding LF are unwrapped. LF goes back to CRLF, and if
                            ' the field has quotes at two different positions, everything outside
                            ' the first and last quote is dropped and doubled quotes are halved.
                            ' For example "a""b, LF, c" becomes a"b, CRLF, c.
                            If sData.IndexOf(vbLf) >= 0 Then
                                '改行コードをvbCrLfに置き換えてから貼り付ける
                                sData = Replace(sData, vbLf, vbCrLf)

                                If sData.IndexOf("""") < sData.LastIndexOf("""") Then
                                    sData = VB.Right(sData, Len(sData) - sData.IndexOf("""") - 1)
                                    sData = VB.Left(sData, sData.LastIndexOf(""""))
                                    sData = Replace(sData, """""", """")
                                End If
                            End If
                            ' The industry column receives the code GetGyoshuCode finds for the
                            ' pasted short name; every other column takes the text as it is.
                            Select Case .Columns.Item(lLeftCol + lCol).Name
                                Case CStr(KikanKeisanColCode.colGyosyu)
                                    '許可業種は、業種コードに
                                    dgvKikanKeisan.Item(lLeftCol + lCol, lTopRow + lRow).Value = GetGyoshuCode(sData)
                                Case Else
                                    dgvKikanKeisan.Item(lLeftCol + lCol, lTopRow + lRow).Value = sData
                            End Select
                            dgvKikanKeisan.Item(lLeftCol + lCol, lTopRow + lRow).Selected = True
                        End If
                    Next
                Next

            End With

            dgvKikanKeisan.EndEdit()

            Cursor.Current = Cursors.Default


        Catch ex As Exception

            Cursor.Current = Cursors.Default

        End Try

    End Sub

#End Region

#Region " 削除"

    ''' <summary>
    ''' Delete removes only the selected part of a text box, resets a combo box to its first item,
    ''' and blanks the selected grid cells.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            Dim myText As TextBox = CType(Me.ActiveControl, TextBox)
            myText.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim myCombo As ComboBox = CType(Me.ActiveControl, ComboBox)
            myCombo.SelectedIndex = 0
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If

    End Sub
    ''' <summary>
    ''' Clears each selected cell, writing 0 to the industry column and an empty string elsewhere.
    ''' Code 0 is also what ShowCurrentPageData writes for a non-numeric stored industry. Each
    ''' change passes through CellValueChanged, which marks the data as edited.
    ''' </summary>
    Private Sub dgvDelete()
        Try

            Cursor.Current = Cursors.WaitCursor

            '選択セルのクリア
            Dim cell As DataGridViewCell
            For Each cell In dgvKikanKeisan.SelectedCells
                Select Case dgvKikanKeisan.Columns(cell.ColumnIndex).Name
                    Case CStr(KikanKeisanColCode.colGyosyu)
                        cell.Value = 0
                    Case Else
                        cell.Value = String.Empty
                End Select
            Next

            dgvKikanKeisan.EndEdit()

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default

        End Try
    End Sub

#End Region

#Region " 申請者台帳入力ボタン"

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        Call InputShinseishaData(CustID, Name, PrefCode)
    End Sub

#End Region

#Region " 許可業種参照ボタン"

    ''' <summary>
    ''' Asks for confirmation that already-licensed industries from the license application will be
    ''' checked. Only OK runs LoadKyokaGyoshu; Cancel or closing the box stops.
    ''' </summary>
    Private Sub btnGyoshuSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGyoshuSansho.Click

        Dim ret As DialogResult = MessageBox.Show("建設業許可申請書で申請時において既に許可を受けている業種にチェックを付けます。　" & vbCrLf & vbCrLf & "よろしいですか？", "許可業種参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If ret <> Windows.Forms.DialogResult.OK Then Exit Sub

        '申請者台帳の許可業種反映
        Call LoadKyokaGyoshu()

    End Sub

#End Region

#Region " ファイル "

#Region " 終了"

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click

        Me.Close()

    End Sub

#End Region

#Region " 上書保存"

    ''' <summary>
    ''' The Boolean result of SaveData is ignored here; print and preview use it to stop when saving
    ''' fails.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click

        SaveData()

    End Sub

#End Region

#Region " 印刷"

    ''' <summary>
    ''' While bEdit is set, Yes saves first and stops if SaveData returns False, No continues
    ''' without saving, and Cancel stops. PrintRootForm and PrintCustID are set before PrintPreview.
    ''' The applicant title is used only for ViewMode_Shinseisya. The first argument is True here
    ''' and False in the preview handler.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click


        If bEdit = True Then

            Dim ret As DialogResult

            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If ret = Windows.Forms.DialogResult.Yes Then

                If SaveData() = False Then Exit Sub

            ElseIf ret = Windows.Forms.DialogResult.Cancel Then

                Exit Sub

            End If

        End If

        PrintRootForm = Me
        PrintCustID = CustID

        Select Case ViewMode

            Case enumCheckListViewMode.ViewMode_Shinseisya
                PrintPreview(True, "*建設業許可　申請者用チェックリスト*", "*建設業許可　申請者用チェックリスト", False)
            Case Else
                PrintPreview(True, "*建設業許可　届出者用チェックリスト*", "*建設業許可　届出者用チェックリスト", False)
        End Select


    End Sub

#End Region

#Region " 印刷プレビュー"

    ''' <summary>
    ''' Same save prompt and setup as printing, differing only in the message and the False first
    ''' argument to PrintPreview.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click


        If bEdit = True Then

            Dim ret As DialogResult

            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If ret = Windows.Forms.DialogResult.Yes Then

                If SaveData() = False Then Exit Sub

            ElseIf ret = Windows.Forms.DialogResult.Cancel Then

                Exit Sub

            End If

        End If

        PrintRootForm = Me
        PrintCustID = CustID

        Select Case ViewMode

            Case enumCheckListViewMode.ViewMode_Shinseisya
                PrintPreview(False, "*建設業許可　申請者用チェックリスト*", "*建設業許可　申請者用チェックリスト", False)
            Case Else
                PrintPreview(False, "*建設業許可　届出者用チェックリスト*", "*建設業許可　届出者用チェックリスト", False)
        End Select

    End Sub

#End Region

#End Region

#Region "ページ編集"

#Region " ページ挿入"
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click

        Call InsertPage()

    End Sub
    ''' <summary>
    ''' Inserts a blank page in front of the shown page. Trace with three pages on page 2: the array
    ''' grows to upper bound 4, slots 3 and 2 take the old slots 2 and 1, slot 1 gets NewData, and
    ''' CurrentPage becomes 3, the slot the shown page's data moved to. Refused with a message once
    ''' CurrentMaxPage reaches DefMaxPage.
    ''' </summary>
    Private Sub InsertPage()

        Dim i As Integer

        '新規ページデータ
        Dim NewData As New CheckListPageDataRec
        NewData.initialize()

        Try

            ' EndEdit commits a cell still being edited into the grid before any page data is
            ' touched.
            dgvKikanKeisan.EndEdit()
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '一覧表データの一時保存
            If CurrentPage = 1 Then Call SaveCurrentPageData()

            'ページ数増加
            CurrentMaxPage = CurrentMaxPage + 1
            ' The array's upper bound stays equal to the page count, so pages use slots 0 to
            ' CurrentMaxPage - 1 plus one spare slot at the end. AddPage and DeletePage size it
            ' the same way.
            ReDim Preserve CheckListPageData(CurrentMaxPage)
            '新規ページのデータを空で埋める
            CheckListPageData(CurrentMaxPage - 1).initialize()
            '現在表示しているページ以降のデータを後ろにずらす
            For i = CurrentMaxPage - 1 To CurrentPage Step -1
                CheckListPageData(i) = CheckListPageData(i - 1)
            Next i
            '新規ページのデータを現在表示しているページに入れる
            CheckListPageData(CurrentPage - 1) = NewData
            ' ページ数を更新する
            CurrentPage = CurrentPage + 1
            ' CurrentPage is at least 2 after the increment, so the Else branch runs and shows the
            ' labels that ShowCurrentPageData shows on pages after the first.
            If CurrentPage <= 1 Then
                lblShinsei.Visible = False
                lblGyosyu.Visible = False
            Else
                lblShinsei.Visible = True
                lblGyosyu.Visible = True
            End If

            ' ツールバー、メニュー項目を更新
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()

            bEdit = True

            Cursor.Current = Cursors.Default


        Catch ex As Exception

            Cursor.Current = Cursors.Default

        End Try


    End Sub

#End Region

#Region " ページ追加"
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        Call AddPage()
    End Sub
    ''' <summary>
    ''' Appends one blank page after the last without changing the shown page or the screen, then
    ''' refreshes label visibility and the menu states for the new count.
    ''' </summary>
    Private Sub AddPage()
        Try

            dgvKikanKeisan.EndEdit()
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' ページ数を更新する
            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve CheckListPageData(CurrentMaxPage)
            CheckListPageData(CurrentMaxPage - 1).initialize()
            If CurrentPage <= 1 Then
                lblShinsei.Visible = False
                lblGyosyu.Visible = False
            Else
                lblShinsei.Visible = True
                lblGyosyu.Visible = True
            End If
            ' ツールバー、メニュー項目を更新
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()

            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default

        End Try

    End Sub

#End Region

#Region " ページ削除"
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        Call DeletePage()
    End Sub
    ''' <summary>
    ''' Removes the shown page after confirmation, shifting later slots down by one. With three
    ''' pages on page 2, slot 1 takes slot 2, the array shrinks to upper bound 2 and CurrentPage
    ''' stays 2, now showing the old third page. Deleting page 3 of 3 shifts nothing and clamps
    ''' CurrentPage to 2.
    ''' </summary>
    Private Sub DeletePage()
        Try

            dgvKikanKeisan.EndEdit()
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim ret As DialogResult
            ret = MessageBox.Show(CurrentPage & "ページ目を削除します。よろしいですか？　", "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If ret <> Windows.Forms.DialogResult.OK Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            ' 現在表示しているページ以降のデータを前にずらす
            For i As Integer = CurrentPage To CurrentMaxPage - 1
                CheckListPageData(i - 1) = CheckListPageData(i)
            Next

            ReDim Preserve CheckListPageData(CurrentMaxPage - 1)
            ' ページ数を更新する
            CurrentMaxPage = CurrentMaxPage - 1
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If
            ' ツールバー、メニュー項目を更新
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()
            ' 一覧表データを表示
            Call ShowCurrentPageData()

            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default

        End Try

    End Sub

#End Region

#End Region


#Region " ページ表示"

    '表示機能状態の設定（タイトルのページ表示とページ移動メニュー）
    Private Sub SetViewFuncStatus()

        Try
            With lblTitle
                ' The page counter is added only when there is more than one page, for example the
                ' title followed by （2ページ/3ページ）.
                If CurrentMaxPage <= 1 Then
                    .Text = sDlgTitle
                Else
                    .Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
                End If
                ' The title is centred when it fits: a 300-wide label in an 800-wide sheet gets
                ' Left 250. Otherwise it sits at 20. pnlTitleBack is placed 5 pixels right of and
                ' below it, with the same size.
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            'ページ移動メニューの使用可否
            mnuView.Enabled = True
            ' For a single page, the whole View menu is disabled, so its items' own Enabled states
            ' are left as they were; the toolbar buttons are set in every branch.
            If CurrentPage <= 1 Then        '1ページの場合　先頭･前を無効
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False
                If CurrentMaxPage > 1 Then  '2ページ以上なら次･最終を有効
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    mnuView.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else                            '先頭･前を有効
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True
                If CurrentPage < CurrentMaxPage Then    '最終ページより前なら次･最終を有効
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else                                    '最終ページなら次･最終を無効
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    'ページ編集機能状態の設定（1 ページは削除不可、DefMaxPage で挿入・追加不可）
    Private Sub SetPageEditFuncStatus()

        Try
            ' With one page, insert and add are on and delete is off. Below DefMaxPage all three
            ' are on, and at or above it only delete stays on. InsertPage, AddPage and DeletePage
            ' repeat these limits themselves.
            If CurrentMaxPage <= 1 Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False
            ElseIf CurrentMaxPage < DefMaxPage Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            Else
                mnuPEditInsertPage.Enabled = False
                tlbBtnInsertPage.Enabled = False
                mnuPEditAddPage.Enabled = False
                tlbBtnAddPage.Enabled = False
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    '合計年数（年・月）の入力欄：期間計算の列の組の順
    Private Function GetGoukeiText() As TextBox(,)
        ' Indexed (k, 0) for years and (k, 1) for months; the outer bound has to cover the
        ' MaxColNum \ 2 pairs that the page loops visit.
        Return New TextBox(,) {{txtGoukeiNen1, txtGoukeiTuki1}, {txtGoukeiNen2, txtGoukeiTuki2}, {txtGoukeiNen3, txtGoukeiTuki3}}
    End Function

    ''' <summary>
    ''' 現在のページのデータを画面に表示する。期間計算の k 組目（列 2k, 2k+1）の i 行目が
    ''' ページデータの j = k * 行数 + i 番目、その下の合計年数が k 番目。
    ''' </summary>
    Private Sub ShowCurrentPageData()
        Dim i, j, k As Integer
        Dim txtGoukei(,) As TextBox = GetGoukeiText()

        Try
            Cursor.Current = Cursors.WaitCursor
            ' bShow stays raised for the whole copy, so every change event these assignments fire
            ' leaves bEdit alone. It is cleared on both the normal and the exception path.
            bShow = True

            With CheckListPageData(CurrentPage - 1)
                cboKeikan.Text = .sKeikanName
                For k = 0 To MaxColNum \ 2 - 1
                    For i = 0 To dgvKikanKeisan.Rows.Count - 1
                        ' Worked index: with 10 grid rows, column pair k = 1 and row i = 3 read
                        ' page slot j = 13.
                        j = k * dgvKikanKeisan.Rows.Count + i
                        ' Non-numeric stored industries become code 0; CellFormatting then shows
                        ' the short name for whatever code the cell holds.
                        If IsNumeric(.sKikanGyosyu(j)) Then
                            dgvKikanKeisan(k * 2, i).Value = CInt(.sKikanGyosyu(j))
                        Else
                            dgvKikanKeisan(k * 2, i).Value = 0
                        End If
                        ' The literal is the default Date value, which SaveCurrentPageData stores
                        ' for blank or unparsable dates, so those slots show as empty cells.
                        If .dKikanDate(j) <> #12:00:00 AM# Then
                            dgvKikanKeisan(k * 2 + 1, i).Value = GetWareki(.dKikanDate(j))
                        Else
                            dgvKikanKeisan(k * 2 + 1, i).Value = ""
                        End If
                    Next
                    txtGoukei(k, 0).Text = .sKikanGokeiY(k)
                    txtGoukei(k, 1).Text = .sKikanGokeiM(k)
                Next
                cboSennin.Text = .sSenninName
                cboHosaZaiName.Text = .sHosaZaiName
                cboHosaRouName.Text = .sHosaRouName
                cboHosaGyoName.Text = .sHosaGyoName
            End With

            '申請区分・許可業種は１ページ目と共通
            lblShinsei.Visible = (CurrentPage > 1)
            lblGyosyu.Visible = (CurrentPage > 1)

            bShow = False
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            bShow = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '画面の内容を現在のページのデータに戻す（ページを替える前と保存の前）
    Private Sub SaveCurrentPageData()
        Dim i, j, k As Integer
        Dim txtGoukei(,) As TextBox = GetGoukeiText()

        Try
            Cursor.Current = Cursors.WaitCursor
            ' EndEdit commits a cell still being edited so its value is included in the copy.
            dgvKikanKeisan.EndEdit()

            With CheckListPageData(CurrentPage - 1)
                .sKeikanName = cboKeikan.Text
                For k = 0 To MaxColNum \ 2 - 1
                    For i = 0 To dgvKikanKeisan.Rows.Count - 1
                        j = k * dgvKikanKeisan.Rows.Count + i
                        ' The industry code is stored as text; CStr turns Nothing into an empty
                        ' string.
                        .sKikanGyosyu(j) = CStr(dgvKikanKeisan(k * 2, i).Value)
                        ' Anything IsDate2 rejects is stored as Nothing, which ShowCurrentPageData
                        ' later shows as blank.
                        If IsDate2(dgvKikanKeisan(k * 2 + 1, i).Value) Then
                            .dKikanDate(j) = CDate2(dgvKikanKeisan(k * 2 + 1, i).Value)
                        Else
                            .dKikanDate(j) = Nothing
                        End If
                    Next
                    .sKikanGokeiY(k) = txtGoukei(k, 0).Text
                    .sKikanGokeiM(k) = txtGoukei(k, 1).Text
                Next
                .sSenninName = cboSennin.Text
                .sHosaZaiName = cboHosaZaiName.Text
                .sHosaRouName = cboHosaRouName.Text
                .sHosaGyoName = cboHosaGyoName.Text
            End With

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region " 期間計算グリッド"

    '日付の列は編集前の値を取っておく
    Private Sub dgvKikanKeisan_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvKikanKeisan.CellBeginEdit
        ' sOldDate is what CellEndEdit restores when the edited text does not convert.
        If dgvKikanKeisan.Columns(e.ColumnIndex).Name = CStr(KikanKeisanColCode.colDate) Then
            sOldDate = Convert.ToString(dgvKikanKeisan(e.ColumnIndex, e.RowIndex).Value)
        End If
    End Sub

    '日付の列はダブルクリックで日付入力画面
    Private Sub dgvKikanKeisan_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKikanKeisan.CellDoubleClick
        Try
            ' Header double-clicks arrive with RowIndex -1 and are ignored, as are columns other
            ' than the date column.
            If e.RowIndex < 0 OrElse dgvKikanKeisan.Columns(e.ColumnIndex).Name <> CStr(KikanKeisanColCode.colDate) Then Exit Sub
            dgvKikanKeisan.EndEdit()
            With dgvKikanKeisan(e.ColumnIndex, e.RowIndex)
                .Value = mdlInputDate.SelectDate(Convert.ToString(.Value), 0, 0, 0, False)
            End With
        Catch ex As Exception
        End Try
    End Sub

    '日付の列は和暦に直す（日付にならない入力は元に戻す）
    Private Sub dgvKikanKeisan_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKikanKeisan.CellEndEdit
        Try
            If dgvKikanKeisan.Columns(e.ColumnIndex).Name <> CStr(KikanKeisanColCode.colDate) Then Exit Sub
            With dgvKikanKeisan(e.ColumnIndex, e.RowIndex)
                If Len(Convert.ToString(.Value)) > 0 Then
                    ' Non-empty input is replaced by ChangeJpDate's result, and an empty result
                    ' restores the value saved in CellBeginEdit. A cell the user emptied stays
                    ' empty.
                    .Value = ChangeJpDate(CStr(.Value))
                    If Len(CStr(.Value)) = 0 Then .Value = sOldDate
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Date cells allow the IME but start with it off; all other columns disable it.
    ''' </summary>
    Private Sub dgvKikanKeisan_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKikanKeisan.CellEnter
        If dgvKikanKeisan.Columns(e.ColumnIndex).Name = CStr(KikanKeisanColCode.colDate) Then
            dgvKikanKeisan.ImeMode = Windows.Forms.ImeMode.Off
        Else
            dgvKikanKeisan.ImeMode = Windows.Forms.ImeMode.Disable
        End If
    End Sub

    Private Sub dgvKikanKeisan_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKikanKeisan.CellValueChanged
        ' Typed edits, pastes and clears all pass through here. And evaluates both flags, giving
        ' the same outcome as the text boxes' guards.
        If bLoad = False And bShow = False Then bEdit = True
    End Sub

    '業種の列：コードを略称で見せ、選んだ略称をコードに戻す（Mono のコンボセルは表示名と値を変換しない）
    Private Sub dgvKikanKeisan_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvKikanKeisan.CellFormatting
        If e.RowIndex >= 0 AndAlso dgvKikanKeisan.Columns(e.ColumnIndex).Name = CStr(KikanKeisanColCode.colGyosyu) AndAlso IsNumeric(e.Value) Then
            e.Value = GetGyoshuNameShort(CInt(e.Value))
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub dgvKikanKeisan_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvKikanKeisan.DataError
        e.ThrowException = False
        ' Every grid data error is suppressed. For the industry column during an edit, the
        ' editor's text is read as a short name, the edit is cancelled and the cell is set to the
        ' matching code.
        If dgvKikanKeisan.Columns(e.ColumnIndex).Name <> CStr(KikanKeisanColCode.colGyosyu) OrElse dgvKikanKeisan.EditingControl Is Nothing Then Exit Sub
        Dim sName As String = dgvKikanKeisan.EditingControl.Text
        dgvKikanKeisan.CancelEdit()
        dgvKikanKeisan(e.ColumnIndex, e.RowIndex).Value = GetGyoshuCode(sName)
    End Sub

    '業種は選んだときに確定する
    Private Sub dgvKikanKeisan_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvKikanKeisan.EditingControlShowing
        ' The handler is removed before it is added, so repeated edits leave the editing combo
        ' with one subscription.
        If TypeOf e.Control Is ComboBox Then
            Dim cbo As ComboBox = CType(e.Control, ComboBox)
            RemoveHandler cbo.SelectionChangeCommitted, AddressOf dgvComboBox_SelectionChangeCommitted
            AddHandler cbo.SelectionChangeCommitted, AddressOf dgvComboBox_SelectionChangeCommitted
        End If
        SelectComboCellValue(dgvKikanKeisan, e) '今の業種を選んで編集を始める（Mono は今の値を選ばずに始める）
    End Sub

    Private Sub dgvComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        ' Commits as soon as an item is picked, so CellValueChanged and bEdit follow at once
        ' instead of when the cell is left.
        dgvKikanKeisan.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    'Delete・BackSpace で選択セルを消す
    Private Sub dgvKikanKeisan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvKikanKeisan.KeyDown
        If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
            dgvDelete()
            e.Handled = True
        End If
    End Sub

    Private Sub dgvKikanKeisan_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKikanKeisan.Leave
        Try
            ' Leaving the grid commits any edit and clears the current cell.
            If dgvKikanKeisan.CurrentCell IsNot Nothing Then
                dgvKikanKeisan.EndEdit()
                dgvKikanKeisan.CurrentCell = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKikanKeisan_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKikanKeisan.SelectionChanged
        Call DispCell(dgvKikanKeisan, False, False)
    End Sub

    '合計年数の欄を列の組ごとに罫線で囲む
    Private Sub pnlKikanKeisan_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlKikanKeisan.Paint
        Try
            Dim x As Integer = 0
            Dim y As Integer = dgvKikanKeisan.Bottom
            Dim h As Integer = pnlKikanKeisan.Height - y - 1
            ' Columns go in pairs (industry, date), matching the k*2 and k*2+1 indexing of the
            ' page loops. With widths 80 and 120, the first box spans x 0 to 199 and the next
            ' starts at 200. Boxes run from the grid's bottom edge to the panel's last pixel row,
            ' and an odd last column gets no box.
            For i As Integer = 0 To dgvKikanKeisan.Columns.Count - 2 Step 2
                Dim w As Integer = dgvKikanKeisan.Columns(i).Width + dgvKikanKeisan.Columns(i + 1).Width
                e.Graphics.DrawRectangle(Pens.Black, x, y, w - 1, h)
                x = x + w
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "ページレイアウト変更"

    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click
        Call ChangePage(0)
    End Sub
    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click
        Call ChangePage(1)
    End Sub
    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click
        Call ChangePage(2)
    End Sub
    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click
        Call ChangePage(3)
    End Sub
    ''' <summary>
    ''' Saves the screen into the current slot first, then sets the new page: 0 goes to the first
    ''' page, 1 back one, 2 forward one and 3 to the last, clamped to 1..CurrentMaxPage. The page is
    ''' redrawn even when the index does not change, such as Next on the last page.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)

        Try


            ' 一覧表データを一時保存
            Call SaveCurrentPageData()

            ' ページ数を更新する
            Select Case iViewMode
                Case 0   '先頭
                    CurrentPage = 1
                Case 1   '前ページ
                    CurrentPage = CurrentPage - 1
                    If CurrentPage <= 0 Then CurrentPage = 1
                Case 2   '次ページ
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then CurrentPage = CurrentMaxPage
                Case 3   '最終ページ
                    CurrentPage = CurrentMaxPage
            End Select

            ' ツールバー、メニュー項目を更新
            Call SetViewFuncStatus()
            ' 一覧表データを表示
            Call ShowCurrentPageData()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#End Region

End Class
