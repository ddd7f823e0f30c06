' Writes the certification list grid back to the database inside one transaction, after taking the
' lock from LockPrefCustomMDB and opening the connection through OpenDBPrefCustom.
' SaveISOIchiranData first marks every stored record for the current data file as disabled. It
' then overwrites those records in vno order with the grid rows, and appends new records once the
' existing ones run out. Each return path calls UnLockPrefCustomMDB and restores the default
' cursor, and those reached after the connection opens also close it. SaveData runs the
' company-information save and then this list save, and clears the edit flag only when both return
' True.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmISOIchiran
	Inherits System.Windows.Forms.Form
#Region "フィールド、プロパティ定義"
	'呼び出し元フォームで設定する顧客IDプロパティ
	'呼び出し元フォームで設定する処理対象テーブルのテーブル名プロパティ

#End Region

#Region "定数定義"
	'台帳テーブルのフィールド定数
#End Region

#Region "負荷、DB処理"
	'一覧データの保存処理
    Private Function SaveISOIchiranData() As Boolean

		Dim i As Integer
		Dim j As Integer
		Dim RecCnt As Integer
		Dim row As DataGridViewRow

		Dim CellVal As String

		Dim ID As Long
		Dim ans As DialogResult
		Dim rs As Recordset
		Dim AllDeleteFlg As Boolean
		Dim TransFlg As Boolean

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

			' A result of zero or less counts as a failed lock. The user is asked to retry until a
			' lock is obtained or they cancel, and cancelling returns False before any connection
			' is opened.
			ID = LockPrefCustomMDB()
			If ID <= 0 Then
                Do
                    ans = MessageBox.Show("一覧表のデータベースに接続できません。" & _
                                         "再接続を行いますか？　", _
                                         "データ保存", _
                                         MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ans <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                        Return False
                    End If

                    ID = LockPrefCustomMDB()

                Loop While ID <= 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                Return False
            End If

            rs = New ADODB.Recordset

			' This numeric ID is written into every saved row below, while the records to
			' overwrite are selected by DataFileIDStr through MakeWHERESection.
			Dim strDataFileID As Double = GetDataFileID()

			'削除対象レコードの検索
			If (UseID = 1 OrElse UseID = 2) Then
                ' Rows come back ordered by vno so that the stored records line up with the grid
                ' rows in display order.
                rs.Open("SELECT * FROM " & tblName_ISOICHIRAN_SUB & _
                        MakeWHERESection(DataFileIDStr) & _
                        " ORDER BY vno", _
                        CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                ' Any UseID other than 1 or 2 closes the connection, unlocks and returns False
                ' before a transaction is started.
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                Return False
            End If

            ' TransFlg tells the Catch block whether a rollback is needed, and is cleared right
            ' after the commit.
            CNPrefCustom.BeginTrans()
            TransFlg = True

            '一覧表DBのレコード全てを更新済みにする
            '(更新レコードが0件の場合は全て削除する）
            RecCnt = 0
            AllDeleteFlg = False

            If Not rs.BOF And Not rs.EOF Then

                rs.MoveFirst()

                Do While Not rs.EOF
					' RecCnt ends as the number of existing records, which decides how many grid
					' rows overwrite records and at which row appending begins.
					RecCnt = RecCnt + 1

                    ' Update with a field and a value writes at once, so every record is disabled
                    ' before any grid row is written. If the save stops partway, the transaction
                    ' is rolled back.
                    rs.Update("disabled", 1)

                    rs.MoveNext()
                Loop

                rs.MoveFirst()
            End If

            ' With no existing records every grid row is added as a new record. If the grid is
            ' also empty, nothing is written and the commit still runs.
            If RecCnt = 0 Then
                AllDeleteFlg = True
            End If

            '一覧表へデータを書き込み
            If AllDeleteFlg OrElse (Not rs.BOF And Not rs.EOF) Then

                If Not AllDeleteFlg Then rs.MoveFirst()

                With dgvISOIchiranData
                    ' The last grid row is the new-entry row and is skipped. Example: RecCnt = 3
                    ' and 5 grid rows give i = 0 to 3. Rows 0 to 2 overwrite the records with vno
                    ' 1 to 3, the flag turns on at i = 2, and row 3 is added as a new record.
                    ' Existing records beyond the grid's row count keep disabled = 1.
                    For i = 0 To .Rows.Count - 2 'Newエントリ
                        row = .Rows(i)

                        If AllDeleteFlg Then
                            rs.AddNew()
                        End If

                        ' Re-enables the record being written; records the loop never reaches keep
                        ' the disabled mark set above.
                        rs.Update("disabled", 0)
                        rs.Update("CustomerID", CustID)

                        If UseID = 1 Then
                            rs.Update("DataFileID", strDataFileID)
                            rs.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs.Update("DataFileID_KY", strDataFileID)
                            rs.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                            Return False
                        End If

                        ' vno is renumbered from the grid position, so the grid order becomes the
                        ' stored order.
                        rs.Update("vno", i + 1)

                        For j = 0 To .Columns.Count - 1
                            If row.Cells(j).Value IsNot Nothing Then
                                ' Text is trimmed and CRLF line breaks are stored as LF only; a
                                ' cell holding Nothing is stored as an empty string.
                                CellVal = Trim(CStr(row.Cells(j).Value))

                                If CellVal.IndexOf(vbCrLf) >= 0 Then
                                    CellVal = Replace(CellVal, vbCrLf, vbLf)
                                End If
                            Else
                                CellVal = ""
                            End If

                            ' The column's Name is compared with the ISOIchiranColCode values, and
                            ' a column matching none of the cases writes nothing for that cell.
                            Select Case .Columns(j).Name
                                Case ISOIchiranColCode.ColNo
                                    rs.Update(tFld_No, CellVal)

                                Case ISOIchiranColCode.ColConstOffice
                                    rs.Update(tFld_ConstOffice, CellVal)

                                Case ISOIchiranColCode.ColISOOffice
                                    rs.Update(tFld_ISOOffice, CellVal)

                                Case ISOIchiranColCode.ColNinsho
                                    rs.Update(tFld_Ninsho, CellVal)

                                Case ISOIchiranColCode.ColNinshoNo
                                    rs.Update(tFld_NinshoNo, CellVal)

                                Case ISOIchiranColCode.ColValidStart

                                    ' Text that IsDate2 rejects is stored as Null rather than as a
                                    ' string.
                                    If IsDate2(CellVal) Then
                                        rs.Update(tFld_ValidStart, CDate2(CellVal))
                                    Else
                                        rs.Update(tFld_ValidStart, DBNull.Value)
                                    End If

                                Case ISOIchiranColCode.ColValidEnd

                                    If IsDate2(CellVal) Then
                                        rs.Update(tFld_ValidEnd, CDate2(CellVal))
                                    Else
                                        rs.Update(tFld_ValidEnd, DBNull.Value)
                                    End If

                                Case ISOIchiranColCode.ColKikanName
                                    rs.Update(tFld_KikanName, CellVal)

                            End Select
                        Next j

                        ' InetCheckDate is cleared only on newly added records, so overwritten
                        ' records keep their stored value.
                        rs.Update("RecordUpdate", Now)
                        If AllDeleteFlg Then
                            rs.Update("InetCheckDate", DBNull.Value)
                        End If

                        ' Moving past the last existing record leaves the recordset at EOF, which
                        ' is why AddNew has to take over from the next grid row.
                        rs.MoveNext()

                        If i = RecCnt - 1 Then
                            AllDeleteFlg = True
                        End If
                    Next
                End With
            End If

            rs.Close()

            CNPrefCustom.CommitTrans()
            TransFlg = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception

            ' Changes already written are rolled back; the connection is closed and the lock
            ' released.
            If TransFlg Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return False

        End Try
    End Function

    ''' <summary>
    ''' Both saves run even when the first one fails, so each failure gets its own message. bEdit is
    ''' cleared and SaveRegFlag is called only when both succeed.
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim returnVal As Boolean = True

        If Not SaveISOIchiranKihonData() Then
            MessageBox.Show("会社情報を保存できませんでした。　", _
                            "データ保存", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            returnVal = False
        End If

        If Not SaveISOIchiranData() Then
            MessageBox.Show("一覧表を保存できませんでした。　", _
                            "データ保存", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            returnVal = False
        End If

        If (returnVal = True) Then
            bEdit = False
            SaveRegFlag()
        End If

        Return returnVal
    End Function
#End Region

End Class
