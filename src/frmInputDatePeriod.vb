''' <summary>
''' Dialog for entering a start date and an end date, each as six single-digit boxes for Japanese
''' era year, month and day (boxes 1 to 6 for the start, 7 to 12 for the end) plus an era list or
''' label. The caller sets the dates as strings, the display type and whether the end date is
''' derived, then shows the form; the first Shown or Activated draws the stored dates into the boxes
''' through ShowDate. Typing, arrow keys, the up and down buttons and a repeat timer change one
''' digit at a time, after which the zero correction and the Western and Japanese labels are rerun,
''' and for start-side steps and start era changes AutoCalcPeriod rewrites the end boxes. OK
''' rebuilds both dates from the boxes through GetInputDate and, when both convert, stores them and
''' their parts for the read-only properties and sets Edit. mbLoad silences the list and check box
''' handlers while loading, and mbShow silences the text handler while code fills the boxes.
''' </summary>
Public Class frmInputDatePeriod

    '-------------------------------------------------------------------------------
    ' 機能：開始日
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mDate1 As Date

    '-------------------------------------------------------------------------------
    ' 機能：終了日
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mDate2 As Date

    '-------------------------------------------------------------------------------
    ' 機能：暦(開始)
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mstrClnd1 As String

    '-------------------------------------------------------------------------------
    ' 機能：暦(終了)
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mstrClnd2 As String

    '-------------------------------------------------------------------------------
    ' 機能：年月日部分(開始)
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mlngDate1(3) As Integer

    '-------------------------------------------------------------------------------
    ' 機能：年月日部分(終了)
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mlngDate2(3) As Integer

    '-------------------------------------------------------------------------------
    ' 機能：表示形式
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mlngShowType As Integer

    '-------------------------------------------------------------------------------
    ' 機能：自動期間算出
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mbAutoCallPeriod As Boolean

    '-------------------------------------------------------------------------------
    ' 機能：設定中フラグ
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mbLoad As Boolean

    '-------------------------------------------------------------------------------
    ' 機能：編集中フラグ
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mbEdit As Boolean
    ''' <summary>
    ''' Set by GetInputDate when CDate2 cannot make a date from the era and digits, such as a day
    ''' the month lacks; reset at the start of btnOK_Click and checked there after both dates are
    ''' read, so one bad date keeps the form open and nothing is stored.
    ''' </summary>
    Private mbInputError As Boolean

    '-------------------------------------------------------------------------------
    ' 機能：表示中フラグ
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mbShow As Boolean

    '-------------------------------------------------------------------------------
    ' 機能：変更区分
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mnChangeType As Integer

    '-------------------------------------------------------------------------------
    ' 機能：変更対象インデックス
    ' 備考：
    '-------------------------------------------------------------------------------
    Private mnIndex As Integer

    '-------------------------------------------------------------------------------
    ' 機能：ボタンアップ配列
    ' 備考：
    '-------------------------------------------------------------------------------
    Private btnUp(12) As Button

    '-------------------------------------------------------------------------------
    ' 機能：ボタンダウン配列
    ' 備考：
    '-------------------------------------------------------------------------------
    Private btnDown(12) As Button

    '-------------------------------------------------------------------------------
    ' 機能：テキスト配列
    ' 備考：
    '-------------------------------------------------------------------------------
    Private txtDate(12) As TextBox

    '-------------------------------------------------------------------------------
    ' 機能：セット日付１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public WriteOnly Property SetDate1() As String
        Set(ByVal value As String)
            ' Text that IsDate2 rejects leaves the start date as Nothing, the Date default that
            ' ShowDate and the result checks treat as no date, so its six boxes are shown empty.
            If mdlInputDate.IsDate2(value) = False Then
                mDate1 = Nothing
            Else
                ' Conversion goes through CDate2, the same routine GetInputDate uses to turn era
                ' text back into a date.
                mDate1 = CDate2(value)
            End If

        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：セット日付２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public WriteOnly Property SetDate2() As String
        Set(ByVal value As String)
            ' Same rule as SetDate1 for the end date: rejected text stores Nothing and the end
            ' boxes are shown empty.
            If mdlInputDate.IsDate2(value) = False Then
                mDate2 = Nothing
            Else
                mDate2 = CDate2(value)
            End If

        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：表示タイプ
    ' 備考：
    '-------------------------------------------------------------------------------
    Public WriteOnly Property ShowType() As Integer
        Set(ByVal Value As Integer)
            ' The value is kept because ShowDate, GetInputDate, AutoCalcPeriod and the form's
            ' KeyDown handler branch on it; the first ShowDate selects the era lists only when it
            ' is 0, so it needs to be set before the form is shown.
            mlngShowType = Value

            ' 0 shows both era lists, 1 replaces them with labels, 2 hides the era controls and
            ' both year digit pairs with their buttons; any other value changes no visibility
            ' here.
            Select Case mlngShowType
                Case 0
                    lstNengo1.Visible = True
                    lblNengo.Visible = False
                    lstNengo2.Visible = True
                    lblNengo2.Visible = False
                Case 1
                    lstNengo1.Visible = False
                    lblNengo.Visible = True
                    lstNengo2.Visible = False
                    lblNengo2.Visible = True
                ' The hidden year boxes are still read by GetInputDate, which in this mode builds
                ' with its default era 令和 and does not write mstrClnd1 or mstrClnd2.
                Case 2
                    lstNengo1.Visible = False
                    lblNengo.Visible = False
                    txtDate1.Visible = False
                    txtDate2.Visible = False
                    btnUp1.Visible = False
                    btnUp2.Visible = False
                    btnDown1.Visible = False
                    btnDown2.Visible = False
                    lstNengo2.Visible = False
                    lblNengo2.Visible = False
                    txtDate7.Visible = False
                    txtDate8.Visible = False
                    btnUp7.Visible = False
                    btnUp8.Visible = False
                    btnDown7.Visible = False
                    btnDown8.Visible = False
            End Select
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：自動期間算出
    ' 備考：
    '-------------------------------------------------------------------------------
    Public WriteOnly Property SetAutoCallPeriod() As Boolean
        Set(ByVal Value As Boolean)
            ' Read only by AutoCalcPeriod, which returns at once when this is False, so the end
            ' date is then never rewritten from the start date.
            mbAutoCallPeriod = Value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：編集結果
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property Edit() As Boolean
        Get
            ' True after OK, Today or a confirmed Delete and set back to False by Cancel; closing
            ' the window with its close box leaves whatever value the last of these set.
            Edit = mbEdit
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果日付１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property GetDate1() As Date
        Get
            ' No date comes back as Nothing (Date.MinValue); the caller's value stays here until
            ' OK, Today or Delete replaces it.
            GetDate1 = mDate1
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果日付２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property GetDate2() As Date
        Get
            ' Same as GetDate1 for the end date.
            GetDate2 = mDate2
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果暦１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditClnd1() As String
        Get
            ' Written by GetInputDate each time it reads the start boxes with ShowType 0 or 1, so
            ' it follows the last read, not only OK; with ShowType 2 it keeps its earlier value.
            EditClnd1 = mstrClnd1
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果暦２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditClnd2() As String
        Get
            ' Same as EditClnd1, written when GetInputDate reads the end boxes.
            EditClnd2 = mstrClnd2
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果年１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditYearJP1() As String
        Get
            ' Era year held as an Integer and returned as text; ShowDate stores 0 when there is no
            ' start date, and btnOK_Click overwrites it through GetJpYear.
            EditYearJP1 = mlngDate1(0)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果年２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditYearJP2() As String
        Get
            ' Same as EditYearJP1 for the end date.
            EditYearJP2 = mlngDate2(0)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果年１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditYearW1() As String
        Get
            ' Slot 3 is written only by btnOK_Click, so this reads "0" until OK succeeds; for
            ' 2023/04/01 it holds 2023.
            EditYearW1 = mlngDate1(3)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果年２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditYearW2() As String
        Get
            ' Same as EditYearW1 for the end date, also 0 until OK succeeds.
            EditYearW2 = mlngDate2(3)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果月１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditMonth1() As String
        Get
            ' The Integer slot drops the leading zero, so April comes back as "4", not "04".
            EditMonth1 = mlngDate1(1)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果月２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditMonth2() As String
        Get
            ' Same as EditMonth1 for the end date.
            EditMonth2 = mlngDate2(1)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果日１
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditDay1() As String
        Get
            ' Day from Format "dd" converted into the Integer slot, so "01" comes back as "1".
            EditDay1 = mlngDate1(2)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：結果日２
    ' 備考：
    '-------------------------------------------------------------------------------
    Public ReadOnly Property EditDay2() As String
        Get
            ' Same as EditDay1 for the end date.
            EditDay2 = mlngDate2(2)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' 機能：ロード
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub frmInputDatePeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nLoop As Integer

        Try
            ' Stays True until frmInputDatePeriod_Activated clears it after the first ShowDate;
            ' until then the era list and check box handlers skip their work.
            mbLoad = True
            tmr.Enabled = False
            ' -1 in both means no button is held, the state in which tmr_Tick switches itself off.
            mnChangeType = -1
            mnIndex = -1
            ' Starts as no result, so a dialog closed before any button is pressed reports Edit
            ' False.
            mbEdit = False


            ' Item order is fixed: indexes 0 to 4 are 令和, 平成, 昭和, 大正, 明治, and ShowDate,
            ' GetInputDate, AutoCalcPeriod and the KeyDown handler all map eras to these same
            ' indexes.
            With lstNengo1.Items
                .Clear()
                .Add("令和(R)")
                .Add("平成(H)")
                .Add("昭和(S)")
                .Add("大正(T)")
                .Add("明治(M)")
            End With

            ' Selecting 令和 here runs no era handler work because mbLoad is True; the same holds
            ' for the end list below.
            lstNengo1.SelectedIndex = 0

            With lstNengo2.Items
                .Clear()
                .Add("令和(R)")
                .Add("平成(H)")
                .Add("昭和(S)")
                .Add("大正(T)")
                .Add("明治(M)")
            End With

            lstNengo2.SelectedIndex = 0

            ' Each array maps an index 1 to 12 to its control so the shared handlers can work by
            ' index; slot 0 stays empty.
            btnUp(1) = btnUp1
            btnUp(7) = btnUp7
            btnUp(2) = btnUp2
            btnUp(8) = btnUp8
            btnUp(3) = btnUp3
            btnUp(9) = btnUp9
            btnUp(4) = btnUp4
            btnUp(10) = btnUp10
            btnUp(5) = btnUp5
            btnUp(11) = btnUp11
            btnUp(6) = btnUp6
            btnUp(12) = btnUp12

            btnDown(1) = btnDown1
            btnDown(7) = btnDown7
            btnDown(2) = btnDown2
            btnDown(8) = btnDown8
            btnDown(3) = btnDown3
            btnDown(9) = btnDown9
            btnDown(4) = btnDown4
            btnDown(10) = btnDown10
            btnDown(5) = btnDown5
            btnDown(11) = btnDown11
            btnDown(6) = btnDown6
            btnDown(12) = btnDown12

            ' Boxes 1 and 2 hold the start era year's tens and ones digits, 3 and 4 the month, 5
            ' and 6 the day; 7 to 12 repeat this for the end date, so an end box is its start box
            ' plus 6.
            txtDate(1) = txtDate1
            txtDate(7) = txtDate7
            txtDate(2) = txtDate2
            txtDate(8) = txtDate8
            txtDate(3) = txtDate3
            txtDate(9) = txtDate9
            txtDate(4) = txtDate4
            txtDate(10) = txtDate10
            txtDate(5) = txtDate5
            txtDate(11) = txtDate11
            txtDate(6) = txtDate6
            txtDate(12) = txtDate12

            ' Each control's Tag carries its index, which GetBtnTag and GetTxtDateTag read back in
            ' the shared event handlers.
            For nLoop = 1 To 12

                btnUp(nLoop).Tag = nLoop
                btnDown(nLoop).Tag = nLoop
                txtDate(nLoop).Tag = nLoop

            Next

            ' With KeyPreview on, the form's KeyDown sees each key before the focused control, so
            ' the era letters work from any box.
            Me.KeyPreview = True
            AddHandler Me.KeyDown, AddressOf Me.frmInputDatePeriod_KeyDown

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：キーダウン処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub frmInputDatePeriod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Era letters apply only when the lists are shown (type 0) and change only the start
            ' era: H, S, T and M select 平成, 昭和, 大正 and 明治, while 令和 at index 0 has no letter. The
            ' selection change runs lstNengo1's handler, which relabels and may derive the end
            ' date.
            If mlngShowType = 0 Then
                Select Case (e.KeyCode)
                    Case Keys.H
                        lstNengo1.SelectedIndex = 1
                        ' Focus returns to the first start box; when the letter was typed in a
                        ' digit box, that box's KeyPress swallows it because it is not a digit.
                        txtDate1.Focus()

                    Case Keys.S
                        lstNengo1.SelectedIndex = 2
                        txtDate1.Focus()

                    Case Keys.T
                        lstNengo1.SelectedIndex = 3
                        txtDate1.Focus()

                    Case Keys.M
                        lstNengo1.SelectedIndex = 4
                        txtDate1.Focus()

                End Select

            End If

        Catch ex As Exception
        End Try

    End Sub


    '-------------------------------------------------------------------------------
    ' 機能：アクティブ時処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub frmInputDatePeriod_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        ' bShown is a Static local kept per form instance, so only the first Shown or Activated
        ' draws the dates and later reactivation keeps the user's edits in the boxes.
        Static bShown As Boolean

        ' mbLoad is cleared after ShowDate runs, so the list selections made inside ShowDate do
        ' not run the era handlers, and AutoCalcPeriod does not replace the given end date.
        If bShown = False Then
            ShowDate()
            bShown = True
        End If
        ' Runs on each activation, but only the first one changes anything; from then on list
        ' changes made by code also run the era handlers.
        mbLoad = False

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：OKボタン押下処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both dates are read before either is stored, so a bad end date leaves the stored start
        ' date unchanged as well.
        Try
            Dim d1 As Date
            Dim d2 As Date

            mbInputError = False
            ' GetInputDate also refreshes mstrClnd1 and mstrClnd2 from the era lists as a side
            ' effect of these reads.
            d1 = GetInputDate(0)
            d2 = GetInputDate(1)
            ' Only a date CDate2 rejects sets the flag; empty or all-zero boxes give Nothing
            ' without it, so OK accepts an empty side and stores it as no date. No message is
            ' shown here; the dialog simply stays open.
            If mbInputError = True Then Exit Sub

            mDate1 = d1
            mDate2 = d2

            ' Slot 0 is the era year, 1 the month, 2 the day, 3 the Western year; for 2023/04/01
            ' the slots get the era year, 4, 1 (Format's "01" converted to Integer) and 2023.
            mlngDate1(0) = GetJpYear(d1)
            mlngDate1(1) = DateAndTime.Month(d1)
            mlngDate1(2) = Format(d1, "dd")
            mlngDate1(3) = Integer.Parse(d1.ToString("yyyy"))

            mlngDate2(0) = GetJpYear(d2)
            mlngDate2(1) = DateAndTime.Month(d2)
            mlngDate2(2) = Format(d2, "dd")
            mlngDate2(3) = Integer.Parse(d2.ToString("yyyy"))

            mbEdit = True

            Me.Close()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：OKボタンプレビュー押下処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnOK_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnOK.PreviewKeyDown
        Try
            ' Left arrow without Shift on OK returns focus to the end date's last day box, the box
            ' that typing leaves when it moves on to OK.
            If e.KeyCode = Keys.Left And Not e.Shift Then
                txtDate12.Focus()
            End If

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：アップボタンフォーカス取得処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnUp6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp6.Enter
        ' Focus arriving on this start-day button is passed straight on to the end date's last
        ' box, so it does not stay on the button.
        txtDate12.Focus()

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：キャンセルボタン押下処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the flag changes; mDate1 and mDate2 keep any values set by Today or Delete, so
        ' GetDate1 and GetDate2 can still return those after Cancel while Edit reads False.
        mbEdit = False
        Me.Close()

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：今日の日付ボタン押下処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToday1.Click, btnToday2.Click
        Try

            ' The other side is read from its boxes first because ShowDate redraws both dates from
            ' mDate1 and mDate2; without this its unsaved digits would be replaced by the stored
            ' value. If those digits give no date, GetInputDate returns Nothing and that side is
            ' shown empty.
            If sender.Equals(btnToday1) Then
                ' Now carries the time of day as well; ShowDate and the labels use only its date
                ' parts, and OK later rebuilds the date from the digit boxes.
                mDate1 = Now
                mDate2 = GetInputDate(1)
            Else
                mDate1 = GetInputDate(0)
                mDate2 = Now
            End If
            mbEdit = True
            ShowDate()

            ' Only a new start date derives the end date; a new end date is left as set.
            If sender.Equals(btnToday1) Then
                AutoCalcPeriod()

            End If

            ' Focus moves to OK so Enter or Space presses it next.
            btnOK.Select()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：削除ボタン押下 
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete1.Click, btnDelete2.Click

        Try
            ' Nothing changes unless the user confirms with OK in the message box.
            If MessageBox.Show("入力されている日付を削除します。よろしいですか？　", "期間の入力", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
                If sender.Equals(btnDelete1) Then
                    ' Nothing is the no-date value, so ShowDate empties that side's six boxes and
                    ' leaves its labels with only the 西暦： and 和暦： prefixes.
                    mDate1 = Nothing
                Else
                    mDate2 = Nothing
                End If
                mbEdit = True
                ShowDate()
            End If
        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のクリック処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp1.Click, btnUp2.Click, btnUp3.Click, btnUp4.Click, btnUp5.Click, btnUp6.Click, btnUp7.Click, btnUp8.Click, btnUp9.Click, btnUp10.Click, btnUp11.Click, btnUp12.Click
        Dim nIndex As Integer

        ' The index comes from the button's Tag; GetBtnTag returns 0 for anything else, which the
        ' range check drops.
        nIndex = GetBtnTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            btnUp_Click(nIndex)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のクリック処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp_Click(ByVal index As Integer)

        Try
            ' One digit changes, then the side's labels are rebuilt from the boxes; only the start
            ' side also reruns AutoCalcPeriod, so stepping the end date never overwrites it.
            DateUp(index)

            If index > 6 Then
                ChangeEraLabel2()
            Else
                ChangeEraLabel1()

                AutoCalcPeriod()

            End If

            ' Focus goes back to the box that changed, so arrow keys keep stepping the same digit.
            txtDate(index).Focus()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスアップ処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUp1.MouseDown, btnUp2.MouseDown, btnUp3.MouseDown, btnUp4.MouseDown, btnUp5.MouseDown, btnUp6.MouseDown, btnUp7.MouseDown, btnUp8.MouseDown, btnUp9.MouseDown, btnUp10.MouseDown, btnUp11.MouseDown, btnUp12.MouseDown
        Dim nIndex As Integer

        ' Only a left-button press with an index from 1 to 12 starts auto-repeat.
        nIndex = GetBtnTag(sender)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If nIndex >= 1 And nIndex <= 12 Then
                btnUp_MouseDown(nIndex)
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスアップ処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp_MouseDown(ByVal index As Integer)
        Try
            ' mnIndex and mnChangeType (0 for up) tell tmr_Tick which digit to repeat and in which
            ' direction while the button is held.
            mnIndex = index
            mnChangeType = 0

            ' The arrow's color marks the held button until MouseUp restores WindowText.
            btnUp(index).ForeColor = Color.FromKnownColor(KnownColor.ActiveCaption)
            tmr.Enabled = True

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスアップ処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUp1.MouseUp, btnUp2.MouseUp, btnUp3.MouseUp, btnUp4.MouseUp, btnUp5.MouseUp, btnUp6.MouseUp, btnUp7.MouseUp, btnUp8.MouseUp, btnUp9.MouseUp, btnUp10.MouseUp, btnUp11.MouseUp, btnUp12.MouseUp
        Dim nIndex As Integer

        ' Uses the same left-button check as MouseDown, so releasing another mouse button does not
        ' stop a left-button repeat.
        nIndex = GetBtnTag(sender)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If nIndex >= 1 And nIndex <= 12 Then
                btnUp_MouseUp(nIndex)
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスアップ処理
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub btnUp_MouseUp(ByVal index As Integer)
        Try
            ' Timer off and both markers back to -1, the idle state that tmr_Tick also checks for.
            tmr.Enabled = False
            mnIndex = -1
            mnChangeType = -1
            btnUp(index).ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            ' Focus returns to the box the button steps, ready for arrow keys.
            txtDate(index).Focus()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のクリック処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown1.Click, btnDown2.Click, btnDown3.Click, btnDown4.Click, btnDown5.Click, btnDown6.Click, btnDown7.Click, btnDown8.Click, btnDown9.Click, btnDown10.Click, btnDown11.Click, btnDown12.Click
        Dim nIndex As Integer

        ' Down buttons dispatch by Tag exactly as the up buttons do.
        nIndex = GetBtnTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            btnDown_Click(nIndex)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のクリック処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown_Click(ByVal index As Integer)
        Try
            ' Mirror of btnUp_Click: step the digit down, relabel the side, and for the start side
            ' recompute the end date.
            DateDown(index)

            If index > 6 Then
                ChangeEraLabel2()
            Else
                ChangeEraLabel1()

                AutoCalcPeriod()

            End If

            ' Focus returns to the changed box so the next arrow key acts on it.
            txtDate(index).Focus()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスダウン処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDown1.MouseDown, btnDown2.MouseDown, btnDown3.MouseDown, btnDown4.MouseDown, btnDown5.MouseDown, btnDown6.MouseDown, btnDown7.MouseDown, btnDown8.MouseDown, btnDown9.MouseDown, btnDown10.MouseDown, btnDown11.MouseDown, btnDown12.MouseDown
        Dim nIndex As Integer

        nIndex = GetBtnTag(sender)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If nIndex >= 1 And nIndex <= 12 Then
                ' A left press on a valid down button starts the repeat in the down direction.
                btnDown_MouseDown(nIndex)
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスダウン処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown_MouseDown(ByVal index As Integer)
        Try
            mnIndex = index
            ' 1 makes tmr_Tick call DateDown on each tick.
            mnChangeType = 1

            btnDown(index).ForeColor = Color.FromKnownColor(KnownColor.ActiveCaption)
            tmr.Enabled = True

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスダウン処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDown1.MouseUp, btnDown2.MouseUp, btnDown3.MouseUp, btnDown4.MouseUp, btnDown5.MouseUp, btnDown6.MouseUp, btnDown7.MouseUp, btnDown8.MouseUp, btnDown9.MouseUp, btnDown10.MouseUp, btnDown11.MouseUp, btnDown12.MouseUp
        Dim nIndex As Integer

        nIndex = GetBtnTag(sender)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If nIndex >= 1 And nIndex <= 12 Then
                ' Only a left-button release ends the down repeat.
                btnDown_MouseUp(nIndex)
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のマウスダウン処理
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub btnDown_MouseUp(ByVal index As Integer)
        Try
            ' The down button's color goes back to WindowText and focus returns to its box after
            ' the repeat stops.
            tmr.Enabled = False
            mnIndex = -1
            mnChangeType = -1
            btnDown(index).ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            txtDate(index).Focus()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のエンター処理
    ' 備考：指定されたインデックスに対応する日付情報のフォーカスを設定します。
    '-------------------------------------------------------------------------------
    Private Sub txtDate1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate1.Enter, txtDate2.Enter, txtDate3.Enter, txtDate4.Enter, txtDate5.Enter, txtDate6.Enter, txtDate7.Enter, txtDate8.Enter, txtDate9.Enter, txtDate10.Enter, txtDate11.Enter, txtDate12.Enter
        Dim nIndex As Integer

        ' Tag from the text box; GetTxtDateTag gives 0 for an unexpected sender, which is ignored.
        nIndex = GetTxtDateTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            txtDate_Enter(nIndex)
        End If

    End Sub

    ''' <summary>
    ''' Static nFocusIndex remembers the last clicked box for this form, so a second click in the
    ''' same box does not select all again and leaves the caret where clicked, while a click in a
    ''' different box reselects its text.
    ''' </summary>
    Private Sub txtDate1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate1.Click, txtDate2.Click, txtDate3.Click, txtDate4.Click, txtDate5.Click, txtDate6.Click, txtDate7.Click, txtDate8.Click, txtDate9.Click, txtDate10.Click, txtDate11.Click, txtDate12.Click
        Static nFocusIndex As Integer
        Dim nIndex As Integer

        nIndex = GetTxtDateTag(sender)

        If nFocusIndex <> nIndex And nIndex >= 1 And nIndex <= 12 Then
            nFocusIndex = nIndex
            txtDate_Enter(nFocusIndex)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のエンター処理
    ' 備考：指定されたインデックスに対応する日付情報のフォーカスを設定します。
    '-------------------------------------------------------------------------------
    Private Sub txtDate_Enter(ByVal index As Integer)


        Try
            ' IME input is turned off while a box has focus, so keystrokes arrive as the single
            ' characters KeyPress checks by code.
            txtDate(index).ImeMode = Windows.Forms.ImeMode.Disable
            ' Selecting all shows the digit as ready to be replaced; KeyPress replaces the whole
            ' text anyway.
            txtDate(index).SelectAll()

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のキーダウン処理
    ' 備考：指定されたインデックスに対応する日付情報のキーダウン処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate1.KeyDown, txtDate2.KeyDown, txtDate3.KeyDown, txtDate4.KeyDown, txtDate5.KeyDown, txtDate6.KeyDown, txtDate7.KeyDown, txtDate8.KeyDown, txtDate9.KeyDown, txtDate10.KeyDown, txtDate11.KeyDown, txtDate12.KeyDown
        Dim nIndex As Integer

        ' Key handling is shared by all twelve boxes through the Tag index.
        nIndex = GetTxtDateTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            txtDate_KeyDown(nIndex, e)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のキーダウン処理
    ' 備考：指定されたインデックスに対応する日付情報のキーダウン処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate_KeyDown(ByVal index As Integer, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            ' An empty or non-numeric box ignores every key here, Up, Down and the keys otherwise
            ' passed to ControlKeyDown alike.
            If IsNumeric(txtDate(index).Text) = False Then
                Exit Sub
            End If

            ' The side's year tens box must also be filled; while it is empty, no key is handled
            ' here for any box on that side.
            If index > 6 Then
                If txtDate7.Text = "" Then
                    Exit Sub
                End If
            Else
                If txtDate1.Text = "" Then
                    Exit Sub
                End If
            End If

            ' Up and Down step the digit exactly as a button click does, including the relabel
            ' and, for the start side, AutoCalcPeriod.
            If e.KeyCode = Keys.Up Then
                btnUp_Click(index)
            ElseIf e.KeyCode = Keys.Down Then
                btnDown_Click(index)
            Else
                basKeyBoardEvents.ControlKeyDown(e, False)
            End If

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のキープレス処理
    ' 備考：指定されたインデックスに対応する日付情報のキープレス処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate1.KeyPress, txtDate2.KeyPress, txtDate3.KeyPress, txtDate4.KeyPress, txtDate5.KeyPress, txtDate6.KeyPress, txtDate7.KeyPress, txtDate8.KeyPress, txtDate9.KeyPress, txtDate10.KeyPress, txtDate11.KeyPress, txtDate12.KeyPress
        Dim nIndex As Integer

        ' KeyPress is shared by all twelve boxes through the Tag index.
        nIndex = GetTxtDateTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            txtDate_KeyPress(nIndex, e)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のキープレス処理
    ' 備考：指定されたインデックスに対応する日付情報のキープレス処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate_KeyPress(ByVal index As Integer, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Period and Backspace are left to the text box's default handling.
            If e.KeyChar = "." Or e.KeyChar = vbBack Then
                Exit Sub
            End If

            ' Each box holds one digit: an allowed digit replaces the whole text and anything else
            ' is swallowed through Handled. The range depends on the place: month tens 0 to 1, day
            ' tens 0 to 3, every other box 0 to 9.
            Select Case index
                Case 4, 6, 8, 10
                    If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                        e.Handled = True
                    Else
                        txtDate(index).Text = e.KeyChar
                        e.Handled = True
                        ' Called directly because setting Text to the digit it already holds
                        ' raises no TextChanged; this way focus still moves on. When the digit
                        ' differs, TextChanged calls txtDate_Changed as well, and both calls move
                        ' to the same next box.
                        txtDate_Changed(index)
                    End If

                Case 3, 9
                    ' Month tens accepts only 0 or 1.
                    If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("1") Then
                        e.Handled = True
                    Else
                        txtDate(index).Text = e.KeyChar
                        e.Handled = True
                        txtDate_Changed(index)
                    End If

                Case 5, 11
                    ' Day tens accepts 0 to 3; whether the day exists in the month is decided
                    ' later by CDate2 in GetInputDate.
                    If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("3") Then
                        e.Handled = True
                    Else
                        txtDate(index).Text = e.KeyChar
                        e.Handled = True
                        txtDate_Changed(index)
                    End If

                Case Else
                    ' The remaining boxes, the year digits 1, 2, 7 and the end day ones box 12,
                    ' accept any digit, the same as the first case.
                    If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                        e.Handled = True
                    Else
                        txtDate(index).Text = e.KeyChar
                        e.Handled = True
                        txtDate_Changed(index)
                    End If

            End Select

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のテキスト変更処理
    ' 備考：指定されたインデックスに対応する日付情報の変更処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate1.TextChanged, txtDate2.TextChanged, txtDate3.TextChanged, txtDate4.TextChanged, txtDate5.TextChanged, txtDate6.TextChanged, txtDate7.TextChanged, txtDate8.TextChanged, txtDate9.TextChanged, txtDate10.TextChanged, txtDate11.TextChanged, txtDate12.TextChanged
        Dim nIndex As Integer

        ' Every text change, typed or set by code, arrives here through the Tag index.
        nIndex = GetTxtDateTag(sender)

        If nIndex >= 1 And nIndex <= 12 Then
            txtDate_Changed(nIndex)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のテキスト変更処理
    ' 備考：指定されたインデックスに対応する日付情報の変更処理を行います。
    '-------------------------------------------------------------------------------
    Private Sub txtDate_Changed(ByVal index As Integer)
        Try
            ' Code that fills boxes sets mbShow, so its changes skip the correction, relabel and
            ' focus move here; DateUp, DateDown and AutoCalcPeriod run the correction themselves.
            If mbShow = True Then Exit Sub
            If index > 6 Then
                ' A pair reading 00 on the edited side is corrected to 01 before the labels are
                ' rebuilt from the boxes.
                ModifyDateZero2()

                ChangeEraLabel2()
            Else
                ModifyDateZero1()

                ChangeEraLabel1()

            End If

            ' Each box holds one digit, so a filled box is complete and focus moves on: box 6 goes
            ' to box 7, the end date's first box, and box 12 goes to OK. Typing into start boxes
            ' relabels but does not rerun AutoCalcPeriod.
            If Len(txtDate(index).Text) = 1 Then

                Select Case index
                    Case 12
                        btnOK.Focus()
                    Case Else
                        txtDate(index + 1).Select()
                End Select

            End If

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：リストボックスのキーダウン処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub lstNengo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstNengo1.KeyDown, lstNengo2.KeyDown

        ' Keys in the era lists go through the same shared handler the digit boxes use.
        basKeyBoardEvents.ControlKeyDown(e, False)

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：リストボックスの選択変更処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub lstNengo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNengo1.SelectedIndexChanged
        ' Skipped while loading, when Load and the first ShowDate set the index; afterwards any
        ' change, by the user, an era letter or ShowDate, relabels and may derive the end date.
        If mbLoad = False Then

            ChangeEraLabel1()

            AutoCalcPeriod()

        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：リストボックスの選択変更処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub lstNengo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNengo2.SelectedIndexChanged
        ' The end list only relabels; changing the end era never derives anything.
        If mbLoad = False Then
            ChangeEraLabel2()


        End If

    End Sub

    ''' <summary>
    ''' Switches both sides between full dates and year-month display.
    ''' </summary>
    Private Sub chkYearMonthStyle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkYearMonthStyle.CheckedChanged

        '-------------------------------------------------------------------------------
        ' 機能：年月表示の為、日付情報を隠す
        ' 備考：
        '-------------------------------------------------------------------------------
        If chkYearMonthStyle.Checked = True Then
            ' Hiding leaves the day boxes' text as it is: GetInputDate still reads it, so the
            ' dates built on OK keep the day the boxes held.
            btnUp5.Visible = False
            txtDate5.Visible = False
            btnDown5.Visible = False
            btnUp6.Visible = False
            txtDate6.Visible = False
            btnDown6.Visible = False
            lblDay1.Visible = False

            btnUp11.Visible = False
            txtDate11.Visible = False
            btnDown11.Visible = False
            btnUp12.Visible = False
            txtDate12.Visible = False
            btnDown12.Visible = False
            lblDay2.Visible = False

        Else
            btnUp5.Visible = True
            txtDate5.Visible = True
            btnDown5.Visible = True
            btnUp6.Visible = True
            txtDate6.Visible = True
            btnDown6.Visible = True
            lblDay1.Visible = True

            btnUp11.Visible = True
            txtDate11.Visible = True
            btnDown11.Visible = True
            btnUp12.Visible = True
            txtDate12.Visible = True
            btnDown12.Visible = True
            lblDay2.Visible = True

        End If

        '-------------------------------------------------------------------------------
        ' 機能：読み込み中は実行しない
        ' 備考：
        '-------------------------------------------------------------------------------
        If mbLoad = False Then
            ' Labels are rebuilt from the boxes so they switch between yyyy/MM/dd and yyyy/MM with
            ' the check box; ShowDate is not rerun.
            ChangeEraLabel1()

            ChangeEraLabel2()
        End If


    End Sub


    '-------------------------------------------------------------------------------
    ' 機能：ボタンタイマーイベント処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick

        ' A tick with no held button, as after MouseUp, turns the timer off instead of stepping.
        If mnChangeType < 0 Then
            tmr.Enabled = False
            Exit Sub
        End If

        If mnIndex < 0 Then
            tmr.Enabled = False
            Exit Sub
        End If

        ' Ticks only step the digit; labels and the derived end date are brought up to date by the
        ' Click the button raises when it is released.
        If mnChangeType = 0 Then
            DateUp(mnIndex)
        ElseIf mnChangeType = 1 Then
            DateDown(mnIndex)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    ' 機能：日付の表示を処理します。
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub ShowDate()

        Dim strDate As String

        Try

            ' mbShow stays set for the whole fill so each Text assignment below skips
            ' txtDate_Changed; it is cleared on both the normal and the error path.
            mbShow = True

            ' A Date equal to Nothing is Date.MinValue, the no-date value SetDate1 and Delete
            ' store.
            If mDate1 <> Nothing Then
                strDate = GetJpYear(mDate1)
            Else
                strDate = ""
            End If

            ' GetJpYear's result is split into two boxes: era year 5 shows as 0 and 5, 31 as 3 and
            ' 1. An empty or non-numeric result empties both boxes and stores 0.
            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate1(0) = CInt(strDate)
                txtDate1.Text = mlngDate1(0) \ 10
                txtDate2.Text = mlngDate1(0) Mod 10
            Else
                mlngDate1(0) = 0
                txtDate1.Text = ""
                txtDate2.Text = ""
            End If

            If mDate2 <> Nothing Then
                strDate = GetJpYear(mDate2)
            Else
                strDate = ""
            End If

            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate2(0) = CInt(strDate)
                txtDate7.Text = mlngDate2(0) \ 10
                txtDate8.Text = mlngDate2(0) Mod 10
            Else
                mlngDate2(0) = 0
                txtDate7.Text = ""
                txtDate8.Text = ""
            End If

            '開始月の表示
            If mDate1 <> Nothing Then
                ' Format gives two digits, such as "04", which CInt turns into 4 and the boxes
                ' show as 0 and 4.
                strDate = Format(mDate1, "MM")
            Else
                strDate = ""
            End If

            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate1(1) = CInt(strDate)
                txtDate3.Text = mlngDate1(1) \ 10
                txtDate4.Text = mlngDate1(1) Mod 10
            Else
                mlngDate1(1) = 0
                txtDate3.Text = ""
                txtDate4.Text = ""
            End If

            '終了月の表示
            If mDate2 <> Nothing Then
                strDate = Format(mDate2, "MM")
            Else
                strDate = ""
            End If

            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate2(1) = CInt(strDate)
                txtDate9.Text = mlngDate2(1) \ 10
                txtDate10.Text = mlngDate2(1) Mod 10
            Else
                mlngDate2(1) = 0
                txtDate9.Text = ""
                txtDate10.Text = ""
            End If

            '開始日の表示
            If mDate1 <> Nothing Then
                ' The day is split the same way: "27" becomes 2 and 7.
                strDate = Format(mDate1, "dd")
            Else
                strDate = ""
            End If

            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate1(2) = CInt(strDate)
                txtDate5.Text = mlngDate1(2) \ 10
                txtDate6.Text = mlngDate1(2) Mod 10
            Else
                mlngDate1(2) = 0
                txtDate5.Text = ""
                txtDate6.Text = ""
            End If

            '終了日の表示
            If mDate2 <> Nothing Then
                strDate = Format(mDate2, "dd")
            Else
                strDate = ""
            End If

            If Len(strDate) > 0 And IsNumeric(strDate) = True Then
                mlngDate2(2) = CInt(strDate)
                txtDate11.Text = mlngDate2(2) \ 10
                txtDate12.Text = mlngDate2(2) Mod 10
            Else
                mlngDate2(2) = 0
                txtDate11.Text = ""
                txtDate12.Text = ""
            End If

            '暦リストのインデックス取得
            If mlngShowType = 0 Then
                strDate = GetNengo(mDate1, False)
                Select Case strDate
                    Case "令和"
                        lstNengo1.SelectedIndex = 0
                    Case "平成"
                        lstNengo1.SelectedIndex = 1
                    Case "昭和"
                        lstNengo1.SelectedIndex = 2
                    Case "大正"
                        lstNengo1.SelectedIndex = 3
                    Case "明治"
                        lstNengo1.SelectedIndex = 4

                End Select

                strDate = GetNengo(mDate2, False)
                Select Case strDate
                    Case "令和"
                        lstNengo2.SelectedIndex = 0
                    Case "平成"
                        lstNengo2.SelectedIndex = 1
                    Case "昭和"
                        lstNengo2.SelectedIndex = 2
                    Case "大正"
                        lstNengo2.SelectedIndex = 3
                    Case "明治"
                        lstNengo2.SelectedIndex = 4

                End Select

            End If

            '西暦の表示
            If mDate1 <> Nothing Then

                ' Year-month mode shows the Western date as yyyy/MM and cuts the Japanese text
                ' just after the first 月, dropping the day; if the text has no 月, IndexOf gives -1
                ' and the label becomes empty.
                If chkYearMonthStyle.Checked = True Then
                    lblSeireki1.Text = "西暦：" & Format(mDate1, "yyyy/MM")
                    With lblWareki1
                        .Text = "和暦：" & GetWareki(mDate1)
                        .Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
                    End With

                Else
                    lblSeireki1.Text = "西暦：" & Format(mDate1, "yyyy/MM/dd")
                    lblWareki1.Text = "和暦：" & GetWareki(mDate1)

                End If

            Else
                ' With no start date both labels keep only their prefixes.
                lblSeireki1.Text = "西暦："
                lblWareki1.Text = "和暦："

            End If

            '西暦の表示
            If mDate2 <> Nothing Then

                If chkYearMonthStyle.Checked = True Then
                    lblSeireki2.Text = "西暦：" & Format(mDate2, "yyyy/MM")
                    With lblWareki2
                        .Text = "和暦：" & GetWareki(mDate2)
                        .Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
                    End With

                Else
                    lblSeireki2.Text = "西暦：" & Format(mDate2, "yyyy/MM/dd")
                    lblWareki2.Text = "和暦：" & GetWareki(mDate2)

                End If

            Else
                lblSeireki2.Text = "西暦："
                lblWareki2.Text = "和暦："

            End If

            mbShow = False

        Catch ex As Exception
            ' Reset on error as well, or every later keystroke would be ignored by
            ' txtDate_Changed.
            mbShow = False

        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報を取得する
    ' 備考：指定されたインデックスに対応する日付情報を取得します。
    '-------------------------------------------------------------------------------
    Private Function GetInputDate(ByVal InputType As Integer) As Date

        ' Builds one date from the era and the six boxes of one side: InputType 1 selects the end
        ' (boxes 7 to 12, lstNengo2), any other value the start. The text is era name plus year,
        ' month and day: 平成 with boxes 3 0 0 4 0 1 gives 平成30年4月1日, which CDate2 converts.
        Dim wControl As ListBox
        Dim nIndex As Integer

        Dim nYear As Integer
        Dim nMonth As Integer
        Dim nDay As Integer

        Try
            '操作クリア
            GetInputDate = Nothing
            Dim strNengo As String
            Dim strDate As String

            ' 令和 is the default, kept with type 2 or when a list has no selection.
            strNengo = "令和"

            If InputType = 1 Then
                wControl = lstNengo2
                ' Offset 6 moves every box index to the end side, so txtDate(1 + 6) is the end
                ' year tens box.
                nIndex = 6
            Else
                wControl = lstNengo1
                nIndex = 0

            End If

            If mlngShowType = 0 Then
                Select Case wControl.SelectedIndex
                    Case 0
                        strNengo = "令和"
                    Case 1
                        strNengo = "平成"
                    Case 2
                        strNengo = "昭和"
                    Case 3
                        strNengo = "大正"
                    Case 4
                        strNengo = "明治"
                End Select

                ' The chosen era name is stored for EditClnd1 or EditClnd2 on every call,
                ' including the label refreshes, not only from OK.
                If InputType = 1 Then
                    mstrClnd2 = strNengo
                Else
                    mstrClnd1 = strNengo
                End If

            ElseIf mlngShowType = 1 Then
                ' Type 1 always builds with 平成, whatever the hidden list holds.
                strNengo = "平成"

                If InputType = 1 Then
                    mstrClnd2 = strNengo
                Else
                    mstrClnd1 = strNengo
                End If

            ElseIf mlngShowType = 2 Then

            End If

            ' A pair counts only when both boxes are numeric; otherwise that part stays 0, so tens
            ' empty and ones 5 gives year 0, not 5.
            If IsNumeric(txtDate(1 + nIndex).Text) = True AndAlso IsNumeric(txtDate(2 + nIndex).Text) = True Then
                nYear = CInt(txtDate(1 + nIndex).Text) * 10 + CInt(txtDate(2 + nIndex).Text)
            End If

            If IsNumeric(txtDate(3 + nIndex).Text) = True AndAlso IsNumeric(txtDate(4 + nIndex).Text) = True Then
                nMonth = CInt(txtDate(3 + nIndex).Text) * 10 + CInt(txtDate(4 + nIndex).Text)
            End If

            If IsNumeric(txtDate(5 + nIndex).Text) = True AndAlso IsNumeric(txtDate(6 + nIndex).Text) = True Then
                nDay = CInt(txtDate(5 + nIndex).Text) * 10 + CInt(txtDate(6 + nIndex).Text)
            End If

            ' For an Integer, Nothing is 0, so no date is returned only when year, month and day
            ' are all 0 or unreadable; a partly filled side still goes to CDate2.
            If nYear = Nothing And nMonth = Nothing And nDay = Nothing Then
                GetInputDate = Nothing
                Exit Function
            End If

            Dim objDateTime As System.Globalization.CultureInfo

            objDateTime = New Globalization.CultureInfo("ja-JP")

            ' ToString drops leading zeros, so month 04 is written as 4月.
            strDate = strNengo & nYear.ToString & "年" & nMonth.ToString & "月" & nDay.ToString & "日"

            Dim datePeriod As Date

            datePeriod = CDate2(strDate)
            ' CDate2 gives no date (Date.MinValue) for a day the month lacks.
            If datePeriod = Date.MinValue Then mbInputError = True

            GetInputDate = datePeriod

        Catch ex As Exception
        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' 機能：日付情報をアップする
    ' 備考：指定されたインデックスに対応する日付情報をアップします。
    '-------------------------------------------------------------------------------
    Private Sub DateUp(ByVal index As Integer)
        Dim nIndex As Integer

        Try
            ' mbShow keeps the Text changes below from running txtDate_Changed, so a step does not
            ' move focus to the next box; the zero correction runs once at the end instead.
            mbShow = True
            ' nIndex 6 maps the partner boxes to the end side, as in GetInputDate.
            If index > 6 Then
                nIndex = 6
            Else
                nIndex = 0
            End If

            Select Case index
                ' Month tens toggles between 0 and 1, an empty box counting as 0. Moving to 1
                ' turns a ones digit above 2 into 0, so 0 5 becomes 1 0, not 15.
                Case 3, 9
                    With txtDate(index)
                        If .Text.Length <= 0 OrElse CInt(.Text) = 0 Then
                            .Text = "1"

                            If CInt(txtDate(4 + nIndex).Text) > 2 Then
                                txtDate(4 + nIndex).Text = "0"
                            End If
                        Else
                            .Text = "0"
                        End If
                    End With

                Case 4, 10
                    With txtDate(index)
                        ' Month ones cycles 0, 1, 2 when the tens box is 1 or empty, else 0 to 9:
                        ' with tens 1, 12 goes to 10; with tens 0, 09 goes to 00, which
                        ' ModifyDateZero1 below makes 01.
                        If txtDate(3 + nIndex).Text.Length <= 0 OrElse CInt(txtDate(3 + nIndex).Text) = 1 Then
                            If .Text.Length <= 0 OrElse CInt(.Text) = 2 Then
                                .Text = "0"
                            Else
                                .Text = CInt(.Text) + 1

                            End If
                        Else
                            If .Text.Length <= 0 OrElse CInt(.Text) = 9 Then
                                .Text = "0"
                            Else
                                .Text = CInt(.Text) + 1

                            End If
                        End If
                    End With

                Case 5, 11
                    With txtDate(index)

                        ' Day tens cycles 0 to 3, and reaching 3 turns a ones digit above 1 into
                        ' 0, so 2 8 becomes 3 0. The month is not consulted; CDate2 decides later
                        ' whether 30 or 31 exists.
                        If .Text.Length <= 0 OrElse (CInt(.Text) = 3) Then
                            .Text = "0"
                        Else
                            .Text = CInt(.Text) + 1

                            If CInt(.Text) = 3 Then
                                If txtDate(6 + nIndex).Text.Length > 0 AndAlso CInt(txtDate(6 + nIndex).Text) > 1 Then
                                    txtDate(6 + nIndex).Text = "0"
                                End If
                            End If
                        End If
                    End With

                Case 6, 12
                    With txtDate(index)

                        ' Day ones cycles 0 and 1 when the tens box is 3 or empty, else 0 to 9,
                        ' keeping the day at most 31.
                        If txtDate(5 + nIndex).Text.Length <= 0 OrElse CInt(txtDate(5 + nIndex).Text) = 3 Then
                            If .Text.Length <= 0 OrElse CInt(.Text) = 1 Then
                                .Text = "0"
                            Else
                                .Text = CInt(.Text) + 1

                            End If
                        Else
                            If .Text.Length <= 0 OrElse CInt(.Text) = 9 Then
                                .Text = "0"
                            Else
                                .Text = CInt(.Text) + 1

                            End If
                        End If

                    End With

                Case Else
                    With txtDate(index)
                        ' Year digits cycle 0 to 9 with no link between the pair.
                        If .Text.Length <= 0 OrElse CInt(.Text) = 9 Then
                            .Text = "0"
                        Else
                            .Text = CInt(.Text) + 1

                        End If
                    End With

            End Select

            ' Upward correction turns a 00 pair on the stepped side into 01.
            If index > 6 Then
                ModifyDateZero2()
            Else
                ModifyDateZero1()
            End If

            mbShow = False
        Catch ex As Exception
            mbShow = False
        End Try

    End Sub


    '-------------------------------------------------------------------------------
    ' 機能：日付情報をダウンする
    ' 備考：指定されたインデックスに対応する日付情報をダウンします。
    '-------------------------------------------------------------------------------
    Private Sub DateDown(ByVal index As Integer)
        Dim nIndex As Integer

        Try

            ' Same suppression of txtDate_Changed as in DateUp.
            mbShow = True
            If index > 6 Then
                nIndex = 6
            Else
                nIndex = 0
            End If

            Select Case index
                Case 3, 9
                    With txtDate(index)
                        ' Month tens toggles as in DateUp; moving to 1 clamps a ones digit above 2
                        ' to 0.
                        If .Text.Length <= 0 OrElse CInt(.Text) = 0 Then
                            .Text = "1"

                            If txtDate(4 + nIndex).Text.Length > 0 AndAlso CInt(txtDate(4 + nIndex).Text) > 2 Then
                                txtDate(4 + nIndex).Text = "0"
                            End If
                        Else
                            .Text = "0"
                        End If
                    End With

                Case 4, 10
                    With txtDate(index)
                        ' Month ones counts down 2, 1, 0 and wraps to 2 when the tens box is 1 or
                        ' empty, else 9 to 0 wrapping to 9: 10 goes to 12, and 01 goes to 00,
                        ' which ModifyDateZero1(True) makes 09.
                        If txtDate(3 + nIndex).Text.Length <= 0 OrElse CInt(txtDate(3 + nIndex).Text) = 1 Then
                            If .Text.Length <= 0 OrElse .Text = "0" Then
                                .Text = "2"
                            Else
                                .Text = CInt(.Text) - 1

                            End If
                        Else
                            If .Text.Length <= 0 OrElse .Text = "0" Then
                                .Text = "9"
                            Else
                                .Text = CInt(.Text) - 1

                            End If
                        End If

                    End With

                Case 5, 11
                    With txtDate(index)

                        ' Day tens counts down 3 to 0 and wraps from 0 to 3; the wrap turns a ones
                        ' digit above 1 into 0, so 0 5 becomes 3 0.
                        If .Text.Length <= 0 OrElse (.Text = "0") Then
                            .Text = "3"
                            If txtDate(6 + nIndex).Text.Length > 0 AndAlso CInt(txtDate(6 + nIndex).Text) > 1 Then
                                txtDate(6 + nIndex).Text = "0"
                            End If
                        Else
                            .Text = CInt(.Text) - 1
                        End If
                    End With

                Case 6, 12
                    With txtDate(index)
                        ' Day ones counts down 1, 0 and wraps to 1 when the tens box is 3 or
                        ' empty, else 9 to 0 wrapping to 9.
                        If txtDate(5 + nIndex).Text.Length <= 0 OrElse CInt(txtDate(5 + nIndex).Text) = 3 Then
                            If .Text.Length <= 0 OrElse .Text = "0" Then
                                .Text = "1"
                            Else
                                .Text = CInt(.Text) - 1

                            End If
                        Else
                            If .Text.Length <= 0 OrElse CInt(.Text) = 0 Then
                                .Text = "9"
                            Else
                                .Text = CInt(.Text) - 1

                            End If
                        End If
                    End With

                Case Else
                    With txtDate(index)
                        ' Year digits count down with 0 wrapping to 9.
                        If .Text.Length <= 0 OrElse .Text = "0" Then
                            .Text = "9"
                        Else
                            .Text = CInt(.Text) - 1

                        End If
                    End With

            End Select

            ' True makes the correction fill with 9, so stepping down from 01 lands on 09 rather
            ' than back on 01.
            If index > 6 Then
                ModifyDateZero2(True)
            Else
                ModifyDateZero1(True)
            End If

            mbShow = False
        Catch ex As Exception
            mbShow = False
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：期間自動計算処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub AutoCalcPeriod()
        Dim d1 As Date
        Dim strNengo As String
        Dim nIndex As Integer
        Dim nNenoIndex As Integer

        Try

            nNenoIndex = 6

            '自動計算しない場合は終了
            If mbAutoCallPeriod = False Then
                Exit Sub
            End If

            ' With no start date to count from (boxes empty, or a day the month lacks), the end
            ' date is left as it is.
            d1 = GetInputDate(0)
            If d1 = Nothing Then
                Exit Sub
            End If

            ' From here the end boxes are filled by code, so txtDate_Changed must skip them.
            mbShow = True
            ' The end date is one year after the start less one day: 2023/04/01 gives 2024/03/31.
            ' AddYears moves 29 February to 28 February, so 2024/02/29 gives 2025/02/27.
            d1 = d1.AddYears(1).AddDays(-1)
            strNengo = GetNengo(d1, False)

            '入力日付から積極的に暦選択する
            If mlngShowType = 0 Then

                ' The end era is selected before the boxes are filled; when mbLoad is False,
                ' lstNengo2's handler then labels a mix of the new era and the old digits, which
                ' the ChangeEraLabel2 call after the loop replaces.
                Select Case strNengo
                    Case "令和"
                        lstNengo2.SelectedIndex = 0
                    Case "平成"
                        lstNengo2.SelectedIndex = 1
                    Case "昭和"
                        lstNengo2.SelectedIndex = 2
                    Case "大正"
                        lstNengo2.SelectedIndex = 3
                    Case "明治"
                        lstNengo2.SelectedIndex = 4

                End Select

                mstrClnd2 = strNengo
            ElseIf mlngShowType = 1 Then

                ' In type 1 the hidden end list is set to 令和.
                lstNengo2.SelectedIndex = 0
            ElseIf mlngShowType = 2 Then

            End If

            ' Boxes 7 to 12 get the tens and ones of era year, month and day, Fix after division
            ' by 10 giving the tens digit: month 3 shows 0 and 3, day 31 shows 3 and 1.
            For nIndex = 7 To 12

                With txtDate(nIndex)
                    Select Case nIndex
                        Case 7
                            .Text = Fix(GetJpYear(d1) / 10)
                        Case 8
                            .Text = Fix(GetJpYear(d1) Mod 10)
                        Case 9
                            .Text = Fix(d1.Month / 10)
                        Case 10
                            .Text = Fix(d1.Month Mod 10)
                        Case 11
                            .Text = Fix(d1.Day / 10)
                        Case 12
                            .Text = Fix(d1.Day Mod 10)
                    End Select

                End With
            Next

            ' The correction fills a 00 pair with 9, as after a step down.
            ModifyDateZero2(True)

            ChangeEraLabel2()

            mbShow = False
        Catch ex As Exception
            mbShow = False
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：ゼロ補正処理(開始日) 
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub ModifyDateZero1(Optional ByVal bDateDown As Boolean = False)


        Try

            Dim strZero As String

            ' The fill digit follows the direction: 1 after typing or stepping up, 9 after
            ' stepping down, so a pair stepped down through 00 continues to 09.
            If bDateDown = True Then
                strZero = "9"
            Else
                strZero = "1"
            End If

            ' And binds tighter than Or, so a pair is corrected when both boxes read 0; only the
            ' ones box is set, giving 01 or 09. The pairs are checked in the order year, month,
            ' day.
            If txtDate1.Text.Length <= 0 And txtDate2.Text.Length <= 0 Or
             CInt(txtDate1.Text) = 0 And CInt(txtDate2.Text) = 0 Then
                txtDate2.Text = strZero
            End If

            If txtDate3.Text.Length <= 0 And txtDate4.Text.Length <= 0 Or
               CInt(txtDate3.Text) = 0 And CInt(txtDate4.Text) = 0 Then
                txtDate4.Text = strZero
            End If

            If txtDate5.Text.Length <= 0 And txtDate6.Text.Length <= 0 Or
                CInt(txtDate5.Text) = 0 And CInt(txtDate6.Text) = 0 Then
                txtDate6.Text = strZero
            End If

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：ゼロ補正処理(終了日)
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub ModifyDateZero2(Optional ByVal bDateDown As Boolean = False)

        Try

            Dim strZero As String

            ' Same rules as ModifyDateZero1, applied to boxes 7 to 12.
            If bDateDown = True Then
                strZero = "9"
            Else
                strZero = "1"
            End If

            If txtDate7.Text.Length <= 0 And txtDate8.Text.Length <= 0 Or
             CInt(txtDate7.Text) = 0 And CInt(txtDate8.Text) = 0 Then
                txtDate8.Text = strZero
            End If

            If txtDate9.Text.Length <= 0 And txtDate10.Text.Length <= 0 Or
               CInt(txtDate9.Text) = 0 And CInt(txtDate10.Text) = 0 Then
                txtDate10.Text = strZero
            End If

            If txtDate11.Text.Length <= 0 And txtDate12.Text.Length <= 0 Or
                CInt(txtDate11.Text) = 0 And CInt(txtDate12.Text) = 0 Then
                txtDate12.Text = strZero
            End If

        Catch ex As Exception
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：日付情報のタグ番号の取得処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Function GetTxtDateTag(ByVal sender As Object) As Integer
        Try
            Dim txtbox As TextBox

            txtbox = CType(sender, TextBox)
            ' Tag holds the index set in Load and converts to Integer; a sender that is not a text
            ' box returns 0, which every caller treats as out of range.
            GetTxtDateTag = txtbox.Tag

        Catch ex As Exception
            GetTxtDateTag = 0
        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' 機能：ボタンのタグ番号の取得処理
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Function GetBtnTag(ByVal sender As Object) As Integer
        Try
            Dim btn As Button

            btn = CType(sender, Button)
            ' Same as GetTxtDateTag for the up and down buttons.
            GetBtnTag = btn.Tag

        Catch ex As Exception
            GetBtnTag = 0

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' 機能：暦表示用ラベルを切り替える処理(最初の日付に設定)
    ' 備考：現在設定されている日付に対応する暦を表示します。
    '-------------------------------------------------------------------------------
    Private Sub ChangeEraLabel1()
        Dim d As Date

        ' The labels follow the boxes, not mDate1, so they show the start date as edited so far.
        d = GetInputDate(0)

        ' No date (empty boxes, all zeros or a day the month lacks) leaves the previous labels in
        ' place.
        If d = Nothing Then Exit Sub

        If IsDate2(d) = True Then

            '現在設定されている日付から年月日を取得して暦の名称を取得し
            'ラベルに表示します。

            If chkYearMonthStyle.Checked = True Then
                ' Same label format as ShowDate: yyyy/MM and Japanese text cut after 月 in
                ' year-month mode, full dates otherwise.
                lblSeireki1.Text = "西暦：" & Format(d, "yyyy/MM")
                With lblWareki1
                    .Text = "和暦：" & GetWareki(d)
                    .Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
                End With
            Else

                lblSeireki1.Text = "西暦：" & Format(d, "yyyy/MM/dd")
                lblWareki1.Text = "和暦：" & GetWareki(d)

            End If


        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：暦表示用ラベルを切り替える処理(最後の日付に設定)
    ' 備考：現在設定されている日付に対応する暦を表示します。
    '-------------------------------------------------------------------------------
    Private Sub ChangeEraLabel2()
        Dim d As Date

        ' Same as ChangeEraLabel1 for the end boxes and labels; no date leaves the end labels as
        ' they were.
        d = GetInputDate(1)

        If d = Nothing Then Exit Sub

        If IsDate2(d) = True Then

            '現在設定されている日付から年月日を取得して暦の名称を取得し
            'ラベルに表示します。

            If chkYearMonthStyle.Checked = True Then
                lblSeireki2.Text = "西暦：" & Format(d, "yyyy/MM")
                With lblWareki2
                    .Text = "和暦：" & GetWareki(d)
                    .Text = Strings.Left(.Text, .Text.IndexOf("月") + 1)
                End With

            Else
                lblSeireki2.Text = "西暦：" & Format(d, "yyyy/MM/dd")
                lblWareki2.Text = "和暦：" & GetWareki(d)

            End If

        End If

    End Sub

End Class
