''' <summary>
''' Edits, saves and prints a single cover-sheet record for the CustID passed in through SetCustID:
''' one multiline item text plus five rows of date, progress and person-in-charge text. Load tidies
''' the table with ConvertErrorDate, reads the record into the text boxes with bLoad raised, then
''' builds the txtShori navigation array. TextChanged raises bEdit, and the close, print and preview
''' handlers check it, offering a save through SaveData, which clears it only on success. Every
''' database read or write follows the same order: lock the MDB (retrying on the user's request),
''' open the connection, query by DataFileIDStr, then close and unlock on every exit path.
''' </summary>
Public Class frmKyokaHyoshiHyogo

#Region " 入力値定数 "

	'------------------------------------------------------------------------
	'	Ｔ２８建設業許可申請書（表紙）
	'------------------------------------------------------------------------
	Private Const tblName_KYOKA_SHINSEI_HYOSHI As String = "t28_KYOKA_SHINSEI_HYOSHI"

	''' <summary>
	''' The item text is kept across these four columns in pieces of up to 250 characters each. Save
	''' splits it in order and load joins the four back together.
	''' </summary>
	Private Const tFld_ShoriJiko0 As String = "ShoriJiko0"
	Private Const tFld_ShoriJiko1 As String = "ShoriJiko1"
	Private Const tFld_ShoriJiko2 As String = "ShoriJiko2"
	Private Const tFld_ShoriJiko3 As String = "ShoriJiko3"

	''' <summary>
	''' Five rows, indexed 0 to 4, each with a date, a progress text and a person-in-charge column,
	''' matching the txtShoriDateN, txtShoriKeikaN and txtTantoshaN boxes of the same index.
	''' </summary>
	Private Const tFld_ShoriDate0 As String = "ShoriDate0"
	Private Const tFld_ShoriKeika0 As String = "ShoriKeika0"
	Private Const tFld_Tantosha0 As String = "Tantosha0"
	Private Const tFld_ShoriDate1 As String = "ShoriDate1"
	Private Const tFld_ShoriKeika1 As String = "ShoriKeika1"
	Private Const tFld_Tantosha1 As String = "Tantosha1"
	Private Const tFld_ShoriDate2 As String = "ShoriDate2"
	Private Const tFld_ShoriKeika2 As String = "ShoriKeika2"
	Private Const tFld_Tantosha2 As String = "Tantosha2"
	Private Const tFld_ShoriDate3 As String = "ShoriDate3"
	Private Const tFld_ShoriKeika3 As String = "ShoriKeika3"
	Private Const tFld_Tantosha3 As String = "Tantosha3"
	Private Const tFld_ShoriDate4 As String = "ShoriDate4"
	Private Const tFld_ShoriKeika4 As String = "ShoriKeika4"
	Private Const tFld_Tantosha4 As String = "Tantosha4"

#End Region	'	入力値定数

	''' <summary>
	''' Must be set through SetCustID before the form loads, because Load passes it to
	''' ConvertErrorDate. It is also written to CustomerID on save and handed to PrintCustID for
	''' printing.
	''' </summary>
	Private CustID As Long						'	営業所ＩＤ

	''' <summary>
	''' Stays True while Load fills the boxes, so TextChanged does not mark the form as edited and
	''' Resize does not reposition the sheet.
	''' </summary>
	Private bLoad As Boolean					'	ロード中フラグ
	''' <summary>
	''' Raised by any TextChanged after loading and cleared only by a successful SaveData. It drives
	''' the save prompts on close, print and preview.
	''' </summary>
	Private bEdit As Boolean					'	編集フラグ（True: 編集中 False: 未編集）
	''' <summary>
	''' Holds the caption from before the file info is appended in Load. InitPnlSheet shows it in
	''' lblTitle, so it must be captured before InitPnlSheet runs.
	''' </summary>
	Private sDlgTitle As String					'	フォームのタイトル文字列
	''' <summary>
	''' Captured when a date box gets focus, and put back on Leave if the converted text comes out
	''' empty.
	''' </summary>
	Private sOldDate As String					'	日付入力される前の文字列

	''' <summary>
	''' Index 0 is unused. Indices 1 to 5 hold the date boxes, 6 to 10 the progress boxes and 11 to
	''' 15 the person boxes, and each box's Tag holds its own index. Up and Down use this order, so
	''' moving down goes through the whole date column before the progress column.
	''' </summary>
	Private txtShori(15) As TextBox


	''' <summary>
	''' Write-only, and the only way to give the form its CustID.
	''' </summary>
	Public WriteOnly Property SetCustID() As Long
		Set(ByVal Value As Long)
			CustID = Value
		End Set
	End Property


	Private Sub frmKyokaHyoshiHyogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			bLoad = True
			bEdit = False

			Dim RectWork As System.Drawing.Rectangle
			RectWork = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea

			' Shrinks the form to fit the primary screen's working area, leaving its position
			' unchanged.
			If Me.Width > RectWork.Width Then Me.Width = RectWork.Width
			If Me.Height > RectWork.Height Then Me.Height = RectWork.Height

			sDlgTitle = Me.Text
			Me.Text = Me.Text & GetFileInfoString()

			Call InitMnu()
			Call InitTlb()
			Call InitPnlSheet()

			' Runs ConvertErrorDate over this table for the current CustID before reading, so the
			' load sees whatever it changes.
			Using ConvDate As New ConvertErrorDate
				With ConvDate
					.CustID = CustID
					.ConvertDate(tblName_KYOKA_SHINSEI_HYOSHI)
				End With
			End Using


			' A failed load only shows a message. The form stays open with empty boxes, and a
			' later save can still write a record.
			If Not LoadKyokaShinseiHyoshiData() Then
				MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If

			' The array is filled after loading, so the Tag values and arrow-key navigation exist
			' only once Load has reached this point.
			txtShori(1) = txtShoriDate0
			txtShori(2) = txtShoriDate1
			txtShori(3) = txtShoriDate2
			txtShori(4) = txtShoriDate3
			txtShori(5) = txtShoriDate4
			txtShori(6) = txtShoriKeika0
			txtShori(7) = txtShoriKeika1
			txtShori(8) = txtShoriKeika2
			txtShori(9) = txtShoriKeika3
			txtShori(10) = txtShoriKeika4
			txtShori(11) = txtTantosha0
			txtShori(12) = txtTantosha1
			txtShori(13) = txtTantosha2
			txtShori(14) = txtTantosha3
			txtShori(15) = txtTantosha4

			Dim i As Integer
			For i = 1 To 15
				txtShori(i).Tag = i
			Next i

			txtShoriJiko.Select()
			' Cleared only at the end, so text set during LoadKyokaShinseiHyoshiData leaves bEdit
			' False.
			bLoad = False

		Catch ex As Exception
			bLoad = False
			MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Closing here reaches FormClosing with bEdit still False, so no save prompt appears.
			Me.Close()
		End Try

	End Sub

	Private Sub frmKyokaHyoshiHyogo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		If bEdit Then
			' Yes saves and then closes, No discards, and Cancel keeps the form open. If the
			' save fails, the form stays open.
			Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
				Case DialogResult.Yes
					If Not SaveData() Then e.Cancel = True
				Case DialogResult.Cancel
					e.Cancel = True
				Case Else
			End Select
		End If
	End Sub

	Private Sub frmKyokaHyoshiHyogo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		Try
			' Skipped while minimized, where the panel sizes are not usable, and during Load,
			' where InitPnlSheet does the first layout.
			If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub

			'	一旦、スクロールを無効
			pnlBase.AutoScroll = False

			With pnlSheet
				' Centers the sheet on each axis when there is at least 20 pixels of margin on
				' each side, otherwise pins it at 20. For example, pnlBase width 1000 with sheet
				' width 800 gives Left 100, while base width 820 gives Left 20.
				If pnlBase.Width > .Width + 40 Then
					.Left = (pnlBase.Width - .Width) \ 2
				Else
					.Left = 20
				End If

				If pnlBase.Height > .Height + 40 Then
					.Top = (pnlBase.Height - .Height) \ 2
				Else
					.Top = 20
				End If

				' When only one axis is pinned at 20, the centered axis is moved 8 pixels toward
				' the origin. When both are pinned, both become 10. Only the shadow's position
				' follows here, because its size is set once in InitPnlSheet.
				If .Left > 20 And .Top = 20 Then .Left = .Left - 8
				If .Left = 20 And .Top > 20 Then .Top = .Top - 8
				If .Left = 20 And .Top = 20 Then
					.Left = 10
					.Top = 10
				End If

				pnlShadow.Left = .Left + 10
				pnlShadow.Top = .Top + 10
			End With

			'	スクロール再設定
			pnlBase.AutoScroll = True

		Catch ex As Exception
		End Try
	End Sub

	Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		txtShoriJiko.Enter, _
		txtShoriDate0.Enter, txtShoriKeika0.Enter, txtTantosha0.Enter, _
		txtShoriDate1.Enter, txtShoriKeika1.Enter, txtTantosha1.Enter, _
		txtShoriDate2.Enter, txtShoriKeika2.Enter, txtTantosha2.Enter, _
		txtShoriDate3.Enter, txtShoriKeika3.Enter, txtTantosha3.Enter, _
		txtShoriDate4.Enter, txtShoriKeika4.Enter, txtTantosha4.Enter
		Try
			Dim txt As TextBox = sender
			With txt
				Select Case .Name
					' Date boxes switch the IME off and remember their text for the Leave handler.
					' The other boxes switch to Hiragana input.
					Case txtShoriDate0.Name, txtShoriDate1.Name, txtShoriDate2.Name, txtShoriDate3.Name, txtShoriDate4.Name
						.ImeMode = ImeMode.Off
						sOldDate = .Text
					Case Else
						.ImeMode = ImeMode.Hiragana
				End Select
				.SelectAll()
			End With

		Catch ex As Exception
		End Try
	End Sub

	Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		txtShoriDate0.Leave, _
		txtShoriDate1.Leave, _
		txtShoriDate2.Leave, _
		txtShoriDate3.Leave, _
		txtShoriDate4.Leave
		Try
			Dim txt As TextBox = sender
			With txt
				' An empty date box is left as it is, so clearing a date is allowed and saves as
				' null.
				If Len(.Text) <= 0 Then Exit Sub

				Select Case .Name
					Case txtShoriDate0.Name, txtShoriDate1.Name, txtShoriDate2.Name, txtShoriDate3.Name, txtShoriDate4.Name
						.Text = ChangeJpDateShort(.Text)
				End Select

				' If ChangeJpDateShort returns nothing for the typed text, the value from before
				' editing comes back, so unconvertible input is discarded rather than kept.
				If Len(.Text) <= 0 Then .Text = sOldDate
			End With
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Name of the box clicked last. Starts out as txtShoriJiko, which gets focus in Load.
	''' </summary>
	Private sOldName As String
	Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		txtShoriJiko.Click, _
		txtShoriDate0.Click, txtShoriKeika0.Click, txtTantosha0.Click, _
		txtShoriDate1.Click, txtShoriKeika1.Click, txtTantosha1.Click, _
		txtShoriDate2.Click, txtShoriKeika2.Click, txtTantosha2.Click, _
		txtShoriDate3.Click, txtShoriKeika3.Click, txtTantosha3.Click, _
		txtShoriDate4.Click, txtShoriKeika4.Click, txtTantosha4.Click
		Try
			Dim txt As TextBox = sender
			With txt
				If Len(sOldName) <= 0 Then sOldName = txtShoriJiko.Name
				' Selects all only on the first click in a different box. A second click in the
				' same box places the caret normally.
				If .Name <> sOldName Then
					sOldName = .Name
					.SelectAll()
				End If
			End With

		Catch ex As Exception
		End Try
	End Sub

	Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		txtShoriDate0.DoubleClick, _
		txtShoriDate1.DoubleClick, _
		txtShoriDate2.DoubleClick, _
		txtShoriDate3.DoubleClick, _
		txtShoriDate4.DoubleClick
		Try
			Dim txt As TextBox = sender
			With txt
				' Replaces the text with what SelectDate returns for the current text, then passes
				' it through ChangeJpDateShort as on Leave.
				.Text = SelectDate(.Text, 0, 0, 0, False)
				Select Case .Name
					Case txtShoriDate0.Name, txtShoriDate1.Name, txtShoriDate2.Name, txtShoriDate3.Name, txtShoriDate4.Name
						.Text = ChangeJpDateShort(.Text)
				End Select
			End With

		Catch ex As Exception
		End Try
	End Sub

	Private Sub textBox_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles _
		txtShoriDate0.PreviewKeyDown, txtShoriKeika0.PreviewKeyDown, txtTantosha0.PreviewKeyDown, _
		txtShoriDate1.PreviewKeyDown, txtShoriKeika1.PreviewKeyDown, txtTantosha1.PreviewKeyDown, _
		txtShoriDate2.PreviewKeyDown, txtShoriKeika2.PreviewKeyDown, txtTantosha2.PreviewKeyDown, _
		txtShoriDate3.PreviewKeyDown, txtShoriKeika3.PreviewKeyDown, txtTantosha3.PreviewKeyDown, _
		txtShoriDate4.PreviewKeyDown, txtShoriKeika4.PreviewKeyDown, txtTantosha4.PreviewKeyDown
		Try

			Dim txt As TextBox = sender
			With txt
				' Right at the end of the text moves forward like Tab, and Left at the start moves
				' back like Shift+Tab. Setting IsInputKey lets the key arrive at this box first.
				If e.KeyCode = Keys.Right AndAlso .SelectionStart = .Text.Length AndAlso .SelectionLength = 0 Then
					e.IsInputKey = True
					SendKeys.Send("{Tab}")
				ElseIf e.KeyCode = Keys.Left AndAlso .SelectionStart = 0 AndAlso .SelectionLength = 0 Then
					e.IsInputKey = True
					SendKeys.Send("+{Tab}")
				ElseIf e.KeyCode = Keys.Up Then
					e.IsInputKey = True
					Dim intTag As Integer = GetTxtTag(sender)
					If intTag >= 2 And intTag <= 15 Then
						txtShori(intTag - 1).Select()
					ElseIf intTag = 1 Then
						txtShori(15).Select()
					End If

				ElseIf e.KeyCode = Keys.Down Then
					e.IsInputKey = True
					Dim intTag As Integer = GetTxtTag(sender)
					If intTag >= 1 And intTag <= 14 Then
						txtShori(intTag + 1).Select()
					ElseIf intTag = 15 Then
						txtShori(1).Select()
					End If
				End If
			End With

		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Returns the box's Tag as an Integer, or 0 if the conversion fails. Zero matches no branch in
	''' the navigation, so nothing moves.
	''' </summary>
	Private Function GetTxtTag(ByVal sender As Object) As Integer
		Try
			Dim txt As TextBox = sender
			Return txt.Tag

		Catch ex As Exception
			Return 0
		End Try
	End Function


	Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
		txtShoriDate0.KeyDown, txtShoriKeika0.KeyDown, txtTantosha0.KeyDown, _
		txtShoriDate1.KeyDown, txtShoriKeika1.KeyDown, txtTantosha1.KeyDown, _
		txtShoriDate2.KeyDown, txtShoriKeika2.KeyDown, txtTantosha2.KeyDown, _
		txtShoriDate3.KeyDown, txtShoriKeika3.KeyDown, txtTantosha3.KeyDown, _
		txtShoriDate4.KeyDown, txtShoriKeika4.KeyDown, txtTantosha4.KeyDown
		Call EnterKeyDown(e)
	End Sub

	Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtShoriDate0.KeyPress, txtShoriKeika0.KeyPress, txtTantosha0.KeyPress, _
			txtShoriDate1.KeyPress, txtShoriKeika1.KeyPress, txtTantosha1.KeyPress, _
			txtShoriDate2.KeyPress, txtShoriKeika2.KeyPress, txtTantosha2.KeyPress, _
			txtShoriDate3.KeyPress, txtShoriKeika3.KeyPress, txtTantosha3.KeyPress, _
			txtShoriDate4.KeyPress, txtShoriKeika4.KeyPress, txtTantosha4.KeyPress
		' Marks Enter and Escape characters as handled so the text box does not process them.
		If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
			e.Handled = True
		End If
	End Sub

	Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		txtShoriJiko.TextChanged, _
		txtShoriDate0.TextChanged, txtShoriKeika0.TextChanged, txtTantosha0.TextChanged, _
		txtShoriDate1.TextChanged, txtShoriKeika1.TextChanged, txtTantosha1.TextChanged, _
		txtShoriDate2.TextChanged, txtShoriKeika2.TextChanged, txtTantosha2.TextChanged, _
		txtShoriDate3.TextChanged, txtShoriKeika3.TextChanged, txtTantosha3.TextChanged, _
		txtShoriDate4.TextChanged, txtShoriKeika4.TextChanged, txtTantosha4.TextChanged

		' Any text change after loading marks the data as edited, including changes from the date
		' conversion on Leave and DoubleClick.
		If Not bLoad Then
			bEdit = True
		End If
	End Sub


	Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
			Handles mnuFileExit.Click, tlbBtnExit.Click
		Me.Close()
	End Sub

	Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
			Handles mnuFileSave.Click, tlbBtnSave.Click
		Call SaveData()
	End Sub

	Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
			Handles mnuFilePrint.Click, tlbBtnPrint.Click
		' Yes saves first, No prints without saving, and Cancel or a failed save stops the print.
		' Preview below follows the same pattern and differs only in PrintPreview's first
		' argument.
		If bEdit Then
			Select Case MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
				Case DialogResult.Yes
					If Not SaveData() Then Exit Sub
				Case DialogResult.Cancel
					Exit Sub
			End Select
		End If
		' 共通帳票印刷 mdlPrintPreview
		PrintRootForm = Me
		PrintCustID = CustID
		PrintPreview(True, "*建設業許可申請書　表紙*", "*建設業許可申請書 表紙*", False)
	End Sub

	Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
			Handles mnuFilePreview.Click, tlbBtnPreview.Click
		If bEdit Then
			Select Case MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
				Case DialogResult.Yes
					If Not SaveData() Then Exit Sub
				Case DialogResult.Cancel
					Exit Sub
			End Select
		End If
		' 共通帳票印刷 mdlPrintPreview
		PrintRootForm = Me
		PrintCustID = CustID
		PrintPreview(False, "*建設業許可申請書　表紙*", "*建設業許可申請書 表紙*", False)
	End Sub


	Private Sub InitMnu()
		Try
			' Images are looked up by key in the shared image list. Any failure is swallowed and
			' leaves the menu items without images.
			With frmIcon.imglstMain256
				mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
				mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
				mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
				mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
			End With
		Catch ex As Exception
		End Try
	End Sub

	Private Sub InitTlb()
		Try
			With frmIcon.imglstMain256
				' Same image keys as the menu, so each toolbar button matches its menu item.
				tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
				tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
				tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
				tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
			End With
		Catch ex As Exception
		End Try
	End Sub

	Private Sub InitPnlSheet()
		Dim YPos As Integer

		pnlBase.Dock = DockStyle.Fill

		'	pnlSheet 高さ
		pnlSheet.Height = pnlBase.Height - 40

		' Example: base height 450 gives a starting sheet height of 410 and YPos 154, which rounds
		' down to 54 + 16 × 6 = 150, so the sheet becomes 406 tall. A base of 600 gives 304, which
		' is clamped to 230.
		YPos = pnlSheet.Height - 98
		YPos = YPos - 158
		If YPos < 54 Then
			YPos = 54
		ElseIf YPos > 230 Then
			YPos = 230
		Else
			YPos = 54 + (16 * ((YPos - 54) \ 16))
		End If

		pnlSheet.Height = 98 + YPos + 158
		txtShoriJiko.Height = YPos

		' The progress panel starts one pixel above the text box's bottom edge, so the two overlap
		' by one pixel whatever height was chosen.
		pnlShoriKeika.Top = txtShoriJiko.Bottom - 1

		'	一旦、スクロールを無効
		pnlBase.AutoScroll = False

		With pnlSheet
			If pnlBase.Width > .Width + 40 Then
				.Left = (pnlBase.Width - .Width) \ 2
			Else
				.Left = 20
			End If

			If pnlBase.Height > .Height + 40 Then
				.Top = (pnlBase.Height - .Height) \ 2
			Else
				.Top = 20
			End If

			If .Left > 20 And .Top = 20 Then .Left = .Left - 8
			If .Left = 20 And .Top > 20 Then .Top = .Top - 8
			If .Left = 20 And .Top = 20 Then
				.Left = 10
				.Top = 10
			End If

			' The shadow takes the sheet's final size here and sits 10 pixels down and right of
			' it. Resize afterwards only moves it.
			pnlShadow.Size = .Size
			pnlShadow.Left = .Left + 10
			pnlShadow.Top = .Top + 10
		End With

		With lblTitle
			.Text = sDlgTitle
			' Centers the title within the sheet, or places it at 20 if it is wider than the
			' sheet. Its backing panel sits 5 pixels down and right of it.
			If pnlSheet.Width > .Width Then
				.Left = (pnlSheet.Width - .Width) \ 2
			Else
				.Left = 20
			End If
			.Top = 25

			pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
		End With

		'	スクロール再設定
		pnlBase.AutoScroll = True
	End Sub

#Region " データベース関係 "

	Private Function LoadKyokaShinseiHyoshiData() As Boolean
		Try

			Cursor.Current = Cursors.WaitCursor

			'	マップドライブされている共有フォルダのパスを取得
			gstrDataPath = DataFolderPath

			Dim LockMDB As Long
			' A result of zero or less means the lock failed. OK retries, and anything else
			' unlocks and returns False without opening the database.
			LockMDB = LockPrefCustomMDB()
			If LockMDB <= 0 Then
				Do
					Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
						Case DialogResult.OK
						Case Else
							UnLockPrefCustomMDB()
							Cursor.Current = Cursors.Default
							Return False
					End Select
					LockMDB = LockPrefCustomMDB()
				Loop While LockMDB <= 0
			End If

			If Not OpenDBPrefCustom() Then
				UnLockPrefCustomMDB()
				Cursor.Current = Cursors.Default
				Return False
			End If

			Dim rsTbl As New ADODB.Recordset
			Dim strSQL As String
			Dim DataFileID As Double
			Dim Val As String

			DataFileID = GetDataFileID()

			' Only UseID values 1 and 2 are handled. Any other value closes, unlocks and reports
			' failure.
			If UseID = 1 OrElse UseID = 2 Then
				' Reads the record matching MakeWHERESection(DataFileIDStr) that is not disabled,
				' read-only. Only the first matching row is used.
				strSQL = "SELECT * FROM " & tblName_KYOKA_SHINSEI_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
				rsTbl.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = Cursors.Default
				Return False
			End If

			' With no matching row the boxes stay empty and the load still reports success, so the
			' first save inserts the record.
			If Not rsTbl.BOF And Not rsTbl.EOF Then
				rsTbl.MoveFirst()

				' Joins the four stored pieces back into the single item text.
				Val = LoadData(rsTbl, tFld_ShoriJiko0)
				Val = Val & LoadData(rsTbl, tFld_ShoriJiko1)
				Val = Val & LoadData(rsTbl, tFld_ShoriJiko2)
				Val = Val & LoadData(rsTbl, tFld_ShoriJiko3)
				txtShoriJiko.Text = Val

				' Null dates are skipped, leaving the box empty. Stored values go through
				' ConvertToDateFromNumShort for display.
				If Not IsDBNull(rsTbl.Fields(tFld_ShoriDate0).Value) Then
					txtShoriDate0.Text = ConvertToDateFromNumShort(rsTbl.Fields(tFld_ShoriDate0).Value)
				End If
				txtShoriKeika0.Text = LoadData(rsTbl, tFld_ShoriKeika0)
				txtTantosha0.Text = LoadData(rsTbl, tFld_Tantosha0)

				If Not IsDBNull(rsTbl.Fields(tFld_ShoriDate1).Value) Then
					txtShoriDate1.Text = ConvertToDateFromNumShort(rsTbl.Fields(tFld_ShoriDate1).Value)
				End If
				txtShoriKeika1.Text = LoadData(rsTbl, tFld_ShoriKeika1)
				txtTantosha1.Text = LoadData(rsTbl, tFld_Tantosha1)

				If Not IsDBNull(rsTbl.Fields(tFld_ShoriDate2).Value) Then
					txtShoriDate2.Text = ConvertToDateFromNumShort(rsTbl.Fields(tFld_ShoriDate2).Value)
				End If
				txtShoriKeika2.Text = LoadData(rsTbl, tFld_ShoriKeika2)
				txtTantosha2.Text = LoadData(rsTbl, tFld_Tantosha2)

				If Not IsDBNull(rsTbl.Fields(tFld_ShoriDate3).Value) Then
					txtShoriDate3.Text = ConvertToDateFromNumShort(rsTbl.Fields(tFld_ShoriDate3).Value)
				End If
				txtShoriKeika3.Text = LoadData(rsTbl, tFld_ShoriKeika3)
				txtTantosha3.Text = LoadData(rsTbl, tFld_Tantosha3)

				If Not IsDBNull(rsTbl.Fields(tFld_ShoriDate4).Value) Then
					txtShoriDate4.Text = ConvertToDateFromNumShort(rsTbl.Fields(tFld_ShoriDate4).Value)
				End If
				txtShoriKeika4.Text = LoadData(rsTbl, tFld_ShoriKeika4)
				txtTantosha4.Text = LoadData(rsTbl, tFld_Tantosha4)
			End If
			rsTbl.Close()

			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = Cursors.Default

			Return True

		Catch ex As Exception
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = Cursors.Default
			Return False
		End Try
	End Function

	Private Function SaveKyokaShinseiHyoshiData() As Boolean
		Try
			Cursor.Current = Cursors.WaitCursor

			'	マップドライブされている共有フォルダのパスを取得
			gstrDataPath = DataFolderPath

			Dim LockMDB As Long
			Dim IsInitData As Boolean

			LockMDB = LockPrefCustomMDB()
			If LockMDB <= 0 Then
				Do
					Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
						Case DialogResult.OK
						Case Else
							UnLockPrefCustomMDB()
							Cursor.Current = Cursors.Default
							Return False
					End Select
					LockMDB = LockPrefCustomMDB()
				Loop While LockMDB <= 0
			End If

			If Not OpenDBPrefCustom() Then
				UnLockPrefCustomMDB()
				Cursor.Current = Cursors.Default
				Return False
			End If

			Dim rsTbl As New ADODB.Recordset
			Dim strSQL As String
			Dim DataFileID As Double
			Dim SetVal As String

			DataFileID = GetDataFileID()

			If UseID = 1 OrElse UseID = 2 Then
				strSQL = "SELECT * FROM " & tblName_KYOKA_SHINSEI_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
				' Same query as the load, but opened with optimistic locking so the row can be
				' written.
				rsTbl.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = Cursors.Default
				Return False
			End If

			' With no existing row a new one is added, and IsInitData records that for the
			' InetCheckDate step at the end.
			If Not rsTbl.BOF And Not rsTbl.EOF Then
				IsInitData = False
				rsTbl.MoveFirst()

			Else
				IsInitData = True
				rsTbl.AddNew()
			End If

			rsTbl.Update("disabled", 0)
			rsTbl.Update("CustomerID", CustID)
			' UseID 1 stores the file ID in DataFileID and DataFileIDStr, while UseID 2 uses the
			' _KY columns.
			If UseID = 1 Then
				rsTbl.Update("DataFileID", DataFileID)
				rsTbl.Update("DataFileIDStr", DataFileIDStr)
			ElseIf UseID = 2 Then
				rsTbl.Update("DataFileID_KY", DataFileID)
				rsTbl.Update("DataFileIDStr_KY", DataFileIDStr)
			Else
				CloseDBPrefCustom()
				UnLockPrefCustomMDB()
				Cursor.Current = Cursors.Default
				Return False
			End If

			SetVal = txtShoriJiko.Text
			' Line breaks become a single LF before the length checks, so each break counts as one
			' character toward the 1000 limit.
			If SetVal.IndexOf(vbCrLf) >= 0 Then
				SetVal = Replace(SetVal, vbCrLf, vbLf)
			End If
			' Fills the pieces in order and clears the unused ones. For example, 600 characters go
			' to columns 0 to 2 as 250, 250 and 100, with column 3 empty.
			If Len(SetVal) <= 0 Then
				rsTbl.Update(tFld_ShoriJiko0, "")	'	処理事項(0)
				rsTbl.Update(tFld_ShoriJiko1, "")	'	処理事項(1)
				rsTbl.Update(tFld_ShoriJiko2, "")	'	処理事項(2)
				rsTbl.Update(tFld_ShoriJiko3, "")	'	処理事項(3)

			ElseIf Len(SetVal) <= 250 Then
				rsTbl.Update(tFld_ShoriJiko0, SetVal)	'	処理事項(1)
				rsTbl.Update(tFld_ShoriJiko1, "")		'	処理事項(2)
				rsTbl.Update(tFld_ShoriJiko2, "")		'	処理事項(3)
				rsTbl.Update(tFld_ShoriJiko3, "")		'	処理事項(4)

			ElseIf Len(SetVal) <= 500 Then
				rsTbl.Update(tFld_ShoriJiko0, Strings.Left(SetVal, 250))	'	処理事項(1)
				rsTbl.Update(tFld_ShoriJiko1, Mid(SetVal, 251, Len(SetVal) - 250))	'	処理事項(2)
				rsTbl.Update(tFld_ShoriJiko2, "")	'	処理事項(3)
				rsTbl.Update(tFld_ShoriJiko3, "")	'	処理事項(4)

			ElseIf Len(SetVal) <= 750 Then
				rsTbl.Update(tFld_ShoriJiko0, Strings.Left(SetVal, 250))	'	処理事項(1)
				rsTbl.Update(tFld_ShoriJiko1, Mid(SetVal, 251, 250))	'	処理事項(2)
				rsTbl.Update(tFld_ShoriJiko2, Mid(SetVal, 501, Len(SetVal) - 500))	'	処理事項(3)
				rsTbl.Update(tFld_ShoriJiko3, "")	'	処理事項(4)

			Else
				' Only text longer than 1000 characters is cut, after warning the user. Up to 1000
				' fits exactly in four 250-character pieces.
				If Len(SetVal) > 1000 Then
					MessageBox.Show("処理事項は改行も含めて1000文字までしか入力できません。　" & vbCrLf & vbCrLf & _
									"先頭から1000文字目までの内容を保存します。", _
									"処理事項の保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					SetVal = Strings.Left(SetVal, 1000)
				End If
				rsTbl.Update(tFld_ShoriJiko0, Strings.Left(SetVal, 250))	'	処理事項(1)
				rsTbl.Update(tFld_ShoriJiko1, Mid(SetVal, 251, 250))	'	処理事項(2)
				rsTbl.Update(tFld_ShoriJiko2, Mid(SetVal, 501, 250))	'	処理事項(3)
				rsTbl.Update(tFld_ShoriJiko3, Mid(SetVal, 751, Len(SetVal) - 750))	'	処理事項(4)
			End If

			' Trimmed text that IsDate2 accepts is stored through CDate2. Blank or invalid text is
			' stored as null.
			If IsDate2(Trim(txtShoriDate0.Text)) Then
				rsTbl.Update(tFld_ShoriDate0, CDate2(Trim(txtShoriDate0.Text)))
			Else
				rsTbl.Update(tFld_ShoriDate0, System.DBNull.Value)
			End If
			UpdateData(rsTbl, tFld_ShoriKeika0, txtShoriKeika0.Text)
			UpdateData(rsTbl, tFld_Tantosha0, txtTantosha0.Text)

			If IsDate2(Trim(txtShoriDate1.Text)) Then
				rsTbl.Update(tFld_ShoriDate1, CDate2(Trim(txtShoriDate1.Text)))
			Else
				rsTbl.Update(tFld_ShoriDate1, System.DBNull.Value)
			End If
			UpdateData(rsTbl, tFld_ShoriKeika1, txtShoriKeika1.Text)
			UpdateData(rsTbl, tFld_Tantosha1, txtTantosha1.Text)

			If IsDate2(Trim(txtShoriDate2.Text)) Then
				rsTbl.Update(tFld_ShoriDate2, CDate2(Trim(txtShoriDate2.Text)))
			Else
				rsTbl.Update(tFld_ShoriDate2, System.DBNull.Value)
			End If
			UpdateData(rsTbl, tFld_ShoriKeika2, txtShoriKeika2.Text)
			UpdateData(rsTbl, tFld_Tantosha2, txtTantosha2.Text)

			If IsDate2(Trim(txtShoriDate3.Text)) Then
				rsTbl.Update(tFld_ShoriDate3, CDate2(Trim(txtShoriDate3.Text)))
			Else
				rsTbl.Update(tFld_ShoriDate3, System.DBNull.Value)
			End If
			UpdateData(rsTbl, tFld_ShoriKeika3, txtShoriKeika3.Text)
			UpdateData(rsTbl, tFld_Tantosha3, txtTantosha3.Text)

			If IsDate2(Trim(txtShoriDate4.Text)) Then
				rsTbl.Update(tFld_ShoriDate4, CDate2(Trim(txtShoriDate4.Text)))
			Else
				rsTbl.Update(tFld_ShoriDate4, System.DBNull.Value)
			End If
			UpdateData(rsTbl, tFld_ShoriKeika4, txtShoriKeika4.Text)
			UpdateData(rsTbl, tFld_Tantosha4, txtTantosha4.Text)

			' Every save stamps RecordUpdate. InetCheckDate is set to null only on a newly added
			' row.
			rsTbl.Update("RecordUpdate", Now)
			If IsInitData Then
				rsTbl.Update("InetCheckDate", System.DBNull.Value)
			End If

			rsTbl.Close()

			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = Cursors.Default

			Return True

		Catch ex As Exception
			CloseDBPrefCustom()
			UnLockPrefCustomMDB()
			Cursor.Current = Cursors.Default
			Return False
		End Try
	End Function


	''' <summary>
	''' Shared by close, save, print and preview. On failure it shows the message and leaves bEdit
	''' set. On success it clears bEdit and then calls SaveRegFlag.
	''' </summary>
	Private Function SaveData() As Boolean
		SaveData = True
		If Not SaveKyokaShinseiHyoshiData() Then
			MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			SaveData = False
		End If
		If SaveData Then
			bEdit = False
			Call SaveRegFlag()
		End If
	End Function

#End Region		'	データベース関係

End Class
