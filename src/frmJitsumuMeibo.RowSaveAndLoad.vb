' Saves and reloads the roster grid dgvJitsumuMeiboData against table t45_JITSUMU_MEIBO_SUB, and
' restores a print option from the current user's registry. Both database methods follow the same
' order: set gstrDataPath, take the lock with LockPrefCustomMDB, open CNPrefCustom, query the rows
' chosen by MakeWHERESection(DataFileIDStr) in vno order, then close and unlock. Saving reuses
' stored rows by position and marks rows it no longer needs with disabled = 1. Loading reads only
' rows with disabled = 0, so the two methods stay consistent. Line breaks are stored as LF and
' shown as CRLF in the grid.
Partial Public Class frmJitsumuMeibo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every grid row except the last into the table inside one transaction and returns True
    ''' after the commit. Any exception returns False after rolling back, closing and unlocking.
    ''' Stored records are overwritten in vno order and extra grid rows are appended, so this method
    ''' never deletes records.
    ''' </summary>
    Private Function SaveJitsumuMeiboSubData() As Boolean
        ' Set only between BeginTrans and CommitTrans, so the Catch rolls back only a transaction
        ' that was actually started.
        Dim bInTrans As Boolean
        Try

            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim lngErr As Long = LockPrefCustomMDB()
            ' A lock result of zero or less counts as failure. The loop keeps retrying while the
            ' user answers OK. It leaves only on a positive result, or on Cancel, which returns
            ' False.
            If lngErr <= 0 Then
                Do
                    Select Case MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ保存",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                        Case Windows.Forms.DialogResult.OK
                            lngErr = LockPrefCustomMDB()
                            If lngErr > 0 Then Exit Do
                        Case Else
                            UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            Return False
                    End Select
                Loop
            End If

            ' A failed open releases the lock taken above before returning.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset
            Dim dblDataFileID As Double = GetDataFileID()
            Dim S_SQL As String

            ' Only UseID 1 and 2 are handled. Any other value returns before the transaction
            ' starts, so nothing is written.
            If UseID = 1 Or UseID = 2 Then
                S_SQL = "SELECT * FROM t45_JITSUMU_MEIBO_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                ' An optimistic dynamic cursor lets the loops below change and add records in
                ' place.
                rs.Open(S_SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            CNPrefCustom.BeginTrans()
            bInTrans = True
            '既存データの件数
            Dim intRecCount As Integer = 0
            Dim blnAddNew As Boolean = False

            ' First pass: count the stored rows and mark each one disabled. Rows that are later
            ' overwritten by grid rows are set back to disabled = 0, so only surplus old rows stay
            ' disabled. Example: 5 stored rows and 3 grid rows leave vno 4 and 5 disabled, and the
            ' loader skips them.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                Do Until rs.EOF = True
                    intRecCount += 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If

            ' With no stored rows, every grid row is appended from the start.
            If intRecCount = 0 Then
                blnAddNew = True
            End If

            If blnAddNew = True OrElse (rs.BOF = False And rs.EOF = False) Then
                If blnAddNew = False Then
                    rs.MoveFirst()
                End If

                With dgvJitsumuMeiboData
                    Dim intRow As Integer
                    Dim intCol As Integer
                    Dim strValue As String

                    ' Rows.Count - 2 leaves out the last grid row, the trailing new-entry row that
                    ' the loader also keeps below its data rows.
                    For intRow = 0 To .Rows.Count - 2

                        If blnAddNew = True Then
                            rs.AddNew()
                        End If

                        ' Each written row is re-enabled, whether it is reused or appended.
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)

                        ' UseID decides which pair of columns receives the data-file ID. The Else
                        ' branch repeats the earlier UseID check and rolls back.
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

                        ' vno is the 1-based grid position, matching the ORDER BY vno used when
                        ' reading.
                        rs.Update("vno", intRow + 1)

                        For intCol = 0 To .Columns.Count - 1
                            ' An empty cell is written as an empty string. CRLF inside a cell is
                            ' reduced to LF, which LoadJitsumuMeiboSubData expands back.
                            If Not .Rows(intRow).Cells(intCol).Value Is Nothing Then
                                strValue = Trim(CStr(.Rows(intRow).Cells(intCol).Value))
                                If strValue.IndexOf(Chr(13) & Chr(10)) >= 0 Then
                                    strValue = Replace(strValue, Chr(13) & Chr(10), Chr(10))
                                End If
                            Else
                                strValue = ""
                            End If

                            ' The column Name picks the target field. A column whose Name matches
                            ' no case is not written.
                            Select Case .Columns(intCol).Name
                                Case JitumuMeiboColCode.ColName
                                    rs.Update(tFld_Name, strValue)
                                Case JitumuMeiboColCode.ColBirthday
                                    ' The birthday is stored only when IsDate2 accepts the text,
                                    ' converted by CDate2. Any other text becomes NULL.
                                    If IsDate2(strValue) = True Then
                                        rs.Update(tFld_Birthday, CDate2(strValue))
                                    Else
                                        rs.Update(tFld_Birthday, DBNull.Value)
                                    End If
                                Case JitumuMeiboColCode.ColGyoshu
                                    ' Stores the code that GetGyoshuCode returns for the text. The
                                    ' loader turns it back into a name with GetGyoshuNameShort.
                                    rs.Update(tFld_GyoshuCode, GetGyoshuCode(strValue))
                                Case JitumuMeiboColCode.ColKubun
                                    rs.Update(tFld_Kubun, strValue)
                                Case JitumuMeiboColCode.ColSchool_Shikaku
                                    rs.Update(tFld_School_Shikaku, strValue)
                                Case JitumuMeiboColCode.ColKinmu
                                    rs.Update(tFld_Kinmu, strValue)
                                Case JitumuMeiboColCode.ColZaiseki_Start
                                    rs.Update(tFld_Zaiseki_Start, strValue)
                                Case JitumuMeiboColCode.ColZaiseki_End
                                    rs.Update(tFld_Zaiseki_End, strValue)
                                Case JitumuMeiboColCode.ColZaiseki_Month
                                    ' Zero or non-numeric text is stored as NULL, so a saved 0
                                    ' reloads as NULL and the loader then calls CalcZaisekiMonth.
                                    ' Numeric text outside the Integer range makes CInt throw, and
                                    ' the whole save rolls back.
                                    If IsNumeric(strValue) = True AndAlso CInt(strValue) <> 0 Then
                                        rs.Update(tFld_Zaiseki_Month, CInt(strValue))
                                    Else
                                        rs.Update(tFld_Zaiseki_Month, DBNull.Value)
                                    End If
                                Case JitumuMeiboColCode.ColJitsumu_Month
                                    ' Same rule as the previous month column, but the loader
                                    ' leaves a NULL here empty instead of recalculating it.
                                    If IsNumeric(strValue) = True AndAlso CInt(strValue) <> 0 Then
                                        rs.Update(tFld_Jitsumu_Month, CInt(strValue))
                                    Else
                                        rs.Update(tFld_Jitsumu_Month, DBNull.Value)
                                    End If
                            End Select
                        Next

                        ' Every written row gets the current time. InetCheckDate is cleared only
                        ' on appended rows, so reused rows keep their value.
                        rs.Update("RecordUpdate", Now)
                        If blnAddNew = True Then
                            rs.Update("InetCheckDate", DBNull.Value)
                        End If

                        rs.MoveNext()

                        '既存データを使い切ったら以降は追加
                        If intRow = intRecCount - 1 Then
                            ' Once the last stored row has been overwritten, later rows are
                            ' appended. Example: with 2 stored rows and 4 grid rows, intRow 0 and
                            ' 1 reuse them, the flag turns on at intRow 1, and intRow 2 and 3 call
                            ' AddNew.
                            blnAddNew = True
                        End If
                    Next
                End With
            End If

            ' The recordset is closed before the commit. The lock is released only after the
            ' connection is closed.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bInTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            ' Rolls back only if BeginTrans ran. Close and unlock run whatever step failed, even
            ' one before the database was opened.
            If bInTrans Then CNPrefCustom.RollbackTrans()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Restores the print-ellipsis checkbox from a value under the current user's registry key. A
    ''' missing value leaves the box checked. Returns False only if the read or the CBool conversion
    ''' throws, and then the checkbox keeps its previous state.
    ''' </summary>
    Private Function LoadJitsumuMeiboMainData() As Boolean
        Try

            Cursor.Current = Cursors.WaitCursor

            Dim REG_PATH As String = "SOFTWARE\BrateTro\書式デザイン\Options"

            If GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, REG_PATH, "JitsumuMeiboPrintEllipsis") Is Nothing Then
                chkPrintEllipsis.Checked = True
            Else
                chkPrintEllipsis.Checked = CBool(GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, REG_PATH, "JitsumuMeiboPrintEllipsis"))
            End If

            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the grid from stored rows that are not disabled, then pads it with blank rows. The
    ''' padding runs even when the lock is refused, the database can't be opened or UseID is not 1
    ''' or 2. In those cases the user still gets an editable grid while the method returns False.
    ''' </summary>
    Private Function LoadJitsumuMeiboSubData() As Boolean
        ' Set when the user cancels the lock retry. It skips the database read but not the padding
        ' below.
        Dim IsPaperDataNodata As Boolean = False

        Try

            Dim blnResult As Boolean = True

            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim lngErr As Long = LockPrefCustomMDB()
            If lngErr <= 0 Then
                Do
                    Select Case MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                        Case Windows.Forms.DialogResult.OK
                            lngErr = LockPrefCustomMDB()
                            If lngErr > 0 Then Exit Do
                        Case Else
                            UnLockPrefCustomMDB()
                            IsPaperDataNodata = True
                            blnResult = False
                            Exit Do
                    End Select
                Loop
            End If

            ' Target size of the data area. Together with the trailing new-entry row, the grid
            ' reaches 10 rows when there are 9 or fewer records.
            Dim intMaxRow As Integer = 10
            '明細データの数
            Dim intDataRow As Integer = 1
            Dim intCol As Integer

            If IsPaperDataNodata = False Then

                If OpenDBPrefCustom() = False Then
                    UnLockPrefCustomMDB()
                    blnResult = False
                End If

                If blnResult = True Then
                    'DB書式情報の読込
                    Dim rs As New ADODB.Recordset
                    Dim dblDataFileID As Double = GetDataFileID()
                    Dim S_SQL As String

                    If UseID = 1 Or UseID = 2 Then
                        ' Unlike the save query, this one filters on disabled = 0, so rows left
                        ' over from a longer earlier save are not shown.
                        S_SQL = "SELECT * FROM t45_JITSUMU_MEIBO_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        rs.Open(S_SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        blnResult = False
                    End If

                    If blnResult = True Then

                        If rs.BOF = False And rs.EOF = False Then
                            rs.MoveFirst()

                            Do Until rs.EOF = True

                                ' Rows.Add inserts above the trailing new-entry row, so Rows.Count
                                ' - 2 below addresses the row just added.
                                dgvJitsumuMeiboData.Rows.Add()
                                For intCol = 0 To dgvJitsumuMeiboData.Columns.Count - 1
                                    Dim C As DataGridViewCell = dgvJitsumuMeiboData.Rows(dgvJitsumuMeiboData.Rows.Count - 2).Cells(intCol)
                                    Select Case dgvJitsumuMeiboData.Columns(intCol).Name
                                        Case JitumuMeiboColCode.ColName
                                            If IsDBNull(rs.Fields(tFld_Name).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_Name).Value)
                                            End If
                                        Case JitumuMeiboColCode.ColBirthday
                                            If IsDBNull(rs.Fields(tFld_Birthday).Value) = False Then
                                                C.Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_Birthday).Value))
                                            End If
                                        Case JitumuMeiboColCode.ColGyoshu
                                            If IsDBNull(rs.Fields(tFld_GyoshuCode).Value) = False Then
                                                If IsNumeric(rs.Fields(tFld_GyoshuCode).Value) = True Then
                                                    ' Only numeric codes are mapped to a short name. Any
                                                    ' other value leaves the cell empty.
                                                    C.Value = GetGyoshuNameShort(CInt(rs.Fields(tFld_GyoshuCode).Value))
                                                End If
                                            End If
                                        Case JitumuMeiboColCode.ColKubun
                                            If IsDBNull(rs.Fields(tFld_Kubun).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_Kubun).Value)
                                            End If
                                        Case JitumuMeiboColCode.ColSchool_Shikaku
                                            If IsDBNull(rs.Fields(tFld_School_Shikaku).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_School_Shikaku).Value)
                                            End If
                                            ' When no school or qualification text is stored and
                                            ' the category field holds イ, GetSchoolAndSenkou is
                                            ' asked to fill this row instead.
                                            If Len(C.Value) <= 0 Then
                                                If CStr(rs.Fields(tFld_Kubun).Value) = "イ" Then
                                                    GetSchoolAndSenkou(dgvJitsumuMeiboData.Rows.Count - 2)
                                                End If
                                            End If
                                        Case JitumuMeiboColCode.ColKinmu
                                            If IsDBNull(rs.Fields(tFld_Kinmu).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_Kinmu).Value)
                                            End If
                                        Case JitumuMeiboColCode.ColZaiseki_Start
                                            If IsDBNull(rs.Fields(tFld_Zaiseki_Start).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_Zaiseki_Start).Value)
                                            End If
                                        Case JitumuMeiboColCode.ColZaiseki_End
                                            If IsDBNull(rs.Fields(tFld_Zaiseki_End).Value) = False Then
                                                C.Value = CStr(rs.Fields(tFld_Zaiseki_End).Value)
                                            End If
                                        Case JitumuMeiboColCode.ColZaiseki_Month
                                            ' A NULL or non-numeric month count is recomputed by
                                            ' CalcZaisekiMonth for this row. Save writes NULL for
                                            ' 0, so a zero also ends up here.
                                            If IsDBNull(rs.Fields(tFld_Zaiseki_Month).Value) = False AndAlso IsNumeric(rs.Fields(tFld_Zaiseki_Month).Value) = True Then
                                                C.Value = CInt(rs.Fields(tFld_Zaiseki_Month).Value)
                                            Else
                                                CalcZaisekiMonth(dgvJitsumuMeiboData.Rows.Count - 2)
                                            End If
                                        Case JitumuMeiboColCode.ColJitsumu_Month
                                            If IsDBNull(rs.Fields(tFld_Jitsumu_Month).Value) = False Then
                                                If IsNumeric(rs.Fields(tFld_Jitsumu_Month).Value) = True Then
                                                    C.Value = CInt(rs.Fields(tFld_Jitsumu_Month).Value)
                                                End If
                                            End If
                                    End Select

                                    ' Expands LF back to CRLF for display, reversing the change
                                    ' made on save.
                                    If Not C.Value Is Nothing Then
                                        If C.Value.ToString.IndexOf(Chr(10)) >= 0 Then
                                            C.Value = Replace(C.Value.ToString, Chr(10), Chr(13) & Chr(10))
                                        End If
                                    End If
                                    C = Nothing
                                Next

                                rs.MoveNext()
                                ' After n records intDataRow is n + 1, which the padding loop uses
                                ' as its start.
                                intDataRow += 1
                            Loop

                        End If

                        rs.Close()

                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()

                    End If

                End If

            End If

            'データがない場合は、空行をmaxRowまで挿入
            If intDataRow < 1 Then intDataRow = 1
            Dim i As Integer
            ' Adds intMaxRow - intDataRow blank rows. Example: 3 records give intDataRow 4, so
            ' rows 4 to 9 are added, 6 in all, for 9 data rows plus the new-entry row. With no
            ' data, 9 blank rows are added.
            For i = intDataRow To intMaxRow - 1
                dgvJitsumuMeiboData.Rows.Add()
            Next

            Cursor.Current = Cursors.Default

            Return blnResult

        Catch ex As Exception
            ' Cleanup runs even if the failure came before the database was opened. The grid is
            ' not padded on this path.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function


End Class
