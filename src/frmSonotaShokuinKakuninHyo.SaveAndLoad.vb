' Loads and saves the "other staff" confirmation screen through the ADO connection CNPrefCustom.
' Every routine follows the same sequence: set the wait cursor, take the lock with
' LockPrefCustomMDB (asking the user whether to retry while it fails), call OpenDBPrefCustom, and
' open a recordset filtered by MakeWHERESection(DataFileIDStr). After the work it closes the
' recordset, then the connection, then releases the lock and restores the cursor. SaveData runs
' three save routines in turn, and the loaders fill text boxes and the dgvAccMeibo grid. Stored
' rows are never deleted: saving marks them disabled = 1 and re-enables the ones it reuses, and
' the loaders read only disabled = 0 rows.
Imports ADODB

Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

#Region "読込保存関係"
    ''' <summary>
    ''' Writes every grid row of dgvOthersMeibo to t02_SONOTASHOKUIN_KAKUNIN_SONOTA inside one
    ''' transaction and returns False on any failure. It reuses existing stored rows in vno order
    ''' and appends new ones only when the grid has more rows than the table.
    ''' </summary>
    Private Function SaveSonotaSyokuinDataSonota() As Boolean
        Dim i As Integer
        Dim k As Integer
        Dim vItem As String
        Dim lngRes As Long
        Dim varEdit As DialogResult
        Dim rs As Recordset
        Dim sSQL As String
        ' Number of stored rows found, which marks where overwriting existing records stops and
        ' appending begins.
        Dim moveCnt As Integer
        ' True while each grid row needs a fresh record from AddNew rather than an existing one.
        Dim bNoData As Boolean
        Dim dataFileID As Double
        ' Set only between BeginTrans and CommitTrans, so the Catch block rolls back only a
        ' transaction that is actually open.
        Dim bTrans As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            ' A result of zero or less counts as failure here.
            lngRes = LockPrefCustomMDB()
            If lngRes <= 0 Then
                ' Keeps retrying the lock until it succeeds; choosing Cancel abandons the save and
                ' returns False.
                Do
                    varEdit = MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If varEdit <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngRes = LockPrefCustomMDB()
                Loop While lngRes <= 0

            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            rs = New Recordset
            dataFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Unlike the loaders, this query does not filter on disabled, so rows left over
                ' from earlier saves can be overwritten instead of piling up.
                sSQL = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_SONOTA" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                rs.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' The transaction starts only after the recordset is open, so the earlier exits need
            ' no rollback.
            CNPrefCustom.BeginTrans()
            bTrans = True

            moveCnt = 0
            bNoData = False
            ' Soft-deletes every stored row first. Any stored row that no grid row later
            ' overwrites stays disabled, so the loaders no longer see it.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                Do Until rs.EOF
                    moveCnt = moveCnt + 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                ' Rewinds so the grid rows are written over the stored rows from the first one
                ' onward.
                rs.MoveFirst()
            End If
            If moveCnt = 0 Then
                bNoData = True
            End If

            If bNoData = True OrElse (rs.BOF = False And rs.EOF = False) Then

                If bNoData = False Then
                    rs.MoveFirst()
                End If
                With dgvOthersMeibo
                    ' Stops at Rows.Count - 2 to skip the grid's last row, the empty row for new
                    ' entries.
                    For i = 0 To .Rows.Count - 2
                        If bNoData = True Then
                            rs.AddNew()
                        End If
                        ' Re-enables a reused row, or sets the flag on a newly added one.
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)
                        ' UseID selects which pair of DataFileID columns receives the file
                        ' identifiers.
                        If UseID = 1 Then
                            rs.Update("DataFileID", dataFileID)
                            rs.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs.Update("DataFileID_KY", dataFileID)
                            rs.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CNPrefCustom.RollbackTrans()
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            Return False
                        End If
                        ' vno is rebuilt from the grid position, so the stored order always
                        ' matches the on-screen order.
                        rs.Update("vno", i + 1)

                        For k = 0 To .Columns.Count - 1
                            If .Rows(i).Cells(k).Value IsNot Nothing Then
                                ' Cell text is trimmed and CRLF line breaks are stored as LF. The
                                ' loader turns LF back into CRLF.
                                vItem = Trim(CStr(.Rows(i).Cells(k).Value))
                                If vItem.IndexOf(vbCrLf) >= 0 Then
                                    vItem = Replace(vItem, vbCrLf, vbLf)
                                End If
                            Else
                                vItem = ""
                            End If

                            ' Columns are matched by their Name against 4 to 10. Columns with any
                            ' other name are not saved.
                            Select Case .Columns(k).Name
                                Case 4
                                    'その他の従業員
                                    rs.Update(tFld_OthersName, vItem)
                                Case 5
                                    '生年月日
                                    If IsDate2(vItem) = True Then
                                        rs.Update(tFld_OthersBirthday, CDate2(vItem))
                                    Else
                                        rs.Update(tFld_OthersBirthday, DBNull.Value)
                                    End If
                                Case 6
                                    '役員
                                    If Len(vItem) > 0 AndAlso vItem Then
                                        rs.Update(tFld_YakuinCheck, 1)
                                    Else
                                        rs.Update(tFld_YakuinCheck, 2)
                                    End If
                                Case 7
                                    '庶務
                                    If Len(vItem) > 0 AndAlso vItem Then
                                        rs.Update(tFld_SyomuCheck, 1)
                                    Else
                                        rs.Update(tFld_SyomuCheck, 2)
                                    End If
                                Case 8
                                    '経理
                                    If Len(vItem) > 0 AndAlso vItem Then
                                        rs.Update(tFld_KeiriCheck, 1)
                                    Else
                                        rs.Update(tFld_KeiriCheck, 2)
                                    End If
                                Case 9
                                    '営業
                                    If Len(vItem) > 0 AndAlso vItem Then
                                        rs.Update(tFld_EigyoCheck, 1)
                                    Else
                                        rs.Update(tFld_EigyoCheck, 2)
                                    End If
                                Case 10
                                    'その他
                                    If Len(vItem) > 0 AndAlso vItem Then
                                        rs.Update(tFld_OthersCheck, 1)
                                    Else
                                        rs.Update(tFld_OthersCheck, 2)
                                    End If
                            End Select
                        Next

                        ' Every row written, reused or new, gets the current time as its update
                        ' stamp.
                        rs.Update("RecordUpdate", Now)
                        ' InetCheckDate is cleared only on appended rows. Reused rows keep their
                        ' existing value.
                        If bNoData = True Then
                            rs.Update("InetCheckDate", DBNull.Value)
                        End If
                        rs.MoveNext()

                        ' After the last stored row has been overwritten, later grid rows are
                        ' appended. Example: with 3 stored rows and 5 grid rows, i = 0 to 2
                        ' overwrite, the switch happens at i = 2, and i = 3 and 4 call AddNew.
                        ' With moveCnt = 0 this test never matches, but bNoData is already True.
                        If i = moveCnt - 1 Then
                            bNoData = True
                        End If
                    Next
                End With

            End If
            ' Each field Update writes to the current record at once. The transaction is committed
            ' after the last row, so a failure part-way through leaves the stored rows unchanged.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            ' Rolls back only when BeginTrans has run, so a failure before it simply closes and
            ' unlocks.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Runs the three saves in a fixed order, and each one runs even if an earlier one failed.
    ''' Every failure shows its own message, and the result is False if any of them failed.
    ''' </summary>
    Private Function SaveData() As Boolean

        SaveData = True

        If SaveSonotaShokuinDataMain() = False Then
            MessageBox.Show("審査基準日、人数等を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveSonotaSyokuinDataKeiri() = False Then
            MessageBox.Show("経理資格保有職員名簿を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveSonotaSyokuinDataSonota() = False Then
            MessageBox.Show("その他職員名簿を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        ' The edit flag is cleared and SaveRegFlag is called only when all three saves succeeded,
        ' so a partial failure leaves the form marked as edited.
        If SaveData = True Then
            bEdit = False
            SaveRegFlag()
        End If

    End Function

    ''' <summary>
    ''' Fills the review date and the five count text boxes from t02_SONOTASHOKUIN_KAKUNIN_MAIN for
    ''' the current data file. It returns False if locking, connecting or reading fails.
    ''' </summary>
    Private Function LoadSonotaShokuinDataMain() As Boolean
        Dim lngRes As Long
        Dim varEdit As DialogResult
        Dim rs As Recordset
        Dim sSQL As String
        Dim dataFileID As Double

        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            lngRes = LockPrefCustomMDB()
            If lngRes <= 0 Then
                Do
                    varEdit = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If varEdit <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngRes = LockPrefCustomMDB()
                Loop While lngRes <= 0

            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            rs = New Recordset
            dataFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' The appended " AND" clause depends on MakeWHERESection returning a WHERE clause.
                ' Only rows with disabled = 0 are read.
                sSQL = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                rs.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the first active record is used. When no record exists, the text boxes keep
            ' whatever they already held.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                ' The date is shown only if it is non-null and passes IsDate2; it is then passed
                ' through GetWareki for display.
                If IsDBNull(rs(tFld_ReviewDate).Value) = False AndAlso IsDate2(rs(tFld_ReviewDate).Value) = True Then
                    txtReviewDate.Text = GetWareki(CDate2(rs(tFld_ReviewDate).Value))
                End If
                txtGmeiboNum.Text = LoadData(rs, tFld_GMeiboNum)
                txtCPANum.Text = LoadData(rs, tFld_CPANum)
                txtAccNum.Text = LoadData(rs, tFld_AccNum)
                txtOthersNum.Text = LoadData(rs, tFld_OthersNum)
                txtAllNum.Text = LoadData(rs, tFld_AllNum)
            End If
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

    Private Function LoadSonotaShokuinDataKeiri() As Boolean
        ' Failures set these flags instead of returning at once, so the blank-row padding at the
        ' end still runs after a cancelled lock or a failed connection.
        Dim bForceFinish As Boolean
        Dim bRet As Boolean
        Dim i As Integer
        Dim k As Integer
        Dim worlNo As Integer
        Dim varEdit As DialogResult
        Dim lngRes As Long
        Dim dataFileID As Double
        Dim rs As Recordset
        Dim sSQL As String

        Try
            bForceFinish = False
            bRet = True
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            lngRes = LockPrefCustomMDB()
            If lngRes <= 0 Then
                Do
                    varEdit = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If varEdit <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        bForceFinish = True
                        bRet = False
                        Exit Do
                    End If
                    lngRes = LockPrefCustomMDB()
                Loop While lngRes <= 0

            End If

            ' i is the padding target: the grid is filled up to 5 data rows (worlNo runs from 1 to
            ' i - 1).
            i = 6
            worlNo = 1

            If bForceFinish = False Then
                If OpenDBPrefCustom() = False Then
                    UnLockPrefCustomMDB()
                    bRet = False
                End If
                If bRet = True Then
                    rs = New Recordset
                    dataFileID = GetDataFileID()
                    If UseID = 1 OrElse UseID = 2 Then
                        sSQL = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_KEIRI" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        rs.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        bRet = False
                    End If
                    If Not bRet = False Then
                        If rs.BOF = False And rs.EOF = False Then
                            rs.MoveFirst()
                            Do Until rs.EOF
                                ' Rows.Add inserts the new row before the grid's empty new-entry
                                ' row, which is why the added row is found at Rows.Count - 2.
                                dgvAccMeibo.Rows.Add()
                                For k = 0 To dgvAccMeibo.Columns.Count - 1
                                    With dgvAccMeibo.Rows(dgvAccMeibo.Rows.Count - 2).Cells(k)
                                        ' Columns are matched by Name against 0 to 3. Other
                                        ' columns in the new row stay empty.
                                        Select Case dgvAccMeibo.Columns(k).Name
                                            Case 0
                                                If IsDBNull(rs(tFld_AccName).Value) = False Then
                                                    .Value = CStr(rs(tFld_AccName).Value)
                                                End If
                                            Case 1
                                                If IsDBNull(rs(tFld_AccBirthday).Value) = False AndAlso IsDate2(rs(tFld_AccBirthday).Value) = True Then
                                                    ' The stored birthday is converted with
                                                    ' ConvertToDateFromNumShort before display. Null or
                                                    ' non-date values leave the cell empty.
                                                    .Value = ConvertToDateFromNumShort(CStr(rs(tFld_AccBirthday).Value))
                                                End If
                                            Case 2
                                                ' The CPA flag takes priority. Only when it is not 1
                                                ' is the second flag checked, and a cell with
                                                ' neither flag set shows an empty string.
                                                If IsDBNull(rs(tFld_AccCPACheck).Value) = False AndAlso IsNumeric(rs(tFld_AccCPACheck).Value) = True Then
                                                    If CInt(rs(tFld_AccCPACheck).Value) = 1 Then
                                                        .Value = sCPA
                                                    ElseIf CInt(rs(tFld_Acc2ndAccCheck).Value) = 1 Then
                                                        .Value = s2ndAcc
                                                    Else
                                                        .Value = ""
                                                    End If
                                                Else
                                                    .Value = ""
                                                End If
                                            Case 3
                                                ' A missing or non-numeric value unchecks the box,
                                                ' the same as any value other than 1.
                                                If IsDBNull(rs(tFld_IsGijyutsusya).Value) = False AndAlso IsNumeric(rs(tFld_IsGijyutsusya).Value) = True Then
                                                    If CInt(rs(tFld_IsGijyutsusya).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                        End Select
                                        If Not (.Value Is Nothing) Then
                                            ' Reverses the save-time conversion, turning stored LF
                                            ' line breaks back into CRLF for the grid.
                                            If .Value.ToString.IndexOf(Chr(10)) >= 0 Then
                                                .Value = Replace(.Value.ToString, vbLf, vbCrLf)
                                            End If
                                        End If
                                    End With
                                Next
                                rs.MoveNext()
                                ' worlNo ends up as the number of records read plus one, and the
                                ' padding loop starts from it.
                                worlNo = worlNo + 1
                            Loop
                        End If
                        rs.Close()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If

                End If

            End If
            If worlNo < 1 Then
                worlNo = 1
            End If
            ' Adds blank rows so at least five data rows are shown. Example: 2 records leave
            ' worlNo = 3, so k = 3, 4 and 5 add three rows for a total of five. With 5 or more
            ' records the loop does not run, and with no records it adds five.
            For k = worlNo To i - 1
                dgvAccMeibo.Rows.Add()
            Next

            Cursor.Current = Cursors.Default

            ' Padding has already happened by this point, so the grid gets its blank rows even
            ' when the result is False. Only an exception skips them.
            Return bRet

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

#End Region
End Class
