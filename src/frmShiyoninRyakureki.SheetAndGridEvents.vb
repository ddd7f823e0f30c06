' Lays out a sheet panel holding a DataGridView, centered with a drop shadow and a title, and
' handles the grid's painting, formatting, editing and keyboard events. InitPnlSheet calls
' InitDgvShokurekiData first, because the grid width that call computes decides how the panel is
' sized and placed inside pnlBase. Each column's Name is its ColCode number as text, so the
' handlers pick columns by "0" to "8", and the hidden columns "7" and "8" hold "1" flags for the
' date columns "0" and "1". The editing-control key handlers record the pressed key in PressKey,
' and SelectionChanged reads it after the grid moves, calls MoveCellRight/Left/Above/Below and
' DispCell, and resets it to 0. CellBeginEdit saves the cell's value in sOldDate or sOldNum so
' that CellEndEdit can put it back when the typed text fails its check.
Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form

    '列データを保持

    '最大列数

    'シートパネルの高さ格納

    'GotFocusイベントを判定するため
    'KeyDownイベントを判定するため

    'シートパネルの初期化
    Private Sub InitPnlSheet()
        ' The panel's design-time size is kept here, because the width and height deltas below are
        ' measured against it.
        Dim PnlOldWidth As Integer
        Dim PnlOldHeight As Integer
        With Me.pnlSheet
            PnlOldWidth = .Width
            PnlOldHeight = .Height
            Me.MaxPnlSheetHeight = PnlOldHeight
            ' This must run before the layout, because the DgvWidth it computes drives the width
            ' branches below.
            Call InitDgvShokurekiData()
            With Me.pnlBase
                'シートパネルを配置する板パネルの設定
                .Dock = DockStyle.Fill
                ' The size checks below read pnlBase after it has been docked to fill the form and
                ' the form has been maximized.
                Me.WindowState = FormWindowState.Maximized
                ' Scrolling is switched off while the panel is placed and is switched back on
                ' after the title is positioned.
                .AutoScroll = False

                'シートパネルの配置
                Dim DeltaWidth As Integer
                With Me.pnlSheet
                    ' Wide case, worked: with DgvWidth 900 and pnlBase 1200 wide (more than 985),
                    ' an 800-wide panel grows to 940, the grid sits at Left (940-900)\2 = 20, and
                    ' the panel sits at Left (1200-940)\2 = 130.
                    If (Me.pnlBase.Width > Me.DgvWidth + 85) Then
                        Me.dgvShokurekiData.Width = Me.DgvWidth
                        If (.Width < Me.DgvWidth + 40) Then
                            .Width = Me.DgvWidth + 40
                        End If
                        DeltaWidth = (.Width - PnlOldWidth)
                        Me.dgvShokurekiData.Left = ((.Width - Me.DgvWidth) \ 2)
                        .Left = ((Me.pnlBase.Width - .Width) \ 2)
                    Else
                        ' Narrow case: the panel fills pnlBase less a 40-pixel margin and the grid
                        ' widens by the same delta. If pnlBase is not even 40 wider than the old
                        ' panel, the panel keeps its size at Left 10, and pnlBase scrolls once
                        ' AutoScroll is back on.
                        If (Me.pnlBase.Width > PnlOldWidth + 40) Then
                            .Width = Me.pnlBase.Width - 40
                            DeltaWidth = (.Width - PnlOldWidth)
                            Me.dgvShokurekiData.Width = Me.dgvShokurekiData.Width + DeltaWidth
                            .Left = 20
                        Else
                            .Left = 10
                        End If
                    End If
                    ' The height only shrinks. For example, with an old height of 700 and pnlBase
                    ' 720 tall, the panel becomes 680 and the grid loses the same 20 pixels; a
                    ' taller pnlBase leaves both heights unchanged.
                    If (Me.pnlBase.Height > PnlOldHeight + 40) Then
                    Else
                        .Height = Me.pnlBase.Height - 40
                        Me.dgvShokurekiData.Height = Me.dgvShokurekiData.Height - (PnlOldHeight - .Height)
                    End If
                    ' Vertical centering; in the example above, (720-680)\2 gives Top 20.
                    .Top = ((Me.pnlBase.Height - .Height) \ 2)
                    ' When one axis sits at the 10-pixel margin and the other is at least 20, the
                    ' other axis is pulled 8 pixels toward the origin.
                    If (20 <= .Left) And (.Top = 10) Then
                        .Left = .Left - 8
                    End If
                    If (10 = .Left) And (20 <= .Top) Then
                        .Top = .Top - 8
                    End If
                End With

                'シートパネルの影をシートパネルと同じ位置に移動する
                With Me.pnlShadow
                    ' The shadow copies the panel's size and is offset 10 pixels right and down,
                    ' so it must be recomputed whenever the panel moves.
                    .Size = Me.pnlSheet.Size
                    .Left = Me.pnlSheet.Left + 10
                    .Top = Me.pnlSheet.Top + 10
                End With

                'ダイアログタイトルの表示位置の計算
                With Me.lblTitle
                    .Text = Me.sDlgTitle
                    ' The title is centered across the panel's width; a title wider than the panel
                    ' is pinned at Left 20.
                    If (Me.pnlSheet.Width > .Width) Then
                        .Left = ((Me.pnlSheet.Width - .Width) \ 2)
                    Else
                        .Left = 20
                    End If
                    .Top = 25

                    ' The backing panel copies the label's size and sits 5 pixels right of and
                    ' below it.
                    Call Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
                End With

                .AutoScroll = True
            End With
        End With

    End Sub

#Region " データテーブルの初期化 "

    '使用者管理テーブルの初期化
    Private Sub InitDgvShokurekiData()

        ' Any exception ends column building with the cursor reset and DgvWidth left as it was
        ' before the call.
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Columns are bound only through DataPropertyName, and with auto-generation off only
            ' the columns added below appear.
            Me.dgvShokurekiData.AutoGenerateColumns = False
            Me.dgvShokurekiData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.dgvShokurekiData.ColumnHeadersHeight = 70
            Me.dgvShokurekiData.AllowUserToDeleteRows = False
            Me.dgvShokurekiData.RowTemplate.Height = 40
            Me.dgvShokurekiData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.dgvShokurekiData.RowHeadersWidth = 55
            Me.dgvShokurekiData.EnableHeadersVisualStyles = False
            Me.dgvShokurekiData.GridColor = System.Drawing.Color.Black
            Me.dgvShokurekiData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            Me.dgvShokurekiData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            Me.dgvShokurekiData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            Dim i As Integer
            ' One column is built for each of the first MaxColNum entries of ColCode, and the code
            ' serves as both the bound property and the column name.
            For i = 0 To Me.MaxColNum - 1
                With Me.dgvShokurekiData
                    Select Case ColCode(i)
                        ' Code 4 becomes a combo column whose list is a blank entry followed by
                        ' names 1 to 29, so list position n holds GetGyoshuName(n).
                        Case 4
                            Dim cmbCol As New DataGridViewComboBoxColumn
                            With cmbCol
                                .DataPropertyName = Me.ColCode(i)
                                .MaxDropDownItems = 16
                                .Name = Me.ColCode(i)
                                .HeaderText = GetShiyoninRyakurekiColName(Me.ColCode(i))
                                .Width = GetShiyoninRyakurekiColWidth(Me.ColCode(i))
                                ' The drop-down button is drawn only in the current cell; the
                                ' other cells show plain text.
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .Items.Add("")
                                For j As Integer = 1 To 29
                                    .Items.Add(mdlGyoshuFunction.GetGyoshuName(j))
                                Next
                            End With
                            .Columns.Add(cmbCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        Case Else
                            Dim txtCol As New DataGridViewTextBoxColumn
                            With txtCol
                                .DataPropertyName = Me.ColCode(i)
                                .Name = Me.ColCode(i)
                                .HeaderText = GetShiyoninRyakurekiColName(Me.ColCode(i))
                                .Width = GetShiyoninRyakurekiColWidth(Me.ColCode(i))
                                ' Codes 7 and 8 stay bound but hidden; CellFormatting and
                                ' CellDoubleClick read their "1" flags for the date columns.
                                If ColCode(i) = 7 OrElse ColCode(i) = 8 Then
                                    .Visible = False
                                End If
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                If (ColCode(i) = 2) Or (ColCode(i) = 3) Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                ElseIf ColCode(i) = 5 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                    ' The 4-character limit matches the 1 to 9999 range that
                                    ' CellEndEdit enforces on column "5".
                                    .MaxInputLength = 4
                                ElseIf ColCode(i) = 6 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                    ' The 2-character limit matches the 0 to 12 range that
                                    ' CellEndEdit enforces on column "6".
                                    .MaxInputLength = 2
                                Else
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                End If
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            End With
                            .Columns.Add(txtCol)
                            ' Only columns 2 and 3 stay resizable by the user.
                            If (ColCode(i) <> 2) And (ColCode(i) <> 3) Then
                                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If
                    End Select
                End With
            Next

            With Me.dgvShokurekiData
                ' DgvWidth is the row-header width plus every visible column plus 20. For example,
                ' 55 + 800 + 20 = 875; the hidden columns 7 and 8 add nothing.
                Me.DgvWidth = .RowHeadersWidth
                For i = 0 To .Columns.Count - 1
                    If .Columns(i).Visible Then
                        Me.DgvWidth = Me.DgvWidth + .Columns(i).Width
                    End If
                Next
                Me.DgvWidth = Me.DgvWidth + 20
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region " dgvKojinDataイベント "

    ''' <summary>
    ''' Both kinds of header are first painted in full by default and then drawn over by hand;
    ''' e.Handled stops the grid from painting them again.
    ''' </summary>
    Private Sub dgvShokurekiData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvShokurekiData.CellPainting

        '列見出しの描画指定
        If (e.ColumnIndex >= 0) And (e.RowIndex < 0) Then
            Dim R As Rectangle = Nothing
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                ' The default paint supplies the borders, and the rectangle filled next covers
                ' everything inside them except 1 pixel on each side and 2 pixels at the top and
                ' bottom.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                With e.CellBounds
                    R = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                End With
                Dim sColData As String
                ' A header with no text gets only the fill.
                If e.Value IsNot Nothing Then
                    sColData = CType(e.Value, String)
                Else
                    sColData = ""
                End If
                e.Graphics.FillRectangle(Brush, R)
                If Len(sColData) > 0 Then
                    TextRenderer.DrawText(e.Graphics, sColData, e.CellStyle.Font, R, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
                End If
                e.Handled = True
            Catch ex As Exception
            Finally
                ' The brush is disposed in Finally, so it is released even when painting throws,
                ' and the exception is swallowed.
                Brush.Dispose()
            End Try
        End If

        '行ヘッダー部分の描画指定
        If (e.ColumnIndex < 0) And (e.RowIndex >= 0) Then
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim RowRect As Rectangle = e.CellBounds
                RowRect.Inflate(-2, -2)
                ' Row headers show RowIndex + 1, so the first data row reads 1, right-aligned
                ' inside a 2-pixel inset.
                TextRenderer.DrawText(e.Graphics, CStr(e.RowIndex + 1), e.CellStyle.Font, RowRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                ' When row 0 is painted, the area at the grid's top-left corner, sized to the
                ' row-header width and column-header height, is also filled with the header back
                ' color.
                If e.RowIndex = 0 Then
                    Dim myRect As Rectangle = New Rectangle(2, 2, Me.dgvShokurekiData.RowHeadersWidth - 2, Me.dgvShokurekiData.ColumnHeadersHeight - 2)
                    e.Graphics.FillRectangle(Brush, myRect)
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                Brush.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only columns "0" and "1" are reformatted, and only when the row's flag column ("7" or "8")
    ''' reads "1" and the value passes IsDate2. Otherwise the value is shown as stored.
    ''' </summary>
    Private Sub dgvShokurekiData_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvShokurekiData.CellFormatting
        Try
            Dim sColName As String = dgvShokurekiData.Columns(e.ColumnIndex).Name
            Select Case sColName
                Case CType(0, String)
                    If CStr(dgvShokurekiData.Item(CType(7, String), e.RowIndex).Value) = "1" Then
                        If IsDate2(e.Value) Then
                            Dim d As Date = CDate2(e.Value)
                            ' The era text is joined into the format string first. For a date in
                            ' era year 5, month 4, this gives the era followed by "05/04", with
                            ' the day left out.
                            e.Value = String.Format(GetNengo(d, True) & "{0:00}/{1:MM}", GetJpYear(d), d)
                            e.FormattingApplied = True
                        End If
                        Exit Sub
                    End If
                Case CType(1, String)
                    If (CStr(dgvShokurekiData.Item(CType(8, String), e.RowIndex).Value) = "1") AndAlso
                       IsDate2(e.Value) Then

                        Dim d As Date = CDate2(e.Value)
                        e.Value = String.Format(GetNengo(d, True) & "{0:00}/{1:MM}", GetJpYear(d), d)
                        e.FormattingApplied = True
                    End If
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each column sets its own IME mode: off for the dates 0 and 1, Hiragana for 2, 3 and 4, and
    ''' disabled for 5 to 8. Any other column name keeps the previous mode.
    ''' </summary>
    Private Sub dgvShokurekiData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellEnter
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            With dgv
                Dim sColName As String = .Columns(e.ColumnIndex).Name
                Select Case sColName
                    Case CType(0, String)
                        .ImeMode = ImeMode.Off
                    Case CType(1, String)
                        .ImeMode = ImeMode.Off
                    Case CType(2, String)
                        .ImeMode = ImeMode.Hiragana
                    Case CType(3, String)
                        .ImeMode = ImeMode.Hiragana
                    Case CType(4, String)
                        .ImeMode = ImeMode.Hiragana
                    Case CType(5, String)
                        .ImeMode = ImeMode.Disable
                    Case CType(6, String)
                        .ImeMode = ImeMode.Disable
                    Case CType(7, String)
                        .ImeMode = ImeMode.Disable
                    Case CType(8, String)
                        .ImeMode = ImeMode.Disable
                End Select
            End With
            ' The setter of AutoScrollPosition takes positive offsets, so CurrentPoint is negated
            ' to return pnlBase to the stored scroll position whenever a cell is entered.
            Me.pnlBase.AutoScrollPosition = New Point(Me.CurrentPoint.X * (-1), Me.CurrentPoint.Y * (-1))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses its editing controls, so each handler is removed before it is added. Without
    ''' this, every edit session would attach one more copy and each key would be handled several
    ''' times.
    ''' </summary>
    Private Sub dgvShokurekiData_EditingControlShowing(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvShokurekiData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                RemoveHandler tb.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                AddHandler tb.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                RemoveHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            End If
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim cb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                RemoveHandler cb.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                AddHandler cb.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                ' DropDown style lets the user type a code or a name, and CellEndEdit turns
                ' either into the stored name.
                cb.DropDownStyle = ComboBoxStyle.DropDown
                cb.SelectAll() '打ったコードで今の業種を置き換える（Mono は文字を選ばずに編集を始める）
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' No cell moves here. PressKey records 1 for Right, 2 for Left, 3 for Up, 4 for Down, 5 for
    ''' Tab and 6 for Shift+Tab, and SelectionChanged acts on that code after the grid moves.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Me.PressKey = 0
        ' Enter is turned into a move to the right. On any row but the last, Up is sent to undo
        ' the grid's own move down, and then Tab is sent.
        If (e.KeyCode = Keys.Return) And (Not e.Shift) Then
            With Me.dgvShokurekiData
                If (.CurrentCell.RowIndex <> .Rows.Count - 1) Then
                    SendKeys.Send("{Up}")
                End If
            End With
            SendKeys.Send("{Tab}")
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Right) Then
            Me.PressKey = 1
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Left) Then
            Me.PressKey = 2
        ElseIf (Not e.Shift And e.KeyCode = Keys.Up) Then
            Me.PressKey = 3
        ElseIf (Not e.Shift And e.KeyCode = Keys.Down) Then
            Me.PressKey = 4
        ElseIf (Not e.Shift And e.KeyCode = Keys.Tab) Then
            Me.PressKey = 5
        ElseIf (e.Shift And e.KeyCode = Keys.Tab) Then
            Me.PressKey = 6
        ElseIf (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
            Me.bKeyPress = True
        End If
    End Sub

    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The excluded characters ', %, & and ( share their codes (39, 37, 38, 40) with the Right,
        ' Left, Up and Down keys.
        If e.KeyChar <> vbCr _
            And e.KeyChar <> vbTab _
            And e.KeyChar <> "'" _
            And e.KeyChar <> "%" _
            And e.KeyChar <> "&" _
            And e.KeyChar <> "(" Then
            bKeyPress = True
        End If
        ' Columns "0" to "3" accept any character. In the other text columns, a non-digit other
        ' than '.' or Backspace is swallowed: for example, 'a' in column "5" makes f 1 and is
        ' dropped, while '7' makes f 0 and is kept.
        With Me.dgvShokurekiData.CurrentCell
            Select Case .OwningColumn.Name
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case Else
                    Dim f As Integer
                    If (Asc(e.KeyChar) >= Asc("0")) AndAlso (Asc(e.KeyChar) <= Asc("9")) Then
                        f = 0
                    Else
                        f = 1
                    End If
                    If (f And (e.KeyChar <> ".") And (e.KeyChar <> vbBack)) Then
                        e.Handled = True
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' An open list is closed on Enter, Right, Left or Tab, so these keys move between cells. Up
    ''' and Down are not recorded, because they change the selection inside the list.
    ''' </summary>
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            Me.PressKey = 0
            Dim cb As DataGridViewComboBoxEditingControl = _
                CType(sender, DataGridViewComboBoxEditingControl)

            If cb.DroppedDown Then
                If e.KeyCode = Keys.Enter OrElse _
                        e.KeyCode = Keys.Right OrElse _
                        e.KeyCode = Keys.Left OrElse _
                        e.KeyCode = Keys.Tab Then

                    cb.DroppedDown = False
                End If
            End If
            If (e.KeyCode = Keys.Return) And (Not e.Shift) Then
                With dgvShokurekiData
                    If (.CurrentCell.RowIndex <> .Rows.Count - 1) Then
                        SendKeys.Send("{Up}")
                    End If
                End With
                SendKeys.Send("{Tab}")

                If Not cb.DroppedDown Then
                    Exit Sub
                End If

            ElseIf (Not e.Shift) And (e.KeyCode = Keys.Right) Then
                Me.PressKey = 1

            ElseIf (Not e.Shift) And (e.KeyCode = Keys.Left) Then
                Me.PressKey = 2

            ElseIf (Not e.Shift And e.KeyCode = Keys.Tab) Then
                Me.PressKey = 5

            ElseIf (e.Shift And e.KeyCode = Keys.Tab) Then
                Me.PressKey = 6
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' PressKey is reset before each MoveCell call, so if that move changes the selection again,
    ''' the nested call finds 0 and does not repeat the move.
    ''' </summary>
    Private Sub dgvShokurekiData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvShokurekiData.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Each selection change clears bUsedF4, so the flag passed to DropDownClickedCombo
            ' starts out false for the new cell.
            Me.bUsedF4 = False
            If (Me.PressKey = 1) Then
                Me.PressKey = 0
                Me.bPressTab = False
                SendKeys.Send("{Right}")
                Call MoveCellRight(dgv, True)
            ElseIf (Me.PressKey = 2) Then
                Me.PressKey = 0
                Me.bPressTab = False
                SendKeys.Send("{Left}")
                Call MoveCellLeft(dgv, True)
            ElseIf (PressKey = 3) Then
                Me.PressKey = 0
                Me.bPressTab = False
                SendKeys.Send("{Up}")
                Call MoveCellAbove(dgv, True)
            ElseIf (PressKey = 4) Then
                Me.PressKey = 0
                Me.bPressTab = False
                SendKeys.Send("{Down}")
                Call MoveCellBelow(dgv, True)
            ElseIf (Me.PressKey = 5) Then
                Me.PressKey = 0
                Me.bPressTab = True
                Call MoveCellRight(dgv, False)
                Call DispCell(dgv, True, False) '04/12/27 エディットコントロールをキャレット位置を最後に設定
            ElseIf (Me.PressKey = 6) Then
                Me.PressKey = 0
                Me.bPressTab = True
                Call MoveCellLeft(dgv, False)
                Call DispCell(dgv, True, True) '04/12/27 エディットコントロールをキャレット位置を最後に設定
            End If
            ' PressKey ends at 0 on every path, including a selection change with no recorded key.
            Me.PressKey = 0
            If (Not Me.bPressTab) Then
                Call DispCell(dgv, False, False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvShokurekiData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvShokurekiData.CellBeginEdit
        Try
            ' This restores the stored pnlBase scroll position, as CellEnter does.
            Me.pnlBase.AutoScrollPosition = New Point(Me.CurrentPoint.X * (-1), Me.CurrentPoint.Y * (-1))
            ' 日付（0,1）と年数（5,6）は編集前の値を保持する
            Select Case dgvShokurekiData.Columns(e.ColumnIndex).Name
                Case CType(0, String), CType(1, String)
                    ' sOldDate and sOldNum are single shared fields, so each holds only the value
                    ' from the latest CellBeginEdit until the matching CellEndEdit.
                    sOldDate = CStr(dgvShokurekiData(e.ColumnIndex, e.RowIndex).Value)
                Case CType(5, String), CType(6, String)
                    sOldNum = CStr(dgvShokurekiData(e.ColumnIndex, e.RowIndex).Value)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvShokurekiData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellEndEdit
        Try
            Dim dgv As DataGridView = dgvShokurekiData
            ' Convert.ToString turns Nothing or DBNull into an empty string, so a cleared cell
            ' skips the checks below that need text.
            Dim sWork As String = Trim(Convert.ToString(dgv(e.ColumnIndex, e.RowIndex).Value))
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CType(0, String), CType(1, String)
                    ' A non-empty date is normalized by ChangeJpDateShort and kept only if the
                    ' result passes IsDate2; otherwise the saved old value returns.
                    ' CheckInputYearMonthDate runs even for an empty cell.
                    If Len(sWork) > 0 Then
                        sWork = ChangeJpDateShort(sWork)
                        If IsDate2(sWork) Then
                            dgv(e.ColumnIndex, e.RowIndex).Value = sWork
                        Else
                            dgv(e.ColumnIndex, e.RowIndex).Value = sOldDate
                        End If
                    End If
                    CheckInputYearMonthDate(dgv, e.ColumnIndex, e.RowIndex)
                Case CType(5, String)
                    ' 年は1～9999、月は0～12（貼り付けと同じ規則）
                    If Len(sWork) > 0 AndAlso Not (IsNumeric(sWork) AndAlso CInt(sWork) > 0 AndAlso CInt(sWork) < 10000) Then
                        dgv(e.ColumnIndex, e.RowIndex).Value = sOldNum
                    End If
                Case CType(6, String)
                    ' For example, "13" is restored while "0" and "12" are kept; an empty cell is
                    ' always kept.
                    If Len(sWork) > 0 AndAlso Not (IsNumeric(sWork) AndAlso CInt(sWork) >= 0 AndAlso CInt(sWork) < 13) Then
                        dgv(e.ColumnIndex, e.RowIndex).Value = sOldNum
                    End If
                Case CType(4, String)
                    ' Numeric text is taken as an industry code, and other text is matched by
                    ' name. Example: typing 3 stores GetGyoshuName(3), the same text as list
                    ' position 3. Done once the edit is committed: Mono commits the typed text
                    ' after CellValidating, over a value set there.
                    If IsNumeric(sWork) Then
                        dgv(e.ColumnIndex, e.RowIndex).Value = mdlGyoshuFunction.GetGyoshuName(CInt(sWork))
                    Else
                        dgv(e.ColumnIndex, e.RowIndex).Value = mdlGyoshuFunction.ConvertGyoshuName(sWork)
                    End If
            End Select
            ' Both flags are cleared after every committed edit, whatever the column.
            bKeyPress = False
            bUsedF4 = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvShokurekiData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellDoubleClick
        Try
            Dim dgv As DataGridView = dgvShokurekiData
            ' Header cells and other negative indexes are ignored, and only the date columns "0"
            ' and "1" open the picker.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

            Dim sFlagCol As String
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CType(0, String)
                    sFlagCol = CType(7, String)
                Case CType(1, String)
                    sFlagCol = CType(8, String)
                Case Else
                    Exit Sub
            End Select
            ' bDoubleClick stays True only while the picker runs and its result is written and
            ' checked.
            bDoubleClick = True
            ' 日なしフラグ "1" の日付は年月形式で入力画面を開く
            YearMonthStyle = (CStr(dgv(sFlagCol, e.RowIndex).Value) = "1")
            ' The picker starts from the cell's current text, and its result is normalized by
            ' ChangeJpDateShort before it is stored.
            dgv(e.ColumnIndex, e.RowIndex).Value = ChangeJpDateShort(SelectDate(CStr(dgv(e.ColumnIndex, e.RowIndex).Value), 0, 1, 0, False))
            CheckInputYearMonthDate(dgv, e.ColumnIndex, e.RowIndex)
            ' RefreshEdit reloads any open editor from the new cell value, and EndEdit then
            ' commits it, so a half-typed edit cannot overwrite the picked date.
            dgv.RefreshEdit()
            dgv.EndEdit()
            bDoubleClick = False

            ' The picker can leave pnlBase scrolled, so the stored position is applied again.
            Me.pnlBase.AutoScrollPosition = New Point(Me.CurrentPoint.X * (-1), Me.CurrentPoint.Y * (-1))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvShokurekiData_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvShokurekiData.CellMouseDown
        ' Only data cells are recorded, so pressing a header leaves the indexes from the last cell
        ' press in place.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            bDrag = True
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub

    Private Sub dgvShokurekiData_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvShokurekiData.CellMouseUp
        bDrag = False
        ' 同じコンボボックスセルで押して離したら一覧を開く（SendKeys の F4 は Mono では何もしないので、編集を始めて開く）
        DropDownClickedCombo(dgvShokurekiData, e, iClickedRow, iClickedColumn, bUsedF4)
    End Sub

    Private Sub dgvShokurekiData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellValueChanged
        ' Changes made while bLoad or bShow is set are not counted as user edits.
        If Not bLoad And Not bShow Then bEdit = True
    End Sub

    Private Sub dgvShokurekiData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvShokurekiData.CurrentCellDirtyStateChanged
        ' コンボボックスは選択した時点で確定し、CellValueChanged を発生させる
        If TypeOf dgvShokurekiData.CurrentCell Is DataGridViewComboBoxCell Then dgvShokurekiData.EndEdit()
    End Sub

    Private Sub dgvShokurekiData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellClick
        ' A click on the column header, a row header or the corner commits the pending edit.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then dgvShokurekiData.EndEdit()
    End Sub

    Private Sub dgvShokurekiData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvShokurekiData.Leave
        ' The edit is committed and the current cell cleared, so no cell stays in edit mode after
        ' focus leaves the grid, and returning focus raises CellEnter again.
        dgvShokurekiData.EndEdit()
        dgvShokurekiData.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' This runs when no editing control has focus. Tab and Right both move right, but only Tab
    ''' sets bPressTab and calls DispCell with True; Shift+Tab and Left mirror this to the left.
    ''' </summary>
    Private Sub dgvShokurekiData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvShokurekiData.KeyDown
        Try
            Dim dgv As DataGridView = dgvShokurekiData

            If (e.Shift = False) And (e.KeyCode = Keys.Enter) Then
                Call EnterKeyDown(e)
                bPressTab = False
                ' Enter clears bPressTab and calls DispCell(False, False) after EnterKeyDown has
                ' moved the cell.
                Call DispCell(dgv, False, False)
            ElseIf ((e.Shift = False) And (e.KeyCode = Keys.Tab)) Or ((e.Shift = False) And (e.KeyCode = Keys.Right)) Then
                Call MoveCellRight(dgv, False)
                bPressTab = (e.KeyCode = Keys.Tab)
                If bPressTab Then Call DispCell(dgv, True, False)
            ElseIf ((e.Shift = True) And (e.KeyCode = Keys.Tab)) Or ((e.Shift = False) And (e.KeyCode = Keys.Left)) Then
                Call MoveCellLeft(dgv, False)
                bPressTab = (e.KeyCode = Keys.Tab)
                If bPressTab Then Call DispCell(dgv, True, True)
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Up) Then
                Call MoveCellAbove(dgv, False)
                bPressTab = False
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Down) Then
                Call MoveCellBelow(dgv, False)
                bPressTab = False
            ElseIf e.KeyCode = Keys.Delete Then
                Call dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                Call dgvDelete()
                ' Backspace clears the cell through dgvDelete and then opens the editor with
                ' BeginEdit(True), which selects all of the cell's contents.
                Call dgv.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
