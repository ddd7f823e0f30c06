Option Strict Off
Option Explicit On
Imports ADODB

Partial Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    '一覧表部の列幅

    '発生源のコードの設定

    'レコードセットのフィールドネーム

    '関連原価内訳の初期設定
    Private Sub InitdgvKankoGenkaData()

        ' j first walks the KankoColCode slots to build columns, then is reused as a plain column
        ' index for the DPI scaling and the width sum.
        Dim j As Integer
        Dim objdgvColumn As DataGridViewTextBoxColumn
        Dim objGrap As System.Drawing.Graphics

        Try
            ' The wait cursor is reset after setup and also in the catch, so an error cannot leave
            ' it showing.
            Cursor.Current = Cursors.WaitCursor

            '一覧表の設定
            With dgvKankoGenkaData
                ' With automatic generation off, the grid has only the columns the loop below
                ' adds, each bound by a DataPropertyName equal to its code as text.
                .AutoGenerateColumns = False

                'ヘッダーの設定
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ' Header resizing is disabled just above, so this 55-pixel height stays fixed
                ' instead of growing with long header text.
                .ColumnHeadersHeight = 55
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AllowUserToResizeColumns = False
                .AllowUserToResizeRows = False
                ' With user-added rows off there is no blank new row at the bottom, so the grid's
                ' last row is a real data row, which SetSumCellReadOnly treats as the total row.
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False

                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' The row header takes the width for code 0, while the column loop below starts at
                ' slot 1, so slot 0 of KankoColCode never becomes a column.
                .RowHeadersWidth = GetKankoGenkaColWidth(0)
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

                ' Copying to the clipboard leaves out header text, so a pasted range holds only
                ' cell values.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                '工種(項目)列の初期設定
                For j = 1 To KankoMaxColNum - 1

                    ' KankoColCode has KankoMaxColNum + 1 slots from CopyCode, and the loop reads
                    ' slots 1 to KankoMaxColNum - 1. With a count of 5, slots 1 to 4 give four
                    ' columns, and slots 0 and 5 add none.
                    Select Case KankoColCode(j)
                        ' The colKamoku code becomes a gray, centred label column. Every other
                        ' code takes the amount branch below.
                        Case KankoGenkaColCode.colKamoku
                            'セル項目名の設定
                            objdgvColumn = New DataGridViewTextBoxColumn
                            With objdgvColumn
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                ' The column name and the bound property are both the code as
                                ' text, so other code can find this column by CStr of its code.
                                .DataPropertyName = CStr(KankoColCode(j))
                                .Name = CStr(KankoColCode(j))
                                .HeaderText = GetKankoGenkaColName(KankoColCode(j))
                                ' This width is the unscaled value. The DPI loop further down
                                ' multiplies it.
                                .Width = GetKankoGenkaColWidth(KankoColCode(j))

                                .DefaultCellStyle.BackColor = Color.LightGray
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                ' Read-only at the column level, so users cannot type over the
                                ' item names.
                                .ReadOnly = True
                                ' A transparent selection color keeps selected label cells looking
                                ' unselected.
                                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
                            End With
                            'DataGridView に オブジェクトと列を追加
                            .Columns.Add(objdgvColumn)
                            'ユーザーリサイズを禁止
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        ' Every code other than colKamoku becomes a right-aligned, editable amount
                        ' column.
                        Case Else
                            'セル項目名の設定
                            objdgvColumn = New DataGridViewTextBoxColumn
                            With objdgvColumn
                                .DataPropertyName = CStr(KankoColCode(j))
                                .Name = CStr(KankoColCode(j))
                                .HeaderText = GetKankoGenkaColName(KankoColCode(j))
                                .Width = GetKankoGenkaColWidth(KankoColCode(j))
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                ' The "#,0" format only changes how numeric cell values are shown.
                                ' Text that was already formatted during loading is shown as it
                                ' stands.
                                .DefaultCellStyle.Format = "#,0"
                                ' Fourteen characters bounds the typed amount, including sign and
                                ' digits.
                                .MaxInputLength = 14
                            End With

                            'DataGridView に オブジェクトと列を追加
                            .Columns.Add(objdgvColumn)

                            'ユーザーリサイズを禁止
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                    End Select
                Next

                '一覧表(Dataが表示される)の高さ/幅をグラフィック デバイスの解像度に合わせる
                objGrap = CreateGraphics()
                ' The template covers rows added later. The loop below rescales rows that already
                ' exist. At 144 DPI the factor is 1.5, so a 100-pixel column becomes 150.
                .RowTemplate.Height = .RowTemplate.Height * (objGrap.DpiY / 96.0!)
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    ' CInt rounds to the nearest whole pixel. At 120 DPI a 22-pixel row becomes
                    ' 27.5 and then 28.
                    .Rows(i).Height = CInt(.Rows(i).Height * (objGrap.DpiY / 96.0!))
                Next i
                ' Only columns are rescaled. The row header width set above keeps its unscaled
                ' value.
                For j = 0 To .Columns.Count - 1
                    ' Widths use DpiX and heights use DpiY, so a screen with different horizontal
                    ' and vertical resolution scales each axis on its own.
                    .Columns(j).Width = CInt(.Columns(j).Width * (objGrap.DpiX / 96.0!))
                Next j
                ' The Graphics object from CreateGraphics is released as soon as the scale factors
                ' have been read.
                objGrap.Dispose()

                'DataGridViewの幅を求める
                '行ヘッダーの幅を求める
                DgvWidth = .RowHeadersWidth
                '(表示されている)列ごとの幅を求める
                For j = 0 To .Columns.Count - 1
                    ' Hidden columns add nothing, and the row header width counted first is the
                    ' unscaled one. DgvWidth is the visible width plus the 20-pixel frame added
                    ' next.
                    If .Columns(j).Visible Then DgvWidth = DgvWidth + .Columns(j).Width
                Next
                'DataGridView枠の幅を求める
                DgvWidth = DgvWidth + 20

            End With

            ' This resets the wait cursor set at the start. The catch does the same when setup
            ' fails.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any setup error only restores the cursor. Columns added before the error stay in the
            ' grid.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '関連原価一覧データの取得
    Private Function LoadData() As Boolean

        ' Result starts True and becomes False at the first failing load. The If Result guards
        ' then skip every later load.
        Dim Result As Boolean = True

        ' Each load runs only if the one before it succeeded, in the order sales, expense, cost.
        ' Once one fails, later grids are not filled.
        Try
            '売上区分データの取得
            If Result Then
                ' For example, if the expense load fails, Result becomes False, the cost load is
                ' skipped, and the form's Load handler shows the read-failure message.
                If Not LoadKengyoSeiriListMain() Then
                    Result = False
                End If
            End If

            '費用区分データの取得
            If Result Then
                If Not LoadKengyoSeiriListHiyo() Then
                    Result = False
                End If
            End If

            '原価区分データの取得
            If Result Then
                ' The cost grid is filled third, and only after both earlier grids loaded.
                If Not LoadKengyoSeiriListGenka() Then
                    Result = False
                End If
            End If

            ' True here means all three loads succeeded.
            Return Result

        Catch ex As Exception
            ' No Return follows in this path, so the function ends with Boolean's default, False,
            ' and the Load handler reports the read failure.
            Cursor.Current = Cursors.Default
        End Try

    End Function

    '売上区分行の入力処理
    Private Function LoadKengyoSeiriListMain() As Boolean

        ' Result is never changed below, so the value returned at the end is True. Every failure
        ' path returns False directly instead.
        Dim Result As Boolean = True
        Dim i, j As Integer
        Dim RetBool As Boolean
        Dim lngRet As Long
        Dim lngAns As DialogResult
        Dim objRecordset As ADODB.Recordset
        Dim dblDataFileID As Double
        Dim strSQL As String
        Dim objdgvCell As DataGridViewCell
        Dim strObjdgvCol As String

        Try
            ' There is no Finally block, so each early return below resets the cursor itself.
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            ' A result above 0 means the lock was taken. Zero or less starts the retry prompt
            ' below.
            lngRet = LockPrefCustomMDB()

            '既に他の人がデータベースをオープンしていれば待機する
            If lngRet <= 0 Then
                Do
                    ' Each OK tries the lock again and loops until it succeeds. Any other answer
                    ' unlocks, resets the cursor and fails the load, which stops LoadData from
                    ' filling the later grids.
                    lngAns = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If lngAns <> DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        '一覧表の初期設定
                        Return False
                    End If
                    lngRet = LockPrefCustomMDB()
                Loop Until lngRet > 0
            End If

            'データベースのオープン
            RetBool = OpenDBPrefCustom()
            ' When the open fails, the lock is released before returning, so a later load can take
            ' it again.
            If RetBool = False Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                '一覧表の初期設定
                Return False
            End If

            'データベースのオープン
            objRecordset = New ADODB.Recordset

            'データファイルのIDを読み込み
            dblDataFileID = GetDataFileID()

            'データベースのオープン
            If UseID = 1 OrElse UseID = 2 Then
                ' Only UseID 1 and 2 build a query. For any other value, the branch below closes,
                ' unlocks and returns False without reading.
                strSQL = "SELECT * FROM t19_KENGYOSEIRILIST_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                ' The recordset is opened read-only, so nothing in this method writes back to the
                ' table.
                objRecordset.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                '一覧表の初期設定
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '行の追加
            For i = 0 To (UBound(UriageRowCode) - 1)
                ' UBound(UriageRowCode) equals the count passed to GetUriageRowCode. A count of 3
                ' adds rows 0 to 2, matching the filled code slots and leaving out the spare zero
                ' slot.
                dgvUriageKubunData.Rows.Add()
            Next i

            ' This default stays in place when no record exists. Otherwise the stored AutoSum
            ' field replaces it.
            chkAutoSum.Checked = True

            With objRecordset
                ' Only the first record is read. Any further records for this data file are
                ' ignored.
                If Not .BOF And Not .EOF Then
                    ' Moving to the first record before reading fields makes sure the values come
                    ' from the first row of the result.
                    .MoveFirst()
                    ' 合計自動計算モードの読み込み
                    chkAutoSum.Checked = LoadCheckState(objRecordset, tFld_AutoSum)

                    '一覧表の設定
                    For i = 0 To (UBound(UriageRowCode) - 1)
                        '一覧表の設定
                        For j = 0 To dgvUriageKubunData.Columns.Count - 1
                            '一覧表の設定
                            objdgvCell = dgvUriageKubunData.Rows(UriageRowCode(i)).Cells(j)
                            ' The cell above is indexed by the row code itself, not by i, so every
                            ' code must lie between 0 and the row count minus 1. The switch
                            ' compares column names, so a column named by neither code gets
                            ' nothing from the record.
                            strObjdgvCol = dgvUriageKubunData.Columns(j).Name
                            Select Case strObjdgvCol
                                ' Column names are code strings. Column "0" gets the row name.
                                ' Column "1" gets Kanko, Kengyo or Gokei by row code 0, 1 or 2. A
                                ' null or non-numeric field leaves the cell empty.
                                Case CStr(UriageKubunColCode.colKubun)
                                    '行項目名の設定
                                    objdgvCell.Value = GetUriageKubunRowName(UriageRowCode(i))
                                Case CStr(UriageKubunColCode.colKingaku)
                                    '各行1列目に金額を設定
                                    Select Case UriageRowCode(i)
                                        Case 0
                                            '関連原価
                                            If Not IsDBNull(.Fields(tFld_Kanko).Value) Then
                                                If IsNumeric(.Fields(tFld_Kanko).Value) Then
                                                    ' The value is stored as already formatted text,
                                                    ' rounded to whole units. For example, 1234567.8
                                                    ' becomes "1,234,568".
                                                    objdgvCell.Value = Format(CDec(.Fields(tFld_Kanko).Value), "#,0")
                                                End If
                                            End If
                                        Case 1
                                            '建匠
                                            If Not IsDBNull(.Fields(tFld_Kengyo).Value) Then
                                                If IsNumeric(.Fields(tFld_Kengyo).Value) Then
                                                    ' Same null and numeric checks and the same
                                                    ' whole-unit rounding as the Kanko branch.
                                                    objdgvCell.Value = Format(CDec(.Fields(tFld_Kengyo).Value), "#,0")
                                                End If
                                            End If
                                        Case 2
                                            '合計
                                            If Not IsDBNull(.Fields(tFld_Gokei).Value) Then
                                                If IsNumeric(.Fields(tFld_Gokei).Value) Then
                                                    ' The stored total is shown as saved. Nothing here
                                                    ' recomputes it from the other rows.
                                                    objdgvCell.Value = Format(CDec(.Fields(tFld_Gokei).Value), "#,0")
                                                End If
                                            End If
                                    End Select
                            End Select
                            'is13139対応(start):2度書込み防止）
                            If (Not objdgvCell.Value Is Nothing) AndAlso (objdgvCell.Value.ToString.IndexOf(Chr(10)) >= 0) Then
                                ' Each line feed in the cell text is replaced by a CR LF pair.
                                ' Cells with no value are passed over by the Nothing check.
                                objdgvCell.Value = Replace(objdgvCell.Value.ToString, Chr(10), vbCrLf)
                            End If
                            'is13139対応(end)
                        Next j
                    Next i
                End If
            End With

            'クローズ処理
            objRecordset.Close()
            '一覧表の初期設定
            Call CloseDBPrefCustom()
            ' The connection is closed before the lock is released, so the lock covers the whole
            ' read.
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            ' Reaching this point means the lock, the open and the query all succeeded. A missing
            ' record still counts as success.
            Return Result

        Catch ex As Exception
            '一覧表の初期設定
            Call CloseDBPrefCustom()
            ' The catch closes and unlocks even when the error came before the open or the lock
            ' succeeded, then reports failure.
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    '費用区分全行の初期値設定
    Private Function LoadKengyoSeiriListHiyo() As Boolean

        ' Result never changes, so the value returned at the end is decided by chkSts alone.
        Dim Result As Boolean = True
        Dim chkSts, chkSts2 As Boolean
        Dim i, j As Integer
        Dim RetBool As Boolean
        Dim lngRet As Long
        Dim lngAns As DialogResult
        Dim dblDataFileID As Double
        Dim objRecordset As ADODB.Recordset
        Dim strSQL As String
        Dim objdgvCell As DataGridViewCell
        Dim strObjdgvCol As String

        Try
            ' chkSts2 marks a cancelled retry. chkSts stays True only while the lock, the open and
            ' the query all succeed, and each later step is skipped once it is False.
            chkSts2 = False
            chkSts = True
            Cursor.Current = Cursors.WaitCursor

            'データベースのオープン
            gstrDataPath = DataFolderPath
            lngRet = LockPrefCustomMDB()

            '既に他の人がデータベースをオープンしていれば待機する
            If lngRet <= 0 Then
                Do
                    ' Same retry prompt as the sales load. A cancel sets the flags and leaves the
                    ' loop instead of returning, so the cursor reset at the end still runs.
                    lngAns = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If lngAns <> DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        '一覧表の初期設定
                        chkSts2 = True
                        chkSts = False
                        Exit Do
                    End If
                    lngRet = LockPrefCustomMDB()
                Loop Until lngRet > 0
            End If
            ' A cancelled retry skips the open, the query and the fill, and the method returns
            ' False.
            If chkSts2 = False Then

                'データベースのオープン
                RetBool = OpenDBPrefCustom()
                If RetBool = False Then
                    ' Setting chkSts to False here also skips the query and fill block below.
                    Call UnLockPrefCustomMDB()
                    chkSts = False
                End If

                If chkSts = True Then
                    'データベースのオープン
                    objRecordset = New ADODB.Recordset

                    dblDataFileID = GetDataFileID()

                    'データベースのオープン
                    If UseID = 1 OrElse UseID = 2 Then
                        ' Same filter as the sales query, run against the expense table. Records
                        ' come in vno order, which decides which record wins when two share a
                        ' RowIndex.
                        strSQL = "SELECT * FROM t19_KENGYOSEIRILIST_SUB_HIYO" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        objRecordset.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                    Else
                        '一覧表の初期設定
                        Call CloseDBPrefCustom()
                        ' For a UseID other than 1 or 2, the connection and lock are released here
                        ' and the grid is left without rows.
                        Call UnLockPrefCustomMDB()
                        chkSts = False
                    End If

                    '一覧表の入力
                    If chkSts = True Then

                        '行の追加
                        For i = 0 To (UBound(HiyoRowCode) - 1)
                            ' As with the sales grid, UBound(HiyoRowCode) equals the count passed
                            ' to GetHiyoKubunRowCode, so that many empty rows exist before any
                            ' record is read.
                            dgvHiyoKubunData.Rows.Add()
                        Next i

                        With objRecordset
                            ' With no records the rows stay empty, including the colKamoku names,
                            ' which are set only for rows with a matching record. The label loop
                            ' below still runs.
                            If Not .BOF And Not .EOF Then
                                .MoveFirst()

                                Do While Not .EOF
                                    ' This is reset for every record so a match from the previous
                                    ' record cannot carry over.
                                    Dim chk As Boolean = False
                                    ' A record whose RowIndex matches no code in HiyoRowCode is
                                    ' skipped. If two records share a RowIndex, the later one
                                    ' overwrites the earlier in the same row.
                                    For i = 0 To (UBound(HiyoRowCode) - 1)
                                        ' CLng of a null RowIndex throws, and the catch turns that
                                        ' into a failed load.
                                        If HiyoRowCode(i) = CLng(.Fields("RowIndex").Value) Then
                                            chk = True
                                            Exit For
                                        End If
                                    Next i
                                    If chk = True Then
                                        '一覧表の設定
                                        For j = 0 To dgvHiyoKubunData.Columns.Count - 1
                                            '一覧表の設定
                                            objdgvCell = dgvHiyoKubunData.Rows(i).Cells(j)
                                            strObjdgvCol = dgvHiyoKubunData.Columns(j).Name
                                            Select Case strObjdgvCol
                                                Case CStr(HiyoKubunColCode.colKamoku)
                                                    objdgvCell.Value = GetHiyokubunRowName(HiyoRowCode(i))
                                                Case CStr(HiyoKubunColCode.colKingaku)
                                                    '金額を設定  --人件費を「設定不可」としている為AcceptChangeでは入力できない
                                                    If Not IsDBNull(.Fields(tFld_Kingaku).Value) Then
                                                        If IsNumeric(.Fields(tFld_Kingaku).Value) Then
                                                            objdgvCell.Value = Format(CDec(.Fields(tFld_Kingaku).Value), "#,0")
                                                        End If
                                                    End If
                                                Case CStr(HiyoKubunColCode.colKankoKamoku)
                                                    '関連工事科目を設定
                                                    If Not IsDBNull(.Fields(tFld_KankoKamoku).Value) Then
                                                        ' The related item is copied as text, without the
                                                        ' numeric check the amount columns use.
                                                        objdgvCell.Value = CStr(.Fields(tFld_KankoKamoku).Value)
                                                    End If
                                                Case CStr(HiyoKubunColCode.colKankoKingaku)
                                                    '関連工事費金額を設定
                                                    If Not IsDBNull(.Fields(tFld_KankoKingaku).Value) Then
                                                        If IsNumeric(.Fields(tFld_KankoKingaku).Value) Then
                                                            objdgvCell.Value = Format(CDec(.Fields(tFld_KankoKingaku).Value), "#,0")
                                                        End If
                                                    End If
                                                Case CStr(HiyoKubunColCode.colSeizo)
                                                    '製造を設定
                                                    If Not IsDBNull(.Fields(tFld_Seizo).Value) Then
                                                        If IsNumeric(.Fields(tFld_Seizo).Value) Then
                                                            objdgvCell.Value = Format(CDec(.Fields(tFld_Seizo).Value), "#,0")
                                                        End If
                                                    End If
                                                Case CStr(HiyoKubunColCode.colHankan)
                                                    '販管費を設定
                                                    If Not IsDBNull(.Fields(tFld_Hankan).Value) Then
                                                        If IsNumeric(.Fields(tFld_Hankan).Value) Then
                                                            objdgvCell.Value = Format(CDec(.Fields(tFld_Hankan).Value), "#,0")
                                                        End If
                                                    End If
                                            End Select
                                            'is13139対応(start):2度書込み防止）
                                            If (Not objdgvCell.Value Is Nothing) AndAlso (objdgvCell.Value.ToString.IndexOf(Chr(10)) >= 0) Then
                                                ' Each line feed in the cell text becomes CR LF here
                                                ' too, as in the sales grid.
                                                objdgvCell.Value = Replace(objdgvCell.Value.ToString, Chr(10), vbCrLf)
                                            End If
                                            'is13139対応(end)
                                        Next j
                                    End If
                                    ' This advances on every record, matched or not, so the loop
                                    ' always reaches EOF.
                                    .MoveNext()
                                Loop
                            End If
                        End With
                        'クローズ処理
                        objRecordset.Close()
                        '一覧表の初期設定
                        Call CloseDBPrefCustom()

                        ' This runs after the fill so the labels win. Codes 4, 5, 7 and 9 show 人件費
                        ' and codes 6 and 8 show 労務費, replacing any loaded amount. Code 99 is
                        ' locked but keeps its loaded value. HiyoMaxRowNum must not exceed the
                        ' UBound(HiyoRowCode) rows added above.
                        For i = 0 To HiyoMaxRowNum - 1
                            ' Column 1 is taken by position, not by code name, so these labels
                            ' land in whichever column the grid holds second.
                            objdgvCell = dgvHiyoKubunData.Rows(i).Cells(1)
                            If HiyoRowCode(i) = 4 Or HiyoRowCode(i) = 5 Or HiyoRowCode(i) = 7 Or HiyoRowCode(i) = 9 Then
                                objdgvCell.ReadOnly = True
                                objdgvCell.Value = sJinkenhi
                            ElseIf HiyoRowCode(i) = 6 Or HiyoRowCode(i) = 8 Then
                                objdgvCell.ReadOnly = True
                                objdgvCell.Value = sRomuhi
                            ElseIf HiyoRowCode(i) = 99 Then
                                objdgvCell.ReadOnly = True
                            End If
                            ' Clearing the reference only drops the local variable. The cell stays
                            ' in the grid.
                            objdgvCell = Nothing
                        Next

                        ' The lock is released only after the read-only marking, so it covers the
                        ' whole read of this table.
                        Call UnLockPrefCustomMDB()
                    End If
                End If
            End If
            ' The cursor is reset on every path that reaches here, including a cancelled retry, a
            ' failed open or an unknown UseID.
            Cursor.Current = Cursors.Default
            ' Result is still True here, so the value returned is chkSts. It is True only when the
            ' lock, the open and the query all succeeded.
            Return Result AndAlso chkSts

        Catch ex As Exception
            '一覧表の初期設定
            Call CloseDBPrefCustom()
            ' As in the sales load, the catch closes and unlocks whatever the failing step had
            ' reached and reports failure.
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

End Class
