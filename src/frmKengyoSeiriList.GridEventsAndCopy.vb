' Drives keyboard navigation, custom painting, edit handling and clipboard cut, copy and paste for
' three grids: dgvUriageKubunData, dgvHiyoKubunData and dgvKankoGenkaData. Tab and Shift+Tab at a
' grid's edge hand the current cell on in the order Uriage, Hiyo, Kanko and then
' btnInputShinseisha, and back the same way. The key handlers share the form flag bPressTab, and
' user cell changes set bEdit. After an edit, cut or paste, the code calls AutoSum_Hiyo,
' AutoSum_Kanko and AutoSum. CellPainting draws merged headers and shades the cells that cannot be
' edited.
Option Explicit On 

Imports System.Data.OleDb
Imports EnumTekiyoCode =  cymefen.mdlKengyoSeiriList.EnumTekiyoCode
Imports EnumTekiyoBunrui =  cymefen.mdlKengyoSeiriList.EnumTekiyoBunrui
Imports EnumTofuRiyu =  cymefen.mdlKengyoSeiriList.EnumTofuRiyu
Imports EnumActMode =  cymefen.mdlKengyoSeiriList.EnumActMode

Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler for all three grids. It moves the current cell with the MoveCell helpers, then
    ''' adjusts the cell at grid edges so Tab carries on into the next grid. Every exception is
    ''' swallowed, so a key press never raises an error.
    ''' </summary>
    Private Sub DataGridView_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles dgvUriageKubunData.PreviewKeyDown, dgvHiyoKubunData.PreviewKeyDown, dgvKankoGenkaData.PreviewKeyDown
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Plain Enter is left to DataGridView_KeyDown, which moves down with MoveCellBelow;
            ' returning here keeps the move from being done twice.
            If e.Shift = False And e.KeyCode = Keys.Enter Then Exit Sub
            ' Tab and Right both step right. Only Tab gets the edge handling below; Right just
            ' clears bPressTab.
            If e.Shift = False And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right) Then
                Call MoveCellRight(dgv, False)
                If e.KeyCode = Keys.Tab Then
                    ' Rows.Count - 2 is the second-to-last row. The last row is then entered
                    ' directly rather than by a normal step.
                    If dgv.CurrentCell.RowIndex = dgv.Rows.Count - 2 Then
                        ' Uriage at its last column jumps to the last cell of the last row, then
                        ' queues one more Tab keystroke so the grid moves on from there.
                        If dgv.Name = dgvUriageKubunData.Name And _
                           dgv.CurrentCell.ColumnIndex = dgv.Columns.Count - 1 Then
                            dgv.CurrentCell = dgv(dgv.Columns.Count - 1, dgv.Rows.Count - 1)
                            SendKeys.Send("{Tab}")
                        ElseIf dgv.Name = dgvHiyoKubunData.Name And _
                           dgv.CurrentCell.ColumnIndex = dgv.Columns.Count - 1 Then
                            dgv.CurrentCell = dgv(dgv.Columns.Count - 1, dgv.Rows.Count - 1)
                        ElseIf dgv.Name = dgvKankoGenkaData.Name And _
                           dgv.CurrentCell.ColumnIndex = dgv.Columns.Count - 2 Then
                            dgv.CurrentCell = dgv(dgv.Columns.Count - 1, dgv.Rows.Count - 1)
                        End If
                    Else
                        ' On other rows, Hiyo at its last column or Kanko at its second-to-last
                        ' column gets an extra queued Tab. This skips past the cell the move
                        ' landed on.
                        If ((dgv.Name = dgvHiyoKubunData.Name And dgv.CurrentCell.RowIndex < dgv.Rows.Count - 1 And dgv.CurrentCell.ColumnIndex = dgv.Columns.Count - 1) Or _
                            (dgv.Name = dgvKankoGenkaData.Name And dgv.CurrentCell.RowIndex < dgv.Rows.Count - 1 And dgv.CurrentCell.ColumnIndex = dgv.Columns.Count - 2)) Then SendKeys.Send("{Tab}")
                    End If
                    ' The third argument is False on the forward path and True on the Shift+Tab
                    ' path below. bPressTab then records that this move came from Tab.
                    Call DispCell(dgv, True, False)
                    bPressTab = True
                Else
                    bPressTab = False
                End If
            ElseIf (e.Shift = True And e.KeyCode = Keys.Tab) Or (e.Shift = False And e.KeyCode = Keys.Left) Then
                Call MoveCellLeft(dgv, False)
                If e.KeyCode = Keys.Tab Then
                    ' Row 0 is where backward Tab leaves a grid. For Uriage at column 0 the method
                    ' returns without calling DispCell or setting bPressTab, because there is no
                    ' earlier grid.
                    If dgv.CurrentCell.RowIndex = 0 Then
                        If dgv.Name = dgvUriageKubunData.Name And _
                           dgv.CurrentCell.ColumnIndex = 0 Then
                            Exit Sub
                        ElseIf dgv.Name = dgvHiyoKubunData.Name And _
                           dgv.CurrentCell.ColumnIndex <= 1 Then
                            SendKeys.Send("{Tab}")
                            dgvUriageKubunData.CurrentCell = dgvUriageKubunData(dgvUriageKubunData.Columns.Count - 1, dgvUriageKubunData.Rows.Count - 1)
                            Exit Sub
                        ElseIf dgv.Name = dgvKankoGenkaData.Name And _
                           dgv.CurrentCell.ColumnIndex = 0 Then
                            ' Kanko at column 0 goes back to Hiyo's last column on its
                            ' second-to-last row.
                            dgvHiyoKubunData.CurrentCell = dgvHiyoKubunData(dgvHiyoKubunData.Columns.Count - 1, dgvHiyoKubunData.Rows.Count - 2)
                            Exit Sub
                        End If
                    Else
                        ' On inner rows, an extra Tab is queued for Hiyo column 1, for Hiyo column
                        ' 2 on rows 6 and 8, and for Kanko column 0. Rows 6 and 8 are the upper
                        ' halves of the row pairs merged in CellPainting.
                        If (dgv.Name = dgvHiyoKubunData.Name And (dgv.CurrentCell.ColumnIndex = 1 Or (dgv.CurrentCell.ColumnIndex = 2 And (dgv.CurrentCell.RowIndex = 6 Or dgv.CurrentCell.RowIndex = 8))) Or _
                            dgv.Name = dgvKankoGenkaData.Name And dgv.CurrentCell.ColumnIndex = 0) Then SendKeys.Send("{Tab}")
                    End If
                    Call DispCell(dgv, True, True)
                    bPressTab = True
                Else
                    bPressTab = False
                End If
            ElseIf e.Shift = False And e.KeyCode = Keys.Up Then
                ' Up and Down delegate to the MoveCell helpers and clear bPressTab, so only Tab
                ' moves are flagged.
                Call MoveCellAbove(dgv, False)
                bPressTab = False
            ElseIf e.Shift = False And e.KeyCode = Keys.Down Then
                Call MoveCellBelow(dgv, False)
                bPressTab = False
            ElseIf e.KeyCode = Keys.Delete Then
                Call dgvDelete(dgv)
            ElseIf e.KeyCode = Keys.Back Then
                ' Backspace clears the selection like Delete, then starts editing. BeginEdit(True)
                ' selects all of the cell's text.
                Call dgvDelete(dgv)
                dgv.BeginEdit(True)
                Exit Sub
            End If
        Catch ex As Exception
        End Try

    End Sub

    '申請者情報入力ボタンのPreviewKeyDownイベント
    Private Sub btnInputShinseisha_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles btnInputShinseisha.PreviewKeyDown

        Try
            ' Shift+Tab from the button goes back to Kanko's second-to-last column on its
            ' second-to-last row. This is the cell the forward Tab path leaves Kanko from.
            If e.Shift = True And e.KeyCode = Keys.Tab Then
                Me.dgvKankoGenkaData.CurrentCell = Me.dgvKankoGenkaData(dgvKankoGenkaData.Columns.Count - 2, dgvKankoGenkaData.Rows.Count - 2)
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub DataGridView_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvUriageKubunData.CellClick, dgvHiyoKubunData.CellClick, dgvKankoGenkaData.CellClick
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' A click on a column header, a row header or the top-left corner has a negative index,
        ' and it commits any pending edit.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
            dgv.EndEdit()
        End If
    End Sub

    Private Sub DataGridView_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvUriageKubunData.Leave, dgvHiyoKubunData.Leave, dgvKankoGenkaData.Leave
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' On leaving a grid, the edit is committed and the current cell is cleared, so no
            ' highlighted cell stays behind in an inactive grid.
            If dgv.CurrentCell IsNot Nothing Then
                dgv.EndEdit()
                dgv.CurrentCell = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvUriageKubunData.CellValueChanged, dgvHiyoKubunData.CellValueChanged, dgvKankoGenkaData.CellValueChanged
        ' bEdit is set only when neither bLoad nor bShow is set. Values written while loading or
        ' showing data therefore do not count as user edits.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Several independent blocks can each paint the same cell. Each one calls e.Paint first and
    ''' then draws over it, so a later block overrides an earlier one. headBrush is disposed in
    ''' Finally.
    ''' </summary>
    Private Sub DataGridView_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvUriageKubunData.CellPainting, dgvHiyoKubunData.CellPainting, dgvKankoGenkaData.CellPainting
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim headBrush As New SolidBrush(dgv.ColumnHeadersDefaultCellStyle.BackColor)
        Try
            ' For column headers, the default header is painted first. An inset rectangle (1 px in
            ' from the sides, 2 px from the top and bottom) is then filled with the header colour,
            ' and the value is redrawn centred.
            If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
                '列ヘッダーの場合 
                Dim clipRect As New Rectangle
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                clipRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2, _
                                         e.CellBounds.Width - 2, e.CellBounds.Height - 4)
                Dim txt As String
                If e.Value IsNot Nothing Then
                    txt = CStr(e.Value)
                Else
                    txt = ""
                End If
                e.Graphics.FillRectangle(headBrush, clipRect)
                If Len(txt) > 0 Then
                    TextRenderer.DrawText(e.Graphics, _
                        txt, _
                        e.CellStyle.Font, _
                        clipRect, _
                        e.CellStyle.ForeColor, _
                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                e.Handled = True
            End If
            ' For row headers, the text is not a cell value. It comes from the Get...RowName
            ' function applied to the row code array at the row index, so each array must have an
            ' entry for every row.
            If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
                Dim sRowName As String = ""
                '行ヘッダーの場合 
                Select Case dgv.Name
                    Case dgvUriageKubunData.Name
                        sRowName = GetUriageKubunRowName(UriageRowCode(e.RowIndex))
                    Case dgvHiyoKubunData.Name
                        sRowName = GetHiyokubunRowName(HiyoRowCode(e.RowIndex))
                    Case dgvKankoGenkaData.Name
                        sRowName = GetKankoGenkaRowName(KankoRowCode(e.RowIndex))
                End Select
                ' Hiyo rows 6 and 8 draw a label box twice the row height, reaching down over rows
                ' 7 and 9. For example, with 22 px rows and row 6 at y=100, the box runs from
                ' y=102 with height 40.
                If dgv.Name = dgvHiyoKubunData.Name And (e.RowIndex = 6 Or e.RowIndex = 8) Then
                    Dim clipRect As New Rectangle ' セル結合用
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    clipRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2, _
                                             e.CellBounds.Width - 2, e.CellBounds.Height * 2 - 4)
                    e.Graphics.FillRectangle(headBrush, clipRect)
                    If Len(sRowName) > 0 Then
                        TextRenderer.DrawText(e.Graphics, _
                            sRowName, _
                            e.CellStyle.Font, _
                            clipRect, _
                            e.CellStyle.ForeColor, _
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                    e.Handled = True
                ElseIf dgv.Name = dgvHiyoKubunData.Name And (e.RowIndex = 7 Or e.RowIndex = 9) Then
                    Dim clipRect As New Rectangle ' セル結合用
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    clipRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2 - e.CellBounds.Height, _
                                             e.CellBounds.Width - 2, e.CellBounds.Height * 2 - 4)
                    e.Graphics.FillRectangle(headBrush, clipRect)
                    If Len(sRowName) > 0 Then
                        TextRenderer.DrawText(e.Graphics, _
                            sRowName, _
                            e.CellStyle.Font, _
                            clipRect, _
                            e.CellStyle.ForeColor, _
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                    e.Handled = True
                Else
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All) '背景とセル枠描画
                    Dim r As Rectangle = e.CellBounds
                    r.Inflate(-2, -2)
                    TextRenderer.DrawText(e.Graphics, sRowName, e.CellStyle.Font, _
                                          r, e.CellStyle.ForeColor, _
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

                    ' While painting row 0's header, the top-left corner area of the grid is also
                    ' filled with the header colour. This blanks the corner cell.
                    If e.RowIndex = 0 Then
                        Dim clipRect As New Rectangle(2, 2, dgv.RowHeadersWidth - 2, dgv.ColumnHeadersHeight - 2)
                        e.Graphics.FillRectangle(headBrush, clipRect)
                    End If
                End If
                e.Handled = True
            End If
            ' Hiyo columns 1 and 2 share a two-level header. The top half carries a caption
            ' spanning both columns, and each bottom half carries its own caption.
            If dgv.Name = dgvHiyoKubunData.Name And (e.RowIndex < 0 And (e.ColumnIndex >= 1 And e.ColumnIndex < 3)) Then
                If e.ColumnIndex = 1 Then
                    Dim clipRect1 As New Rectangle ' セル結合用
                    Dim g As Graphics = e.Graphics
                    Dim txt As String = "完成工事原価"
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    ' The top rectangle is two cells wide and half the height. For example, a 40
                    ' px header gives a top box of height 18 and a dividing line at y=19. The y
                    ' values come from Height alone, which assumes the header row starts at y=0.
                    clipRect1 = New Rectangle(e.CellBounds.X, e.CellBounds.Y + 1, _
                                             e.CellBounds.Width * 2 - 1, CInt(e.CellBounds.Height / 2 - 2))
                    e.Graphics.FillRectangle(headBrush, clipRect1)
                    g.DrawLine(Pens.Black, e.CellBounds.X, CInt(e.CellBounds.Height / 2 - 2) + 1, e.CellBounds.X + e.CellBounds.Width * 2 - 1, CInt(e.CellBounds.Height / 2 - 2) + 1)
                    If Len(txt) > 0 Then
                        TextRenderer.DrawText(e.Graphics, _
                            txt, _
                            e.CellStyle.Font, _
                            clipRect1, _
                            e.CellStyle.ForeColor, _
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If

                    ' The bottom half of column 1 begins just below the dividing line. For a 40 px
                    ' header it starts at y=20 with height 18 and is one cell wide.
                    txt = "科目"
                    clipRect1 = New Rectangle(e.CellBounds.X, CInt(e.CellBounds.Height / 2 - 2) + 2, _
                                             e.CellBounds.Width - 1, CInt(e.CellBounds.Height / 2 - 2))
                    e.Graphics.FillRectangle(headBrush, clipRect1)
                    If Len(txt) > 0 Then
                        TextRenderer.DrawText(e.Graphics, txt, e.CellStyle.Font, _
                                              clipRect1, e.CellStyle.ForeColor, _
                                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                    e.Handled = True
                ElseIf e.ColumnIndex = 2 Then
                    Dim clipRect2 As New Rectangle ' セル結合用
                    Dim g As Graphics = e.Graphics
                    Dim txt As String = "完成工事原価"
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    ' Column 2 starts its top box one cell width to the left, so it covers the
                    ' same span as column 1. Whichever cell is painted last leaves the spanning
                    ' caption intact.
                    clipRect2 = New Rectangle(e.CellBounds.X - e.CellBounds.Width, e.CellBounds.Y + 1, _
                                             e.CellBounds.Width * 2 - 1, CInt(e.CellBounds.Height / 2 - 2))
                    e.Graphics.FillRectangle(headBrush, clipRect2)
                    g.DrawLine(Pens.Black, e.CellBounds.X - e.CellBounds.Width, CInt(e.CellBounds.Height / 2 - 2) + 1, e.CellBounds.X + e.CellBounds.Width - 1, CInt(e.CellBounds.Height / 2 - 2) + 1)
                    If Len(txt) > 0 Then
                        TextRenderer.DrawText(e.Graphics, _
                            txt, _
                            e.CellStyle.Font, _
                            clipRect2, _
                            e.CellStyle.ForeColor, _
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If

                    txt = "金額"
                    clipRect2 = New Rectangle(e.CellBounds.X, CInt(e.CellBounds.Height / 2 - 2) + 2, _
                                             e.CellBounds.Width - 1, CInt(e.CellBounds.Height / 2 - 2))
                    e.Graphics.FillRectangle(headBrush, clipRect2)
                    If Len(txt) > 0 Then
                        TextRenderer.DrawText(e.Graphics, txt, e.CellStyle.Font, _
                                              clipRect2, e.CellStyle.ForeColor, _
                                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                    e.Handled = True
                End If
                e.Handled = True
            End If
            ' Hiyo column 1 on rows 4 to 9 and row 26 is drawn in the header colour with a centred
            ' value, so these cells look like labels rather than inputs.
            If dgv.Name = dgvHiyoKubunData.Name And (e.ColumnIndex = 1 And (e.RowIndex >= 4 And e.RowIndex < 10 Or e.RowIndex = 26)) Then
                Dim clipRect As New Rectangle ' セル結合用
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                clipRect = New Rectangle(e.CellBounds.X, e.CellBounds.Y, _
                                         e.CellBounds.Width - 1, e.CellBounds.Height - 1)
                Dim txt As String
                If e.Value IsNot Nothing Then
                    txt = CStr(e.Value)
                Else
                    txt = ""
                End If
                e.Graphics.FillRectangle(headBrush, clipRect)
                If Len(txt) > 0 Then
                    TextRenderer.DrawText(e.Graphics, _
                        txt, _
                        e.CellStyle.Font, _
                        clipRect, _
                        e.CellStyle.ForeColor, _
                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

                End If
                e.Handled = True
            End If
            ' The shading below applies only when the cell is not drawn as selected. Either the
            ' paint parts exclude the selection background, or the cell is not in the Selected
            ' state.
            If (e.PaintParts And DataGridViewPaintParts.SelectionBackground) <> DataGridViewPaintParts.SelectionBackground Or _
               (e.State And DataGridViewElementStates.Selected) <> DataGridViewElementStates.Selected Then
                '選択されてない場合      
                If (dgv.Name = dgvUriageKubunData.Name And (e.ColumnIndex >= 0 And e.RowIndex >= 2)) Or _
                   (dgv.Name = dgvHiyoKubunData.Name And ((e.ColumnIndex = 0 And e.RowIndex >= 0) Or (e.ColumnIndex >= 0 And e.ColumnIndex <> 1 And e.RowIndex >= 26))) Or _
                   (dgv.Name = dgvKankoGenkaData.Name And ((e.ColumnIndex >= 0 And e.RowIndex >= 5) Or (e.ColumnIndex >= 3 And e.RowIndex >= 0))) Then
                    '編集不可の場合
                    Dim csBrush As New SolidBrush(lblTitle.BackColor)
                    Dim clipRect As New Rectangle ' セル結合用
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    clipRect = New Rectangle(e.CellBounds.X, e.CellBounds.Y, _
                                             e.CellBounds.Width - 1, e.CellBounds.Height - 1)
                    Dim txt As String
                    If e.Value IsNot Nothing Then
                        txt = CStr(e.Value)
                    Else
                        txt = ""
                    End If
                    e.Graphics.FillRectangle(csBrush, clipRect)
                    csBrush.Dispose()
                    If Len(txt) > 0 Then
                        TextRenderer.DrawText(e.Graphics, _
                            txt, _
                            e.CellStyle.Font, _
                            clipRect, _
                            e.CellStyle.ForeColor, _
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                    End If
                    e.Handled = True
                End If

                ' Hiyo column 0 on rows 6 to 9 is merged in pairs. The upper row (6 or 8) is
                ' filled to its full height with no text, so no bottom border shows.
                If (dgv.Name = dgvHiyoKubunData.Name And (e.ColumnIndex = 0 And (e.RowIndex >= 6 And e.RowIndex < 10))) Then
                    Dim csBrush As New SolidBrush(lblTitle.BackColor)
                    Try
                        If (e.RowIndex = 6 Or e.RowIndex = 8) Then
                            Dim clipRect As New Rectangle ' セル結合用
                            Try
                                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                                clipRect = New Rectangle(e.CellBounds.X, e.CellBounds.Y, _
                                                         e.CellBounds.Width - 1, e.CellBounds.Height)
                                e.Graphics.FillRectangle(csBrush, clipRect)
                                e.Handled = True
                                Exit Try
                            Catch outEx As Exception
                            Finally
                                csBrush.Dispose()
                            End Try
                        End If
                        ' The lower row (7 or 9) is filled from 2 px above its top, covering the
                        ' border between the pair. Only this lower row's value is drawn,
                        ' right-aligned.
                        If (e.RowIndex = 7 Or e.RowIndex = 9) Then
                            Dim clipRect As New Rectangle ' セル結合用
                            Try
                                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                                clipRect = New Rectangle(e.CellBounds.X, e.CellBounds.Y - 2, _
                                                         e.CellBounds.Width - 1, e.CellBounds.Height + 1)
                                Dim txt As String
                                If e.Value IsNot Nothing Then
                                    txt = CStr(e.Value)
                                Else
                                    txt = ""
                                End If
                                e.Graphics.FillRectangle(csBrush, clipRect)
                                If Len(txt) > 0 Then
                                    TextRenderer.DrawText(e.Graphics, _
                                                          txt, _
                                                          e.CellStyle.Font, _
                                                          clipRect, _
                                                          e.CellStyle.ForeColor, _
                                                          TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                                End If
                                e.Handled = True
                            Catch outEx As Exception
                            Finally
                                csBrush.Dispose()
                            End Try
                        End If
                        e.Handled = True
                    Catch outEx As Exception
                    Finally
                        csBrush.Dispose()
                    End Try
                End If
            End If
        Catch ex As Exception
        Finally
            headBrush.Dispose()
        End Try
    End Sub

    '入力後：金額を整形して合計を計算し直す（dgvDelete と同じ集計）
    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvUriageKubunData.CellEndEdit, dgvHiyoKubunData.CellEndEdit, dgvKankoGenkaData.CellEndEdit
        ' Amount cells are normalised to a whole number with thousands separators. For example,
        ' 1234567 becomes 1,234,567, and 12.6 becomes 13 through CLng. Non-numeric text is
        ' cleared. A value too large for Long throws, and the sums below are then skipped.
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            With dgv(e.ColumnIndex, e.RowIndex)
                '完成工事原価科目（文字）以外は金額
                If Not (dgv.Name = dgvHiyoKubunData.Name And dgv.Columns(e.ColumnIndex).Name = CStr(HiyoKubunColCode.colKankoKamoku)) Then
                    If IsNumeric(.Value) Then
                        .Value = Format(CLng(.Value), "#,0")
                    Else
                        .Value = ""
                    End If
                End If
            End With

            ' Hiyo column 0 is excluded from the row sum, and so is Kanko's last column. The
            ' column total is recalculated only when chkAutoSum is checked and the edited row is
            ' not the last row.
            If dgv.Name = dgvHiyoKubunData.Name And e.ColumnIndex <> 0 Then
                AutoSum_Hiyo(e.RowIndex)
            End If
            If dgv.Name = dgvKankoGenkaData.Name And e.ColumnIndex <> dgvKankoGenkaData.Columns.Count - 1 Then
                AutoSum_Kanko(e.RowIndex)
            End If
            If chkAutoSum.Checked = True And e.RowIndex <> dgv.Rows.Count - 1 Then
                AutoSum(dgv, False, e.ColumnIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvUriageKubunData.CellEnter, dgvHiyoKubunData.CellEnter, dgvKankoGenkaData.CellEnter
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' The text column colKankoKamoku in Hiyo gets Hiragana input. Every other cell is
            ' numeric, so the IME is turned off.
            If dgv.Name = dgvHiyoKubunData.Name And dgv.Columns(e.ColumnIndex).Name = CStr(HiyoKubunColCode.colKankoKamoku) Then
                dgv.ImeMode = ImeMode.Hiragana
            Else
                dgv.ImeMode = ImeMode.Disable
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvUriageKubunData.EditingControlShowing, dgvHiyoKubunData.EditingControlShowing, dgvKankoGenkaData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim dgvTextBox As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
                ' The grid reuses one editing control, so the handler is removed before it is
                ' added again. Without this, each edit would attach another copy and run the
                ' filter several times.
                RemoveHandler dgvTextBox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler dgvTextBox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            End If
        Catch ex As Exception
        End Try
    End Sub

    '金額欄は数字・マイナス・カンマ・BackSpace のみ
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Dim dgv As DataGridView = CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView
            ' Only typed keys are filtered. Text written by paste does not pass through here, and
            ' it is normalised only when a cell edit ends.
            If dgv.Name = dgvHiyoKubunData.Name And dgv.CurrentCell.OwningColumn.Name = CStr(HiyoKubunColCode.colKankoKamoku) Then Exit Sub
            ' Characters such as '.' or letters are swallowed by setting Handled, so amounts can
            ' be typed only as whole numbers.
            If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "-"c Or e.KeyChar = ","c Or e.KeyChar = ControlChars.Back) Then
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Enter：下の入力できるセルへ（最後の一つはグリッド自身が動かす）
    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvUriageKubunData.KeyDown, dgvHiyoKubunData.KeyDown, dgvKankoGenkaData.KeyDown
        ' Plain Enter moves down through MoveCellBelow. PreviewKeyDown deliberately lets Enter
        ' reach this handler.
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            Call MoveCellBelow(CType(sender, DataGridView), False)
        End If
    End Sub

    Private Sub DataGridView_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvUriageKubunData.SelectionChanged, dgvHiyoKubunData.SelectionChanged, dgvKankoGenkaData.SelectionChanged
        ' Every selection change refreshes the display through DispCell with both flags False,
        ' including changes caused by the key handlers above.
        Call DispCell(CType(sender, DataGridView), False, False)
    End Sub

#Region " 共通コピペ関数 "
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Dim dgv As DataGridView = CType(Me.ActiveControl, DataGridView)
            Call dgvCut(dgv)
            ' The sum routines run once for each selected cell, so a column total can be
            ' recalculated several times. Whether AutoSum runs depends on the current cell's row,
            ' not the row of the cell in the loop.
            For Each cell As DataGridViewCell In dgv.SelectedCells
                If dgv.Name = dgvHiyoKubunData.Name Then AutoSum_Hiyo(cell.RowIndex)
                If dgv.Name = dgvKankoGenkaData.Name Then AutoSum_Kanko(cell.RowIndex)
                If dgv.CurrentCell.RowIndex <> dgv.Rows.Count - 1 Then Call AutoSum(dgv, False, cell.ColumnIndex)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cut is copy followed by dgvDelete, so the clipboard is filled before the cells are cleared.
    ''' </summary>
    Private Sub dgvCut(ByRef dgv As DataGridView)
        Call dgvCopy(dgv)
        Call dgvDelete(dgv)
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Dim dgv As DataGridView = CType(Me.ActiveControl, DataGridView)
            Call dgvCopy(dgv)
        End If
    End Sub

    Private Sub dgvCopy(ByRef dgv As DataGridView)
        On Error Resume Next
        ' On Error Resume Next makes clipboard failures silent. The second call reads back the
        ' text just stored and sets it again, so the clipboard ends up holding only plain text.
        System.Windows.Forms.Clipboard.SetDataObject(dgvGetClipboard(dgv))
        System.Windows.Forms.Clipboard.SetDataObject(System.Windows.Forms.Clipboard.GetData(System.Windows.Forms.DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds tab-separated text with one line per row, ending in CRLF, ready for pasting into a
    ''' spreadsheet. With no selected cells, or on any exception, it returns String.Empty and
    ''' restores the cursor.
    ''' </summary>
    Private Function dgvGetClipboard(ByRef dgv As DataGridView) As String
        Try
            If dgv.SelectedCells.Count > 0 Then
                Cursor.Current = Cursors.WaitCursor
                Dim str As String = ""
                Dim iBgnCol As Integer, iEndCol As Integer, iRyo As Integer
                Dim iBgnRow As Integer, iEndRow As Integer, iGyo As Integer
                Dim cellstr As String
                ' The two helpers give the bounding rows and columns of the selection. Every cell
                ' inside that rectangle is exported, whether it is selected or not.
                mdlCommonDgvFunction.CountSelectedRows(dgv, iBgnRow, iEndRow)
                mdlCommonDgvFunction.CountSelectedColumns(dgv, iBgnCol, iEndCol)
                With dgv
                    For iGyo = iBgnRow To iEndRow
                        For iRyo = iBgnCol To iEndCol
                            '値の取得
                            If .Rows(iGyo).Cells(iRyo).Value IsNot Nothing Then
                                cellstr = Convert.ToString(.Rows(iGyo).Cells(iRyo).Value)
                            Else
                                cellstr = ""
                            End If
                            Dim colkey As String
                            colkey = .Columns(iRyo).Name
                            ' A value containing CRLF has each line break turned into LF and its
                            ' quotes doubled, and is then wrapped in quotes. For example, a"b
                            ' followed by a new line and c becomes "a""b<LF>c".
                            If cellstr.IndexOf(vbCrLf) >= 0 Then
                                cellstr = Replace(cellstr, vbCrLf, vbLf)
                                cellstr = Replace(cellstr, """", """""")
                                str = str & """" & cellstr & """" & vbTab
                            Else
                                '文字列追加
                                str = str & cellstr & vbTab
                            End If
                        Next
                        ' This strips the tab after each row's last cell. For example,
                        ' "1,000<Tab>2<Tab>" becomes "1,000<Tab>2" followed by CRLF. It works
                        ' because the last character of str is always that tab.
                        str = Strings.Left(str, str.LastIndexOf(vbTab)) & vbCrLf
                    Next
                End With
                Cursor.Current = Cursors.Default
                dgvGetClipboard = str
            Else
                dgvGetClipboard = String.Empty
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            dgvGetClipboard = String.Empty
        End Try
    End Function

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Dim dgv As DataGridView = CType(Me.ActiveControl, DataGridView)
            Call dgvPaste(dgv)
            ' As with cut, the sums run once per selected cell. The column tests for Hiyo and
            ' Kanko use the current cell's column, not the column of the cell in the loop.
            For Each cell As DataGridViewCell In dgv.SelectedCells
                If dgv.Name = dgvHiyoKubunData.Name And dgv.CurrentCell.ColumnIndex <> 0 Then AutoSum_Hiyo(cell.RowIndex)
                If dgv.Name = dgvKankoGenkaData.Name And dgv.CurrentCell.ColumnIndex <> dgvKankoGenkaData.Columns.Count - 1 Then AutoSum_Kanko(cell.RowIndex)
                If dgv.CurrentCell.RowIndex <> dgv.Rows.Count - 1 Then Call AutoSum(dgv, False, cell.ColumnIndex)
            Next

        End If
    End Sub

#End Region
End Class
