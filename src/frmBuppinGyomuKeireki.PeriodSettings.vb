' Loads and saves the display period (from and to dates) and the amount input unit held in one
' t99_SYSTEM_OPTION row of the PrefCustom database, and sets the no-day flag columns of grid date
' cells. Loading and saving follow the same order: set gstrDataPath, lock the MDB (retrying while
' the user asks to), open the connection, then open a recordset filtered by the data file ID and
' disabled = 0. Each exit path unlocks the MDB, and every path taken after the connection opens
' also closes it. MakeSheet picks either the BUPPIN or the GYOMU set of fields. The
' rdoSenYen/rdoYen radio pair maps to the stored values 1 and 2.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    '単価更新履歴のフィールド名

    '====================================================================================================
    '機能：日付のチェック
    '
    '引数：dgv             　：データグリッドビューコントロール
    '      ColumnIndex     　：列Index
    '      RowIndex        　：行Index
    '
    '備考：
    '====================================================================================================
    Private Sub CheckInputYearMonthDate(ByRef dgv As System.Windows.Forms.DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        ' Any exception is swallowed, so a failure leaves the companion flag as it was and the
        ' caller sees nothing.
        Try
            Dim udtCell As System.Windows.Forms.DataGridViewCell = dgv.Item(ColumnIndex, RowIndex)
            Dim strColName As String = dgv.Columns(ColumnIndex).Name
            ' Each of the five date columns has its own companion _NODAY column in the same row,
            ' and edits to any other column are ignored. With YearMonthStyle True and a non-empty
            ' cell the flag becomes "1". With an empty cell, or with YearMonthStyle False whatever
            ' the cell holds, it becomes "2".
            Select Case strColName
                Case COL_BUPPIN_SUPPLYDATE
                    ' Convert.ToString turns Nothing into an empty string, so an empty cell gives
                    ' length 0 and takes the "2" branch.
                    If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                        dgv.Item(COL_BUPPIN_SUPPLYDATE_NODAY, RowIndex).Value = "1"
                    Else
                        dgv.Item(COL_BUPPIN_SUPPLYDATE_NODAY, RowIndex).Value = "2"
                    End If
                Case COL_BUPPIN_CONTRACTDATE
                    If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                        dgv.Item(COL_BUPPIN_CONTRACTDATE_NODAY, RowIndex).Value = "1"
                    Else
                        dgv.Item(COL_BUPPIN_CONTRACTDATE_NODAY, RowIndex).Value = "2"
                    End If
                Case COL_GYOMU_CHAKKODATE
                    If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                        dgv.Item(COL_GYOMU_CHAKKODATE_NODAY, RowIndex).Value = "1"
                    Else
                        dgv.Item(COL_GYOMU_CHAKKODATE_NODAY, RowIndex).Value = "2"
                    End If
                Case COL_GYOMU_FINISHDATE
                    If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                        dgv.Item(COL_GYOMU_FINISHDATE_NODAY, RowIndex).Value = "1"
                    Else
                        dgv.Item(COL_GYOMU_FINISHDATE_NODAY, RowIndex).Value = "2"
                    End If
                Case COL_GYOMU_CONTRACTDATE
                    If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                        dgv.Item(COL_GYOMU_CONTRACTDATE_NODAY, RowIndex).Value = "1"
                    Else
                        dgv.Item(COL_GYOMU_CONTRACTDATE_NODAY, RowIndex).Value = "2"
                    End If
            End Select
            udtCell = Nothing

        Catch ex As Exception
            '例外が発生した時の処理
        End Try
    End Sub

    '千葉選択業務・群単価更新履歴を取得します。
    Private Function LoadViewPeriod_YenUnit() As Boolean

        ' Returns True once the row is read, and also when no row matches, in which case the
        ' controls keep their current values. Returns False on cancel, connection failure, an
        ' unsupported UseID or an exception.
        Try
            'ｶｰｿﾙを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            'PrefCustom.mdb用パスに作業フォルダパス（親パス）を設定する
            gstrDataPath = DataFolderPath

            'PrefCustom.mdb用MDBを開く
            If LockPrefCustomMDB() <= 0 Then
                Dim msg As DialogResult
                ' No retry limit: the dialog reappears until the lock succeeds or the user picks
                ' anything other than OK.
                Do
                    msg = MessageBox.Show("表示期間・契約金額の入力単位のデータベースに接続できません。" & _
                                          "再接続を行いますか？　", "データ読込", _
                                          MessageBoxButtons.OKCancel, _
                                          MessageBoxIcon.Exclamation)
                    If msg <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    ' A positive result from LockPrefCustomMDB counts as success, matching the "<=
                    ' 0" failure test above.
                    If 0 < LockPrefCustomMDB() Then
                        Exit Do
                    End If
                Loop
            End If

            '表示期間・契約金額の入力単位のレコードを開く(PrefCustom.mdb)
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim objRS As Recordset
            Dim strSQL As String
            Dim dblFileID As Double

            objRS = New Recordset

            dblFileID = GetDataFileID()
            ' Only UseID 1 or 2 lets the row be looked up. Any other value closes the connection,
            ' unlocks the MDB and fails before a recordset is opened.
            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM t99_SYSTEM_OPTION" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Opened read-only, because loading only copies field values into the form
                ' controls.
                objRS.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                'DataFileIDがセットされていない
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコードがある場合
            If (objRS.BOF = False) And (objRS.EOF = False) Then
                ' If several rows match, only the first is used.
                objRS.MoveFirst()
                If MakeSheet = BUPPIN Then
                    ' A DBNull date leaves the text box unchanged rather than clearing it.
                    If IsDBNull(objRS.Fields(tFld_ChibaBuppinFromDate).Value) = False Then
                        '開始を表示
                        txtFromDate.Text = ConvertToDateFromNumShort(objRS.Fields(tFld_ChibaBuppinFromDate).Value)
                    End If
                    If IsDBNull(objRS.Fields(tFld_ChibaBuppinToDate).Value) = False Then
                        txtToDate.Text = ConvertToDateFromNumShort(objRS.Fields(tFld_ChibaBuppinToDate).Value)
                    End If
                    ' Only a numeric value that CInt turns into 2 selects rdoYen. Null,
                    ' non-numeric text and any other number select rdoSenYen. For example, 1 or 3
                    ' gives rdoSenYen, while 2.4 rounds to 2 and gives rdoYen.
                    If IsDBNull(objRS.Fields(tFld_ChibaBuppinYenUnit).Value) = False Then
                        If IsNumeric(objRS.Fields(tFld_ChibaBuppinYenUnit).Value) Then
                            If CInt(objRS.Fields(tFld_ChibaBuppinYenUnit).Value) = 2 Then
                                rdoSenYen.Checked = False
                                rdoYen.Checked = True
                            Else
                                rdoSenYen.Checked = True
                                rdoYen.Checked = False
                            End If
                        Else
                            rdoSenYen.Checked = True
                            rdoYen.Checked = False
                        End If
                    Else
                        rdoSenYen.Checked = True
                        rdoYen.Checked = False
                    End If
                ElseIf MakeSheet = GYOMU Then
                    ' Same mapping as the BUPPIN branch, applied to the GYOMU fields. A MakeSheet
                    ' value matching neither constant reads nothing but still returns True.
                    If IsDBNull(objRS.Fields(tFld_ChibaGyomuFromDate).Value) = False Then
                        '開始を表示
                        txtFromDate.Text = ConvertToDateFromNumShort(objRS.Fields(tFld_ChibaGyomuFromDate).Value)
                    End If
                    If IsDBNull(objRS.Fields(tFld_ChibaGyomuToDate).Value) = False Then
                        txtToDate.Text = ConvertToDateFromNumShort(objRS.Fields(tFld_ChibaGyomuToDate).Value)
                    End If
                    If IsDBNull(objRS.Fields(tFld_ChibaGyomuYenUnit).Value) = False Then
                        If IsNumeric(objRS.Fields(tFld_ChibaGyomuYenUnit).Value) Then
                            If CInt(objRS.Fields(tFld_ChibaGyomuYenUnit).Value) = 2 Then
                                rdoSenYen.Checked = False
                                rdoYen.Checked = True
                            Else
                                rdoSenYen.Checked = True
                                rdoYen.Checked = False
                            End If
                        Else
                            rdoSenYen.Checked = True
                            rdoYen.Checked = False
                        End If
                    Else
                        rdoSenYen.Checked = True
                        rdoYen.Checked = False
                    End If
                End If
            End If

            objRS.Close()

            'PrefCustom.mdb用MDBを閉じる
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'ｶｰｿﾙを元に戻す
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            'PrefCustom.mdb用MDBを閉じる
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'ｶｰｿﾙを元に戻す
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    '千葉選択業務・群単価更新履歴を更新します。
    Private Function SaveViewPeriod_YenUnit() As Boolean

        ' Writes the current form values into the matching row, creating the row if none exists.
        ' Returns True on success and False on cancel, connection failure, an unsupported UseID or
        ' an exception.
        Try
            Dim IsAddNew As Boolean
            Dim objRS As Recordset
            Dim strSQL As String
            Dim dblFileID As Double

            'ｶｰｿﾙを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            'PrefCustom.mdb用パスに作業フォルダパス（親パス）を設定する
            gstrDataPath = DataFolderPath

            'PrefCustom.mdb用MDBを開く
            If LockPrefCustomMDB() <= 0 Then
                Dim msg As DialogResult
                Do
                    ' Same retry loop as in loading; only the dialog caption differs.
                    msg = MessageBox.Show("表示期間・契約金額の入力単位のデータベースに接続できません。" & _
                                          "再接続を行いますか？　", "データ保存", _
                                          MessageBoxButtons.OKCancel, _
                                          MessageBoxIcon.Exclamation)
                    If msg <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    If 0 < LockPrefCustomMDB() Then
                        Exit Do
                    End If
                Loop
            End If

            '表示期間を開く(PrefCustom.mdb)
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            objRS = New Recordset

            dblFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM t99_SYSTEM_OPTION" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Unlike loading, the recordset uses optimistic locking so that the row can be
                ' added or edited.
                objRS.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                'DataFileIDがセットされていない
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコードがある場合
            If (objRS.BOF = False) And (objRS.EOF = False) Then
                IsAddNew = False
                objRS.MoveFirst()
            Else
                '既存レコードなし
                IsAddNew = True
                objRS.AddNew()
            End If

            'レコードを更新するとUpdate時刻セットが行われる
            objRS.Update("disabled", 0)
            objRS.Update("CustomerID", CustID)
            ' UseID decides which pair of ID columns receives the file ID: 1 writes
            ' DataFileID/DataFileIDStr, and 2 writes DataFileID_KY/DataFileIDStr_KY.
            If UseID = 1 Then
                objRS.Update("DataFileID", dblFileID)
                objRS.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                objRS.Update("DataFileID_KY", dblFileID)
                objRS.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                'DataFileIDがセットされていない
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the fields of the current MakeSheet are written, so the other sheet's period
            ' and unit in the same row stay untouched.
            If MakeSheet = BUPPIN Then
                '開始
                If IsDate2(Trim(txtFromDate.Text)) = True Then
                    objRS.Update(tFld_ChibaBuppinFromDate, CDate2(Trim(txtFromDate.Text)))
                Else
                    objRS.Update(tFld_ChibaBuppinFromDate, System.DBNull.Value)
                End If
                '終了
                If IsDate2(Trim(txtToDate.Text)) = True Then
                    objRS.Update(tFld_ChibaBuppinToDate, CDate2(Trim(txtToDate.Text)))
                Else
                    objRS.Update(tFld_ChibaBuppinToDate, System.DBNull.Value)
                End If
                ' rdoSenYen stores 1 and anything else stores 2, which round-trips with loading,
                ' where only 2 selects rdoYen.
                If rdoSenYen.Checked = True Then
                    objRS.Update(tFld_ChibaBuppinYenUnit, 1)
                Else
                    objRS.Update(tFld_ChibaBuppinYenUnit, 2)
                End If
            ElseIf MakeSheet = GYOMU Then
                '開始
                If IsDate2(Trim(txtFromDate.Text)) = True Then
                    objRS.Update(tFld_ChibaGyomuFromDate, CDate2(Trim(txtFromDate.Text)))
                Else
                    objRS.Update(tFld_ChibaGyomuFromDate, System.DBNull.Value)
                End If
                '終了
                If IsDate2(Trim(txtToDate.Text)) = True Then
                    objRS.Update(tFld_ChibaGyomuToDate, CDate2(Trim(txtToDate.Text)))
                Else
                    objRS.Update(tFld_ChibaGyomuToDate, System.DBNull.Value)
                End If
                If rdoSenYen.Checked = True Then
                    objRS.Update(tFld_ChibaGyomuYenUnit, 1)
                Else
                    objRS.Update(tFld_ChibaGyomuYenUnit, 2)
                End If
            End If

            ' RecordUpdate is stamped with the current time on every save, whether the row is new
            ' or existing.
            objRS.Update("RecordUpdate", Now())

            ' Existing rows keep their InetCheckDate value; only a newly added row gets it
            ' explicitly set to DBNull.
            If IsAddNew Then
                objRS.Update("InetCheckDate", System.DBNull.Value)
            End If

            objRS.Close()

            'PrefCustom.mdb用MDBを閉じる
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'ｶｰｿﾙを元に戻す
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            'PrefCustom.mdb用MDBを閉じる
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'ｶｰｿﾙを元に戻す
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

End Class
