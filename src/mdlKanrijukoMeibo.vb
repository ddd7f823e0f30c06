' Builds and opens a 15-column roster form and keeps an update flag in the customer database.
' MakeKanriJukoMeibo first asks CheckDataExist whether any SUB row holds entered data, then asks
' CheckNendoKoshin whether the MAIN row's KoshinFlag is 1. Only when both are True is the update
' dialog shown, and its result either sets SetGijutsuSansyo on the form or has SaveNendoKoshin
' reset the flag. Each database method takes the lock from LockPrefCustomMDB, opens with
' OpenDBPrefCustom, queries rows for DataFileIDStr with disabled = 0, and releases the connection,
' the lock and the wait cursor itself before returning.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlKanrijukoMeibo
	
	''' <summary>
	''' Values 0 to 14 are the positions MakeKanriJukoMeibo puts in its column list and the keys
	''' both getter functions switch on, so a new column needs an entry here, in the width enum and
	''' in each Select.
	''' </summary>
	Public Enum KanriJukoMeiboColCode
		ColPrint = 0 '印刷
		ColNo = 1 '通番
		ColShinkiKeisai = 2 '新規掲載者
		ColName = 3 '氏名
		ColBirthday = 4 '生年月日
		ColAge = 5 '年齢
		ColGyoshuCode0 = 6 '第１種業種コード
		ColShikakuCode0 = 7 '第１種有資格区分コード
		ColKoshuJuko0 = 8 '第１種講習受講
		ColGyoshuCode1 = 9 '第２種業種コード
		ColShikakuCode1 = 10 '第２種有資格区分コード
		ColKoshuJuko1 = 11 '第２種講習受講
		ColKanriShikakuNo = 12 '監理技術者資格者証交付番号
		ColKanriShikakuLimit = 13 '監理技術者資格者証有効期限
		ColShuryoDate = 14 '講習修了年月日
	End Enum
	
	''' <summary>
	''' Widths for the same 15 columns, for example 25 for the print column and 140 for the name;
	''' together they add up to 1090.
	''' </summary>
	Public Enum KanriJukoMeiboColWidth
		ColPrintWidth = 25 '印刷
		ColNoWidth = 40 '通番
		ColShinkiKeisaiWidth = 40 '新規掲載者
		ColNameWidth = 140 '氏名
		ColBirthdayWidth = 110 '生年月日
		ColAgeWidth = 65 '年齢
		ColGyoshuCode0Width = 50 '第１種業種コード
		ColShikakuCode0Width = 70 '第１種有資格区分コード
		ColKoshuJuko0Width = 40 '第１種講習受講
		ColGyoshuCode1Width = 50 '第２種業種コード
		ColShikakuCode1Width = 70 '第２種有資格区分コード
		ColKoshuJuko1Width = 40 '第２種講習受講
		ColKanriShikakuNoWidth = 120 '監理技術者資格者証交付番号
		ColKanriShikakuLimitWidth = 120 '監理技術者資格者証有効期限
		ColShuryoDateWidth = 110 '講習修了年月日
	End Enum
	
	''' <summary>
	''' Results read from the update dialog; ReUpdate is 0, the same as an Integer's default value.
	''' </summary>
	Public Enum KanriJukoKoshinResult
		
		ReUpdate = 0
		ReNotUpdate = 1
		ReNext = 2
	End Enum
	
	''' <summary>
	''' KoshinFlag 1 in the MAIN row is what makes MakeKanriJukoMeibo offer the update dialog.
	''' </summary>
	Private Const tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN As String = "t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN"
	Private Const tFld_KoshinFlag As String = "KoshinFlag"
	
	''' <summary>
	''' Field names of the SUB table, whose rows CheckDataExist scans for entered values.
	''' </summary>
	Private Const tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB As String = "t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB"
	Private Const tFld_Print As String = "Print"
	Private Const tFld_No As String = "No"
	Private Const tFld_ShinkiKeisai As String = "ShinkiKeisai"
	Private Const tFld_Name As String = "Name"
	Private Const tFld_Birthday As String = "Birthday"
	Private Const tFld_Age As String = "Age"
	Private Const tFld_GyoshuCode0 As String = "GyoshuCode0"
	Private Const tFld_ShikakuCode0 As String = "ShikakuCode0"
	Private Const tFld_KoshuJuko0 As String = "KoshuJuko0"
	Private Const tFld_GyoshuCode1 As String = "GyoshuCode1"
	Private Const tFld_ShikakuCode1 As String = "ShikakuCode1"
	Private Const tFld_KoshuJuko1 As String = "KoshuJuko1"
	Private Const tFld_KanriShikakuNo As String = "KanriShikakuNo"
	Private Const tFld_KanriShikakuLimit As String = "KanriShikakuLimit"
	Private Const tFld_ShuryoDate As String = "ShuryoDate"

	''' <summary>
	''' Opens the roster form for CustID. When the roster has data and the update is pending, the
	''' update dialog runs first. Any exception is shown to the user in a message box.
	''' </summary>
	Public Sub MakeKanriJukoMeibo(ByVal CustID As Long, ByVal PaperName As String)
		Dim ColCode() As Integer
		Dim ColCodeCount As Integer
		Dim frmKanrijukMeibo As frmKanriJukoMeibo
		Dim frmKoshin As frmKanriJukoMeiboKoshin
		Dim KoshinResult As Integer
		Try
			
			frmKanrijukMeibo = New frmKanriJukoMeibo
			
			' ReDim with upper bound 15 creates indices 0 to 15; the list below fills 0 to 14 in
			' enum order, and the count goes with it to GetColCode.
			ColCodeCount = 15
			ReDim ColCode(ColCodeCount)
			
			ColCode(0) = KanriJukoMeiboColCode.ColPrint
			ColCode(1) = KanriJukoMeiboColCode.ColNo
			ColCode(2) = KanriJukoMeiboColCode.ColShinkiKeisai
			ColCode(3) = KanriJukoMeiboColCode.ColName
			ColCode(4) = KanriJukoMeiboColCode.ColBirthday
			ColCode(5) = KanriJukoMeiboColCode.ColAge
			ColCode(6) = KanriJukoMeiboColCode.ColGyoshuCode0
			ColCode(7) = KanriJukoMeiboColCode.ColShikakuCode0
			ColCode(8) = KanriJukoMeiboColCode.ColKoshuJuko0
			ColCode(9) = KanriJukoMeiboColCode.ColGyoshuCode1
			ColCode(10) = KanriJukoMeiboColCode.ColShikakuCode1
			ColCode(11) = KanriJukoMeiboColCode.ColKoshuJuko1
			ColCode(12) = KanriJukoMeiboColCode.ColKanriShikakuNo
			ColCode(13) = KanriJukoMeiboColCode.ColKanriShikakuLimit
			ColCode(14) = KanriJukoMeiboColCode.ColShuryoDate
			
			
			With frmKanrijukMeibo
				
				' The update dialog appears only when both checks return True; each check opens
				' and releases the database on its own, so nothing is held open while a dialog is
				' showing.
				If CheckDataExist(CustID) Then
					If CheckNendoKoshin(CustID) Then
						frmKoshin = New frmKanriJukoMeiboKoshin
						frmKoshin.ShowDialog()
						If Not frmKoshin Is Nothing Then
							' The result is read before Dispose because it comes from the dialog's
							' form object.
							KoshinResult = frmKoshin.GetFormResult
							frmKoshin.Dispose()
						End If
						' ReUpdate marks the roster form through SetGijutsuSansyo. ReNotUpdate
						' writes KoshinFlag 0, so CheckNendoKoshin returns False and the dialog is
						' not offered next time. ReNext leaves the flag at 1, so the dialog comes
						' back on the next call. The Boolean returned by SaveNendoKoshin is not
						' checked.
						Select Case KoshinResult
							Case KanriJukoKoshinResult.ReUpdate
								.SetGijutsuSansyo = True
							Case KanriJukoKoshinResult.ReNotUpdate
								Call SaveNendoKoshin(CustID)
						End Select
					End If
				End If
				
				' Caption, customer ID and column list are all set before ShowDialog, which blocks
				' until the user closes the roster.
				.Text = PaperName
				'顧客IDをセット
				.SetCustID = CustID
				'colCodeをセット
				
				.GetColCode(ColCode, ColCodeCount)
				
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				.ShowDialog()
				
				If Not frmKanrijukMeibo Is Nothing Then
					.Dispose()
				End If
				
			End With
			
		Catch excep As Exception
			' Errors from the checks, the dialogs or the roster form end here, with PaperName as
			' the message box title.
			System.Windows.Forms.MessageBox.Show(excep.Message, PaperName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub
	
	'エラー対応
	'データがある状態で平成２５年度更新を行っていないか？

	Private Function CheckNendoKoshin(ByVal CustID As Long) As Boolean

		'戻り値
		'        データがある   = ＴＲＵＥ
		'        データがない   = FALSE


		Dim rcdTrnzakai As ADODB.Recordset

		Dim LockID As Long

		Dim UseDataID As Double
		Dim sqlstr As String
		Dim Ans As System.Windows.Forms.DialogResult
		Dim ret As Boolean

		' ret becomes True only when the first MAIN row for the current data file has a numeric
		' KoshinFlag equal to 1. Declining to reconnect, a failed open, a UseID other than 1 or 2,
		' or any exception returns False.
		ret = False

		Try
			'データベースに接続する

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			' The shared data path is set before the lock and connection calls run.
			gstrDataPath = DataFolderPath
			
			LockID = LockPrefCustomMDB
			
			' A lock ID of 0 or less means the lock was not taken. The user is asked again until
			' it succeeds or they cancel, and on cancel UnLockPrefCustomMDB still runs before
			' returning False.
			If LockID <= 0 Then
				Do 
					Ans = System.Windows.Forms.MessageBox.Show("審査基準日のデータベースに接続できません。再接続を行いますか？" & "　", "データ読込", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
					If Ans <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
						'ロックエラー

						CheckNendoKoshin = False
						Exit Function
					End If
					
					LockID = LockPrefCustomMDB
				Loop While LockID <= 0
			End If
			
			' On an open failure only the lock is released, since no connection was opened.
			If OpenDBPrefCustom() = False Then
				Call UnLockPrefCustomMDB()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				CheckNendoKoshin = False
				Exit Function
			End If
        
			rcdTrnzakai = New ADODB.Recordset

			UseDataID = GetDataFileID()

			' Only UseID 1 or 2 leads to a query; rows whose disabled is not 0 are left out of the
			' filter built for DataFileIDStr.
			If UseID = 1 OrElse UseID = 2 Then
				'既存データ用

				sqlstr = "SELECT * FROM " & tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
				' A read-only lock is used because this check never writes.
				rcdTrnzakai.Open(sqlstr, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly, -1)
			Else
				Call CloseDBPrefCustom()
				Call UnLockPrefCustomMDB()
				'エラー

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				CheckNendoKoshin = False
				Exit Function
			End If


			' Only the first row is read. The value must be non-null and numeric before CInt, so
			' Null or "abc" gives False, while 1, "1" or 1.4 (which CInt rounds to 1) gives True.
			If Not rcdTrnzakai.BOF And Not rcdTrnzakai.EOF Then
				rcdTrnzakai.MoveFirst()

				If Not IsDBNull(rcdTrnzakai.Fields(tFld_KoshinFlag).Value) Then
					If IsNumeric(rcdTrnzakai.Fields(tFld_KoshinFlag).Value) Then
						If CInt(rcdTrnzakai.Fields(tFld_KoshinFlag).Value) = 1 Then
							ret = True
						End If
					End If
				End If
			End If


			' Release order is recordset, connection, lock, then cursor; each early exit above
			' releases only the parts it had acquired.
			rcdTrnzakai.Close()

			Call CloseDBPrefCustom()
			Call UnLockPrefCustomMDB()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			CheckNendoKoshin = ret

		Catch excep As Exception
			' Any exception returns False after the connection and the lock are released.
			Call CloseDBPrefCustom()
			Call UnLockPrefCustomMDB()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			CheckNendoKoshin = False
		End Try

	End Function

	'初めてデータを参照する時にクリアする
	Private Function SaveNendoKoshin(ByVal CustID As Long) As Boolean

		Dim rcdTrnzakai As ADODB.Recordset
		Dim LockID As Long
		Dim UseDataID As Double
		Dim sqlstr As String
		Dim Ans As System.Windows.Forms.DialogResult
		Dim Newflag As Boolean

		' Writes the MAIN row for the current data file with KoshinFlag 0, adding the row when
		' none exists, so a later CheckNendoKoshin returns False. It returns True only when every
		' write ran; lock, open and UseID handling follow CheckNendoKoshin.
		Try
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			gstrDataPath = DataFolderPath
			
			LockID = LockPrefCustomMDB
			
			If LockID <= 0 Then
				Do 
					Ans = System.Windows.Forms.MessageBox.Show("審査基準日のデータベースに接続できません。再接続を行いますか？" & "　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
					If Ans <> System.Windows.Forms.DialogResult.OK Then
						Call UnLockPrefCustomMDB()
						
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
						'ロックエラー

						SaveNendoKoshin = False
						Exit Function
					End If
					
					LockID = LockPrefCustomMDB
				Loop While LockID <= 0
			End If
			
			If OpenDBPrefCustom() = False Then
				Call UnLockPrefCustomMDB()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveNendoKoshin = False
				Exit Function
			End If
			
			rcdTrnzakai = New ADODB.Recordset

			UseDataID = GetDataFileID()

			If UseID = 1 OrElse UseID = 2 Then
				'既存データ用
				sqlstr = "SELECT * FROM " & tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
				' Optimistic locking is used because this recordset is written to.
				rcdTrnzakai.Open(sqlstr, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
			Else
				Call CloseDBPrefCustom()
				Call UnLockPrefCustomMDB()
				'エラー

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveNendoKoshin = False
				Exit Function
			End If

			' An existing row is edited in place, the first one when several match; otherwise
			' AddNew starts a new row and Newflag records that.
			If Not rcdTrnzakai.BOF And Not rcdTrnzakai.EOF Then
				Newflag = False
				rcdTrnzakai.MoveFirst()

			Else
				Newflag = True
				rcdTrnzakai.AddNew()
			End If

			' Each Update(field, value) call sets and saves one field. A new row is therefore
			' first stored with only disabled set, and the calls after it change that same current
			' row.
			rcdTrnzakai.Update("disabled", 0)
			rcdTrnzakai.Update("CustomerID", CustID)
			
			' UseID 1 writes the data file ID into DataFileID and DataFileIDStr, and UseID 2
			' writes it into the _KY columns; the other pair is left as it was.
			If UseID = 1 Then
				rcdTrnzakai.Update("DataFileID", UseDataID)
				rcdTrnzakai.Update("DataFileIDStr", DataFileIDStr)
			ElseIf UseID = 2 Then 
				rcdTrnzakai.Update("DataFileID_KY", UseDataID)
				rcdTrnzakai.Update("DataFileIDStr_KY", DataFileIDStr)
			Else
				Call CloseDBPrefCustom()
				Call UnLockPrefCustomMDB()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveNendoKoshin = False
				Exit Function
			End If
			
			' KoshinFlag 0 is what makes CheckNendoKoshin return False afterwards; RecordUpdate
			' gets the current time.
			rcdTrnzakai.Update(tFld_KoshinFlag, 0)
			rcdTrnzakai.Update("RecordUpdate", Now)
			
			' InetCheckDate is set to Null only on a newly added row; existing rows keep their
			' value.
			If Newflag = True Then
				rcdTrnzakai.Update("InetCheckDate", System.DBNull.Value)
			End If
			

			rcdTrnzakai.Close()

			Call CloseDBPrefCustom()
			Call UnLockPrefCustomMDB()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			SaveNendoKoshin = True

		Catch excep As Exception
			' Fields already saved by earlier Update calls stay in the database when an exception
			' lands here, and the function returns False.
			Call CloseDBPrefCustom()

			Call UnLockPrefCustomMDB()

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			SaveNendoKoshin = False
		End Try

	End Function


	''' <summary>
	''' Returns the header text for a column code. Multi-line headers are joined with vbCrLf, so
	''' ColNo gives two one-character lines. First-kind and second-kind columns share the same
	''' texts, as codes 6 and 9 do. An unknown code returns "".
	''' </summary>
	Public Function GetKanriJukoMeiboColName(ByVal ColCode As Integer) As String
		
		Try


            Dim sColName As String
            sColName = ""

            Select Case ColCode
                Case KanriJukoMeiboColCode.ColPrint '印刷
                    sColName = "印" & vbCrLf & "刷"
                Case KanriJukoMeiboColCode.ColNo '通番
                    sColName = "通" & vbCrLf & "番"
                Case KanriJukoMeiboColCode.ColShinkiKeisai '新規掲載者
                    sColName = "新" & vbCrLf & "規" & vbCrLf & "掲" & vbCrLf & "載" & vbCrLf & "者"
                Case KanriJukoMeiboColCode.ColName '氏名
                    sColName = "氏名"
                Case KanriJukoMeiboColCode.ColBirthday '生年月日
                    sColName = "生年月日"
                Case KanriJukoMeiboColCode.ColAge '年齢
                    sColName = "審査基" & vbCrLf & "準日現" & vbCrLf & "在の満" & vbCrLf & "年齢"
                Case KanriJukoMeiboColCode.ColGyoshuCode0 '第１種業種コード
                    sColName = "業種" & vbCrLf & "コード"
                Case KanriJukoMeiboColCode.ColShikakuCode0 '第１種有資格区分コード
                    sColName = "有資格" & vbCrLf & "区分" & vbCrLf & "コード"
                Case KanriJukoMeiboColCode.ColKoshuJuko0 '第１種講習受講
                    sColName = "講習" & vbCrLf & "受講"
                Case KanriJukoMeiboColCode.ColGyoshuCode1 '第２種業種コード
                    sColName = "業種" & vbCrLf & "コード"
                Case KanriJukoMeiboColCode.ColShikakuCode1 '第２種有資格区分コード
                    sColName = "有資格" & vbCrLf & "区分" & vbCrLf & "コード"
                Case KanriJukoMeiboColCode.ColKoshuJuko1 '第２種講習受講
                    sColName = "講習" & vbCrLf & "受講"
                Case KanriJukoMeiboColCode.ColKanriShikakuNo '監理技術者資格者証交付番号
                    sColName = "監理技術者" & vbCrLf & "資格者証" & vbCrLf & "交付番号"
                Case KanriJukoMeiboColCode.ColKanriShikakuLimit '監理技術者資格者証有効期限
                    sColName = "監理技術者" & vbCrLf & "資格者証" & vbCrLf & "有効期限"
                Case KanriJukoMeiboColCode.ColShuryoDate '講習修了年月日
                    sColName = "講習修了" & vbCrLf & "年月日"
            End Select

			GetKanriJukoMeiboColName = sColName
			
		Catch excep As Exception
			GetKanriJukoMeiboColName = ""
			
		End Try
	End Function
	
	''' <summary>
	''' Returns the width for a column code from KanriJukoMeiboColWidth, for example 140 for ColName
	''' (3); an unknown code returns 0.
	''' </summary>
	Public Function GetKanriJukoMeiboColWidth(ByVal ColCode As Integer) As Integer
		
		Try


            Dim sColWidth As Integer
            sColWidth = 0

            Select Case ColCode
                Case KanriJukoMeiboColCode.ColPrint '印刷
                    sColWidth = KanriJukoMeiboColWidth.ColPrintWidth
                Case KanriJukoMeiboColCode.ColNo '通番
                    sColWidth = KanriJukoMeiboColWidth.ColNoWidth
                Case KanriJukoMeiboColCode.ColShinkiKeisai '新規掲載者
                    sColWidth = KanriJukoMeiboColWidth.ColShinkiKeisaiWidth
                Case KanriJukoMeiboColCode.ColName '氏名
                    sColWidth = KanriJukoMeiboColWidth.ColNameWidth
                Case KanriJukoMeiboColCode.ColBirthday '生年月日
                    sColWidth = KanriJukoMeiboColWidth.ColBirthdayWidth
                Case KanriJukoMeiboColCode.ColAge '年齢
                    sColWidth = KanriJukoMeiboColWidth.ColAgeWidth
                Case KanriJukoMeiboColCode.ColGyoshuCode0 '第１種業種コード
                    sColWidth = KanriJukoMeiboColWidth.ColGyoshuCode0Width
                Case KanriJukoMeiboColCode.ColShikakuCode0 '第１種有資格区分コード
                    sColWidth = KanriJukoMeiboColWidth.ColShikakuCode0Width
                Case KanriJukoMeiboColCode.ColKoshuJuko0 '第１種講習受講
                    sColWidth = KanriJukoMeiboColWidth.ColKoshuJuko0Width
                Case KanriJukoMeiboColCode.ColGyoshuCode1 '第２種業種コード
                    sColWidth = KanriJukoMeiboColWidth.ColGyoshuCode1Width
                Case KanriJukoMeiboColCode.ColShikakuCode1 '第２種有資格区分コード
                    sColWidth = KanriJukoMeiboColWidth.ColShikakuCode1Width
                Case KanriJukoMeiboColCode.ColKoshuJuko1 '第２種講習受講
                    sColWidth = KanriJukoMeiboColWidth.ColKoshuJuko1Width
                Case KanriJukoMeiboColCode.ColKanriShikakuNo '監理技術者資格者証交付番号
                    sColWidth = KanriJukoMeiboColWidth.ColKanriShikakuNoWidth
                Case KanriJukoMeiboColCode.ColKanriShikakuLimit '監理技術者資格証有効期限
                    sColWidth = KanriJukoMeiboColWidth.ColKanriShikakuLimitWidth
                Case KanriJukoMeiboColCode.ColShuryoDate '講習修了年月日
                    sColWidth = KanriJukoMeiboColWidth.ColShuryoDateWidth
            End Select

			GetKanriJukoMeiboColWidth = sColWidth
			
		Catch excep As Exception
			GetKanriJukoMeiboColWidth = 0
			
		End Try
	End Function

	'エラー対応
	'既にデータがあるか？
	Friend Function CheckDataExist(ByVal CustID As Long) As Boolean

		
		Dim rcdTrnzakai As ADODB.Recordset

        Dim LockID As Long

        Dim sqlstr As String
        Dim Ans As System.Windows.Forms.DialogResult

		' ExistFlg is the result. OpenFlg turns False when the open fails or UseID is neither 1
		' nor 2, and that skips the scan.
		Dim ExistFlg As Boolean
		Dim OpenFlg As Boolean

        Try
			' True once any SUB row has a non-empty text field, a code above 0, or a training value
			' of 1 or 2; the scan then stops and everything is released as usual.
			ExistFlg = False
			OpenFlg = True

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			gstrDataPath = DataFolderPath

			' Uses the same lock-and-retry sequence as CheckNendoKoshin; cancelling returns False.
			LockID = LockPrefCustomMDB
 

			If LockID <= 0 Then
				Do 
					Ans = System.Windows.Forms.MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
					If Ans <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
						'ロックエラー

						CheckDataExist = False
						Exit Function
					End If

					LockID = LockPrefCustomMDB
				Loop While LockID <= 0
			End If


			If ExistFlg = False Then


				' On an open failure only the lock is released, and the result stays False.
				If OpenDBPrefCustom() = False Then
					'データベースオープン失敗
					Call UnLockPrefCustomMDB()
					OpenFlg = False
				End If
				If OpenFlg Then
					rcdTrnzakai = New ADODB.Recordset

					Dim UseDataID As Double

					UseDataID = GetDataFileID()

					If UseID = 1 OrElse UseID = 2 Then
						'既存データ用
						sqlstr = "SELECT * FROM " & tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
						' Rows are read in vno order with a read-only lock, and the scan stops at
						' the first row that holds any entered value.
						rcdTrnzakai.Open(sqlstr, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly, -1)
					Else
						Call CloseDBPrefCustom()
						'エラー
						Call UnLockPrefCustomMDB()
						OpenFlg = False
					End If

					If OpenFlg Then
						If Not rcdTrnzakai.BOF And Not rcdTrnzakai.EOF Then
							rcdTrnzakai.MoveFirst()

							Do Until rcdTrnzakai.EOF
								' No, Name, Birthday, the certificate number, its limit and the
								' completion date count as entered when they are non-null and
								' their length is above 0.
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_No).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_No).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_Name).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_Name).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_Birthday).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_Birthday).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								' Age counts only when its value is numeric, so text such as "abc"
								' is ignored.
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_Age).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_Age).Value) Then
										If Len(rcdTrnzakai.Fields(tFld_Age).Value) > 0 Then
											ExistFlg = True
											Exit Do
										End If
									End If
								End If
								' Code columns count only when above 0, so 0 and "" are treated
								' as unset.
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_GyoshuCode0).Value) Then
									' CInt runs only after IsNumeric passes; a numeric value
									' beyond Integer range throws, and the Catch below then
									' returns False.
									If IsNumeric(rcdTrnzakai.Fields(tFld_GyoshuCode0).Value) AndAlso CInt(rcdTrnzakai.Fields(tFld_GyoshuCode0).Value) > 0 Then
										'エラー

										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_ShikakuCode0).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_ShikakuCode0).Value) AndAlso CInt(rcdTrnzakai.Fields(tFld_ShikakuCode0).Value) > 0 Then
										'エラー

										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_KoshuJuko0).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_KoshuJuko0).Value) Then
										' CInt rounds, so 2.4 becomes 2 and counts, while 3 or 0
										' is ignored.
										If CInt(rcdTrnzakai.Fields(tFld_KoshuJuko0).Value) > 0 AndAlso CInt(rcdTrnzakai.Fields(tFld_KoshuJuko0).Value) <= 2 Then
											'エラー

											ExistFlg = True
											Exit Do
										End If
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_GyoshuCode1).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_GyoshuCode1).Value) AndAlso CInt(rcdTrnzakai.Fields(tFld_GyoshuCode1).Value) > 0 Then
										'エラー

										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_ShikakuCode1).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_ShikakuCode1).Value) AndAlso CInt(rcdTrnzakai.Fields(tFld_ShikakuCode1).Value) > 0 Then
										'エラー

										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_KoshuJuko1).Value) Then
									If IsNumeric(rcdTrnzakai.Fields(tFld_KoshuJuko1).Value) Then
										If CInt(rcdTrnzakai.Fields(tFld_KoshuJuko1).Value) > 0 AndAlso CInt(rcdTrnzakai.Fields(tFld_KoshuJuko1).Value) <= 2 Then
											'エラー

											ExistFlg = True
											Exit Do
										End If
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_KanriShikakuNo).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_KanriShikakuNo).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_KanriShikakuLimit).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_KanriShikakuLimit).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								If Not IsDBNull(rcdTrnzakai.Fields(tFld_ShuryoDate).Value) Then
									If Len(rcdTrnzakai.Fields(tFld_ShuryoDate).Value) > 0 Then
										ExistFlg = True
										Exit Do
									End If
								End If
								' Reached only when no field of this row matched; on a match, Exit
								' Do leaves the loop, so the matching row is the last one read.
								rcdTrnzakai.MoveNext()
							Loop
						End If

						' Close order is recordset, connection, then lock.
						Call rcdTrnzakai.Close()
						Call CloseDBPrefCustom()
						Call UnLockPrefCustomMDB()

					End If

				End If
			End If
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			' False when nothing was found, the open failed or UseID was neither 1 nor 2. Those
			' failure paths already released the lock.
			CheckDataExist = ExistFlg

		Catch excep As Exception
			' Any exception returns False after the connection and the lock are released.
			Call CloseDBPrefCustom()
			Call UnLockPrefCustomMDB()

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			CheckDataExist = False
		End Try

    End Function


End Module
