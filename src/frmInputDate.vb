''' <summary>
''' A date-entry form that holds the date as six single-digit boxes: two for the era year, two for
''' the month and two for the day. The caller sets SetDate and ShowType, shows the form, and after
''' it closes reads Edit and the GetDate and Edit* properties. Digits change by typing, by arrow
''' keys, by the up and down buttons, or by holding a button while tmr repeats DateUp or DateDown.
''' Changes pass through ModifyDateZero and ChangeEraLabel, which rebuilds a date with GetInputDate
''' and refreshes the Western and Japanese-calendar labels. OK stores the date and its parts, Delete
''' stores Date.MinValue, and both set mbEdit; mbShow silences the TextChanged path while code
''' writes digits.
''' </summary>
Public Class frmInputDate
	' 日付変更用
	Private mbLoad As Boolean
	'   設定項目
	'   設定日付項目
	Private mbEdit As Boolean
	''' <summary>
	''' Starting date for ShowDate and, after OK or Delete, the result; Date.MinValue means the user
	''' cleared the date.
	''' </summary>
	Private mDate As Date
	''' <summary>
	''' Era name picked in GetInputDate for show types 0 and 1; show type 2 leaves it unchanged.
	''' </summary>
	Private mstrClnd As String
	''' <summary>
	''' Slot 0 is the era year, 1 the month, 2 the day and 3 the four-digit year; ShowDate fills 0
	''' to 2, and btnOK_Click fills all four.
	''' </summary>
	Private mlngDate(3) As Integer
	''' <summary>
	''' 0 shows the era list, 1 shows a label and GetInputDate uses the fixed era "平成", and 2 hides
	''' the era and both year digits.
	''' </summary>
	Private mlngShowType As Integer
	''' <summary>
	''' True while code writes digits itself, so txtDate_Changed returns at once and neither
	''' rewrites zero pairs nor moves focus.
	''' </summary>
	Private mbShow As Boolean
	''' <summary>
	''' -1 idle, 0 count up, 1 count down; together with mnIndex it tells tmr_Tick what to repeat.
	''' </summary>
	Private mnChangeType As Integer
	''' <summary>
	''' Slot (1 to 6) of the button held down, or -1 when none is held.
	''' </summary>
	Private mnIndex As Integer
	''' <summary>
	''' Set by GetInputDate; when True, btnOK_Click returns and the form stays open.
	''' </summary>
	Private mbInputError As Boolean
	' コントロール配列代わり
	Private btnUp(6) As Button
	Private btnDown(6) As Button
	Private txtDate(6) As TextBox

	''' <summary>
	''' Input that IsDate2 rejects falls back to the current date and time. ShowDate reads mDate
	''' only on the first activation, so this must be set before the form is shown.
	''' </summary>
	Public WriteOnly Property SetDate() As String
		Set(ByVal Value As String)
			If IsDate2(Value) = False Then
				mDate = Now
			Else
				mDate = CDate2(Value)
			End If
		End Set
	End Property
	''' <summary>
	''' Only case 2 hides digit controls, and cases 0 and 1 never make them visible again, so
	''' switching from 2 to another value leaves the year digits hidden. Values outside 0 to 2 are
	''' stored but change no control.
	''' </summary>
	Public WriteOnly Property ShowType() As Integer
		Set(ByVal Value As Integer)
			mlngShowType = Value
			Select Case mlngShowType
				Case 0
					lstNengo.Visible = True
					lblNengo.Visible = False
				Case 1
					lstNengo.Visible = False
					lblNengo.Visible = True
				Case 2
					lstNengo.Visible = False
					lblNengo.Visible = False
					txtDate1.Visible = False
					txtDate2.Visible = False
					btnUp1.Visible = False
					btnUp2.Visible = False
					btnDown1.Visible = False
					btnDown2.Visible = False
			End Select
		End Set
	End Property
	''' <summary>
	''' True after a successful OK or a confirmed Delete; stays False after Cancel or any other
	''' close.
	''' </summary>
	Public ReadOnly Property Edit() As Boolean
		Get
			Edit = mbEdit
		End Get
	End Property
	'   連携項目
	Public ReadOnly Property GetDate() As Date
		Get
			GetDate = mDate
		End Get
	End Property

	''' <summary>
	''' Stays unset if OK was never pressed or if the show type was 2.
	''' </summary>
	Public ReadOnly Property EditClnd() As String
		Get
			EditClnd = mstrClnd
		End Get
	End Property
	''' <summary>
	''' Each Edit* property returns an Integer slot converted to String, so a month of 3 reads "3",
	''' not "03". Before OK they hold whatever ShowDate stored.
	''' </summary>
	Public ReadOnly Property EditYearJP() As String
		Get
			EditYearJP = mlngDate(0)
		End Get
	End Property
	Public ReadOnly Property EditYearW() As String
		Get
			EditYearW = mlngDate(3)
		End Get
	End Property
	Public ReadOnly Property EditMonth() As String
		Get
			EditMonth = mlngDate(1)
		End Get
	End Property
	Public ReadOnly Property EditDay() As String
		Get
			EditDay = mlngDate(2)
		End Get
	End Property

	''' <summary>
	''' mbLoad stays True until Activated, so the era list and checkbox handlers skip ChangeEraLabel
	''' while the digit boxes are still empty. Any exception here is swallowed.
	''' </summary>
	Private Sub frmInputDate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Dim nCnt As Integer
		Try
			mbLoad = True
			tmr.Enabled = False

			mnChangeType = -1
			mnIndex = -1
			mbEdit = False

			With lstNengo.Items
				.Clear()
				.Add("令和(R)")
				.Add("平成(H)")
				.Add("昭和(S)")
				.Add("大正(T)")
				.Add("明治(M)")
			End With
			' Raises SelectedIndexChanged, which returns early because mbLoad is still True.
			lstNengo.SelectedIndex = 0

			' 配列初期設定
			btnUp(1) = btnUp1
			btnUp(2) = btnUp2
			btnUp(3) = btnUp3
			btnUp(4) = btnUp4
			btnUp(5) = btnUp5
			btnUp(6) = btnUp6

			btnDown(1) = btnDown1
			btnDown(2) = btnDown2
			btnDown(3) = btnDown3
			btnDown(4) = btnDown4
			btnDown(5) = btnDown5
			btnDown(6) = btnDown6

			txtDate(1) = txtDate1
			txtDate(2) = txtDate2
			txtDate(3) = txtDate3
			txtDate(4) = txtDate4
			txtDate(5) = txtDate5
			txtDate(6) = txtDate6

			' Each Tag holds the control's slot number, so the shared handlers can find the index
			' through GetBtnTag or GetTxtDateTag.
			For nCnt = 1 To 6
				btnUp(nCnt).Tag = nCnt
				btnDown(nCnt).Tag = nCnt
				txtDate(nCnt).Tag = nCnt
			Next


			' KeyPreview lets the form see keys before the focused control does, so the era
			' shortcuts work from any box.
			Me.KeyPreview = True
			AddHandler Me.KeyDown, AddressOf frmInputDate_KeyDown

		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Only in show type 0. Each letter selects the list entry whose bracketed initial it matches,
	''' in the order Load added them, then jumps to the first year digit.
	''' </summary>
	Private Sub frmInputDate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Try
			If mlngShowType = 0 Then
				Select Case e.KeyCode
					Case Keys.R
						lstNengo.SelectedIndex = 0
						txtDate1.Focus()
					Case Keys.H
						lstNengo.SelectedIndex = 1
						txtDate1.Focus()
					Case Keys.S
						lstNengo.SelectedIndex = 2
						txtDate1.Focus()
					Case Keys.T
						lstNengo.SelectedIndex = 3
						txtDate1.Focus()
					Case Keys.M
						lstNengo.SelectedIndex = 4
						txtDate1.Focus()
				End Select
			End If
		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Handles both Activated and Shown, and clears mbLoad here so later list and checkbox changes
	''' refresh the labels.
	''' </summary>
	Private Sub frmInputDate_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
		' ShowDate runs only on the first activation or showing (without a window manager Mono raises
		' no Activated). Returning to the form later does not
		' overwrite digits the user has changed.
		Static bShown As Boolean

		mbLoad = False

		If bShown = False Then
			Call ShowDate()
			bShown = True
		End If
	End Sub


	''' <summary>
	''' When GetInputDate flags an error, the form stays open with no message. Otherwise the date
	''' and its parts are stored before closing; for example, month 3 and day 9 give slots 1 and 2
	''' the values 3 and 9.
	''' </summary>
	Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
		Try
			Dim dte As Date
			dte = GetInputDate()
			If mbInputError = True Then Exit Sub

			' 保存用
			mDate = dte
			mlngDate(0) = GetJpYear(mDate)
			mlngDate(1) = Month(mDate)
			mlngDate(2) = CInt(Format(mDate, "dd"))
			mlngDate(3) = Integer.Parse(mDate.ToString("yyyy"))
			mbEdit = True

			Me.Close()
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Left without Shift on OK steps back to the last day digit.
	''' </summary>
	Private Sub btnOK_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnOK.PreviewKeyDown
		Try
			If e.KeyCode = Keys.Left And e.Shift = False Then
				txtDate6.Focus()
			End If
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Focus that lands on btnUp6, for example by tabbing, is moved to the last day digit.
	''' </summary>
	Private Sub btnUp6_Enter(sender As Object, e As System.EventArgs) Handles btnUp6.Enter
		txtDate6.Focus()
	End Sub


	Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Resets the start date to now and redraws every digit. Focus moves to OK so Enter can
	''' confirm.
	''' </summary>
	Private Sub btnToday_Click(sender As System.Object, e As System.EventArgs) Handles btnToday.Click
		Try
			mDate = Now
			Call ShowDate()
			btnOK.Select()
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' After confirmation, the stored date becomes Date.MinValue with Edit True, so callers can
	''' tell a cleared date (Edit True, GetDate = Date.MinValue) from a cancel (Edit False).
	''' </summary>
	Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
		Try
			If MessageBox.Show("入力されている日付を削除し、入力欄を空にしますか。　", "日付の入力", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
				Exit Sub
			End If
			mDate = Date.MinValue
			mbEdit = True
			Me.Close()
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' WinForms raises Click after MouseUp, so a held press steps through tmr_Tick and then steps
	''' once more here on release.
	''' </summary>
	Private Sub btnUp1_Click(sender As System.Object, e As System.EventArgs) Handles btnUp1.Click, btnUp2.Click, btnUp3.Click, btnUp4.Click, btnUp5.Click, btnUp6.Click

		Dim nIndex As Integer

		nIndex = GetBtnTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call btnUp_Click(nIndex)
		End If


	End Sub

	''' <summary>
	''' Unlike the timer path, this also refreshes the calendar labels, and it returns focus to the
	''' digit box.
	''' </summary>
	Private Sub btnUp_Click(index As Integer)

		Try
			' 表示（加算）
			Call DateUp(index)
			Call ChangeEraLabel()
			txtDate(index).Focus()

		Catch ex As Exception

		End Try

	End Sub

	Private Sub btnUp1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnUp1.MouseDown, btnUp2.MouseDown, btnUp3.MouseDown, btnUp4.MouseDown, btnUp5.MouseDown, btnUp6.MouseDown
		Dim nIndex As Integer

		nIndex = GetBtnTag(sender)
		If e.Button = Windows.Forms.MouseButtons.Left Then
			If nIndex >= 1 And nIndex <= 6 Then
				Call btnUp_MouseDown(nIndex)
			End If
		End If

	End Sub

	''' <summary>
	''' Highlights the button and starts tmr, which calls DateUp on each tick until MouseUp.
	''' </summary>
	Private Sub btnUp_MouseDown(index As Integer)

		Try
			' 表示（加算）
			mnIndex = index
			mnChangeType = 0
			btnUp(index).ForeColor = Color.FromKnownColor(KnownColor.ActiveCaption)
			tmr.Enabled = True

		Catch ex As Exception

		End Try

	End Sub


	Private Sub btnUp1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnUp1.MouseUp, btnUp2.MouseUp, btnUp3.MouseUp, btnUp4.MouseUp, btnUp5.MouseUp, btnUp6.MouseUp
		Dim nIndex As Integer

		nIndex = GetBtnTag(sender)
		If e.Button = Windows.Forms.MouseButtons.Left Then
			If nIndex >= 1 And nIndex <= 6 Then
				Call btnUp_MouseUp(nIndex)
			End If
		End If

	End Sub

	''' <summary>
	''' Setting mnIndex and mnChangeType to -1 also makes any tick already queued switch the timer
	''' off by itself.
	''' </summary>
	Private Sub btnUp_MouseUp(index As Integer)

		Try
			tmr.Enabled = False
			mnIndex = -1
			mnChangeType = -1
			btnUp(index).ForeColor = Color.FromKnownColor(KnownColor.WindowText)
			txtDate(index).Focus()

		Catch ex As Exception

		End Try
	End Sub


	Private Sub btnDown1_Click(sender As System.Object, e As System.EventArgs) Handles btnDown1.Click, btnDown2.Click, btnDown3.Click, btnDown4.Click, btnDown5.Click, btnDown6.Click

		Dim nIndex As Integer

		nIndex = GetBtnTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call btnDown_Click(nIndex)
		End If

	End Sub

	''' <summary>
	''' Mirrors btnUp_Click, stepping the digit down.
	''' </summary>
	Private Sub btnDown_Click(index As Integer)

		Try
			' 表示（減算）
			Call DateDown(index)
			Call ChangeEraLabel()
			txtDate(index).Focus()

		Catch ex As Exception

		End Try
	End Sub

	Private Sub btnDown1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDown1.MouseDown, btnDown2.MouseDown, btnDown3.MouseDown, btnDown4.MouseDown, btnDown5.MouseDown, btnDown6.MouseDown

		Dim nIndex As Integer
		nIndex = GetBtnTag(sender)
		If e.Button = Windows.Forms.MouseButtons.Left Then
			If nIndex >= 1 And nIndex <= 6 Then
				Call btnDown_MouseDown(nIndex)
			End If
		End If
	End Sub

	''' <summary>
	''' mnChangeType 1 makes tmr_Tick call DateDown.
	''' </summary>
	Private Sub btnDown_MouseDown(index As Integer)

		Try
			mnIndex = index
			mnChangeType = 1
			btnDown(index).ForeColor = Color.FromKnownColor(KnownColor.ActiveCaption)
			tmr.Enabled = True

		Catch ex As Exception

		End Try
	End Sub


	Private Sub btnDown1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDown1.MouseUp, btnDown2.MouseUp, btnDown3.MouseUp, btnDown4.MouseUp, btnDown5.MouseUp, btnDown6.MouseUp
		Dim nIndex As Integer
		nIndex = GetBtnTag(sender)
		If e.Button = Windows.Forms.MouseButtons.Left Then
			If nIndex >= 1 And nIndex <= 6 Then
				Call btnDown_MouseUp(nIndex)
			End If
		End If
	End Sub

	Private Sub btnDown_MouseUp(index As Integer)

		Try
			tmr.Enabled = False
			mnIndex = -1
			mnChangeType = -1
			btnDown(index).ForeColor = Color.FromKnownColor(KnownColor.WindowText)
			txtDate(index).Focus()

		Catch ex As Exception

		End Try
	End Sub


	''' <summary>
	''' Selecting all text on entry means the next typed digit replaces the box contents.
	''' </summary>
	Private Sub txtDate1_Enter(sender As Object, e As System.EventArgs) Handles txtDate1.Enter, txtDate2.Enter, txtDate3.Enter, txtDate4.Enter, txtDate5.Enter, txtDate6.Enter
		Dim nIndex As Integer

		nIndex = GetTxtDateTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call txtDate_Enter(nIndex)
		End If
	End Sub

	''' <summary>
	''' nLastIndex remembers the box last clicked. A second click in the same box does not select
	''' all again, while a click in a different box does.
	''' </summary>
	Private Sub txtDate1_Click(sender As Object, e As System.EventArgs) Handles txtDate1.Click, txtDate2.Click, txtDate3.Click, txtDate4.Click, txtDate5.Click, txtDate6.Click
		Static nLastIndex As Integer
		Dim nIndex As Integer

		nIndex = GetTxtDateTag(sender)
		If nLastIndex <> nIndex And nIndex >= 1 And nIndex <= 6 Then
			nLastIndex = nIndex
			Call txtDate_Enter(nLastIndex)
		End If
	End Sub

	''' <summary>
	''' Disabling the IME makes key presses arrive as plain digits for txtDate_KeyPress.
	''' </summary>
	Private Sub txtDate_Enter(index As Integer)

		Try
			txtDate(index).ImeMode = Windows.Forms.ImeMode.Disable
			txtDate(index).SelectAll()

		Catch ex As Exception

		End Try
	End Sub


	Private Sub txtDate1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDate1.KeyDown, txtDate2.KeyDown, txtDate3.KeyDown, txtDate4.KeyDown, txtDate5.KeyDown, txtDate6.KeyDown

		Dim nIndex As Integer

		nIndex = GetTxtDateTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call txtDate_KeyDown(nIndex, e)
		End If

	End Sub

	''' <summary>
	''' Up and Down step the digit like the buttons; other keys go to ControlKeyDown. Nothing
	''' happens when this box is not numeric or the first year digit is empty.
	''' </summary>
	Private Sub txtDate_KeyDown(index As Integer, e As System.Windows.Forms.KeyEventArgs)
		Try
			If IsNumeric(txtDate(index).Text) = False Then
				Exit Sub
			End If
			If txtDate1.Text = "" Then
				Exit Sub
			End If

			If e.KeyCode = Keys.Up Then
				Call btnUp_Click(index)
			ElseIf e.KeyCode = Keys.Down Then
				Call btnDown_Click(index)
			Else
				Call ControlKeyDown(e, False)
			End If

		Catch ex As Exception

		End Try
	End Sub

	Private Sub txtDate1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate1.KeyPress, txtDate2.KeyPress, txtDate3.KeyPress, txtDate4.KeyPress, txtDate5.KeyPress, txtDate6.KeyPress
		Dim nIndex As Integer

		nIndex = GetTxtDateTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call txtDate_KeyPress(nIndex, e)
		End If
	End Sub

	''' <summary>
	''' A '.' or Backspace keeps its default handling. Any other accepted key replaces the whole box
	''' with that one digit and is marked handled, so a box never holds more than one character. Box
	''' 3 (month tens) takes 0 to 1, box 5 (day tens) takes 0 to 3, and the rest take 0 to 9; for
	''' example, "2" in box 3 is dropped.
	''' </summary>
	Private Sub txtDate_KeyPress(index As Integer, e As System.Windows.Forms.KeyPressEventArgs)
		Try
			If e.KeyChar = "."c Or e.KeyChar = ControlChars.Back Then
				Exit Sub
			End If
			Select Case index
				Case 3
					If Asc(e.KeyChar) < Asc("0"c) Or Asc(e.KeyChar) > Asc("1"c) Then
						e.Handled = True
					Else
						txtDate(index).Text = e.KeyChar
						e.Handled = True
						Call txtDate_Changed(index)
					End If
				Case 5
					If Asc(e.KeyChar) < Asc("0"c) Or Asc(e.KeyChar) > Asc("3"c) Then
						e.Handled = True
					Else
						txtDate(index).Text = e.KeyChar
						e.Handled = True
						Call txtDate_Changed(index)
					End If
				Case Else
					If Asc(e.KeyChar) < Asc("0"c) Or Asc(e.KeyChar) > Asc("9"c) Then
						e.Handled = True
					Else
						txtDate(index).Text = e.KeyChar
						e.Handled = True
						Call txtDate_Changed(index)
					End If
			End Select

		Catch ex As Exception

		End Try
	End Sub

	Private Sub txtDate1_TextChanged(sender As Object, e As System.EventArgs) Handles txtDate1.TextChanged, txtDate2.TextChanged, txtDate3.TextChanged, txtDate4.TextChanged, txtDate5.TextChanged, txtDate6.TextChanged
		Dim nIndex As Integer

		nIndex = GetTxtDateTag(sender)
		If nIndex >= 1 And nIndex <= 6 Then
			Call txtDate_Changed(nIndex)
		End If

	End Sub

	''' <summary>
	''' ModifyDateZero runs first, so typing 0 into box 4 while box 3 is 0 turns box 4 into 1 (month
	''' 01). A one-character box then hands focus to the next box, and box 6 hands it to OK.
	''' </summary>
	Private Sub txtDate_Changed(index As Integer)
		Try
			If mbShow = True Then Exit Sub

			ModifyDateZero()
			Call ChangeEraLabel()

			If Len(txtDate(index).Text) = 1 Then
				Select Case index
					Case 6
						btnOK.Focus()
					Case Else
						txtDate(index + 1).Select()
				End Select
			End If


		Catch ex As Exception

		End Try
	End Sub

	Private Sub lstNengo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lstNengo.KeyDown
		Call ControlKeyDown(e, False)

	End Sub

	''' <summary>
	''' The mbLoad check skips the label refresh during Load, when the digits are still empty.
	''' </summary>
	Private Sub lstNengo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstNengo.SelectedIndexChanged
		If mbLoad = True Then Exit Sub
		Call ChangeEraLabel()
	End Sub

	''' <summary>
	''' Hides the day digits and clears the year-only style, so at most one style is on. The hidden
	''' digits keep their values, and GetInputDate still reads them.
	''' </summary>
	Private Sub chkYearMonthStyle_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkYearMonthStyle.CheckedChanged
		If chkYearMonthStyle.Checked = True Then

			chkYearStyle.Checked = False
			btnUp5.Visible = False
			txtDate5.Visible = False
			btnDown5.Visible = False

			btnUp6.Visible = False
			txtDate6.Visible = False
			btnDown6.Visible = False
			lblDay.Visible = False

		Else

			btnUp5.Visible = True
			txtDate5.Visible = True
			btnDown5.Visible = True

			btnUp6.Visible = True
			txtDate6.Visible = True
			btnDown6.Visible = True
			lblDay.Visible = True

		End If

		If mbLoad = True Then Exit Sub
		Call ChangeEraLabel()

	End Sub

	''' <summary>
	''' Hides the month and day digits and clears the year-month style; as before, the hidden boxes
	''' still feed GetInputDate.
	''' </summary>
	Private Sub chkYearStyle_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkYearStyle.CheckedChanged

		If chkYearStyle.Checked = True Then

			chkYearMonthStyle.Checked = False
			btnUp3.Visible = False
			txtDate3.Visible = False
			btnDown3.Visible = False

			btnUp4.Visible = False
			txtDate4.Visible = False
			btnDown4.Visible = False

			btnUp5.Visible = False
			txtDate5.Visible = False
			btnDown5.Visible = False

			btnUp6.Visible = False
			txtDate6.Visible = False
			btnDown6.Visible = False
			lblMonth.Visible = False
			lblDay.Visible = False

		Else

			btnUp3.Visible = True
			txtDate3.Visible = True
			btnDown3.Visible = True

			btnUp4.Visible = True
			txtDate4.Visible = True
			btnDown4.Visible = True

			btnUp5.Visible = True
			txtDate5.Visible = True
			btnDown5.Visible = True

			btnUp6.Visible = True
			txtDate6.Visible = True
			btnDown6.Visible = True
			lblMonth.Visible = True
			lblDay.Visible = True

		End If

		If mbLoad = True Then Exit Sub
		Call ChangeEraLabel()

	End Sub

	''' <summary>
	''' Runs only while a step button is held. It does not refresh the labels; the Click that
	''' follows release does that.
	''' </summary>
	Private Sub tmr_Tick(sender As System.Object, e As System.EventArgs) Handles tmr.Tick
		' タイマー
		If mnChangeType < 0 Then
			tmr.Enabled = False
			Exit Sub
		End If
		If mnIndex < 0 Then
			tmr.Enabled = False
			Exit Sub
		End If
		If mnChangeType = 0 Then
			Call DateUp(mnIndex)
		ElseIf mnChangeType = 1 Then
			Call DateDown(mnIndex)
		End If

	End Sub
	''' <summary>
	''' Splits each value into tens and units digits; for example, month 11 gives "1" and "1", and
	''' day 9 gives "0" and "9". A year part that is empty or not numeric leaves the year boxes
	''' unchanged. The labels honour the year-month style here but not the year-only style, which
	''' only ChangeEraLabel applies.
	''' </summary>
	Private Sub ShowDate()
		Dim strTmp As String
		Try
			mbShow = True
			strTmp = GetJpYear(mDate)
			If Len(strTmp) > 0 And IsNumeric(strTmp) Then
				mlngDate(0) = CInt(strTmp)
				txtDate1.Text = mlngDate(0) \ 10
				txtDate2.Text = mlngDate(0) Mod 10
			End If

			strTmp = Format(mDate, "MM")
			If Len(strTmp) > 0 And IsNumeric(strTmp) Then
				mlngDate(1) = CInt(strTmp)
				txtDate3.Text = mlngDate(1) \ 10
				txtDate4.Text = mlngDate(1) Mod 10
			End If

			strTmp = Format(mDate, "dd")
			If Len(strTmp) > 0 And IsNumeric(strTmp) Then
				mlngDate(2) = CInt(strTmp)
				txtDate5.Text = mlngDate(2) \ 10
				txtDate6.Text = mlngDate(2) Mod 10
			End If

			If mlngShowType = 0 Then
				strTmp = GetNengo(mDate, False)
				Select Case strTmp
					Case "令和"
						lstNengo.SelectedIndex = 0
					Case "平成"
						lstNengo.SelectedIndex = 1
					Case "昭和"
						lstNengo.SelectedIndex = 2
					Case "大正"
						lstNengo.SelectedIndex = 3
					Case "明治"
						lstNengo.SelectedIndex = 4
				End Select
			End If

			If chkYearMonthStyle.Checked = True Then
				' If GetWareki's text has no "月", IndexOf returns -1 and the Japanese label
				' becomes empty.
				lblSeireki.Text = "西暦：" & Format(mDate, "yyyy/MM")
				With lblWareki
					.Text = "和暦：" & GetWareki(mDate)
					.Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
				End With
			Else
				lblSeireki.Text = "西暦：" & Format(mDate, "yyyy/MM/dd")
				lblWareki.Text = "和暦：" & GetWareki(mDate)
			End If
			mbShow = False

		Catch ex As Exception
			mbShow = False
		End Try

	End Sub

	''' <summary>
	''' Builds text in the form era + year + "年" + month + "月" + day + "日" and parses it with
	''' CDate2; for example, era "平成" with boxes 3,0,0,4,1,5 gives "平成30年4月15日". A pair that is not
	''' numeric counts as 0. When all three parts are 0, it returns Date.MinValue without setting
	''' mbInputError. Show type 2 keeps the default era "令和".
	''' </summary>
	Private Function GetInputDate() As Date

		Dim strTemp As String
		Dim strClnd As String
		Dim dteInput As Date
		Dim nYear As Integer, nMonth As Integer, nDay As Integer
		Dim info As Globalization.CultureInfo
		mbInputError = False
		Try
			' 年号
			strClnd = "令和"
			If mlngShowType = 0 Then
				Select Case lstNengo.SelectedIndex
					Case 0
						strClnd = "令和"
					Case 1
						strClnd = "平成"
					Case 2
						strClnd = "昭和"
					Case 3
						strClnd = "大正"
					Case 4
						strClnd = "明治"
				End Select
				mstrClnd = strClnd
			ElseIf mlngShowType = 1 Then
				strClnd = "平成"
				mstrClnd = strClnd
			ElseIf mlngShowType = 2 Then
			End If

			If IsNumeric(txtDate1.Text) AndAlso IsNumeric(txtDate2.Text) Then
				nYear = CInt(txtDate1.Text) * 10 + CInt(txtDate2.Text)
			End If
			If IsNumeric(txtDate3.Text) AndAlso IsNumeric(txtDate4.Text) Then
				nMonth = CInt(txtDate3.Text) * 10 + CInt(txtDate4.Text)
			End If
			If IsNumeric(txtDate5.Text) AndAlso IsNumeric(txtDate6.Text) Then
				nDay = CInt(txtDate5.Text) * 10 + CInt(txtDate6.Text)
			End If

			If nYear = 0 And nMonth = 0 And nDay = 0 Then
				GetInputDate = Date.MinValue
				Exit Function
			End If

			info = New Globalization.CultureInfo("ja-JP")

			strTemp = (strClnd & nYear.ToString & "年" & nMonth.ToString & "月" & nDay.ToString & "日")
			dteInput = CDate2(strTemp)
			' The year-month form hides the day: one the month lacks gives the 1st.
			If dteInput = Date.MinValue And chkYearMonthStyle.Checked = True Then dteInput = CDate2(strClnd & nYear.ToString & "年" & nMonth.ToString & "月1日")
			' CDate2 gives no date (Date.MinValue) for a day the month lacks.
			If dteInput = Date.MinValue Then mbInputError = True

			GetInputDate = dteInput

		Catch ex As Exception
			mbInputError = True

		End Try

	End Function

	''' <summary>
	''' Steps one digit up and wraps, keeping the month at 12 or less and the day at 31 or less
	''' digit by digit. Box 3 toggles between 0 and 1, and moving to 1 resets units above 2 (0 9
	''' becomes 1 0). Box 5 cycles 0 to 3, and reaching 3 resets units above 1 (2 8 becomes 3 0).
	''' With tens at 3, box 6 cycles 0 to 1. A day the month lacks, such as 31 in a 30-day month, is
	''' only caught later by GetInputDate. Text that is not numeric makes CInt throw, and the Catch
	''' clears mbShow.
	''' </summary>
	Private Sub DateUp(index As Integer)
		Dim chk As TextBox
		Try
			mbShow = True
			chk = txtDate(index)
			Select Case index
				Case 3
					If CInt(chk.Text) = 0 Then
						chk.Text = "1"
						If CInt(txtDate4.Text) > 2 Then
							txtDate4.Text = "0"
						End If
					Else
						chk.Text = "0"
					End If

				Case 4
					If CInt(txtDate3.Text) = 1 Then
						If CInt(chk.Text) = 2 Then
							chk.Text = "0"
						Else
							chk.Text = CStr(CInt(chk.Text) + 1)
						End If
					Else
						If CInt(chk.Text) = 9 Then
							chk.Text = "0"
						Else
							chk.Text = CStr(CInt(chk.Text) + 1)
						End If
					End If

				Case 5
					If CInt(chk.Text) = 3 Then
						chk.Text = "0"
					Else
						chk.Text = CStr(CInt(chk.Text) + 1)
						If CInt(chk.Text) = 3 Then
							If CInt(txtDate6.Text) > 1 Then
								txtDate6.Text = "0"
							End If
						End If
					End If

				Case 6
					If CInt(txtDate5.Text) = 3 Then
						If CInt(chk.Text) = 1 Then
							chk.Text = "0"
						Else
							chk.Text = CStr(CInt(chk.Text) + 1)
						End If
					Else
						If CInt(chk.Text) = 9 Then
							chk.Text = "0"
						Else
							chk.Text = CStr(CInt(chk.Text) + 1)
						End If
					End If

				Case Else
					If CInt(chk.Text) = 9 Then
						chk.Text = "0"
					Else
						chk.Text = CStr(CInt(chk.Text) + 1)
					End If

			End Select
			chk = Nothing
			Call ModifyDateZero()
			mbShow = False

		Catch ex As Exception
			mbShow = False
		End Try
	End Sub

	''' <summary>
	''' Mirrors DateUp in reverse. Box 3 behaves the same because it has two values. Box 5 wrapping
	''' from 0 to 3 resets units above 1. ModifyDateZero(True) then turns a 00 pair into 09, so
	''' month 01 stepped down at box 4 lands on 09, not 01.
	''' </summary>
	Private Sub DateDown(index As Integer)
		Dim chk As TextBox
		Try
			mbShow = True
			chk = txtDate(index)
			Select Case index
				Case 3
					If CInt(chk.Text) = 0 Then
						chk.Text = "1"
						If CInt(txtDate4.Text) > 2 Then
							txtDate4.Text = "0"
						End If
					Else
						chk.Text = "0"
					End If

				Case 4
					If CInt(txtDate3.Text) = 1 Then
						If chk.Text = "0" Then
							chk.Text = "2"
						Else
							chk.Text = CStr(CInt(chk.Text) - 1)
						End If
					Else
						If chk.Text = "0" Then
							chk.Text = "9"
						Else
							chk.Text = CStr(CInt(chk.Text) - 1)
						End If
					End If

				Case 5
					If chk.Text = "0" Then
						chk.Text = "3"
						If CInt(txtDate6.Text) > 1 Then
							txtDate6.Text = "0"
						End If
					Else
						chk.Text = CStr(CInt(chk.Text) - 1)
					End If

				Case 6
					If CInt(txtDate5.Text) = 3 Then
						If chk.Text = "0" Then
							chk.Text = "1"
						Else
							chk.Text = CStr(CInt(chk.Text) - 1)
						End If
					Else
						If CInt(chk.Text) = 0 Then
							chk.Text = "9"
						Else
							chk.Text = CStr(CInt(chk.Text) - 1)
						End If
					End If

				Case Else
					If chk.Text = "0" Then
						chk.Text = "9"
					Else
						chk.Text = CStr(CInt(chk.Text) - 1)
					End If

			End Select
			chk = Nothing
			Call ModifyDateZero(True)
			mbShow = False

		Catch ex As Exception
			mbShow = False
		End Try
	End Sub

	''' <summary>
	''' Every pair reading 00 gets its units digit set to strSetNum: "1" after typing or stepping
	''' up, "9" after stepping down. An empty or non-numeric box makes CInt throw, and the pairs
	''' after it are left unchecked.
	''' </summary>
	Private Sub ModifyDateZero(Optional bDateDown As Boolean = False)
		Dim strSetNum As String
		Try
			If bDateDown = True Then
				strSetNum = "9"
			Else
				strSetNum = "1"
			End If
			If CInt(txtDate1.Text) = 0 And CInt(txtDate2.Text) = 0 Then
				txtDate2.Text = strSetNum
			End If

			If CInt(txtDate3.Text) = 0 And CInt(txtDate4.Text) = 0 Then
				txtDate4.Text = strSetNum
			End If

			If CInt(txtDate5.Text) = 0 And CInt(txtDate6.Text) = 0 Then
				txtDate6.Text = strSetNum
			End If

		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' When the sender is not a TextBox or its Tag is not numeric, this returns 0, which callers
	''' reject as outside 1 to 6.
	''' </summary>
	Private Function GetTxtDateTag(sender As System.Object) As Integer
		Dim obj As TextBox
		Try
			obj = sender
			GetTxtDateTag = CInt(obj.Tag)
		Catch ex As Exception
			GetTxtDateTag = 0
		End Try

	End Function

	''' <summary>
	''' Same as GetTxtDateTag, for buttons.
	''' </summary>
	Private Function GetBtnTag(sender As System.Object) As Integer
		Dim obj As Button
		Try
			obj = sender
			GetBtnTag = CInt(obj.Tag)
		Catch ex As Exception
			GetBtnTag = 0
		End Try

	End Function


	''' <summary>
	''' Calls GetInputDate, which also resets mbInputError as a side effect. Labels stay unchanged
	''' when that gives Date.MinValue (all parts zero or no valid date). The year-month style cuts
	''' the Japanese label after "月", and the year-only style cuts it after "年".
	''' </summary>
	Private Sub ChangeEraLabel()
		Dim dte As Date
		dte = GetInputDate()
		If dte = Date.MinValue Then Exit Sub
		If IsDate2(dte) Then
			If chkYearMonthStyle.Checked = True Then
				lblSeireki.Text = "西暦：" & Format(dte, "yyyy/MM")
				With lblWareki
					.Text = "和暦：" & GetWareki(dte)
					.Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
				End With
			ElseIf chkYearStyle.Checked = True Then
				lblSeireki.Text = "西暦：" & Format(dte, "yyyy")
				With lblWareki
					.Text = "和暦：" & GetWareki(dte)
					.Text = Strings.Left(.Text, .Text.IndexOf("年") + 1)
				End With
			Else
				lblSeireki.Text = "西暦：" & Format(dte, "yyyy/MM/dd")
				lblWareki.Text = "和暦：" & GetWareki(dte)
			End If
		End If

	End Sub


End Class
