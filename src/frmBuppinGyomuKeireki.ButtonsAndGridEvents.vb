Option Strict Off
Option Explicit On

Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

#Region "ボタン"
    '全部印刷する／全部印刷しない（表示されている行の印刷欄。印刷するのは入力のある行だけ）
    Private Sub btnPrintAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintAll.Click, btnNotPrintAll.Click
        ' Both buttons share this handler: "1" (print) comes from btnPrintAll and "2" (don't
        ' print) from btnNotPrintAll, the same two values the print cell toggles between in
        ' CellMouseUp.
        Dim sFlag As String = If(sender Is btnPrintAll, "1", "2")
        ' The BUPPIN sheet uses its own print column, and any other MakeSheet value uses the GYOMU
        ' one.
        Dim sCol As String = If(MakeSheet = BUPPIN, COL_BUPPIN_CHECKPRINT, COL_GYOMU_CHECKPRINT)
        Dim bData As Boolean

        With dgvBuppinGyomuKeirekiData
            ' Commits the cell being edited, so text still in the editor counts when rows are
            ' checked for data below.
            .EndEdit()
            ' Stops at Rows.Count - 2, so the grid's last row is never examined or changed.
            For i As Integer = 0 To .Rows.Count - 2
                '入力のある行か（Excel出力(入力画面の形式)と同じ見方）
                bData = False
                For c As Integer = 0 To .Columns.Count - 1
                    ' Checkbox columns are skipped because they always hold "1" or "2" from
                    ' DefaultValuesNeeded, so only typed text marks a row as used;
                    ' Convert.ToString turns Nothing into "", so empty cells don't count.
                    If .Columns(c).Visible AndAlso Not TypeOf .Columns(c) Is DataGridViewCheckBoxColumn AndAlso Len(Convert.ToString(.Item(c, i).Value)) > 0 Then bData = True
                Next
                ' Hidden rows are never changed. "2" is set on every visible row, but "1" only on
                ' visible rows with data; for example, a visible empty row keeps its old value on
                ' print-all.
                If .Rows(i).Visible AndAlso (bData OrElse sFlag = "2") Then .Item(sCol, i).Value = sFlag
            Next
        End With
        ' Marks the form as changed even if no cell value actually changed.
        bEdit = True
    End Sub

    'Excelに出力する（出力形式を選んでもらう）
    Private Sub btnOutputExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOutputExcel.Click
        Try
            dgvBuppinGyomuKeirekiData.EndEdit()
            ' The mode returned by SelectMode picks the layout; any other result outputs nothing,
            ' and errors are dropped silently by the empty Catch.
            Select Case SelectMode(12, If(MakeSheet = BUPPIN, 1206, 1207))
                Case WINDOW_FORMAT
                    OutputExcel_WindowFormat()
                Case JISSEKI_FORMAT
                    OutputExcel_JissekiFormat()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    '実績調書への貼り付け用データコピー
    Private Sub btnCopyJissekiFormat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyJissekiFormat.Click
        dgvBuppinGyomuKeirekiData.EndEdit()
        ' Shares the Jisseki output routine with the Excel button and passes True to it.
        OutputExcel_JissekiFormat(True)
    End Sub

    'Excel出力(入力画面の形式)：表示されている列と行をそのまま出力する
    Private Sub OutputExcel_WindowFormat()
        Dim ExcObj As Excel.Application = Nothing
        Dim ExcSheet As Excel.Worksheet = Nothing
        Dim ExcCol As Integer
        Dim ExcRow As Integer
        Dim bData As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Excel is kept hidden while the cells are filled and shown only at the end.
            ExcObj = CreateObject("Excel.Application")
            ExcObj.Application.Visible = False
            ExcSheet = ExcObj.Workbooks.Add().Worksheets(1)
            ' Excel sheet names allow at most 31 characters, so the title is cut to fit.
            ExcSheet.Name = Strings.Left(sDlgTitle, 31)

            With dgvBuppinGyomuKeirekiData
                ' ExcCol counts only visible columns, so hidden ones leave no gap: if columns 0, 2
                ' and 3 are visible, they go to Excel columns 1, 2 and 3, and header line breaks
                ' are removed.
                ExcCol = 0
                For c As Integer = 0 To .Columns.Count - 1
                    If .Columns(c).Visible Then
                        ExcCol += 1
                        ExcSheet.Cells(1, ExcCol) = Replace(.Columns(c).HeaderText, vbCrLf, "")
                    End If
                Next
                '表示されていて入力のある行
                ExcRow = 1
                ' Uses the same row test as btnPrintAll_Click; ExcRow starts at 1, so the first
                ' exported row lands on sheet row 2 under the headers.
                For r As Integer = 0 To .Rows.Count - 2
                    bData = False
                    For c As Integer = 0 To .Columns.Count - 1
                        If .Columns(c).Visible AndAlso Not TypeOf .Columns(c) Is DataGridViewCheckBoxColumn AndAlso Len(Convert.ToString(.Item(c, r).Value)) > 0 Then bData = True
                    Next
                    If .Rows(r).Visible AndAlso bData Then
                        ExcRow += 1
                        ExcCol = 0
                        For c As Integer = 0 To .Columns.Count - 1
                            If .Columns(c).Visible Then
                                ExcCol += 1
                                If TypeOf .Columns(c) Is DataGridViewCheckBoxColumn Then
                                    ' Checkbox columns become "○" for "1" and blank for "2" or any
                                    ' other value.
                                    ExcSheet.Cells(ExcRow, ExcCol) = If(CStr(.Item(c, r).Value) = "1", "○", "")
                                Else
                                    ' FormattedValue exports the text as displayed, and CRLF
                                    ' becomes LF, the line break Excel uses inside a cell.
                                    ExcSheet.Cells(ExcRow, ExcCol) = Replace(CStr(.Item(c, r).FormattedValue), vbCrLf, vbLf)
                                End If
                            End If
                        Next
                    End If
                Next
            End With

            ' The workbook is left open for the user; Finally releases only the COM references,
            ' not the Excel process.
            ExcObj.Application.Visible = True
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("Excel出力中にエラーが発生しました。　" & ex.Message, _
                            "Excel出力", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If ExcObj IsNot Nothing Then
                Try
                    ' Excel is still hidden only if the failure came before it was shown, so a
                    ' visible workbook is never closed; DisplayAlerts off stops Quit from asking
                    ' to save.
                    If ExcObj.Visible = False Then
                        ExcObj.DisplayAlerts = False
                        ExcObj.Quit()
                    End If
                Catch
                End Try
            End If
        Finally
            ' Releasing the sheet and application wrappers lets the hidden Excel instance exit
            ' after Quit.
            If ExcSheet IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(ExcSheet) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcSheet)
            If ExcObj IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(ExcObj) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcObj)
        End Try
    End Sub
#End Region

#Region "表のイベント"
    '金額・日付の列名か
    Private Function IsPriceCol(ByVal ColName As String) As Boolean
        Return ColName = COL_BUPPIN_ITAKUPRICE OrElse ColName = COL_GYOMU_ITAKUPRICE
    End Function

    Private Function IsDateCol(ByVal ColName As String) As Boolean
        Select Case ColName
            Case COL_BUPPIN_SUPPLYDATE, COL_BUPPIN_CONTRACTDATE, COL_GYOMU_CHAKKODATE, COL_GYOMU_FINISHDATE, COL_GYOMU_CONTRACTDATE
                Return True
        End Select
        Return False
    End Function

    Private Sub dgvBuppinGyomuKeirekiData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvBuppinGyomuKeirekiData.CellBeginEdit
        With dgvBuppinGyomuKeirekiData
            ' For a price column, the previous value is kept in dOldPrice, or 0 when it isn't
            ' numeric, and bEditPrice is raised for the edit.
            If IsPriceCol(.Columns(e.ColumnIndex).Name) Then
                '編集中は桁区切りなしで表示する
                bEditPrice = True
                If IsNumeric(.Item(e.ColumnIndex, e.RowIndex).Value) Then
                    dOldPrice = CDec(.Item(e.ColumnIndex, e.RowIndex).Value)
                Else
                    dOldPrice = 0
                End If
            ElseIf IsDateCol(.Columns(e.ColumnIndex).Name) Then
                ' The text before editing is stored so CellEndEdit can tell whether the date
                ' changed and restore it when conversion gives nothing.
                sOldDate = CStr(.Item(e.ColumnIndex, e.RowIndex).Value)
            End If
        End With
        ' Starting an edit can scroll the panel, so it is put back at CurrentPoint;
        ' AutoScrollPosition is set with positive offsets, hence the sign flip.
        Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        '印刷欄は今のチェックから編集を始める（押すとこれが切り替わる）
        BeginEditCheckCell(dgvBuppinGyomuKeirekiData, e)
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellEndEdit
        Try
            With dgvBuppinGyomuKeirekiData.Item(e.ColumnIndex, e.RowIndex)
                ' Only a String value is converted, which is what the editor leaves; commas and
                ' spaces are stripped, and negative or non-numeric text becomes "". With rdoYen
                ' checked, "1,234,000" becomes 1234 (thousand-yen units); otherwise "1234" stays
                ' 1234.
                If IsPriceCol(.OwningColumn.Name) Then
                    bEditPrice = False
                    '入力された文字だけを千円単位の数値にする（円入力は1000で割る）
                    If TypeOf .Value Is String Then
                        Dim s As String = Replace(Trim(.Value), ",", "")
                        If IsNumeric(s) AndAlso CDec(s) >= 0 Then
                            If rdoYen.Checked Then
                                .Value = CDec(s) / 1000
                            Else
                                .Value = CDec(s)
                            End If
                        Else
                            .Value = ""
                        End If
                    End If
                ElseIf IsDateCol(.OwningColumn.Name) AndAlso Not bDoubleClick Then
                    If Convert.ToString(.Value) <> sOldDate Then
                        If Len(Convert.ToString(.Value)) > 0 Then
                            .Value = ChangeJpDateShort(CStr(.Value))
                            If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                        End If
                        CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, e.ColumnIndex, e.RowIndex)
                        ShowKeirekiInPeriod()
                    End If
                ElseIf .OwningColumn.Name = COL_BUPPIN_PREFNAME OrElse .OwningColumn.Name = COL_GYOMU_PREFNAME Then
                    '都道府県は番号でも名前でも入力でき、確定した値を都道府県名にする（空・該当なしは空白）
                    .Value = If(IsNumeric(.Value), ConvertPrefName(CLng(.Value)), ConvertPrefName(CStr(.Value)))
                End If
            End With
            ' Both key flags are cleared at the end of every edit.
            bUsedF4 = False
            bKeyPress = False
        Catch ex As Exception
        End Try
    End Sub

    '日付の列はダブルクリックで日付入力画面（年月だけの入力もできる）
    Private Sub dgvBuppinGyomuKeirekiData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellDoubleClick
        Dim bCancel As Boolean
        Dim sDate As String
        Dim bYearMonth As Boolean

        Try
            ' Header cells have index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            If Not IsDateCol(dgvBuppinGyomuKeirekiData.Columns(e.ColumnIndex).Name) Then Exit Sub

            '編集中の文字は CellEndEdit で日付に直して確定する（Mono は表示の年月「R05/03」をそのまま値にする）
            dgvBuppinGyomuKeirekiData.EndEdit()
            ' Stops CellEndEdit from converting the date a second time; Finally clears it again
            ' even on error.
            bDoubleClick = True
            With dgvBuppinGyomuKeirekiData.Item(e.ColumnIndex, e.RowIndex)
                ' When bCancel comes back True, the cell keeps its value.
                sDate = SelectDate(CStr(.Value), 0, 1, 0, bCancel)
                If Not bCancel Then
                    ' YearMonthStyle is saved and restored around the conversion, so the
                    ' conversion can't leave that shared setting changed.
                    bYearMonth = YearMonthStyle
                    .Value = ConvertToDateFromNumShort(sDate)
                    YearMonthStyle = bYearMonth
                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, e.ColumnIndex, e.RowIndex)
                    ShowKeirekiInPeriod()
                End If
            End With
        Catch ex As Exception
        Finally
            bDoubleClick = False
        End Try
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellClick
        ' A click on the header row (index -1) commits any open edit.
        If e.RowIndex < 0 Then dgvBuppinGyomuKeirekiData.EndEdit()
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellContentClick
        'チェックボックス自体が押された（セルが自分で切り替え、すぐ値にする）
        bPressCellCheck = True
        If TypeOf dgvBuppinGyomuKeirekiData(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then dgvBuppinGyomuKeirekiData.EndEdit()
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvBuppinGyomuKeirekiData.CellMouseDown
        ' Records where the press started; CellMouseUp acts only if the release is in the same
        ' cell.
        bDrag = True
        iClickedRow = e.RowIndex
        iClickedColumn = e.ColumnIndex
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            With dgvBuppinGyomuKeirekiData.Item(e.ColumnIndex, e.RowIndex)
                ' True when the press hits the checkbox glyph, which the cell toggles on its own.
                bPressCellCheck = TypeOf .OwningColumn Is DataGridViewCheckBoxColumn AndAlso .ContentBounds.Contains(e.Location)
            End With
        End If
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvBuppinGyomuKeirekiData.CellMouseMove
        'ほかのセルへドラッグした
        If bDrag AndAlso (e.RowIndex <> iClickedRow OrElse e.ColumnIndex <> iClickedColumn) Then bPressCellCheck = True
    End Sub

    '印刷欄はセルのどこを押しても切り替える
    Private Sub dgvBuppinGyomuKeirekiData_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvBuppinGyomuKeirekiData.CellMouseUp
        Try
            bDrag = False
            ' Only a left-button release inside a cell counts, and only in the same cell as the
            ' press.
            If e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex <> iClickedRow OrElse e.ColumnIndex <> iClickedColumn Then Exit Sub

            With dgvBuppinGyomuKeirekiData
                Select Case .Columns(e.ColumnIndex).Name
                    Case COL_BUPPIN_CHECKPRINT, COL_GYOMU_CHECKPRINT
                        If Not bPressCellCheck Then
                            .EndEdit()
                            ' Pressing anywhere else in the print cell toggles it by hand: "1"
                            ' becomes "2", and any other value, including empty, becomes "1".
                            .Item(e.ColumnIndex, e.RowIndex).Value = If(CStr(.Item(e.ColumnIndex, e.RowIndex).Value) = "1", "2", "1")
                        End If
                End Select
            End With
            ' Cleared so the next click starts fresh.
            bPressCellCheck = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellValueChanged
        ' Changes made while bLoad is set are not treated as user edits.
        If Not bLoad Then bEdit = True
        '確定した True/False は "1"/"2" に戻す
        KeepCellValue(dgvBuppinGyomuKeirekiData, e)
    End Sub

    'チェックボックスとコンボボックスは選んだらすぐ値にする
    Private Sub dgvBuppinGyomuKeirekiData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvBuppinGyomuKeirekiData.CurrentCellDirtyStateChanged
        With dgvBuppinGyomuKeirekiData
            ' Committing at once makes CellValueChanged fire as soon as a checkbox or combo choice
            ' is made, not when the cell is left.
            If .IsCurrentCellDirty AndAlso (TypeOf .CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf .CurrentCell Is DataGridViewComboBoxCell) Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
                bEdit = True
            End If
        End With
    End Sub

    '新しい行の印刷欄と日にちナシ欄
    Private Sub dgvBuppinGyomuKeirekiData_DefaultValuesNeeded(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles dgvBuppinGyomuKeirekiData.DefaultValuesNeeded
        ' New rows start at "2" in the print and no-day columns: three columns for BUPPIN and four
        ' otherwise.
        Dim sCols() As String
        If MakeSheet = BUPPIN Then
            sCols = {COL_BUPPIN_CHECKPRINT, COL_BUPPIN_SUPPLYDATE_NODAY, COL_BUPPIN_CONTRACTDATE_NODAY}
        Else
            sCols = {COL_GYOMU_CHECKPRINT, COL_GYOMU_CHAKKODATE_NODAY, COL_GYOMU_FINISHDATE_NODAY, COL_GYOMU_CONTRACTDATE_NODAY}
        End If
        For Each sCol As String In sCols
            e.Row.Cells(sCol).Value = "2"
        Next
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvBuppinGyomuKeirekiData.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' Delete clears through dgvDelete, and Handled suppresses the grid's own handling.
                dgvDelete()
                e.Handled = True
            Case Keys.Back
                ' Backspace clears, then reopens the editor so typing can continue in the same
                ' cell.
                dgvDelete()
                If dgvBuppinGyomuKeirekiData.CurrentCell IsNot Nothing Then dgvBuppinGyomuKeirekiData.BeginEdit(True)
                e.Handled = True
            Case Keys.Enter
                ' Enter moves right instead of down; Shift+Enter keeps the grid's default
                ' behaviour.
                If Not e.Shift Then
                    MoveCellRight(dgvBuppinGyomuKeirekiData)
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvBuppinGyomuKeirekiData.Leave
        ' Commits any open edit and clears the current cell, so no cell stays in edit mode after
        ' focus leaves the grid.
        dgvBuppinGyomuKeirekiData.EndEdit()
        dgvBuppinGyomuKeirekiData.CurrentCell = Nothing
    End Sub
#End Region

End Class
