' Saves the form's office records to the database. SaveData first stores the page being edited
' into memory, then writes the main-office data and the branch-office entries held in
' JuEigyoshoRec. Only when both writes succeed does it clear bEdit and call SaveRegFlag. The
' branch write keeps the database lock and one transaction open for its whole run. It reuses the
' rows already stored for the current data file in page and vno order, and adds new rows once
' those run out.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frmKakuninSofuH25
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' One office entry as edited on a page. A Date left at its default midnight value counts as
	''' empty and is saved as DBNull. The Sennin arrays are read at slots 0 to SenninPageNum - 1
	''' when saving.
	''' </summary>
	Private Structure EigyoshoDataRec
		Dim dSubmitDate As Date
		Dim sMinCode As String
		Dim iPmtCheck0 As Integer
		Dim iPmtCheck1 As Integer
		
		Dim sPmtYear As String
		Dim sPmtNo As String
		
		Dim sOfficeName As String
		Dim sOfficeAddress As String
		
		Dim sKeiShiyoName As String
		Dim dKeiShiyoBirthday As Date
		Dim sKeiShiyoJuminhyo As String
		Dim sKeiShiyoHoken As String
		Dim sKeiShiyoToki As String
		Dim sKeiShiyoKyoka As String
		Dim sKeiShiyoIninjo As String
		
		Dim sSenninName() As String
		Dim dSenninBirthday() As Date
		Dim sSenninJuminhyo() As String
		Dim sSenninHoken() As String
		Dim sSenninKeiken() As String
		
		Dim sHokenKanyu As String
		Dim sOfficeDocument As String
	End Structure
	
	''' <summary>
	''' Holds the entry list of one branch office. Entry k of office i is saved with page i + 1 and
	''' vno k + 1.
	''' </summary>
	Private Structure EigyoshoDataArry
		Dim EigyoshoData() As EigyoshoDataRec
	End Structure
	
	''' <summary>
	''' Returns False on a declined reconnect, an open failure, a UseID other than 1 or 2, or any
	''' exception. Every exit path resets the cursor and releases the lock.
	''' </summary>
	Private Function SaveJuEigyoshoData() As Boolean
		
		Dim i As Integer
		Dim k As Integer
		Dim p As Integer
		
		Dim j As Integer
		Dim n As Integer
		
		Dim lRet As Long
		Dim Result As System.Windows.Forms.DialogResult
		Dim Rec As ADODB.Recordset
		Dim strSQL As String
		Dim noUpdateStatus As Boolean
		Dim DataFileID As Double
		Dim bInTrans As Boolean
		Try
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
			gstrDataPath = DataFolderPath
			lRet = LockPrefCustomMDB()
			' Asks again after each failed lock attempt until the lock succeeds or the user
			' cancels.
			If lRet <= 0 Then
				Do 
					Result = MessageBox.Show("従たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Warning)
					If Result <> System.Windows.Forms.DialogResult.OK Then
						UnLockPrefCustomMDB()
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
						SaveJuEigyoshoData = False
						Exit Function
					Else
						lRet = LockPrefCustomMDB()
					End If
				Loop While lRet <= 0
			End If
			If OpenDBPrefCustom = False Then
				UnLockPrefCustomMDB()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveJuEigyoshoData = False
				Exit Function
			End If
			
			Rec = New ADODB.Recordset
			
			DataFileID = GetDataFileID
			' UseID 1 fills the DataFileID columns and UseID 2 fills the _KY columns. Any other
			' value fails before a transaction is started.
			If UseID = CShort(1) Or UseID = CShort(2) Then
				strSQL = "SELECT * FROM tKAN_KAKUNINSOFU_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY page, vno"
				' The transaction covers the disabling pass and the rewrite, so a failure part-way
				' leaves the stored rows as they were.
				CNPrefCustom.BeginTrans()
				bInTrans = True
				Rec.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
			Else
				Call CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveJuEigyoshoData = False
				Exit Function
			End If
			
			n = 0
			noUpdateStatus = False
			' First marks every existing row disabled and counts them in n. Rows that receive no
			' new entry stay disabled, so shrinking the list needs no deletes.
			If Rec.BOF = False And Rec.EOF = False Then
				Rec.MoveFirst()
				Do While Not Rec.EOF
					n = n + 1
					Rec.Update("disabled", 1)
					Rec.MoveNext()
				Loop 
				Rec.MoveFirst()
			End If
			If n = 0 Then
				noUpdateStatus = True
			End If
			If noUpdateStatus = True OrElse Rec.BOF = False And Rec.EOF = False Then
				If noUpdateStatus = False Then
					Rec.MoveFirst()
				End If
				
				j = 0
				For i = 0 To JuEigyoshoNum - 1
					For k = 0 To UBound(JuEigyoshoRec(i).EigyoshoData)
						' With no existing rows, each entry gets a new row.
						If noUpdateStatus = True Then
							Rec.AddNew()
						End If
						Rec.Update("disabled", 0)
						
						Rec.Update("CustomerID", CustID)
						If UseID = CShort(1) Then
							Rec.Update("DataFileID", DataFileID)
							Rec.Update("DataFileIDStr", DataFileIDStr)
						ElseIf UseID = CShort(2) Then 
							Rec.Update("DataFileID_KY", DataFileID)
							Rec.Update("DataFileIDStr_KY", DataFileIDStr)
						Else
							Call CloseDBPrefCustom()
							UnLockPrefCustomMDB()
							System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
							SaveJuEigyoshoData = False
							Exit Function
						End If
						Rec.Update("page", i + 1)
						Rec.Update("vno", k + 1)
						
						With JuEigyoshoRec(i).EigyoshoData(k)
							
							Call UpdateData(Rec, tFld_OfficeName, .sOfficeName)
							Call UpdateData(Rec, tFld_OfficeAddress, .sOfficeAddress)
							
							Call UpdateData(Rec, tFld_ShiyoninName, .sKeiShiyoName)
							' Sennin slots 0 to 2 are written here, and the loop below writes
							' names only from slot 3 on.
							Call UpdateData(Rec, tFld_SenninName(0), .sSenninName(0))
							Call UpdateData(Rec, tFld_SenninName(1), .sSenninName(1))
							Call UpdateData(Rec, tFld_SenninName(2), .sSenninName(2))
							
							
							Rec.Update("RecordUpdate", Now)
							If noUpdateStatus = True Then
								' Only new rows get a cleared InetCheckDate. Reused rows keep
								' their stored value.
								Rec.Update("InetCheckDate", System.DBNull.Value)
							End If
							' The submit date comes from the form's text box and is the same for
							' every row. A blank or invalid entry, or a date equal to the default
							' midnight value, is stored as DBNull.
							If IsDate2(Trim(txtSubmitDate.Text)) = True AndAlso CDate2(Trim(txtSubmitDate.Text)) <> #12:00:00 AM# Then
								Rec.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))
							Else
								Rec.Update(tFld_SubmitDate, System.DBNull.Value)
							End If
							Call UpdateData(Rec, tFld_MinCode, .sMinCode)
							Rec.Update(tFld_PmtCheck0, .iPmtCheck0)
							Rec.Update(tFld_PmtCheck1, .iPmtCheck1)
							
							Call UpdateData(Rec, tFld_PmtYear, .sPmtYear)
							Call UpdateData(Rec, tFld_PmtNo, .sPmtNo)
							
							If .dKeiShiyoBirthday <> #12:00:00 AM# Then
								Rec.Update(tFld_ShiyoninBirthday, .dKeiShiyoBirthday)
							Else
								Rec.Update(tFld_ShiyoninBirthday, System.DBNull.Value)
							End If
							
							Call UpdateData(Rec, tFld_ShiyoninJuminhyo, .sKeiShiyoJuminhyo)
							Call UpdateData(Rec, tFld_ShiyoninHoken, .sKeiShiyoHoken)
							Call UpdateData(Rec, tFld_ShiyoninIninjo, .sKeiShiyoIninjo)
							
							For p = 0 To SenninPageNum - 1
								If p > 2 Then
									Call UpdateData(Rec, tFld_SenninName(p), .sSenninName(p))
								End If
								If .dSenninBirthday(p) <> #12:00:00 AM# Then
									Rec.Update(tFld_SenninBirthday(p), .dSenninBirthday(p))
								Else
									Rec.Update(tFld_SenninBirthday(p), System.DBNull.Value)
								End If
								
								Call UpdateData(Rec, tFld_SenninJuminhyo(p), .sSenninJuminhyo(p))
								Call UpdateData(Rec, tFld_SenninHoken(p), .sSenninHoken(p))
								Call UpdateData(Rec, tFld_SenninKeiken(p), .sSenninKeiken(p))
								
							Next 
							
							Call UpdateData(Rec, tFld_HokenKanyu, .sHokenKanyu)
							
							Call UpdateData(Rec, tFld_OfficeDocument, .sOfficeDocument)
							
						End With 
						
						Rec.MoveNext()
						' Worked example with n = 2 and three entries. j = 0 and j = 1 reuse the
						' two stored rows. At j = 1, j equals n - 1, so the flag switches on and
						' the third entry is added with AddNew.
						If j = n - 1 Then noUpdateStatus = True
						j = j + 1
					Next 
				Next 
			End If
			
			Rec.Close()
			CNPrefCustom.CommitTrans()
			bInTrans = False
			Call CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			
			SaveJuEigyoshoData = True
			
		Catch e As Exception
			' The rollback runs only if BeginTrans was reached. Any error from the rollback itself
			' is ignored so that closing and unlocking still happen.
			If bInTrans Then
				Try
					CNPrefCustom.RollbackTrans()
				Catch
				End Try
			End If
			Call CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			SaveJuEigyoshoData = False
			Exit Function
		End Try
	End Function
	
	Private Function SaveData() As Boolean
		Dim bResult As Boolean
		bResult = True
		
		If rdoEditShuEigyosho.Checked = True Then
			' If storing the current page fails, the method returns at once without attempting any
			' database write.
			If SaveEditingShuEigyoshoData(CurrentPage - 1) = False Then Return False
		Else
			If lstJuEigyosho.SelectedIndex >= 0 Then
				If SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, CurrentPage - 1) = False Then Return False
			End If
		End If
		
		If SaveShuEigyoshoData() = False Then
			Call MessageBox.Show("主たる営業所のデータを保存できませんでした。　", "データ保存", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
			bResult = False
		End If
		
		' The branch save runs even when the main-office save failed, and each failure shows its
		' own warning.
		If SaveJuEigyoshoData() = False Then
			Call MessageBox.Show("従たる営業所のデータを保存できませんでした。　", "データ保存", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
			bResult = False
		End If
		
		' The edit flag is cleared only when both saves succeed, so a partial failure leaves the
		' form marked as edited.
		If bResult = True Then
			bEdit = False
			Call SaveRegFlag()
		End If
		
		SaveData = bResult
		
	End Function
End Class
