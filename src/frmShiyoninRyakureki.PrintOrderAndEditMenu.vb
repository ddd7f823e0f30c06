' Saves a print-order setting into a settings database and handles the form's edit commands, which
' menu items, context-menu items and toolbar buttons share. Each edit handler acts on the active
' control: a TextBox, a ComboBox, or any DataGridView, and the grid branches always work on
' dgvShokurekiData. Grid copy turns the selected rectangle into tab-separated, CRLF-ended text,
' and grid paste parses that format back, adding rows and checking values column by column. Copy
' and paste share the form field sNoDayFlag, and the row commands set bEdit to True after they
' change the grid. SavePrintOrder follows a fixed order: lock, open, query, write, close, unlock.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmShiyoninRyakureki
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns True only when the print order reaches the t99_SYSTEM_OPTION row for the current
    ''' data file. Each early exit and the Catch release resources in reverse order, first
    ''' CloseDBPrefCustom and then UnLockPrefCustomMDB, and reset the cursor before returning False.
    ''' </summary>
    Private Function SavePrintOrder(PrintOrder As Integer) As Boolean
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim lngEntry As Long
            lngEntry = LockPrefCustomMDB()

            ' A result of zero or less counts as not locked. The loop asks the user again after
            ' each failed attempt and ends only when the lock succeeds or the user picks Cancel,
            ' which returns False.
            If lngEntry <= 0 Then
                Dim ret As System.Windows.Forms.DialogResult
                Do
                    ret = MessageBox.Show("印刷設定のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If

                    lngEntry = LockPrefCustomMDB()
                Loop While lngEntry <= 0
            End If

            ' The connection opens only after the lock is held, and CNPrefCustom is used below
            ' only after this succeeds.
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset

            Dim strSQL As String

            Dim wID As Double
            wID = GetDataFileID()

            ' Only UseID 1 and 2 are handled. The query picks rows matching DataFileIDStr through
            ' MakeWHERESection, and rows with a non-zero disabled value are left out. Any other
            ' UseID returns False before a recordset is opened.
            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM t99_SYSTEM_OPTION" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            ' An existing matching row is edited in place, and MoveFirst picks the first one if
            ' several match. With no match, AddNew starts a new row, so the first Update call
            ' below saves it.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
            Else
                rs.AddNew()
            End If

            ' Each Update(field, value) call sets one field on the current row and saves it. A new
            ' row therefore ends up with disabled 0, the customer ID, the file ID pair and the
            ' print order.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            ' UseID picks which pair of ID columns gets the numeric ID and its string form: the
            ' plain columns for 1 and the _KY columns for 2.
            If UseID = 1 Then
                rs.Update("DataFileID", wID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", wID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            ' The print order goes into the column named by tFld_NagasakiRyakuPrintOrder.
            rs.Update(tFld_NagasakiRyakuPrintOrder, PrintOrder)

            rs.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Any exception during open, query or update ends here, so the caller gets False and
            ' never an exception.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Cut on a ComboBox works for any ComboBox, but Copy, Paste, Delete and Select All act only on
    ''' cboName. The selected text goes to the clipboard only when it is non-empty, because
    ''' Clipboard.SetText throws on an empty string. The selection is cleared either way.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditCut.Click, contMnuCut.Click, tlbBtnCut.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.Cut()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.ActiveControl, ComboBox)
            If Len(cbo.SelectedText) > 0 Then
                Clipboard.SetText(cbo.SelectedText)
            End If
            cbo.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()
        End If
    End Sub

    ''' <summary>
    ''' The copy has to run first: dgvDelete clears the selected cells, and copying afterwards would
    ''' put empty fields on the clipboard.
    ''' </summary>
    Private Sub dgvCut()
        dgvCopy()
        dgvDelete()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, contMnuCopy.Click, tlbBtnCopy.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.Copy()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.ActiveControl, ComboBox)
            ' Only cboName copies. The length check keeps Clipboard.SetText from throwing on empty
            ' text.
            If cbo.Name = Me.cboName.Name AndAlso Len(cbo.SelectedText) > 0 Then
                Clipboard.SetText(cbo.SelectedText)
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()
        End If

    End Sub

    ''' <summary>
    ''' Puts the text from dgvGetClipboard on the clipboard. On Error Resume Next makes any
    ''' clipboard failure silent, so the copy then does nothing and shows no message.
    ''' </summary>
    Private Sub dgvCopy()
        On Error Resume Next
        Clipboard.SetDataObject(dgvGetClipboard())
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reads every cell inside the row and column bounds from CountSelectedRows and
    ''' CountSelectedColumns, including unselected cells inside that rectangle. Each row becomes
    ''' tab-separated fields ending in CRLF. No selected cells, or any exception, gives an empty
    ''' string.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Try
            If dgvShokurekiData.SelectedCells.Count <= 0 Then
                Return String.Empty
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim str As String
            str = ""

            Dim sRowIndexStart As Integer, sRowIndexEnd As Integer
            Dim sColIndexStart As Integer, sColIndexEnd As Integer
            Dim intRow As Integer
            Dim intCol As Integer
            Dim sTmp As String

            CountSelectedRows(dgvShokurekiData, sRowIndexStart, sRowIndexEnd)
            CountSelectedColumns(dgvShokurekiData, sColIndexStart, sColIndexEnd)
            With dgvShokurekiData
                For intRow = sRowIndexStart To sRowIndexEnd
                    For intCol = sColIndexStart To sColIndexEnd
                        ' A multi-cell selection that is not a whole-row selection copies date
                        ' columns as their displayed FormattedValue. Whole-row and single-cell
                        ' copies use the raw Value.
                        If .SelectedCells.Count > 1 AndAlso .SelectedRows.Count <= 0 Then
                            If .Columns(intCol).Name = CInt(ShiyoRyakurekiColCode.ColFromDate).ToString OrElse .Columns(intCol).Name = CInt(ShiyoRyakurekiColCode.ColToDate).ToString Then
                                If Not .Rows(intRow).Cells(intCol).FormattedValue Is Nothing Then
                                    sTmp = CStr(.Rows(intRow).Cells(intCol).FormattedValue)
                                Else
                                    sTmp = ""
                                End If
                                ' Jumps past the raw-Value read so that sTmp keeps the formatted
                                ' date.
                                GoTo continuefor
                            End If
                        End If
                        If Not .Rows(intRow).Cells(intCol).Value Is Nothing Then
                            sTmp = CStr(.Rows(intRow).Cells(intCol).Value)
                        Else
                            sTmp = ""
                        End If
continuefor:

                        ' Flag columns copy as "○" only when the value is numeric and equals 1.
                        ' For example, "1" gives "○", while "2", empty or non-numeric text give an
                        ' empty field. dgvPaste turns "○" back into "1" and empty into "2".
                        Select Case .Columns(intCol).Name
                            Case CInt(ShiyoRyakurekiColCode.ColFromDateNoDayFlag).ToString
                                If IsNumeric(sTmp) Then
                                    If CInt(sTmp) = 1 Then
                                        str = str & "○" & vbTab
                                    Else
                                        str = str & vbTab
                                    End If
                                Else
                                    str = str & vbTab
                                End If

                            Case CInt(ShiyoRyakurekiColCode.ColToDateNoDayFlag).ToString
                                If IsNumeric(sTmp) Then
                                    If CInt(sTmp) = 1 Then
                                        str = str & "○" & vbTab
                                    Else
                                        str = str & vbTab
                                    End If
                                Else
                                    str = str & vbTab
                                End If

                            Case Else
                                ' A value with CRLF would split the row when pasted. So the CRLF
                                ' becomes LF, each quote is doubled, and the field is wrapped in
                                ' quotes. For example, a"b CRLF c becomes "a""b LF c", which
                                ' dgvPaste unpacks.
                                If sTmp.IndexOf(vbCrLf) >= 0 Then
                                    sTmp = Replace(sTmp, vbCrLf, vbLf)
                                    sTmp = Replace(sTmp, Chr(34), Chr(34) & Chr(34))
                                    str = str & """" & sTmp & """" & vbTab
                                Else
                                    str = str & sTmp & vbTab
                                End If
                                ' When exactly one date cell is copied, its matching no-day flag
                                ' is saved in sNoDayFlag. A later single-cell paste into a date
                                ' column can then restore it.
                                If .SelectedCells.Count = 1 Then
                                    Select Case .Columns(intCol).Name
                                        Case CInt(ShiyoRyakurekiColCode.ColFromDate).ToString
                                            sNoDayFlag = CStr(dgvShokurekiData(CInt(ShiyoRyakurekiColCode.ColFromDateNoDayFlag).ToString, intRow).Value)
                                        Case CInt(ShiyoRyakurekiColCode.ColToDate).ToString
                                            sNoDayFlag = CStr(dgvShokurekiData(CInt(ShiyoRyakurekiColCode.ColToDateNoDayFlag).ToString, intRow).Value)
                                    End Select
                                End If

                        End Select
                    Next
                    ' Every field ends in a tab, so cutting at the last tab removes this row's
                    ' trailing one. For example, "x TAB y TAB" becomes "x TAB y" followed by CRLF.
                    str = Microsoft.VisualBasic.Left(str, str.LastIndexOf(vbTab)) & vbCrLf
                Next
            End With

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return str

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Pastes into cboName by replacing its selected text with the clipboard text. Other ComboBoxes
    ''' ignore paste.
    ''' </summary>
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditPaste.Click, contMnuPaste.Click, tlbBtnPaste.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.Paste()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.ActiveControl, ComboBox)
            If cbo.Name = Me.cboName.Name Then
                cbo.SelectedText = Clipboard.GetText
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()
        End If
    End Sub

    ''' <summary>
    ''' Pastes clipboard text with its top-left corner at the start of the selection bounds. It adds
    ''' rows so the data fits, converts or checks each value by its target column, and selects every
    ''' cell it writes. Fields past the last column are dropped. Any exception ends with the failure
    ''' message, and cells written before it stay as they are.
    ''' </summary>
    Private Sub dgvPaste()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim sRows As New ArrayList

            'Array型変数に配列をリターン。 
            Dim lines() As String = Split(Clipboard.GetText(), vbCrLf)

            'データを配列に格納。 
            For lineIdx As Integer = 0 To lines.Length - 1
                Dim line As String = lines(lineIdx)
                ' Copied text ends with CRLF, so Split leaves an empty last element, which is
                ' skipped here. For example, "a TAB b CRLF" gives {"a TAB b", ""}, which is one
                ' row. An empty line anywhere else still counts as a row.
                If lineIdx = lines.Length - 1 AndAlso Len(line) <= 0 Then
                    Exit For
                End If
                Dim fields() As String = Split(line, vbTab)

                sRows.Add(fields)
            Next

            Dim sRowIndexStart As Integer, sRowIndexEnd As Integer, sColIndexStart As Integer, sColIndexEnd As Integer
            Dim intRow As Integer
            Dim intCol As Integer
            Dim sTmp As String
            Dim blnDraw As Boolean
            With dgvShokurekiData
                blnDraw = False
                ' Flag columns are written only when whole rows are selected or the current cell
                ' is in column 0. Otherwise pasted flag text is ignored and existing flags stay
                ' unchanged.
                If .SelectedRows.Count > 0 Then
                    blnDraw = True
                End If
                If blnDraw = False Then
                    If .CurrentCell.ColumnIndex = 0 Then
                        blnDraw = True
                    End If
                End If
                ' The bounds are read before CurrentCell moves, because moving it changes the
                ' selection.
                CountSelectedRows(dgvShokurekiData, sRowIndexStart, sRowIndexEnd)
                CountSelectedColumns(dgvShokurekiData, sColIndexStart, sColIndexEnd)

                .CurrentCell = Nothing
                .CurrentCell = dgvShokurekiData(sColIndexStart, sRowIndexStart)

                ' Adds rows when the paste would reach the last row, and adds one more so a blank
                ' row stays after the data. For example, with 5 rows, start 3 and 3 lines: 3+3-1=5
                ' ≥ 4. The loop runs from 0 to 3+3-5-1=0 and adds one row, then the extra row
                ' makes 7. Data fills rows 3 to 5 and row 6 stays blank.
                If sRowIndexStart + sRows.Count - 1 >= .Rows.Count - 1 Then
                    For intRow = 0 To sRowIndexStart + sRows.Count - .Rows.Count - 1
                        .Rows.Add()
                    Next
                    .Rows.Add()
                End If

                For intRow = 0 To sRows.Count - 1
                    ' Stops writing if the grid still has too few rows for the remaining lines.
                    If sRowIndexStart + intRow > .Rows.Count - 1 Then
                        Exit For
                    End If
                    Dim fields() As String = CType(sRows.Item(intRow), String())

                    For intCol = 0 To fields.Length - 1
                        If sColIndexStart + intCol > .Columns.Count - 1 Then
                            Exit For
                        End If
                        sTmp = fields(intCol).ToString
                        ' An LF marks a quoted multi-line field made by dgvGetClipboard. LF
                        ' becomes CRLF, then everything up to the first quote and from the last
                        ' quote on is removed, and doubled quotes become single. For example,
                        ' "a""b LF c" becomes a"b CRLF c. Without a quote, IndexOf gives -1, so
                        ' Right keeps the whole string.
                        If sTmp.IndexOf(ControlChars.Lf) >= 0 Then
                            sTmp = Replace(sTmp, vbLf, vbCrLf)
                            sTmp = Microsoft.VisualBasic.Right(sTmp, Len(sTmp) - sTmp.IndexOf(Chr(34)) - 1)
                            If sTmp.LastIndexOf(Chr(34)) >= 0 Then sTmp = Microsoft.VisualBasic.Left(sTmp, sTmp.LastIndexOf(Chr(34)))
                            sTmp = Replace(sTmp, Chr(34) & Chr(34), Chr(34))
                        End If
                        ' The flag saved by a single-cell copy is used only for a single-cell
                        ' paste. Any larger paste clears it, so a stale flag cannot reach other
                        ' rows.
                        If sRows.Count <> 1 OrElse fields.Length <> 1 Then
                            sNoDayFlag = ""
                        End If
                        Dim data As DataGridView
                        Select Case .Columns(sColIndexStart + intCol).Name
                            Case CInt(ShiyoRyakurekiColCode.ColFromDate).ToString
                                ' The date text goes through ChangeJpDateShort and is then checked
                                ' by CheckInputYearMonthDate. Only a saved flag of "1" or "2"
                                ' overwrites the no-day flag of the same row.
                                dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ChangeJpDateShort(sTmp)
                                data = dgvShokurekiData
                                CheckInputYearMonthDate(data, sColIndexStart + intCol, sRowIndexStart + intRow)
                                dgvShokurekiData = data
                                If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                    dgvShokurekiData(CInt(ShiyoRyakurekiColCode.ColFromDateNoDayFlag).ToString, sRowIndexStart + intRow).Value = sNoDayFlag
                                End If

                            Case CInt(ShiyoRyakurekiColCode.ColToDate).ToString
                                dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ChangeJpDateShort(sTmp)
                                data = dgvShokurekiData
                                CheckInputYearMonthDate(data, sColIndexStart + intCol, sRowIndexStart + intRow)
                                dgvShokurekiData = data
                                If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                    dgvShokurekiData(CInt(ShiyoRyakurekiColCode.ColToDateNoDayFlag).ToString, sRowIndexStart + intRow).Value = sNoDayFlag
                                End If
                            Case CInt(ShiyoRyakurekiColCode.ColSyuruiNo).ToString
                                If IsNumeric(sTmp) Then
                                    ' Numeric input is rounded and range-checked before CInt, so
                                    ' values outside the Integer range give an empty cell instead
                                    ' of an overflow. For example, "1e12" gives "" and "3" gives
                                    ' GetGyoshuName(3). Non-numeric text goes through
                                    ' ConvertGyoshuName.
                                    dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = If(Math.Abs(Math.Round(CDbl(sTmp))) <= Integer.MaxValue, GetGyoshuName(CInt(sTmp)), "")
                                Else
                                    dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ConvertGyoshuName(sTmp)
                                End If
                            Case CInt(ShiyoRyakurekiColCode.ColTotalYear).ToString
                                sTmp = Trim(sTmp)
                                sTmp = Replace(sTmp, vbCrLf, "")
                                If IsNumeric(sTmp) Then
                                    ' Total years must be a whole number from 1 to 9999, and the
                                    ' trimmed text is stored. For example, "12" is kept, while
                                    ' "0", "1.5" and "10000" become empty.
                                    If CDbl(sTmp) = Int(CDbl(sTmp)) AndAlso CDbl(sTmp) > 0 AndAlso CDbl(sTmp) < 10000 Then
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = sTmp
                                    Else
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ""
                                    End If
                                Else
                                    dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ""
                                End If
                            Case CInt(ShiyoRyakurekiColCode.ColTotalMonth).ToString
                                sTmp = Trim(sTmp)
                                sTmp = Replace(sTmp, vbCrLf, "")
                                If IsNumeric(sTmp) Then
                                    ' Total months must be a whole number from 0 to 12. For
                                    ' example, "0" and "12" are kept, while "13" and "2.5" become
                                    ' empty.
                                    If CDbl(sTmp) = Int(CDbl(sTmp)) AndAlso CDbl(sTmp) >= 0 AndAlso CDbl(sTmp) < 13 Then
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = sTmp
                                    Else
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ""
                                    End If
                                Else
                                    dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = ""
                                End If
                            Case CInt(ShiyoRyakurekiColCode.ColFromDateNoDayFlag).ToString
                                ' Any non-empty text, such as the "○" written by copy, sets flag
                                ' "1", and empty text sets "2".
                                If blnDraw Then
                                    If Len(sTmp) > 0 Then
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = "1"
                                    Else
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = "2"
                                    End If
                                End If
                            Case CInt(ShiyoRyakurekiColCode.ColToDateNoDayFlag).ToString
                                If blnDraw Then
                                    If Len(sTmp) > 0 Then
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = "1"
                                    Else
                                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = "2"
                                    End If
                                End If
                            Case Else
                                dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Value = sTmp
                        End Select
                        ' Each written cell joins the selection, so the pasted area ends up
                        ' highlighted.
                        dgvShokurekiData(sColIndexStart + intCol, sRowIndexStart + intRow).Selected = True

                    Next

                Next
            End With
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show("貼り付けを完了できませんでした。", "貼り付け", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the selected text of a TextBox or of cboName. For the grid it clears the
    ''' selected cells' values and removes no rows.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditDelete.Click, contMnuDelete.Click, tlbBtnDelete.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.ActiveControl, ComboBox)
            If cbo.Name = Me.cboName.Name Then
                cbo.SelectedText = ""
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If
    End Sub

    ''' <summary>
    ''' Sets every selected cell, contiguous or not, to an empty string. Any exception is swallowed
    ''' and only the cursor is reset.
    ''' </summary>
    Private Sub dgvDelete()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim datacell As DataGridViewCell
            For Each datacell In dgvShokurekiData.SelectedCells
                Select Case dgvShokurekiData.Columns(datacell.ColumnIndex).Name
                    Case CInt(ShiyoRyakurekiColCode.ColSyuruiNo).ToString
                        datacell.Value = ""
                    Case Else
                        datacell.Value = String.Empty
                End Select
            Next

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one blank row at rowStart for each row from rowStart to rowEnd. Each insert uses the
    ''' same index, so the new rows pile up above the first selected row. The current cell then
    ''' moves up by the count from CountSelectedRows, starting from the row it was pushed down to.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditInsertRow.Click, contMnuInsertRow.Click, tlbBtnInsertRow.Click
        Try
            If dgvShokurekiData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。" _
                    , "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With dgvShokurekiData

                Dim intCount As Integer
                Dim rowStart As Integer, rowEnd As Integer
                intCount = CountSelectedRows(dgvShokurekiData, rowStart, rowEnd)
                For intRow As Integer = rowStart To rowEnd
                    .Rows.Insert(rowStart)
                Next
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - intCount)
                bEdit = True
            End With

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The rows are always appended at the end of the grid, not at the selection. Their number is
    ''' the count returned by CountSelectedRows.
    ''' </summary>
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditAddRow.Click, contMnuAddRow.Click, tlbBtnAddRow.Click
        Try
            If dgvShokurekiData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。" _
                    , "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With dgvShokurekiData
                Dim i As Integer
                Dim rowStart As Integer, rowEnd As Integer
                For i = 0 To CountSelectedRows(dgvShokurekiData, rowStart, rowEnd) - 1
                    .Rows.Add()
                Next
                bEdit = True
            End With
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The grid's last row is the new-entry row and cannot be deleted. A selection of only that row
    ''' is refused. A selection that includes it is cut back by one row, and the confirmation
    ''' message says so. For example, with 6 rows and rows 3 to 5 selected (0-based), the end
    ''' becomes 4 and the message names rows 4 to 5 and excludes row 6.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditDeleteRow.Click, contMnuDeleteRow.Click, tlbBtnDeleteRow.Click
        Try
            If dgvShokurekiData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim strMsg As String

            Dim intRowStart As Integer, intRowEnd As Integer
            CountSelectedRows(dgvShokurekiData, intRowStart, intRowEnd)
            If intRowEnd = dgvShokurekiData.Rows.Count - 1 Then
                If intRowStart = intRowEnd Then
                    strMsg = CStr(intRowStart + 1) & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(strMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                intRowEnd = intRowEnd - 1
                If intRowStart = intRowEnd Then
                    strMsg = CStr(intRowStart + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    strMsg = CStr(intRowStart + 1) & "行目から" & CStr(intRowEnd + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
                strMsg = strMsg & vbCrLf & vbCrLf & "※" & CStr(intRowEnd + 2) & "行目は新しいデータを入力する行のため削除できません。　"
            Else
                If intRowStart = intRowEnd Then
                    strMsg = CStr(intRowStart + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    strMsg = CStr(intRowStart + 1) & "行目から" & CStr(intRowEnd + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            If MessageBox.Show(strMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With dgvShokurekiData

                ' Removing at intRowStart every time works because each removal moves the next
                ' selected row up into that index.
                For intRow As Integer = intRowStart To intRowEnd
                    .Rows.RemoveAt(intRowStart)
                Next
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                bEdit = True
            End With
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' For the grid this selects every cell of dgvShokurekiData. Only cboName reacts among the
    ''' ComboBoxes.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEditSelectAll.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox
            cbo = CType(Me.ActiveControl, ComboBox)
            If cbo.Name = Me.cboName.Name Then
                cbo.SelectAll()
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvShokurekiData.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both call InsertPage directly.
    ''' </summary>
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tlbBtnInsertPage.Click, mnuPEditInsertPage.Click
        InsertPage()
    End Sub

End Class
