Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the form and grid into the record of the current page. Errors are swallowed, and the
    ''' cursor is always restored.
    ''' </summary>
    Private Sub SaveCurrentPageData()
        Dim i, j As Integer
        Dim strTemp As String

        Try

            ' The wait cursor is set inside the Try, so both the normal path and the Catch put it
            ' back to Default.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Commits the cell being edited so that its typed value is read below.
            dgvJitsumuKeikenData.EndEdit()

            ' CurrentPage is 1-based and the record array is 0-based.
            With JitsumuMoushitatePageRec(CurrentPage - 1)
                '-- 氏名
                .sName = Trim(cboName.Text)
                '-- ふりがな
                .sFurigana = txtFurigana.Text
                '-- 生年月日
                If IsDate2(Trim(txtBirthday.Text)) = True Then
                    ' IsDate2 is tested first, so CDate2 only receives text that IsDate2 accepted.
                    ' A blank or unparsable birthday falls to the Else branch.
                    .dBirthday = CDate2(Trim(txtBirthday.Text))
                Else
                    ' The Nothing date is what ShowCurrentPageData tests for to show a blank
                    ' field.
                    .dBirthday = Nothing
                End If
                '-- 一番多い業種
                .iGyoshuCode0 = cboGyoshuCode0.SelectedIndex
                '-- 二番目に多い業種
                .iGyoshuCode1 = cboGyoshuCode1.SelectedIndex

                '-- 提出日
                If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                    ' The submit date follows the same rule as the birthday: only text that
                    ' IsDate2 accepts is stored, and anything else becomes Nothing.
                    .dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
                Else
                    .dSubmitDate = Nothing
                End If
                '-- 実務経験データ
                For i = 0 To PageRow - 1
                    ' Fields are matched by column name, not position, so the order of grid
                    ' columns does not matter.
                    For j = 0 To dgvJitsumuKeikenData.Columns.Count - 1
                        ' Grid row i maps to the record row with the same index. The grid
                        ' therefore needs at least PageRow rows, and JitsumuKeikenData needs at
                        ' least PageRow elements. The loaders and AddShokuin ReDim it to PageRow,
                        ' which gives PageRow + 1 elements.
                        With JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(i)
                            ' A cell whose value is Nothing, such as a cell never typed into, is
                            ' stored as an empty string, so a matched field never receives Nothing
                            ' from the grid.
                            If dgvJitsumuKeikenData.Rows(i).Cells(j).Value IsNot Nothing Then
                                ' Under Option Strict Off, Trim turns the cell value into text and
                                ' strips the outer spaces, so "  abc " is stored as "abc".
                                strTemp = Trim(dgvJitsumuKeikenData.Rows(i).Cells(j).Value)
                            Else
                                strTemp = ""
                            End If
                            ' Column names hold the column codes as text, so under Option Strict
                            ' Off the Case 0 to 10 values match them by numeric conversion. A
                            ' column name that is not numeric text would raise a conversion error,
                            ' which the Catch swallows, leaving the rest of the page unsaved.
                            Select Case dgvJitsumuKeikenData.Columns(j).Name
                                ' This column's cells hold the two-digit text offered by the combo
                                ' column that MakeSelectedGyoshuCodeColumn builds, such as "03",
                                ' or blank.
                                Case 0
                                    '-- 業種コード
                                    .sGyoshuCode = strTemp
                                Case 1
                                    '-- 開始年(元号）
                                    .sFromNengo = strTemp
                                ' Year, month, count and text cells are stored as typed text, with
                                ' no range or number check at this point.
                                Case 2
                                    '-- 開始年(年）
                                    .sFromYear = strTemp
                                Case 3
                                    '-- 開始年(月）
                                    .sFromMonth = strTemp
                                Case 4
                                    '-- 終了年(元号）
                                    .sToNengo = strTemp
                                Case 5
                                    '-- 終了年(年）
                                    .sToYear = strTemp
                                Case 6
                                    '-- 終了年(月）
                                    .sToMonth = strTemp
                                Case 7
                                    '-- 年数（年）
                                    .sTotalYear = strTemp
                                Case 8
                                    '-- 年数（月）
                                    .sTotalMonth = strTemp
                                Case 9
                                    '-- 雇用会社
                                    .sCorpName = strTemp
                                Case 10
                                    '-- 主な実務内容
                                    .sJitsumuDetail = strTemp
                            End Select
                        End With
                    Next
                Next
            End With

            ' This line is reached only when every row and column was copied; an exception jumps
            ' to the Catch, which resets the cursor as well.
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch e As Exception
            ' The exception is not passed on. SaveData calls this method first and then writes
            ' whatever the record holds at that point.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets the page title and the navigation commands for the current page.
    ''' </summary>
    Private Sub SetViewFuncStatus()
        Dim lControl As Label

        Try

            ' The centring below reads lControl.Width after the new text has been set.
            lControl = lblTitle
            ' A CurrentMaxPage of 0 or 1 shows the bare sDlgTitle, with no page suffix.
            If CurrentMaxPage <= 1 Then
                lControl.Text = sDlgTitle
            Else
                ' The page count is added only when there is more than one page; for example, page
                ' 2 of 3 reads "（2ページ/3ページ）".
                lControl.Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
            End If
            ' The title is centred in the panel; a 600-wide panel with a 200-wide label gives left
            ' 200. A label wider than the panel is placed at 20.
            If pnlSheet.Width > lControl.Width Then
                ' Integer division \ drops the odd pixel: a 601-wide panel with a 200-wide label
                ' gives 401 \ 2 = 200.
                lControl.Left = (pnlSheet.Width - lControl.Width) \ 2
            Else
                lControl.Left = 20
            End If
            lControl.Top = 25
            ' The backing panel is the label's size, offset 5 right and 5 down.
            pnlTitleBack.SetBounds(lControl.Left + 5, lControl.Top + 5, lControl.Width, lControl.Height)

            ' mnuView is enabled first, and only the single-page branch turns it off again, so
            ' every other case leaves it on.
            mnuView.Enabled = True
            ' On the first page, Top and Prev are always off; Next and Last depend on whether more
            ' pages follow.
            If CurrentPage <= 1 Then
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False
                If CurrentMaxPage > 1 Then
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    ' With a single page, the whole View menu is disabled, so its items are left
                    ' as they are.
                    mnuView.Enabled = False
                    ' The toolbar buttons are separate from the menu, so they are turned off one
                    ' by one even though the View menu is disabled.
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else
                ' Any page after the first can go back, so Top and Prev are on. Next and Last stay
                ' on only before the last page: on for page 2 of 3, off for page 3 of 3.
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True
                If CurrentPage < CurrentMaxPage Then
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            End If

        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A single page cannot be deleted. Insert and add stay enabled only below DefMaxPage, and
    ''' delete stays enabled whenever there is more than one page.
    ''' </summary>
    Private Sub SetPageEditFuncStatus()
        Try
            ' With one page, or with CurrentMaxPage still 0, insert and add are on and delete is
            ' off, whatever the value of DefMaxPage.
            If CurrentMaxPage <= 1 Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True

                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True

                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False
            Else
                ' Below DefMaxPage, all three commands are on. At DefMaxPage or more, no page can
                ' be added: with a DefMaxPage of 10 and 10 pages, insert and add turn off while
                ' delete stays on.
                If CurrentMaxPage < DefMaxPage Then
                    mnuPEditInsertPage.Enabled = True
                    tlbBtnInsertPage.Enabled = True

                    mnuPEditAddPage.Enabled = True
                    tlbBtnAddPage.Enabled = True

                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                Else
                    mnuPEditInsertPage.Enabled = False
                    tlbBtnInsertPage.Enabled = False

                    mnuPEditAddPage.Enabled = False
                    tlbBtnAddPage.Enabled = False

                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the trade code column so its drop-down offers only the chosen trades, then writes
    ''' back the row values that fit the new list.
    ''' </summary>
    Private Sub MakeSelectedGyoshuCodeColumn()
        Dim bChangeOld0 As Boolean
        Dim bChangeOld1 As Boolean
        Dim col As DataGridViewComboBoxColumn
        Dim i As Integer
        Dim CurCol As Integer
        Dim CurRow As Integer
        Dim iValueList() As Integer
        Dim iRow As Integer
        Dim tbl As DataTable

        Try
            ' The list starts with an empty entry so a cell can be blank. A combo cell whose value
            ' is not in its list raises the grid's DataError, so the write-back below only sets
            ' listed values or blank.
            tbl = New DataTable(tFld_GyoshuCode)
            ' The table holds a single Value column, which serves as both the stored value and the
            ' displayed value of every combo cell.
            With tbl
                .Columns.Add("Value", GetType(String))
                .Rows.Add("")
                ' With no trade chosen, all codes 01 to 29 are offered. With one chosen, only that
                ' code is offered. With both chosen, they are listed in ascending order.
                If cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                    ' ToString("00") pads to two digits, so 1 gives "01" and 29 gives "29". This
                    ' is the same form that SaveCurrentPageData stores in sGyoshuCode.
                    For i = 1 To 29
                        .Rows.Add(i.ToString("00"))
                    Next
                ElseIf cboGyoshuCode0.SelectedIndex > 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                    ' The combo's selected index is used directly as the trade code, so index 0
                    ' means no trade and indexes 1 to 29 give codes "01" to "29".
                    .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                ElseIf cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex > 0 Then
                    .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                Else
                    ' For example, indexes 12 and 4 give the list "", "04", "12". Equal indexes
                    ' fall to the Else branch.
                    If cboGyoshuCode0.SelectedIndex < cboGyoshuCode1.SelectedIndex Then
                        .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                        .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                    Else
                        .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                        .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                    End If
                End If
            End With

            ' Only the first column whose code is 0 is rebuilt; Exit Sub ends the loop after it.
            For i = 0 To MaxColNum - 1
                ' ColCode maps each grid column position to its column code, as filled in by
                ' GetColCode. The position i whose code is 0 is the trade code column.
                If ColCode(i) = 0 Then
                    ' A new column object is built and bound to the new table, instead of changing
                    ' the list of the existing column.
                    col = New DataGridViewComboBoxColumn()
                    With col
                        ' DataPropertyName and Name both take code 0 as text, so the Case 0 tests
                        ' in SaveCurrentPageData and ShowCurrentPageData still find the rebuilt
                        ' column.
                        .DataPropertyName = ColCode(i)
                        .DataSource = tbl
                        .ValueMember = "Value"
                        .DisplayMember = "Value"
                        ' At most 16 items show before the list scrolls. The full list has 30
                        ' entries, the blank one plus codes 01 to 29.
                        .MaxDropDownItems = 16
                        .Name = ColCode(i)
                        .HeaderText = GetJitsumuKeikenColName(ColCode(i))
                        .Width = GetJitsumuKeikenColWidth(ColCode(i))
                        ' The drop-down button is drawn only in the current cell.
                        .DisplayStyleForCurrentCellOnly = True
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    ' The current cell is remembered because removing and inserting the column
                    ' moves it. CurRow and CurCol stay 0 when there was no current cell.
                    With dgvJitsumuKeikenData
                        '-- 現在のカレントセルを記憶
                        If Not .CurrentCell Is Nothing Then
                            CurRow = .CurrentCell.RowIndex
                            CurCol = .CurrentCell.ColumnIndex
                        End If
                    End With

                    '-- データをグリッドから一旦変数に移す
                    ReDim iValueList(PageRow)
                    ' ReDim iValueList(PageRow) gives PageRow + 1 slots; only slots 0 to PageRow -
                    ' 1 are filled and read.
                    For iRow = 0 To PageRow - 1
                        ' Cell values must be captured before the column is removed, because
                        ' removing it drops them. Empty or non-numeric values become 0 and are
                        ' written back as blank.
                        If (Len(dgvJitsumuKeikenData(i, iRow).Value) > 0) And (IsNumeric(dgvJitsumuKeikenData(i, iRow).Value) = True) Then
                            ' The grid is indexed as (column, row) here, so i is the column
                            ' position. The value is converted to Integer, so "03" becomes 3 and
                            ' can be compared with the combo indexes below.
                            iValueList(iRow) = dgvJitsumuKeikenData(i, iRow).Value
                        Else
                            iValueList(iRow) = 0
                        End If
                    Next

                    '-- List再設定判定処理時に使用
                    bChangeOld0 = False
                    bChangeOld1 = False
                    ' The previous codes are set when the page is shown. Comparing against them
                    ' tells which combo the user changed.
                    If cboGyoshuCode0.SelectedIndex <> iOldGyoshuCode0 Then
                        ' A combo that still holds its loaded code counts as unchanged, even if it
                        ' was changed and then changed back.
                        bChangeOld0 = True
                    End If

                    If cboGyoshuCode1.SelectedIndex <> iOldGyoshuCode1 Then
                        bChangeOld1 = True
                    End If

                    '-- 列を外してから入れる
                    dgvJitsumuKeikenData.Columns.RemoveAt(i)
                    ' The new column is inserted at the same position it was removed from, so the
                    ' index i and the ColCode mapping still match the grid.
                    dgvJitsumuKeikenData.Columns.Insert(i, col)
                    ' With Resizable set to False, the user cannot drag the width of this column.
                    dgvJitsumuKeikenData.Columns(i).Resizable = DataGridViewTriState.[False]

                    '-- データを書き戻す
                    For iRow = 0 To PageRow - 1
                        ' A code is kept when no trade is chosen or it matches a chosen trade.
                        ' Otherwise, if only the first combo changed, the cell takes the new first
                        ' code (blank if cleared), and likewise for the second; if both or neither
                        ' changed it goes blank. Example: with 03 and 07 saved and the first
                        ' changed to 05, a 03 row becomes 05 and a 07 row stays.
                        If (iValueList(iRow) > 0) Then
                            '-- 業種コードはリストの設定されている内容と一致するか
                            If (cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0) Or _
                                (cboGyoshuCode0.SelectedIndex = iValueList(iRow) Or cboGyoshuCode1.SelectedIndex = iValueList(iRow)) Then
                                ' The value is reformatted to two digits so it matches a list
                                ' entry; a stored "3" becomes "03".
                                dgvJitsumuKeikenData(i, iRow).Value = iValueList(iRow).ToString("00")
                            Else
                                '-- 業種コードがリストの設定されている内容と一致ないが
                                '-- 前業種コードと一致する場合、後ろの業種コードを設定
                                '-- 前業種コードと一致する場合、（業種コードが0なら）空白を設定
                                If (bChangeOld0 = True And bChangeOld1 = False) Then
                                    ' Example: the saved codes are 03 and 07, the first combo is
                                    ' cleared to index 0, and the second is unchanged. A 03 row
                                    ' then goes blank.
                                    If cboGyoshuCode0.SelectedIndex > 0 Then
                                        dgvJitsumuKeikenData(i, iRow).Value = cboGyoshuCode0.SelectedIndex.ToString("00")
                                    Else
                                        dgvJitsumuKeikenData(i, iRow).Value = ""
                                    End If
                                ElseIf bChangeOld0 = False And bChangeOld1 = True Then
                                    ' Example: the saved codes are 03 and 07, and the second combo
                                    ' is changed to 09. A 07 row becomes 09, and a 03 row stays as
                                    ' it is.
                                    If cboGyoshuCode1.SelectedIndex > 0 Then
                                        dgvJitsumuKeikenData(i, iRow).Value = cboGyoshuCode1.SelectedIndex.ToString("00")
                                    Else
                                        dgvJitsumuKeikenData(i, iRow).Value = ""
                                    End If
                                Else
                                    ' This branch is reached when both combos differ from their
                                    ' loaded codes, or when neither does. A row whose code matches
                                    ' neither current code then goes blank.
                                    dgvJitsumuKeikenData(i, iRow).Value = ""
                                End If
                            End If
                        Else
                            ' Rows whose captured value was 0, because the cell was empty or not
                            ' numeric, are written back blank.
                            dgvJitsumuKeikenData(i, iRow).Value = ""
                        End If
                    Next

                    '-- カレントセルを復元
                    With dgvJitsumuKeikenData
                        ' The restore runs only if the grid still has a current cell after the
                        ' column swap.
                        If Not .CurrentCell Is Nothing Then
                            ' The current cell is cleared first and then set again, so the grid
                            ' moves to the remembered position afresh.
                            .CurrentCell = Nothing
                            ' CurCol and CurRow were taken before the swap. The column went back
                            ' to the same index, so they point at the same cell.
                            .CurrentCell = dgvJitsumuKeikenData(CurCol, CurRow)
                        End If
                    End With

                    Exit Sub
                End If

            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads the current page record into the form, then rebuilds the trade code column to match
    ''' the loaded trades.
    ''' </summary>
    Private Sub ShowCurrentPageData()
        Dim iRow As Integer
        Dim iCol As Integer
        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The flag stays raised while controls and the grid are filled. It is cleared on every
            ' exit, including the Catch.
            bShow = True

            ' There is no previous page to copy from on page 1.
            If CurrentPage < 2 Then
                ' btnPrevCopy is set on each page change, because this method runs for every page
                ' shown.
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            ' CurrentPage must lie between 1 and the length of the record array; page 1 reads
            ' element 0.
            With JitsumuMoushitatePageRec(CurrentPage - 1)
                '-- 氏名
                cboName.Text = .sName
                '-- ふりがな
                txtFurigana.Text = .sFurigana
                '-- 生年月日
                If .dBirthday <> Nothing Then
                    ' A Nothing date shows as a blank box. This is the value stored by
                    ' SaveCurrentPageData for invalid text and by the loaders for a null field.
                    txtBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                Else
                    txtBirthday.Text = ""
                End If
                '-- 一番多い業種
                cboGyoshuCode0.SelectedIndex = .iGyoshuCode0
                ' This records the codes as loaded, so that MakeSelectedGyoshuCodeColumn can tell
                ' which combo the user later changes.
                iOldGyoshuCode0 = .iGyoshuCode0
                '-- 二番目に多い業種
                cboGyoshuCode1.SelectedIndex = .iGyoshuCode1
                iOldGyoshuCode1 = .iGyoshuCode1

                '-- 提出日
                If .dSubmitDate <> Nothing Then
                    txtSubmitDate.Text = ConvertToDateFromNum(.dSubmitDate, False, False, False)
                Else
                    txtSubmitDate.Text = ""
                End If
            End With
            With dgvJitsumuKeikenData
                '-- 実務経験データ
                For iRow = 0 To PageRow - 1
                    ' Cells are filled by column name, using the same Case 0 to 10 scheme as
                    ' SaveCurrentPageData, so the two methods must stay in step when columns
                    ' change.
                    For iCol = 0 To .Columns.Count - 1
                        With .Rows(iRow).Cells(iCol)
                            Select Case dgvJitsumuKeikenData.Columns(iCol).Name
                                '-- 業種コード
                                Case 0
                                    ' The stored code is shown only when it matches a chosen
                                    ' trade, otherwise blank. With no trade chosen, it is shown as
                                    ' stored.
                                    If cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                                        ' The old trade column is still in the grid at this point;
                                        ' MakeSelectedGyoshuCodeColumn, called below, reads these
                                        ' values back and rebuilds the column.
                                        .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sGyoshuCode
                                    Else
                                        Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sGyoshuCode
                                            ' Select Case compares text here. A stored "3"
                                            ' therefore matches neither "03" nor any other padded
                                            ' code, and is shown blank.
                                            Case cboGyoshuCode0.SelectedIndex.ToString("00")
                                                .Value = cboGyoshuCode0.SelectedIndex.ToString("00")
                                            Case cboGyoshuCode1.SelectedIndex.ToString("00")
                                                .Value = cboGyoshuCode1.SelectedIndex.ToString("00")
                                            Case Else
                                                .Value = ""
                                        End Select
                                    End If
                                Case 1
                                    '-- 開始年(元号）
                                    Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromNengo

                                        ' Era letters are accepted in either case and in half or
                                        ' full width, and are shown as the half-width capital.
                                        ' Kanji era names are kept, and anything else is shown
                                        ' blank, so the next save stores blank.
                                        Case "S", "s", "Ｓ", "ｓ"
                                            .Value = "S"
                                        Case "H", "h", "Ｈ", "ｈ"
                                            .Value = "H"
                                        ' StrConv lowercases these to "r" and "ｒ", matching the
                                        ' literal pairs used for S and H.
                                        Case "R", StrConv("R", VbStrConv.Lowercase), _
                                             "Ｒ", StrConv("Ｒ", VbStrConv.Lowercase)
                                            .Value = "R"
                                        Case "昭和"
                                            .Value = "昭和"
                                        Case "平成"
                                            .Value = "平成"
                                        Case "令和"
                                            .Value = "令和"
                                        Case Else
                                            .Value = ""
                                    End Select

                                ' The year, month, count, company and detail fields are copied
                                ' into the cells as stored, with no checking.
                                Case 2
                                    '-- 開始年(年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromYear
                                Case 3
                                    '-- 開始年(月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromMonth
                                Case 4
                                    '-- 終了年(元号)
                                    Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToNengo
                                        ' The end era uses the same mapping as the start era, so
                                        ' an unrecognised stored value is shown blank and saved
                                        ' blank next time.
                                        Case "S", "s", "Ｓ", "ｓ"
                                            .Value = "S"
                                        Case "H", "h", "Ｈ", "ｈ"
                                            .Value = "H"
                                        Case "R", StrConv("R", VbStrConv.Lowercase), _
                                             "Ｒ", StrConv("Ｒ", VbStrConv.Lowercase)
                                            .Value = "R"
                                        Case "昭和"
                                            .Value = "昭和"
                                        Case "平成"
                                            .Value = "平成"
                                        Case "令和"
                                            .Value = "令和"
                                        Case Else
                                            .Value = ""
                                    End Select

                                Case 5

                                    '-- 終了年(年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToYear
                                Case 6
                                    '-- 終了年(月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToMonth
                                Case 7
                                    '-- 年数（年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sTotalYear
                                Case 8
                                    '-- 年数（月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sTotalMonth
                                Case 9
                                    '-- 雇用会社
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sCorpName
                                Case 10
                                    '-- 主な実務内容
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sJitsumuDetail
                            End Select
                        End With
                    Next
                Next
            End With
            '-- 業種コード選択列の設定を行う
            MakeSelectedGyoshuCodeColumn()
            ' The flag is cleared only after the column rebuild, so the rebuild also runs with it
            ' raised.
            bShow = False

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch e As Exception
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub InitMnu()
        Try

            ' My.Forms.frmIcon returns the default instance of frmIcon, so its image list can be
            ' read without that form being shown.
            With My.Forms.frmIcon.imglstMain256

                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")

                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")

                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")

            End With
        Catch e As Exception

        End Try
    End Sub


    '------------------------------------------
    '技術職員名簿から有資格区分コード002または099の技術者を取得する
    '（最後の要素は予備。該当者がいない場合は Nothing）
    '------------------------------------------
    Private Sub LoadGMeiboRecData()
        ' The rows are asked for with codes "002" and "099". Element 0 is read next, so the result
        ' needs at least one element. An empty name there is taken to mean nobody matched, and the
        ' whole array becomes Nothing before it reaches SelectShokuin.
        GijutsuShokuinRec = GetGMeiboShokuinRec(New String() {"002", "099"}, False)
        '該当者がいない場合はコンボボックスを空にする
        If Len(GijutsuShokuinRec(0).sName) <= 0 Then GijutsuShokuinRec = Nothing
    End Sub

    '===================================================================================================
    '   機能      : 技術職員を追加する（初回は選択された技術職員でページを作成し直す）
    '===================================================================================================
    Private Sub AddShokuin(ByVal bFirstLoad As Boolean)
        Dim index As Integer
        Dim index2 As Integer
        Dim iMaxPage As Integer
        Dim bFound As Boolean
        Dim s1 As String
        Dim s2 As String
        Dim ret As System.Windows.Forms.DialogResult
        Dim sGijutsuRec() As ShokuinDataRec

        Try
            ' After SelectShokuin returns, the upper bound of sGijutsuRec is read. Each element
            ' below UBound counts as one chosen staff member, and the last element is left out.
            ReDim sGijutsuRec(1)
            ' Only an OK result changes the pages; any other result leaves them untouched.
            ret = SelectShokuin(GijutsuShokuinRec, sGijutsuRec, 27, 2702, bFirstLoad)

            If ret = System.Windows.Forms.DialogResult.OK Then
                If bFirstLoad = True Then
                    '申立書のデータが存在しなかったとき
                    If UBound(sGijutsuRec) < 1 OrElse Len(sGijutsuRec(0).sName) <= 0 Then Exit Sub
                    ' The page count is UBound rather than UBound + 1, because the last element is
                    ' left out; an array indexed 0 to 3 gives three pages.
                    CurrentMaxPage = UBound(sGijutsuRec)
                    ' All existing pages are discarded here and replaced by one page per chosen
                    ' member. The array keeps one spare element beyond the last page.
                    ReDim JitsumuMoushitatePageRec(CurrentMaxPage)
                    For index = 0 To CurrentMaxPage - 1
                        SetShokuinPageData(JitsumuMoushitatePageRec(index), sGijutsuRec(index))
                        ' The row array of each page is allocated afresh with PageRow + 1
                        ' elements, so no rows carry over from earlier data.
                        ReDim JitsumuMoushitatePageRec(index).JitsumuKeikenData(PageRow)
                    Next index
                    ' The view is reset to the first of the new pages.
                    CurrentPage = 1
                Else
                    '申立書のデータが存在するとき：まだないものだけ最後に追加する
                    iMaxPage = CurrentMaxPage
                    ' Only chosen members that are not already on a page are appended, in the
                    ' order in which they were selected.
                    For index2 = 0 To UBound(sGijutsuRec) - 1
                        bFound = False
                        ' Names are compared with every full-width and half-width space removed. A
                        ' name typed with a full-width space therefore matches the same name typed
                        ' with a half-width space or with none.
                        s2 = Replace(Replace(sGijutsuRec(index2).sName, "　", " "), " ", "")
                        ' Only the pages that existed before this call are searched; pages
                        ' appended in this loop are not.
                        For index = 0 To iMaxPage - 1
                            With JitsumuMoushitatePageRec(index)
                                s1 = Replace(Replace(.sName, "　", " "), " ", "")
                                ' A match needs the same name without spaces and a DateDiff of
                                ' zero days between the birthdays. Two Nothing birthdays also give
                                ' zero.
                                If s1 = s2 AndAlso DateDiff(DateInterval.Day, .dBirthday, sGijutsuRec(index2).dBirthday) = 0 Then
                                    bFound = True
                                End If
                            End With
                        Next index
                        ' Once CurrentMaxPage reaches DefMaxPage, the remaining members are not
                        ' added.
                        If bFound = False AndAlso CurrentMaxPage < DefMaxPage Then
                            CurrentMaxPage = CurrentMaxPage + 1
                            ' Preserve keeps the existing pages. The new page is element
                            ' CurrentMaxPage - 1, which again leaves one spare element at the end.
                            ReDim Preserve JitsumuMoushitatePageRec(CurrentMaxPage)
                            SetShokuinPageData(JitsumuMoushitatePageRec(CurrentMaxPage - 1), sGijutsuRec(index2))
                            ReDim JitsumuMoushitatePageRec(CurrentMaxPage - 1).JitsumuKeikenData(PageRow)
                        End If
                    Next index2
                End If

                ' Both branches end with the same refresh: first the navigation commands, then the
                ' page-edit commands, then the form is reloaded from the record.
                Call SetViewFuncStatus()
                Call SetPageEditFuncStatus()
                ' In the append branch CurrentPage does not change, so the user stays on the same
                ' page after the new pages are added.
                Call ShowCurrentPageData()

                '編集中
                bEdit = True
            End If

        Catch ex As Exception
            ' Only the cursor is reset; the exception is not reported.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '選択された技術職員をページの見出しに設定する（業種は有資格区分002・099の業種）
    Private Sub SetShokuinPageData(ByRef PageRec As JitsumuMoushitatePageDataRec, ByVal Shokuin As ShokuinDataRec)
        Dim i As Integer
        Dim iGyoshu As Integer

        ' Because PageRec is ByRef, the caller's array element itself is updated.
        With PageRec
            .sName = Shokuin.sName
            .sFurigana = Shokuin.sFurigana
            .dBirthday = Shokuin.dBirthday
            ' Both trade codes start at 0, so the loop below can tell which slot is still empty.
            .iGyoshuCode0 = 0
            .iGyoshuCode1 = 0
            ' SelSikaku and SelGyosyu are read at the same index, so SelGyosyu needs at least as
            ' many elements as SelSikaku.
            For i = 0 To UBound(Shokuin.SelSikaku)
                If (Shokuin.SelSikaku(i) = "002" OrElse Shokuin.SelSikaku(i) = "099") AndAlso IsNumeric(Shokuin.SelGyosyu(i)) Then
                    iGyoshu = CInt(Shokuin.SelGyosyu(i))
                    ' Only codes 1 to 29 are taken, the range that the trade combos offer. For
                    ' example, "05" converts to 5 and fills the first empty slot.
                    If iGyoshu >= 1 AndAlso iGyoshu <= 29 Then
                        If .iGyoshuCode0 = 0 Then
                            .iGyoshuCode0 = iGyoshu
                        ' The second slot takes the first later code that differs from the first
                        ' slot. The codes 05, 05, 12, 20 give 5 and 12, and 20 is ignored.
                        ElseIf .iGyoshuCode1 = 0 AndAlso .iGyoshuCode0 <> iGyoshu Then
                            .iGyoshuCode1 = iGyoshu
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    '===================================================================================================
    '   機能      : 入力されたページデータがあるか調べる
    '===================================================================================================
    Private Function CheckPageDataExist() As Boolean
        Dim i As Integer
        Dim j As Integer

        Try
            ' A single non-empty field on any page makes the result True; the result is False only
            ' when every page is blank.
            For i = 0 To CurrentMaxPage - 1
                With JitsumuMoushitatePageRec(i)
                    ' Comparing .dBirthday <> Nothing checks against the default date, so only a
                    ' date that has been set counts.
                    If Len(.sName) > 0 OrElse Len(.sFurigana) > 0 OrElse .dBirthday <> Nothing _
                        OrElse .iGyoshuCode0 > 0 OrElse .iGyoshuCode1 > 0 Then
                        Return True
                    End If
                    ' A page whose row array was never allocated is skipped instead of read.
                    If .JitsumuKeikenData Is Nothing Then Continue For
                    For j = 0 To PageRow - 1
                        With .JitsumuKeikenData(j)
                            If Len(.sGyoshuCode) > 0 OrElse Len(.sFromNengo) > 0 OrElse Len(.sFromYear) > 0 OrElse Len(.sFromMonth) > 0 _
                                OrElse Len(.sToNengo) > 0 OrElse Len(.sToYear) > 0 OrElse Len(.sToMonth) > 0 OrElse Len(.sTotalYear) > 0 _
                                OrElse Len(.sTotalMonth) > 0 OrElse Len(.sCorpName) > 0 OrElse Len(.sJitsumuDetail) > 0 Then
                                Return True
                            End If
                        End With
                    Next
                End With
            Next
            Return False
        Catch ex As Exception
            ' An exception also returns False, the same answer as when no data was entered.
            Return False
        End Try
    End Function

    '===================================================================================================
    '   機能      : 申立書（ページ見出し）のデータを読み込む（1行1ページ）
    '===================================================================================================
    Private Function LoadGijutsuShokuinData() As Boolean
        Dim recIndex As Integer
        Dim objRS As Recordset = Nothing

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Only rows whose disabled flag is 0 are read, in page order. The Nth row read fills
            ' page N, whatever page number it has stored.
            If OpenPrefCustomRecordset("SELECT * FROM " & tblName_JITSUMU_MOSHITATE_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page", "技術職員", "データ読込", LockTypeEnum.adLockReadOnly, objRS) = False Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            recIndex = 0
            If objRS.BOF = False And objRS.EOF = False Then
                Call objRS.MoveFirst()
                Do Until objRS.EOF
                    recIndex = recIndex + 1
                    '現在保持している以上のレコードが来た場合は１つ追加する
                    If recIndex > CurrentMaxPage Then
                        ' The array grows by one page at a time as the rows go past
                        ' CurrentMaxPage. Pages already held are overwritten, and held pages
                        ' beyond the row count keep their old contents.
                        ReDim Preserve JitsumuMoushitatePageRec(recIndex)
                        CurrentMaxPage = recIndex
                    End If

                    With JitsumuMoushitatePageRec(recIndex - 1)
                        .sName = LoadData(objRS, tFld_Name)
                        .sFurigana = LoadData(objRS, tFld_Furigana)
                        ' The birthday field is used only if it is non-null and accepted by
                        ' IsDate2. Otherwise Nothing is stored, the same empty marker that the
                        ' form uses.
                        If IsDBNull(objRS.Fields(tFld_Birthday).Value) = False AndAlso IsDate2(objRS.Fields(tFld_Birthday).Value) Then
                            .dBirthday = CDate2(objRS.Fields(tFld_Birthday).Value)
                        Else
                            .dBirthday = Nothing
                        End If
                        ' A trade code defaults to 0 when the field is null or not numeric; 0 is
                        ' the no-trade index of the combos.
                        If IsDBNull(objRS.Fields(tFld_GyoshuCode0).Value) = False AndAlso IsNumeric(objRS.Fields(tFld_GyoshuCode0).Value) Then
                            .iGyoshuCode0 = CInt(objRS.Fields(tFld_GyoshuCode0).Value)
                        Else
                            .iGyoshuCode0 = 0
                        End If
                        If IsDBNull(objRS.Fields(tFld_GyoshuCode1).Value) = False AndAlso IsNumeric(objRS.Fields(tFld_GyoshuCode1).Value) Then
                            .iGyoshuCode1 = CInt(objRS.Fields(tFld_GyoshuCode1).Value)
                        Else
                            .iGyoshuCode1 = 0
                        End If
                        ' The submit date is checked the same way as the birthday before it is
                        ' converted.
                        If IsDBNull(objRS.Fields(tFld_SubmitDate).Value) = False AndAlso IsDate2(objRS.Fields(tFld_SubmitDate).Value) Then
                            .dSubmitDate = CDate2(objRS.Fields(tFld_SubmitDate).Value)
                        Else
                            .dSubmitDate = Nothing
                        End If
                    End With

                    Call objRS.MoveNext()
                Loop
            End If

            ' The recordset is closed first, then the connection, and then the lock is released,
            ' in the reverse of the order in which OpenPrefCustomRecordset acquired them.
            Call objRS.Close()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            'すべてのページに実務経験データ（表）の領域を設定する
            For recIndex = 0 To CurrentMaxPage - 1
                ' ReDim without Preserve clears the rows of every page. LoadJitsumuKeikenData must
                ' therefore run after this function, never before it.
                ReDim JitsumuMoushitatePageRec(recIndex).JitsumuKeikenData(PageRow)
            Next

            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            ' On failure, the connection is closed and the lock released before False is returned.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    '===================================================================================================
    '   機能      : 実務経験データ（表）を読み込む（page, vno の順）
    '===================================================================================================
    Private Function LoadJitsumuKeikenData() As Boolean
        Dim iPage As Integer
        Dim iVno As Integer
        Dim objRS As Recordset = Nothing

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Rows arrive in page order and then vno order, where vno is the 1-based row number on
            ' the page.
            If OpenPrefCustomRecordset("SELECT * FROM " & tblName_JITSUMU_MOSHITATE_SUB & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno", "実務経験", "データ読込", LockTypeEnum.adLockReadOnly, objRS) = False Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            If objRS.BOF = False And objRS.EOF = False Then
                Call objRS.MoveFirst()
                Do Until objRS.EOF
                    iPage = 0
                    ' Both values are reset for each row, so a non-numeric field cannot carry over
                    ' the previous row's number.
                    iVno = 0
                    ' A non-numeric page or vno becomes 0, which the range check below rejects.
                    If IsNumeric(objRS.Fields("page").Value) Then iPage = CInt(objRS.Fields("page").Value)
                    If IsNumeric(objRS.Fields("vno").Value) Then iVno = CInt(objRS.Fields("vno").Value)
                    '保持しているページと行の範囲だけ読み込む
                    If iPage >= 1 AndAlso iPage <= CurrentMaxPage AndAlso iVno >= 1 AndAlso iVno <= PageRow Then
                        ' Page P and vno V fill element V - 1 of page P - 1. For example, page 2,
                        ' vno 3 fills JitsumuMoushitatePageRec(1).JitsumuKeikenData(2).
                        With JitsumuMoushitatePageRec(iPage - 1).JitsumuKeikenData(iVno - 1)
                            .sGyoshuCode = LoadData(objRS, tFld_GyoshuCode)
                            .sFromNengo = LoadData(objRS, tFld_FromNengo)
                            .sFromYear = LoadData(objRS, tFld_FromYear)
                            .sFromMonth = LoadData(objRS, tFld_FromMonth)
                            .sToNengo = LoadData(objRS, tFld_ToNengo)
                            .sToYear = LoadData(objRS, tFld_ToYear)
                            .sToMonth = LoadData(objRS, tFld_ToMonth)
                            .sTotalYear = LoadData(objRS, tFld_TotalYear)
                            .sTotalMonth = LoadData(objRS, tFld_TotalMonth)
                            .sCorpName = LoadData(objRS, tFld_CorpName)
                            .sJitsumuDetail = LoadData(objRS, tFld_JitsumuDetail)
                        End With
                    End If
                    Call objRS.MoveNext()
                Loop
            End If

            Call objRS.Close()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    '===================================================================================================
    '   機能      : 現在のデータをデータベースに書き込む
    '===================================================================================================
    Private Function SaveData() As Boolean

        ' SaveData serves as both the return value and the success flag. Either failure sets it to
        ' False, but the other save still runs.
        SaveData = True

        '現在のページデータを保存
        Call SaveCurrentPageData()

        ' The page heading table is written before the row table. Each is committed in its own
        ' transaction, so a failure in the second save leaves the first one committed.
        If SaveGijutsuShokuinData() = False Then
            MessageBox.Show("技術職員のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveJitsumuKeikenData() = False Then
            MessageBox.Show("実務経験のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        ' Only a fully successful save clears bEdit and calls SaveRegFlag.
        If SaveData = True Then
            bEdit = False
            SaveRegFlag()
        End If

        Return SaveData

    End Function

    'データベースをロックして開き、レコードセットを開く（ロックは再接続の確認つき）
    Private Function OpenPrefCustomRecordset(ByVal strSQL As String, ByVal sDataName As String, ByVal sCaption As String, _
                                             ByVal LockType As LockTypeEnum, ByRef objRS As Recordset) As Boolean
        Dim lRet As Long
        Dim result As System.Windows.Forms.DialogResult

        ' The shared path is set from DataFolderPath before any lock or open is attempted.
        gstrDataPath = DataFolderPath
        'LANにおけるロック
        lRet = LockPrefCustomMDB
        ' A result of 0 or less is treated as a failed lock; the user is asked again until the
        ' lock succeeds or Cancel is chosen.
        If lRet <= 0 Then
            Do
                result = MessageBox.Show(sDataName & "のデータベースに接続できません。再接続を行いますか？　", sCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If result <> System.Windows.Forms.DialogResult.OK Then
                    Call UnLockPrefCustomMDB()
                    Return False
                End If
                ' The lock is tried again after each OK, so the loop ends only on success or on
                ' Cancel.
                lRet = LockPrefCustomMDB
            Loop While (lRet <= 0)
        End If

        ' When the open fails, the lock is released here, so the caller has nothing left to
        ' release on False.
        If Not OpenDBPrefCustom Then
            Call UnLockPrefCustomMDB()
            Return False
        End If

        ' Only UseID 1 or 2 is accepted, and UpdateKeyFields writes different key columns for
        ' these two values.
        If UseID <> 1 And UseID <> 2 Then
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Return False
        End If

        ' On True, the caller owns objRS and must close it, then call CloseDBPrefCustom and
        ' UnLockPrefCustomMDB.
        objRS = New Recordset
        ' The recordset is opened dynamic, with the caller's lock type: read-only for the loads,
        ' optimistic for the saves.
        objRS.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockType)
        Return True
    End Function

    '顧客番号・データファイルIDなど、行に共通の項目を書き込む
    Private Sub UpdateKeyFields(ByVal objRS As Recordset, ByVal dataFileID As Double, ByVal page As Integer, ByVal vno As Integer, ByVal makeNewData As Boolean)
        ' Each call sets one field of the current row. Setting disabled back to 0 undoes the 1
        ' that DisableAllRows put on the same row earlier in the save.
        Call objRS.Update("disabled", 0)
        Call objRS.Update("CustomerID", CustID)
        ' UseID 1 writes DataFileID and DataFileIDStr. Any other value writes the _KY columns, and
        ' OpenPrefCustomRecordset only lets 2 through.
        If UseID = 1 Then
            Call objRS.Update("DataFileID", dataFileID)
            Call objRS.Update("DataFileIDStr", DataFileIDStr)
        Else
            Call objRS.Update("DataFileID_KY", dataFileID)
            Call objRS.Update("DataFileIDStr_KY", DataFileIDStr)
        End If
        ' page and vno are 1-based; SaveGijutsuShokuinData always passes vno 1 for heading rows.
        Call objRS.Update("page", page)
        Call objRS.Update("vno", vno)
        ' Every row written gets the current local time. InetCheckDate is set to DBNull only on
        ' new rows, so reused rows keep their value.
        Call objRS.Update("RecordUpdate", Now)
        '初めて書き込むときは削除日をインサートする
        If makeNewData = True Then Call objRS.Update("InetCheckDate", System.DBNull.Value)
    End Sub

    '既存の行をすべて無効にして、その数を返す
    Private Function DisableAllRows(ByVal objRS As Recordset) As Integer
        ' Every row in the recordset is marked 1 and counted, including rows that were already
        ' disabled.
        Dim Count As Integer = 0
        ' An empty recordset returns 0, which the callers take as the sign to add new rows.
        ' Otherwise the cursor is left on the first row, so the save loop overwrites the rows in
        ' order.
        If objRS.BOF = False And objRS.EOF = False Then
            Call objRS.MoveFirst()
            Do Until objRS.EOF
                Count = Count + 1
                Call objRS.Update("disabled", 1)
                Call objRS.MoveNext()
            Loop
            Call objRS.MoveFirst()
        End If
        Return Count
    End Function

    '===================================================================================================
    '   機能      : 申立書（ページ見出し）のデータを保存（1ページ1行）
    '===================================================================================================
    Private Function SaveGijutsuShokuinData() As Boolean
        Dim pageIndex As Integer
        Dim recCount As Integer
        Dim makeNewData As Boolean
        Dim objRS As Recordset = Nothing
        Dim bInTrans As Boolean

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Unlike the load query, this one also selects disabled rows, so old rows are reused
            ' rather than added to.
            If OpenPrefCustomRecordset("SELECT * FROM " & tblName_JITSUMU_MOSHITATE_MAIN & MakeWHERESection(DataFileIDStr) & " ORDER BY page", "技術職員", "データ保存", LockTypeEnum.adLockOptimistic, objRS) = False Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' The transaction covers both the disabling and the rewriting, so RollbackTrans on
            ' failure brings back the previous rows.
            Call CNPrefCustom.BeginTrans()
            bInTrans = True
            recCount = DisableAllRows(objRS)
            makeNewData = (recCount = 0)

            ' Rows are overwritten in page order. With 5 existing rows and 3 pages, rows 1 to 3
            ' are rewritten, and rows 4 and 5 stay disabled, which the loaders then skip.
            For pageIndex = 0 To CurrentMaxPage - 1
                If makeNewData = True Then Call objRS.AddNew()
                UpdateKeyFields(objRS, GetDataFileID, pageIndex + 1, 1, makeNewData)

                With JitsumuMoushitatePageRec(pageIndex)
                    Call UpdateData(objRS, tFld_Name, .sName)
                    Call UpdateData(objRS, tFld_Furigana, .sFurigana)
                    ' A Nothing date is written as DBNull, which LoadGijutsuShokuinData reads back
                    ' as Nothing.
                    If .dBirthday <> Nothing Then
                        Call objRS.Update(tFld_Birthday, .dBirthday)
                    Else
                        Call objRS.Update(tFld_Birthday, System.DBNull.Value)
                    End If
                    ' The trade codes are stored as the combo indexes, with 0 meaning no trade.
                    Call objRS.Update(tFld_GyoshuCode0, .iGyoshuCode0)
                    Call objRS.Update(tFld_GyoshuCode1, .iGyoshuCode1)
                    If .dSubmitDate <> Nothing Then
                        Call objRS.Update(tFld_SubmitDate, .dSubmitDate)
                    Else
                        Call objRS.Update(tFld_SubmitDate, System.DBNull.Value)
                    End If
                End With

                ' With 2 existing rows and 3 pages, pages 1 and 2 reuse those rows, and page 3 is
                ' added with AddNew.
                If makeNewData = False Then
                    Call objRS.MoveNext()
                    '既存の行を使い切ったら新規に作成する
                    If pageIndex = recCount - 1 Then makeNewData = True
                End If
            Next

            ' The recordset is closed before CommitTrans, and the connection is closed and the
            ' lock released afterwards.
            Call objRS.Close()
            Call CNPrefCustom.CommitTrans()
            bInTrans = False
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            ' bInTrans keeps RollbackTrans from running when the failure happened before
            ' BeginTrans.
            If bInTrans Then CNPrefCustom.RollbackTrans()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    '===================================================================================================
    '   機能      : 実務経験データ（表）を保存（1ページ PageRow 行）
    '===================================================================================================
    Private Function SaveJitsumuKeikenData() As Boolean
        Dim pageIndex As Integer
        Dim rowIndex As Integer
        Dim recCount As Integer
        Dim written As Integer
        Dim makeNewData As Boolean
        Dim objRS As Recordset = Nothing
        Dim bInTrans As Boolean

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' All rows of the table are selected, disabled rows included, in page order and then
            ' vno order, so that existing rows can be reused in sequence.
            If OpenPrefCustomRecordset("SELECT * FROM " & tblName_JITSUMU_MOSHITATE_SUB & MakeWHERESection(DataFileIDStr) & " ORDER BY page, vno", "実務経験", "データ保存", LockTypeEnum.adLockOptimistic, objRS) = False Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Call CNPrefCustom.BeginTrans()
            bInTrans = True
            recCount = DisableAllRows(objRS)
            makeNewData = (recCount = 0)
            written = 0

            ' Every page writes all PageRow rows, blank ones included, so CurrentMaxPage × PageRow
            ' rows are written; 3 pages of 10 rows write 30.
            For pageIndex = 0 To CurrentMaxPage - 1
                For rowIndex = 0 To PageRow - 1
                    If makeNewData = True Then Call objRS.AddNew()
                    UpdateKeyFields(objRS, GetDataFileID, pageIndex + 1, rowIndex + 1, makeNewData)

                    With JitsumuMoushitatePageRec(pageIndex).JitsumuKeikenData(rowIndex)
                        Call UpdateData(objRS, tFld_GyoshuCode, .sGyoshuCode)
                        Call UpdateData(objRS, tFld_FromNengo, .sFromNengo)
                        Call UpdateData(objRS, tFld_FromYear, .sFromYear)
                        Call UpdateData(objRS, tFld_FromMonth, .sFromMonth)
                        Call UpdateData(objRS, tFld_ToNengo, .sToNengo)
                        Call UpdateData(objRS, tFld_ToYear, .sToYear)
                        Call UpdateData(objRS, tFld_ToMonth, .sToMonth)
                        Call UpdateData(objRS, tFld_TotalYear, .sTotalYear)
                        Call UpdateData(objRS, tFld_TotalMonth, .sTotalMonth)
                        Call UpdateData(objRS, tFld_CorpName, .sCorpName)
                        Call UpdateData(objRS, tFld_JitsumuDetail, .sJitsumuDetail)
                    End With

                    ' written counts rows across all pages, because the existing rows form one
                    ' list in page and vno order, not a list per page.
                    written = written + 1
                    If makeNewData = False Then
                        Call objRS.MoveNext()
                        ' After the last existing row, every later row is added new; with 25
                        ' existing rows and 30 to write, rows 26 to 30 use AddNew.
                        If written = recCount Then makeNewData = True
                    End If
                Next
            Next

            Call objRS.Close()
            Call CNPrefCustom.CommitTrans()
            bInTrans = False
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            If bInTrans Then CNPrefCustom.RollbackTrans()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the first count codes into ColCode and sets MaxColNum. MakeSelectedGyoshuCodeColumn
    ''' reads this mapping, so this method must run before it. ColCode gets one element beyond
    ''' count. If iColCode has fewer than count elements, the copy stops at the error, which is
    ''' swallowed.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            'DataGridViewColumnのIndex値をセット
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
