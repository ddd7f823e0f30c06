' Implements copy, paste, delete and row insertion for the grid dgvBuppinGyomuKeirekiData, with
' the edit menu, context menu and toolbar all routed to the same handlers. dgvGetClipboard turns
' the selected range into tab-separated text with one CRLF-terminated line per visible row, and
' dgvPaste parses such text back into the grid, adding rows when needed and converting values per
' column. The two routines share a value format: the day and print flag columns become "○" or an
' empty field on copy and "1" or "2" on paste, and multi-line text is quoted on copy and unquoted
' on paste. They also share the form field sNoDayFlag, which a single date cell copy sets and a
' single value paste reads. Each handler acts on a focused TextBox directly, or calls the grid
' routine when the grid is active.
Option Strict Off
Option Explicit On

Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds clipboard text from the range between the start and end rows and columns reported by
    ''' CountSelectedRows and CountSelectedColumns. Each cell in that range is read, and hidden rows
    ''' are skipped. Returns an empty string when nothing is selected or when any exception occurs.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Dim iRow As Integer
        Dim iCol As Integer
        Dim sList As String
        Dim sValue As String
        Dim iStartRow As Integer
        Dim iEndRow As Integer
        Dim iStartColumn As Integer
        Dim iEndColumn As Integer
        Try
            If dgvBuppinGyomuKeirekiData.SelectedCells.Count > 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Accumulates every field followed by a tab; the last tab of each row is replaced
                ' with CRLF after the column loop.
                sList = ""

                '選択範囲の始点と終点を得る
                CountSelectedRows(dgvBuppinGyomuKeirekiData, iStartRow, iEndRow)
                CountSelectedColumns(dgvBuppinGyomuKeirekiData, iStartColumn, iEndColumn)

                With dgvBuppinGyomuKeirekiData
                    For iRow = iStartRow To iEndRow
                        If .Rows(iRow).Visible Then
                            For iCol = iStartColumn To iEndColumn
                                ' Price columns are always copied as their formatted display text
                                ' rather than the raw cell value.
                                If .Columns(iCol).Name = COL_BUPPIN_ITAKUPRICE OrElse .Columns(iCol).Name = COL_GYOMU_ITAKUPRICE Then
                                    If (IsNothing(.Rows(iRow).Cells(iCol).FormattedValue) = False) Then
                                        sValue = .Rows(iRow).Cells(iCol).FormattedValue
                                    Else
                                        sValue = ""
                                    End If
                                Else
                                    ' Date columns use the formatted text only when several cells
                                    ' are selected and no whole row is selected. A single date
                                    ' cell falls through to the raw Value, and its day flag is
                                    ' then captured further down.
                                    If .SelectedCells.Count > 1 AndAlso .SelectedRows.Count <= 0 AndAlso _
                                     (.Columns(iCol).Name = COL_BUPPIN_SUPPLYDATE OrElse .Columns(iCol).Name = COL_BUPPIN_CONTRACTDATE OrElse _
                                     .Columns(iCol).Name = COL_GYOMU_CHAKKODATE OrElse .Columns(iCol).Name = COL_GYOMU_FINISHDATE OrElse _
                                     .Columns(iCol).Name = COL_GYOMU_CONTRACTDATE) Then
                                        If (IsNothing(.Rows(iRow).Cells(iCol).FormattedValue) = False) Then
                                            sValue = .Rows(iRow).Cells(iCol).FormattedValue
                                        Else
                                            sValue = ""
                                        End If
                                    Else
                                        ' With Option Strict Off the raw Value is converted to
                                        ' String implicitly, so a non-string value becomes its
                                        ' string form.
                                        If (IsNothing(.Rows(iRow).Cells(iCol).Value) = False) Then
                                            sValue = .Rows(iRow).Cells(iCol).Value
                                        Else
                                            sValue = ""
                                        End If
                                    End If
                                End If

                                ' Each flag column below writes "○" when its value is numerically
                                ' 1. Otherwise it writes an empty field. Every branch still
                                ' appends a tab, so column positions stay aligned for the paste
                                ' side.
                                Select Case .Columns(iCol).Name
                                    Case COL_BUPPIN_SUPPLYDATE_NODAY
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case COL_BUPPIN_CONTRACTDATE_NODAY
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case COL_GYOMU_CHAKKODATE_NODAY
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case COL_GYOMU_FINISHDATE_NODAY
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case COL_GYOMU_CONTRACTDATE_NODAY
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case COL_BUPPIN_CHECKPRINT, COL_GYOMU_CHECKPRINT
                                        If IsNumeric(sValue) Then
                                            If CType(sValue, Integer) = 1 Then
                                                sList = sList + "○" + vbTab
                                            Else
                                                sList = sList + vbTab
                                            End If
                                        Else
                                            sList = sList + vbTab
                                        End If
                                    Case Else
                                        ' A value with embedded line breaks is wrapped in quotes,
                                        ' with CRLF turned into LF and quotes doubled, so the CRLF
                                        ' row separator stays unambiguous. For example, a"b(CRLF)c
                                        ' becomes "a""b(LF)c". dgvPaste reverses this.
                                        If sValue.IndexOf(vbCrLf) >= 0 Then
                                            sValue = Replace(sValue, vbCrLf, vbLf)
                                            sValue = Replace(sValue, """", """""")
                                            sList = sList + """" + sValue + """" + vbTab
                                        Else
                                            sList = sList + sValue + vbTab
                                        End If

                                        ' When exactly one cell is copied and it is a date column,
                                        ' the companion day flag of that row is stored in
                                        ' sNoDayFlag. A later single value paste can then restore
                                        ' it.
                                        If .SelectedCells.Count = 1 Then
                                            Select Case .Columns(iCol).Name
                                                Case COL_BUPPIN_SUPPLYDATE
                                                    sNoDayFlag = dgvBuppinGyomuKeirekiData.Item(COL_BUPPIN_SUPPLYDATE_NODAY, iRow).Value
                                                Case COL_BUPPIN_CONTRACTDATE
                                                    sNoDayFlag = dgvBuppinGyomuKeirekiData.Item(COL_BUPPIN_CONTRACTDATE_NODAY, iRow).Value
                                                Case COL_GYOMU_CHAKKODATE
                                                    sNoDayFlag = dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_CHAKKODATE_NODAY, iRow).Value
                                                Case COL_GYOMU_FINISHDATE
                                                    sNoDayFlag = dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_FINISHDATE_NODAY, iRow).Value
                                                Case COL_GYOMU_CONTRACTDATE
                                                    sNoDayFlag = dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_CONTRACTDATE_NODAY, iRow).Value
                                            End Select
                                        End If

                                End Select
                            Next

                            '行末のTabをCrLfに入れ替え
                            sList = Strings.Left(sList, sList.LastIndexOf(vbTab)) + vbCrLf
                        End If
                    Next
                End With
                ' Restores the cursor only on the normal path; the Catch branch restores it
                ' separately.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                sList = String.Empty
            End If
            dgvGetClipboard = sList
        Catch excp As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Errors are swallowed here and the caller receives an empty string, the same result
            ' as an empty selection.
            dgvGetClipboard = String.Empty
        End Try

    End Function


    ''' <summary>
    ''' Shared by the menu item, the context menu and the toolbar button. Text boxes use their own
    ''' Paste, and the grid goes through dgvPaste.
    ''' </summary>
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, _
                     ByVal e As System.EventArgs) Handles mnuEditPaste.Click, _
        contMnuPaste.Click, tlbBtnPaste.Click
        If TypeOf (Me.ActiveControl) Is Windows.Forms.TextBox Then
            Dim txt As Windows.Forms.TextBox = CType(Me.ActiveControl(), Windows.Forms.TextBox)
            txt.Paste()
        ElseIf TypeOf (Me.ActiveControl) Is Windows.Forms.DataGridView Then
            dgvPaste()
        End If
    End Sub

    ''' <summary>
    ''' Pastes clipboard text starting at the top-left cell of the current selection. One clipboard
    ''' line is written to each visible row, and tab-separated fields go into consecutive columns.
    ''' Rows are added when the clipboard holds more lines than the selection has visible rows.
    ''' Errors are shown in a message box.
    ''' </summary>
    Private Sub dgvPaste()
        Dim iStartRow As Integer
        Dim iStartColumn As Integer
        Dim iEndRow As Integer
        Dim iEndColumn As Integer
        Dim iRow As Integer
        Dim iRowNum As Integer
        Dim sValue As String
        Dim bTorikeshi As Boolean

        Dim iTotalRowCnt As Integer
        Dim alGetClipLine As ArrayList
        Dim asGetClipArray As String()
        Dim asSeparator As String()
        Dim asSeparate As String()

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            alGetClipLine = New ArrayList()

            ' Splitting on CRLF leaves an empty last element when the text ends with CRLF, and
            ' that element is dropped below. Empty lines elsewhere are kept as one-field rows. For
            ' example, "a(TAB)b(CRLF)c(CRLF)" yields ["a(TAB)b", "c", ""], which gives two rows of
            ' two fields and one field.
            asGetClipArray = Split(Clipboard.GetText(), vbCrLf)
            For iRow = 0 To asGetClipArray.Length - 1
                If iRow < asGetClipArray.Length - 1 Then
                    asSeparator = Split(asGetClipArray(iRow), vbTab)

                    alGetClipLine.Add(asSeparator)

                Else
                    If Len(asGetClipArray(iRow)) > 0 Then
                        asSeparator = Split(asGetClipArray(iRow), vbTab)

                        alGetClipLine.Add(asSeparator)
                    End If

                End If
            Next

            With dgvBuppinGyomuKeirekiData
                ' bTorikeshi is True when whole rows are selected or the current cell is in column
                ' 0. Only then are the day flag columns overwritten by pasted text.
                bTorikeshi = False
                If .SelectedRows.Count > 0 Then bTorikeshi = True
                If Not bTorikeshi Then
                    If .CurrentCell.ColumnIndex = 0 Then bTorikeshi = True
                End If
                CountSelectedRows(dgvBuppinGyomuKeirekiData, iStartRow, iEndRow)
                CountSelectedColumns(dgvBuppinGyomuKeirekiData, iStartColumn, iEndColumn)

                ' Clears and then sets the current cell to the top-left corner of the selection,
                ' so pasting starts there.
                .CurrentCell = Nothing
                .CurrentCell = dgvBuppinGyomuKeirekiData.Item(iStartColumn, iStartRow)

                ' Counts only visible rows, because hidden rows receive no clipboard line.
                iTotalRowCnt = 0
                For iRow = iStartRow To iEndRow
                    If Me.dgvBuppinGyomuKeirekiData.Rows(iRow).Visible = True Then iTotalRowCnt += 1
                Next iRow

                ' When the clipboard has more lines than the selection has visible rows, iEndRow
                ' is pushed down over existing visible rows, stopping before the grid's last row.
                ' For example, with 1 visible selected row, 3 lines, and visible rows below,
                ' iEndRow stops at the second visible row under the selection.
                If iTotalRowCnt < alGetClipLine.Count Then
                    For iRow = iEndRow + 1 To .Rows.Count - 2
                        If Me.dgvBuppinGyomuKeirekiData.Rows(iRow).Visible = True Then
                            iTotalRowCnt += 1
                            If iTotalRowCnt = alGetClipLine.Count Then
                                iEndRow = iRow
                                Exit For
                            End If
                        End If
                    Next iRow
                End If

                ' A paste that starts on the grid's last row first adds a row to write into.
                If iStartRow = .Rows.Count - 1 Then .Rows.Add()

                ' If existing rows still fall short, the missing number of rows is added. iEndRow
                ' then becomes the second-to-last row. For example, a count of 2 against 5 lines
                ' adds 3 rows.
                If iTotalRowCnt < alGetClipLine.Count Then
                    For iRow = 0 To alGetClipLine.Count - iTotalRowCnt - 1
                        .Rows.Add()
                    Next
                    iEndRow = .Rows.Count - 2
                End If

                ' From here iTotalRowCnt is the index of the next clipboard line to write.
                iTotalRowCnt = 0
                For iRow = iStartRow To iEndRow
                    If .Rows(iRow).Visible Then
                        ' Stops when the row index passes the grid or every clipboard line has
                        ' been used.
                        If iRow > .Rows.Count - 1 OrElse iTotalRowCnt > alGetClipLine.Count - 1 Then
                            Exit For
                        End If
                        asSeparate = alGetClipLine(iTotalRowCnt)
                        ' iRowNum is the field offset within the line. Fields that would land
                        ' beyond the last grid column are discarded.
                        For iRowNum = 0 To asSeparate.Length - 1
                            If iStartColumn + iRowNum > .Columns.Count - 1 Then Exit For
                            sValue = asSeparate(iRowNum).ToString

                            ' Reverses the quoting done on copy, and only for values containing
                            ' LF. LF becomes CRLF, the surrounding quotes are removed and doubled
                            ' quotes are halved. For example, "a""b(LF)c" becomes a"b(CRLF)c.
                            If sValue.IndexOf(ControlChars.Lf) >= 0 Then
                                sValue = Replace(sValue, vbLf, vbCrLf)
                                If Len(sValue) >= 2 AndAlso sValue.StartsWith("""") AndAlso sValue.EndsWith("""") Then
                                    ' The value starts with a quote, so IndexOf returns 0 and this
                                    ' keeps every character except the first.
                                    sValue = Strings.Right(sValue, Len(sValue) - sValue.IndexOf("""") - 1)
                                    sValue = Strings.Left(sValue, sValue.LastIndexOf(""""))
                                    sValue = Replace(sValue, """""", """", 1, -1)
                                End If
                            End If

                            ' sNoDayFlag survives only when the clipboard holds exactly one line
                            ' with one field. This pairs it with the single-cell copy that set it.
                            If Not alGetClipLine.Count = 1 OrElse Not asSeparate.Length = 1 Then
                                sNoDayFlag = ""
                            End If

                            ' Chooses the conversion by the destination column's name, not the
                            ' source column.
                            Select Case .Columns(iStartColumn + iRowNum).Name
                                Case COL_BUPPIN_SUPPLYDATE
                                    ' Date columns are converted with ChangeJpDateShort and
                                    ' checked with CheckInputYearMonthDate. A saved flag of "1" or
                                    ' "2" is then written to the matching day flag column.
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = mdlInputDate.ChangeJpDateShort(sValue)
                                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, iStartColumn + iRowNum, iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        dgvBuppinGyomuKeirekiData.Item(COL_BUPPIN_SUPPLYDATE_NODAY, iRow).Value = sNoDayFlag
                                    End If
                                Case COL_BUPPIN_CONTRACTDATE
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = mdlInputDate.ChangeJpDateShort(sValue)
                                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, iStartColumn + iRowNum, iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        dgvBuppinGyomuKeirekiData.Item(COL_BUPPIN_CONTRACTDATE_NODAY, iRow).Value = sNoDayFlag
                                    End If
                                ' Day flag columns are written only when bTorikeshi is set. Any
                                ' non-empty text, such as the "○" produced on copy, becomes "1",
                                ' and an empty field becomes "2".
                                Case COL_BUPPIN_SUPPLYDATE_NODAY
                                    If bTorikeshi Then
                                        If Len(sValue) > 0 Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                        End If
                                    End If
                                Case COL_BUPPIN_CONTRACTDATE_NODAY
                                    If bTorikeshi Then
                                        If Len(sValue) > 0 Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                        End If
                                    End If
                                Case COL_GYOMU_CHAKKODATE
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = mdlInputDate.ChangeJpDateShort(sValue)
                                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, iStartColumn + iRowNum, iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_CHAKKODATE_NODAY, iRow).Value = sNoDayFlag
                                    End If
                                Case COL_GYOMU_FINISHDATE
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = mdlInputDate.ChangeJpDateShort(sValue)
                                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, iStartColumn + iRowNum, iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_FINISHDATE_NODAY, iRow).Value = sNoDayFlag
                                    End If
                                Case COL_GYOMU_CONTRACTDATE
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = mdlInputDate.ChangeJpDateShort(sValue)
                                    CheckInputYearMonthDate(dgvBuppinGyomuKeirekiData, iStartColumn + iRowNum, iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_CONTRACTDATE_NODAY, iRow).Value = sNoDayFlag
                                    End If
                                Case COL_GYOMU_CHAKKODATE_NODAY
                                    If bTorikeshi Then
                                        If Len(sValue) > 0 Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                        End If
                                    End If
                                Case COL_GYOMU_FINISHDATE_NODAY
                                    If bTorikeshi Then
                                        If Len(sValue) > 0 Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                        End If
                                    End If
                                Case COL_GYOMU_CONTRACTDATE_NODAY
                                    If bTorikeshi Then
                                        If Len(sValue) > 0 Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                        End If
                                    End If
                                ' Numeric text is passed to ConvertPrefName as a Long, and other
                                ' text is passed as a string.
                                Case COL_BUPPIN_PREFNAME, COL_GYOMU_PREFNAME
                                    If IsNumeric(sValue) Then
                                        dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = ConvertPrefName(CType(sValue, Long))
                                    Else
                                        dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = ConvertPrefName(sValue)
                                    End If
                                ' Price text is trimmed and stripped of CRLF before parsing. When
                                ' rdoYen is checked, the value is divided by 1000, so 25000 is
                                ' stored as 25. Negative or non-numeric input clears the cell.
                                Case COL_BUPPIN_ITAKUPRICE, COL_GYOMU_ITAKUPRICE
                                    sValue = Trim(sValue)
                                    sValue = Replace(sValue, vbCrLf, "")
                                    If IsNumeric(sValue) AndAlso CType(sValue, Decimal) >= 0 Then
                                        If rdoYen.Checked Then
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = CType(sValue, Decimal) / 1000
                                        Else
                                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = CType(sValue, Decimal)
                                        End If
                                    Else
                                        dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = ""
                                    End If
                                ' Print flag columns follow the same non-empty to "1", empty to
                                ' "2" rule, but are always written regardless of bTorikeshi.
                                Case COL_BUPPIN_CHECKPRINT, COL_GYOMU_CHECKPRINT
                                    If Len(sValue) > 0 Then
                                        dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "1"
                                    Else
                                        dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = "2"
                                    End If
                                Case Else
                                    dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Value = sValue
                            End Select
                            ' Selects each written cell so the pasted area ends up highlighted.
                            dgvBuppinGyomuKeirekiData.Item(iStartColumn + iRowNum, iRow).Selected = True
                        Next
                        ' Advances to the next clipboard line only after a visible row has been
                        ' filled.
                        iTotalRowCnt += 1
                    End If

                Next

            End With

            ' Commits any cell left in edit mode by the value assignments.
            dgvBuppinGyomuKeirekiData.EndEdit()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch excp As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Unlike copy and delete, paste reports the exception message to the user.
            System.Windows.Forms.MessageBox.Show(excp.Message, "貼り付け", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selected text in a focused TextBox, or clears selected cells through dgvDelete
    ''' when the grid is active.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles mnuEditDelete.Click, _
        contMnuDelete.Click, tlbBtnDelete.Click
        '削除処理を実行
        If TypeOf (Me.ActiveControl) Is Windows.Forms.TextBox Then
            Dim txt As Windows.Forms.TextBox = CType(Me.ActiveControl(), Windows.Forms.TextBox)
            txt.SelectedText = ""
        ElseIf TypeOf (Me.ActiveControl) Is Windows.Forms.DataGridView Then
            dgvDelete()
        End If
    End Sub

    ''' <summary>
    ''' Clears every selected cell in visible rows. Prefecture columns become an empty string, and
    ''' print flag columns become "2", the same value paste uses for an empty field. All other
    ''' columns become String.Empty. Exceptions are swallowed after the cursor is restored.
    ''' </summary>
    Private Sub dgvDelete()
        Dim Value As Windows.Forms.DataGridViewCell
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            For Each Value In dgvBuppinGyomuKeirekiData.SelectedCells
                If Me.dgvBuppinGyomuKeirekiData.Rows(Value.RowIndex).Visible = True Then
                    Select Case dgvBuppinGyomuKeirekiData.Columns(Value.ColumnIndex).Name
                        Case COL_BUPPIN_PREFNAME, COL_GYOMU_PREFNAME
                            Value.Value = ""
                        Case COL_BUPPIN_CHECKPRINT, COL_GYOMU_CHECKPRINT
                            Value.Value = "2"
                        Case Else

                            Value.Value = String.Empty
                    End Select
                End If
            Next
            ' Commits the cleared values so the grid does not keep a pending edit.
            dgvBuppinGyomuKeirekiData.EndEdit()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch excp As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Inserts as many new rows as there are visible rows in the selection, placed above the first
    ''' visible selected row. For example, with visible rows 3 to 5 selected, three rows are
    ''' inserted at index 3, and the old rows move to 6 to 8.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, _
        contMnuInsertRow.Click, tlbBtnInsertRow.Click
        Dim iStartRow As Integer
        Dim iRowCount As Integer
        Dim iCnt As Integer
        Dim iRow As Integer
        Dim iTotalRowCnt As Integer

        Try
            ' Without a current cell there is no insertion point, so the user is warned and
            ' nothing changes.
            If dgvBuppinGyomuKeirekiData.CurrentCell Is Nothing Then
                System.Windows.Forms.MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            iTotalRowCnt = 0
            ' iRowCount receives the end row index of the selection, not a count.
            CountSelectedRows(dgvBuppinGyomuKeirekiData, iStartRow, iRowCount)

            For iRow = iStartRow To iRowCount
                If Me.dgvBuppinGyomuKeirekiData.Rows(iRow).Visible = True Then iTotalRowCnt += 1
            Next iRow

            For iRow = iStartRow To iRowCount
                If Me.dgvBuppinGyomuKeirekiData.Rows(iRow).Visible = True Then
                    ' Each Insert at the same index pushes the previous new row down. Every new
                    ' row has its print flag column set to "2" for the sheet type chosen by
                    ' MakeSheet.
                    For iCnt = 0 To iTotalRowCnt - 1
                        dgvBuppinGyomuKeirekiData.Rows.Insert(iRow)
                        If MakeSheet = BUPPIN Then
                            dgvBuppinGyomuKeirekiData.Item(COL_BUPPIN_CHECKPRINT, iRow).Value = "2"
                        ElseIf MakeSheet = GYOMU Then
                            dgvBuppinGyomuKeirekiData.Item(COL_GYOMU_CHECKPRINT, iRow).Value = "2"
                        End If
                    Next
                    ' Leaves the loop after the first visible row, so iRow still holds the
                    ' insertion index used below.
                    Exit For
                End If
            Next iRow

            ' Keeps the current column and moves the current cell to the topmost inserted row.
            dgvBuppinGyomuKeirekiData.CurrentCell = dgvBuppinGyomuKeirekiData.Item(dgvBuppinGyomuKeirekiData.CurrentCell.ColumnIndex, iRow)

            ' Marks the form as edited. Among these handlers, only row insertion sets this flag.
            bEdit = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch excp As Exception
            ' Errors are swallowed; only the cursor is restored.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try
    End Sub

End Class
