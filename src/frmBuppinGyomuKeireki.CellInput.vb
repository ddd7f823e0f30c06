' Handles the editing grid dgvBuppinGyomuKeirekiData on a form whose layout depends on MakeSheet:
' it formats amount and date cells for display, sets the IME mode for the column being entered and
' filters keys typed into the amount columns. Keystrokes are caught by the editing-control
' PreviewKeyDown handlers, which record the key in the shared PressKey field. SelectionChanged
' then consumes PressKey to move the cell and calls DispCell. DispCell scrolls the outer panel
' pnlBase so the target cell is visible, skipping cells painted SystemColors.AppWorkspace.
' DispCell stores the resulting scroll position in CurrentPoint, and CellEnter restores pnlBase to
' that position.
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two sheet types share this grid, so the column codes tested depend on MakeSheet. Amount
    ''' cells are rewritten only when they hold a non-null numeric value. Date cells are rewritten
    ''' only when their paired 確認 column holds "1" and IsDate2 accepts the value. Setting
    ''' FormattingApplied tells the grid that e.Value is final; any cell not matched keeps the
    ''' grid's default formatting.
    ''' </summary>
    Private Sub dgvBuppinGyomuKeirekiData_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvBuppinGyomuKeirekiData.CellFormatting

        Try

            Select Case MakeSheet

                Case BuppinGyomuKeirekiCodes.GyomuKeireki.業務経歴

                    If Not e.Value Is Nothing AndAlso dgvBuppinGyomuKeirekiData.Columns(e.ColumnIndex).Name = CStr(BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.業務請負収入) AndAlso IsNumeric(e.Value) Then

                        ' bEditPrice selects plain digits without separators when True, for
                        ' example for editing, and "#,##0" grouping otherwise. rdoYen selects the
                        ' scale in both modes.
                        If bEditPrice = True Then
                            ' With rdoYen checked, the stored value is multiplied by 1000 and
                            ' truncated with Fix. For example, 12.3456 becomes 12345.6, then
                            ' 12345, and displays as "12,345" when grouping is on. Otherwise the
                            ' value goes through mdlMathFunction.Round with 0 digits.
                            If rdoYen.Checked = True Then
                                e.Value = (Fix(CDec(e.Value) * 1000)).ToString
                            Else
                                e.Value = mdlMathFunction.Round(Convert.ToDouble(CDec(e.Value)), 0).ToString
                            End If
                        Else
                            If rdoYen.Checked = True Then
                                e.Value = (Fix(CDec(e.Value) * 1000)).ToString("#,##0")
                            Else
                                e.Value = mdlMathFunction.Round(Convert.ToDouble(CDec(e.Value)), 0).ToString("#,##0")
                            End If

                        End If

                        e.FormattingApplied = True

                    Else

                        ' The Select compares the column name against the enum codes directly,
                        ' while the amount test above it converts the code with CStr first.
                        Select Case dgvBuppinGyomuKeirekiData.Columns(e.ColumnIndex).Name
                            Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.開始年月

                                ' The date is reformatted only when the 開始年月確認 cell in the same
                                ' row reads "1". The text is GetNengo's result, then GetJpYear
                                ' padded to two digits, a slash and the two-digit month. For
                                ' example, if GetJpYear returns 5 for a March date, the text is
                                ' the GetNengo result followed by "05/03".
                                If CStr(dgvBuppinGyomuKeirekiData.Item(CStr(BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.開始年月確認), e.RowIndex).Value) = "1" Then

                                    If IsDate2(e.Value) Then
                                        Dim setDate As Date = CDate2(e.Value)
                                        e.Value = String.Format(GetNengo(setDate, True) & "{0:00}/{1:MM}", GetJpYear(setDate), setDate)
                                        e.FormattingApplied = True
                                    End If
                                End If

                            Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.終了年月

                                ' Same rule as the start date, gated by 終了年月確認.
                                If CStr(dgvBuppinGyomuKeirekiData.Item(CStr(BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.終了年月確認), e.RowIndex).Value) = "1" Then
                                    If IsDate2(e.Value) Then
                                        Dim setDate As Date = CDate2(e.Value)
                                        e.Value = String.Format(GetNengo(setDate, True) & "{0:00}/{1:MM}", GetJpYear(setDate), setDate)
                                        e.FormattingApplied = True
                                    End If
                                End If
                        End Select


                    End If

                ' The その他業種の経歴 sheet repeats the amount logic on その他業務請負収入, with the same
                ' bEditPrice and rdoYen branches.
                Case BuppinGyomuKeirekiCodes.GyomuKeireki.その他業種の経歴
                    If Not e.Value Is Nothing AndAlso dgvBuppinGyomuKeirekiData.Columns(e.ColumnIndex).Name = CStr(BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他業務請負収入) AndAlso IsNumeric(e.Value) Then

                        If bEditPrice = True Then
                            If rdoYen.Checked = True Then
                                e.Value = (Fix(CDec(e.Value) * 1000)).ToString
                            Else
                                e.Value = mdlMathFunction.Round(Convert.ToDouble(CDec(e.Value)), 0).ToString
                            End If
                        Else
                            If rdoYen.Checked = True Then
                                e.Value = (Fix(CDec(e.Value) * 1000)).ToString("#,##0")
                            Else
                                e.Value = mdlMathFunction.Round(Convert.ToDouble(CDec(e.Value)), 0).ToString("#,##0")
                            End If

                        End If

                        e.FormattingApplied = True

                    Else

                        ' This sheet has a third date column, その他年月, and each of its three date
                        ' columns has its own 確認 gate.
                        Select Case dgvBuppinGyomuKeirekiData.Columns(e.ColumnIndex).Name
                            Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他開始年月

                                If CStr(dgvBuppinGyomuKeirekiData.Item(CStr(BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他開始年月確認), e.RowIndex).Value) = "1" Then

                                    If IsDate2(e.Value) Then
                                        Dim setDate As Date = CDate2(e.Value)
                                        e.Value = String.Format(GetNengo(setDate, True) & "{0:00}/{1:MM}", GetJpYear(setDate), setDate)
                                        e.FormattingApplied = True
                                    End If
                                End If

                            Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他終了年月

                                If CStr(dgvBuppinGyomuKeirekiData.Item(CStr(BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他終了年月確認), e.RowIndex).Value) = "1" Then
                                    If IsDate2(e.Value) Then
                                        Dim setDate As Date = CDate2(e.Value)
                                        e.Value = String.Format(GetNengo(setDate, True) & "{0:00}/{1:MM}", GetJpYear(setDate), setDate)
                                        e.FormattingApplied = True
                                    End If
                                End If

                            Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他年月

                                ' その他年月 is gated by その他年月確認 and formatted with the same
                                ' era-year/month pattern as the other date columns.
                                If CStr(dgvBuppinGyomuKeirekiData.Item(CStr(BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他年月確認), e.RowIndex).Value) = "1" Then
                                    If IsDate2(e.Value) Then
                                        Dim setDate As Date = CDate2(e.Value)
                                        e.Value = String.Format(GetNengo(setDate, True) & "{0:00}/{1:MM}", GetJpYear(setDate), setDate)
                                        e.FormattingApplied = True
                                    End If
                                End If
                        End Select


                    End If
            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The IME mode is set on the whole grid each time a cell is entered, so it follows the current
    ''' column. The 郵便番号 and 所在地 columns get Hiragana, amount and 確認 columns get Disable, and date
    ''' columns get Off. Columns not listed keep whatever mode the previous cell left.
    ''' </summary>
    Private Sub dgvBuppinGyomuKeirekiData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellEnter

        Try
            'ime
            Dim dgv As DataGridView = CType(sender, DataGridView)

            With dgv

                Select Case .Columns(e.ColumnIndex).Name
                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.郵便番号

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.所在地語句１

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.所在地県名

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.業務請負収入

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.開始年月

                        .ImeMode = ImeMode.Off

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.終了年月

                        .ImeMode = ImeMode.Off

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.開始年月確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.終了年月確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.金額確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他郵便番号

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他所在地語句１

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他所在地県名

                        .ImeMode = ImeMode.Hiragana

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他業務請負収入

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他開始年月

                        .ImeMode = ImeMode.Off

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他終了年月

                        .ImeMode = ImeMode.Off

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他年月

                        .ImeMode = ImeMode.Off

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他開始年月確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他終了年月確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他年月確認

                        .ImeMode = ImeMode.Disable

                    Case BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他金額確認

                        .ImeMode = ImeMode.Disable

                End Select
            End With

            ' AutoScrollPosition reads back as negative offsets but must be set with positive
            ' ones, so CurrentPoint is negated. For example, a stored CurrentPoint of (-120, -40)
            ' is set as (120, 40). This returns the panel to the position DispCell last recorded
            ' after the grid takes focus.
            Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBuppinGyomuKeirekiData.CellLeave
        ' bPressCellCheck is cleared every time any cell is left.
        bPressCellCheck = False
    End Sub

    '' =========================================================================================================================================
    Private Sub dgvBuppinGyomuKeirekiData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvBuppinGyomuKeirekiData.EditingControlShowing

        '入力キャンセルイベント
        Try


            ' The grid can hand back the same editing control for later cells. Removing each
            ' handler before adding it keeps exactly one subscription, so each key is handled
            ' once. RemoveHandler on a handler that is not attached does nothing.
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                '編集コントロール
                Dim tbox As DataGridViewTextBoxEditingControl = _
                    CType(e.Control, DataGridViewTextBoxEditingControl)

                RemoveHandler tbox.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                AddHandler tbox.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                RemoveHandler tbox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler tbox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress

            End If

            '# combobox
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                '編集コントロール
                Dim cbox As DataGridViewComboBoxEditingControl = _
                    CType(e.Control, DataGridViewComboBoxEditingControl)

                RemoveHandler cbox.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                AddHandler cbox.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown

                ' DropDown style lets the user type into combo box cells as well as pick from the
                ' list.
                cbox.DropDownStyle = ComboBoxStyle.DropDown
            End If

        Catch ex As Exception
        End Try

    End Sub

#Region "  Controll  "
    ''=============================================================================================================
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)

        'Return Key

        PressKey = BuppinGyomuKeirekiCodes.PressKey.None

        'Return
        If e.KeyCode = Keys.Enter And Not e.Shift Then


            ' Enter without Shift is turned into a move to the right. The grid's own Enter
            ' handling moves down a row, so {Up} is sent first to return to the original row, then
            ' {Tab}. On the last row no {Up} is sent.
            With dgvBuppinGyomuKeirekiData

                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    System.Windows.Forms.SendKeys.Send("{Up}")
                End If

                System.Windows.Forms.SendKeys.Send("{Tab}")

            End With

        ElseIf Not e.Shift And e.KeyCode = Keys.Right Then
            ' Arrow and Tab keys without Shift, and Shift+Tab, only set PressKey here. Other Shift
            ' combinations fall through and leave PressKey as None.
            PressKey = BuppinGyomuKeirekiCodes.PressKey.Right

        ElseIf Not e.Shift And e.KeyCode = Keys.Left Then
            PressKey = BuppinGyomuKeirekiCodes.PressKey.Left

        ElseIf Not e.Shift And e.KeyCode = Keys.Up Then
            PressKey = BuppinGyomuKeirekiCodes.PressKey.Up

        ElseIf Not e.Shift And e.KeyCode = Keys.Down Then
            PressKey = BuppinGyomuKeirekiCodes.PressKey.Down

        ElseIf Not e.Shift And e.KeyCode = Keys.Tab Then
            PressKey = BuppinGyomuKeirekiCodes.PressKey.Tab

        ElseIf e.Shift And e.KeyCode = Keys.Tab Then
            PressKey = BuppinGyomuKeirekiCodes.PressKey.ShiftTab

        ElseIf e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            'Delete/BackSpace
            bKeyPress = True

        End If

    End Sub

    ''' <summary>
    ''' First marks bKeyPress for any typed character except carriage return, tab, the apostrophe
    ''' and codes 37, 38 and 40. It then restricts the amount columns of both sheets to digits, the
    ''' period and code 8.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        If e.KeyChar <> ControlChars.Cr And e.KeyChar <> ControlChars.Tab And e.KeyChar <> "'"c Then
            If e.KeyChar <> ChrW(37) And e.KeyChar <> ChrW(38) And e.KeyChar <> ChrW(40) Then
                bKeyPress = True
            End If

        End If

        With dgvBuppinGyomuKeirekiData.CurrentCell

            ' The digit filter applies to the amount columns only. Other columns accept any
            ' character.
            If .OwningColumn.Name = CStr(BuppinGyomuKeirekiCodes.BuppinGyomuKeirekiData.業務請負収入) Or .OwningColumn.Name = CStr(BuppinGyomuKeirekiCodes.SonotaBuppinGyomuKeirekiData.その他業務請負収入) Then

                Dim AscCode As Integer
                ' AscCode is 1 for a non-digit and 0 for a digit.
                If Asc(e.KeyChar) < 48 OrElse Asc(e.KeyChar) > 57 Then
                    AscCode = 1
                Else
                    AscCode = 0
                End If

                '数字以外の場合キャンセルする
                If ((AscCode And e.KeyChar <> "."c) And e.KeyChar <> ChrW(8)) Then
                    e.Handled = True
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' The combo box version of the text box key hook. Up and Down are not recorded, so those keys
    ''' stay with the combo box.
    ''' </summary>
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)

        Try

            PressKey = BuppinGyomuKeirekiCodes.PressKey.None

            Dim dgv As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)

            If e.KeyCode = Keys.Enter And Not e.Shift Then
                ' While the list is dropped down, Enter is left to the combo box to confirm the
                ' item. Only a closed combo box turns Enter into the same {Up}{Tab} move as the
                ' text box.
                If Not dgv.DroppedDown Then
                    With dgvBuppinGyomuKeirekiData

                        If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                            System.Windows.Forms.SendKeys.Send("{Up}")
                        End If

                        System.Windows.Forms.SendKeys.Send("{Tab}")

                    End With

                End If
            ElseIf Not e.Shift And e.KeyCode = Keys.Right Then
                PressKey = BuppinGyomuKeirekiCodes.PressKey.Right

            ElseIf Not e.Shift And e.KeyCode = Keys.Left Then
                PressKey = BuppinGyomuKeirekiCodes.PressKey.Left

            ElseIf Not e.Shift And e.KeyCode = Keys.Tab Then
                PressKey = BuppinGyomuKeirekiCodes.PressKey.Tab
            ElseIf e.Shift And e.KeyCode = Keys.Tab Then
                PressKey = BuppinGyomuKeirekiCodes.PressKey.ShiftTab

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the grid has moved to a new cell and acts once on the key recorded in PressKey.
    ''' bUsedF4 is cleared on every selection change.
    ''' </summary>
    Private Sub dgvBuppinGyomuKeirekiData_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvBuppinGyomuKeirekiData.SelectionChanged

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            bUsedF4 = False

            'Right
            If PressKey = BuppinGyomuKeirekiCodes.PressKey.Right Then

                ' PressKey is reset before SendKeys and the MoveCell call. Any selection change
                ' they cause therefore sees None and does not repeat the move.
                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                ' Arrow moves clear bPressTab, so DispCell is called at the end with no tab offset
                ' to bring the current cell into view.
                bPressTab = False

                System.Windows.Forms.SendKeys.Send("{Right}")
                MoveCellRight(dgv, True)


                'Left
            ElseIf PressKey = BuppinGyomuKeirekiCodes.PressKey.Left Then

                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                bPressTab = False

                System.Windows.Forms.SendKeys.Send("{Left}")
                MoveCellLeft(dgv, True)
                'Up
            ElseIf PressKey = BuppinGyomuKeirekiCodes.PressKey.Up Then

                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                bPressTab = False

                System.Windows.Forms.SendKeys.Send("{Up}")
                MoveCellAbove(dgv, True)

                'Down
            ElseIf PressKey = BuppinGyomuKeirekiCodes.PressKey.Down Then

                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                bPressTab = False

                System.Windows.Forms.SendKeys.Send("{Down}")
                MoveCellBelow(dgv, True)

                'Tab
            ElseIf PressKey = BuppinGyomuKeirekiCodes.PressKey.Tab Then

                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                ' For Tab, DispCell is asked to scroll ahead to the next cell that is not grey, or
                ' to wrap to the next row. bPressTab then stays True, so the plain DispCell call
                ' at the end is skipped. It also stays skipped for later selection changes that
                ' carry no recorded key, until an arrow key clears the flag.
                bPressTab = True

                MoveCellRight(dgv, False)
                DispCell(dgv, True, False)

                'Shift + Tab
            ElseIf PressKey = BuppinGyomuKeirekiCodes.PressKey.ShiftTab Then

                PressKey = BuppinGyomuKeirekiCodes.PressKey.None
                bPressTab = True

                MoveCellLeft(dgv, False)
                DispCell(dgv, True, True)

            End If

            ' PressKey is cleared again so no stale key survives, whichever branch ran.
            PressKey = BuppinGyomuKeirekiCodes.PressKey.None

            If Not bPressTab Then
                DispCell(dgv, False, False)
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "  画面制御  "
    '' =========================================================================================================================================
    Private Sub DispCell(ByVal dgv As DataGridView, Optional ByVal bTab As Boolean = False, Optional ByVal bShift As Boolean = False)

        Try
            If Not dgv.CurrentCell Is Nothing Then
                Dim i, j, x, z As Integer
                Dim MinHsrcollValue As Integer = 0

                ' RightCount sets the last column reachable by Tab as Columns.Count - RightCount:
                ' 2 for 業務経歴, 3 for その他業種の経歴, otherwise 4. For example, with 12 columns on 業務経歴
                ' the last reachable index is 10.
                Dim RightCount As Integer = 4

                If MakeSheet = BuppinGyomuKeirekiCodes.GyomuKeireki.業務経歴 Then
                    RightCount = 2
                ElseIf MakeSheet = BuppinGyomuKeirekiCodes.GyomuKeireki.その他業種の経歴 Then
                    RightCount = 3
                End If

                Dim NextRow As Boolean = False
                Dim rect As Rectangle

                With dgv.CurrentCell

                    If bTab Then
                        If Not bShift Then

                            ' Forward search: x counts how far the target is from the current
                            ' column, and columns painted AppWorkspace are skipped. For example,
                            ' from column 3 with columns 4 and 5 grey, j goes 4, then 5, then
                            ' stops at 6 with x = 3, so the rectangle of column 6 is used.
                            x = 1
                            j = .ColumnIndex + 1

                            If j <= dgv.Columns.Count - RightCount Then

                                Do While dgv.Item(j, .RowIndex).Style.BackColor = SystemColors.AppWorkspace
                                    x += 1
                                    j += 1

                                    If j > dgv.Columns.Count - RightCount Then
                                        Exit Do
                                    End If
                                Loop
                            End If

                            ' Running past the last reachable column wraps to column
                            ' MinHsrcollValue (0) of the next row and sets NextRow. On the last
                            ' row the current cell's rectangle is used instead.
                            If j > dgv.Columns.Count - RightCount Then
                                If .RowIndex + 1 <= dgv.Rows.Count - 1 Then
                                    rect = dgv.GetCellDisplayRectangle(MinHsrcollValue, .RowIndex + 1, False)
                                    NextRow = True
                                Else
                                    rect = dgv.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, False)
                                End If
                            Else
                                rect = dgv.GetCellDisplayRectangle(.ColumnIndex + x, .RowIndex, False)
                            End If
                        Else
                            ' Backward search mirrors the forward one, stopping below column 0. It
                            ' wraps to column Columns.Count - RightCount of the previous row, or
                            ' stays on the current cell in row 0.
                            x = 1
                            j = .ColumnIndex - 1

                            If j >= MinHsrcollValue Then

                                Do While dgv.Item(j, .RowIndex).Style.BackColor = SystemColors.AppWorkspace
                                    x += 1
                                    j -= 1

                                    If j < MinHsrcollValue Then
                                        Exit Do
                                    End If
                                Loop
                            End If

                            If j < MinHsrcollValue Then
                                If .RowIndex - 1 >= 0 Then
                                    rect = dgv.GetCellDisplayRectangle(dgv.Columns.Count - RightCount, .RowIndex - 1, False)
                                    NextRow = True
                                Else
                                    rect = dgv.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, False)
                                End If
                            Else
                                rect = dgv.GetCellDisplayRectangle(.ColumnIndex - x, .RowIndex, False)
                            End If
                        End If


                    Else
                        ' GetCellDisplayRectangle is in grid coordinates and is empty for a cell
                        ' the grid is not showing. The checks below add the pnlSheet and grid
                        ' offsets to place it within pnlBase.
                        rect = dgv.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, False)
                    End If


                End With

                With Me.pnlBase.HorizontalScroll

                    If .Visible Then

                        ' After a wrap the panel jumps straight to one end and the grid's first
                        ' shown column is reset. Forward wraps go to Minimum and column 0.
                        ' Backward wraps go to the highest value used here, Maximum - LargeChange
                        ' - 1, and column Count - RightCount.
                        If NextRow Then

                            If Not bShift Then
                                .Value = .Minimum
                                dgv.FirstDisplayedScrollingColumnIndex = MinHsrcollValue
                            Else
                                .Value = .Maximum - .LargeChange - 1
                                dgv.FirstDisplayedScrollingColumnIndex = dgv.Columns.Count - RightCount
                            End If

                        Else

                            ' x and z are the cell's left and right edges in pnlBase's visible
                            ' area, and LargeChange is treated as the visible width.
                            x = rect.Left + Me.pnlSheet.Left + dgv.Left
                            z = x + rect.Width

                            ' A left edge at or before 0 scrolls left by that amount. For example,
                            ' Value 300 and x = -50 give 250. The result is clamped to Minimum and
                            ' to Maximum - LargeChange - 1.
                            If x <= 0 Then
                                i = .Value + x
                                If i > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf i > .Minimum Then
                                    '先頭列の場合は行見出し幅分下げる
                                    If dgv.CurrentCell.ColumnIndex = MinHsrcollValue Then
                                        If i - dgv.RowHeadersWidth > .Minimum Then
                                            i -= dgv.RowHeadersWidth
                                        End If
                                    End If

                                    .Value = i
                                Else
                                    .Value = .Minimum
                                End If
                            End If

                            ' A right edge beyond the visible width scrolls right by the overflow.
                            ' For example, Value 0, z 900 and LargeChange 700 give 200. This check
                            ' runs after the left check, using the same rect.
                            If z > .LargeChange Then
                                i = .Value + z - .LargeChange
                                If i > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf i > .Minimum Then
                                    .Value = i
                                Else
                                    .Value = .Minimum
                                End If
                            End If

                        End If


                    End If
                End With

                With Me.pnlBase.VerticalScroll

                    If .Visible Then

                        ' The vertical pass repeats the horizontal logic using top and bottom
                        ' edges. For row 0 it also takes off ColumnHeadersHeight so the header row
                        ' stays visible.
                        x = rect.Top + Me.pnlSheet.Top + dgv.Top
                        z = x + rect.Height

                        If x <= 0 Then
                            i = .Value + x
                            If i > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf i > .Minimum Then

                                '先頭行の場合は列見出し高さ分下げる
                                If dgv.CurrentCell.RowIndex = 0 Then
                                    If i - dgv.ColumnHeadersHeight > .Minimum Then
                                        i -= dgv.ColumnHeadersHeight
                                    End If
                                End If

                                .Value = i
                            Else
                                .Value = .Minimum
                            End If
                        End If

                        If z > .LargeChange Then
                            i = .Value + z - .LargeChange
                            If i > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf i > .Minimum Then
                                .Value = i
                            Else
                                .Value = .Minimum
                            End If
                        End If
                    End If
                End With

                ' The final scroll position is saved so CellEnter can put pnlBase back here when
                ' the grid takes focus.
                CurrentPoint = pnlBase.AutoScrollPosition

            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
