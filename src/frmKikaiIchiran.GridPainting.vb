' Draws the header cells of dgvKikaiIchiranData and formats its date cells as era-style text. The
' CellPainting handler first lets the grid paint a header cell normally, then draws over it:
' centred caption text for column headers, and a 1-based row number for row headers. It then hands
' every cell to PaintCheckCell. The CellFormatting handler passes each cell to FormatComboCell
' first, then rewrites date values in certain columns, depending on PrefCode and on a flag held in
' a companion column of the same row.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

#Region "ApiDeclare"
#End Region

#Region "endregion"
#End Region
#Region "変数宣言"
#End Region

#Region "データグリッドビュー"
    ''' <summary>
    ''' Both header branches set e.Handled only after drawing succeeds. If anything throws, the
    ''' exception is swallowed and Handled stays False, so the grid falls back to its own painting
    ''' of that cell.
    ''' </summary>
    Private Sub dgvKikaiIchiranData_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKikaiIchiranData.CellPainting

        'ヘッダーセルの描画の時
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            Dim cellRect As New Rectangle
            '背景の描画を行う
            Using backColorBrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    ' The default painting draws borders and the standard header look first; the
                    ' fill and text below then cover only the inner area, so the borders stay
                    ' visible.
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    '文字を描画する範囲を決定する
                    'ここでは、セルの入白部分とする
                    Dim paddingRect As Rectangle = e.CellBounds
                    ' The drawing area is inset by 1 pixel on each side and 2 pixels at top and
                    ' bottom. For example, bounds of (0,0,100,24) give (1,2,98,20), so the fill
                    ' below leaves the painted border intact.
                    cellRect = New Rectangle( _
                        paddingRect.X + 1, paddingRect.Y + 2, _
                        paddingRect.Width - 2, paddingRect.Height - 4)


                    '描画する文字列を取得
                    Dim str As String
                    ' A header with no value is treated as empty text. The background is still
                    ' filled, but no text is drawn.
                    If (e.Value IsNot Nothing) Then
                        str = CType(e.Value, String)
                    Else
                        str = ""
                    End If

                    '背景色で塗りつぶす
                    e.Graphics.FillRectangle(backColorBrush, cellRect)

                    'フォントと前景色を指定して、文字列を描画する
                    If (Len(str) > 0) Then
                        ' HorizontalCenter with VerticalCenter centres the caption inside the
                        ' inset rectangle. It uses the cell style's font and fore colour rather
                        ' than the grid's defaults.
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
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    '行ヘッダーの描画に使用する長方形を決定する
                    Dim indexRect As Rectangle = e.CellBounds
                    ' Inflate(-2, -2) shrinks the rectangle by 2 pixels on every side.
                    ' Right-aligned numbers therefore stop 2 pixels short of the row header's
                    ' edge.
                    indexRect.Inflate(-2, -2)

                    '行ヘッダーに行番号を描画する
                    TextRenderer.DrawText(e.Graphics, _
                        (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, _
                        e.CellStyle.ForeColor, _
                        TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                    '左上のセルの描画
                    If (e.RowIndex = 0) Then
                        ' This runs only while painting the first row's header. It fills the
                        ' top-left corner at fixed grid coordinates (2,2), sized from the current
                        ' row-header width and column-header height. The corner is therefore
                        ' repainted together with row 0 rather than through its own cell.
                        Dim cellLU As New Rectangle(2, 2, _
                        dgvKikaiIchiranData.RowHeadersWidth - 2, dgvKikaiIchiranData.ColumnHeadersHeight - 2)
                        '背景色で塗りつぶす
                        e.Graphics.FillRectangle(backColorBrush, cellLU)
                    End If

                    'セルの描画が完了したことを知らせる
                    e.Handled = True
                Catch ex As Exception

                End Try
            End Using
        End If

        'チェックボックスのセルは値（"1"/"2"）から描く
        PaintCheckCell(dgvKikaiIchiranData, e)
    End Sub


    '表示日付をフォーマット
    Private Sub dgvKikaiIchiranData_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvKikaiIchiranData.CellFormatting
        Dim dt As Date
        ' Any exception in the formatting below is swallowed. The cell then displays whatever
        ' e.Value holds at that point, without FormattingApplied being set by this code.
        Try
            ' A combo cell shows its entry's display text (Mono formats the stored code itself).
            FormatComboCell(dgvKikaiIchiranData, e)

            ' Columns are selected by name, so Case 6 matches the column named "6". Each date
            ' column has a flag column, also addressed by name (6→38, 7→39, 8→40, 9→41, 14→42,
            ' 50→52, 51→53). The flag is read from the same row.
            If PrefCode = 12 Or PrefCode = 10 Then

                Select Case dgvKikaiIchiranData.Columns(e.ColumnIndex).Name
                    Case 6 ' 機械製造年月（日）
                        ' When the flag is "1" and IsDate2 accepts the value, the cell shows
                        ' GetNengo's prefix followed by a two-digit year and month. For example,
                        ' GetJpYear returning 5 for an April date gives the prefix followed by
                        ' "05/04". Setting FormattingApplied stops the grid from formatting the
                        ' value again.
                        If CStr(dgvKikaiIchiranData.Item(CStr(38), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 7 ' 取得年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(39), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 8 ' 設置年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(40), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 9 ' 始動年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(41), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 14 ' 改良年月(日)
                        If CStr(dgvKikaiIchiranData.Item(CStr(42), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 50 '直近自主検査実施年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(52), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 51 '直近前段階検査合格年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(53), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                End Select

            End If

            ' For PrefCode 15, only the column named "50" is rewritten, using flag column "52" and
            ' the same year/month format as above.
            If PrefCode = 15 Then
                Select Case dgvKikaiIchiranData.Columns(e.ColumnIndex).Name
                    Case 50 ' 検査年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(52), e.RowIndex).Value) = "1" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}/{1:MM}", GetJpYear(dt), dt)
                                e.FormattingApplied = True
                            End If
                        End If
                End Select
            End If

            ' PrefCode 10 also ran the block above. A flag of "1" is handled there and "3" is
            ' handled here, so at most one of them rewrites a given cell.
            If PrefCode = 10 Then

                Select Case dgvKikaiIchiranData.Columns(e.ColumnIndex).Name
                    Case 6 ' 機械製造年月（日）
                        ' A flag of "3" shows the era year only.
                        If CStr(dgvKikaiIchiranData.Item(CStr(38), e.RowIndex).Value) = "3" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                ' The year alone is zero-padded to two digits; for example, a
                                ' GetJpYear result of 5 gives the prefix followed by "05". No
                                ' month is shown.
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}", GetJpYear(dt))
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 7 ' 取得年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(39), e.RowIndex).Value) = "3" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}", GetJpYear(dt))
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 8 ' 設置年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(40), e.RowIndex).Value) = "3" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}", GetJpYear(dt))
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 9 ' 始動年月（日）
                        If CStr(dgvKikaiIchiranData.Item(CStr(41), e.RowIndex).Value) = "3" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}", GetJpYear(dt))
                                e.FormattingApplied = True
                            End If
                        End If
                    Case 14 ' 改良年月(日)
                        If CStr(dgvKikaiIchiranData.Item(CStr(42), e.RowIndex).Value) = "3" Then
                            If IsDate2(e.Value) Then
                                dt = CDate2(e.Value)
                                e.Value = String.Format(GetNengo(dt, True) & "{0:00}", GetJpYear(dt))
                                e.FormattingApplied = True
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
