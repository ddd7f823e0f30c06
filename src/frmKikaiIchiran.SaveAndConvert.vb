' Saves the form's company/ISO data and its list data, and provides field-conversion helpers for
' the t99_KIKAIICHIRAN_SUB list table. Each Conv… converter fills an empty target field from one
' or more source values and sets a ByRef edit flag. The matching …DeleteOldData helper clears
' those same source columns (bucket and weight, attachment, expiry date, machine name, remarks) in
' every row selected by MakeWHERESection(DataFileIDStr). It does this while holding the lock from
' LockPrefCustomMDB, so running it before the converted values are saved would leave the converter
' with empty sources. The two R5 functions translate machine-type codes between the combo box and
' storage, and they are exact inverses of each other.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frmKikaiIchiran
	Inherits System.Windows.Forms.Form
	'// 取得属性（フィールド名）
	Private Function SaveData() As Boolean
		' Both saves are always attempted, even when the first one fails, so the user can see two
		' separate messages. Any failure turns the result to False.
		SaveData = True
		If SaveKikaiIchiranKihonISOData() = False Then
			' PrefCode values 109, 40, 41 and 45 get a message that also mentions ISO status, and
			' every other code gets the plain message.
			Select Case PrefCode
				Case 109, 40, 41, 45
					MessageBox.Show("会社情報、ISOの取得状況を保存できませんでした。" & "　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Case Else
					MessageBox.Show("会社情報を保存できませんでした。" & "　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Select
			SaveData = False
		End If
		If SaveKikaiIchiranData() = False Then
			MessageBox.Show("一覧表を保存できませんでした。" & "　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			SaveData = False
		End If
		' Only when both saves succeeded is bEdit cleared and SaveRegFlag called. After any
		' failure bEdit keeps its value, so unsaved changes stay marked.
		If SaveData = True Then
			bEdit = False
			Call SaveRegFlag()
		End If
	End Function
	' // 2015.12.01 add -s for H27年度情報公開 (2)機種・機械の種類・規格・ 員数の作成、情報の整理（北海道）
	''' <summary>
	''' 機械の種類・規格・員数
	''' </summary>
	''' <param name="ShubetsuKikaku"></param>
	''' <param name="Bucket"></param>
	''' <param name="Weight"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_HokkaidoH27(ByVal ShubetsuKikaku As String,
											   ByVal Bucket As String,
											   ByVal Weight As String,
											   ByRef bEdit As Boolean) As String
		' The incoming value is the default result, so an exception swallowed by the empty Catch
		' (for example .Length on a Nothing argument) returns the input unchanged. Inside this
		' function bEdit is the ByRef parameter, which hides the form-level bEdit that SaveData
		' clears, and it is only ever set to True, never reset.
		ConvShubetsuKikaku_HokkaidoH27 = ShubetsuKikaku	'取得した値を設定
		Try
			Dim NewShubetsuKikaku As String = ""
			' An existing non-empty value is never overwritten. The conversion only fills a blank
			' field.
			If ShubetsuKikaku.Length = 0 Then
				' バケット
				If Bucket.Length > 0 Then NewShubetsuKikaku = Bucket
				' 重量
				If Weight.Length > 0 Then
					' The "・" separator is added only when a bucket part already exists. Example:
					' Bucket "0.8" and Weight "12" give "0.8・12", while Bucket "" and Weight "12"
					' give just "12".
					If NewShubetsuKikaku.Length > 0 Then NewShubetsuKikaku = NewShubetsuKikaku & "・"
					NewShubetsuKikaku = NewShubetsuKikaku & Weight
				End If
				' When both sources are empty the result stays the original empty string and bEdit
				' is left untouched.
				If NewShubetsuKikaku.Length > 0 Then
					ConvShubetsuKikaku_HokkaidoH27 = NewShubetsuKikaku
					bEdit = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 古い重量データを削除する
	''' </summary>
	''' <param name="ID"></param>
	''' <param name="CustID"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_HokkaidoH27_DeleteOldData(ByVal ID As Double, ByVal CustID As Long) As Boolean
		' Returns False on every early exit and True only after the row loop has finished. The
		' rows affected come from the form state DataFileIDStr through MakeWHERESection.
		ConvShubetsuKikaku_HokkaidoH27_DeleteOldData = False
		Dim strSQL As String
		Dim lngResult As Long
		Dim dlgRet As System.Windows.Forms.DialogResult
		Try
			gstrDataPath = DataFolderPath
			lngResult = LockPrefCustomMDB()
			'ロック処理の確認（既にロックされていれば処理内容を選ばせる）
			If lngResult <= 0 Then
				Do
					dlgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？" & "　", "データ変換", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
					If dlgRet <> System.Windows.Forms.DialogResult.OK Then
						' On Cancel the lock is released and the cursor reset before leaving with
						' False.
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						Exit Function
					End If
					lngResult = LockPrefCustomMDB()
				Loop While lngResult <= 0
			End If
			'データベースのオープン処理
			If OpenDBPrefCustom() = False Then
				' If opening fails, the lock taken above is released so later callers can acquire
				' it.
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			Dim rs As New ADODB.Recordset
			'// 作成した場所=1（P台帳)の場合、ID=1しか存在しないため、ID="1"に限定（車両へ登録する場合、どのＩＤでも可）
			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" + MakeWHERESection(DataFileIDStr)
				' A dynamic cursor with optimistic locking lets rs.Update write each row in place
				' while walking the set.
				rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' An empty result skips the loop but still falls through to return True, so clearing
			' zero rows counts as success.
			If rs.BOF = False And rs.EOF = False Then
				rs.MoveFirst()
				Do Until rs.EOF
					'機種・規格
					rs.Update(tFld_Bucket, "")					'バケット
					rs.Update(tFld_Weight, "")					'重量(t)
					rs.Update("RecordUpdate", Now)			'レコード更新情報
					rs.MoveNext()
				Loop
			End If
			' Teardown order is recordset, then database connection, then the file lock, which is
			' released last.
			rs.Close()
			ConvShubetsuKikaku_HokkaidoH27_DeleteOldData = True	'データ削除成功
			'// 切り離し
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			'例外が発生した時の処理
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	' // 2015.12.01 add -e for H27年度情報公開 (2)機種・機械の種類・規格・ 員数の作成、情報の整理（北海道）
	' // 2015.12.08 add -s for H27年度情報公開 (2)機種・機械の種類・規格・ 員数の作成、情報の整理（長野）
	''' <summary>
	''' 機械の種類・規格・員数
	''' </summary>
	''' <param name="ShubetsuKikaku"></param>
	''' <param name="Attachment"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_NaganoH27(ByVal ShubetsuKikaku As String,
											   ByVal Attachment As String,
											   ByRef bEdit As Boolean) As String
		' Same pattern as the Hokkaido converter, with a single source: an empty ShubetsuKikaku is
		' filled from Attachment. Example: ("", "breaker") returns "breaker" and sets bEdit, while
		' ("X", "breaker") returns "X".
		ConvShubetsuKikaku_NaganoH27 = ShubetsuKikaku	'取得した値を設定
		Try
			Dim NewShubetsuKikaku As String = ""
			If ShubetsuKikaku.Length = 0 Then
				' 付属装置
				If Attachment.Length > 0 Then NewShubetsuKikaku = Attachment
				If NewShubetsuKikaku.Length > 0 Then
					ConvShubetsuKikaku_NaganoH27 = NewShubetsuKikaku
					bEdit = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 古い付属装置を削除
	''' </summary>
	''' <param name="ID"></param>
	''' <param name="CustID"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_NaganoH27_DeleteOldData(ByVal ID As Double, ByVal CustID As Long) As Boolean
		' Identical lock, open and UseID flow to the Hokkaido delete helper. Only the attachment
		' column is cleared.
		ConvShubetsuKikaku_NaganoH27_DeleteOldData = False
		Dim strSQL As String
		Dim lngResult As Long
		Dim dlgRet As System.Windows.Forms.DialogResult
		Try
			gstrDataPath = DataFolderPath
			lngResult = LockPrefCustomMDB()
			'ロック処理の確認（既にロックされていれば処理内容を選ばせる）
			If lngResult <= 0 Then
				' Same retry loop: the user decides whether to keep retrying the lock.
				Do
					dlgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？" & "　", "データ変換", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
					If dlgRet <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						Exit Function
					End If
					lngResult = LockPrefCustomMDB()
				Loop While lngResult <= 0
			End If
			'データベースのオープン処理
			If OpenDBPrefCustom() = False Then
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			Dim rs As New ADODB.Recordset
			'// 作成した場所=1（P台帳)の場合、ID=1しか存在しないため、ID="1"に限定（車両へ登録する場合、どのＩＤでも可）
			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" + MakeWHERESection(DataFileIDStr)
				rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' No rows still returns True after the recordset is closed.
			If rs.BOF = False And rs.EOF = False Then
				rs.MoveFirst()
				Do Until rs.EOF
					'機種・規格
					rs.Update(tFld_Attachment, "")			'付属装置
					rs.Update("RecordUpdate", Now)			'レコード更新情報
					rs.MoveNext()
				Loop
			End If
			rs.Close()
			ConvShubetsuKikaku_NaganoH27_DeleteOldData = True	'データ削除成功
			'// 切り離し
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			'例外が発生した時の処理
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	' // 2015.12.08 add -e for H27年度情報公開 (2)機種・機械の種類・規格・ 員数の作成、情報の整理（長野）
	' // 2016.03.11 add -s for H27年度情報公開 (7)リース契約終了予定日の作成、情報の整理（中部地方整備局）
	''' <summary>
	''' リース契約終了予定日
	''' </summary>
	''' <param name="LeaseEnd"></param>
	''' <param name="ExpiryDate"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvLeaseEnd_ChubuH27(ByVal LeaseEnd As String, _
											   ByVal ExpiryDate As String, _
											   ByRef bEdit As Boolean) As String
		' Fills an empty LeaseEnd from ExpiryDate. Example: ("", "2020/03/31") returns
		' "2020/03/31" with bEdit set True, while a non-empty LeaseEnd is returned as is.
		ConvLeaseEnd_ChubuH27 = LeaseEnd	'取得した値を設定
		Try
			Dim NewLeaseEnd As String = ""
			If LeaseEnd.Length = 0 Then
				' リース契約終了予定日
				If ExpiryDate.Length > 0 Then NewLeaseEnd = ExpiryDate
				If NewLeaseEnd.Length > 0 Then
					ConvLeaseEnd_ChubuH27 = NewLeaseEnd
					bEdit = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 古いリース契約終了予定日を削除
	''' </summary>
	''' <param name="ID"></param>
	''' <param name="CustID"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvLeaseEnd_ChubuH27_DeleteOldData(ByVal ID As Double, ByVal CustID As Long) As Boolean
		' Same locking and selection flow as the other delete helpers. It clears the expiry-date
		' column.
		ConvLeaseEnd_ChubuH27_DeleteOldData = False
		Dim strSQL As String
		Dim lngResult As Long
		Dim dlgRet As System.Windows.Forms.DialogResult
		Try
			gstrDataPath = DataFolderPath
			lngResult = LockPrefCustomMDB()
			'ロック処理の確認（既にロックされていれば処理内容を選ばせる）
			If lngResult <= 0 Then
				Do
					dlgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？" & "　", "データ変換", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
					If dlgRet <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						Exit Function
					End If
					lngResult = LockPrefCustomMDB()
				Loop While lngResult <= 0
			End If
			'データベースのオープン処理
			If OpenDBPrefCustom() = False Then
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			Dim rs As New ADODB.Recordset
			'// 作成した場所=1（P台帳)の場合、ID=1しか存在しないため、ID="1"に限定（車両へ登録する場合、どのＩＤでも可）
			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" + MakeWHERESection(DataFileIDStr)
				rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' Empty result sets skip the loop and still report success.
			If rs.BOF = False And rs.EOF = False Then
				rs.MoveFirst()
				Do Until rs.EOF
					' The expiry date is cleared with DBNull rather than an empty string, so the
					' column ends up NULL. The other helpers blank their columns with "".
					rs.Update(tFld_ExpiryDate, System.DBNull.Value)			'リース契約終了予定日
					rs.Update("RecordUpdate", Now)			'レコード更新情報
					rs.MoveNext()
				Loop
			End If
			rs.Close()
			ConvLeaseEnd_ChubuH27_DeleteOldData = True	'データ削除成功
			'// 切り離し
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			'例外が発生した時の処理
			CloseDBPrefCustom()
			' The exception path releases the database and lock the same way as the normal path.
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	' // 2016.03.11 add -e for H27年度情報公開 (7)リース契約終了予定日の作成、情報の整理（中部地方整備局）
	' // 2016.03.11 add -s for H27年度情報公開 (13)機械名の作成、情報の整理（栃木）
	''' <summary>
	''' 機械名の作成
	''' </summary>
	''' <param name="JishuKensaKishu"></param>
	''' <param name="MachineName"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvMachineName_TochigiH27(ByVal JishuKensaKishu As String, _
												ByVal MachineName As String, _
												ByRef bEdit As Boolean) As String
		' The target is JishuKensaKishu and the source is MachineName. A blank JishuKensaKishu
		' takes the machine name, and any other value is returned unchanged.
		ConvMachineName_TochigiH27 = JishuKensaKishu	'取得した値を設定
		Try
			Dim NewMachineName As String = ""
			If JishuKensaKishu.Length = 0 Then
				' 機械名
				If MachineName.Length > 0 Then NewMachineName = MachineName
				If NewMachineName.Length > 0 Then
					ConvMachineName_TochigiH27 = NewMachineName
					bEdit = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 古い機械名を削除
	''' </summary>
	''' <param name="ID"></param>
	''' <param name="CustID"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvMachineName_TochigiH27_DeleteOldData(ByVal ID As Double, ByVal CustID As Long) As Boolean
		' Clears the machine-name column that the Tochigi converter reads, using the same lock,
		' open and UseID gate.
		ConvMachineName_TochigiH27_DeleteOldData = False
		Dim strSQL As String
		Dim lngResult As Long
		Dim dlgRet As System.Windows.Forms.DialogResult
		Try
			gstrDataPath = DataFolderPath
			lngResult = LockPrefCustomMDB()
			'ロック処理の確認（既にロックされていれば処理内容を選ばせる）
			If lngResult <= 0 Then
				' The user-driven retry loop repeats until the lock succeeds or Cancel is chosen.
				Do
					dlgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？" & "　", "データ変換", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
					If dlgRet <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						Exit Function
					End If
					lngResult = LockPrefCustomMDB()
				Loop While lngResult <= 0
			End If
			'データベースのオープン処理
			If OpenDBPrefCustom() = False Then
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			Dim rs As New ADODB.Recordset
			'// 作成した場所=1（P台帳)の場合、ID=1しか存在しないため、ID="1"に限定（車両へ登録する場合、どのＩＤでも可）
			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" + MakeWHERESection(DataFileIDStr)
				rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' Rows are written one at a time through the open recordset.
			If rs.BOF = False And rs.EOF = False Then
				rs.MoveFirst()
				Do Until rs.EOF
					' Blanks the machine name and stamps RecordUpdate on each matched row.
					rs.Update(tFld_MachineName, "")			'機械名
					rs.Update("RecordUpdate", Now)			'レコード更新情報
					rs.MoveNext()
				Loop
			End If
			rs.Close()
			ConvMachineName_TochigiH27_DeleteOldData = True	'データ削除成功
			'// 切り離し
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			'例外が発生した時の処理
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	' // 2016.03.11 add -e for H27年度情報公開 (13)機械名の作成、情報の整理（栃木）
	' // 2016.03.15 add -s for H27年度情報公開 (12)備考の作成、情報の整理（富山）
	''' <summary>
	''' 備考の作成
	''' </summary>
	''' <param name="ShubetsuKikaku"></param>
	''' <param name="Biko"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_ToyamaH27(ByVal ShubetsuKikaku As String,
											   ByVal Biko As String,
											   ByRef bEdit As Boolean) As String
		' Fills an empty ShubetsuKikaku from the remarks value Biko. Example: ("", "memo") returns
		' "memo" and sets bEdit, while an empty Biko leaves the result "" and bEdit unchanged.
		ConvShubetsuKikaku_ToyamaH27 = ShubetsuKikaku	'取得した値を設定
		Try
			Dim NewShubetsuKikaku As String = ""
			If ShubetsuKikaku.Length = 0 Then
				' 備考
				If Biko.Length > 0 Then NewShubetsuKikaku = Biko
				If NewShubetsuKikaku.Length > 0 Then
					ConvShubetsuKikaku_ToyamaH27 = NewShubetsuKikaku
					bEdit = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 古い備考を削除
	''' </summary>
	''' <param name="ID"></param>
	''' <param name="CustID"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvShubetsuKikaku_ToyamaH27_DeleteOldData(ByVal ID As Double, ByVal CustID As Long) As Boolean
		' Clears the remarks column under the same lock, open and UseID conditions as the other
		' delete helpers.
		ConvShubetsuKikaku_ToyamaH27_DeleteOldData = False
		Dim strSQL As String
		Dim lngResult As Long
		Dim dlgRet As System.Windows.Forms.DialogResult
		Try
			gstrDataPath = DataFolderPath
			lngResult = LockPrefCustomMDB()
			'ロック処理の確認（既にロックされていれば処理内容を選ばせる）
			If lngResult <= 0 Then
				' Cancel here returns False with nothing changed.
				Do
					dlgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？" & "　", "データ変換", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
					If dlgRet <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						Exit Function
					End If
					lngResult = LockPrefCustomMDB()
				Loop While lngResult <= 0
			End If
			'データベースのオープン処理
			If OpenDBPrefCustom() = False Then
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			Dim rs As New ADODB.Recordset
			'// 作成した場所=1（P台帳)の場合、ID=1しか存在しないため、ID="1"に限定（車両へ登録する場合、どのＩＤでも可）
			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" + MakeWHERESection(DataFileIDStr)
				rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' Every matched row has its remarks blanked. An empty set still yields True.
			If rs.BOF = False And rs.EOF = False Then
				rs.MoveFirst()
				Do Until rs.EOF
					rs.Update(tFld_Biko, "")			'備考
					rs.Update("RecordUpdate", Now)			'レコード更新情報
					rs.MoveNext()
				Loop
			End If
			' The recordset is closed before the success flag is set and the connection is
			' released.
			rs.Close()
			ConvShubetsuKikaku_ToyamaH27_DeleteOldData = True	'データ削除成功
			'// 切り離し
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		Catch ex As Exception
			'例外が発生した時の処理
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	' // 2016.03.15 add -e for H27年度情報公開 (12)備考の作成、情報の整理（富山）
	' // 2019.12.10 add -s for H31年度情報公開 「機械の種類」「機械名」コンバート作成（宮崎県）
	''' <summary>
	''' 機械の種類　コンボボックスリスト
	''' </summary>
	''' <param name="iMachineType">機械の種類</param>
	''' <param name="sMachineTypeName">機械の種類（名称）</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvMachineTypeComboBox_R5(iMachineType As Integer, ByVal sMachineTypeName As String) As Integer
		' Outside PrefCode 44 the stored code passes through unchanged. For 44, codes 6, 7 and 8
		' rotate to 8, 6 and 7 for display, and every other code is returned as is.
		ConvMachineTypeComboBox_R5 = iMachineType
		Try
			If (PrefCode = 44) Then
				Select Case iMachineType
					Case 6
						ConvMachineTypeComboBox_R5 = 8
					Case 7
						ConvMachineTypeComboBox_R5 = 6
					Case 8
						ConvMachineTypeComboBox_R5 = 7
				End Select

				' bBigDumpCar is only ever set to True here, never cleared. It needs both code 5
				' and that exact type name, and it is set after the remapping, which leaves code 5
				' unchanged.
				If (iMachineType = 5 And sMachineTypeName = "大型ダンプ車") Then
					bBigDumpCar = True
				End If
			End If
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' 機械の種類　保存用
	''' </summary>
	''' <param name="iMachineType">機械の種類</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function ConvMachineTypeSave_R5(iMachineType As Integer) As Integer
		' The exact inverse of the combo conversion: 6, 7 and 8 become 7, 8 and 6. Example: stored
		' 6 shows as 8 in the combo and saves back as 6. Other codes and other PrefCode values
		' pass through unchanged.
		ConvMachineTypeSave_R5 = iMachineType
		Try
			If (PrefCode = 44) Then
				Select Case iMachineType
					Case 6
						ConvMachineTypeSave_R5 = 7
					Case 7
						ConvMachineTypeSave_R5 = 8
					Case 8
						ConvMachineTypeSave_R5 = 6
				End Select
			End If
		Catch ex As Exception
		End Try
	End Function
End Class
