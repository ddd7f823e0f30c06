' Writes the form's company, permit, date and ISO certification fields into one
' t99_KIKAIICHIRAN_MAIN row, tests whether any visible key field holds input, fills those fields
' from loaded basic records, and fills a combo box from a name table. Saving locks the database
' file, opens the connection, edits a recordset and then closes and unlocks again. UseID picks
' which pair of data-file ID columns is written, PrefCode picks the promise-date rule, and
' gKikaiIchiranISORec supplies the ISO values. LoadWsKihonData sets bEdit after filling the
' controls.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports ADODB
Partial Public Class frmKikaiIchiran
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns True only after the row is written and the recordset is closed. Cancelling the lock
	''' retry, failing to open, a UseID other than 1 or 2, or an exception each unlock the file and
	''' return False.
	''' </summary>
	Private Function SaveKikaiIchiranKihonISOData() As Boolean
		Dim rs As ADODB.Recordset
		Dim DataFileID As Double 'DBの会社情報のレコードID
		Dim lRet As Long

		Dim NewRFlag As Boolean
		Try
			Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			gstrDataPath = DataFolderPath

			' The lock must return a positive value before the database is opened. A zero or
			' negative value starts a retry prompt that loops until the lock succeeds or the user
			' cancels.
			lRet = LockPrefCustomMDB()
			If lRet <= 0 Then
				Dim dlgRst As System.Windows.Forms.DialogResult
				Do
					dlgRst = MessageBox.Show("会社情報のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
					If dlgRst <> System.Windows.Forms.DialogResult.OK Then
						'キャンセルボタンが押された時
						'データベースをアンロックする
						UnLockPrefCustomMDB()
						Cursor.Current = System.Windows.Forms.Cursors.Default
						SaveKikaiIchiranKihonISOData = False
						Exit Function
					End If
					lRet = LockPrefCustomMDB()
				Loop While lRet <= 0
			End If

			'DBを開く
			If OpenDBPrefCustom() = False Then
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveKikaiIchiranKihonISOData = False
				Exit Function
			End If

			rs = New ADODB.Recordset
			DataFileID = GetDataFileID()
			Dim strSQLStr As String
			' Only UseID 1 and 2 query the table, filtering by MakeWHERESection(DataFileIDStr) and
			' disabled = 0. Any other value leaves before anything is written.
			If UseID = 1 OrElse UseID = 2 Then
				strSQLStr = "SELECT * FROM t99_KIKAIICHIRAN_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
				rs.Open(strSQLStr, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveKikaiIchiranKihonISOData = False
				Exit Function
			End If

			'データがあるか？
			If rs.BOF = False And rs.EOF = False Then
				'yes
				NewRFlag = False
				' When a matching row exists, the first one is edited in place. NewRFlag records
				' whether a row was added, so InetCheckDate is cleared only on new rows.
				rs.MoveFirst()
			Else
				NewRFlag = True
				rs.AddNew()
			End If

			' Calling ADO's Update with a field and a value sets that field and saves the current
			' row, so each call below writes straight away.
			rs.Update("disabled", 0)
			rs.Update("CustomerID", CustID)
			' UseID 1 fills DataFileID and DataFileIDStr, while UseID 2 fills the _KY pair of
			' columns with the same values.
			If UseID = 1 Then
				rs.Update("DataFileID", DataFileID)
				rs.Update("DataFileIDStr", DataFileIDStr)
			ElseIf UseID = 2 Then
				rs.Update("DataFileID_KY", DataFileID)
				rs.Update("DataFileIDStr_KY", DataFileIDStr)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = System.Windows.Forms.Cursors.Default
				SaveKikaiIchiranKihonISOData = False
				Exit Function
			End If


			UpdateData(rs, tFld_CorpName0, txtCorpName.Text)
			UpdateData(rs, tFld_ApfName0, txtApfName.Text)
			UpdateData(rs, tFld_Post0, cboPost.Text)
			UpdateData(rs, tFld_Addr1, txtAddress.Text)

			' Trimmed date text is stored only when IsDate2 accepts it. Empty or unparsable text
			' writes DBNull, which clears any earlier value.
			If IsDate2(Trim(txtReviewDate.Text)) Then
				rs.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
			Else
				rs.Update(tFld_ReviewDate, DBNull.Value)
			End If

			' The classification is stored as a two-digit index. For example, SelectedIndex 3
			' becomes "03", and no selection (-1) formats as "-01".
			rs.Update(tFld_MinCode, String.Format("{0:00}", cboMinCode.SelectedIndex))

			' Checkbox states are stored as 1 or 0.
			If chkPmt0.Checked = True Then
				rs.Update(tFld_PmtCheck0, 1)
			Else
				rs.Update(tFld_PmtCheck0, 0)
			End If
			If chkPmt1.Checked = True Then
				rs.Update(tFld_PmtCheck1, 1)
			Else
				rs.Update(tFld_PmtCheck1, 0)
			End If
			UpdateData(rs, tFld_PmtYear, txtPmtYear.Text)
			UpdateData(rs, tFld_PmtNo, txtPmtNo.Text)

			'宮城以外は有効化日は入力
			Select Case PrefCode
				' For PrefCode 11, a checked chkPromise stores today's date, passed through
				' GetWareki and then CDate2, and txtPromiseDate is ignored. Every other PrefCode
				' parses txtPromiseDate like the other date fields.
				Case 11
					If chkPromise.Checked Then
						'有効化日は申請日と同じ
						rs.Update(tFld_PromiseDate, CDate2(Trim(GetWareki(Now))))
					Else
						rs.Update(tFld_PromiseDate, DBNull.Value)
					End If
				Case Else
					If IsDate2(Trim(txtPromiseDate.Text)) Then
						rs.Update(tFld_PromiseDate, CDate2(Trim(txtPromiseDate.Text)))
					Else
						rs.Update(tFld_PromiseDate, DBNull.Value)
					End If
			End Select

			If IsDate2(Trim(txtSubmitDate.Text)) Then
				rs.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))
			Else
				rs.Update(tFld_SubmitDate, DBNull.Value)
			End If

			'ISO関連
			UpdateData(rs, tFld_ISO9001_Ninsho, gKikaiIchiranISORec.sISO9001_Ninsho)
			UpdateData(rs, tFld_ISO9001_Office, gKikaiIchiranISORec.sISO9001_Office)
			UpdateData(rs, tFld_ISO9001_ConstOffice, gKikaiIchiranISORec.sISO9001_ConstOffice)
			UpdateData(rs, tFld_ISO9001_Gyoshu, gKikaiIchiranISORec.sISO9001_Gyoshu)
			' DateTime.MinValue in the ISO record means the date is unset, so it is written as
			' DBNull.
			If gKikaiIchiranISORec.dISO9001_ValidStart <> System.DateTime.MinValue Then
				rs.Update(tFld_ISO9001_ValidStart, gKikaiIchiranISORec.dISO9001_ValidStart)
			Else
				rs.Update(tFld_ISO9001_ValidStart, DBNull.Value)
			End If
			If gKikaiIchiranISORec.dISO9001_ValidEnd <> System.DateTime.MinValue Then
				rs.Update(tFld_ISO9001_ValidEnd, gKikaiIchiranISORec.dISO9001_ValidEnd)
			Else
				rs.Update(tFld_ISO9001_ValidEnd, DBNull.Value)
			End If

			UpdateData(rs, tFld_ISO14001_Ninsho, gKikaiIchiranISORec.sISO14001_Ninsho)
			UpdateData(rs, tFld_ISO14001_Office, gKikaiIchiranISORec.sISO14001_Office)
			UpdateData(rs, tFld_ISO14001_ConstOffice, gKikaiIchiranISORec.sISO14001_ConstOffice)
			UpdateData(rs, tFld_ISO14001_Gyoshu, gKikaiIchiranISORec.sISO14001_Gyoshu)
			If gKikaiIchiranISORec.dISO14001_ValidStart <> System.DateTime.MinValue Then
				rs.Update(tFld_ISO14001_ValidStart, gKikaiIchiranISORec.dISO14001_ValidStart)
			Else
				rs.Update(tFld_ISO14001_ValidStart, DBNull.Value)
			End If
			If gKikaiIchiranISORec.dISO14001_ValidEnd <> System.DateTime.MinValue Then
				rs.Update(tFld_ISO14001_ValidEnd, gKikaiIchiranISORec.dISO14001_ValidEnd)
			Else
				rs.Update(tFld_ISO14001_ValidEnd, DBNull.Value)
			End If


			' RecordUpdate is stamped with the current time on every successful pass.
			rs.Update("RecordUpdate", Now)

			If NewRFlag = True Then
				rs.Update("InetCheckDate", DBNull.Value)
			End If

			rs.Close()

			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
			SaveKikaiIchiranKihonISOData = True
		Catch ex As Exception
			' Fields that rs.Update already saved before the error are not rolled back here. The
			' connection and lock are released, and the exception is discarded.
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = System.Windows.Forms.Cursors.Default
			SaveKikaiIchiranKihonISOData = False
			Exit Function
		End Try
	End Function

	''' <summary>
	''' Returns True as soon as any visible field has text, the classification has a selection, or a
	''' permit box is checked. Hidden controls are skipped. When nothing qualifies, or an exception
	''' is swallowed, the result is False.
	''' </summary>
	Private Function CheckInputKihonData() As Boolean
		'重要な変更項目が空かどうかの判定
		'
		Try
			'企業名
			If txtCorpName.Visible = True Then
				If Len(txtCorpName.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If
			'担当者名
			If txtApfName.Visible = True Then
				If Len(txtApfName.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If
			'代表者の役職
			If cboPost.Visible = True Then
				If Len(cboPost.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			'分類
			If cboMinCode.Visible = True Then
				' Index 0 counts as input; only -1 (no selection) does not.
				If cboMinCode.SelectedIndex >= 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			'建設業許可
			If pnlPermit.Visible Then
				If chkPmt0.Checked Then
					CheckInputKihonData = True
					Exit Function
				End If
				If chkPmt1.Checked Then
					CheckInputKihonData = True
					Exit Function
				End If
				If Len(txtPmtYear.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			'許可区分、年、初回は年のみ
			If txtPmtNo.Visible = True Then
				If Len(txtPmtNo.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			'所在地
			If txtAddress.Visible = True Then
				If Len(txtAddress.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			'点数請求が必要な自治体の更新日
			'(静岡)
			If txtReviewDate.Visible = True Then
				If Len(txtReviewDate.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If
			'提出日
			If txtSubmitDate.Visible = True Then
				If Len(txtSubmitDate.Text) > 0 Then
					CheckInputKihonData = True
					Exit Function
				End If
			End If

			CheckInputKihonData = False
		Catch ex As Exception

		End Try
	End Function

	''' <summary>
	''' Copies values from KihonWisRec2004, Bun and KessanDate into visible controls only, so hidden
	''' controls keep their current values. bEdit becomes True only when no exception occurred; on
	''' an exception the message is shown instead.
	''' </summary>
	Private Sub LoadWsKihonData()
		'会社情報の基本データベースからデータをロードする
		Try
			'申請者
			If txtCorpName.Visible = True Then
				txtCorpName.Text = KihonWisRec2004.Kaisha(0)
			End If
			If txtApfName.Visible = True Then
				txtApfName.Text = KihonWisRec2004.Shin_name(0)
			End If
			'代表者の役職
			If cboPost.Visible = True Then
				cboPost.Text = KihonWisRec2004.Yaku(0)
			End If
			'分類区分　:建設業の場合は業者の分類、その他は独自番号
			If cboMinCode.Visible = True Then
                ' Ban(0) is used as the combo index only if it is numeric. An index outside the
                ' list throws, and the Catch below reports it.
                If IsNumeric(KihonWisRec2004.Ban(0)) Then
                    cboMinCode.SelectedIndex = KihonWisRec2004.Ban(0)
                End If
            End If
			'免許
			If pnlPermit.Visible = True Then
				If KihonWisRec2004.chk(0) = 1 Then
					chkPmt0.Checked = True
				Else
					chkPmt0.Checked = False
				End If
				If KihonWisRec2004.chk(1) = 1 Then
					chkPmt1.Checked = True
				Else
					chkPmt1.Checked = False
				End If
				txtPmtYear.Text = KihonWisRec2004.Ban(1) '2004型番号形式 xx a
			End If
			'許可区分、年、初回は年のみ
			If txtPmtNo.Visible = True Then
                txtPmtNo.Text = KihonWisRec2004.Gou
            End If

			If txtAddress.Visible = True Then
				' When PrefCustomFlags(0) is 1, Jusho(0) is left out and only Jusho(1) and
				' Jusho(2) are joined.
				If PrefCustomFlags(0) = 1 Then
					'市区町村
					txtAddress.Text = KihonWisRec2004.Jusho(1) + KihonWisRec2004.Jusho(2)
				Else
					'都道府県
					txtAddress.Text = KihonWisRec2004.Jusho(0) + KihonWisRec2004.Jusho(1) + KihonWisRec2004.Jusho(2)
				End If
			End If

			'点数請求が必要な自治体の更新日
			'(愛知）を優先とする。
			'愛知指定は有効年月日<-申請受付日の営業日の日付　を指しているとの事
			If txtReviewDate.Visible = True Then

				With Bun(0)
					' A date is built only when all three Hi values are numeric and greater than
					' zero. Gengo_Ks.Bunsi(2) is prefixed and the parts are joined with "/", so Hi
					' = 5, 4, 1 gives the prefix followed by "5/4/1".
					If IsNumeric(.Hi(0)) = True AndAlso .Hi(0) > 0 AndAlso IsNumeric(.Hi(1)) = True AndAlso .Hi(1) > 0 AndAlso IsNumeric(.Hi(2)) = True AndAlso .Hi(2) > 0 Then
						If IsDate2(Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2))) Then
							txtReviewDate.Text = ConvertToDateFromNum(Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2)), False, False, False)
						End If
					End If
				End With
				' The closing date KessanDate.DateTo(0) is a fallback used only while the box is
				' still empty. Text already in the box is never cleared, so it survives when
				' Bun(0) yields no valid date.
				If Len(txtReviewDate.Text) <= 0 Then
					'愛知以外ならば決算年月日を取得
					If IsDate2(KessanDate.DateTo(0)) Then
						txtReviewDate.Text = ConvertToDateFromNum(KessanDate.DateTo(0), False, False, False)
					End If
				End If
			End If

			If txtSubmitDate.Visible = True Then
				'自己申請書ライター基本情報の登録年月日
				If IsDate2(KihonWisRec2004.Hiduke(2)) Then
					txtSubmitDate.Text = ConvertToDateFromNum(KihonWisRec2004.Hiduke(2), False, False, False)
				End If
			End If
			bEdit = True
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
	End Sub

	Private Sub LoadShokumeiMasterData(ByRef cbo As ComboBox)
		'職名マスターのロード
		Try
			' Rebuilds the list from the first SyokuNameDataNum entries of SyokuNameMstRec and
			' skips empty strings. An exception is swallowed, leaving whatever was added so far.
			cbo.Items.Clear()
			Dim i As Integer
			For i = 0 To SyokuNameDataNum - 1
				If Len(SyokuNameMstRec(i)) > 0 Then
					cbo.Items.Add(SyokuNameMstRec(i))
				End If
			Next 
		Catch ex As Exception

		End Try
	End Sub

End Class
