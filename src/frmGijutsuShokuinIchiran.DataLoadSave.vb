Imports ADODB

Partial Public Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataGridView用 最終入力行の取得
    ''' </summary>
    ''' <returns>最終行(1スタート)</returns>
    Private Function GetLastInputRow() As Integer
        Dim lastRow As Integer
        ' isExistData is never reset between rows or columns. That is enough because the first
        ' True ends both loops at once, so the flag changes at most once per call.
        Dim isExistData As Boolean = False

        Try
            lastRow = -1

            ' Scans from the bottom and stops at the first row with any input, so blank rows
            ' between entries still count. Example: input in rows 0 and 3 with rows 1 and 2 blank
            ' returns 4.
            For i As Integer = dgvGijutsuShokuinData.Rows.Count - 1 To 0 Step -1
                For j As Integer = 0 To dgvGijutsuShokuinData.Columns.Count - 1
                    ' The cell is read at the index GetColNum returns for the column's Name, while
                    ' the Select below tests the Name itself. Both steps look at the same column
                    ' only when GetColNum maps each Name back to that column.
                    Dim col As Integer = GetColNum(dgvGijutsuShokuinData.Columns.Item(j).Name, dgvGijutsuShokuinData)
                    'チェックボックス(専門の化学物質のチェック）の時
                    Select Case dgvGijutsuShokuinData.Columns.Item(j).Name
                        ' Columns 6 and 7 are the check columns. Load writes "1" for checked and
                        ' "2" for anything else, so only "1" counts as input here. A row holding
                        ' only "2" values counts as empty.
                        Case 6, 7
                            If Not dgvGijutsuShokuinData.Item(col, i).Value Is Nothing Then
                                If CStr(dgvGijutsuShokuinData.Item(col, i).Value) = "1" Then
                                    isExistData = True
                                End If
                            End If
                        Case Else
                            ' Any non-empty text counts as input, including text made only of
                            ' spaces. A number such as 0 also counts, because its ToString is "0".
                            If (Not dgvGijutsuShokuinData.Item(col, i).Value Is Nothing) AndAlso dgvGijutsuShokuinData.Item(col, i).Value.ToString.Length > 0 Then
                                isExistData = True
                            End If
                    End Select

                    If isExistData Then Exit For
                Next

                If isExistData Then
                    lastRow = i
                    Exit For
                End If
            Next

            ' The result is 1-based: 0 means no row has input, and otherwise it is the index plus
            ' one. An exception also yields 0, because the Catch leaves the return value at its
            ' default.
            If lastRow < 0 Then
                Return 0
            Else
                Return lastRow + 1
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' 一覧表データ(証明者関連）を読み込む
    ''' </summary>
    Private Function LoadIchiranShomeishaData() As Boolean
        Try
            'カーソルをビジー状態にする
            Cursor.Current = Cursors.WaitCursor

            ' gstrDataPath is set before locking, which suggests the lock and open calls read it.
            ' The same assignment precedes each lock in this form.
            gstrDataPath = DataFolderPath

            '技術者一覧用DB ロック
            Dim nInitResult As Long = LockPrefCustomMDB()
            ' A result of 0 or less means the lock was not taken. The loop asks again until the
            ' lock succeeds or the user cancels, and it returns False on cancel.
            If nInitResult <= 0 Then
                Do
                    ' On Cancel, UnLockPrefCustomMDB is still called and the cursor is reset
                    ' before False is returned.
                    Dim ret As DialogResult = MessageBox.Show("審査基準日、証明者のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    nInitResult = LockPrefCustomMDB()
                    If nInitResult > 0 Then Exit Do
                Loop
            End If

            ' Every exit after this point closes the connection and releases the lock before
            ' returning, so other users of the shared database are not blocked.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'Recordset オブジェクトを生成
            Dim rs As New Recordset
            Dim strSQL As String

            Dim DataFileID As Double
            DataFileID = GetDataFileID() 'リリース後追加 20110308 MOD   Catで条件を付ける

            Dim DataFileIDStr As String
            ' The local DataFileIDStr is copied from mdlRegConst and is the only key passed to
            ' MakeWHERESection, so the rows read are those chosen by the WHERE section built from
            ' it.
            DataFileIDStr = mdlRegConst.DataFileIDStr

            ' Only UseID 1 and UseID 2 have a WHERE section here. Any other value exits, and Exit
            ' Function returns the Boolean default False.
            If mdlRegConst.UseID = 1 OrElse mdlRegConst.UseID = 2 Then
                strSQL = "SELECT * FROM tKAN_001_002_GIJUTSUSHOKUIN_MAIN" & mdlRegConst.MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                strSQL &= "  ORDER BY vno"
                ' The cursor can be walked but not written. SaveIchiranShomeisha opens the same
                ' table and filter with optimistic locking so that it can edit the row.
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Exit Function
            End If

            ' Only the lowest vno row is read. An empty result leaves the text boxes unchanged and
            ' still returns True.
            If (rs.BOF = False And rs.EOF = False) Then

                rs.MoveFirst()

                If IsDBNull(rs.Fields(tFld_ReviewDate).Value) = False Then
                    ' The stored review date is turned into text with CStr and passed to
                    ' ConvertToDateFromNum. The text box shows whatever string that call returns.
                    txtReviewDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_ReviewDate).Value), False, False, False)
                End If

                If IsDBNull(rs.Fields(tFld_Shomeisha).Value) = False Then
                    ' Each text box is overwritten only when its column holds a value. A NULL
                    ' column keeps whatever the box showed before the load.
                    txtShomeisha.Text = CStr(rs.Fields(tFld_Shomeisha).Value)
                End If

                If IsDBNull(rs.Fields(tFld_CorpName).Value) = False Then
                    txtCorpName.Text = CStr(rs.Fields(tFld_CorpName).Value)
                End If

                If IsDBNull(rs.Fields(tFld_Yakusyoku).Value) = False Then
                    txtYakusyoku.Text = CStr(rs.Fields(tFld_Yakusyoku).Value)
                End If

                If IsDBNull(rs.Fields(tFld_Address).Value) = False Then
                    txtAddress.Text = CStr(rs.Fields(tFld_Address).Value)
                End If

            End If

            ' Close order is recordset, then connection, then lock, so the lock is held for the
            ' whole read.
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' These close and unlock calls run on every exception, whether it came before or after
            ' the database was opened.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 一覧表データ(証明者関連）を保存する
    ''' </summary>
    Private Function SaveIchiranShomeisha() As Boolean
        ' blnAddNew records whether the row was created by AddNew. It decides below whether
        ' InetCheckDate is cleared.
        Dim blnAddNew As Boolean
        Try
            'カーソルをビジー状態にする
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            '技術者一覧用DB ロック
            Dim numInitResult As Long = LockPrefCustomMDB()
            If numInitResult <= 0 Then
                Do
                    Dim ret As DialogResult = MessageBox.Show("審査基準日、証明者のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    numInitResult = LockPrefCustomMDB()
                    If numInitResult > 0 Then Exit Do
                Loop
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'Recordset オブジェクトを生成
            Dim rs As New Recordset
            Dim strSQL As String

            Dim DataFileID As Double
            ' This value is written to DataFileID or DataFileID_KY below, beside the string key
            ' that the WHERE section was built from.
            DataFileID = GetDataFileID()

            Dim DataFileIDStr As String
            DataFileIDStr = mdlRegConst.DataFileIDStr

            If mdlRegConst.UseID = 1 OrElse mdlRegConst.UseID = 2 Then
                strSQL = "SELECT * FROM tKAN_001_002_GIJUTSUSHOKUIN_MAIN" & mdlRegConst.MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' This query has no ORDER BY, so the row edited below is whichever enabled row the
                ' provider returns first. The cursor is updatable so that fields can be written in
                ' place.
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Exit Function
            End If

            ' Only the first matching row is edited, and a new row is added only when none exists.
            ' More than one enabled row for the same file leaves the others untouched.
            If (rs.BOF = False And rs.EOF = False) Then
                'データが既にある場合
                blnAddNew = False
                rs.MoveFirst()
            Else
                'データがない場合
                blnAddNew = True
                rs.AddNew()
            End If

            ' Each Update(field, value) call saves that field at once. After AddNew, the first
            ' call creates the row, and later calls change the same record.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)

            ' UseID 1 and UseID 2 keep their file identifiers in separate columns (DataFileID* and
            ' DataFileID*_KY). The column written must match the UseID the WHERE clause was built
            ' from.
            If mdlRegConst.UseID = 1 Then
                rs.Update("DataFileID", DataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf mdlRegConst.UseID = 2 Then    '2012/07/04
                rs.Update("DataFileID_KY", DataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' A blank or unreadable date is stored as NULL rather than failing the save.
            If IsDate2(Trim(txtReviewDate.Text)) Then
                ' The trimmed text is checked with IsDate2 and converted with CDate2, the same
                ' pair of calls the loads use for dates.
                rs.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
            Else
                rs.Update(tFld_ReviewDate, DBNull.Value)
            End If

            ' The four text boxes are saved untrimmed through UpdateData, while the review date
            ' above is trimmed before it is checked.
            UpdateData(rs, tFld_Shomeisha, txtShomeisha.Text)
            UpdateData(rs, tFld_CorpName, txtCorpName.Text)
            UpdateData(rs, tFld_Yakusyoku, txtYakusyoku.Text)
            UpdateData(rs, tFld_Address, txtAddress.Text)

            rs.Update("RecordUpdate", Now)
            ' InetCheckDate is cleared only on a new row. Existing rows keep their value while
            ' RecordUpdate is stamped on every save.
            If blnAddNew Then
                rs.Update("InetCheckDate", DBNull.Value)
            End If


            ' No transaction wraps this save, so an error part-way through leaves in place the
            ' fields that were already written.
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 技術者一覧データを読み込む
    ''' </summary>
    Private Function LoadGijutsuShokuinIchiranData() As Boolean

        Try

            ' bFinalProc becomes True only when the user cancels the lock prompt. It makes the
            ' function skip opening the database and reading.
            Dim bFinalProc As Boolean = False
            ' bError is True on success and is what the function returns. It turns False when the
            ' user gives up on the lock, the database cannot be opened, or UseID is not 1 or 2.
            Dim bError As Boolean = True
            Dim j As Integer
            Dim nA As Integer
            Dim nRow As Integer
            Dim nRowMax As Integer


            'カーソルをビジー状態にする
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            '技術者一覧用DB ロック
            Dim numInitResult As Long
            numInitResult = LockPrefCustomMDB()
            If numInitResult <= 0 Then
                Do
                    Dim ret As DialogResult = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        bFinalProc = True
                        bError = False
                        Exit Do
                    End If
                    numInitResult = LockPrefCustomMDB()
                    If numInitResult > 0 Then Exit Do
                Loop
            End If

            '入力最終行のチェック
            nRowMax = 10
            ' nRow starts at 1 and grows by one per record read, so an empty table leaves it at 1
            ' and the padding adds rows 1 to 9.
            nRow = 1


            If bFinalProc = False Then

                ' A failed open releases the lock but leaves bFinalProc False. Setting bError to
                ' False is what skips the query and the read below.
                If OpenDBPrefCustom() = False Then
                    UnLockPrefCustomMDB()
                    bError = False
                End If

                If bError Then
                    'Recordset オブジェクトを生成
                    Dim rs As New Recordset
                    Dim strSQL As String

                    Dim DataFileID As Double
                    DataFileID = GetDataFileID()

                    Dim DataFileIDStr As String
                    DataFileIDStr = mdlRegConst.DataFileIDStr

                    If mdlRegConst.UseID = 1 OrElse mdlRegConst.UseID = 2 Then

                        'リリース後修正 20120703 MOD START
                        strSQL = "SELECT * FROM tKAN_001_002_GIJUTSUSHOKUIN_SUB" & mdlRegConst.MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                        strSQL &= " ORDER BY vno"
                        ' Only enabled rows are read, in vno order. That is the order
                        ' SaveGijutsuShokuinIchiranData writes them in, since it stores vno as the
                        ' grid row index plus one.
                        rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                        'リリース後修正 20120703 MOD  END
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        bError = False
                    End If

                    If bError Then

                        ' Records are appended after any rows the grid already holds. Nothing in
                        ' this function clears the grid first.
                        If (rs.BOF = False And rs.EOF = False) Then

                            rs.MoveFirst()

                            Do Until rs.EOF

                                '行を追加
                                dgvGijutsuShokuinData.Rows.Add()

                                ' データセット
                                For j = 0 To dgvGijutsuShokuinData.Columns.Count - 1
                                    ' Rows.Add leaves the grid's blank new-row entry last, so
                                    ' Count - 2 is the row just added. Writing to Count - 1 would
                                    ' fill the new-row entry instead.
                                    With dgvGijutsuShokuinData.Rows.Item(dgvGijutsuShokuinData.Rows.Count - 2)
                                        ' Columns are matched by Name against the numbers 0 to 14,
                                        ' so each column's Name must be its position number. A
                                        ' column with any other name is skipped and left empty.
                                        Select Case dgvGijutsuShokuinData.Columns.Item(j).Name
                                            Case 0 'ページ
                                                ' Page and No are put in the cell as integers only
                                                ' when the stored value is numeric. Otherwise the
                                                ' cell stays empty.
                                                If IsDBNull(rs.Fields(tFld_Page).Value) = False Then
                                                    If IsNumeric(rs.Fields(tFld_Page).Value) = True Then
                                                        .Cells(j).Value = CInt((rs.Fields(tFld_Page).Value))
                                                    End If
                                                End If
                                            Case 1 'No
                                                If IsDBNull(rs.Fields(tFld_No).Value) = False Then
                                                    If IsNumeric(rs.Fields(tFld_No).Value) = True Then
                                                        .Cells(j).Value = CInt((rs.Fields(tFld_No).Value))
                                                    End If
                                                End If
                                            Case 2 '氏名
                                                If IsDBNull(rs.Fields(tFld_Name).Value) = False Then .Cells(j).Value = CStr((rs.Fields(tFld_Name).Value))
                                            Case 3 '生年月日
                                                ' The birthday goes through CStr and
                                                ' ConvertToDateFromNumShort, so the cell holds
                                                ' display text. AddShokuin later reads it back with
                                                ' IsDate2 and CDate2 when it matches people.
                                                If IsDBNull(rs.Fields(tFld_Birthday).Value) = False Then .Cells(j).Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_Birthday).Value))
                                            Case 4 '学校、学科
                                                If IsDBNull(rs.Fields(tFld_School_Gakka).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_School_Gakka).Value)
                                            Case 5 '卒業年月
                                                If IsDBNull(rs.Fields(tFld_SotsugyoDate).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_SotsugyoDate).Value)
                                            Case 6 '専門の化学物質
                                                If IsDBNull(rs.Fields(tFld_SenmonComp).Value) = False Then
                                                    ' Any stored value other than 1, including 0, shows
                                                    ' as "2". A non-numeric value makes CInt throw,
                                                    ' which ends the load through the Catch with False.
                                                    If CInt(rs.Fields(tFld_SenmonComp).Value) = 1 Then
                                                        ' SaveGijutsuShokuinIchiranData maps "1" back to 1
                                                        ' and anything else to 2. A load followed by a save
                                                        ' therefore keeps each check state.
                                                        .Cells(j).Value = "1"
                                                    Else
                                                        .Cells(j).Value = "2"
                                                    End If
                                                End If
                                            Case 7 '専門の題目
                                                If IsDBNull(rs.Fields(tFld_SenmonTitle).Value) = False Then
                                                    ' The title check column follows the same rule as
                                                    ' column 6: 1 shows as "1" and any other value shows
                                                    ' as "2".
                                                    If CInt(rs.Fields(tFld_SenmonTitle).Value) = 1 Then
                                                        .Cells(j).Value = "1"
                                                    Else
                                                        .Cells(j).Value = "2"
                                                    End If
                                                End If
                                            Case 8 '経験年数 凝集沈殿
                                                ' Codes are shown as stored, with no padding.
                                                ' AddShokuin pads the codes it adds to two digits
                                                ' with FormatCode.
                                                If IsDBNull(rs.Fields(tFld_GyoshuCode0).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_GyoshuCode0).Value)
                                            Case 9 '経験年数　薬品沈殿
                                                If IsDBNull(rs.Fields(tFld_ShikakuCode0).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_ShikakuCode0).Value)
                                            Case 10 '経験年数 ろ過
                                                If IsDBNull(rs.Fields(tFld_KeikenNensu0).Value) = False Then
                                                    ' A non-numeric year count leaves the cell empty
                                                    ' instead of failing the load.
                                                    If IsNumeric(rs.Fields(tFld_KeikenNensu0).Value) = True Then
                                                        .Cells(j).Value = CInt((rs.Fields(tFld_KeikenNensu0).Value))
                                                    End If
                                                End If
                                            Case 11 '工業用水の浄水、沈殿
                                                If IsDBNull(rs.Fields(tFld_GyoshuCode1).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_GyoshuCode1).Value)
                                            Case 12 '工業用水の浄水、ろ過
                                                If IsDBNull(rs.Fields(tFld_ShikakuCode1).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_ShikakuCode1).Value)
                                            Case 13 '工業用水の浄水、経験年数
                                                If IsDBNull(rs.Fields(tFld_KeikenNensu1).Value) = False Then
                                                    If IsNumeric(rs.Fields(tFld_KeikenNensu1).Value) = True Then
                                                        .Cells(j).Value = CInt((rs.Fields(tFld_KeikenNensu1).Value))
                                                    End If
                                                End If
                                            Case 14 '備考
                                                If IsDBNull(rs.Fields(tFld_Biko).Value) = False Then .Cells(j).Value = CStr(rs.Fields(tFld_Biko).Value)
                                        End Select

                                        ' 2012.05.29 
                                        ' 改行コードの整理を行う
                                        If .Cells(j).Value IsNot Nothing Then
                                            ' Stored text may break lines with a bare LF. Cells
                                            ' get CrLf so the breaks show as line breaks.
                                            If (.Cells(j).Value.ToString.IndexOf(ControlChars.Lf) >= 0) Then
                                                .Cells(j).Value = Replace(.Cells(j).Value.ToString, ControlChars.Lf, ControlChars.CrLf)
                                            End If
                                        End If
                                    End With
                                Next

                                '読込後処理
                                rs.MoveNext()
                                ' nRow is used only for the padding below. The grid row written is
                                ' always taken from Rows.Count, not from nRow.
                                nRow += 1
                            Loop

                        End If

                        ' This cleanup runs only on the success path. A failed open or an
                        ' unsupported UseID has already closed the database and released the lock
                        ' above.
                        rs.Close()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()

                    End If

                End If

            End If

            ' Padding runs even when the lock was declined or the database could not be opened, so
            ' the user still gets an empty grid to fill.
            If nRow < 1 Then nRow = 1

            ' Pads the grid with blank rows for entry. nRow is one more than the number of records
            ' read. Example: 3 records give nRow = 4, so rows 4 to 9 are added (6 rows), for 9
            ' added rows in all. With 9 or more records nothing is added.
            For nA = nRow To nRowMax - 1
                dgvGijutsuShokuinData.Rows.Add()
            Next

            Cursor.Current = Cursors.Default

            Return bError

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            ' If an error occurs part-way through the read, the records added so far stay in the
            ' grid and no padding rows are added.
            Return False
        End Try

    End Function


    '列コード（GijutsuShokuinIchiranColCode と同じ値。列名は CStr(列コード)）
    Private Const colDgvPage As Integer = GijutsuShokuinIchiranColCode.ColPage                 '頁
    ''' <summary>
    ''' The save and AddShokuin reach cells through these constants, while the load matches columns
    ''' by the literal numbers 0 to 14. The two agree only while the enum values equal the literals
    ''' the load uses for the same fields.
    ''' </summary>
    Private Const colDgvNo As Integer = GijutsuShokuinIchiranColCode.ColNo                 '通番
    Private Const colDgvBirthday As Integer = GijutsuShokuinIchiranColCode.ColBirthday          '生年月日
    Private Const colDgvSotsugyoDate As Integer = GijutsuShokuinIchiranColCode.ColSotsugyoDate     '卒業年月
    Private Const colDgvSenmonComp As Integer = GijutsuShokuinIchiranColCode.ColSenmonComp         '専門課程修了（チェック）
    Private Const colDgvSenmonTitle As Integer = GijutsuShokuinIchiranColCode.ColSenmonTitle        '専門士等の称号（チェック）
    ''' <summary>
    ''' Slot 0 (GyoshuCode0, ShikakuCode0, KeikenNensu0) and slot 1 (the constants ending in 1) hold
    ''' up to two qualifications per person. AddShokuin fills slot 0 first.
    ''' </summary>
    Private Const colDgvGyoshuCode0 As Integer = GijutsuShokuinIchiranColCode.ColGyoshuCode0      '業種コード
    Private Const colDgvShikakuCode0 As Integer = GijutsuShokuinIchiranColCode.ColShikakuCode0      '有資格区分コード
    Private Const colDgvKeikenNensu0 As Integer = GijutsuShokuinIchiranColCode.ColKeikenNensu0       '経験年数
    Private Const colDgvGyoshuCode1 As Integer = GijutsuShokuinIchiranColCode.ColGyoshuCode1   '業種コード２
    Private Const colDgvShikakuCode1 As Integer = GijutsuShokuinIchiranColCode.ColShikakuCode1   '有資格区分コード２
    Private Const colDgvKeikenNensu1 As Integer = GijutsuShokuinIchiranColCode.ColKeikenNensu1      '経験年数２

    '最後にクリックしたテキストボックス名
    Private a As String

    ''' <summary>
    ''' Copies count column codes into ColCode and stores count in MaxColNum. ReDim
    ''' ColCode(MaxColNum) creates count + 1 elements, so the last one stays 0. If iColCode has
    ''' fewer than count entries, the exception ends the copy and is swallowed, and the remaining
    ''' entries stay 0.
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

    ''' <summary>
    ''' 一覧表にデータが入力されているか（読み込んだデータがあるか）
    ''' </summary>
    Private Function CheckDataExist() As Boolean
        ' Returns True when GetLastInputRow finds at least one row with input. A grid holding only
        ' blank or padding rows gives False.
        Return GetLastInputRow() > 0
    End Function

    ''' <summary>
    ''' 技術職員名簿に有資格区分コード001・002・099の技術者がいるか
    ''' </summary>
    Private Function CheckTargetGijutsuShokuinExist() As Boolean
        ' Asks GetGMeiboShokuinRec for staff with qualification codes 001, 002 or 099 and checks
        ' only the first element's name. Len of a Nothing string is 0, so an unset name counts as
        ' no match.
        Return Len(GetGMeiboShokuinRec(New String() {"001", "002", "099"}, False)(0).sName) > 0
    End Function

    ''' <summary>
    ''' 技術職員名簿から有資格区分コード001・002・099の技術者を取得する（最後の要素は予備）
    ''' </summary>
    Private Sub LoadGMeiboRecData()
        ' Runs the same query as CheckTargetGijutsuShokuinExist and keeps the result in
        ' JitsumuMeiboRec, which AddShokuin passes to SelectShokuin as the list to choose from.
        JitsumuMeiboRec = GetGMeiboShokuinRec(New String() {"001", "002", "099"}, False)
    End Sub

    ''' <summary>
    ''' 選択された技術職員を一覧表に追加する（入力済みの職員はその行を更新する）
    ''' </summary>
    Private Sub AddShokuin()
        Dim ReturnRec() As ShokuinDataRec
        Dim i As Integer
        Dim k As Integer
        Dim iRow As Integer
        Dim iSlot As Integer
        Dim iGmRow As Integer
        Dim iGmPage As Integer
        Dim sName As String

        Try
            ' ReturnRec starts with two elements, and the loop below reads every element except
            ' the last. The final argument to SelectShokuin is True when the grid has no input
            ' yet. Any result other than OK leaves the grid unchanged.
            ReDim ReturnRec(1)
            If SelectShokuin(JitsumuMeiboRec, ReturnRec, 103, 10302, Not CheckDataExist()) <> Windows.Forms.DialogResult.OK Then Exit Sub

            With dgvGijutsuShokuinData
                For i = 0 To ReturnRec.Length - 2
                    If Len(ReturnRec(i).sName) <= 0 Then Continue For

                    '氏名・生年月日が同じ行を探す（なければ最終入力行の次）
                    sName = Replace(Replace(ReturnRec(i).sName, "　", ""), " ", "")
                    iRow = -1
                    ' Rows.Count - 2 skips the grid's blank new-row entry.
                    For k = 0 To .Rows.Count - 2
                        If Replace(Replace(CStr(.Item(CStr(GijutsuShokuinIchiranColCode.ColName), k).Value), "　", ""), " ", "") = sName _
                            AndAlso IsDate2(.Item(CStr(colDgvBirthday), k).Value) _
                            AndAlso DateDiff(DateInterval.Day, CDate2(.Item(CStr(colDgvBirthday), k).Value), ReturnRec(i).dBirthday) = 0 Then
                            iRow = k
                            Exit For
                        End If
                    Next
                    If iRow < 0 Then
                        ' With no match, the person goes on the row after the last input.
                        ' GetLastInputRow is 1-based, so its value is that row's 0-based index.
                        ' Example: input in rows 0 to 2 and Rows.Count = 4 give iRow = 3, which is
                        ' the new-row entry, so a row is added first and then written at index 3.
                        iRow = GetLastInputRow()
                        If iRow > .Rows.Count - 2 Then .Rows.Add()
                    End If

                    '頁・通番は技術職員名簿での位置
                    If CheckSameNameGmeibo(ReturnRec(i).sName, ReturnRec(i).dBirthday, iGmRow, iGmPage) Then
                        .Item(CStr(colDgvPage), iRow).Value = iGmPage + 1
                        .Item(CStr(colDgvNo), iRow).Value = iGmRow + 1
                    End If
                    .Item(CStr(GijutsuShokuinIchiranColCode.ColName), iRow).Value = ReturnRec(i).sName
                    ' A birthday equal to Date.MinValue is treated as missing, so the cell is not
                    ' overwritten.
                    If ReturnRec(i).dBirthday <> Date.MinValue Then
                        .Item(CStr(colDgvBirthday), iRow).Value = ConvertToDateFromNumShort(ReturnRec(i).dBirthday)
                    End If
                    ' School and major are joined with a space and trimmed. An empty major gives
                    ' just the school name, with no trailing space.
                    .Item(CStr(GijutsuShokuinIchiranColCode.ColSchool_Gakka), iRow).Value = Trim(ReturnRec(i).sSchool & " " & ReturnRec(i).sSenkou)

                    '有資格区分コード001・002・099の業種（２つまで）
                    iSlot = 0
                    ' Up to two qualifications with code 001, 002 or 099 are copied in SelSikaku
                    ' order, into slot 0 and then slot 1. SelGyosyu is read at the same index as
                    ' SelSikaku. Other codes are skipped. When only one code matches, the slot 1
                    ' columns keep their previous contents.
                    For k = 0 To UBound(ReturnRec(i).SelSikaku)
                        If iSlot > 1 Then Exit For
                        Select Case ReturnRec(i).SelSikaku(k)
                            Case "001", "002", "099"
                                If iSlot = 0 Then
                                    .Item(CStr(colDgvGyoshuCode0), iRow).Value = FormatCode(ReturnRec(i).SelGyosyu(k), "00")
                                    .Item(CStr(colDgvShikakuCode0), iRow).Value = ReturnRec(i).SelSikaku(k)
                                Else
                                    .Item(CStr(colDgvGyoshuCode1), iRow).Value = FormatCode(ReturnRec(i).SelGyosyu(k), "00")
                                    .Item(CStr(colDgvShikakuCode1), iRow).Value = ReturnRec(i).SelSikaku(k)
                                End If
                                iSlot = iSlot + 1
                        End Select
                    Next
                Next
            End With

            ' bEdit marks unsaved changes, and SaveData clears it after a successful save. The
            ' Catch only resets the cursor, so rows written before an error stay in the grid and
            ' bEdit is not set.
            bEdit = True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '数字のコードを指定の桁に揃える（数字でなければ空欄）
    Private Function FormatCode(ByVal sCode As String, ByVal sFormat As String) As String
        ' Numeric text is converted with CInt and then formatted. With "00", "5" gives "05" and
        ' "12" stays "12". CInt rounds a fraction to even, so "2.5" gives "02". Non-numeric text
        ' gives an empty string.
        If IsNumeric(sCode) Then Return CInt(sCode).ToString(sFormat)
        Return ""
    End Function

    ''' <summary>
    ''' 現在のデータを保存する
    ''' </summary>
    Private Function SaveData() As Boolean
        ' Both saves always run, even when the first one fails, and each failure shows its own
        ' message. bEdit is cleared and SaveRegFlag is called only when both succeed.
        SaveData = True

        If SaveIchiranShomeisha() = False Then
            MessageBox.Show("審査基準日、証明者を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveGijutsuShokuinIchiranData() = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData Then
            bEdit = False
            SaveRegFlag()
        End If
    End Function

    ''' <summary>
    ''' 一覧表（明細）を保存する。既存の行を無効にしてから vno 順に上書きし、足りない分を追加する。
    ''' </summary>
    Private Function SaveGijutsuShokuinIchiranData() As Boolean
        Dim bNew As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim intCount As Integer
        Dim strValue As String
        Dim dblDataFileID As Double
        Dim rs As Recordset
        Dim strSQL As String
        Dim bInTrans As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            '技術者一覧用DB ロック
            Dim numInitResult As Long = LockPrefCustomMDB()
            If numInitResult <= 0 Then
                Do
                    Dim ret As DialogResult = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    numInitResult = LockPrefCustomMDB()
                Loop While numInitResult <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            dblDataFileID = GetDataFileID()
            If mdlRegConst.UseID = 1 OrElse mdlRegConst.UseID = 2 Then
                ' Unlike the loads, this query has no disabled filter. Rows hidden by earlier
                ' saves are counted and reused too, so the table grows only when the grid has more
                ' rows than are stored in all. Rows come back in vno order.
                strSQL = "SELECT * FROM " & tblName_001_002_GIJUTSUSHOKUIN_SUB & mdlRegConst.MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '既存の行はすべて無効にしてから上書きする
            CNPrefCustom.BeginTrans()
            bInTrans = True
            intCount = 0
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                Do While Not rs.EOF
                    intCount += 1
                    ' Every stored row is marked disabled inside the transaction. Rows the grid
                    ' does not reach stay disabled and drop out of the next load.
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            ' bNew is True from the start when nothing is stored, so every grid row then goes
            ' through AddNew.
            bNew = (intCount = 0)

            With dgvGijutsuShokuinData
                '最終行（新しいデータを入力する行）は保存しない
                For i = 0 To .Rows.Count - 2
                    If bNew Then rs.AddNew()
                    rs.Update("disabled", 0)
                    rs.Update("CustomerID", CustID)
                    ' The UseID check above allows only 1 and 2, so the Else branch writes the _KY
                    ' columns for UseID 2.
                    If mdlRegConst.UseID = 1 Then
                        rs.Update("DataFileID", dblDataFileID)
                        rs.Update("DataFileIDStr", DataFileIDStr)
                    Else
                        rs.Update("DataFileID_KY", dblDataFileID)
                        rs.Update("DataFileIDStr_KY", DataFileIDStr)
                    End If
                    ' vno follows grid order, so the next load shows rows in the order they stand
                    ' in the grid, not by page or No.
                    rs.Update("vno", i + 1)

                    For j = 0 To .Columns.Count - 1
                        If .Rows(i).Cells(j).Value IsNot Nothing Then
                            ' Cell values are trimmed before saving. Nothing becomes an empty
                            ' string, which SaveNumber and the date check turn into NULL.
                            strValue = Trim(CStr(.Rows(i).Cells(j).Value))
                        Else
                            strValue = ""
                        End If
                        ' The column Name is matched against the column constants, so a column
                        ' whose Name matches none of them is not saved.
                        Select Case .Columns(j).Name
                            Case colDgvPage
                                SaveNumber(rs, tFld_Page, strValue)
                            Case colDgvNo
                                SaveNumber(rs, tFld_No, strValue)
                            Case GijutsuShokuinIchiranColCode.ColName
                                UpdateData(rs, tFld_Name, strValue)
                            Case colDgvBirthday
                                If IsDate2(strValue) Then
                                    rs.Update(tFld_Birthday, CDate2(strValue))
                                Else
                                    rs.Update(tFld_Birthday, DBNull.Value)
                                End If
                            Case GijutsuShokuinIchiranColCode.ColSchool_Gakka
                                UpdateData(rs, tFld_School_Gakka, strValue)
                            Case colDgvSotsugyoDate
                                UpdateData(rs, tFld_SotsugyoDate, strValue)
                            Case colDgvSenmonComp, colDgvSenmonTitle
                                'チェックあり（"1"）だけを 1、それ以外は 2
                                Dim sFld As String = tFld_SenmonComp
                                If .Columns(j).Name = CStr(colDgvSenmonTitle) Then sFld = tFld_SenmonTitle
                                ' Only "1" or the text form of True counts as checked and is
                                ' stored as 1. Blank, "2" or anything else is stored as 2, which
                                ' the load shows as "2".
                                If strValue = "1" OrElse strValue = CStr(True) Then
                                    rs.Update(sFld, 1)
                                Else
                                    rs.Update(sFld, 2)
                                End If
                            Case colDgvGyoshuCode0
                                UpdateData(rs, tFld_GyoshuCode0, strValue)
                            Case colDgvShikakuCode0
                                UpdateData(rs, tFld_ShikakuCode0, strValue)
                            Case colDgvKeikenNensu0
                                SaveNumber(rs, tFld_KeikenNensu0, strValue)
                            Case colDgvGyoshuCode1
                                UpdateData(rs, tFld_GyoshuCode1, strValue)
                            Case colDgvShikakuCode1
                                UpdateData(rs, tFld_ShikakuCode1, strValue)
                            Case colDgvKeikenNensu1
                                SaveNumber(rs, tFld_KeikenNensu1, strValue)
                            Case GijutsuShokuinIchiranColCode.ColBiko
                                UpdateData(rs, tFld_Biko, strValue)
                        End Select
                    Next

                    rs.Update("RecordUpdate", Now)
                    If bNew Then rs.Update("InetCheckDate", DBNull.Value)
                    If Not bNew Then
                        ' MoveNext runs only on reused rows. Example: intCount = 3 and 5 grid rows
                        ' reuse records for i = 0 to 2. After i = 2, bNew turns True and i = 3 and
                        ' 4 are added. With only 2 grid rows, the third record stays disabled.
                        rs.MoveNext()
                        '既存の行を使い切ったら以降は追加
                        If i = intCount - 1 Then bNew = True
                    End If
                Next
            End With

            ' The recordset is closed before CommitTrans. The commit makes the disabled flags and
            ' the rewritten rows permanent together.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bInTrans = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ' Rolling back undoes the disabling and every rewrite, so the stored list stays as it
            ' was before the save began.
            If bInTrans Then CNPrefCustom.RollbackTrans()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '数値の項目を保存する（数値でなければ Null）
    Private Sub SaveNumber(ByVal rs As Recordset, ByVal sFld As String, ByVal strValue As String)
        ' "7" stores 7, and "2.5" stores 2 because CInt rounds to even. Blank or non-numeric text
        ' stores NULL. A number beyond the Integer range makes CInt throw, which reaches the
        ' caller's Catch and rolls the save back.
        If IsNumeric(strValue) Then
            rs.Update(sFld, CInt(strValue))
        Else
            rs.Update(sFld, DBNull.Value)
        End If
    End Sub

    ''' <summary>
    ''' 頁・通番順の並べ替え（頁、通番とも数値で比較し、空欄は最後）
    ''' </summary>
    Private Class RowComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Rows are ordered by page first, and by No only when the pages compare equal.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim row1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim row2 As DataGridViewRow = CType(y, DataGridViewRow)
            Dim ret As Integer

            ret = CompareKey(row1.Cells(CStr(GijutsuShokuinIchiranColCode.ColPage)).Value, row2.Cells(CStr(GijutsuShokuinIchiranColCode.ColPage)).Value)
            If ret = 0 Then
                ret = CompareKey(row1.Cells(CStr(GijutsuShokuinIchiranColCode.ColNo)).Value, row2.Cells(CStr(GijutsuShokuinIchiranColCode.ColNo)).Value)
            End If
            Return ret
        End Function

        Private Function CompareKey(ByVal o1 As Object, ByVal o2 As Object) As Integer
            ' CStr turns a Nothing cell value into an empty string, which is then treated as
            ' blank.
            Dim s1 As String = Trim(CStr(o1))
            Dim s2 As String = Trim(CStr(o2))

            '空欄は後ろ
            If Len(s1) <= 0 AndAlso Len(s2) <= 0 Then Return 0
            ' Blank keys sort after any filled key, so rows without a page go to the end.
            If Len(s1) <= 0 Then Return 1
            If Len(s2) <= 0 Then Return -1
            ' Two numeric keys compare as numbers, so "9" sorts before "10". If either key is not
            ' numeric, String.Compare orders them as text, where "10" comes before "9".
            If IsNumeric(s1) AndAlso IsNumeric(s2) Then
                Return CDbl(s1).CompareTo(CDbl(s2))
            End If
            Return String.Compare(s1, s2)
        End Function
    End Class

End Class
