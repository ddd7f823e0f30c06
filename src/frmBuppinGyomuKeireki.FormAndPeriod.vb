' Partial form that lists BUPPIN or GYOMU history records for one customer in
' dgvBuppinGyomuKeirekiData, filters them by a From/To period and switches the contract-price
' header between two units. Callers set CustID, ColCode and the sheet type through SetTargetTable
' before the form loads, because Load and the filter read MakeSheet and tblName_KEIREKIDATA. Load
' runs with bLoad set, which mutes the change handlers. It converts stored dates, loads the rows,
' applies the saved period and unit, and sets the default sort keys. After load, each edit to the
' period boxes or unit buttons sets bEdit, and FormClosing offers to save. CurrentPoint is shared
' by the scroll handlers and Resize so the panel keeps its scroll position across resizes.
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    '列コードの設定
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' ReDim makes ColCode one longer than count: for count 3 it holds indexes 0 to 3, with 0
        ' to 2 copied and 3 left at zero. If iColCode has fewer than count entries, the exception
        ' is swallowed and the remaining entries stay zero.
        Try
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '作成する一覧表と対象テーブルの設定（1:物品納入経歴書 2:業務委託経歴書）
    Public Function SetTargetTable(ByVal KeirekiType As Integer) As Boolean
        ' Any value other than BUPPIN or GYOMU returns False and leaves both MakeSheet and the
        ' target table unchanged.
        Select Case KeirekiType
            Case BUPPIN
                tblName_KEIREKIDATA = tblName_BUPPINNONYU
            Case GYOMU
                tblName_KEIREKIDATA = tblName_GYOMUITAKU
            Case Else
                Return False
        End Select
        MakeSheet = KeirekiType
        Return True
    End Function

    Private Sub frmBuppinGyomuKeireki_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' bLoad stays True until the end of Load, so the TextChanged, CheckedChanged and
            ' Resize handlers do nothing while controls are filled.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False
            bDoubleClick = False
            bKeyPress = False
            bPressCellCheck = False
            bEditPrice = False
            bDrag = False
            bUsedF4 = False

            ' Shrinks the form to the primary screen's working area if its designed size is
            ' larger; the form is never enlarged.
            Dim cArea As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            If Me.Width > cArea.Width Then Me.Width = cArea.Width
            If Me.Height > cArea.Height Then Me.Height = cArea.Height

            ' The plain title is kept in sDlgTitle before the file information is appended to the
            ' caption.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            InitMnu()
            InitTlb()
            InitContMnu()
            InitPnlSheet()

            rdoSenYen.Checked = True
            rdoYen.Checked = False

            ' Dates are converted in both history tables and the system option table, whatever
            ' sheet type was chosen, before any rows are read.
            Using oConvDate As New ConvertErrorDate
                oConvDate.CustID = Me.CustID
                oConvDate.ConvertDate(tblName_BUPPINNONYU)
                oConvDate.ConvertDate(tblName_GYOMUITAKU)
                oConvDate.ConvertDate(tblName_SYSTEM_OPTION)

                oConvDate.ConvertDateString(tblName_BUPPINNONYU, "ContractDate")
                oConvDate.ConvertDateString(tblName_GYOMUITAKU, "ContractDate")
            End Using

            ' A failed read only shows a message; loading continues with whatever rows the grid
            ' holds.
            If LoadBuppinGyomuKeirekiData() = False Then
                If MakeSheet = BUPPIN Then
                    MessageBox.Show("物品納入経歴のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf MakeSheet = GYOMU Then
                    MessageBox.Show("業務委託経歴のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                End If
            End If

            ' Mono makes the form's BindingContext only when it is first asked for (by the first
            ' prefecture cell edited) and then rebinds the grid, which moves the current cell to the
            ' top left, so the typing that follows overwrote the first row. It is made here instead.
            Me.BindingContext = New BindingContext()
            ' Clears the current cell so no row starts out selected.
            dgvBuppinGyomuKeirekiData.CurrentCell = Nothing

            ' The period filter runs only when the saved period and unit were read successfully.
            If LoadViewPeriod_YenUnit() = False Then
                MessageBox.Show("表示期間・契約金額の入力単位を読み込めませんでした。　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            Else
                ShowKeirekiInPeriod()
            End If

            ' The first sort key is ascending and the second, column 3, is descending; when the
            ' sheet type is unknown both are -1 with no direction.
            If MakeSheet = BUPPIN Then
                SortKeys(0) = 4 : SortKeys(1) = 3
                SortDirections(0) = SortOrder.Ascending
                SortDirections(1) = SortOrder.Descending
            ElseIf MakeSheet = GYOMU Then
                SortKeys(0) = 5 : SortKeys(1) = 3
                SortDirections(0) = SortOrder.Ascending
                SortDirections(1) = SortOrder.Descending
            Else
                SortKeys(0) = -1 : SortKeys(1) = -1
                SortDirections(0) = SortOrder.None
                SortDirections(1) = SortOrder.None
            End If

            ' The header is set here because setting the radio buttons above, while bLoad was
            ' True, did not run ShowItakuPrice.
            ShowItakuPrice()
            bLoad = False

        Catch exp As System.Exception

            ' Any load error is shown and closes the form without saving, so a half-loaded list
            ' never replaces the stored one.
            bLoad = False
            MessageBox.Show("画面の初期化中にエラーが発生しました。　" & vbCrLf & exp.Message, _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Clearing bEdit before Close makes FormClosing skip the save question.
            bEdit = False
            Me.Close()
        End Try

    End Sub

    Private Sub frmBuppinGyomuKeireki_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim dlgRet As System.Windows.Forms.DialogResult

        ' Commits a value still in a cell editor before bEdit is checked, so it is part of what
        ' may be saved.
        dgvBuppinGyomuKeirekiData.EndEdit()
        If bEdit = True Then
            dlgRet = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dlgRet = Windows.Forms.DialogResult.Yes Then
                ' Yes closes only if SaveData succeeds, No closes and discards the changes, and
                ' Cancel keeps the form open.
                If Not SaveData() Then e.Cancel = True
            ElseIf dlgRet = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If


    End Sub

    Private Sub frmBuppinGyomuKeireki_ResizeBegin(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin

        ' AutoScrollPosition reads back as negative offsets; Resize negates CurrentPoint when
        ' restoring it.
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    Private Sub frmBuppinGyomuKeireki_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim s As Integer

        Try
            ' Skipped while minimized, when the client area collapses, and during Load.
            If (Me.WindowState = FormWindowState.Minimized) Or (bLoad = True) Then Exit Sub

            ' Auto-scroll is off while the panels move and is turned back on at the end, after
            ' which the saved position is restored.
            pnlBase.AutoScroll = False
            With pnlSheet
                s = .Height
                ' When maximized the sheet takes MaxPnlSheetHeight, capped at pnlBase height minus
                ' 40. Otherwise it fills pnlBase minus 40, with a floor of 420 and, when
                ' MaxPnlSheetHeight is positive, that value as a ceiling: pnlBase 700 gives 660
                ' (or 600 if the maximum is 600), and pnlBase 400 gives 420.
                If Me.WindowState = FormWindowState.Maximized Then
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then
                        .Height = pnlBase.Height - 40
                    End If
                Else
                    .Height = pnlBase.Height - 40
                    If .Height < 420 Then
                        .Height = 420
                    Else
                        If MaxPnlSheetHeight > 0 Then
                            If .Height > MaxPnlSheetHeight Then
                                .Height = MaxPnlSheetHeight
                            End If
                        End If
                    End If
                End If
                pnlShadow.Height = .Height

                ' The grid grows or shrinks by the same amount as the sheet, and both buttons stay
                ' 20 below it.
                dgvBuppinGyomuKeirekiData.Height = dgvBuppinGyomuKeirekiData.Height + (.Height - s)
                btnCopyJissekiFormat.Top = dgvBuppinGyomuKeirekiData.Bottom + 20
                btnOutputExcel.Top = dgvBuppinGyomuKeirekiData.Bottom + 20

                ' The sheet is centred when 40 or more pixels are spare, otherwise pinned at 20:
                ' pnlBase width 1000 with sheet width 800 gives Left 100.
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
                ' When one axis is centred and the other pinned, the centred one moves 8 pixels
                ' back; when both are pinned the sheet sits at 10,10.
                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow panel follows the sheet, offset 10 right and 10 down.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub pnlBase_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll

        ' Kept current on every scroll so the next Resize restores where the user was.
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    Private Sub pnlBase_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel

        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    Private Sub textBox_Enter(sender As Object, e As System.EventArgs) Handles txtFromDate.Enter, txtToDate.Enter
        Dim wTextBox As TextBox

        Try
            wTextBox = CType(sender, TextBox)
            With wTextBox
                ' IME is turned off for date entry, and the old text is saved so Leave can restore
                ' it when the new text does not convert.
                .ImeMode = ImeMode.Off
                sOldDate = .Text
                .SelectAll()
            End With

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub textBox_Leave(sender As Object, e As System.EventArgs) Handles txtFromDate.Leave, txtToDate.Leave
        Dim wTextBox As TextBox

        Try
            wTextBox = CType(sender, TextBox)
            With wTextBox

                ' An emptied box refilters at once, which drops that bound from the period.
                If Len(.Text) <= 0 Then
                    ShowKeirekiInPeriod()
                    Exit Sub
                End If

                ' An empty conversion result is treated as an invalid date: the previous text
                ' returns and the filter is not rerun.
                .Text = ChangeJpDateShort(.Text)

                If Len(.Text) <= 0 Then
                    .Text = sOldDate
                Else
                    ShowKeirekiInPeriod()
                End If
            End With

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub ShowKeirekiInPeriod()
        Dim bEmptyDate As Boolean
        Dim dKeirekiDate As DateTime

        Dim n As Integer
        Dim Include As Boolean

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            With dgvBuppinGyomuKeirekiData
                ' With no valid date in either box, every row is shown. In both branches the loop
                ' stops at Count - 2, so the last grid row is never touched.
                If (IsDate2(txtFromDate.Text) = False) And (IsDate2(txtToDate.Text) = False) Then
                    For n = 0 To .Rows.Count - 2
                        .Rows(n).Visible = True
                    Next
                Else
                    For n = 0 To .Rows.Count - 2
                        dKeirekiDate = Nothing
                        ' bEmptyDate ends up True only when the date cell has text. Rows whose
                        ' date cell is empty skip every period check and stay visible.
                        bEmptyDate = True
                        Include = False

                        If MakeSheet = BUPPIN Then
                            If Len(CStr(.Rows(n).Cells("4").Value)) <= 0 Then
                                bEmptyDate = False
                            End If
                            If bEmptyDate Then
                                If IsDate2(.Rows(n).Cells("4").Value) Then
                                    dKeirekiDate = CDate2(.Rows(n).Cells("4").Value)
                                End If
                            End If

                            ' When the flag column holds "1", dates are compared by whole months
                            ' instead of days.
                            If CStr(.Rows(n).Cells("7").Value) = "1" Then
                                Include = True
                            End If
                        ElseIf MakeSheet = GYOMU Then
                            If Len(CStr(.Rows(n).Cells("14").Value)) <= 0 Then
                                bEmptyDate = False
                            End If
                            If bEmptyDate Then
                                If IsDate2(.Rows(n).Cells("14").Value) Then
                                    dKeirekiDate = CDate2(.Rows(n).Cells("14").Value)
                                End If
                            End If

                            If CStr(.Rows(n).Cells("18").Value) = "1" Then
                                Include = True
                            End If
                        Else
                            ' With an unknown sheet type the loop exits on its first row and
                            ' leaves visibility as it was.
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            Exit Sub
                        End If

                        .Rows(n).Visible = True
                        If bEmptyDate Then
                            ' Text that is not a date leaves dKeirekiDate at its default, and the
                            ' row stays hidden, because the later checks only ever hide rows.
                            If dKeirekiDate = Nothing Then
                                .Rows(n).Visible = False
                            End If

                            'FromDate
                            If IsDate2(txtFromDate.Text) Then
                                If Include Then
                                    ' A record dated the 1st of the same month as a From date on
                                    ' the 15th stays visible when compared by month (difference
                                    ' 0). By day the difference is 14, so the row is hidden.
                                    If DateDiff(DateInterval.Month, dKeirekiDate, CDate2(txtFromDate.Text)) > 0 Then
                                        .Rows(n).Visible = False
                                    End If
                                Else
                                    If DateDiff(DateInterval.Day, dKeirekiDate, CDate2(txtFromDate.Text)) > 0 Then
                                        .Rows(n).Visible = False
                                    End If
                                End If
                            End If

                            'ToDate
                            If IsDate2(txtToDate.Text) Then
                                If Include Then
                                    ' A record later than the To date is hidden once it falls into
                                    ' a later month (month mode) or on a later day (day mode).
                                    If DateDiff(DateInterval.Month, CDate2(txtToDate.Text), dKeirekiDate) > 0 Then
                                        .Rows(n).Visible = False
                                    End If
                                Else
                                    If DateDiff(DateInterval.Day, CDate2(txtToDate.Text), dKeirekiDate) > 0 Then
                                        .Rows(n).Visible = False
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch exp As System.Exception

            ' The cursor is reset on error too; rows already processed keep the visibility set so
            ' far.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub


    Private Sub textBox_Click(sender As Object, e As System.EventArgs) Handles txtFromDate.Click, txtToDate.Click

        ' The Static variable remembers the last box clicked across calls, so text is selected
        ' only on the first click after switching boxes, and later clicks can place the caret.
        Static sLastTextBoxName As String
        Dim wTextBox As TextBox

        Try
            wTextBox = CType(sender, TextBox)
            With wTextBox
                If .Name <> sLastTextBoxName Then
                    sLastTextBoxName = .Name
                    .SelectAll()
                End If
            End With

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub textBox_DoubleClick(sender As Object, e As System.EventArgs) Handles txtFromDate.DoubleClick, txtToDate.DoubleClick
        Dim wTextBox As TextBox

        Try
            wTextBox = CType(sender, TextBox)
            With wTextBox
                ' Double-click opens SelectDate with the current text and writes its converted
                ' result back, which raises TextChanged and sets bEdit.
                .Text = ConvertToDateFromNumShort(SelectDate(wTextBox.Text, 0, 0, 0, False))
            End With

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub textBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToDate.KeyDown, txtFromDate.KeyDown

        ' Key navigation for the date boxes goes through ControlKeyDown.
        ControlKeyDown(e, True)

    End Sub

    Private Sub textBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress, txtFromDate.KeyPress

        ' Enter and Escape are marked handled so they do not reach the text box as typed
        ' characters.
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) _
            OrElse (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape)) Then
            e.Handled = True
        End If

    End Sub

    Private Sub textBox_TextChanged(sender As Object, e As System.EventArgs) Handles txtToDate.TextChanged, txtFromDate.TextChanged

        ' Every text change after load counts as an edit, including changes made by Leave and
        ' DoubleClick.
        If bLoad = False Then bEdit = True

    End Sub

    Private Sub rdoSenYen_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoSenYen.CheckedChanged
        ' Switching units fires CheckedChanged on both buttons, so only the newly checked one
        ' acts, and the header is updated once.
        If (rdoSenYen.Checked = True) And (bLoad = False) Then
            ShowItakuPrice()
            bEdit = True
        End If
    End Sub

    Private Sub rdoYen_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoYen.CheckedChanged
        If (rdoYen.Checked = True) And (bLoad = False) Then
            ShowItakuPrice()
            bEdit = True
        End If
    End Sub

    Private Sub ShowItakuPrice()

        Try
            ' The header of the sheet type's price column is replaced, and Refresh redraws it at
            ' once. Header text is the only thing changed here.
            If rdoSenYen.Checked Then
                If MakeSheet = BUPPIN Then
                    dgvBuppinGyomuKeirekiData.Columns(COL_BUPPIN_ITAKUPRICE).HeaderText = "契約金額" & vbCrLf & "　　　（千円）"
                ElseIf MakeSheet = GYOMU Then
                    dgvBuppinGyomuKeirekiData.Columns(COL_GYOMU_ITAKUPRICE).HeaderText = "契約金額" & vbCrLf & "　　　（千円）"
                Else
                    Exit Sub
                End If
                Me.Refresh()
            ElseIf rdoYen.Checked Then
                If MakeSheet = BUPPIN Then
                    dgvBuppinGyomuKeirekiData.Columns(COL_BUPPIN_ITAKUPRICE).HeaderText = "契約金額（円）"
                ElseIf MakeSheet = GYOMU Then
                    dgvBuppinGyomuKeirekiData.Columns(COL_GYOMU_ITAKUPRICE).HeaderText = "契約金額（円）"
                Else
                    Exit Sub
                End If
                Me.Refresh()
            End If

        Catch exp As System.Exception

        End Try

    End Sub

    Private Sub radioButton_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rdoSenYen.KeyDown, rdoYen.KeyDown

        ' Key handling for the unit buttons goes through EnterKeyDown.
        EnterKeyDown(e)

    End Sub

    Private Sub btnInputShinseisha_Click(sender As Object, e As System.EventArgs) Handles btnInputShinseisha.Click

        ' Passes the customer ID set through SetCustID.
        InputShinseishaData(CustID, "", 0)

    End Sub

End Class
