' Fills the dgvBuppinGyomuKeirekiData grid with history records for the current data file, for the
' goods-supply sheet or the business-commission sheet as MakeSheet selects. It locks the database
' file, asking the user whether to retry while locking fails, then opens the connection and runs a
' read-only query of enabled rows ordered by vno. Each record becomes one grid row: fields are
' matched to columns by column name, and dates, prices and flags are converted on the way. Blank
' rows are then added until there are 11 data rows, whether the read succeeded or not. The result
' is False when the user cancels a retry, the connection or the UseID check fails, or an exception
' occurs; each of these paths releases the lock.
Option Strict Off
Option Explicit On

Imports adodb
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    '部品(自社仕入品)物品納入経歴ファイル(Normal)テーブル
    '作表フラグ

    '部品(自社仕入品)物品納入経歴ファイル(Normal)テーブルフィールド定義

    Private Function LoadBuppinGyomuKeirekiData() As Boolean

        Try
            ' When True the database read is skipped; it is set only when the user declines to
            ' retry the lock.
            Dim buppinreadOK As Boolean
            Dim i As Integer
            Dim j As Integer
            Dim RowMax As Integer
            Dim RowIdx As Integer

            buppinreadOK = False
            ' The result starts True, and each failing step sets it to False. Later steps test the
            ' result instead of leaving early, so the row padding at the end still runs on
            ' failure.
            LoadBuppinGyomuKeirekiData = True

            ' The wait cursor is restored at the end and again in the Catch block.
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            ' A result of zero or less means the lock was not obtained.
            If LockPrefCustomMDB() <= 0 Then
                ' The Loop While condition calls LockPrefCustomMDB again, so each OK press is a
                ' fresh lock attempt. Only Cancel leaves the loop while the lock is still failing.
                Do
                    ' The prompt text depends on the sheet type, but all three branches handle
                    ' Cancel the same way.
                    If MakeSheet = BUPPIN Then
                        If MessageBox.Show("物品納入経歴のデータベースに接続できません。再接続を行いますか？　", _
                         "データ読込", _
                         MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.OK Then
                            ' The lock is released before giving up, and the result becomes False.
                            UnLockPrefCustomMDB()
                            buppinreadOK = True
                            LoadBuppinGyomuKeirekiData = False
                            Exit Do
                        End If
                    ElseIf MakeSheet = GYOMU Then
                        If MessageBox.Show("業務委託経歴のデータベースに接続できません。再接続を行いますか？　", _
                         "データ読込", _
                         MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.OK Then
                            UnLockPrefCustomMDB()
                            buppinreadOK = True
                            LoadBuppinGyomuKeirekiData = False
                            Exit Do
                        End If
                    Else
                        If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                         "データ読込", _
                         MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.OK Then
                            UnLockPrefCustomMDB()
                            buppinreadOK = True
                            LoadBuppinGyomuKeirekiData = False
                            Exit Do
                        End If
                    End If
                Loop While (LockPrefCustomMDB() <= 0)
            End If

            ' RowIdx starts at 1 and RowMax is 12, so the padding below leaves at least RowMax - 1
            ' = 11 data rows in the grid.
            RowMax = 12
            RowIdx = 1  'GridViewのインデックスは０，DBに書き込むインデックスは１

            If Not buppinreadOK Then
                ' If the open fails, the lock is released and the result set to False. The query
                ' block is then skipped through the result test, and no close call is made because
                ' nothing was opened.
                If Not OpenDBPrefCustom() Then
                    UnLockPrefCustomMDB()
                    LoadBuppinGyomuKeirekiData = False
                End If

                If LoadBuppinGyomuKeirekiData = True Then
                    Dim rsSUPPLYDATA As New ADODB.Recordset
                    Dim strSQL As String
                    Dim objCell As DataGridViewCell
                    Dim owner As String
                    Dim work As String

                    Dim dblDataFileID As Double

                    dblDataFileID = GetDataFileID()

                    ' Only UseID 1 or 2 reads data. Any other value closes the connection,
                    ' releases the lock and returns False, so the grid gets only padding rows.
                    If UseID = 1 OrElse UseID = 2 Then
                        ' MakeWHERESection builds the filter from DataFileIDStr, and its text must
                        ' accept a following AND. Only rows with disabled = 0 are kept, sorted by
                        ' vno, so grid order follows vno.
                        strSQL = "SELECT * FROM " & tblName_KEIREKIDATA & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        ' The recordset is opened read-only because records are only read here,
                        ' never written back.
                        rsSUPPLYDATA.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        LoadBuppinGyomuKeirekiData = False
                    End If

                    If LoadBuppinGyomuKeirekiData = True Then

                        ' An empty recordset has both BOF and EOF set. In that case no rows are
                        ' added and only the padding fills the grid.
                        If Not rsSUPPLYDATA.BOF And Not rsSUPPLYDATA.EOF Then
                            rsSUPPLYDATA.MoveFirst()
                            Do Until rsSUPPLYDATA.EOF

                                ' Each record adds exactly one grid row.
                                dgvBuppinGyomuKeirekiData.Rows.Add()

                                For i = 0 To dgvBuppinGyomuKeirekiData.Columns.Count - 1
                                    ' Index Count - 2 reaches the row just added because the grid
                                    ' keeps a trailing new-entry row as its last row.
                                    objCell = dgvBuppinGyomuKeirekiData.Rows(dgvBuppinGyomuKeirekiData.Rows.Count - 2).Cells(i)
                                    ' For BUPPIN the columns are identified by the names "0" to
                                    ' "8". A column whose name matches no case is left empty.
                                    If MakeSheet = BUPPIN Then
                                        owner = dgvBuppinGyomuKeirekiData.Columns(i).Name
                                        Select Case owner
                                            Case CStr(0)
                                                ' Text fields are copied as strings, and a null
                                                ' field leaves the cell empty.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("Orderer").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("Orderer").Value)
                                                End If
                                            Case CStr(1)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("Kenmei").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("Kenmei").Value)
                                                End If
                                            Case CStr(2)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("PrefName").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("PrefName").Value)
                                                End If
                                            Case CStr(3)
                                                ' The price is set as a Decimal only when the field
                                                ' is non-null and numeric; otherwise the cell stays
                                                ' empty.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ItakuPrice").Value) Then
                                                    If IsNumeric(rsSUPPLYDATA.Fields("ItakuPrice").Value) Then
                                                        objCell.Value = CDec(rsSUPPLYDATA.Fields("ItakuPrice").Value)
                                                    End If
                                                End If
                                            Case CStr(4)
                                                ' Dates are passed as text to
                                                ' ConvertToDateFromNumShort, and the result goes
                                                ' into the cell as returned.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Buppin_SupplyDate).Value) Then
                                                    objCell.Value = (ConvertToDateFromNumShort(CStr(rsSUPPLYDATA.Fields(tFld_Buppin_SupplyDate).Value)))
                                                End If
                                            Case CStr(5)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ContractDate").Value) Then
                                                    objCell.Value = (ConvertToDateFromNumShort(CStr(rsSUPPLYDATA.Fields("ContractDate").Value)))
                                                End If
                                            Case CStr(6)
                                                ' CheckPrint 1 gives "1" and any other number gives
                                                ' "2", so 0 or 3 both give "2". A null or
                                                ' non-numeric value leaves the cell empty.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("CheckPrint").Value) Then
                                                    If IsNumeric(rsSUPPLYDATA.Fields("CheckPrint").Value) Then
                                                        If CInt(rsSUPPLYDATA.Fields("CheckPrint").Value) = 1 Then
                                                            objCell.Value = "1"
                                                        Else
                                                            objCell.Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case CStr(7)
                                                ' For the supply-date no-day flag, a null or
                                                ' non-numeric value defaults to "2", the same as any
                                                ' number other than 1.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Buppin_SupplyDateNoDayFlag).Value) AndAlso IsNumeric(rsSUPPLYDATA.Fields(tFld_Buppin_SupplyDateNoDayFlag).Value) Then
                                                    If CInt(rsSUPPLYDATA.Fields(tFld_Buppin_SupplyDateNoDayFlag).Value) = 1 Then
                                                        objCell.Value = "1"
                                                    Else
                                                        objCell.Value = "2"
                                                    End If
                                                Else
                                                    objCell.Value = "2"
                                                End If
                                            Case CStr(8)
                                                ' The contract-date flag has a different default: a
                                                ' null or non-numeric value gives "1", while a
                                                ' numeric value other than 1 gives "2". For example,
                                                ' null gives "1" but 0 gives "2".
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) AndAlso IsNumeric(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) Then
                                                    If CInt(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) = 1 Then
                                                        objCell.Value = "1"
                                                    Else
                                                        objCell.Value = "2"
                                                    End If
                                                Else
                                                    objCell.Value = "1"
                                                End If
                                        End Select
                                    ElseIf MakeSheet = GYOMU Then
                                        ' For GYOMU the columns are named "9" to "19". The fields
                                        ' are the same, except that start and finish dates replace
                                        ' the supply date.
                                        work = dgvBuppinGyomuKeirekiData.Columns(i).Name
                                        Select Case work
                                            Case CStr(9)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("Orderer").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("Orderer").Value)
                                                End If
                                            Case CStr(10)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("Kenmei").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("Kenmei").Value)
                                                End If
                                            Case CStr(11)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("PrefName").Value) Then
                                                    objCell.Value = CStr(rsSUPPLYDATA.Fields("PrefName").Value)
                                                End If
                                            Case CStr(12)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ItakuPrice").Value) Then
                                                    If IsNumeric(rsSUPPLYDATA.Fields("ItakuPrice").Value) Then
                                                        objCell.Value = CDec(rsSUPPLYDATA.Fields("ItakuPrice").Value)
                                                    End If
                                                End If
                                            Case CStr(13)
                                                ' Start and finish dates are converted the same way
                                                ' as the supply date.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Gyomu_ChakkoDate).Value) Then
                                                    objCell.Value = (ConvertToDateFromNumShort(CStr(rsSUPPLYDATA.Fields(tFld_Gyomu_ChakkoDate).Value)))
                                                End If
                                            Case CStr(14)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Gyomu_FinishDate).Value) Then
                                                    objCell.Value = (ConvertToDateFromNumShort(CStr(rsSUPPLYDATA.Fields(tFld_Gyomu_FinishDate).Value)))
                                                End If
                                            Case CStr(15)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ContractDate").Value) Then
                                                    objCell.Value = (ConvertToDateFromNumShort(CStr(rsSUPPLYDATA.Fields("ContractDate").Value)))
                                                End If
                                            Case CStr(16)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("CheckPrint").Value) Then
                                                    If IsNumeric(rsSUPPLYDATA.Fields("CheckPrint").Value) Then
                                                        If CInt(rsSUPPLYDATA.Fields("CheckPrint").Value) = 1 Then
                                                            objCell.Value = "1"
                                                        Else
                                                            objCell.Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case CStr(17)
                                                ' The start-date and finish-date flags default to
                                                ' "2", like the supply-date flag.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Gyomu_ChakkoDateNoDayFlag).Value) AndAlso IsNumeric(rsSUPPLYDATA.Fields(tFld_Gyomu_ChakkoDateNoDayFlag).Value) Then
                                                    If CInt(rsSUPPLYDATA.Fields(tFld_Gyomu_ChakkoDateNoDayFlag).Value) = 1 Then
                                                        objCell.Value = "1"
                                                    Else
                                                        objCell.Value = "2"
                                                    End If
                                                Else
                                                    objCell.Value = "2"
                                                End If
                                            Case CStr(18)
                                                If Not IsDBNull(rsSUPPLYDATA.Fields(tFld_Gyomu_FinishDateNoDayFlag).Value) AndAlso IsNumeric(rsSUPPLYDATA.Fields(tFld_Gyomu_FinishDateNoDayFlag).Value) Then
                                                    If CInt(rsSUPPLYDATA.Fields(tFld_Gyomu_FinishDateNoDayFlag).Value) = 1 Then
                                                        objCell.Value = "1"
                                                    Else
                                                        objCell.Value = "2"
                                                    End If
                                                Else
                                                    objCell.Value = "2"
                                                End If
                                            Case CStr(19)
                                                ' The contract-date flag defaults to "1" here as
                                                ' well, matching the BUPPIN branch.
                                                If Not IsDBNull(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) AndAlso IsNumeric(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) Then
                                                    If CInt(rsSUPPLYDATA.Fields("ContractDateNoDayFlag").Value) = 1 Then
                                                        objCell.Value = "1"
                                                    Else
                                                        objCell.Value = "2"
                                                    End If
                                                Else
                                                    objCell.Value = "1"
                                                End If
                                        End Select
                                    End If

                                    '改行コード変換
                                    If Not objCell.Value Is Nothing Then
                                        ' Each LF is replaced with CR LF so the grid cell shows
                                        ' line breaks; for example, "A" LF "B" becomes "A" CR LF
                                        ' "B". Only cells that received a value are checked.
                                        If objCell.Value.ToString.IndexOf(Chr(10)) >= 0 Then
                                            objCell.Value = Replace(objCell.Value.ToString, Chr(10), Chr(13) & Chr(10))
                                        End If
                                    End If
                                    ' The reference is cleared so the next column starts without
                                    ' the previous cell.
                                    objCell = Nothing
                                Next

                                ' Advancing before the loop test is required; without it the Do
                                ' Until loop would never reach EOF.
                                rsSUPPLYDATA.MoveNext()

                                ' RowIdx ends one above the number of records read, and it sets
                                ' where padding starts.
                                RowIdx += 1

                            Loop
                        End If
                        ' Resources are released in reverse order of acquisition: recordset, then
                        ' connection, then lock.
                        rsSUPPLYDATA.Close()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If
                End If
            End If

            If RowIdx < 1 Then
                RowIdx = 1
            End If
            ' Padding example: 3 records give RowIdx 4, so j runs from 4 to 11 and adds 8 blank
            ' rows, for 11 in total. With 12 or more records, no rows are added. After a cancel or
            ' failure, RowIdx is 1, so 11 blank rows are added.
            For j = RowIdx To RowMax - 1
                With dgvBuppinGyomuKeirekiData
                    .Rows.Add()
                    If MakeSheet = BUPPIN Then
                        ' Blank rows get CheckPrint "2", the same value a non-1 flag maps to.
                        dgvBuppinGyomuKeirekiData.Item(CStr(6), .Rows.Count - 2).Value = "2"
                    ElseIf MakeSheet = GYOMU Then
                        dgvBuppinGyomuKeirekiData.Item(CStr(16), .Rows.Count - 2).Value = "2"
                    End If
                End With
            Next j

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The connection and lock are released no matter how far the load got. Rows already
            ' added stay in the grid.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            LoadBuppinGyomuKeirekiData = False
        End Try
    End Function

End Class
