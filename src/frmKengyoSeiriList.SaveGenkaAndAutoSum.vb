' Saves the completed-construction cost grid to an ADODB table and keeps the running totals of two
' grids up to date. SaveKengyoSeiriListGenka holds the shared database lock, opens CNPrefCustom,
' and selects the rows of the current data file. Inside one transaction it disables those rows,
' rewrites them in order from the grid, and appends new rows once the stored ones run out.
' AutoSum_Hiyo and AutoSum_Kanko fill a per-row total cell, then call AutoSum to rebuild the
' bottom total row of that column. Each summing routine does nothing while bLoad is True, and each
' swallows its own exceptions.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True once the commit succeeds, even when some amounts were stored as Null. Several
    ''' paths return bRet, which is never assigned and so is False: a cancelled reconnect, a failed
    ''' open, or a UseID other than 1 or 2. Any exception also returns False.
    ''' </summary>
    Private Function SaveKengyoSeiriListGenka() As Boolean

        Dim bRet As Boolean
        Dim row, i As Integer
        Dim rowCount As Integer
        Dim sItemTmp As String
        Dim Flag_NoRec As Boolean
        Dim LockID As Long
        Dim DataFileID As Double
        Dim bErr As Boolean
        Dim msgBtn As DialogResult
        Dim rs As ADODB.Recordset
        Dim sSqlcmd As String
        ' Set only after BeginTrans, so the Catch rolls back only when a transaction is actually
        ' open.
        Dim bTrans As Boolean = False

        Try
            bErr = False

            ' マウスカーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath   ' iniファイルの場所から共有フォルダを指定

            ' A LockID of zero or less means the lock was not obtained. The user may retry any
            ' number of times, and Cancel ends the save with False.
            LockID = LockPrefCustomMDB()
            If LockID <= 0 Then
                Do
                    msgBtn = MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？" & ChrW(12288), _
                                             "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msgBtn <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        ' マウスカーソルを元に戻す
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        SaveKengyoSeiriListGenka = bRet
                        Exit Function
                    End If
                    LockID = LockPrefCustomMDB()
                Loop While LockID <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                ' マウスカーソルを元に戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                SaveKengyoSeiriListGenka = bRet
                Exit Function
            End If

            rs = New Recordset
            DataFileID = GetDataFileID()

            ' UseID decides which key columns the rows belong to (DataFileID or DataFileID_KY).
            ' Any other value leaves without opening a recordset or a transaction.
            If UseID = 1 Or UseID = 2 Then
                ' SQL文
                sSqlcmd = "SELECT * FROM t19_KENGYOSEIRILIST_SUB_GENKA" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                rs.Open(sSqlcmd, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                CNPrefCustom.BeginTrans()
                bTrans = True
            Else
                Call CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                ' マウスカーソルを元に戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                SaveKengyoSeiriListGenka = bRet
                Exit Function
            End If

            rowCount = 0
            Flag_NoRec = False
            ' The first pass counts the stored rows and marks each one disabled. Any stored row
            ' that the grid no longer overwrites stays disabled. For example, with 5 stored rows
            ' and 3 grid rows written, rows 4 and 5 keep disabled = 1.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()

                Do Until rs.EOF
                    rowCount = rowCount + 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            If rowCount = 0 Then
                Flag_NoRec = True
            End If

            ' When no rows are stored, every grid row is added. Otherwise the cursor is rewound so
            ' stored rows are overwritten in vno order.
            If Flag_NoRec = True OrElse (Not rs.BOF And Not rs.EOF) Then
                If Flag_NoRec = False Then
                    rs.MoveFirst()
                End If
                With dgvKankoGenkaData
                    ' Writes grid rows 0 through UBound(KankoRowCode) - 1. Each gets vno = row + 1
                    ' and RowIndex taken from KankoRowCode at the same index.
                    For row = 0 To UBound(KankoRowCode) - 1
                        ' Flag_NoRec switches from update to append mode. It is True from the
                        ' start when nothing was stored, or after the last stored row has been
                        ' reused.
                        If Flag_NoRec = True Then
                            Call rs.AddNew()
                        End If
                        ' Clears the disabled mark set in the first pass, so every row written
                        ' here becomes active again.
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)

                        If UseID = 1 Then
                            rs.Update("DataFileID", DataFileID)
                            rs.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs.Update("DataFileID_KY", DataFileID)
                            rs.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            Call CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            ' マウスカーソルを元に戻す
                            System.Windows.Forms.Cursor.Current = Cursors.Default

                            SaveKengyoSeiriListGenka = bRet
                            Exit Function
                        End If

                        rs.Update("vno", row + 1)

                        rs.Update("RowIndex", CLng(KankoRowCode(row)))

                        For i = 0 To .Columns.Count - 1
                            If .Rows(row).Cells(i).Value IsNot Nothing Then
                                ' Trims the cell text and turns CRLF into LF before any numeric
                                ' check. An empty cell becomes an empty string.
                                sItemTmp = Trim(.Rows(row).Cells(i).Value)
                                If sItemTmp.IndexOf(vbCrLf) >= 0 Then
                                    sItemTmp = Replace(sItemTmp, vbCrLf, vbLf, , , CompareMethod.Binary)
                                End If
                            Else
                                sItemTmp = ""
                            End If
                            ' Only these four columns are stored; other grid columns are ignored.
                            ' Non-numeric text becomes Null without notice. Numeric text that
                            ' fails IsDecimal also becomes Null, but it sets bErr, which triggers
                            ' the warning after the commit.
                            Select Case .Columns(i).Name
                                Case KankoGenkaColCode.colKojiHiyo
                                    If IsNumeric(sItemTmp) = True Then
                                        If IsDecimal(sItemTmp) = True Then
                                            rs.Update(tFld_KojiHiyo, CDec(sItemTmp))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_KojiHiyo, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_KojiHiyo, System.DBNull.Value)
                                    End If

                                Case KankoGenkaColCode.colKishuMisei
                                    If IsNumeric(sItemTmp) = True Then
                                        If IsDecimal(sItemTmp) = True Then
                                            rs.Update(tFld_KishuMisei, CDec(sItemTmp))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_KishuMisei, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_KishuMisei, System.DBNull.Value)
                                    End If

                                Case KankoGenkaColCode.colKimatuMisei
                                    If IsNumeric(sItemTmp) = True Then
                                        If IsDecimal(sItemTmp) = True Then
                                            rs.Update(tFld_KimatuMisei, CDec(sItemTmp))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_KimatuMisei, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_KimatuMisei, System.DBNull.Value)
                                    End If

                                Case KankoGenkaColCode.colGenka
                                    If IsNumeric(sItemTmp) = True Then
                                        If IsDecimal(sItemTmp) = True Then
                                            rs.Update(tFld_Genka, CDec(sItemTmp))
                                        Else
                                            bErr = True
                                            rs.Update(tFld_Genka, System.DBNull.Value)
                                        End If
                                    Else
                                        rs.Update(tFld_Genka, System.DBNull.Value)
                                    End If

                            End Select
                        Next
                        ' Every written row gets a new timestamp. InetCheckDate is cleared only on
                        ' rows added in this call, not on reused ones.
                        Call rs.Update("RecordUpdate", Now)
                        If Flag_NoRec = True Then
                            rs.Update("InetCheckDate", System.DBNull.Value)
                        End If
                        Call rs.MoveNext()
                        ' After the last stored record is rewritten, later rows are appended. With
                        ' 2 stored rows and 4 grid rows, rows 0 and 1 are reused and rows 2 and 3
                        ' are added.
                        If row = rowCount - 1 Then
                            Flag_NoRec = True
                        End If
                    Next row
                End With
            End If

            ' The recordset is closed before the commit, and bTrans is cleared straight after, so
            ' a later failure does not try to roll back.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False

            Call CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            ' マウスカーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            ' The warning comes after the data is committed and the lock released, so the save
            ' still returns True.
            If bErr = True Then
                System.Windows.Forms.MessageBox.Show("完成工事原価表の一部の保存に失敗しました。" & vbCrLf & _
                                      "金額入力欄は15桁まで入力可能です。", _
                                      sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            SaveKengyoSeiriListGenka = True

        Catch ex As Exception
            ' Any exception undoes the pending writes, closes the connection, releases the lock
            ' and returns False. SaveData reports the failure.
            If bTrans = True Then
                ' A failing rollback is ignored so that the connection close and lock release
                ' below still run.
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            Call CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            ' マウスカーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            SaveKengyoSeiriListGenka = False
        End Try

    End Function


    ''' <summary>
    ''' データグリッドビューの集計処理
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <param name="bAll">集計する方向. True/垂直方向, False/水平方向</param>
    ''' <param name="dgvColNum">集計する列番号()</param>
    ''' <remarks></remarks>
    Private Sub AutoSum(ByRef dgv As DataGridView, Optional ByVal bAll As Boolean = True, Optional ByVal dgvColNum As Integer = 0)
        ' When bAll is False, only column dgvColNum is totalled. When it is True, every column is.
        ' In both cases the last grid row holds the total.
        Dim j As Integer
        Dim i As Integer
        Dim dgvValue4count As Long
        Dim Flag_ThereDec As Boolean

        Try
            ' Skipped during loading, when cell values are being filled rather than edited.
            If bLoad = True Then
                Exit Sub
            End If
            If bAll = False Then
                '指定列
                If dgv.Name = dgvHiyoKubunData.Name And dgvColNum = 1 Then
                    '人件費の遡及計上額（Column1）だけはマイナスあり得る
                Else
                    dgvValue4count = 0  '計算用変数
                    Flag_ThereDec = False
                    ' The loop stops at Rows.Count - 2, so afterwards j equals Rows.Count - 1 and
                    ' points at the total row written below. With 6 rows, rows 0 to 4 are summed
                    ' into row 5.
                    For j = 0 To dgv.Rows.Count - 2
                        ' Blank and non-numeric cells are skipped. In the cost grid, row 4 is
                        ' always left out of the column total. CLng rounds any fractional value to
                        ' a whole number, and an overflow ends in the empty Catch with the total
                        ' left unchanged.
                        If Len(dgv.Item(dgvColNum, j).Value) > 0 And IsNumeric(dgv.Item(dgvColNum, j).Value) = True And Not (dgv.Name = dgvKankoGenkaData.Name And j = 4) Then
                            dgvValue4count = CLng(dgv.Item(dgvColNum, j).Value) + dgvValue4count
                            Flag_ThereDec = True
                        End If
                    Next j
                    ' If no cell held a number, the total is blanked rather than shown as 0.
                    If Flag_ThereDec = True Then
                        dgv.Item(dgvColNum, j).Value = mdlInputDate.Format(dgvValue4count, "#,0")
                    Else
                        dgv.Item(dgvColNum, j).Value = ""
                    End If
                End If
                Exit Sub
            Else
                '全列
                For i = 0 To dgv.Columns.Count - 1
                    ' Same rule as the single-column branch: column 1 of the expense grid is never
                    ' totalled.
                    If dgv.Name = dgvHiyoKubunData.Name And i = 1 Then
                        '人件費の遡及計上額（Column1）だけはマイナスあり得る
                    Else
                        dgvValue4count = 0  '計算用変数
                        Flag_ThereDec = False
                        For j = 0 To dgv.Rows.Count - 2
                            If Len(dgv.Item(i, j).Value) > 0 And IsNumeric(dgv.Item(i, j).Value) = True And Not (dgv.Name = dgvKankoGenkaData.Name And j = 4) Then
                                dgvValue4count = CLng(dgv.Item(i, j).Value) + dgvValue4count
                                Flag_ThereDec = True
                            End If
                        Next j
                        If Flag_ThereDec = True Then
                            dgv.Item(i, j).Value = mdlInputDate.Format(dgvValue4count, "#,0")
                        Else
                            dgv.Item(i, j).Value = ""
                        End If
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes every row except the last. Each call also rebuilds the column 0 total, so the
    ''' bottom total is recalculated once per row.
    ''' </summary>
    Private Sub AutoSum_Hiyo_ALL()
        Dim i As Integer
        Try
            '行データの変更後処理
            For i = 0 To dgvHiyoKubunData.RowCount - 2
                Call AutoSum_Hiyo(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sums the numeric cells from column 2 onward of one expense row and writes the result to
    ''' column 0. Columns 0 and 1 are never summed.
    ''' </summary>
    Private Sub AutoSum_Hiyo(ByVal dgvRowNum As Integer)

        Dim j As Integer
        Dim i As Integer
        Dim dgvValue4count As Long
        Dim Flag_ThereDec As Boolean

        Try
            If bLoad = True Then
                Exit Sub
            End If

            With dgvHiyoKubunData
                i = dgvRowNum

                '全列
                dgvValue4count = 0  '計算用変数
                Flag_ThereDec = False
                For j = 0 To .Columns.Count - 1
                    If (j > 1) And Len(dgvHiyoKubunData.Item(j, dgvRowNum).Value) > 0 And IsNumeric(dgvHiyoKubunData.Item(j, dgvRowNum).Value) = True Then
                        dgvValue4count = CLng(dgvHiyoKubunData.Item(j, dgvRowNum).Value) + dgvValue4count   '計算結果
                        Flag_ThereDec = True
                    End If
                Next j
                ' Rows 6/7 and 8/9 are pairs. Both members of a pair write the combined sum of the
                ' two rows into the second row (7 or 9). For example, if row 6 sums to 100 and row
                ' 7 to 50, calling with 6 or with 7 puts 150 into column 0 of row 7. Column 0 of
                ' rows 6 and 8 is not written by either call.
                If (dgvRowNum >= 6) And (dgvRowNum < 10) Then
                    Select Case dgvRowNum
                        Case 6, 8 '---年間人件費 = 年間人件費（人員数含む）+ 遡及計上額
                            ' Moves the target to the following row, so the result written below
                            ' lands in row 7 or 9.
                            i = i + 1
                            For j = 0 To .Columns.Count - 1
                                If (j > 1) And Len(dgvHiyoKubunData.Item(j, i).Value) > 0 And IsNumeric(dgvHiyoKubunData.Item(j, i).Value) = True Then
                                    dgvValue4count = CLng(dgvHiyoKubunData.Item(j, i).Value) + dgvValue4count   '計算結果
                                    Flag_ThereDec = True
                                End If
                            Next j
                        Case 7, 9  '--年間人件費（人員数含む） = 土木本体 + 建築本体 + 電気設備 + 機械設備 + 現場雑費 + 本社工場経費 + 社員給与
                            For j = 0 To .Columns.Count - 1
                                If (j > 1) And Len(dgvHiyoKubunData.Item(j, dgvRowNum - 1).Value) > 0 And IsNumeric(dgvHiyoKubunData.Item(j, dgvRowNum - 1).Value) = True Then
                                    dgvValue4count = CLng(dgvHiyoKubunData.Item(j, dgvRowNum - 1).Value) + dgvValue4count   '計算結果
                                    Flag_ThereDec = True
                                End If
                            Next j
                    End Select
                End If
                If Flag_ThereDec = True Then
                    dgvHiyoKubunData.Item(0, i).Value = mdlInputDate.Format(dgvValue4count, "#,0")
                Else
                    dgvHiyoKubunData.Item(0, i).Value = ""
                End If
                ' Rebuilds the column 0 total unless the edited row is itself the total row.
                If dgvRowNum <> dgvHiyoKubunData.RowCount - 1 Then
                    Call AutoSum(dgvHiyoKubunData, False, 0)
                End If

            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs AutoSum_Kanko on every row except the last. Each call also refreshes the total of the
    ''' last column.
    ''' </summary>
    Private Sub AutoSum_Kanko_All()
        Dim i As Integer
        Try
            '行データの変更後処理
            For i = 0 To dgvKankoGenkaData.RowCount - 2
                Call AutoSum_Kanko(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Computes one row of the cost grid into its last column: column 0 plus column 1, minus column
    ''' 2. Later columns before the last are checked only for content. For example, 1000, 200 and
    ''' 300 give 700.
    ''' </summary>
    Private Sub AutoSum_Kanko(ByVal dgvRowNum As Integer)

        Dim j As Integer
        Dim dgvValue4count As Long
        Dim Flag_ThereDec As Boolean

        Try
            If bLoad = True Then
                Exit Sub
            End If

            With dgvKankoGenkaData
                dgvValue4count = 0  '計算用変数
                Flag_ThereDec = False
                For j = 0 To .Columns.Count - 2
                    If Len(dgvKankoGenkaData.Item(j, dgvRowNum).Value) > 0 And IsNumeric(dgvKankoGenkaData.Item(j, dgvRowNum).Value) = True Then
                        Select Case j
                            Case 0, 1
                                '---増加額 = A.客観 + 受注部 
                                '---指定科目の完成工事原価の額=HiyoKubun(19CID, 04, 01, A) + HiyoKubun(19CID, 13, 01, B)
                                dgvValue4count = CLng(dgvKankoGenkaData.Item(j, dgvRowNum).Value) + dgvValue4count   '計算結果
                            Case 2
                                '---増加額 = -（C.工事決算書の販管費の経費の額）（工事原価報告書の集計行）
                                '---工事決算書の販管費の経費の額=HiyoKubun(19CID, 01, 01, A) + HiyoKubun(19CID, 10, 01, C)
                                dgvValue4count = dgvValue4count - CLng(dgvKankoGenkaData.Item(j, dgvRowNum).Value)
                        End Select
                        ' Any numeric cell, including ones in columns 3 and up that are not added,
                        ' marks the row as having data. So a row whose only number sits in column
                        ' 3 shows 0 instead of blank.
                        Flag_ThereDec = True
                    End If
                Next j
                If Flag_ThereDec = True Then
                    '---増加額 = 上記 C / D / E' (G) の0以外許可
                    dgvKankoGenkaData.Item(.Columns.Count - 1, dgvRowNum).Value = mdlInputDate.Format(dgvValue4count, "#,0")
                Else
                    dgvKankoGenkaData.Item(.Columns.Count - 1, dgvRowNum).Value = ""
                End If
                ' After the row result is written, the last column's total is rebuilt through
                ' AutoSum. AutoSum leaves row 4 out of that total.
                If dgvRowNum <> dgvKankoGenkaData.RowCount - 1 Then
                    Call AutoSum(dgvKankoGenkaData, False, .Columns.Count - 1)
                End If

            End With

        Catch ex As Exception

        End Try
    End Sub

End Class
