' Keeps keyboard navigation and scrolling in step for the grid dgvKikaiIchiranData, which sits
' inside the scrollable panel pnlBase. While a cell is edited, the editing-control key handlers
' record the pressed navigation key as a code in PressKey, or set bKeyPress when text changes.
' SelectionChanged then reads PressKey, moves the cell, and calls DispCell. DispCell works out the
' target cell's rectangle, scrolls pnlBase so that cell is visible, and saves the result in
' CurrentPoint. CellEnter sets the IME mode for the entered column and puts pnlBase back at
' CurrentPoint. Every handler catches and discards exceptions.
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

#Region "定数定義"
    'グリッドのカラム名（担当用）

#End Region
#Region "dgvカセット一覧データグリッド イベント"
    '選択セル変更の時発生するイベント
    Private Sub dgvKikaiIchiranData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellEnter
        Try
            Dim dgvKikai As DataGridView = CType(sender, DataGridView)

            With dgvKikai
                ' The match is on the column's Name, so the columns must be named "0", "1", ... or
                ' one of the three named-column variables. A column that matches no case keeps
                ' whatever ImeMode the previous cell left on the grid.
                Select Case .Columns(e.ColumnIndex).Name
                    Case CStr(0)
                        .ImeMode = ImeMode.Off
                    Case CStr(1)
                        .ImeMode = ImeMode.Disable
                    Case CStr(2)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(3)
                        .ImeMode = ImeMode.Off
                    Case CStr(4)
                        .ImeMode = ImeMode.Off
                    Case CStr(5)
                        .ImeMode = ImeMode.Disable
                    Case CStr(6)
                        .ImeMode = ImeMode.Off
                    Case CStr(7)
                        .ImeMode = ImeMode.Off
                    Case CStr(8)
                        .ImeMode = ImeMode.Off
                    Case CStr(9)
                        ' Column "9" is the only case that depends on outside state: Hiragana when
                        ' PrefCode is 103, Off for any other value.
                        If PrefCode = 103 Then
                            .ImeMode = ImeMode.Hiragana
                        Else
                            .ImeMode = ImeMode.Off
                        End If
                    Case CStr(10)
                        .ImeMode = ImeMode.Disable
                    Case CStr(11)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(12)
                        .ImeMode = ImeMode.Off
                    Case CStr(13)
                        .ImeMode = ImeMode.Off
                    Case CStr(14)
                        .ImeMode = ImeMode.Off
                    Case CStr(15)
                        .ImeMode = ImeMode.Disable
                    Case CStr(16)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(17)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(18)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(19)
                        .ImeMode = ImeMode.Disable
                    Case CStr(20)
                        .ImeMode = ImeMode.Hiragana
                    ' Select Case takes the first matching branch, so if sColCheckName or the
                    ' later name variables equal one of the numeric names above them, the earlier
                    ' numeric case decides the mode.
                    Case sColCheckName
                        .ImeMode = ImeMode.Disable
                    Case CStr(21)
                        .ImeMode = ImeMode.Disable
                    Case CStr(22)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(23)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(24)
                        .ImeMode = ImeMode.Hiragana
                    Case sColSonryoCode1Name
                        .ImeMode = ImeMode.Off
                    Case sColSonryoCode2Name
                        .ImeMode = ImeMode.Off
                    Case CStr(25)
                        .ImeMode = ImeMode.Off
                    Case CStr(26)
                        .ImeMode = ImeMode.Disable
                    Case CStr(27)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(28)
                        .ImeMode = ImeMode.Off
                    Case CStr(29)
                        .ImeMode = ImeMode.Disable
                    Case CStr(30)
                        .ImeMode = ImeMode.Disable
                    Case CStr(31)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(32)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(33)
                        .ImeMode = ImeMode.Disable
                    Case CStr(34)
                        .ImeMode = ImeMode.Disable
                    Case CStr(35)
                        .ImeMode = ImeMode.Off
                    Case CStr(36)
                        .ImeMode = ImeMode.Off
                    Case CStr(37)
                        .ImeMode = ImeMode.Disable
                    Case CStr(38)
                        .ImeMode = ImeMode.Disable
                    Case CStr(39)
                        .ImeMode = ImeMode.Disable
                    Case CStr(40)
                        .ImeMode = ImeMode.Disable
                    Case CStr(41)
                        .ImeMode = ImeMode.Disable
                    Case CStr(43)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(44)
                        .ImeMode = ImeMode.Disable
                    Case CStr(45)
                        .ImeMode = ImeMode.Off
                    Case CStr(46)
                        .ImeMode = ImeMode.Off
                    Case CStr(47)
                        .ImeMode = ImeMode.Off
                    Case CStr(48)
                        .ImeMode = ImeMode.Disable
                    Case CStr(49)
                        .ImeMode = ImeMode.Disable
                    Case CStr(50)
                        .ImeMode = ImeMode.Off
                    Case CStr(51)
                        .ImeMode = ImeMode.Off
                    Case CStr(52)
                        .ImeMode = ImeMode.Disable
                    Case CStr(53)
                        .ImeMode = ImeMode.Disable
                    Case CStr(54)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(55)
                        .ImeMode = ImeMode.Disable
                End Select
            End With
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, so
            ' negating CurrentPoint restores the position DispCell last stored. For example, a
            ' saved (-120, -40) is set as (120, 40).
            pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
            'エラー処理なし
        End Try
    End Sub

    '欄外入力制御（行を移動した直後に1回だけ発生）
    Private Sub dgvKikaiIchiranData_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellLeave
        ' Cleared on every cell leave, so the flag only describes the cell being left and never
        ' carries over to the next one.
        bPressCellCheck = False 'チェックボックスをクリック
    End Sub

    '編集処理後の選択セル変更の時発生するイベント
    Private Sub dgvKikaiIchiranData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvKikaiIchiranData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                With CType(e.Control, DataGridViewTextBoxEditingControl)
                    ' The grid reuses the same editing control for many cells, so each handler is
                    ' removed before it is added; otherwise a key would fire the handler once for
                    ' every cell edited so far.
                    RemoveHandler .PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                    AddHandler .PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown

                    RemoveHandler .KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                    AddHandler .KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                End With
            End If

            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                With CType(e.Control, DataGridViewComboBoxEditingControl)
                    RemoveHandler .PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                    AddHandler .PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                End With
            End If
            ' Runs for every editing control, whether text box, combo box or another type, after
            ' the handlers are attached.
            SelectComboCellValue(dgvKikaiIchiranData, e)
        Catch ex As Exception
            'エラー処理なし
        End Try
    End Sub

    '編集処理でキー操作をした時に発生するイベント
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' PressKey is zeroed on every key so that only the latest key is seen by SelectionChanged.
        ' The codes are 1 Right, 2 Left, 3 Up, 4 Down, 5 Tab and 6 Shift+Tab. Delete and Backspace
        ' set bKeyPress here because they raise no KeyPress for a typed character.
        PressKey = 0
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            '改行制御
            'normal
            With dgvKikaiIchiranData
                ' Enter moves the grid down one row by default; the queued Up cancels that, and
                ' Tab then moves right, so Enter acts like Tab. On the last row Enter does not
                ' move down, so Up is skipped there.
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    SendKeys.Send("{Up}")
                End If
            End With
            SendKeys.Send("{Tab}")
        ElseIf (e.Shift = False And e.KeyCode = Keys.Right) Then
            '当該セルの最終値に達していないとき
            'right
            PressKey = 1
        ElseIf (e.Shift = False And e.KeyCode = Keys.Left) Then
            '当該セルの先頭値に達していないとき
            'left
            PressKey = 2
        ElseIf (e.Shift = False And e.KeyCode = Keys.Up) Then
            'up
            PressKey = 3
        ElseIf (e.Shift = False And e.KeyCode = Keys.Down) Then
            'down
            PressKey = 4
        ElseIf (e.Shift = False And e.KeyCode = Keys.Tab) Then
            'tab
            PressKey = 5
        ElseIf (e.Shift = True And e.KeyCode = Keys.Tab) Then
            'shift+tab
            PressKey = 6
        ElseIf e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
            'Del または BackSpace
            '文字が削除された時にのみbKeyPressに記録する
            'Delete も BackSpace も MaxLength の判定を参照しないので 再度判定する
            bKeyPress = True
        End If
    End Sub

    '編集処理でキー操作をした時に発生するイベント
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Tab and Enter are excluded, so navigation keys alone never mark the cell as changed by
        ' typing.
        If e.KeyChar <> ControlChars.Cr And _
        e.KeyChar <> ControlChars.Tab Then

            '文字が入力された時にのみbKeyPressに記録する
            'KeyCode ではわからない半角全角があるので、ここで判定しないと最新の文字が取得されない
            bKeyPress = True
        End If
    End Sub

    '編集処理でキー操作をした時に発生するイベント
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            ' Only codes 1, 2, 5 and 6 are recorded here. Up and Down in a combo cell leave
            ' PressKey at 0, so SelectionChanged replays no vertical move for them.
            PressKey = 0
            Dim dgvcbc As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
            ' While the list is dropped down, Enter is left to the combo box and no keys are sent.
            ' When it is closed, Enter gets the same Up-then-Tab handling as in text cells.
            If e.KeyCode = Keys.Enter And e.Shift = False Then
                '改行制御
                'normal
                If dgvcbc.DroppedDown = False Then
                    With dgvKikaiIchiranData
                        If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                            SendKeys.Send("{Up}")
                        End If
                    End With
                    SendKeys.Send("{Tab}")
                End If
            ElseIf (e.Shift = False And e.KeyCode = Keys.Right) Then
                '当該セルの最終値に達していないとき
                'right
                PressKey = 1
            ElseIf (e.Shift = False And e.KeyCode = Keys.Left) Then
                '当該セルの先頭値に達していないとき
                'left
                PressKey = 2
            ElseIf (e.Shift = False And e.KeyCode = Keys.Tab) Then
                'tab
                PressKey = 5
            ElseIf (e.Shift = True And e.KeyCode = Keys.Tab) Then
                'shift+tab
                PressKey = 6
            End If
        Catch ex As Exception
            'エラー処理なし
        End Try
    End Sub

    '選択セルが変わった時
    Private Sub dgvKikaiIchiranData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKikaiIchiranData.SelectionChanged
        Try

            ' Consumes the PressKey code left by the editing-control handlers. Selection changes
            ' from other causes arrive with PressKey 0 and only reach the final DispCell check.
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Cleared on every selection change, so it can only stay True within a single cell.
            bUsedF4 = False
            ' For the arrow codes, the same arrow key is queued again and the matching MoveCell
            ' routine is called with True. bPressTab is set False so that the final DispCell
            ' scrolls to wherever the selection ends up.
            If PressKey = 1 Then
                '当該セルの最終値に達していないとき
                'Right
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Right}")
                MoveCellRight(dgv, True)
            ElseIf PressKey = 2 Then
                '当該セルの先頭値に達していないとき
                'Left
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Left}")
                MoveCellLeft(dgv, True)
            ElseIf PressKey = 3 Then
                'Up
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Up}")
                MoveCellAbove(dgv, True)
            ElseIf PressKey = 4 Then
                'Down
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Down}")
                MoveCellBelow(dgv, True)
            ElseIf PressKey = 5 Then
                'Tabは、左から右（折り返し）の仕様
                'Tab
                PressKey = 0
                ' Tab and Shift+Tab call DispCell with the Tab flags so the scroll aims at the
                ' cell being moved to, with wrap to the next or previous row. bPressTab True then
                ' skips the plain DispCell below, which would scroll using the current cell.
                bPressTab = True
                MoveCellRight(dgv, False)
                DispCell(dgv, True, False)
            ElseIf PressKey = 6 Then
                'Tabは、右から左（折り返し）の仕様
                'shift+Tab
                PressKey = 0
                bPressTab = True
                MoveCellLeft(dgv, False)
                DispCell(dgv, True, True)
            End If
            ' Cleared after any branch so that a code is never replayed by a later, unrelated
            ' selection change.
            PressKey = 0
            ' bPressTab is assigned only inside the key branches. With PressKey 0 it keeps its
            ' previous value, so after a Tab move, later selection changes skip this DispCell
            ' until an arrow key resets it.
            If bPressTab = False Then
                DispCell(dgv, False, False)
            End If

        Catch ex As Exception
            'エラー処理なし
        End Try
    End Sub

#End Region

#Region "セル表示部分"
    ''' <summary>
    ''' Finds the rectangle of the cell to show and moves pnlBase's scroll bars so that rectangle
    ''' fits in the visible area. bTab means the target is the next cell (or the previous one when
    ''' bShift is set), not the current cell. The final position is saved in CurrentPoint for
    ''' CellEnter.
    ''' </summary>
    Private Sub DispCell(ByVal dgv As DataGridView, Optional ByVal bTab As Boolean = False, Optional ByVal bShift As Boolean = False)
        Try
            If dgv.CurrentCell IsNot Nothing Then
                Dim c As Integer
                Dim iStartIdx As Integer
                ' iStartIdx is the first column navigation may land on: column 1 when column 0 is
                ' hidden, otherwise column 0.
                If dgv.Columns(0).Visible = True Then
                    iStartIdx = 0
                Else
                    iStartIdx = 1
                End If

                Dim OrgCell As DataGridViewCell = dgv.CurrentCell
                Dim r As Rectangle
                Dim bNextRow As Boolean = False
                If bTab Then
                    If bShift = False Then
                        'Tabの時
                        'Widthが0の時、次のセル、Widthが0でないセルを求める
                        Dim iWidth As Integer = 1
                        ' Cells painted SystemColors.AppWorkspace are skipped, and iWidth counts
                        ' the step. Example: from column 3, with columns 4 and 5 in that colour
                        ' and column 6 not, c ends at 6, iWidth is 3, and the target is column 3 +
                        ' 3 = 6.
                        c = OrgCell.ColumnIndex + 1
                        ' Columns.Count - 9 is the rightmost column navigation reaches; the
                        ' columns after it are never targeted. Starting on that column makes c
                        ' already past the bound, so the loop is skipped and the move wraps.
                        If c <= dgv.Columns.Count - 9 Then
                            While dgv(c, OrgCell.RowIndex).Style.BackColor = SystemColors.AppWorkspace
                                iWidth = iWidth + 1
                                c = c + 1
                                If c > dgv.Columns.Count - 9 Then
                                    '合計列に達した場合
                                    Exit While
                                End If
                            End While
                        End If
                        ' Past the right bound, the target is the first navigable column of the
                        ' next row, and bNextRow tells the scroll logic to jump to the row start.
                        If c > dgv.Columns.Count - 9 Then
                            'カーソルが右端の時、
                            If OrgCell.RowIndex + 1 <= dgv.Rows.Count - 1 Then
                                r = dgv.GetCellDisplayRectangle(iStartIdx, OrgCell.RowIndex + 1, False)
                                bNextRow = True
                            Else
                                ' On the last row there is no row to wrap to, so the current
                                ' cell's own rectangle is used and the panel scrolls to keep it in
                                ' view.
                                r = dgv.GetCellDisplayRectangle(OrgCell.ColumnIndex, OrgCell.RowIndex, False)
                            End If
                        Else
                            r = dgv.GetCellDisplayRectangle(OrgCell.ColumnIndex + iWidth, OrgCell.RowIndex, False)
                        End If
                    Else
                        'Shift+Tabの時
                        'Widthが0の時、前のセル、Widthが0でないセルを求める
                        Dim iWidth As Integer = 1
                        ' Mirror of the Tab search, walking left and skipping AppWorkspace cells
                        ' until iStartIdx is passed.
                        c = OrgCell.ColumnIndex - 1
                        If c >= iStartIdx Then
                            While dgv(c, OrgCell.RowIndex).Style.BackColor = SystemColors.AppWorkspace
                                iWidth = iWidth + 1
                                c = c - 1
                                If c < iStartIdx Then
                                    Exit While
                                End If
                            End While
                        End If
                        If c < iStartIdx Then
                            'カーソルが左端の時、
                            If OrgCell.RowIndex - 1 >= 0 Then
                                ' Wrapping left lands on the rightmost navigable column,
                                ' Columns.Count - 9, of the previous row. On the first row, the
                                ' current cell is used instead.
                                r = dgv.GetCellDisplayRectangle(dgv.Columns.Count - 9, OrgCell.RowIndex - 1, False)
                                bNextRow = True
                            Else
                                r = dgv.GetCellDisplayRectangle(OrgCell.ColumnIndex, OrgCell.RowIndex, False)
                            End If
                        Else
                            r = dgv.GetCellDisplayRectangle(OrgCell.ColumnIndex - iWidth, OrgCell.RowIndex, False)
                        End If
                    End If
                Else
                    ' Without Tab the current cell is shown as it is; this is the path for arrow
                    ' keys and for the plain call from SelectionChanged.
                    r = dgv.GetCellDisplayRectangle(OrgCell.ColumnIndex, OrgCell.RowIndex, False)
                End If

                With pnlBase.HorizontalScroll
                    'Panel幅より表示グリッド幅が広いとき
                    If .Visible Then
                        ' A row wrap skips the pixel calculation and jumps both pnlBase and the
                        ' grid's own first displayed column to the matching end. Maximum -
                        ' LargeChange - 1 is the upper bound used throughout this method.
                        If bNextRow Then
                            If bShift = False Then
                                'Tabの時
                                'Panelスクロールバーを先頭列に合わせる((Minimum固定)
                                .Value = .Minimum
                                'dgvスクロールバーを先頭列に合わせる
                                dgv.FirstDisplayedScrollingColumnIndex = iStartIdx
                            Else
                                'Shift+Tabの時
                                'Panelスクロールバーを末尾列に合わせる((Maximum固定)
                                .Value = .Maximum - .LargeChange - 1
                                'dgvスクロールバーを末尾列に合わせる
                                dgv.FirstDisplayedScrollingColumnIndex = dgv.Columns.Count - 9
                            End If

                        Else
                            ' Adds the offsets of pnlSheet and the grid to give the cell's left
                            ' edge in pnlBase's client area. Zero or less means the cell starts at
                            ' or left of the visible edge.
                            Dim iLeft As Integer = r.Left + pnlSheet.Left + dgv.Left
                            Dim iRight As Integer = iLeft + r.Width
                            Dim iSetW As Integer
                            If iLeft <= 0 Then
                                'セル先頭の座標が スクロールバー(ピクセル単位)中央より左の時
                                iSetW = .Value + iLeft
                                ' The new value is the current value moved by iLeft, clamped
                                ' between Minimum and Maximum - LargeChange - 1. Example: Value
                                ' 300 and iLeft -40 give 260.
                                If iSetW > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf iSetW > .Minimum Then
                                    ' On the first navigable column the view moves a further
                                    ' RowHeadersWidth to the left so the row headers show too, but
                                    ' only while that stays above Minimum.
                                    If dgv.CurrentCell.ColumnIndex = iStartIdx Then
                                        If iSetW - dgv.RowHeadersWidth > .Minimum Then
                                            iSetW = iSetW - dgv.RowHeadersWidth
                                        End If
                                    End If
                                    .Value = iSetW

                                Else
                                    .Value = .Minimum

                                End If

                            End If

                            ' LargeChange is used as the visible width. Example: Value 0, iLeft
                            ' 500, width 100 and LargeChange 550 give iRight 600, so Value becomes
                            ' 0 + 600 - 550 = 50, lining the cell's right edge up with the view's
                            ' right edge.
                            If iRight > .LargeChange Then
                                'セル末尾の座標がHミニマム(ピクセル単位)より右の時
                                iSetW = .Value + iRight - .LargeChange
                                If iSetW > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf iSetW > .Minimum Then
                                    .Value = iSetW

                                Else
                                    .Value = .Minimum

                                End If
                            End If
                        End If
                    End If

                End With

                'Panel高さより表示グリッド高さが広いとき
                With pnlBase.VerticalScroll
                    ' Same method as the horizontal case, using the cell's top and bottom with
                    ' pnlSheet.Top and dgv.Top, and LargeChange as the visible height.
                    If .Visible Then
                        'セル先頭の座標が スクロールバー(ピクセル単位)中央より上の時
                        Dim iTop As Integer = r.Top + pnlSheet.Top + dgv.Top
                        'セル末尾の座標がVミニマム(ピクセル単位)より下の時
                        Dim iBottom As Integer = iTop + r.Height
                        Dim iSetH As Integer

                        If iTop <= 0 Then
                            iSetH = .Value + iTop
                            If iSetH > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf iSetH > .Minimum Then
                                ' On row 0 the view moves up a further ColumnHeadersHeight so the
                                ' column headers stay visible, but only while that stays above
                                ' Minimum.
                                If dgv.CurrentCell.RowIndex = 0 Then
                                    If iSetH - dgv.ColumnHeadersHeight > .Minimum Then
                                        iSetH = iSetH - dgv.ColumnHeadersHeight
                                    End If
                                End If
                                .Value = iSetH

                            Else
                                .Value = .Minimum

                            End If
                        End If

                        If iBottom > .LargeChange Then
                            iSetH = .Value + iBottom - .LargeChange
                            If iSetH > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf iSetH > .Minimum Then
                                .Value = iSetH
                            Else
                                .Value = .Minimum
                            End If
                        End If
                    End If
                End With

                ' AutoScrollPosition returns negative offsets here, which is why CellEnter negates
                ' CurrentPoint before setting it back.
                CurrentPoint = pnlBase.AutoScrollPosition
            End If

        Catch ex As Exception
            'エラー処理なし
        End Try
    End Sub
#End Region

End Class
