' Saves the history grid for either goods delivery or outsourced work into the database and sorts
' the grid's rows. SaveData first saves the display period and amount unit, then calls
' SaveBuppinGyomuKeirekiData, and clears the edit flag only if both succeed. The grid save locks
' the database file and opens the connection. Inside one transaction it disables every stored
' record for the data file, rewrites them in vno order from the grid rows, and appends new records
' once the stored ones run out. MakeSheet chooses which grid column names map to which fields, and
' UseID chooses which pair of ID fields is written. RowComparer orders grid rows on up to two key
' columns, comparing cells as dates, numbers or text.
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

#Region "変数"
#End Region

#Region "定数"
    ''物品納入のテーブルのフィールド

    ''業務委託のテーブルのフィールド
#End Region

    ''' -------------------------------------------------------------------------------
    ''' SaveBuppinGyomuKeirekiData
    ''' 
    ''' <summary>
    '''     物品納入・業務委託経歴データを保存する
    ''' </summary>
    ''' <returns>True:正常終了、False:異常終了</returns>
    ''' -------------------------------------------------------------------------------
    Private Function SaveBuppinGyomuKeirekiData() As Boolean
        Dim row As Integer                          '行
        Dim col As Integer                          '列
        Dim bUpdate As Boolean
        Dim datfID As Double
        ' Number of records already stored for this data file; the row loop overwrites this many
        ' records and then switches to adding new ones.
        Dim PrevCount As Integer
        Dim SQL As String
        Dim rs As ADODB.Recordset                   'レコードセットオブジェクト
        Dim s As String
        Dim lMsgRet As Long
        Dim mr As DialogResult
        ' Records whether BeginTrans has run, so the Catch block rolls back only when a
        ' transaction is actually open.
        Dim bTrans As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            ' A result of zero or less is treated as a failed lock; the loop below keeps asking
            ' the user to retry until the lock succeeds or the user cancels.
            lMsgRet = LockPrefCustomMDB()
            If lMsgRet <= 0 Then
                Do
                    If MakeSheet = BUPPIN Then
                        mr = MessageBox.Show("物品納入経歴のデータベースに接続できません。再接続を行いますか？　", _
                                "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ElseIf MakeSheet = GYOMU Then
                        mr = MessageBox.Show("業務委託経歴のデータベースに接続できません。再接続を行いますか？　", _
                                "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    Else
                        mr = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    End If

                    ' Any answer other than OK ends the save, releasing the lock before returning
                    ' False.
                    If mr <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                    lMsgRet = LockPrefCustomMDB()
                Loop While (lMsgRet <= 0)
            End If

            ' If the connection cannot be opened, the lock is released and nothing is written.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New ADODB.Recordset

            'レコードセット作成用SELECT文の作成
            datfID = GetDataFileID()
            ' Only UseID 1 or 2 is accepted; any other value closes and unlocks without touching
            ' data. The value also decides which ID fields are written further down.
            If UseID = 1 OrElse UseID = 2 Then
                ' Existing records for this data file are read in vno order so that the N-th
                ' stored record is reused for the N-th grid row.
                SQL = "SELECT * FROM " & tblName_KEIREKIDATA & MakeWHERESection(DataFileIDStr) & " " & _
                      "ORDER BY vno"
                rs.Open(SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '全レコード先頭レコードに「使用不可」フラグセット
            CNPrefCustom.BeginTrans()
            ' Set straight after BeginTrans so that any exception from here on rolls back the
            ' disabled flags and partial writes.
            bTrans = True
            PrevCount = 0
            bUpdate = False
            ' Every stored record is first marked disabled=1, and each record rewritten from the
            ' grid gets disabled=0 again. Records left over when the grid shrinks therefore stay
            ' disabled rather than deleted. For example, with 5 stored records and 3 grid rows,
            ' vno 1–3 are rewritten and vno 4–5 remain disabled.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                Do While rs.EOF = False
                    PrevCount = PrevCount + 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                ' Returns to the first record so that the overwrite pass starts at the lowest vno.
                rs.MoveFirst()
            End If

            ' With no stored records, every grid row is appended from the start.
            If PrevCount = 0 Then
                '今まで1件もデータがない時は新規追加

                bUpdate = True
            End If

            ' And binds tighter than OrElse, so this runs when appending, or when the recordset
            ' has at least one record.
            If bUpdate OrElse rs.BOF = False And rs.EOF = False Then
                If bUpdate = False Then
                    rs.MoveFirst()
                End If

                ' The upper bound Count - 2 leaves out the grid's last row. If the grid has one
                ' row or none, nothing is written, and stored records stay disabled.
                For row = 0 To dgvBuppinGyomuKeirekiData.Rows.Count - 2
                    If bUpdate Then
                        ' AddNew is used only in append mode; otherwise the current record,
                        ' reached by the previous MoveNext, is overwritten in place.
                        rs.AddNew()
                    End If

                    rs.Update("disabled", 0)
                    rs.Update("CustomerID", CustID)

                    ' This repeats the earlier UseID check. Here an unexpected value rolls back
                    ' the open transaction before returning False.
                    If UseID = 1 Then
                        rs.Update("DataFileID", datfID)
                        rs.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        rs.Update("DataFileID_KY", datfID)
                        rs.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                    ' vno is rewritten as the 1-based grid position, so the stored order follows
                    ' the grid's current order.
                    rs.Update("vno", row + 1)

                    For col = 0 To dgvBuppinGyomuKeirekiData.Columns.Count - 1
                        ' A cell with no value is stored as an empty string, and CRLF line breaks
                        ' are reduced to LF before saving.
                        If Not dgvBuppinGyomuKeirekiData.Rows(row).Cells(col).Value Is Nothing Then
                            s = Trim(CStr(dgvBuppinGyomuKeirekiData.Rows(row).Cells(col).Value))
                            If s.IndexOf(vbCrLf) >= 0 Then
                                s = Replace(s, vbCrLf, vbLf)
                            End If
                        Else
                            s = ""
                        End If

                        If MakeSheet = BUPPIN Then
                            ' Grid columns are matched by their Name, the strings "0" to "8" for
                            ' goods delivery; columns with any other name are not saved.
                            Select Case dgvBuppinGyomuKeirekiData.Columns(col).Name
                                Case CStr(0)        '物品納入:発注元
                                    rs.Update("Orderer", s)
                                Case CStr(1)        '物品納入:件名
                                    rs.Update("Kenmei", s)
                                Case CStr(2)        '物品納入:契約名
                                    rs.Update("PrefName", s)
                                Case CStr(3)        '物品納入:契約金額
                                    ' A non-numeric amount, including an empty cell, is stored as
                                    ' Null rather than zero.
                                    If IsNumeric(s) = True Then
                                        rs.Update("ItakuPrice", CDec(s))
                                    Else
                                        rs.Update("ItakuPrice", DBNull.Value)
                                    End If
                                Case CStr(4)        '物品納入:納入期日
                                    If IsDate2(s) = True Then
                                        rs.Update(tFld_Buppin_SupplyDate, CDate2(s))
                                    Else
                                        rs.Update(tFld_Buppin_SupplyDate, DBNull.Value)
                                    End If
                                Case CStr(5)        '契約期日
                                    If IsDate2(s) = True Then
                                        ' The contract date is stored as the string form of the
                                        ' converted date, while the delivery date on the previous
                                        ' case is stored as a date value.
                                        rs.Update("ContractDate", CStr(CDate2(s)))
                                    Else
                                        rs.Update("ContractDate", DBNull.Value)
                                    End If
                                Case CStr(6)        '有効チェック印刷
                                    ' The print check is stored as 1 only when the cell is numeric
                                    ' and converts to 1; for example "1" gives 1, while "0" or ""
                                    ' gives 2.
                                    If IsNumeric(s) = True AndAlso CInt(s) = 1 Then
                                        rs.Update("CheckPrint", 1)
                                    Else
                                        rs.Update("CheckPrint", 2)
                                    End If
                                Case CStr(7)        '物品納入:納入期日_日にちナシ
                                    ' The no-day flag takes the cell's integer value, and defaults
                                    ' to 0 when the cell is empty or non-numeric.
                                    If IsNumeric(s) = True Then
                                        rs.Update(tFld_Buppin_SupplyDateNoDayFlag, CInt(s))
                                    Else
                                        rs.Update(tFld_Buppin_SupplyDateNoDayFlag, 0)
                                    End If
                                Case CStr(8)        '契約期日_日にちナシ
                                    If IsNumeric(s) = True Then
                                        rs.Update("ContractDateNoDayFlag", CInt(s))
                                    Else
                                        rs.Update("ContractDateNoDayFlag", 0)
                                    End If
                            End Select
                        ElseIf MakeSheet = GYOMU Then
                            ' Same pattern for outsourced work, using the column names "9" to
                            ' "19". It adds start and planned-finish dates, each with its own
                            ' no-day flag.
                            Select Case dgvBuppinGyomuKeirekiData.Columns(col).Name
                                Case CStr(9)        '業務委託:発注元
                                    rs.Update("Orderer", s)
                                Case CStr(10)       '業務委託:件名
                                    rs.Update("Kenmei", s)
                                Case CStr(11)       '業務委託:契約名
                                    rs.Update("PrefName", s)
                                Case CStr(12)       '業務委託:契約金額
                                    If IsNumeric(s) = True Then
                                        rs.Update("ItakuPrice", CDec(s))
                                    Else
                                        rs.Update("ItakuPrice", DBNull.Value)
                                    End If
                                Case CStr(13)       '業務委託:着工期日
                                    If IsDate2(s) = True Then
                                        rs.Update(tFld_Gyomu_ChakkoDate, CDate2(s))
                                    Else
                                        rs.Update(tFld_Gyomu_ChakkoDate, DBNull.Value)
                                    End If
                                Case CStr(14)       '業務委託:完成予定期日
                                    If IsDate2(s) = True Then
                                        rs.Update(tFld_Gyomu_FinishDate, CDate2(s))
                                    Else
                                        rs.Update(tFld_Gyomu_FinishDate, DBNull.Value)
                                    End If
                                Case CStr(15)       '契約期日
                                    If IsDate2(s) = True Then
                                        rs.Update("ContractDate", CStr(CDate2(s)))
                                    Else
                                        rs.Update("ContractDate", DBNull.Value)
                                    End If
                                Case CStr(16)       '有効チェック印刷
                                    If IsNumeric(s) = True AndAlso CInt(s) = 1 Then
                                        rs.Update("CheckPrint", 1)
                                    Else
                                        rs.Update("CheckPrint", 2)
                                    End If
                                Case CStr(17)       '業務委託:着工期日_日にちナシ
                                    If IsNumeric(s) = True Then
                                        rs.Update(tFld_Gyomu_ChakkoDateNoDayFlag, CInt(s))
                                    Else
                                        rs.Update(tFld_Gyomu_ChakkoDateNoDayFlag, 0)
                                    End If
                                Case CStr(18)       '業務委託:予定完成期日_日にちナシ
                                    If IsNumeric(s) = True Then
                                        rs.Update(tFld_Gyomu_FinishDateNoDayFlag, CInt(s))
                                    Else
                                        rs.Update(tFld_Gyomu_FinishDateNoDayFlag, 0)
                                    End If
                                Case CStr(19)       '契約期日_日にちナシ
                                    If IsNumeric(s) = True Then
                                        rs.Update("ContractDateNoDayFlag", CInt(s))
                                    Else
                                        rs.Update("ContractDateNoDayFlag", 0)
                                    End If
                            End Select
                        End If
                    Next col

                    ' The update time is set on every saved record, but InetCheckDate is cleared
                    ' only on newly appended records.
                    rs.Update("RecordUpdate", Now)
                    If bUpdate Then
                        rs.Update("InetCheckDate", DBNull.Value)
                    End If

                    rs.MoveNext()
                    ' After the last stored record has been rewritten, the loop switches to append
                    ' mode. For example, with PrevCount = 2, grid rows 0 and 1 overwrite vno 1 and
                    ' 2, and row 2 onward calls AddNew.
                    If row = PrevCount - 1 Then
                        bUpdate = True
                    End If
                Next row
            End If

            ' The recordset is closed before the commit; an exception before CommitTrans still has
            ' bTrans set, so Catch rolls everything back.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As System.Exception
            ' Any exception ends up here: roll back if needed, then close the connection, release
            ' the lock and report failure.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' -------------------------------------------------------------------------------
    ''' SaveData
    ''' 
    ''' <summary>
    '''     データを保存する
    ''' </summary>
    ''' <returns>True:正常終了、False:異常終了</returns>
    ''' -------------------------------------------------------------------------------
    Private Function SaveData() As Boolean
        ''# 表示期間・契約金額の入力単位は最初に保存
        If SaveViewPeriod_YenUnit() = False Then
            ' The grid data is still saved after this failure, but the overall result stays False.
            MessageBox.Show("表示期間・契約金額の入力単位を保存できませんでした。　", _
                            "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        Else
            SaveData = True
        End If

        ' Runs regardless of the first step's result, so a failure here shows its own message for
        ' the current sheet type.
        If SaveBuppinGyomuKeirekiData() = False Then
            If MakeSheet = BUPPIN Then
                MessageBox.Show("物品納入経歴のデータを保存できませんでした。　", _
                    "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf MakeSheet = GYOMU Then
                MessageBox.Show("業務委託経歴のデータを保存できませんでした。　", _
                    "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("データを保存できませんでした。　", _
                    "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            SaveData = False
        End If

        ' The edit flag is cleared and SaveRegFlag is called only when both saves succeeded.
        If SaveData = True Then
            bEdit = False
            Call SaveRegFlag()
        End If
    End Function

#Region "DataGridViewの行(ティグリッドの行)を並べ換えるクラス"
    ''' <summary>
    ''' DataGridViewの行(ティグリッドの行)を並べ換えるクラス
    ''' </summary>
    Private Class RowComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Multiplier per key slot: 1 for ascending, -1 for descending, 0 for any other order. Only
        ''' slots 0 and 1 are filled.
        ''' </summary>
        Private sortOrderModifier(2) As Integer
        ''' <summary>
        ''' Column index per key slot; -1 marks an unused slot, and Compare treats it as the end of
        ''' the key list.
        ''' </summary>
        Private keyColNumber(2) As Integer
        Private makeSheet As Integer = 0

        Public Sub New(ByVal keyCol() As Integer, _
            ByVal sortOrder() As SortOrder, ByVal maxColumn As Integer, ByVal sheet As Integer)
            Dim sortOrderCnt As Integer
            Dim i As Integer

            '引数をもとに、キーとなる列や並び替えの方向を調べる
            sortOrderCnt = 0
            For i = 0 To 2 - 1
                ' Keys outside 0 to maxColumn-1 are skipped, and later valid keys move down a
                ' slot. For example, keyCol {-1, 4} with maxColumn 10 gives keyColNumber {4, -1}.
                If keyCol(i) >= 0 And keyCol(i) < maxColumn Then
                    keyColNumber(sortOrderCnt) = keyCol(i)
                    If sortOrder(i) = System.Windows.Forms.SortOrder.Descending Then
                        sortOrderModifier(sortOrderCnt) = -1
                    ElseIf sortOrder(i) = System.Windows.Forms.SortOrder.Ascending Then
                        sortOrderModifier(sortOrderCnt) = 1
                    Else
                        ' With SortOrder.None the modifier is 0, so any result for that key is
                        ' returned as 0 (equal).
                        sortOrderModifier(sortOrderCnt) = 0
                    End If
                    sortOrderCnt += 1
                End If
            Next i

            '使われていないキー、修正子をクリアする
            For i = sortOrderCnt To 2 - 1
                ' The leftover slots are set to -1 and 0 so that Compare stops at the last valid
                ' key.
                keyColNumber(i) = -1
                sortOrderModifier(i) = 0
            Next i

            makeSheet = sheet
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements _
            System.Collections.IComparer.Compare
            Dim result As Integer
            Dim i As Integer
            Dim lDiff As Long
            Dim r1 As DataGridViewRow = CType(x, DataGridViewRow)   '並び替える1つめの行
            Dim r2 As DataGridViewRow = CType(y, DataGridViewRow)   '並び替える2つめの行
            Dim s1 As String    '並び替えるセルの値1
            Dim s2 As String    '並び替えるセルの値2

            'キーが何も指定されていないときは0を返す
            If keyColNumber(0) < 0 Then
                ' With no valid key, every pair of rows compares as equal.
                Return 0
            End If

            For i = 0 To 2 - 1
                ' Cells with no value are compared as empty strings.
                If Not r1.Cells(keyColNumber(i)).Value Is Nothing Then
                    s1 = r1.Cells(keyColNumber(i)).Value.ToString
                Else
                    s1 = ""
                End If
                If Not r2.Cells(keyColNumber(i)).Value Is Nothing Then
                    s2 = r2.Cells(keyColNumber(i)).Value.ToString
                Else
                    s2 = ""
                End If

                ' Date comparison is tried first and works in whole days. DateDiff(s1, s2) is
                ' negative when s1 is later, which yields 1. For example, s1 one day after s2
                ' gives lDiff = -1 and result = 1.
                If IsDate2(s1) = True AndAlso IsDate2(s2) = True Then
                    lDiff = DateDiff(DateInterval.Day, CDate2(s1), CDate2(s2))
                    If lDiff < 0 Then
                        result = 1
                    ElseIf lDiff = 0 Then
                        result = 0
                    Else
                        result = -1
                    End If
                ElseIf IsNumeric(s1) = True AndAlso IsNumeric(s2) = True Then
                    ' When both cells are numeric but not both dates, they are compared as Decimal
                    ' values. The scaling by 1000 is applied to both sides equally.
                    If (CDec(s1) * 1000) > (CDec(s2) * 1000) Then
                        result = 1
                    ElseIf (CDec(s1) * 1000) = (CDec(s2) * 1000) Then
                        result = 0
                    Else
                        result = -1
                    End If
                Else
                    ' A mixed pair, for example one date and one plain text, falls through to
                    ' culture-sensitive string comparison.
                    result = String.Compare(s1, s2)
                End If

                'If 結果が0ではなく(並び順が決まった時)
                '   Or キーがなくなった時(すべてのキーで同じ時) なら結果を返す
                'Next Loopで次のキーで並び替える
                If result <> 0 Or (i < 1 AndAlso keyColNumber(i + 1) < 0) Then
                    ' Multiplying by the modifier reverses the result for a descending key.
                    Return result * sortOrderModifier(i)
                End If
            Next i

            '常に0が返される
            Return 0
        End Function
    End Class
#End Region

End Class
