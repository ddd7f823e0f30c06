''' <summary>
''' Shared helpers for WinForms DataGridView grids: they measure the row and column span of the
''' selection, find a column index by name, and park the current cell so the grid's own one-cell
''' move lands on a visible, editable cell. They also handle focus and key input, and provide event
''' handlers that make checkbox cells with TrueValue/FalseValue and DataTable-backed combobox cells
''' store, show and commit values consistently under Mono. Those handlers are meant to be wired
''' together: painting and CellBeginEdit read the stored form, while CellValueChanged and DataError
''' turn the committed display form back into the stored value. The selection, movement and focus
''' helpers swallow exceptions and leave the grid as it was.
''' </summary>
Module mdlCommonDgvFunction

#Region " 選択された行数・列数の取得 "

    ''' <summary>
    ''' 選択された行数の取得
    ''' </summary>
    ''' <param name="dgv">対象データグリッドビュー</param>
    ''' <returns>選択された行数・列数</returns>
    ''' <remarks></remarks>
    Public Function CountSelectedRows(ByVal dgv As DataGridView, _
                                      ByRef StartRow As Integer, _
                                      ByRef EndRow As Integer) As Integer
        ' An exception falls through to End Function, so the result is Integer's default 0, and
        ' StartRow/EndRow keep whatever they held at that moment.
        Try
            ' The sentinels give 0 when nothing is selected. StartRow starts above any row index.
            StartRow = Integer.MaxValue
            EndRow = -1

            ' Only the lowest and highest row index are kept: cells at (col 0, row 4) and (col 2,
            ' row 1) give StartRow 1, EndRow 4 and a result of 4.
            For Each oCell As DataGridViewCell In dgv.SelectedCells
                If StartRow > oCell.RowIndex Then
                    StartRow = oCell.RowIndex
                End If
                If EndRow < oCell.RowIndex Then
                    EndRow = oCell.RowIndex
                End If
            Next

            ' With an empty selection the caller also gets the sentinels back through the ByRef
            ' arguments: StartRow = Integer.MaxValue and EndRow = -1.
            If EndRow < StartRow Then
                Return 0
            Else

                ' This is the span, not the count: cells in rows 2 and 5 give 5 - 2 + 1 = 4 even
                ' if rows 3 and 4 are not selected.
                Return EndRow - StartRow + 1
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' 選択された列数の取得
    ''' </summary>
    ''' <param name="dgv">対象データグリッドビュー</param>
    ''' <returns>選択された行数・列数</returns>
    ''' <remarks></remarks>
    Public Function CountSelectedColumns(ByVal dgv As DataGridView, _
                                         ByRef StartCol As Integer, _
                                         ByRef EndCol As Integer) As Integer
        Try
            ' With an empty selection the caller receives StartCol 9999 and EndCol -1 along with
            ' the 0 result.
            StartCol = 9999
            ' Same sentinels as CountSelectedRows; an exception also returns 0.
            EndCol = -1
            For Each oCell As DataGridViewCell In dgv.SelectedCells
                If StartCol > oCell.ColumnIndex Then
                    StartCol = oCell.ColumnIndex
                End If
                If EndCol < oCell.ColumnIndex Then
                    EndCol = oCell.ColumnIndex
                End If
            Next
            If EndCol - StartCol < 0 Then
                Return 0
            Else
                ' Span again: cells in columns 1 and 3 give 3.
                Return EndCol - StartCol + 1
            End If
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region " カラム数の取得 "

    ''' <summary>
    ''' カラム数の取得
    ''' </summary>
    ''' <param name="ColumnsName">対象データグリッドビュー名</param>
    ''' <param name="dgv">対象データグリッドビュー</param>
    ''' <returns>カラム数</returns>
    ''' <remarks></remarks>
    Public Function GetColNum(ByVal ColumnsName As String, ByVal dgv As DataGridView) As Integer
        ' Returns -1 when no column matches or on error.
        Try
            With dgv
                Dim index As Integer
                ' The name comparison is exact and the scan runs from column 0, so if several
                ' columns share a name, the lowest index is returned.
                For index = 0 To .ColumnCount - 1
                    If dgv.Columns(index).Name = ColumnsName Then
                        Return index
                    End If
                Next
            End With
        Catch ex As Exception
            ' Resets the cursor in case the caller set a wait cursor.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        Return -1
    End Function

#End Region

#Region " セルの移動 "
    ' The callers move the grid one cell themselves after these (the grid's own key handling after
    ' KeyDown, or a re-sent arrow key after SelectionChanged), so these put the current cell one step
    ' before the next visible, editable cell in that direction. bEditing: the grid has already moved
    ' one cell, so the search starts from the cell it came from.

    'dgv の右の、表示されていて編集できるセルへ移る（行末なら次の行の先頭へ）
    Public Sub MoveCellRight(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)
        ' +1 walks forward in reading order, left to right and then down; MoveCellLeft passes -1
        ' to walk backward.
        MoveCellStep(dgv, 1, bEditing)
    End Sub

    'dgv の左の、表示されていて編集できるセルへ移る（行頭なら前の行の末尾へ）
    Public Sub MoveCellLeft(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)
        MoveCellStep(dgv, -1, bEditing)
    End Sub

    'dgv の上の、編集できるセルへ移る
    Public Sub MoveCellAbove(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)
        MoveCellRow(dgv, -1, bEditing)
    End Sub

    'dgv の下の、編集できるセルへ移る
    Public Sub MoveCellBelow(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)
        MoveCellRow(dgv, 1, bEditing)
    End Sub

    '現在のセルが見えるようにスクロールする
    Public Sub DispCell(ByVal dgv As DataGridView, Optional ByVal bTab As Boolean = False, Optional ByVal bShift As Boolean = False)
        Try
            If dgv.CurrentCell Is Nothing Then Exit Sub
            ' Displayed is true for a partly visible cell, so only a cell entirely out of view
            ' causes scrolling.
            If Not dgv.CurrentCell.Displayed Then
                dgv.FirstDisplayedScrollingRowIndex = dgv.CurrentCell.RowIndex
                ' A frozen column is always on screen and cannot be the first scrolling column, so
                ' only the row is scrolled for it.
                If dgv.CurrentCell.Frozen = False Then dgv.FirstDisplayedScrollingColumnIndex = dgv.CurrentCell.ColumnIndex
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A cell is a target only if its column and row are both visible and the cell is not
    ''' read-only.
    ''' </summary>
    Private Function IsCellTarget(ByVal dgv As DataGridView, ByVal iCol As Integer, ByVal iRow As Integer) As Boolean
        Return dgv.Columns(iCol).Visible AndAlso dgv.Rows(iRow).Visible AndAlso Not dgv(iCol, iRow).ReadOnly
    End Function

    ''' <summary>
    ''' Walks cell by cell in steps of iStep, wrapping at row ends, and makes the cell just before
    ''' the first target current. Example with 4 columns: current (1,0), step +1, column 2
    ''' read-only, column 3 editable; the walk checks (2,0), then (3,0), which is a target, so (2,0)
    ''' becomes current and the grid's own move reaches (3,0).
    ''' </summary>
    Private Sub MoveCellStep(ByVal dgv As DataGridView, ByVal iStep As Integer, ByVal bEditing As Boolean)
        Try
            If dgv.CurrentCell Is Nothing Then Exit Sub
            Dim iCol As Integer = dgv.CurrentCell.ColumnIndex
            Dim iRow As Integer = dgv.CurrentCell.RowIndex
            ' The step back stays inside the column range and never wraps across rows.
            If bEditing AndAlso iCol - iStep >= 0 AndAlso iCol - iStep < dgv.ColumnCount Then iCol -= iStep
            Dim iPrevCol, iPrevRow As Integer
            Do
                iPrevCol = iCol
                iPrevRow = iRow
                iCol += iStep
                If iCol >= dgv.ColumnCount Then
                    iCol = 0
                    iRow += 1
                ElseIf iCol < 0 Then
                    iCol = dgv.ColumnCount - 1
                    iRow -= 1
                End If
                ' Walking past the first or last row ends the search with the current cell
                ' unchanged.
                If iRow < 0 OrElse iRow >= dgv.RowCount Then Exit Sub
            Loop Until IsCellTarget(dgv, iCol, iRow)
            ' The assignment is skipped when the parked cell is already current, so the grid's
            ' move alone is enough.
            If dgv.CurrentCell.ColumnIndex <> iPrevCol OrElse dgv.CurrentCell.RowIndex <> iPrevRow Then dgv.CurrentCell = dgv(iPrevCol, iPrevRow)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same parking idea as MoveCellStep, but the column is kept. Example: current row 2, step +1,
    ''' row 3 hidden, row 4 editable; row 3 fails the test, iRow becomes 3, row 4 passes, so row 3
    ''' becomes current.
    ''' </summary>
    Private Sub MoveCellRow(ByVal dgv As DataGridView, ByVal iStep As Integer, ByVal bEditing As Boolean)
        Try
            If dgv.CurrentCell Is Nothing Then Exit Sub
            Dim iCol As Integer = dgv.CurrentCell.ColumnIndex
            Dim iRow As Integer = dgv.CurrentCell.RowIndex
            If bEditing AndAlso iRow - iStep >= 0 AndAlso iRow - iStep < dgv.RowCount Then iRow -= iStep
            Do While iRow + iStep >= 0 AndAlso iRow + iStep < dgv.RowCount
                If IsCellTarget(dgv, iCol, iRow + iStep) Then
                    ' Only the row is compared, because the column never changes here.
                    If dgv.CurrentCell.RowIndex <> iRow Then dgv.CurrentCell = dgv(iCol, iRow)
                    Exit Sub
                End If
                iRow += iStep
            Loop
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " グリッドの共通イベント処理 "
    '押したのと同じコンボボックスのセルで左ボタンを離したらドロップダウンを開く（開いたら bUsedF4 = True）
    '（F4 を送る SendKeys は Mono では何もしないので、編集を始めて一覧を開く）
    Public Sub DropDownClickedCombo(ByVal dgv As DataGridView, ByVal e As DataGridViewCellMouseEventArgs, _
                                    ByVal iClickedRow As Integer, ByVal iClickedColumn As Integer, ByRef bUsedF4 As Boolean)
        Try
            ' Header cells (index -1) and buttons other than the left one are ignored.
            If e.Button = MouseButtons.Left AndAlso e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
                If bUsedF4 = False AndAlso e.RowIndex = iClickedRow AndAlso e.ColumnIndex = iClickedColumn _
                        AndAlso TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                    ' BeginEdit can be cancelled by a CellBeginEdit handler, so the list is opened
                    ' only if a ComboBox editing control actually appeared.
                    dgv.BeginEdit(False)
                    If TypeOf dgv.EditingControl Is ComboBox Then CType(dgv.EditingControl, ComboBox).DroppedDown = True
                    ' Set even when the list could not be opened, so later releases do nothing
                    ' until the caller resets the flag.
                    bUsedF4 = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    'フォーカスが離れるとき、編集を確定して現在のセルを外す（選んだセルは選んだまま：Mono は CurrentCell = Nothing で選択も消す）
    Public Sub EndEditAndLeave(ByVal dgv As DataGridView)
        Try
            If dgv.CurrentCell IsNot Nothing Then
                dgv.EndEdit()
                ' The selected cells are copied into an array first, because clearing CurrentCell
                ' changes SelectedCells. With no selection, the array is simply empty.
                Dim selCells(dgv.SelectedCells.Count - 1) As DataGridViewCell
                dgv.SelectedCells.CopyTo(selCells, 0)
                dgv.CurrentCell = Nothing
                For Each c As DataGridViewCell In selCells : c.Selected = True : Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    '編集中に押されたキーの番号（Tab = 5、Shift + Tab = 6、ほかは 0）
    Public Function GetTabPressKey(ByVal e As PreviewKeyDownEventArgs) As Integer
        ' Only the Tab key gives a non-zero code; the Shift modifier picks 6 over 5.
        If e.KeyCode <> Keys.Tab Then Return 0
        If e.Shift Then Return 6
        Return 5
    End Function

    '数字とBackSpaceのほかは入力させない
    Public Sub AcceptDigitsOnly(ByVal e As KeyPressEventArgs)
        ' The comparison is by character code, so only ASCII 0 to 9 and Backspace get through;
        ' every other character, full-width digits included, is discarded.
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub
#End Region

#Region " チェックボックス・コンボボックスのセル（Mono） "
    ' Mono の DataGridView は、チェックボックスのセルの文字列の値（TrueValue "1" など）を読まずに描き、押すといつも
    ' チェックを付け、True/False で確定する（CurrentCellDirtyStateChanged も起こさない）。コンボボックスのセル
    ' （DataSource の選択リスト）は値をそのまま見せ、編集を空で始め、選んだ表示名で確定する。
    ' フォームは自分のイベント処理からこれらを呼び、値はこれまでどおり TrueValue/FalseValue と選択リストの値で持つ。

    'CellPainting：チェックボックスのセルを値（編集中は編集中のチェック）から描く
    Public Sub PaintCheckCell(ByVal dgv As DataGridView, ByVal e As DataGridViewCellPaintingEventArgs)
        ' Skips header cells and cells another handler has already painted.
        If e.Handled OrElse e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim cell As DataGridViewCheckBoxCell = TryCast(dgv(e.ColumnIndex, e.RowIndex), DataGridViewCheckBoxCell)
        ' Boolean checkbox cells without a TrueValue keep the grid's default painting.
        If cell Is Nothing OrElse cell.TrueValue Is Nothing Then Exit Sub
        ' While editing, the toggled check in EditingCellFormattedValue is drawn rather than the
        ' stored value.
        Dim bOn As Boolean = IsCheckCellOn(cell, If(cell.IsInEditMode, cell.EditingCellFormattedValue, e.Value))
        ' Background, border and selection are painted normally, then the glyph is centred by
        ' hand: a 60-pixel-wide cell with a 13-pixel glyph puts it (60 - 13) \ 2 = 23 pixels in.
        e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
        Dim sz As Size = CheckBoxRenderer.GetGlyphSize(e.Graphics, VisualStyles.CheckBoxState.UncheckedNormal)
        CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(e.CellBounds.X + (e.CellBounds.Width - sz.Width) \ 2, e.CellBounds.Y + (e.CellBounds.Height - sz.Height) \ 2), _
                                      If(bOn, VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        ' Handled stops the grid from drawing its own glyph on top.
        e.Handled = True
    End Sub

    'CellBeginEdit：チェックボックスのセルの今のチェックを編集に渡す（押すと、これを切り替える）
    Public Sub BeginEditCheckCell(ByVal dgv As DataGridView, ByVal e As DataGridViewCellCancelEventArgs)
        Dim cell As DataGridViewCheckBoxCell = TryCast(dgv(e.ColumnIndex, e.RowIndex), DataGridViewCheckBoxCell)
        If cell Is Nothing OrElse cell.TrueValue Is Nothing Then Exit Sub
        ' The edit starts from a Boolean taken from the stored value: with TrueValue "1", a stored
        ' "1" gives True.
        cell.EditingCellFormattedValue = IsCheckCellOn(cell, cell.Value)
        cell.EditingCellValueChanged = True
    End Sub

    'CellValueChanged：確定した値を持つ形に戻す（チェックボックスの True/False は TrueValue/FalseValue に、
    'コンボボックスの表示名は選択リストの値に）
    Public Sub KeepCellValue(ByVal dgv As DataGridView, ByVal e As DataGridViewCellEventArgs)
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
        Dim bOn As Boolean
        Dim value As Object = Nothing
        ' The committed "True"/"False" becomes TrueValue/FalseValue. Setting Value raises
        ' CellValueChanged again, but "1" or "0" does not parse as a Boolean, so the second pass
        ' stops here.
        If TypeOf cell Is DataGridViewCheckBoxCell AndAlso Boolean.TryParse(Convert.ToString(cell.Value), bOn) Then
            With CType(cell, DataGridViewCheckBoxCell)
                If .TrueValue IsNot Nothing Then cell.Value = If(bOn, .TrueValue, .FalseValue)
            End With
        ElseIf TypeOf cell Is DataGridViewComboBoxCell AndAlso TypeOf cell.Value Is String Then
            ' The combobox branch also stops on re-entry, because FindComboValue returns False
            ' once the cell holds a list value.
            If FindComboValue(CType(cell, DataGridViewComboBoxCell), CStr(cell.Value), value) Then cell.Value = value
        End If
    End Sub

    'CellFormatting：コンボボックスのセルの値を選択リストの表示名で見せる
    Public Sub FormatComboCell(ByVal dgv As DataGridView, ByVal e As DataGridViewCellFormattingEventArgs)
        ' A Nothing value and header cells are left to the default formatting.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 OrElse e.Value Is Nothing Then Exit Sub
        Dim cell As DataGridViewComboBoxCell = TryCast(dgv(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell)
        If cell Is Nothing OrElse Not TypeOf cell.DataSource Is DataTable Then Exit Sub
        For Each r As DataRow In CType(cell.DataSource, DataTable).Rows
            ' Values are compared as strings, so 1 and "1" match; the first matching row wins.
            ' With no match, the raw value is shown.
            If CStr(r(cell.ValueMember)) = CStr(e.Value) Then
                e.Value = r(cell.DisplayMember)
                e.FormattingApplied = True
                Exit Sub
            End If
        Next
    End Sub

    'EditingControlShowing：コンボボックスのセルの今の値を選んで（空なら何も選ばずに）編集を始め、一覧を閉じたら確定する
    '（表示名を確定できなかったとき、Mono は編集を終わらせたマウスのクリックを捨てる）
    Public Sub SelectComboCellValue(ByVal dgv As DataGridView, ByVal e As DataGridViewEditingControlShowingEventArgs)
        Dim cbo As ComboBox = TryCast(e.Control, ComboBox)
        If cbo Is Nothing OrElse cbo.DataSource Is Nothing OrElse dgv.CurrentCell Is Nothing Then Exit Sub
        ' A Null or DBNull value starts the edit with nothing selected; otherwise the list item
        ' with that value is selected.
        If IsDBNull(dgv.CurrentCell.Value) OrElse dgv.CurrentCell.Value Is Nothing Then cbo.SelectedIndex = -1 Else cbo.SelectedValue = dgv.CurrentCell.Value
        ' Removing before adding keeps one handler, even when the same editing control is shown
        ' again for a later edit.
        RemoveHandler cbo.DropDownClosed, AddressOf ComboCell_DropDownClosed
        AddHandler cbo.DropDownClosed, AddressOf ComboCell_DropDownClosed
    End Sub

    Private Sub ComboCell_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        ' Closing the list commits the edit at once.
        CType(sender, DataGridViewComboBoxEditingControl).EditingControlDataGridView.EndEdit()
    End Sub

    'DataError：コンボボックスで選んだ表示名が値の型に合わず確定できないとき、選択リストの値で確定する
    Public Sub ComboCellDataError(ByVal dgv As DataGridView, ByVal e As DataGridViewDataErrorEventArgs)
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim cell As DataGridViewComboBoxCell = TryCast(dgv(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell)
        Dim value As Object = Nothing
        ' Only handled when the editing text is a display name found in the list; otherwise the
        ' error is left to the grid.
        If cell Is Nothing OrElse dgv.EditingControl Is Nothing OrElse Not FindComboValue(cell, dgv.EditingControl.Text, value) Then Exit Sub
        e.ThrowException = False
        ' The failing edit is dropped first, so the display text is not committed again. Assigning
        ' the list value then raises CellValueChanged with a storable value.
        dgv.CancelEdit()
        cell.Value = value
    End Sub

    Private Function IsCheckCellOn(ByVal cell As DataGridViewCheckBoxCell, ByVal value As Object) As Boolean
        ' Boolean values from an edit are used as they are; anything else is on only if its text
        ' equals TrueValue's text, so Integer 1 and TrueValue "1" count as on.
        If TypeOf value Is Boolean Then Return CBool(value)
        Return Convert.ToString(value) = Convert.ToString(cell.TrueValue)
    End Function

    '選択リスト（DataSource の DataTable）で表示名が sDisplay の項目の値（sDisplay が値のどれかなら探さない）
    Private Function FindComboValue(ByVal cell As DataGridViewComboBoxCell, ByVal sDisplay As String, ByRef value As Object) As Boolean
        Dim dt As DataTable = TryCast(cell.DataSource, DataTable)
        If dt Is Nothing Then Return False
        For Each r As DataRow In dt.Rows
            ' Text that is already one of the values maps to nothing. With values "1","2" and
            ' names "A","B": "B" gives "2", but "2" gives False, which also ends re-entry from
            ' KeepCellValue.
            If CStr(r(cell.ValueMember)) = sDisplay Then Return False
        Next
        For Each r As DataRow In dt.Rows
            ' The first row whose display name matches supplies the value.
            If CStr(r(cell.DisplayMember)) = sDisplay Then
                value = r(cell.ValueMember)
                Return True
            End If
        Next
        Return False
    End Function
#End Region

End Module
