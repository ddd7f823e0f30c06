' Loads the completed-construction cost table into its grid and saves the sales-category,
' expense-category and cost tables to the PrefCustom database through ADO. Each database method
' follows the same order: lock the database file with LockPrefCustomMDB, open the connection, call
' GetDataFileID, require UseID 1 or 2, read or write the recordset, then close the connection and
' unlock. If the lock returns zero or less, the user is asked whether to retry. Records are
' selected by the WHERE text that MakeWHERESection builds from DataFileIDStr. Line breaks are
' stored as LF and shown in the grids as CRLF. SaveData runs the three table saves in turn and
' clears the edit flag only when all of them succeed.
Imports ADODB

Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    '売上区分、費用区分フィールド
    '費用区分フィールド
    '完成工事原価表フィールド

    Private Function LoadKengyoSeiriListGenka() As Boolean
        ' bRc stays True throughout, so the result comes from bRead. bRead is cleared by a cancel
        ' at the reconnect prompt, a failed open or an unusable UseID, and it gates every later
        ' step.
        Dim bRc As Boolean = True
        Try
            Dim bCancel As Boolean          'true:ユーザがキャンセルを選択した
            Dim bRead As Boolean            '読込処理を行っているかどうか
            Dim rno As Integer
            Dim cno As Integer
            Dim bFind As Boolean
            Dim rtn As Long
            Dim msg As DialogResult
            Dim flg As Double
            Dim rs As Recordset
            Dim strSQL As String

            bCancel = False
            bRead = True
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            ' A positive return from LockPrefCustomMDB means the lock was taken. Zero or less
            ' starts a prompt loop that retries the lock on each OK and ends only on success or on
            ' any other answer.
            rtn = LockPrefCustomMDB()
            If rtn <= 0 Then
                Do                          '再接続を行うかどうか確認する
                    msg = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msg <> Windows.Forms.DialogResult.OK Then
                        ' On cancel, the unlock still runs, and both flags are set so that nothing
                        ' below touches the database.
                        UnLockPrefCustomMDB()
                        bCancel = True
                        bRead = False
                        Exit Do
                    End If
                    rtn = LockPrefCustomMDB()
                    If rtn > 0 Then
                        Exit Do
                    End If
                Loop
            End If

            If bCancel = False Then

                'データベースのオープン
                If OpenDBPrefCustom() = False Then
                    ' A failed open releases the lock and leaves bRead False, so the grid is left
                    ' unchanged.
                    UnLockPrefCustomMDB()
                    bRead = False
                End If

                If bRead = True Then
                    rs = New Recordset
                    ' GetDataFileID is called before UseID is tested. Its return value is not used
                    ' in the load, but the save methods store it as the data file ID.
                    flg = GetDataFileID()

                    ' Only UseID 1 or 2 lets the read go ahead. Any other value closes and unlocks
                    ' without reading, so the method returns False.
                    If UseID = 1 OrElse UseID = 2 Then
                        ' Only enabled records (disabled = 0) of the current data file are read,
                        ' in vno order, with a read-only cursor.
                        strSQL = "SELECT * FROM t19_KENGYOSEIRILIST_SUB_GENKA" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                    Else            '会社切替が正しくできなかった時
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        bRead = False
                    End If

                    If bRead = True Then
                        ' Adds one grid row for each KankoRowCode slot up to UBound - 1. For
                        ' example, an array with UBound 5 gives rows 0 to 4. The rows are appended
                        ' to whatever the grid already holds.
                        For rno = 0 To UBound(KankoRowCode) - 1
                            dgvKankoGenkaData.Rows.Add()
                        Next

                        ' An empty recordset leaves the added rows blank and still counts as a
                        ' successful load.
                        If rs.BOF = False And rs.EOF = False Then
                            rs.MoveFirst()
                            Do Until rs.EOF
                                bFind = False
                                ' Finds the grid row whose KankoRowCode equals the record's
                                ' RowIndex. A record whose RowIndex matches no slot is skipped, so
                                ' the display order comes from KankoRowCode, not from vno.
                                For rno = 0 To UBound(KankoRowCode) - 1
                                    If KankoRowCode(rno) = CLng(rs.Fields("RowIndex").Value) Then
                                        bFind = True
                                        Exit For
                                    End If
                                Next
                                If bFind = True Then
                                    ' Columns are matched by name against KankoGenkaColCode. The
                                    ' subject column gets its label from GetKankoGenkaRowName. The
                                    ' four amount columns get the field value as a grouped integer
                                    ' string, so 1234567 becomes "1,234,567". A null or
                                    ' non-numeric field leaves its cell unset, and columns not
                                    ' listed are left unchanged.
                                    For cno = 0 To dgvKankoGenkaData.Columns.Count - 1
                                        With dgvKankoGenkaData.Rows(rno).Cells(cno)
                                            Select Case dgvKankoGenkaData.Columns(cno).Name
                                                Case KankoGenkaColCode.colKamoku
                                                    .Value = mdlKengyoSeiriList.GetKankoGenkaRowName(KankoRowCode(rno))
                                                Case KankoGenkaColCode.colKojiHiyo
                                                    If IsDBNull(rs.Fields(tFld_KojiHiyo).Value) = False Then
                                                        If IsNumeric(rs.Fields(tFld_KojiHiyo).Value) = True Then
                                                            .Value = Format(CDec(rs.Fields(tFld_KojiHiyo).Value), "#,0")
                                                        End If
                                                    End If
                                                Case KankoGenkaColCode.colKishuMisei
                                                    If IsDBNull(rs.Fields(tFld_KishuMisei).Value) = False Then
                                                        If IsNumeric(rs.Fields(tFld_KishuMisei).Value) = True Then
                                                            .Value = Format(CDec(rs.Fields(tFld_KishuMisei).Value), "#,0")
                                                        End If
                                                    End If
                                                Case KankoGenkaColCode.colKimatuMisei
                                                    If IsDBNull(rs.Fields(tFld_KimatuMisei).Value) = False Then
                                                        If IsNumeric(rs.Fields(tFld_KimatuMisei).Value) = True Then
                                                            .Value = Format(CDec(rs.Fields(tFld_KimatuMisei).Value), "#,0")
                                                        End If
                                                    End If
                                                Case KankoGenkaColCode.colGenka
                                                    '工事原価
                                                    If IsDBNull(rs.Fields(tFld_Genka).Value) = False Then
                                                        If IsNumeric(rs.Fields(tFld_Genka).Value) = True Then
                                                            .Value = Format(CDec(rs.Fields(tFld_Genka).Value), "#,0")
                                                        End If
                                                    End If
                                            End Select
                                            ' Stored text uses LF line breaks. They are turned
                                            ' into CRLF for display, which is the reverse of the
                                            ' conversion done when saving.
                                            If Not .Value Is Nothing Then
                                                If .Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then
                                                    .Value = Replace(.Value.ToString, vbLf, vbCrLf)
                                                End If
                                            End If
                                        End With
                                    Next
                                End If
                                rs.MoveNext()
                            Loop
                        End If
                        ' Normal completion closes the recordset first, then the connection, then
                        ' releases the lock.
                        rs.Close()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If
                End If
            End If
            ' Restores the cursor on every path that does not throw. A cancelled or failed read
            ' returns False.
            Cursor.Current = Cursors.Default
            LoadKengyoSeiriListGenka = bRc AndAlso bRead

        Catch ex As Exception
            ' Any exception closes the connection, releases the lock and reports failure, however
            ' far the read got.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            LoadKengyoSeiriListGenka = False

        End Try
    End Function


    ''' <summary>
    ''' Runs all three table saves even when an earlier one fails, and shows a separate message for
    ''' each failure. bEdit is cleared and SaveRegFlag is called only when every save returns True,
    ''' so a partial failure keeps the form marked as edited.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim bRc As Boolean = True
        If SaveKengyoSeiriListMain() = False Then
            MessageBox.Show("売上区分表の保存ができませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRc = False
        End If
        If SaveKengyoSeiriListHiyo() = False Then
            MessageBox.Show("費用区分表の保存ができませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRc = False
        End If
        If SaveKengyoSeiriListGenka() = False Then
            MessageBox.Show("完成工事原価表の保存ができませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRc = False
        End If
        If bRc = True Then
            bEdit = False
            SaveRegFlag()
        End If
        Return bRc
    End Function

    ''' <summary>
    ''' Writes the sales-category grid into the enabled MAIN record of the current data file, and
    ''' adds that record if none exists. It returns False on cancel, a failed open, a bad UseID or
    ''' an exception. Amounts that fail IsDecimal are stored as null and reported in one warning,
    ''' but the method still returns True.
    ''' </summary>
    Private Function SaveKengyoSeiriListMain() As Boolean
        Try
            Dim rno As Integer
            Dim cno As Integer
            Dim bAdd As Boolean
            Dim str As String
            Dim bErr As Boolean = False
            Dim rtn As Long
            Dim msg As DialogResult
            Dim flg As Double
            Dim rs As Recordset
            Dim strSQL As String

            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            rtn = LockPrefCustomMDB()
            ' This is the same retry loop as in the load, except that cancelling returns False at
            ' once.
            If rtn <= 0 Then
                Do                          '再接続を行うかどうか確認する
                    msg = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msg <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    rtn = LockPrefCustomMDB()
                    If rtn > 0 Then
                        Exit Do
                    End If
                Loop
            End If

            'データベースのオープン
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            flg = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM t19_KENGYOSEIRILIST_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' The recordset is opened with optimistic locking so that fields can be written.
                ' Each Update call with a field name and value sets that field on the current
                ' record and saves it.
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else                            '会社切替が正しくできなかった時
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' An existing enabled record is updated in place; if several match, the first one is
            ' used. Otherwise a new record is added, and bAdd remembers this for InetCheckDate
            ' below.
            If rs.BOF = False And rs.EOF = False Then
                bAdd = False
                rs.MoveFirst()
            Else
                bAdd = True
                rs.AddNew()                          'レコードの追加
            End If

            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            ' The ID goes into DataFileID and DataFileIDStr for UseID 1, and into the _KY pair for
            ' UseID 2.
            If UseID = 1 Then
                rs.Update("DataFileID", flg)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", flg)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '売上区分表
            cno = 0
            ' Only column 0 of the grid is read. UriageRowCode(rno) decides which field each row
            ' fills, and rows whose code is not 0, 1 or 2 write nothing.
            With dgvUriageKubunData
                For rno = 0 To .Rows.Count - 1

                    If .Rows(rno).Cells(cno).Value Is Nothing = False Then
                        ' The cell text is trimmed and its CRLF breaks become LF. An empty cell
                        ' becomes an empty string, which IsNumeric rejects, so that field is
                        ' stored as null.
                        str = Trim(.Rows(rno).Cells(cno).Value)
                        If str.IndexOf(vbCrLf) >= 0 Then
                            str = Replace(str, vbCrLf, vbLf)
                        End If
                    Else
                        str = ""
                    End If

                    ' Each amount has three outcomes. Non-numeric text stores null without a
                    ' warning. Numeric text that passes IsDecimal stores its Decimal value.
                    ' Numeric text that fails IsDecimal stores null and sets bErr for the warning
                    ' shown after saving.
                    Select Case UriageRowCode(rno)
                        Case 0   '完成工事高
                            If IsNumeric(str) = True Then
                                If IsDecimal(str) = True Then
                                    rs.Update(tFld_Kanko, CDec(str))
                                Else
                                    bErr = True
                                    rs.Update(tFld_Kanko, System.DBNull.Value)
                                End If
                            Else
                                rs.Update(tFld_Kanko, System.DBNull.Value)
                            End If
                        Case 1  '兼業売上
                            If IsNumeric(str) = True Then
                                If IsDecimal(str) = True Then
                                    rs.Update(tFld_Kengyo, CDec(str))
                                Else
                                    bErr = True
                                    rs.Update(tFld_Kengyo, System.DBNull.Value)
                                End If
                            Else
                                rs.Update(tFld_Kengyo, System.DBNull.Value)
                            End If
                        Case 2  '元請完成工事高
                            If IsNumeric(str) = True Then
                                If IsDecimal(str) = True Then
                                    rs.Update(tFld_Gokei, CDec(str))
                                Else
                                    bErr = True
                                    rs.Update(tFld_Gokei, System.DBNull.Value)
                                End If
                            Else
                                rs.Update(tFld_Gokei, System.DBNull.Value)
                            End If
                    End Select
                Next
            End With

            '自動計算
            SaveCheckState(rs, tFld_AutoSum, chkAutoSum.Checked)

            ' RecordUpdate is stamped on every save, while InetCheckDate is cleared only on a
            ' newly added record.
            rs.Update("RecordUpdate", Now)
            If bAdd = True Then
                rs.Update("InetCheckDate", System.DBNull.Value)
            End If
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            ' The warning is shown after the lock is released. The method still returns True
            ' because the rest of the record was saved.
            If bErr = True Then
                MessageBox.Show("売上区分表の一部の保存に失敗しました。" & vbCrLf & _
                                "金額入力欄は15桁まで入力可能です。", sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the expense-category rows inside one transaction, reusing existing records in vno
    ''' order before adding new ones. Every record of the data file, enabled or not, is first marked
    ''' disabled = 1. Each grid row then overwrites the next existing record, or a new one once
    ''' those run out, and sets disabled = 0. Records beyond the number of grid rows written keep
    ''' disabled = 1.
    ''' </summary>
    Private Function SaveKengyoSeiriListHiyo() As Boolean
        ' bTrans tells the exception handler whether a transaction has been started and must be
        ' rolled back.
        Dim bTrans As Boolean = False
        Try
            Dim rno As Integer
            Dim RowCnt As Integer
            Dim RecordAdd As Boolean
            Dim cno As Integer
            Dim str As String
            Dim bErr As Boolean = False
            Dim rtn As Long
            Dim msg As DialogResult
            Dim flg As Double
            Dim rs As Recordset
            Dim strSQL As String

            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            rtn = LockPrefCustomMDB()
            If rtn <= 0 Then
                Do                          '再接続を行うかどうか確認する
                    msg = MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msg <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    rtn = LockPrefCustomMDB()
                    If rtn > 0 Then
                        Exit Do
                    End If
                Loop
            End If

            'データベースのオープン
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            flg = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Unlike the load, this query has no disabled filter, so disabled records are
                ' counted and reused as well.
                strSQL = "SELECT * FROM t19_KENGYOSEIRILIST_SUB_HIYO" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' The transaction starts after the recordset is opened. From here on, an exception
                ' leads the handler to roll back before closing.
                CNPrefCustom.BeginTrans()
                bTrans = True
            Else            '会社切替が正しくできなかった時
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' The first pass counts the existing records and marks each one disabled = 1, then
            ' returns to the first record. A RowCnt of 0 means every grid row will be added as a
            ' new record.
            RowCnt = 0
            RecordAdd = False
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                Do Until rs.EOF
                    RowCnt += 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            If RowCnt = 0 Then
                RecordAdd = True
            End If

            ' And binds tighter than OrElse, so this reads as RecordAdd OrElse (not BOF And not
            ' EOF). It is true either when adding from scratch or when records exist to overwrite.
            If RecordAdd = True OrElse rs.BOF = False And rs.EOF = False Then
                If RecordAdd = False Then
                    rs.MoveFirst()
                End If
                With dgvHiyoKubunData
                    ' Grid row rno is paired with HiyoRowCode(rno) and stored with vno = rno + 1,
                    ' so the grid needs at least UBound(HiyoRowCode) rows.
                    For rno = 0 To UBound(HiyoRowCode) - 1
                        If RecordAdd = True Then
                            rs.AddNew()                          'レコードの追加
                        End If
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)
                        If UseID = 1 Then
                            rs.Update("DataFileID", flg)
                            rs.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs.Update("DataFileID_KY", flg)
                            rs.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            Return False
                        End If
                        rs.Update("vno", rno + 1)
                        rs.Update("RowIndex", CLng(HiyoRowCode(rno)))

                        For cno = 0 To .Columns.Count - 1

                            If .Rows(rno).Cells(cno).Value Is Nothing = False Then
                                ' Convert.ToString turns the cell value into text. The trimmed
                                ' text has CRLF replaced by LF, as in the sales save.
                                str = Trim(Convert.ToString(.Rows(rno).Cells(cno).Value))
                                If str.IndexOf(vbCrLf) >= 0 Then
                                    str = Replace(str, vbCrLf, vbLf)
                                End If
                            Else
                                str = ""
                            End If

                            ' Columns are matched by name. The subject column stores the text
                            ' unchanged, so an empty cell stores an empty string rather than null.
                            ' The four amount columns follow the same null, Decimal and bErr rules
                            ' as the sales save.
                            Select Case .Columns(cno).Name
                                Case HiyoKubunColCode.colKingaku
                                    '金額
                                    If IsNumeric(str) = True Then
                                        If IsDecimal(str) = True Then
                                            rs.Update(tFld_Kingaku, CDec(str))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_Kingaku, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_Kingaku, System.DBNull.Value)
                                    End If
                                Case HiyoKubunColCode.colKankoKamoku
                                    rs.Update(tFld_KankoKamoku, str)
                                Case HiyoKubunColCode.colKankoKingaku
                                    If IsNumeric(str) = True Then
                                        If IsDecimal(str) = True Then
                                            rs.Update(tFld_KankoKingaku, CDec(str))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_KankoKingaku, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_KankoKingaku, System.DBNull.Value)
                                    End If
                                Case HiyoKubunColCode.colSeizo
                                    If IsNumeric(str) = True Then
                                        If IsDecimal(str) = True Then
                                            rs.Update(tFld_Seizo, CDec(str))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_Seizo, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_Seizo, System.DBNull.Value)
                                    End If
                                Case HiyoKubunColCode.colHankan
                                    If IsNumeric(str) = True Then
                                        If IsDecimal(str) = True Then
                                            rs.Update(tFld_Hankan, CDec(str))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_Hankan, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_Hankan, System.DBNull.Value)
                                    End If
                            End Select
                        Next
                        rs.Update("RecordUpdate", Now)
                        If RecordAdd = True Then
                            rs.Update("InetCheckDate", System.DBNull.Value)
                        End If
                        ' The cursor moves on after each row, and once rno reaches RowCnt - 1 the
                        ' existing records are used up, so later rows are added. With RowCnt 3 and
                        ' five code slots, rows 0 to 2 overwrite the three records and rows 3 and
                        ' 4 are added. With RowCnt 7, the sixth and seventh records keep disabled
                        ' = 1.
                        rs.MoveNext()
                        If rno = RowCnt - 1 Then
                            RecordAdd = True
                        End If
                    Next
                End With
            End If
            rs.Close()
            ' The commit comes after the recordset is closed and before the connection is closed.
            ' bTrans is then cleared so that a later exception does not attempt a rollback.
            CNPrefCustom.CommitTrans()
            bTrans = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            If bErr = True Then
                MessageBox.Show("費用区分表の一部の保存に失敗しました。" & vbCrLf & _
                                "金額入力欄は15桁まで入力可能です。", sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return True

        Catch ex As Exception
            ' A failed rollback is ignored, so the connection is still closed and the lock still
            ' released before False is returned.
            If bTrans = True Then
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function
End Class
