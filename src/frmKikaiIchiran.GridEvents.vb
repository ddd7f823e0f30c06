' Handles editing in the dgvKikaiIchiranData grid. Double-clicking a date column opens a date or
' period picker, and text typed into those columns is converted when the edit ends. Combo and
' check cells get their own mouse handling. A cell painted SystemColors.AppWorkspace is treated as
' disabled: the double-click, begin-edit and mouse-up handlers skip it, and the Check*Selected
' routines paint or clear that color row by row from columns "1", "5" and "49", with different
' rules for each PrefCode. Shared flags carry state from event to event: bLoad keeps load-time
' changes from setting bEdit, bKeyPress and sOldDate span one cell edit, and eNewRowEndEdit holds
' an edit ended on the new row until UserAddedRow replays it. After most handlers, pnlBase is
' scrolled back to CurrentPoint.
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

#Region "定数"
#End Region

#Region "メンバー変数"
    '****** データ受け渡し用メンバー変数 ******

    '****** ロード済フラグ（データロード完了後にFalseにする） ******

    '****** 編集済フラグ ******

    '****** ダブルクリックフラグ ******

#End Region

#Region "イベント処理 - DataGridView操作(一覧表)"
    '**************************************************
    'dgvKikaiIchiranData - CellDoubleClick
    '
    '処理概要：列に応じてダイアログ等を表示する
    '
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellDoubleClick
        Dim dgv As DataGridView
        Dim CellStyle As DataGridViewCell
        Try

            Dim savedYearMonthStyle As Boolean
            Dim savedYearStyle As Boolean

            dgv = CType(sender, DataGridView)

            ' A click on a header gives an index of -1, so there is no cell to act on.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
                Exit Sub
            End If

            '一覧の対象セルを選択不可にする
            CellStyle = dgv.Item(e.ColumnIndex, e.RowIndex)
            ' Gray cells are the ones the Check*Selected routines disable, so no picker opens on
            ' them, just as CellBeginEdit refuses to edit them.
            If CellStyle.Style.BackColor = System.Drawing.SystemColors.AppWorkspace Then
                Exit Sub
            End If

            ' These are the date columns that open a picker. bDoubleClick is set here and cleared
            ' again at the end of CellEndEdit.
            If dgv.Columns(e.ColumnIndex).Name = "6" OrElse _
                dgv.Columns(e.ColumnIndex).Name = "7" OrElse _
                dgv.Columns(e.ColumnIndex).Name = "8" OrElse _
                dgv.Columns(e.ColumnIndex).Name = "9" OrElse _
                dgv.Columns(e.ColumnIndex).Name = "14" OrElse _
                dgv.Columns(e.ColumnIndex).Name = "35" Then
                bDoubleClick = True

                ' For PrefCode 12 or 10, the picker style comes from a companion column: "6" reads
                ' "38", "7" reads "39", "8" reads "40" and "9" reads "41". A value of "1" sets
                ' YearMonthStyle, "3" sets YearStyle, and anything else, or Nothing, clears both.
                ' For example, column "7" with "39" = "3" gives YearMonthStyle False and YearStyle
                ' True. Columns "14" and "35" match no case, so the flags keep whatever values
                ' they already had.
                If PrefCode = 12 Or PrefCode = 10 Then
                    Select Case dgv.Columns(e.ColumnIndex).Name
                        Case "6"
                            If Not dgv("38", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("38", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("38", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("38", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                        Case "7"
                            If Not dgv("39", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("39", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("39", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("39", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                        Case "8"
                            If Not dgv("40", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("40", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("40", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("40", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                        Case "9"
                            If Not dgv("41", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("41", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("41", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("41", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                        Case "50"
                            If Not dgv("52", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("52", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("52", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("52", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If

                        Case "51"
                            If Not dgv("53", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("53", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("53", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("53", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                    End Select

                    ' Both codes call the same picker. Only the fourth SelectDate argument
                    ' differs: 1 for PrefCode 10 and 0 for PrefCode 12.
                    If PrefCode = 10 Then
                        CellStyle.Value = SelectDate(CellStyle.Value, 0, 1, 1, False)
                    Else
                        CellStyle.Value = SelectDate((CellStyle.Value), 0, 1, 0, False)
                    End If

                    ' The style flags set from the companion column are saved before
                    ' ChangeJpDateShort and restored after it. Whatever that call leaves in
                    ' YearMonthStyle and YearStyle therefore does not reach
                    ' CheckInputYearMonthDate.
                    savedYearMonthStyle = YearMonthStyle
                    savedYearStyle = YearStyle

                    ' The picked value goes through ChangeJpDateShort, the same conversion
                    ' CellEndEdit applies to typed text in these columns.
                    CellStyle.Value = ChangeJpDateShort(CellStyle.Value)
                    YearMonthStyle = savedYearMonthStyle
                    YearStyle = savedYearStyle

                    'チェックセルに入っているコード値を取得
                    CheckInputYearMonthDate(dgv, e.ColumnIndex, e.RowIndex)

                Else
                    ' Cleared so the dialog does not pick up a year-month or year style left by an
                    ' earlier double-click.
                    YearMonthStyle = False
                    YearStyle = False
                    ' Column "9" uses a period picker (SelectDatePeriod) for PrefCodes 40, 43, 11,
                    ' 33, 15, 45 and 36. CellEndEdit sends typed text in this column through
                    ' ChangeJpDatePeriod for the same set of codes.
                    If dgv.Columns(e.ColumnIndex).Name = "9" And (PrefCode = 40 Or _
                                                                 PrefCode = 43 Or _
                                                                 PrefCode = 11 Or _
                                                                 PrefCode = 33 Or _
                                                                 PrefCode = 15 Or _
                                                                 PrefCode = 45 Or _
                                                                 PrefCode = 36) Then
                        CellStyle.Value = SelectDatePeriod(CellStyle.Value, 0, 0)
                    Else
                        '末日ではなく月末日を入れる
                        CellStyle.Value = ChangeJpDateShort(SelectDate(CellStyle.Value, 0, 0, 0, False))
                    End If
                End If

                '修正20090908
                dgvKikaiIchiranData.RefreshEdit()
                ' RefreshEdit pushes the value just stored in the cell into any active editing
                ' control. EndEdit then commits it, so the editor's old text does not overwrite
                ' the picked date.
                dgvKikaiIchiranData.EndEdit()

                '契約満了日　カレンダー表示設定 2007/03/12 ADD START ============================
            ElseIf dgv.Columns(e.ColumnIndex).Name = "50" Then

                bDoubleClick = True

                '契約満了日表示形式の取得
                If PrefCode = 15 Then
                    Select Case dgv.Columns(e.ColumnIndex).Name
                        Case "50"
                            If Not dgv("52", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("52", e.RowIndex).Value) = "1" Then
                                YearMonthStyle = True
                            Else
                                YearMonthStyle = False
                            End If

                            If Not dgv("52", e.RowIndex).Value Is Nothing AndAlso CStr(dgv("52", e.RowIndex).Value) = "3" Then
                                YearStyle = True
                            Else
                                YearStyle = False
                            End If
                    End Select

                    ' The same save-and-restore of the style flags as in the branch above keeps
                    ' the "52" style in force for CheckInputYearMonthDate.
                    CellStyle.Value = SelectDate(CellStyle.Value, 0, 2, 0, False)

                    savedYearMonthStyle = YearMonthStyle
                    savedYearStyle = YearStyle

                    CellStyle.Value = ChangeJpDateShort(CellStyle.Value)
                    YearMonthStyle = savedYearMonthStyle
                    YearStyle = savedYearStyle

                    'チェックセルに入っているコード値を取得
                    CheckInputYearMonthDate(dgv, e.ColumnIndex, e.RowIndex)
                Else
                    '末日ではなく月末日を入れる
                    CellStyle.Value = ChangeJpDateShort(SelectDate(CellStyle.Value, 0, 0, 0, False))
                    dgvKikaiIchiranData.RefreshEdit()
                    dgvKikaiIchiranData.EndEdit()
                End If

                dgvKikaiIchiranData.RefreshEdit()
                dgvKikaiIchiranData.EndEdit()
                '2007/03/12 ADD END ==============================================================

            ElseIf dgv.Columns(e.ColumnIndex).Name = "51" Then
                ' Column "51" always gets the plain picker with no style lookup, and this branch
                ' does not set bDoubleClick.
                CellStyle.Value = ChangeJpDateShort(SelectDate(CellStyle.Value, 0, 0, 0, False))
                dgvKikaiIchiranData.RefreshEdit()
                dgvKikaiIchiranData.EndEdit()
            End If

            ' Setting AutoScrollPosition takes positive offsets, so both coordinates of
            ' CurrentPoint are negated before pnlBase is scrolled back to where the list was
            ' opened.
            CellStyle = Nothing
            '一覧が開かれた位置に
            pnlBase.AutoScrollPosition = New Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception

        End Try
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellValueChanged
    '
    '処理概要：セル値変更イベント
    '
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellValueChanged
        ' A chosen combo entry is kept as its value and a check box as its "1"/"2" (Mono commits the
        ' entry's display text and True/False).
        KeepCellValue(dgvKikaiIchiranData, e)
        ' bLoad stays True while data is loading, so values written by the load do not mark the
        ' form as edited. Only changes made after the load set bEdit.
        If bLoad = False Then
            bEdit = True  '編集済フラグON
        End If
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CurrentCellDirtyStateChanged
    '
    '処理概要：コンボボックス変更時にCellValueChangedが発生するようにする
    '          データロード終了時、編集済フラグON
    '
    '**************************************************
    Private Sub dgvKikaiIchiranData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKikaiIchiranData.CurrentCellDirtyStateChanged

        ' Text cells are left to the normal edit path. For combo and check cells, becoming dirty
        ' counts as an edit at once, and a combo cell ends its edit immediately so that
        ' CellValueChanged fires on the selection instead of when the user leaves the cell.
        With dgvKikaiIchiranData
            If bLoad = False And Not TypeOf .CurrentCell Is DataGridViewTextBoxCell Then
                bEdit = True   '編集済フラグON

                If TypeOf .CurrentCell Is DataGridViewComboBoxCell Then
                    .EndEdit()
                End If
            End If
        End With
        '一覧が開かれた位置に
        pnlBase.AutoScrollPosition = New Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub


    '**************************************************
    'dgvKikaiIchiranData - DefaultValuesNeeded
    '
    '処理概要：新規行追加
    '          契約状況をデフォルト「2」にする
    '**************************************************
    Private Sub dgvKikaiIchiranData_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvKikaiIchiranData.DefaultValuesNeeded

        Try
            ' New-row defaults depend on PrefCode: column "29" for 24, the column named by
            ' sColCheckName for 29, "44" for 103, 108 and 38, and "48" for 12, each set to the
            ' text "2". For PrefCode 26, "44" gets the integer 0 instead. Any other code leaves
            ' the new row empty.
            If PrefCode = 24 Then
                '契約状況
                e.Row.Cells("29").Value = "2"
            ElseIf PrefCode = 29 Then
                '契約状況
                e.Row.Cells(sColCheckName).Value = "2"
            ElseIf PrefCode = 103 OrElse _
                   PrefCode = 108 OrElse _
                   PrefCode = 38 Then

                e.Row.Cells("44").Value = "2" '継続
            ElseIf PrefCode = 26 Then
                '出品用　購入済
                e.Row.Cells("44").Value = 0  '未入力
            ElseIf PrefCode = 12 Then
                '修正20090908
                e.Row.Cells("48").Value = "2"

            End If

        Catch ex As Exception

            Exit Sub
        End Try

    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellBeginEdit
    '
    '処理概要：使用不可（グレー）のセルは編集させない
    '          日付の列は変更前の値を保持する
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKikaiIchiranData.CellBeginEdit
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Cancelling the edit keeps typing out of disabled gray cells, matching the
            ' double-click check.
            If dgv(e.ColumnIndex, e.RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace Then
                e.Cancel = True
                Exit Sub
            End If
            BeginEditCheckCell(dgv, e)
            ' bKeyPress starts every edit as False. CellEndEdit converts the cell text only if the
            ' flag has become True by the time the edit ends.
            bKeyPress = False
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case "6", "7", "8", "9", "14", "35", "50", "51"
                    ' sOldDate keeps the date text from before the edit, so CellEndEdit can put it
                    ' back when typed text does not convert.
                    sOldDate = CStr(dgv(e.ColumnIndex, e.RowIndex).Value)
            End Select
            '一覧が開かれた位置に
            pnlBase.AutoScrollPosition = New Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellEndEdit
    '
    '処理概要：入力された日付を変換し、行の状態を設定する
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellEndEdit
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim sColName As String = dgv.Columns(e.ColumnIndex).Name
            ' Mono ends an edit on the new row (*) before it adds the next new row, and until then the row's
            ' cells read Nothing: the row is set in UserAddedRow, once it is added.
            If e.RowIndex = dgv.NewRowIndex Then
                ' These arguments are parked here and replayed by UserAddedRow once the grid has
                ' added the row.
                eNewRowEndEdit = e
                Exit Sub
            End If
            ' bUsedF4 is cleared after each finished edit. CellMouseUp passes it to
            ' DropDownClickedCombo.
            bUsedF4 = False

            '入力された日付を変換（貼り付けと同じ）
            If bKeyPress Then
                With dgv(e.ColumnIndex, e.RowIndex)
                    Dim sCheck As String = CStr(.Value)
                    Select Case sColName
                        Case "6", "7", "8", "14", "35", "50", "51"
                            .Value = ChangeJpDateShort(sCheck)
                        Case "9"
                            ' For column "9", the period codes keep the typed text only when
                            ' TryDatePeriod accepts the ChangeJpDatePeriod form, and PrefCode 103
                            ' only when IsDate2 accepts the short form. If the check fails, the
                            ' cell keeps the text as typed. All other codes convert the text
                            ' without a check.
                            If PrefCode = 40 Or PrefCode = 43 Or PrefCode = 11 Or PrefCode = 33 Or PrefCode = 15 Or PrefCode = 45 Or PrefCode = 36 Then
                                If TryDatePeriod(ChangeJpDatePeriod(sCheck), False) Then .Value = ChangeJpDatePeriod(sCheck)
                            ElseIf PrefCode = 103 Then
                                If IsDate2(ChangeJpDateShort(sCheck)) Then .Value = ChangeJpDateShort(sCheck)
                            Else
                                .Value = ChangeJpDateShort(sCheck)
                            End If
                    End Select
                    Select Case sColName
                        Case "6", "7", "8", "9", "14", "35", "50", "51"
                            ' If text was typed but the conversion leaves the cell empty, the
                            ' pre-edit date in sOldDate comes back. A cell cleared on purpose
                            ' (sCheck empty) stays empty.
                            If Len(sCheck) > 0 AndAlso Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                            ' For PrefCodes 12, 10 and 15, the companion check column is brought
                            ' in line with the typed date, the same way the double-click path does
                            ' it.
                            If PrefCode = 12 Or PrefCode = 10 Or PrefCode = 15 Then
                                CheckInputYearMonthDate(dgv, e.ColumnIndex, e.RowIndex)
                            End If
                    End Select
                End With
            End If

            '行の状態を設定
            Select Case sColName
                ' Row state is rechecked only for the columns the rules read. Column "1" feeds
                ' both the machine-type and the "49"-based check, "5" feeds the lease/ownership
                ' check, and "49" feeds the check that colors column "9".
                Case "1"
                    CheckMachineTypeSelected(dgv, e.RowIndex)
                    CheckShinsyaSelected(dgv, e.RowIndex)
                Case "5"
                    CheckLeaseShoyuSelected(dgv, e.RowIndex)
                Case "49"
                    CheckShinsyaSelected(dgv, e.RowIndex)
            End Select
            Select Case sColName
                ' Changes to "5", "7" or "8" rerun CheckLeaseEndOver19MonthsAll over every row,
                ' not just the edited one.
                Case "5", "7", "8"
                    CheckLeaseEndOver19MonthsAll()
            End Select

            ' Both flags are cleared so the next edit starts without a leftover double-click or
            ' keypress.
            bDoubleClick = False
            bKeyPress = False
        Catch ex As Exception
        End Try
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - UserAddedRow
    '
    '処理概要：新規行（*）で編集を終えたセルを、次の新規行が足されてから確定した値にし、行の状態を設定する
    '**************************************************
    Private Sub dgvKikaiIchiranData_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvKikaiIchiranData.UserAddedRow
        ' The parked arguments are taken and cleared first, so a later row addition cannot replay
        ' the same edit twice.
        Dim eEndEdit As DataGridViewCellEventArgs = eNewRowEndEdit
        eNewRowEndEdit = Nothing
        ' The replay happens only when an edit was parked and its row now lies before the row
        ' passed in e, meaning it is no longer the new row.
        If eEndEdit Is Nothing OrElse eEndEdit.RowIndex >= e.Row.Index Then Exit Sub
        ' KeepCellValue runs before the replay so the combo or check value is stored in its kept
        ' form. CellEndEdit then converts dates and sets the row state as for any other edit.
        KeepCellValue(dgvKikaiIchiranData, eEndEdit)
        dgvKikaiIchiranData_CellEndEdit(sender, eEndEdit)
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - DataError
    '
    '処理概要：コンボボックスで選んだ表示名が確定できないときは選択リストの値で確定し、
    '          編集を終えたときと同じく行の状態を設定する
    '**************************************************
    Private Sub dgvKikaiIchiranData_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvKikaiIchiranData.DataError
        ' The edit state is read before ComboCellDataError, which may end the edit. If the edit
        ' ended inside that call, CellEndEdit is run by hand so the row state is still updated.
        Dim bEditing As Boolean = dgvKikaiIchiranData.IsCurrentCellInEditMode
        ComboCellDataError(dgvKikaiIchiranData, e)
        If bEditing AndAlso Not dgvKikaiIchiranData.IsCurrentCellInEditMode Then dgvKikaiIchiranData_CellEndEdit(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellClick
    '
    '処理概要：ヘッダーがクリックされたら編集を終了する
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellClick
        ' A click on a header gives an index of -1. Ending the edit there commits whatever is
        ' being typed.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
            dgvKikaiIchiranData.EndEdit()
        End If
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellContentClick
    '
    '処理概要：チェックボックスそのものが押された（押した値をすぐ確定し、CellMouseUp で二重に切り替えない）
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranData.CellContentClick
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' A click on the box itself is committed at once. bPressCellCheck tells CellMouseDown and
        ' CellMouseUp that the value has already been taken.
        If TypeOf dgvKikaiIchiranData(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then
            bPressCellCheck = True
            dgvKikaiIchiranData.EndEdit()
        End If
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - CellMouseDown / CellMouseMove / CellMouseUp
    '
    '処理概要：同じコンボボックスのセルで離されたらドロップダウンを開く
    '          チェックボックスのセルはどこを押しても切り替える
    '**************************************************
    Private Sub dgvKikaiIchiranData_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKikaiIchiranData.CellMouseDown
        Try
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            ' The pressed cell is recorded here. On release, DropDownClickedCombo receives
            ' iClickedRow and iClickedColumn to compare them with the cell under the mouse.
            bDrag = True
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
            ' A press on a check cell after the flag was set commits any pending value and resets
            ' the flag. If the mouse then stays still until release, CellMouseUp takes the toggle
            ' path.
            If bPressCellCheck AndAlso TypeOf dgvKikaiIchiranData(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then
                bPressCellCheck = False
                dgvKikaiIchiranData.EndEdit()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKikaiIchiranData_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKikaiIchiranData.CellMouseMove
        ' Any movement sets the flag. A press, move and release on a check cell therefore only
        ' commits in CellMouseUp instead of toggling, whereas a press and release without movement
        ' toggles.
        bPressCellCheck = True
    End Sub

    Private Sub dgvKikaiIchiranData_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKikaiIchiranData.CellMouseUp
        Try
            bDrag = False
            ' Only left-button releases on real cells are handled, and bDrag is cleared first so
            ' that even ignored releases end the drag.
            If e.Button <> Windows.Forms.MouseButtons.Left OrElse e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Dim dgv As DataGridView = CType(sender, DataGridView)
            With dgv(e.ColumnIndex, e.RowIndex)
                ' Disabled gray cells and read-only cells ignore the release, just as they refuse
                ' editing.
                If .Style.BackColor = System.Drawing.SystemColors.AppWorkspace OrElse .ReadOnly Then Exit Sub
                If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                    DropDownClickedCombo(dgv, e, iClickedRow, iClickedColumn, bUsedF4)
                ElseIf TypeOf dgv(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then
                    If bPressCellCheck Then
                        bPressCellCheck = False
                        dgv.EndEdit()
                    ElseIf .ContentBounds.Contains(e.Location) Then
                        ' Mono raises CellContentClick after this, and the grid toggles a press on the box itself there.
                    ElseIf CStr(.Value) = "1" Then
                        .Value = "2"
                    Else
                        .Value = "1"
                    End If
                    ' Committing right away makes CellValueChanged run for the toggled value.
                    dgv.EndEdit()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - KeyDown
    '
    '処理概要：Delete・BackSpace で選択セルを削除する
    '**************************************************
    Private Sub dgvKikaiIchiranData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKikaiIchiranData.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' dgvDelete clears the selected cells.
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                dgvDelete()
                ' Backspace clears the cells like Delete, then opens the current cell for editing
                ' with its contents selected.
                dgvKikaiIchiranData.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    '**************************************************
    'dgvKikaiIchiranData - Leave
    '
    '処理概要：一覧から離れたら編集を終了する
    '**************************************************
    Private Sub dgvKikaiIchiranData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKikaiIchiranData.Leave
        Try
            ' Leaving the grid commits a pending edit and clears the current cell, so no editor
            ' stays open while focus is elsewhere.
            If dgvKikaiIchiranData.CurrentCell IsNot Nothing Then
                dgvKikaiIchiranData.EndEdit()
                dgvKikaiIchiranData.CurrentCell = Nothing
            End If
            ' bPressTab is reset whenever focus leaves, whether or not a cell was current.
            bPressTab = False
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "イベント処理 - DataGridView操作以外(一覧表)"

    '**************************************************
    'dgvKikaiIchiranData - RowsAdded
    '
    '処理概要：新規行追加時の処理
    '
    '**************************************************
    Private Sub dgvKikaiIchiranData_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvKikaiIchiranData.RowsAdded
        ' Rows added by the load are skipped. Afterwards every added row reruns all the checks
        ' over the whole grid, not just the new row.
        If bLoad = False Then

            '選択状況チェック
            CheckRowStateAll()

        End If
    End Sub

    '**************************************************
    'dgvKikaiIchiranData_RowsRemoved
    '
    '処理概要：行削除時の処理
    '
    '**************************************************
    Private Sub dgvKikaiIchiranData_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvKikaiIchiranData.RowsRemoved

        '行操作後の選択状況チェック
        CheckRowStateAll()
    End Sub

#End Region

#Region "関数 - （一覧表）カラムの設定"
    ''' <summary>
    ''' MaxColNum becomes count, and ReDim ColCode(MaxColNum) gives indices 0 to count. The loop
    ''' copies only the first count codes, so the last slot stays 0. For example, count = 3 copies
    ''' indices 0 to 2 and leaves ColCode(3) = 0. If iColCode holds fewer than count items, the
    ''' exception is caught and ColCode stays partly filled.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)

        '*************************************************************
        '機能：一覧表の列コードを取得
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        Try
            MaxColNum = count
            ReDim ColCode(MaxColNum)

            Dim i As Integer
            For i = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next

            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try

    End Sub
#End Region


#Region "関数 - （一覧表）データチェック"
    ''' <summary>
    ''' Runs all four row checks over every row. RowsAdded after loading and RowsRemoved call it.
    ''' </summary>
    Private Sub CheckRowStateAll()
        '*************************************************************
        '機能：行の状態をチェックする
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        CheckLeaseShoyuSelectedAll()
        CheckMachineTypeSelectedAll()
        CheckShinsyaSelectedAll()
        CheckLeaseEndOver19MonthsAll()
    End Sub


    Private Sub CheckLeaseShoyuSelected(ByRef dgv As DataGridView, ByVal RowIndex As Integer)

        '*************************************************************
        '機能：任意の行のリース／保有の取得先名を参照可能にする・不可にする
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        Try
            Dim i As Integer

            'オペレータが戦略なら無視
            If PrefCode = 31 Then
                Exit Sub
            End If

            ' A numeric value in column "5" becomes i. Empty or non-numeric text gives 0, which
            ' falls into the disabling branches below.
            If Not (dgv("5", RowIndex).Value Is Nothing) And IsNumeric(dgv("5", RowIndex).Value) Then
                i = CInt(dgv("5", RowIndex).Value)
            Else
                i = 0
            End If

            Select Case PrefCode
                ' PrefCode 15 is handled on its own. Column "14" opens only when i = 2; otherwise
                ' it turns gray and is emptied, and no other column is touched.
                Case 15
                    If i = 2 Then
                        dgv("14", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    Else
                        dgv("14", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                        dgv("14", RowIndex).Value = ""
                    End If
                    Exit Sub
            End Select

            ' Codes 20 and 24 skip column "6". For the other codes, "6" opens for i = 1, 5, 6 or 7
            ' and otherwise turns gray and is emptied.
            If Not (PrefCode = 15) And Not (PrefCode = 20) And Not (PrefCode = 24) Then
                If PrefCode <> 20 AndAlso _
                        (i = 1 Or i = 5 Or i = 6 Or i = 7) Then
                    dgv("6", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                Else
                    dgv("6", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("6", RowIndex).Value = ""
                End If
            End If

            ' For i = 2, 3 or 4, columns "7" and "8" open, along with the purchase columns for the
            ' PrefCode. Any other value grays them and resets them: text columns "18", "7" and "8"
            ' to "", columns "19", "34" and "10" to 0, and those last three to read-only. For
            ' example, PrefCode 9 with i = 0 gives "18" = "" and "34" = 0 read-only.
            If i = 2 Or i = 3 Or i = 4 Then
                If PrefCode = 103 Or PrefCode = 108 Or PrefCode = 12 Or PrefCode = 38 Or PrefCode = 19 Then
                    '購入先名を参照可にする
                    dgv("18", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    '購入金額を参照可にする
                    dgv("19", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    dgv("19", RowIndex).ReadOnly = False

                ElseIf PrefCode = 9 Then
                    '購入先名を参照可にする
                    dgv("18", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    '購入金額を参照可にする
                    dgv("34", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    dgv("34", RowIndex).ReadOnly = False

                ElseIf PrefCode = 27 Or PrefCode = 28 Or PrefCode = 29 Or PrefCode = 33 Or PrefCode = 30 Or PrefCode = 25 Or PrefCode = 18 Or PrefCode = 26 Then
                    '出品元名を使用可にする
                    dgv("10", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    dgv("10", RowIndex).ReadOnly = False
                End If

                ' This check is separate from the chain above. For PrefCodes 27, 28 and 30, both
                ' column "10" and column "34" change together.
                If PrefCode = 13 Or PrefCode = 27 Or PrefCode = 28 Or PrefCode = 36 Or PrefCode = 30 Or PrefCode = 16 Or PrefCode = 39 Or PrefCode = 11 Then
                    dgv("34", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                    dgv("34", RowIndex).ReadOnly = False
                End If

                ' Columns "7" and "8" only change color, never ReadOnly. Their gray state is
                ' enforced by the color checks in CellBeginEdit and the double-click handler.
                dgv("7", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                dgv("8", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
            Else
                If PrefCode = 103 Or PrefCode = 108 Or PrefCode = 12 Or PrefCode = 38 Or PrefCode = 19 Then
                    '購入先名を参照不可にする
                    dgv("18", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("18", RowIndex).Value = ""
                    '購入金額を参照不可にする
                    dgv("19", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("19", RowIndex).Value = 0
                    dgv("19", RowIndex).ReadOnly = True

                ElseIf PrefCode = 9 Then
                    '購入先名を参照不可にする
                    dgv("18", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("18", RowIndex).Value = ""
                    '購入金額を参照不可にする
                    dgv("34", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("34", RowIndex).Value = 0
                    dgv("34", RowIndex).ReadOnly = True

                ElseIf PrefCode = 27 Or PrefCode = 28 Or PrefCode = 29 Or PrefCode = 33 Or PrefCode = 30 Or PrefCode = 25 Or PrefCode = 18 Or PrefCode = 26 Then
                    '出品元名参照不可にする
                    dgv("10", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("10", RowIndex).Value = 0
                    dgv("10", RowIndex).ReadOnly = True
                End If

                If PrefCode = 13 Or PrefCode = 27 Or PrefCode = 28 Or PrefCode = 36 Or PrefCode = 30 Or PrefCode = 16 Or PrefCode = 39 Or PrefCode = 11 Then
                    dgv("34", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                    dgv("34", RowIndex).Value = 0
                    dgv("34", RowIndex).ReadOnly = True
                End If

                dgv("7", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                dgv("7", RowIndex).Value = ""
                dgv("8", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                dgv("8", RowIndex).Value = ""
            End If
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    Private Sub CheckLeaseShoyuSelectedAll()

        '*************************************************************
        '機能：全行のリース／保有の取得先名を参照可能にする・不可にする
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        Try
            '''Start:オペレータが戦略なら無視
            If PrefCode = 31 Then
                Exit Sub
            End If
            ' Applies the single-row rule to each row index in turn. Catching here stops the pass
            ' at the first row that throws.
            For i As Integer = 0 To dgvKikaiIchiranData.Rows.Count - 1
                CheckLeaseShoyuSelected(dgvKikaiIchiranData, i)
            Next i
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    Private Sub CheckShinsyaSelected(ByRef dgv As DataGridView, ByVal RowIndex As Integer)

        '*************************************************************
        '機能：任意の行の新車/未入荷かの状態を参照可能にする・不可にする
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        Try
            Dim iShinsya As Integer
            Dim iMachineType As Integer

            ' Only PrefCodes 33 and 5 use column "9" this way; other codes return before any cell
            ' is read.
            If PrefCode <> 33 AndAlso PrefCode <> 5 Then
                Exit Sub
            End If

            ' Columns "49" and "1" are read as integers, and empty or non-numeric values count as
            ' 0.
            If Not (dgv("49", RowIndex).Value Is Nothing) And IsNumeric(dgv("49", RowIndex).Value) Then
                iShinsya = CInt(dgv("49", RowIndex).Value)
            Else
                iShinsya = 0
            End If

            If Not (dgv("1", RowIndex).Value Is Nothing) And IsNumeric(dgv("1", RowIndex).Value) Then
                iMachineType = CInt(dgv("1", RowIndex).Value)
            Else
                iMachineType = 0
            End If

            ' For PrefCode 33, machine type 5 grays column "9" whatever "49" holds.
            If iMachineType = 5 And PrefCode = 33 Then
                dgv("9", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                Exit Sub
            End If

            ' Column "49" = 1 grays "9". Otherwise PrefCode 33 with an empty or 0 machine type
            ' grays it too, and everything else opens it. For example, PrefCode 5 with "49" = 2
            ' and "1" empty gives Window. A grayed "9" keeps its value here.
            If iShinsya = 1 Then
                '新車を参照不可にする
                dgv("9", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
            Else
                If iMachineType = 0 And PrefCode = 33 Then
                    '新車を参照不可にする
                    dgv("9", RowIndex).Style.BackColor = System.Drawing.SystemColors.AppWorkspace
                Else
                    '新車を参照可にする
                    dgv("9", RowIndex).Style.BackColor = System.Drawing.SystemColors.Window
                End If

            End If
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    Private Sub CheckShinsyaSelectedAll()
        '*************************************************************
        '機能：全行の新車/ S という状態を参照可能にする・不可にする
        '
        '戻り：なし
        '
        '備考：
        '*************************************************************
        Try
            ' Same gate as the single-row routine, so other codes skip the loop entirely.
            If PrefCode <> 33 AndAlso PrefCode <> 5 Then
                Exit Sub
            End If

            For i As Integer = 0 To dgvKikaiIchiranData.Rows.Count - 1
                CheckShinsyaSelected(dgvKikaiIchiranData, i)
            Next i
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

#End Region

End Class
