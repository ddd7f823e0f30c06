' Saves the form's permit-confirmation entries into one row of the t99_KYOKA_KAKUNINSHOMEI_MAIN
' table through an ADODB recordset. SaveData calls SaveShomeiKofuNegaiData, which first locks the
' database file, then opens the connection, then finds or adds the row and writes its fields. Each
' return path inside it releases the lock. On failure SaveData shows a warning and leaves bEdit as
' it was.
Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form

#Region "保存処理(許可確認証明)"
    Private Function SaveShomeiKofuNegaiData() As Boolean
        Dim strVal As String    '半角変換値
        Dim bResult As Boolean    '保存チェック

        Dim strKyokaGyoshu_Han As String  '独自コード状態変換（範囲外）
        Dim strKyokaGyoshu_Toku As String '独自コード状態変換（範囲内／特例内）
        Dim rs As Recordset
        Dim sSql As String
        Dim lngData As Long
        Dim dblDataFileID As Double
        Dim bNew As Boolean  'データベース新規レコードチェック

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            'MDBロックファイルの存在チェック
            lngData = LockPrefCustomMDB()

            ' Only a positive result from LockPrefCustomMDB counts as locked. The loop retries for
            ' as long as the user picks OK, and Cancel unlocks and returns False before any
            ' connection is opened.
            If lngData <= 0 Then
                Do
                    Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Warning)
                        Case Windows.Forms.DialogResult.OK
                            '再度、lockファイルチェック
                            lngData = LockPrefCustomMDB()
                        Case Else
                            UnLockPrefCustomMDB()
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                    End Select
                Loop Until lngData > 0
            End If

            'オープンしてチェック・・・
            bResult = OpenDBPrefCustom()
            If bResult = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            rs = New Recordset

            'レコード取得
            dblDataFileID = GetDataFileID()

            ' Only UseID 1 or 2 goes on. Any other value closes the connection, unlocks and
            ' returns False before a record is read.
            If UseID = 1 OrElse UseID = 2 Then
                ' Rows with disabled other than 0 are not matched, so a disabled row leads to a
                ' new row being added.
                sSql = "SELECT * FROM t99_KYOKA_KAKUNINSHOMEI_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"

                rs.Open(sSql, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' If a match is found, the first matching row is edited; an empty result adds a row.
            ' bNew records which case applied, so that InetCheckDate is cleared only on new rows.
            If rs.BOF = False And rs.EOF = False Then
                bNew = False
                rs.MoveFirst()
            Else
                bNew = True
                rs.AddNew()
            End If

            rs.Update("disabled", 0)

            rs.Update("CustomerID", CustID)
            ' UseID picks the column pair for the file ID: 1 writes DataFileID and DataFileIDStr,
            ' and 2 writes the _KY columns.
            If UseID = 1 Then
                rs.Update("DataFileID", dblDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", dblDataFileID)    'GetDataFileID を書き込み
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            rs.Update("page", 1)    '更新

            '申請書受領日(和暦)
            If IsDate2(Trim(Me.txtSubmitDate.Text)) Then
                rs.Update(tFld_SubmitDate, CDate2(Trim(Me.txtSubmitDate.Text)))  'CDate2関数は和暦->西暦変換
            Else
                rs.Update(tFld_SubmitDate, DBNull.Value)
            End If

            '許可証交付日(西暦)
            If IsDate2(Trim(Me.txtPmtDate.Text)) Then
                rs.Update(tFld_PmtDate, CDate2(Trim(Me.txtPmtDate.Text)))
            Else
                rs.Update(tFld_PmtDate, DBNull.Value)
            End If

            '実施区分：範囲外
            strKyokaGyoshu_Han = GetKyokaGyoshu("1")

            UpdateData(rs, tFld_KyokaGyoshu_Han, strKyokaGyoshu_Han)

            '実施区分：範囲内、特例内
            strKyokaGyoshu_Toku = GetKyokaGyoshu("2")

            UpdateData(rs, tFld_KyokaGyoshu_Toku, strKyokaGyoshu_Toku)

            rs.Update("RecordUpdate", Now)

            '新規の場合
            If bNew Then
                rs.Update("InetCheckDate", DBNull.Value)
            End If

            rs.Close()

            CloseDBPrefCustom()

            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True
        Catch ex As Exception
            CloseDBPrefCustom()

            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return False
        End Try

    End Function
#End Region

#Region "保存処理"
    Private Function SaveData() As Boolean
        ' The result starts as True and turns False only when the save fails. Only a successful
        ' save clears bEdit and calls SaveRegFlag.
        SaveData = True

        If SaveShomeiKofuNegaiData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            SaveData = False
        End If

        If SaveData = True Then
            bEdit = False

            Call SaveRegFlag()
        End If
    End Function

#End Region

End Class
