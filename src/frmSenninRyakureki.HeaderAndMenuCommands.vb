' Handles the form's header combo boxes, copying the previous page, adding a technician, and the
' File and Edit menu, toolbar and context-menu commands. Change handlers set bEdit only while
' neither bLoad nor bShow is True. Edit commands check the type of the active control and treat a
' TextBox, a ComboBox or a DataGridView each in its own way. Grid cut, copy and paste go through
' dgvGetClipboard and dgvPaste, which share one format: tab-separated cells, rows ending in CRLF,
' and cells with line breaks quoted and holding LF. Print and preview commit the shokureki grid's
' edit, offer to save when bEdit is set, then set PrintRootForm and PrintCustID before calling
' PrintPreview.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmSenninRyakureki
	Inherits System.Windows.Forms.Form
	
	Private Sub cboName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.SelectedIndexChanged
		On Error GoTo cboName_SelectedIndexChanged_Error
		
    ' The fields are filled from the record and bEdit is set only when neither bLoad nor bShow is
    ' True, so changes made while either flag is up do not count as user edits.
    If Not bLoad And Not bShow Then
      ' SelectedIndex is used directly as the index into SenninGijutsushaRec, so the list order
      ' must match the array order. If the lookup fails, for example with -1 when nothing is
      ' selected, control goes to the error label and the fields are left unchanged.
      With SenninGijutsushaRec(cboName.SelectedIndex)
        txtBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
        txtAddress.Text = .sAddress
        cboPost.Text = .sPost
        bEdit = True
      End With
    End If
    Exit Sub
		
' Errors are dropped silently, with no message.
cboName_SelectedIndexChanged_Error: 
		
	End Sub
	
	Private Sub cboPost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.SelectedIndexChanged
		If Not bLoad And Not bShow Then
			bEdit = True
		End If
	End Sub
	
	''' <summary>
	''' Typing into a combo box changes its text without changing SelectedIndex, so this handler
	''' catches edits the index handlers miss.
	''' </summary>
	Private Sub comboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.TextChanged, cboPost.TextChanged
		If Not bLoad And Not bShow Then
			bEdit = True
		End If
	End Sub
	
	Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboName.KeyDown, cboPost.KeyDown
		EnterKeyDown(e)
	End Sub
	
	Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboName.KeyPress, cboPost.KeyPress
		' KeyDown passes Enter and Escape to EnterKeyDown. Here the matching KeyPress characters
		' are marked handled, so the combo box does not also act on them.
		If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
	End Sub

  Private Sub btnPrevCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevCopy.Click
    On Error GoTo ErrorHandler

    ' Pages are numbered from 1 but stored from index 0. Page 1 has no previous page, and page 3
    ' copies element 1 into element 2.
    If CurrentPage <= 1 Then
      Exit Sub
    End If

    Dim Msg As String = "前のページのデータをこのページにコピーします。よろしいですか？　" & vbCrLf & vbCrLf & "<注意>" & vbCrLf & "次の項目はコピーされません。" & vbCrLf & "・職歴の表の内容" & vbCrLf & "・賞罰の表の内容"
    Dim reply As System.Windows.Forms.DialogResult = MessageBox.Show(Msg, "データのコピー", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
    If reply = System.Windows.Forms.DialogResult.OK Then
      Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      ' The whole page record is copied first. The two ReDims then give this page new, empty table
      ' arrays with upper bounds ShokurekiPageRow and ShobatsuPageRow, so the tables are left out,
      ' as the message warns, and this page does not share the previous page's table arrays.
      SenninRyakurekiPageData(CurrentPage - 1) = SenninRyakurekiPageData(CurrentPage - 2)
      ReDim SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(ShokurekiPageRow)
      ReDim SenninRyakurekiPageData(CurrentPage - 1).ShobatsuData(ShobatsuPageRow)
      ' The copied data is only in the page array until this call redisplays it.
      ShowCurrentPageData()

      Cursor.Current = System.Windows.Forms.Cursors.Default
    Else
      'キャンセル
    End If

    Exit Sub
    '------------------------------------
    'エラー処理
    '------------------------------------
ErrorHandler:
    ' On failure only the cursor is reset; the page may be partly copied.
    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub
  End Sub
	
	Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' This method has no Handles clause here. It passes CustID with an empty string and 0.
		InputShinseishaData(CustID, "", 0)
	End Sub

  Private Sub btnAddSennin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSennin.Click
    On Error GoTo ErrorHandler

    ' The current page's entries are saved into the page data before any technician is added, so
    ' they are not lost.
    Call SaveCurrentPageData()

    ' An empty cboName list means there is no technician to choose, so only the message is shown.
    If cboName.Items.Count > 0 Then
      'ページのデータが登録されているかを確認
      If CheckPageDataExist() = False Then
        ' The flag passed to AddSennin is the reverse of the result of CheckPageDataExist.
        Call AddSennin(True) '新規追加ページに１人目の専任技術者を追加
      Else
        Call AddSennin(False)
      End If
    Else
      MessageBox.Show("職員名簿に専任技術者が登録されていません。　", "専任技術者の選択", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If

    Exit Sub
    '------------------------------------
    'エラー処理
    '------------------------------------
ErrorHandler:
    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub
  End Sub

  Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
    Me.Close()
  End Sub

  Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
    ' EndEdit commits a cell still being edited in the shokureki grid, so its value is in place
    ' before SaveData runs. The shobatsu grid is not committed here.
    Call dgvShokurekiData.EndEdit()

    SaveData()
  End Sub

  Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
    Call dgvShokurekiData.EndEdit()

    ' Yes saves and goes on only if SaveData returns True, No prints without saving, and Cancel
    ' stops.
    If bEdit = True Then
      Dim Msg As String = "編集されたデータを保存してから印刷を行いますか？"
      Dim reply As System.Windows.Forms.DialogResult = MessageBox.Show(Msg, "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
      If reply = System.Windows.Forms.DialogResult.Yes Then
        If SaveData() = False Then
          Exit Sub
        End If
      ElseIf reply = System.Windows.Forms.DialogResult.Cancel Then
        Exit Sub
      End If
    End If

    ' PrintRootForm and PrintCustID are set just before PrintPreview. Printing and preview differ
    ' here only in the first argument, True or False.
    PrintRootForm = Me
    PrintCustID = CustID
    Call PrintPreview(True, "*専任技術者の略歴書*", "*専任技術者の略歴書*", False)
  End Sub

  Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
    Call dgvShokurekiData.EndEdit()

    If bEdit = True Then
      Dim Msg As String = "編集されたデータを保存してから印刷プレビューを表示しますか？"
      Dim reply As System.Windows.Forms.DialogResult = MessageBox.Show(Msg, "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
      If reply = System.Windows.Forms.DialogResult.Yes Then
        If SaveData() = False Then
          Exit Sub
        End If
      ElseIf reply = System.Windows.Forms.DialogResult.Cancel Then
        Exit Sub
      End If
    End If

    PrintRootForm = Me
    PrintCustID = CustID
    Call PrintPreview(False, "*専任技術者の略歴書*", "*専任技術者の略歴書*", False)
  End Sub

  Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
    ' The command acts on whichever control has focus, and its type decides how; other control
    ' types are ignored.
    If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
      Dim obj As System.Windows.Forms.TextBox
      obj = Me.ActiveControl
      obj.Cut()

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then
      Dim obj As System.Windows.Forms.ComboBox
      obj = Me.ActiveControl

      '文字列がある場合はクリップボードにコピー
      If Len(obj.SelectedText) > 0 Then
        Clipboard.SetText(obj.SelectedText)
      End If
      obj.SelectedText = ""

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
      Dim obj As System.Windows.Forms.DataGridView
      obj = Me.ActiveControl

      Call dgvCut(obj)
    End If
  End Sub

  ''' <summary>
  ''' The copy must come before the delete, or the clipboard would get blank cells.
  ''' </summary>
  Private Sub dgvCut(ByRef dgv As System.Windows.Forms.DataGridView)
    'コピー
    Call dgvCopy(dgv)

    '内容削除
    Call dgvDelete(dgv)
  End Sub

  Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
    If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
      Dim obj As System.Windows.Forms.TextBox
      obj = Me.ActiveControl
      obj.Copy()

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then
      Dim obj As System.Windows.Forms.ComboBox
      obj = Me.ActiveControl
      If Len(obj.SelectedText) > 0 Then
        Clipboard.SetText(obj.SelectedText)
      End If

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
      Dim obj As System.Windows.Forms.DataGridView
      obj = Me.ActiveControl

      Call dgvCopy(obj)
    End If
  End Sub

  Private Sub dgvCopy(ByRef dgv As System.Windows.Forms.DataGridView)
    ' Any clipboard error is ignored, so a failed first call still lets the second one run.
    On Error Resume Next

    'クリップボードにコピー
    Clipboard.SetDataObject(dgvGetClipboard(dgv))

    '■エラー対策　クリップボードにデータを貼り付けれないコードがある。
    'という現象への対策
    Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))

    On Error GoTo 0
  End Sub

  ''' <summary>
  ''' Builds tab-separated text from every cell in the row and column ranges given by
  ''' CountSelectedRows and CountSelectedColumns, so cells inside those ranges are included whether
  ''' selected or not. The result is empty when nothing is selected or an error occurs.
  ''' </summary>
  Private Function dgvGetClipboard(ByRef dgv As System.Windows.Forms.DataGridView) As String
    Dim r As Integer
    Dim c As Integer
    Dim STR As String

    On Error GoTo ErrorHandler

    If dgv.SelectedCells.Count > 0 Then
      Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      Dim CellStr As String
      STR = ""

      Dim StartRowIndex As Integer
      Dim EndRowIndex As Integer
      Call CountSelectedRows(dgv, StartRowIndex, EndRowIndex)

      Dim StartColIndex As Integer
      Dim EndColIndex As Integer
      Call CountSelectedColumns(dgv, StartColIndex, EndColIndex)

      With dgv
        For r = StartRowIndex To EndRowIndex
          For c = StartColIndex To EndColIndex
            ' An empty cell (Nothing) is written as an empty field.
            If .Rows(r).Cells(c).Value IsNot Nothing Then
              CellStr = .Rows(r).Cells(c).Value
            Else
              CellStr = ""
            End If

            ' A cell with CRLF has its line breaks turned into LF, its quotes doubled, and is
            ' wrapped in quotes, so its breaks cannot be read as row ends. For example A CRLF "B"
            ' becomes "A LF ""B""". Cells without CRLF are written as they are, even if they
            ' contain quotes.
            If CellStr.IndexOf(Chr(13) & Chr(10)) >= 0 Then
              CellStr = Replace(CellStr, Chr(13) & Chr(10), Chr(10))
              CellStr = Replace(CellStr, Chr(34), Chr(34) & Chr(34))
              STR = STR & """" & CellStr & """" & vbTab
            Else
              STR = STR & CellStr & vbTab
            End If

          Next
          ' Cuts the row's last tab and ends the row with CRLF, so cells a, b over c, d give a TAB
          ' b CRLF c TAB d CRLF, with a CRLF after the last row too.
          STR = VB.Left(STR, STR.LastIndexOf(vbTab)) & vbCrLf
        Next
      End With

      Cursor.Current = System.Windows.Forms.Cursors.Default
    Else
      STR = String.Empty
    End If
    dgvGetClipboard = STR
    Exit Function

ErrorHandler:
    Cursor.Current = System.Windows.Forms.Cursors.Default
    dgvGetClipboard = String.Empty
    Exit Function
  End Function

  Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
    If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
      Dim obj As System.Windows.Forms.TextBox
      obj = Me.ActiveControl
      obj.Paste()

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then
      Dim obj As System.Windows.Forms.ComboBox
      obj = Me.ActiveControl
      ' The clipboard text replaces the combo box selection, or is inserted at the caret.
      obj.SelectedText = Clipboard.GetText

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
      Dim obj As System.Windows.Forms.DataGridView
      obj = Me.ActiveControl
      Call dgvPaste(obj)
    End If
  End Sub

  Private Sub dgvPaste(ByRef dgv As System.Windows.Forms.DataGridView)
    On Error GoTo ErrorHandler

    '0.9.8.B
    '----------------------------------------------------
    '■ 追加：クリップボードの貼り付けイベント　追加
    '----------------------------------------------------
    Dim r As Integer
    Dim c As Integer
    Dim StartRowIndex As Integer
    Dim EndRowIndex As Integer
    Dim StartColIndex As Integer
    Dim EndColIndex As Integer
    Dim Arr As ArrayList

    With dgv
      Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      Dim Lines As String()
      Dim Nodes() As String
      Dim Node As String

      Arr = New ArrayList
      ' Splitting on CRLF leaves a final empty piece after the last row's CRLF. Only that last
      ' piece is skipped when empty, so a CRLF b CRLF gives two rows, while an empty line in the
      ' middle is kept as one empty field. Quoted cells hold only LF, so they stay within one
      ' line.
      Lines = Split(Clipboard.GetText(), vbCrLf)
      For r = 0 To Lines.Length - 1
        If r < Lines.Length - 1 OrElse Len(Lines(r)) > 0 Then
          Nodes = Split(Lines(r), vbTab)
          Arr.Add(Nodes)
        End If
      Next

      Call CountSelectedRows(dgv, StartRowIndex, EndRowIndex)
      Call CountSelectedColumns(dgv, StartColIndex, EndColIndex)

      .CurrentCell = Nothing
      ' The paste starts at the top-left cell of the selected range and writes the clipboard block
      ' from there.
      .CurrentCell = .Item(StartColIndex, StartRowIndex)
      For r = 0 To Arr.Count - 1
        ' Rows and columns that run past the end of the grid are dropped; no rows or columns are
        ' added.
        If StartRowIndex + r > .Rows.Count - 1 Then
          Exit For
        End If
        Nodes = Arr(r)

        For c = 0 To Nodes.Length - 1
          If StartColIndex + c > .Columns.Count - 1 Then
            Exit For
          End If
          Node = Nodes(c).ToString

          ' In a field holding LF, LF goes back to CRLF. When the field is quoted, as written by
          ' dgvGetClipboard, the text outside the outer quotes is dropped and doubled quotes are undone.
          ' For example "B" LF "C" in quotes becomes B CRLF C.
          If Node.IndexOf(Chr(10)) >= 0 Then
            Node = Replace(Node, Chr(10), vbCrLf)
            If Node.IndexOf(Chr(34)) < Node.LastIndexOf(Chr(34)) Then
              Node = VB.Right(Node, Len(Node) - Node.IndexOf(Chr(34)) - 1)
              Node = VB.Left(Node, Node.LastIndexOf(Chr(34)))
              Node = Replace(Node, Chr(34) & Chr(34), Chr(34))
            End If
          End If

          '0.9.2.E
          '-----------------------------------
          '■ 変更：日付の自動フォーマット　修正
          '-----------------------------------
          Select Case .Columns(StartColIndex + c).Name
            Case CStr(ShokurekiColCode.ColWorkStart)
              ' Work start, work end and shobatsu date columns go through ChangeJpDateShort; every
              ' other column gets the text as it is.
              .Item(StartColIndex + c, StartRowIndex + r).Value = ChangeJpDateShort(Node)

            Case CStr(ShokurekiColCode.ColWorkEnd)
              .Item(StartColIndex + c, StartRowIndex + r).Value = ChangeJpDateShort(Node)

            Case CStr(ShobatsuColCode.ColShobatsuDate)
              .Item(StartColIndex + c, StartRowIndex + r).Value = ChangeJpDateShort(Node)

            Case Else
              .Item(StartColIndex + c, StartRowIndex + r).Value = Node

          End Select

          '選択域を拡張
          .Item(StartColIndex + c, StartRowIndex + r).Selected = True

        Next
      Next

    End With
    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub

' Cells already written before an error keep their new values.
ErrorHandler:
    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub
  End Sub

  Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click
    If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
      Dim obj As System.Windows.Forms.TextBox
      obj = Me.ActiveControl
      obj.SelectedText = ""

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then
      Dim obj As System.Windows.Forms.ComboBox
      obj = Me.ActiveControl
      obj.SelectedText = ""

    ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
      Dim obj As System.Windows.Forms.DataGridView
      obj = Me.ActiveControl

      Call dgvDelete(obj)
    End If
  End Sub

  Private Sub dgvDelete(ByRef dgv As System.Windows.Forms.DataGridView)
    On Error GoTo ErrorHandler

    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    Dim cel As System.Windows.Forms.DataGridViewCell
    ' Every selected cell is set to an empty string, whether or not it lies in a block.
    For Each cel In dgv.SelectedCells
      cel.Value = String.Empty
    Next

    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub
    '------------------------------------
    'エラー処理
    '------------------------------------
ErrorHandler:
    Cursor.Current = System.Windows.Forms.Cursors.Default
    Exit Sub
  End Sub

  Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click
    On Error GoTo ErrorHandler

    ' Rows can only be inserted in a grid, and the grid needs a current cell to mark where.
    If TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView = False Then
      MessageBox.Show("行を挿入する表が選択されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    Else
      Dim dgv As System.Windows.Forms.DataGridView
      dgv = Me.ActiveControl
      If dgv.CurrentCell Is Nothing Then
        MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      Else
        Dim CurrentPageRowIndex As Integer
        Dim l As Integer
        Dim c As Integer
        Dim r As Integer

        Dim EndRowIndex As Integer
        Dim RowCount As Integer
        ' CountSelectedRows returns the row count and fills in the first and last selected row
        ' indexes. The message numbers rows from 1: indexes 2 to 4 are shown as rows 3 to 5, and
        ' with RowCount 3 and ShokurekiPageRow 10 the warning names rows 8 to 10.
        RowCount = CountSelectedRows(dgv, CurrentPageRowIndex, EndRowIndex)

        Dim Msg As String

        If CurrentPageRowIndex = EndRowIndex Then
          Msg = CStr(CurrentPageRowIndex + 1) & "行目に行を挿入します。よろしいですか？　"
        Else
          Msg = CStr(CurrentPageRowIndex + 1) & "行目から" & CStr(EndRowIndex + 1) & "行目に行を挿入します。よろしいですか？　"
        End If
        Msg = Msg & vbCrLf & vbCrLf

        If RowCount = 1 Then
          If dgv.Name = "dgvShokurekiData" Then
            '職歴
            Msg = Msg & "※" & CStr(ShokurekiPageRow) & "行目に入力されたデータは次のページに移ります。"
          ElseIf dgv.Name = "dgvShobatsuData" Then
            '賞罰
            Msg = Msg & "※" & CStr(ShobatsuPageRow) & "行目に入力されたデータは次のページに移ります。"
          Else
            ' Any grid other than the two named ones ends the command without a message.
            Exit Sub
          End If
        Else
          If dgv.Name = "dgvShokurekiData" Then
            '職歴
            Msg = Msg & "※" & CStr(ShokurekiPageRow - RowCount + 1) & "行目から" & CStr(ShokurekiPageRow) & "行目までに入力されたデータは次のページに移ります。"
          ElseIf dgv.Name = "dgvShobatsuData" Then
            '賞罰
            Msg = Msg & "※" & CStr(ShobatsuPageRow - RowCount + 1) & "行目から" & CStr(ShobatsuPageRow) & "行目までに入力されたデータは次のページに移ります。"
          Else
            Exit Sub
          End If
        End If

        Dim reply As System.Windows.Forms.DialogResult = MessageBox.Show(Msg, "行の挿入", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If reply <> System.Windows.Forms.DialogResult.OK Then
          Exit Sub
        End If

        ' InsertRow is called EndRowIndex minus CurrentPageRowIndex plus 1 times, always at the
        ' first index, so each insert pushes the ones before it down. Indexes 2 to 4 give three
        ' inserts at index 2.
        For r = CurrentPageRowIndex To EndRowIndex
          Call InsertRow(dgv, CurrentPageRowIndex)
        Next

        With dgv
          ' Here c holds the row index and l the column index. The current cell is cleared and
          ' then set back to the same cell after the inserts.
          c = .CurrentCell.RowIndex
          l = .CurrentCell.ColumnIndex
          .CurrentCell = Nothing
          .CurrentCell = .Item(l, c)
        End With

        ' bEdit is set only after every insert has run without error.
        bEdit = True
      End If
    End If
    Exit Sub
    '------------------------------------
    'エラー処理
    '------------------------------------
ErrorHandler:
    Exit Sub
  End Sub

End Class
