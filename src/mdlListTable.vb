Option Strict Off
Option Explicit On

Imports ADODB

''' <summary>
''' 一覧表（1行1レコードの表）の読込・保存と表の編集（技術者経歴書、技術職員名簿確認、役員等の氏名一覧ほか）。
''' 表の列名は列コード（CStr）で、sFields(列コード) がその列を保存するフィールド名（空ならその列は保存しない）。
''' </summary>
Module mdlListTable

    'ロックしてデータベースを開き、レコードセットを開く（ロックできないときは再接続を確認する）
    Private Function OpenListTable(ByVal strSQL As String, ByVal sCaption As String, ByVal LockType As LockTypeEnum, ByRef rs As Recordset) As Boolean
        ' Every exit path (user cancels, database fails to open, UseID outside 1 and 2) calls
        ' UnLockPrefCustomMDB, so a False return never leaves the lock held. The caller must close
        ' rs, CloseDBPrefCustom and UnLockPrefCustomMDB only after a True return. If rs.Open
        ' throws, the exception reaches the caller with the lock still held, which is why both
        ' callers release it in their Catch blocks.
        Dim lngLock As Long

        gstrDataPath = DataFolderPath
        lngLock = LockPrefCustomMDB()
        ' A result of zero or less counts as failure. The user can retry any number of times, and
        ' each OK tries the lock again.
        If lngLock <= 0 Then
            Do
                If MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", sCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    Return False
                End If
                lngLock = LockPrefCustomMDB()
            Loop While lngLock <= 0
        End If

        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
            Return False
        End If

        ' Only UseID values 1 and 2 are handled here; SaveListTable uses the same value to choose
        ' between the DataFileID and DataFileID_KY field pairs.
        If UseID <> 1 And UseID <> 2 Then
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Return False
        End If

        rs = New Recordset
        rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockType)
        Return True
    End Function

    ''' <summary>
    ''' 一覧表を読み込み、MinRows 行になるまで空行を足す（最終行は新しいデータを入力する行）
    ''' </summary>
    Public Function LoadListTable(ByVal sTable As String, ByVal dgv As DataGridView, ByVal sFields() As String, ByVal MinRows As Integer) As Boolean
        Dim rs As Recordset = Nothing
        Dim Ret As Boolean = False
        Dim j As Integer
        Dim sFld As String

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Only enabled rows are read, in vno order, which is the order SaveListTable writes
            ' them in.
            If OpenListTable("SELECT * FROM " & sTable & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno", "データ読込", LockTypeEnum.adLockReadOnly, rs) Then
                If Not rs.BOF And Not rs.EOF Then
                    rs.MoveFirst()
                    Do Until rs.EOF
                        dgv.Rows.Add()
                        ' With AllowUserToAddRows on (see InitListGrid), Rows.Add inserts above
                        ' the new-data row, so the added row is at Count - 2. For example, a grid
                        ' holding only the new-data row has Count 1; after Add, Count is 2 and the
                        ' added row is index 0.
                        With dgv.Rows(dgv.Rows.Count - 2)
                            For j = 0 To dgv.Columns.Count - 1
                                ' Every column Name must be a number string that is a valid index
                                ' into sFields, or CInt or the array index throws and the Catch
                                ' ends the load.
                                sFld = sFields(CInt(dgv.Columns(j).Name))
                                ' Columns with no field name and Null fields are skipped, so those
                                ' cells stay Nothing.
                                If Len(sFld) <= 0 OrElse IsDBNull(rs.Fields(sFld).Value) Then Continue For
                                If rs.Fields(sFld).Type = DataTypeEnum.adDate Then
                                    ' Date fields are passed to ConvertToDateFromNumShort as their
                                    ' string value instead of going through LoadData.
                                    .Cells(j).Value = ConvertToDateFromNumShort(CStr(rs.Fields(sFld).Value))
                                Else
                                    .Cells(j).Value = LoadData(rs, sFld)
                                End If
                            Next
                        End With
                        rs.MoveNext()
                    Loop
                End If
                rs.Close()
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Ret = True
            End If
        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Ret = False
        End Try

        'データがない行は空行にする
        Do While dgv.Rows.Count < MinRows
            dgv.Rows.Add()
        Loop
        Cursor.Current = Cursors.Default
        Return Ret
    End Function

    ''' <summary>
    ''' 一覧表を保存する。既存の行をすべて無効にしてから vno 順に上書きし、足りない分を追加する。
    ''' 日付のフィールドは日付に、数値のフィールドは数値に変換できなければ Null にする。
    ''' </summary>
    Public Function SaveListTable(ByVal sTable As String, ByVal dgv As DataGridView, ByVal sFields() As String, ByVal CustID As Long) As Boolean
        Dim rs As Recordset = Nothing
        Dim bNew As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim intCount As Integer
        Dim dblDataFileID As Double
        Dim sFld As String
        Dim strValue As String
        Dim bInTrans As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            ' This select has no disabled filter, so rows disabled by an earlier save are loaded
            ' too and can be reused below.
            If OpenListTable("SELECT * FROM " & sTable & MakeWHERESection(DataFileIDStr) & " ORDER BY vno", "データ保存", LockTypeEnum.adLockOptimistic, rs) = False Then
                Cursor.Current = Cursors.Default
                Return False
            End If
            dblDataFileID = GetDataFileID()

            CNPrefCustom.BeginTrans()
            bInTrans = True
            intCount = 0
            ' All existing rows are disabled first and intCount keeps their number. Rows that the
            ' grid does not overwrite stay disabled, so they no longer appear in LoadListTable.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                Do Until rs.EOF
                    intCount += 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            ' When there are no existing rows, every grid row is added as a new record from the
            ' start.
            bNew = (intCount = 0)

            '最終行（新しいデータを入力する行）は保存しない
            For i = 0 To dgv.Rows.Count - 2
                ' Existing records are overwritten in vno order; AddNew is used only for grid rows
                ' beyond them. For example, with 2 existing records and 4 data rows, i = 0 and 1
                ' reuse the records, bNew becomes True after i = 1, and i = 2 and 3 are added.
                ' With 5 records and 3 data rows, records 4 and 5 keep disabled = 1.
                If bNew Then rs.AddNew()
                rs.Update("disabled", 0)
                rs.Update("CustomerID", CustID)
                If UseID = 1 Then
                    rs.Update("DataFileID", dblDataFileID)
                    rs.Update("DataFileIDStr", DataFileIDStr)
                Else
                    rs.Update("DataFileID_KY", dblDataFileID)
                    rs.Update("DataFileIDStr_KY", DataFileIDStr)
                End If
                ' vno is renumbered from 1 in grid order, so inserted or deleted rows change the
                ' numbering of every row after them.
                rs.Update("vno", i + 1)

                For j = 0 To dgv.Columns.Count - 1
                    sFld = sFields(CInt(dgv.Columns(j).Name))
                    If Len(sFld) <= 0 Then Continue For
                    ' CStr of an empty cell's Nothing gives an empty string, which fails both
                    ' IsDate2 and IsNumeric and is stored as Null for date and integer fields.
                    strValue = Trim(CStr(dgv.Rows(i).Cells(j).Value))
                    Select Case rs.Fields(sFld).Type
                        Case DataTypeEnum.adDate
                            If IsDate2(strValue) Then
                                rs.Update(sFld, CDate2(strValue))
                            Else
                                rs.Update(sFld, DBNull.Value)
                            End If
                        ' Only adInteger fields go through IsNumeric and CInt; every other field
                        ' type is handed to UpdateData as the trimmed text.
                        Case DataTypeEnum.adInteger
                            If IsNumeric(strValue) Then
                                rs.Update(sFld, CInt(strValue))
                            Else
                                rs.Update(sFld, DBNull.Value)
                            End If
                        Case Else
                            UpdateData(rs, sFld, strValue)
                    End Select
                Next

                rs.Update("RecordUpdate", Now)
                ' InetCheckDate is cleared only on records added in this save; reused records keep
                ' their value.
                If bNew Then rs.Update("InetCheckDate", DBNull.Value)
                If Not bNew Then
                    rs.MoveNext()
                    '既存の行を使い切ったら以降は追加
                    If i = intCount - 1 Then bNew = True
                End If
            Next

            rs.Close()
            CNPrefCustom.CommitTrans()
            bInTrans = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ' RollbackTrans is called only after BeginTrans has run. This undoes the disabling and
            ' any partly written rows, so on a failure the stored table is left as it was.
            If bInTrans Then CNPrefCustom.RollbackTrans()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 選択されたセルをタブ区切り・改行区切りの文字列にしてクリップボードに入れる
    ''' </summary>
    Public Sub CopyListCells(ByVal dgv As DataGridView)
        Dim iRow1 As Integer, iRow2 As Integer, iCol1 As Integer, iCol2 As Integer
        Dim i As Integer, j As Integer
        Dim sb As New System.Text.StringBuilder

        Try
            ' The whole rectangle from the first to the last selected row and column is copied,
            ' including cells inside it that are not selected.
            If dgv.SelectedCells.Count <= 0 Then Exit Sub
            CountSelectedRows(dgv, iRow1, iRow2)
            CountSelectedColumns(dgv, iCol1, iCol2)
            For i = iRow1 To iRow2
                For j = iCol1 To iCol2
                    If j > iCol1 Then sb.Append(vbTab)
                    'セル内の改行は LF にしてダブルコーテーションで囲む
                    Dim s As String = CStr(dgv(j, i).Value)
                    ' Line breaks inside a cell become LF in quotes, so that PasteListCells, which
                    ' splits rows on CRLF, reads the cell back as one value and turns LF into CRLF
                    ' again.
                    If InStr(s, vbCrLf) > 0 Then s = """" & Replace(s, vbCrLf, vbLf) & """"
                    sb.Append(s)
                Next
                sb.Append(vbCrLf)
            Next
            Clipboard.SetText(sb.ToString)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' クリップボードの文字列を選択されたセルの左上から貼り付ける（行が足りなければ追加する）
    ''' </summary>
    Public Sub PasteListCells(ByVal dgv As DataGridView)
        Dim iRow1 As Integer, iRow2 As Integer, iCol1 As Integer, iCol2 As Integer
        Dim sRows() As String
        Dim sCols() As String
        Dim i As Integer, j As Integer

        Try
            If dgv.CurrentCell Is Nothing Then Exit Sub
            CountSelectedRows(dgv, iRow1, iRow2)
            CountSelectedColumns(dgv, iCol1, iCol2)
            ' Split on CRLF gives an empty last item when the text ends in CRLF, as CopyListCells
            ' output does; that item is skipped below.
            sRows = Split(Clipboard.GetText, vbCrLf)
            For i = 0 To sRows.Length - 1
                '最後の改行の後ろは貼り付けない
                If i = sRows.Length - 1 AndAlso Len(sRows(i)) <= 0 Then Exit For
                ' Rows are added until the target row is a data row, so pasted text never goes
                ' into the new-data row. For example, with Count 3 and iRow1 1, pasting a second
                ' line (i = 1) needs row 2, which is the new-data row, so one row is added.
                Do While iRow1 + i > dgv.Rows.Count - 2
                    dgv.Rows.Add()
                Loop
                sCols = Split(sRows(i), vbTab)
                For j = 0 To sCols.Length - 1
                    If iCol1 + j > dgv.Columns.Count - 1 Then Exit For
                    ' A read-only or button column still uses up its clipboard column, so the
                    ' values after it stay lined up with their own columns.
                    If dgv.Columns(iCol1 + j).ReadOnly OrElse TypeOf dgv.Columns(iCol1 + j) Is DataGridViewButtonColumn Then Continue For
                    Dim s As String = sCols(j)
                    ' Only a value that both begins and ends with a quote is unwrapped; other
                    ' quotes are pasted as they are.
                    If s.StartsWith("""") AndAlso s.EndsWith("""") AndAlso s.Length >= 2 Then s = Replace(s.Substring(1, s.Length - 2), vbLf, vbCrLf)
                    dgv(iCol1 + j, iRow1 + i).Value = s
                Next
            Next
            ' Errors in copy, paste and clear are caught and ignored, so a failure part way leaves
            ' the cells already written.
            dgv.EndEdit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 選択されたセルを空にする
    ''' </summary>
    Public Sub ClearListCells(ByVal dgv As DataGridView)
        Try
            For Each cell As DataGridViewCell In dgv.SelectedCells
                ' Cells get an empty string, which GetListLastInputRow treats as having no input,
                ' the same as Nothing.
                If Not cell.ReadOnly AndAlso Not TypeOf cell Is DataGridViewButtonCell Then cell.Value = ""
            Next
            dgv.EndEdit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 選択されている行の数だけ、選択の先頭に空行を挿入する
    ''' </summary>
    Public Function InsertListRows(ByVal dgv As DataGridView) As Boolean
        Dim iRow1 As Integer, iRow2 As Integer

        If dgv.CurrentCell Is Nothing Then
            MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' CountSelectedRows gives the selected row count and fills iRow1. Each Insert at iRow1
        ' pushes the earlier blank rows down, so all the blank rows end up above the first
        ' selected row.
        For i As Integer = 1 To CountSelectedRows(dgv, iRow1, iRow2)
            dgv.Rows.Insert(iRow1)
        Next
        Return True
    End Function

    ''' <summary>
    ''' 選択されている行の数だけ、最後に空行を追加する
    ''' </summary>
    Public Function AddListRows(ByVal dgv As DataGridView) As Boolean
        Dim iRow1 As Integer, iRow2 As Integer

        If dgv.CurrentCell Is Nothing Then
            MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        For i As Integer = 1 To CountSelectedRows(dgv, iRow1, iRow2)
            ' Rows.Add places each row above the new-data row, so these become the last data rows.
            dgv.Rows.Add()
        Next
        Return True
    End Function

    ''' <summary>
    ''' 選択されている行を削除する（新しいデータを入力する最終行は削除しない）
    ''' </summary>
    Public Function DeleteListRows(ByVal dgv As DataGridView) As Boolean
        Dim iRow1 As Integer, iRow2 As Integer
        Dim sMsg As String

        If dgv.CurrentCell Is Nothing Then
            MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        CountSelectedRows(dgv, iRow1, iRow2)
        ' The range is cut off at the last data row (Count - 2). A selection of only the new-data
        ' row leaves iRow2 below iRow1 and is refused.
        If iRow2 >= dgv.Rows.Count - 1 Then iRow2 = dgv.Rows.Count - 2
        If iRow2 < iRow1 Then
            MessageBox.Show(CStr(iRow1 + 1) & "行目は新しいデータを入力する行のため削除できません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If iRow1 = iRow2 Then
            sMsg = CStr(iRow1 + 1) & "行目のデータを削除します。よろしいですか？　"
        Else
            sMsg = CStr(iRow1 + 1) & "行目から" & CStr(iRow2 + 1) & "行目までのデータを削除します。よろしいですか？　"
        End If
        If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then Return False
        For i As Integer = iRow1 To iRow2
            ' Removing at iRow1 each time works because the following rows move up. For example,
            ' rows 2 to 4 mean RemoveAt(2) is done three times.
            dgv.Rows.RemoveAt(iRow1)
        Next
        Return True
    End Function


    ''' <summary>
    ''' メニュー・ツールバー・コンテキストメニューの項目に、名前（mnuFileSave、tlbBtnSave、contMnuCut など）の
    ''' 末尾に合わせて frmIcon の画像を設定する
    ''' </summary>
    Public Sub SetListImages(ByVal ParamArray strips() As ToolStrip)
        Try
            ' An exception while setting one strip's images skips every strip after it.
            For Each strip As ToolStrip In strips
                SetListItemImages(strip.Items)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetListItemImages(ByVal items As ToolStripItemCollection)
        Dim sKey As String
        For Each item As ToolStripItem In items
            sKey = ""
            ' Select Case True takes the first name ending that matches. Items with no match keep
            ' the image they already have.
            Select Case True
                Case item.Name.EndsWith("Save") : sKey = "IDM_MNUFILEOVWRITE"
                Case item.Name.EndsWith("Print") : sKey = "IDM_MNUFILEPRINT"
                Case item.Name.EndsWith("Preview") : sKey = "IDM_MNUFILEPREV"
                Case item.Name.EndsWith("Exit") : sKey = "IDM_MNUFILEEXIT"
                Case item.Name.EndsWith("Cut") : sKey = "IDM_MNUEDITCUT"
                Case item.Name.EndsWith("Copy") : sKey = "IDM_MNUEDITCOPY"
                Case item.Name.EndsWith("Paste") : sKey = "IDM_MNUEDITPASTE"
                Case item.Name.EndsWith("DeleteRow") : sKey = "IDM_MNUEDITDELROW"
                Case item.Name.EndsWith("Delete") : sKey = "IDM_MNUEDITDEL"
                Case item.Name.EndsWith("InsertRow") : sKey = "IDM_MNUINSROW"
                Case item.Name.EndsWith("AddRow") : sKey = "IDM_MNUINSADDROW"
            End Select
            If Len(sKey) > 0 Then item.Image = frmIcon.imglstMain256.Images(sKey)
            ' Submenus are handled by recursion, so items at any depth get images.
            If TypeOf item Is ToolStripMenuItem Then SetListItemImages(CType(item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub


    ''' <summary>
    ''' 用紙（pnlSheet）を一覧表の幅に合わせて広げ、画面の中央に置き、影とタイトルを合わせる
    ''' </summary>
    Public Sub LayoutListSheet(ByVal pnlBase As Panel, ByVal pnlSheet As Panel, ByVal pnlShadow As Panel, ByVal dgv As DataGridView, _
                               ByVal lblTitle As Label, ByVal pnlTitleBack As Panel, ByVal DgvWidth As Integer)
        Try
            ' Scrolling is turned off during the moves and turned back on at the end, so the panel
            ' recalculates its scroll area only once, from the final positions.
            pnlBase.AutoScroll = False
            With pnlSheet
                ' The sheet is only ever widened, never narrowed. For example, DgvWidth 900 and
                ' sheet width 800 give width 940, and the grid is placed at left (940 - 900) \ 2 =
                ' 20.
                If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40
                dgv.Width = DgvWidth
                dgv.Left = (.Width - DgvWidth) \ 2
                ' The sheet is centred but kept at least 10 pixels from the top and left, so on a
                ' small panel it overflows to the right and bottom, where scrolling can reach it.
                .Left = Math.Max(10, (pnlBase.Width - .Width) \ 2)
                .Top = Math.Max(10, (pnlBase.Height - .Height) \ 2)
                pnlShadow.Size = .Size
                ' The shadow has the same size as the sheet and is offset 10 pixels right and
                ' down; the title back panel below uses the same idea with a 5 pixel offset.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            lblTitle.Left = Math.Max(20, (pnlSheet.Width - lblTitle.Width) \ 2)
            lblTitle.Top = 25
            pnlTitleBack.SetBounds(lblTitle.Left + 5, lblTitle.Top + 5, lblTitle.Width, lblTitle.Height)
            pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 一覧表の見た目の設定（見出し・行ヘッダー・罫線）。列は各画面が作る
    ''' </summary>
    Public Sub InitListGrid(ByVal dgv As DataGridView)
        With dgv
            .AutoGenerateColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = 70
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' 最終行は新しいデータを入力する行（読込・保存は Rows.Count - 2 まで）
            .AllowUserToAddRows = True
            ' User deletion with the Delete key is turned off, so rows are removed only through
            ' DeleteListRows with its confirmation and its guard for the new-data row.
            .AllowUserToDeleteRows = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersWidth = 50
            .EnableHeadersVisualStyles = False
            .GridColor = Color.Black
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        End With
    End Sub

    ''' <summary>
    ''' 一覧表の幅（列幅 + 行ヘッダー幅 + 余白20）
    ''' </summary>
    Public Function GetListGridWidth(ByVal dgv As DataGridView) As Integer
        ' The 20 is the margin. For example, a row header of 50 (from InitListGrid) and visible
        ' columns of 100 and 200 give 370; hidden columns add nothing.
        Dim w As Integer = dgv.RowHeadersWidth + 20
        For Each col As DataGridViewColumn In dgv.Columns
            If col.Visible Then w += col.Width
        Next
        Return w
    End Function

    ''' <summary>
    ''' 入力されている最後の行（1 から数える。入力がなければ 0）
    ''' </summary>
    Public Function GetListLastInputRow(ByVal dgv As DataGridView) As Integer
        ' The scan includes the new-data row and ignores button cells. The result is 1-based,
        ' which also makes it the 0-based index of the row just after the last input row.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1
            For Each cell As DataGridViewCell In dgv.Rows(i).Cells
                If Not TypeOf cell Is DataGridViewButtonCell AndAlso Len(CStr(cell.Value)) > 0 Then Return i + 1
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' 氏名の列（iNameCol）が同じ名前の行（空白は無視）。なければ入力されている最後の行の次（足りなければ行を追加）
    ''' </summary>
    Public Function FindListRow(ByVal dgv As DataGridView, ByVal iNameCol As Integer, ByVal sName As String) As Integer
        ' Full-width and half-width spaces are removed from both sides of the comparison. An empty
        ' sName therefore matches the first data row with an empty name.
        Dim sKey As String = Replace(Replace(sName, "　", ""), " ", "")
        Dim iRow As Integer
        For iRow = 0 To dgv.Rows.Count - 2
            If Replace(Replace(CStr(dgv(iNameCol, iRow).Value), "　", ""), " ", "") = sKey Then Return iRow
        Next
        ' When nothing matches, the result is the index of the row after the last input row. If
        ' that index is the new-data row, a row is added so that the returned index is a data row.
        iRow = GetListLastInputRow(dgv)
        If iRow > dgv.Rows.Count - 2 Then dgv.Rows.Add()
        Return iRow
    End Function

End Module
