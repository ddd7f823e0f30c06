Option Strict Off
Option Explicit On

Partial Public Class frmISOIchiran
    Inherits System.Windows.Forms.Form

#Region "データグリッドビュー"
    Private Sub dgvISOIchiranData_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvISOIchiranData.CellPainting

        'ヘッダーセルの描画の時
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            Dim cellRect As New Rectangle
            '背景の描画を行う
            Using backColorBrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    ' The default look is painted first, and only the inner area is painted over,
                    ' so the borders drawn here stay visible.
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    '文字を描画する範囲を決定する
                    'ここでは、セルの入白部分とする
                    Dim paddingRect As Rectangle = e.CellBounds
                    ' The area is inset by 1px left and right and 2px top and bottom; for example,
                    ' a 100x24 header gives a 98x20 area starting at (X+1, Y+2).
                    cellRect = New Rectangle( _
                        paddingRect.X + 1, paddingRect.Y + 2, _
                        paddingRect.Width - 2, paddingRect.Height - 4)


                    '描画する文字列を取得
                    Dim str As String
                    If (e.Value IsNot Nothing) Then
                        ' A non-string value throws here, and the Catch then leaves Handled False,
                        ' so the grid's default header painting stands.
                        str = CType(e.Value, String)
                    Else
                        str = ""
                    End If

                    '背景色で塗りつぶす
                    e.Graphics.FillRectangle(backColorBrush, cellRect)

                    'フォントと前景色を指定して、文字列を描画する
                    If (Len(str) > 0) Then
                        ' The text is centered both ways; an empty header keeps only the
                        ' background fill.
                        TextRenderer.DrawText(e.Graphics, str, e.CellStyle.Font, _
                            cellRect, e.CellStyle.ForeColor, _
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If

                    'セルの描画が完了したことを知らせる
                    e.Handled = True
                Catch ex As Exception

                End Try

            End Using
        End If

        'ヘッダーセルの描画の時
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            '背景の描画を行う
            Using backColorBrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    ' Row headers show the 1-based row number right-aligned, so row index 4 shows
                    ' "5".
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    '行ヘッダーの描画に使用する長方形を決定する
                    Dim indexRect As Rectangle = e.CellBounds
                    ' Inflate(-2, -2) shrinks the rectangle by 2px on every side, keeping the
                    ' number off the borders.
                    indexRect.Inflate(-2, -2)

                    '行ヘッダーに行番号を描画する
                    TextRenderer.DrawText(e.Graphics, _
                        (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, _
                        e.CellStyle.ForeColor, _
                        TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                    '左上のセルの描画
                    If (e.RowIndex = 0) Then
                        ' Only while the first row's header is painted, the corner above the row
                        ' headers is filled from (2,2), using the row header width and column
                        ' header height minus 2, because no branch above covers that cell.
                        Dim cellLU As New Rectangle(2, 2, _
                        dgvISOIchiranData.RowHeadersWidth - 2, dgvISOIchiranData.ColumnHeadersHeight - 2)
                        '背景色で塗りつぶす
                        e.Graphics.FillRectangle(backColorBrush, cellLU)
                    End If

                    'セルの描画が完了したことを知らせる
                    e.Handled = True
                Catch ex As Exception

                End Try
            End Using
        End If

    End Sub

    Private Sub dgvISOIchiranData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISOIchiranData.CellEnter
        Try
            With dgvISOIchiranData
                ' Columns are named by digit strings; a column not listed keeps the ImeMode set on
                ' an earlier entry.
                Select Case .Columns(e.ColumnIndex).Name
                    Case "1", "2", "3", "4", "9"
                        .ImeMode = ImeMode.Hiragana
                    Case "7", "8"
                        .ImeMode = ImeMode.Off
                    Case "0"
                        .ImeMode = ImeMode.Disable
                End Select
            End With
            ' The sign is flipped because the AutoScrollPosition setter takes positive offsets.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    'ヘッダーがクリックされたら編集を終了する
    Private Sub dgvISOIchiranData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISOIchiranData.CellClick
        ' A negative index means a header was clicked, so any edit in progress is committed.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
            dgvISOIchiranData.EndEdit()
        End If
    End Sub

    '有効期間の列は変更前の日付を保持する
    Private Sub dgvISOIchiranData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvISOIchiranData.CellBeginEdit
        Try
            Select Case dgvISOIchiranData.Columns(e.ColumnIndex).Name
                Case "7", "8"
                    ' The text before the edit is kept only for the two date columns, for
                    ' CellEndEdit to restore.
                    sOldDate = CStr(dgvISOIchiranData(e.ColumnIndex, e.RowIndex).Value)
            End Select
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    '有効期間を日付に変換し、空いている方の日付を入れる（日付でなければ元に戻す）
    Private Sub dgvISOIchiranData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISOIchiranData.CellEndEdit
        Try
            Select Case dgvISOIchiranData.Columns(e.ColumnIndex).Name
                Case "7", "8"
                    With dgvISOIchiranData(e.ColumnIndex, e.RowIndex)
                        ' An emptied cell is left empty, with no conversion and no restore.
                        If Len(CStr(.Value)) > 0 Then
                            Dim sVal As String = ChangeJpDateShort(CStr(.Value))
                            ' The converted text is written back only when IsDate2 accepts it;
                            ' InputISOValidDate is then given the parsed date.
                            If IsDate2(sVal) Then
                                .Value = sVal
                                InputISOValidDate(dgvISOIchiranData, e.ColumnIndex, e.RowIndex, CDate2(sVal))
                            Else
                                ' Text that does not convert to a date is replaced by the value
                                ' saved in CellBeginEdit.
                                .Value = sOldDate
                            End If
                        End If
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub

    '有効期間の列はカレンダーから入力する
    Private Sub dgvISOIchiranData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISOIchiranData.CellDoubleClick
        Try
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Select Case dgvISOIchiranData.Columns(e.ColumnIndex).Name
                Case "7", "8"
                    With dgvISOIchiranData(e.ColumnIndex, e.RowIndex)
                        ' SelectDate gets the current cell text, and its result goes through the
                        ' same ChangeJpDateShort conversion as typed input.
                        .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                        If IsDate2(.Value) Then
                            InputISOValidDate(dgvISOIchiranData, e.ColumnIndex, e.RowIndex, CDate2(.Value))
                        End If
                    End With
                    ' RefreshEdit shows the new value in the editing control before EndEdit
                    ' commits it.
                    dgvISOIchiranData.RefreshEdit()
                    dgvISOIchiranData.EndEdit()
                    pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvISOIchiranData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvISOIchiranData.CellValueChanged
        ' bLoad is True while data is loading, so values filled in by code do not mark the form as
        ' edited.
        If bLoad = False Then
            bEdit = True
        End If
    End Sub

    Private Sub dgvISOIchiranData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvISOIchiranData.CurrentCellDirtyStateChanged
        With dgvISOIchiranData
            ' Text box cells are flagged through CellValueChanged after commit; any other cell
            ' type is flagged as soon as it turns dirty.
            If bLoad = False And Not TypeOf .CurrentCell Is DataGridViewTextBoxCell Then
                bEdit = True
            End If
        End With
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    Private Sub dgvISOIchiranData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvISOIchiranData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                With CType(e.Control, DataGridViewTextBoxEditingControl)
                    ' The grid can reuse its editing control, so the handler is removed before
                    ' being added to keep it from being attached twice.
                    RemoveHandler .PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                    AddHandler .PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    '編集中のキー操作（Enter は右のセルへ、矢印・Tab は SelectionChanged で移動する）
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' Clearing first means a stale key from an earlier press cannot drive the next
        ' SelectionChanged.
        PressKey = 0
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            With dgvISOIchiranData
                ' The {Up} is sent to undo Enter's downward move except on the last row, and {Tab}
                ' then moves one cell to the right.
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    SendKeys.Send("{Up}")
                End If
            End With
            SendKeys.Send("{Tab}")
        ElseIf (e.Shift = False And e.KeyCode = Keys.Right) Then
            ' Arrow and Tab keys are only recorded here; the move is made in SelectionChanged.
            PressKey = pKeyRight
        ElseIf (e.Shift = False And e.KeyCode = Keys.Left) Then
            PressKey = pKeyLeft
        ElseIf (e.Shift = False And e.KeyCode = Keys.Up) Then
            PressKey = pKeyUp
        ElseIf (e.Shift = False And e.KeyCode = Keys.Down) Then
            PressKey = pKeyDown
        ElseIf (e.Shift = False And e.KeyCode = Keys.Tab) Then
            PressKey = pKeyTab
        ElseIf (e.Shift = True And e.KeyCode = Keys.Tab) Then
            PressKey = pKeyShiftTab
        End If
    End Sub

    Private Sub dgvISOIchiranData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvISOIchiranData.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Each branch clears PressKey before sending keys or moving, so a SelectionChanged
            ' raised again by that move does not repeat it.
            If PressKey = pKeyRight Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Right}")
                MoveCellRight(dgv, True)
            ElseIf PressKey = pKeyLeft Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Left}")
                MoveCellLeft(dgv, True)
            ElseIf PressKey = pKeyUp Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Up}")
                MoveCellAbove(dgv, True)
            ElseIf PressKey = pKeyDown Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Down}")
                MoveCellBelow(dgv, True)
            ElseIf PressKey = pKeyTab Then
                PressKey = 0
                bPressTab = True
                ' DispCell's last argument tells the direction: False for Tab, True for Shift+Tab.
                DispCell(dgv, True, False)
            ElseIf PressKey = pKeyShiftTab Then
                PressKey = 0
                bPressTab = True
                DispCell(dgv, True, True)
            End If
            ' bPressTab stays True after a Tab move until an arrow move or leaving the grid resets
            ' it, and until then DispCell(dgv, False, False) is skipped.
            PressKey = 0
            If bPressTab = False Then
                DispCell(dgv, False, False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Delete・BackSpace で選択セルを削除する
    Private Sub dgvISOIchiranData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvISOIchiranData.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Delete only clears the selected cells through dgvDelete.
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                dgvDelete()
                ' Backspace clears the cells and then opens the current cell for editing with its
                ' text selected.
                dgvISOIchiranData.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvISOIchiranData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvISOIchiranData.Leave
        Try
            ' Leaving the grid commits any edit and clears the current cell.
            If dgvISOIchiranData.CurrentCell IsNot Nothing Then
                dgvISOIchiranData.EndEdit()
                dgvISOIchiranData.CurrentCell = Nothing
            End If
            bPressTab = False
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
