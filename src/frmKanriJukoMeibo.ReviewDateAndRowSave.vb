' Saves and reloads this form's review date and grid rows through ADODB, working on one shared
' database that is guarded by a lock. All three functions follow the same order: set gstrDataPath,
' get the lock (asking the user whether to retry), open the connection, then open a recordset
' filtered by MakeWHERESection(DataFileIDStr). When done, each closes the connection, releases the
' lock and restores the cursor, on success and on error alike. The main table holds one active row
' per data file, carrying the review date; the sub table holds one row per grid line, numbered by
' vno. UseID picks which data-file ID columns get written, and any value other than 1 or 2 makes
' each function return False before it writes anything.
Option Strict On

Imports ADODB
Imports cymefen.mdlDBMain
Imports cymefen.mdlRegConst
Imports cymefen.mdlDBCode
Imports cymefen.mdlInputDate
Imports cymefen.mdlLanShare
Imports cymefen.frmCodeList

Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form

    'テーブル型
    '|vno|disabled|CustomerID|ShikakuKanriJukoID|Print|No|ShinkiKeisai|Name|Birthday|Age|GyoshuCode0|ShikakuCode0|KoshuJuko0|GyoshuCode1|ShikakuCode1|KoshuJuko1|KanriShikakuNo|KanriShikakuLimit|ShuryoDate|RecordUpdate|InetCheckDate|

    'フィールド名

    Private Function SaveKanriJukoMain() As Boolean
        ' Failure is reported only through the False return. Every exit path, including the Catch,
        ' closes the connection and releases the lock.
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            Dim bNew As Boolean
            ' A result of zero or less counts as not locked. The loop keeps asking until the lock
            ' is obtained or the user cancels.
            Dim lngLock As Long = LockPrefCustomMDB()
            Dim dblDataFileID As Double
            Dim ret As DialogResult
            If lngLock <= 0 Then
                Do
                    ret = MessageBox.Show("審査基準日のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> DialogResult.OK Then
                        ' UnLockPrefCustomMDB is called on cancel even though the lock was never
                        ' obtained.
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngLock = LockPrefCustomMDB()
                Loop While lngLock <= 0
            End If
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            Dim rs As Recordset = New Recordset
            dblDataFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Only active rows (disabled = 0) are selected. The text from MakeWHERESection is
                ' followed directly by " AND", so it must end in a condition.
                Dim strSQL As String = "SELECT * FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' An optimistic lock is needed because the rows are written back through this
                ' recordset.
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' Only the first matching row is updated, and any other active rows are left as they
            ' are. When no active row exists, a new one is added.
            If Not rs.BOF And Not rs.EOF Then
                bNew = False
                rs.MoveFirst()
            Else
                bNew = True
                rs.AddNew()
            End If
            ' Each Update(field, value) call writes that single field to the current record
            ' straight away, so the fields are saved one by one.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            If UseID = 1 Then
                rs.Update("DataFileID", dblDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", dblDataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' Text that is blank or not a valid date stores NULL, so clearing the box erases the
            ' saved review date.
            If IsDate2(Trim(txtReviewDate.Text)) Then
                rs.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
            Else
                rs.Update(tFld_ReviewDate, DBNull.Value)
            End If
            ' The flag is reset to 0 only when bLoadGijutsu is set and the stored value is exactly
            ' 1. A NULL or any other value is left unchanged.
            If bLoadGijutsu AndAlso Not IsDBNull(rs.Fields(tFld_KoshinFlag).Value) AndAlso CInt(rs.Fields(tFld_KoshinFlag).Value) = 1 Then
                rs.Update(tFld_KoshinFlag, 0)
            End If
            ' RecordUpdate is stamped on every save. InetCheckDate is cleared only on a newly
            ' added row, so existing rows keep theirs.
            rs.Update("RecordUpdate", Now)
            If bNew Then
                rs.Update("InetCheckDate", DBNull.Value)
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

    ''' <summary>
    ''' Reads the review date from the first active main row into txtReviewDate. It uses the same
    ''' lock, connection and filter steps as SaveKanriJukoMain but opens the recordset read-only.
    ''' </summary>
    Private Function LoadKanriJukoMain() As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            Dim lngLock As Long = LockPrefCustomMDB()
            Dim dblDataFileID As Double
            Dim ret As DialogResult
            If lngLock <= 0 Then
                Do
                    ret = MessageBox.Show("審査基準日のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngLock = LockPrefCustomMDB()
                Loop While lngLock <= 0
            End If
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            Dim rs As Recordset = New Recordset
            dblDataFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                Dim strSQL As String = "SELECT * FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' If no row is found, or the stored date is NULL, txtReviewDate keeps whatever text it
            ' already had. It is not cleared.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                If Not IsDBNull(rs.Fields(tFld_ReviewDate).Value) Then
                    ' The stored value passes through CStr before ConvertToDateFromNum formats it
                    ' for the textbox.
                    txtReviewDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_ReviewDate).Value), False, False, False)
                End If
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

    ''' <summary>
    ''' Rewrites the sub table from the grid inside one transaction. Every existing row is first
    ''' marked disabled, then rows are overwritten in vno order, and extra grid rows are appended.
    ''' </summary>
    Private Function SaveKanriJukoSub() As Boolean
        Dim bNew As Boolean
        Dim i, intCount, j As Integer
        Dim strValue As String
        Dim lngLock As Long
        Dim dblDataFileID As Double
        Dim ret As DialogResult
        Dim rs As Recordset
        Dim bTrans As Boolean = False
        Dim strSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            lngLock = LockPrefCustomMDB()
            If lngLock <= 0 Then
                Do
                    ret = MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngLock = LockPrefCustomMDB()
                Loop While lngLock <= 0
            End If
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            rs = New Recordset
            dblDataFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Rows are read in vno order, so the Nth existing row gets the Nth grid row when
                ' rows are overwritten below.
                strSQL = "SELECT * FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' The transaction starts only once the recordset is open. bTrans tells the Catch
            ' whether there is anything to roll back.
            CNPrefCustom.BeginTrans()
            bTrans = True
            intCount = 0
            bNew = False
            ' First pass: every existing row, active or not, is soft-deleted and counted. Rows the
            ' grid does not overwrite stay disabled = 1.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                Do While Not rs.EOF
                    intCount += 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            If intCount = 0 Then
                bNew = True
            End If
            ' And binds tighter than OrElse, so this reads as bNew OrElse (not BOF And not EOF).
            If bNew OrElse Not rs.BOF And Not rs.EOF Then
                If Not bNew Then
                    rs.MoveFirst()
                End If
                With dgvKanriJukoData
                    ' The last grid row is skipped. With 4 grid rows, i runs from 0 to 2.
                    For i = 0 To .Rows.Count - 2
                        ' Worked example with intCount = 2 and 3 grid rows: i = 0 and 1 overwrite
                        ' the two existing rows, bNew becomes True at i = 1, and i = 2 adds a new
                        ' row. With 3 existing rows and 1 grid row, rows 2 and 3 stay disabled.
                        If bNew Then
                            rs.AddNew()
                        End If
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)
                        ' This check runs for every grid row. A UseID outside 1 and 2 rolls back
                        ' the whole transaction.
                        If UseID = 1 Then
                            rs.Update("DataFileID", dblDataFileID)
                            rs.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs.Update("DataFileID_KY", dblDataFileID)
                            rs.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CNPrefCustom.RollbackTrans()
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            Return False
                        End If
                        ' vno is renumbered 1 to n from grid order, whatever the old numbering
                        ' was.
                        rs.Update("vno", i + 1)
                        For j = 0 To .Columns.Count - 1
                            ' An empty cell becomes "". CRLF is reduced to LF before the value is
                            ' stored.
                            If .Rows(i).Cells(j).Value IsNot Nothing Then
                                strValue = Trim(CStr(.Rows(i).Cells(j).Value))
                                If strValue.IndexOf(vbCrLf) >= 0 Then
                                    strValue = Replace(strValue, vbCrLf, vbLf)
                                End If
                            Else
                                strValue = ""
                            End If
                            ' Cells are matched by column Name "0" to "14". Columns with any other
                            ' name are not saved.
                            Select Case .Columns(j).Name
                                Case CStr(0)
                                    ' Checked is stored as 1 and unchecked or empty as 2, not 0. A
                                    ' non-boolean string makes CBool throw, and the whole save is
                                    ' rolled back.
                                    If Len(strValue) > 0 AndAlso CBool(strValue) Then
                                        rs.Update(tFld_Print, 1)
                                    Else
                                        rs.Update(tFld_Print, 2)
                                    End If
                                Case CStr(1)
                                    rs.Update(tFld_No, strValue)
                                Case CStr(2)
                                    If Len(strValue) > 0 AndAlso CBool(strValue) Then
                                        rs.Update(tFld_ShinkiKeisai, 1)
                                    Else
                                        rs.Update(tFld_ShinkiKeisai, 2)
                                    End If
                                Case CStr(3)
                                    rs.Update(tFld_Name, strValue)
                                Case CStr(4)
                                    If IsDate2(strValue) Then
                                        rs.Update(tFld_Birthday, CDate2(strValue))
                                    Else
                                        rs.Update(tFld_Birthday, DBNull.Value)
                                    End If
                                Case CStr(5)
                                    ' A non-numeric or negative age is stored as NULL. For
                                    ' example, "-1" gives NULL and "0" gives 0.
                                    If IsNumeric(strValue) AndAlso CInt(strValue) >= 0 Then
                                        rs.Update(tFld_Age, CInt(strValue))
                                    Else
                                        rs.Update(tFld_Age, DBNull.Value)
                                    End If
                                Case CStr(6)
                                    rs.Update(tFld_GyoshuCode0, strValue)
                                Case CStr(7)
                                    rs.Update(tFld_ShikakuCode0, strValue)
                                Case CStr(8)
                                    ' Numeric text is stored as the string itself, and anything
                                    ' else as 0.
                                    If Len(strValue) > 0 AndAlso IsNumeric(strValue) Then
                                        rs.Update(tFld_KoshuJuko0, strValue)
                                    Else
                                        rs.Update(tFld_KoshuJuko0, 0)
                                    End If
                                Case CStr(9)
                                    rs.Update(tFld_GyoshuCode1, strValue)
                                Case CStr(10)
                                    rs.Update(tFld_ShikakuCode1, strValue)
                                Case CStr(11)
                                    If Len(strValue) > 0 AndAlso IsNumeric(strValue) Then
                                        rs.Update(tFld_KoshuJuko1, strValue)
                                    Else
                                        rs.Update(tFld_KoshuJuko1, 0)
                                    End If
                                Case CStr(12)
                                    rs.Update(tFld_KanriShikakuNo, strValue)
                                Case CStr(13)
                                    If IsDate2(strValue) Then
                                        rs.Update(tFld_KanriShikakuLimit, CDate2(strValue))
                                    Else
                                        rs.Update(tFld_KanriShikakuLimit, DBNull.Value)
                                    End If
                                Case CStr(14)
                                    If IsDate2(strValue) Then
                                        rs.Update(tFld_ShuryoDate, CDate2(strValue))
                                    Else
                                        rs.Update(tFld_ShuryoDate, DBNull.Value)
                                    End If
                            End Select
                        Next
                        rs.Update("RecordUpdate", Now)
                        If bNew Then
                            rs.Update("InetCheckDate", DBNull.Value)
                        End If
                        ' Advances to the next existing row. Once the last counted row (i =
                        ' intCount - 1) has been overwritten, later grid rows are added as new
                        ' rows.
                        rs.MoveNext()
                        If i = intCount - 1 Then
                            bNew = True
                        End If
                    Next
                End With
            End If
            rs.Close()
            ' The commit happens after the recordset is closed. bTrans is cleared at once so that
            ' a later error cannot trigger a rollback.
            CNPrefCustom.CommitTrans()
            bTrans = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ' Errors from the rollback itself are swallowed so that the connection still closes
            ' and the lock is still released.
            If bTrans Then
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
