' Deletes the selected rows of dgvJitsumuMeiboData after confirmation, while keeping the grid's
' last row, the new-entry row, out of every deletion. It also puts icons on the menu, toolbar and
' context menu, builds the grid columns and scales them to the screen DPI, lays out the sheet,
' shadow and title panels, and owner-draws the headers. InitPnlSheet calls InitdgvJitsumuMeiboData
' before anything else because its width tests read the DgvWidth value that method computes.
' CellPainting draws a two-tier 在籍期間 header across column indexes 6 to 8, and the aj field carries
' the band's left edge within each paint call.
Option Explicit On
Option Strict On

Partial Public Class frmJitsumuMeibo
    Inherits System.Windows.Forms.Form

    '-- 個別宣言 --------------------------------------------------------------------
    Private aj As Integer                  'ヘッダー行の"(自)"と"(至)"の途中の横線のLeft座標
    '--------------------------------------------------------------------------------
    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click

        ' Handles the toolbar button, the edit menu item and the context menu item alike. It gets
        ' the selected range from CountSelectedRows, shrinks the range so the new-entry row is
        ' left out, asks for confirmation and then removes the rows. bEdit is set only after the
        ' removal finishes, and any exception just restores the cursor.
        Dim i As Integer
        Dim msg As String
        Dim iSelectedFirstRow As Integer
        Dim iSelectedLastRow As Integer

        Try
            '削除行が選択されていない
            If Me.dgvJitsumuMeiboData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The first and last selected row indexes come back through these two variables, and
            ' the messages below show them 1-based.
            Call CountSelectedRows(Me.dgvJitsumuMeiboData, iSelectedFirstRow, iSelectedLastRow)

            ' The last index, Rows.Count - 1, is the new-entry row. If it is the only row
            ' selected, nothing is deleted. Otherwise the range is cut to end one row earlier.
            ' Example: with 10 rows and rows 7..9 selected, the range becomes 7..8, the dialog
            ' asks about rows 8 to 9 and notes that row 10 cannot be deleted.
            If iSelectedLastRow = Me.dgvJitsumuMeiboData.Rows.Count - 1 Then
                '最終行を含む1行のみ(最終行)が選択されている
                If iSelectedFirstRow = iSelectedLastRow Then
                    '削除する行が新しく入力する行(一番下の行)を含む場合のメッセージ
                    msg = CStr(iSelectedFirstRow + 1) & "行目は新しいデータを入力する行のため削除できません。"

                    MessageBox.Show(msg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    iSelectedLastRow -= 1

                    ' After the cut the range can shrink to a single row, so the single-row
                    ' wording is chosen again; for example 8..9 becomes 8..8.
                    If iSelectedFirstRow = iSelectedLastRow Then
                        msg = CStr(iSelectedFirstRow + 1) & "行目のデータを削除します。よろしいですか？　"
                    Else
                        msg = CStr(iSelectedFirstRow + 1) & "行目から" & CStr(iSelectedLastRow + 1) & "行目までのデータを削除します。よろしいですか？　"
                    End If

                    msg = msg & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "※" & CStr(iSelectedLastRow + 2) & "行目は新しいデータを入力する行のため削除できません。　"
                End If
            Else
                If iSelectedFirstRow = iSelectedLastRow Then
                    msg = CStr(iSelectedFirstRow + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    msg = CStr(iSelectedFirstRow + 1) & "行目から" & CStr(iSelectedLastRow + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            ' Any answer other than OK, including closing the dialog, leaves the grid untouched.
            If MessageBox.Show(msg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'データグリッドビューの選択されている行を削除
            For i = iSelectedFirstRow To iSelectedLastRow
                ' Each removal moves the later rows up by one, so the same index is removed once
                ' for each row in the range; for example the range 7..8 removes index 7 twice.
                dgvJitsumuMeiboData.Rows.RemoveAt(iSelectedFirstRow)
            Next i

            With Me.dgvJitsumuMeiboData
                ' Sets the current cell again from its own column and row indexes once the rows
                ' are gone.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With

            ' The data is marked as changed only when the deletion loop has finished.
            bEdit = True
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' If an exception occurs partway, the rows already removed stay removed and bEdit
            ' keeps its previous value.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Select All works only while a DataGridView has focus, and then it always selects the whole
    ''' of dgvJitsumuMeiboData.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        If TypeOf (Me.ActiveControl) Is DataGridView Then
            Me.dgvJitsumuMeiboData.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Gives each menu item an image from the shared image list, looked up by key. One Try covers
    ''' every assignment, so an exception leaves the items after the failing one without images and
    ''' is otherwise ignored.
    ''' </summary>
    Private Sub InitMnu()

        Try
            With frmIcon.imglstMain256
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                Me.mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.mnuEditAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same keys as the menu, so each toolbar button gets the same icon as its matching
    ''' menu item. Exceptions are ignored in the same way.
    ''' </summary>
    Private Sub InitTlb()

        Try
            With frmIcon.imglstMain256
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
                Me.tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                Me.tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.tlbBtnInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.tlbBtnAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The context menu has only edit and row commands, so only those keys are used here.
    ''' </summary>
    Private Sub InitContMnu()

        Try
            With frmIcon.imglstMain256
                Me.contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                Me.contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.contMnuAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid, maximizes the form, then sizes and centres pnlSheet inside pnlBase and
    ''' places the date label, the shadow panel and the title. AutoScroll on pnlBase is turned off
    ''' for the whole layout and turned back on at the end.
    ''' </summary>
    Private Sub InitPnlSheet()
        Dim PnlSheetWidth As Integer
        Dim pnlSheetAddWidth As Integer
        Dim i As Integer
        Dim g As System.Drawing.Graphics

        PnlSheetWidth = Me.pnlSheet.Width                       'パネル幅のデフォルト値を記憶
        ' The design-time panel height is kept both in i and in MaxPnlSheetHeight; i is the
        ' reference used further down when the panel has to shrink.
        i = Me.pnlSheet.Height

        MaxPnlSheetHeight = i

        ' This must come before the width tests below, which read DgvWidth as set by this call.
        Call InitdgvJitsumuMeiboData()

        Me.pnlBase.Dock = DockStyle.Fill
        ' Docking and maximizing happen first, so the pnlBase width and height read below are the
        ' maximized sizes.
        Me.WindowState = FormWindowState.Maximized

        Me.pnlBase.AutoScroll = False

        With Me.pnlSheet
            ' There are three cases. Wide: the grid keeps DgvWidth, the panel is made at least
            ' DgvWidth + 40, and both are centred; for example DgvWidth 900, pnlBase 1200 and
            ' panel 800 give panel 940, grid Left 20 and panel Left 130. Medium: the panel
            ' stretches to pnlBase width - 40, the grid grows by the same amount, and Left is 20.
            ' Narrow: sizes are kept and Left is 10.
            If Me.pnlBase.Width > Me.DgvWidth + 85 Then
                'パネル幅 > データグリッドビュー幅＋85の時
                Me.dgvJitsumuMeiboData.Width = Me.DgvWidth              'データグリッドビューの幅をデフォルトに設定
                If .Width < Me.DgvWidth + 40 Then
                    .Width = Me.DgvWidth + 40                           'パネル幅=データグリッドビューの幅＋左余白20＋右余白20
                End If
                pnlSheetAddWidth = .Width - PnlSheetWidth               'パネル幅の増加分
                Me.dgvJitsumuMeiboData.Left = (.Width - Me.DgvWidth) \ 2
                .Left = (Me.pnlBase.Width - .Width) \ 2
            ElseIf Me.pnlBase.Width > PnlSheetWidth + 40 Then
                .Width = Me.pnlBase.Width - 40
                pnlSheetAddWidth = .Width - PnlSheetWidth
                Me.dgvJitsumuMeiboData.Width += pnlSheetAddWidth
                .Left = 20
            Else
                .Left = 10
            End If

            ' Lines up the date label's right edge with the grid's right edge. This runs after the
            ' grid's final Left and Width are set.
            Me.lblDateInfo.Left = Me.dgvJitsumuMeiboData.Left + Me.dgvJitsumuMeiboData.Width - Me.lblDateInfo.Width

            ' When pnlBase is not taller than the design height + 40, the panel shrinks to pnlBase
            ' height - 40. The grid loses the same number of pixels, which keeps its bottom margin
            ' inside the panel.
            If Me.pnlBase.Height > i + 40 Then
            Else
                .Height = Me.pnlBase.Height - 40
                Me.dgvJitsumuMeiboData.Height = Me.dgvJitsumuMeiboData.Height - (i - .Height)
            End If

            g = Me.CreateGraphics
            ' Above 96 DPI the panel height is worked out again as the grid's bottom + 25,
            ' replacing any height set above.
            If g.DpiY > 96 Then
                .Height = Me.dgvJitsumuMeiboData.Top + Me.dgvJitsumuMeiboData.Height + 25
            End If
            g.Dispose()

            .Top = (Me.pnlBase.Height - .Height) \ 2

            If .Left >= 20 And .Top = 10 Then
                .Left -= 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top -= 8
            End If

            ' The shadow panel takes the sheet's final size and sits 10 pixels to the right of it
            ' and 10 below.
            Me.pnlShadow.Size = .Size
            Me.pnlShadow.Left = .Left + 10
            Me.pnlShadow.Top = .Top + 10
        End With

        'フォームのタイトルのプロパティ設定
        With Me.lblTitle
            .Text = sDlgTitle
            ' The title is centred over pnlSheet's width when it is narrower than the panel,
            ' otherwise it sits at Left 20. Its Top is fixed at 25, and pnlTitleBack gets the same
            ' size offset by 5 in each direction.
            If Me.pnlSheet.Width > .Width Then
                .Left = (Me.pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If

            .Top = 25
            Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        Me.pnlBase.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Adds one column for each ColCode entry up to MaxColNum. Each column's Name and
    ''' DataPropertyName are the code as text, so bound data must use those names. It then scales
    ''' row heights and column widths by the screen DPI and adds them up into DgvWidth. An exception
    ''' only resets the cursor, and any columns already added stay in the grid.
    ''' </summary>
    Private Sub InitdgvJitsumuMeiboData()

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' 属性設定
            Me.dgvJitsumuMeiboData.AutoGenerateColumns = False
            Me.dgvJitsumuMeiboData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' Header height is fixed at 90 pixels. CellPainting splits it into two halves for the
            ' 在籍期間 band.
            Me.dgvJitsumuMeiboData.ColumnHeadersHeight = 90
            ' With this off, the grid itself does not delete rows on user input; rows are removed
            ' through mnuEditDeleteRow_Click.
            Me.dgvJitsumuMeiboData.AllowUserToDeleteRows = False '行削除不可
            Me.dgvJitsumuMeiboData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.dgvJitsumuMeiboData.RowHeadersWidth = 50
            Me.dgvJitsumuMeiboData.EnableHeadersVisualStyles = False
            Me.dgvJitsumuMeiboData.GridColor = System.Drawing.Color.Black
            Me.dgvJitsumuMeiboData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            Me.dgvJitsumuMeiboData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            ' Copying to the clipboard leaves out the header text.
            Me.dgvJitsumuMeiboData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            For i As Integer = 0 To Me.MaxColNum - 1
                '項目'
                Select Case ColCode(i)
                    ' The list starts with a blank entry, then GetGyoshuNameShort for 1 to 28,
                    ' then 30; 29 is not offered.
                    Case 2  '業種
                        Dim cmbCol2 As New DataGridViewComboBoxColumn

                        With cmbCol2
                            .DataPropertyName = CStr(ColCode(i))
                            .MaxDropDownItems = 16
                            .Name = CStr(ColCode(i))
                            .HeaderText = GetJitumuMeiboColName(ColCode(i))
                            .Width = GetJitumuMeiboColWidth(ColCode(i))
                            .DisplayStyleForCurrentCellOnly = True
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Items.Add("")
                            For j As Integer = 1 To 28
                                .Items.Add(GetGyoshuNameShort(j))
                            Next
                            .Items.Add(GetGyoshuNameShort(30))
                        End With

                        Me.dgvJitsumuMeiboData.Columns.Add(cmbCol2)
                        '列の幅（Width）を変更できなくした。
                        Me.dgvJitsumuMeiboData.Columns(Me.dgvJitsumuMeiboData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                    ' Code 3 offers a blank entry plus イ, ロ and ハ.
                    Case 3
                        Dim cmbCol3 As New DataGridViewComboBoxColumn

                        With cmbCol3
                            .DataPropertyName = CStr(ColCode(i))
                            .Name = CStr(ColCode(i))
                            .HeaderText = GetJitumuMeiboColName(ColCode(i))
                            .Width = GetJitumuMeiboColWidth(ColCode(i))
                            .DisplayStyleForCurrentCellOnly = True
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Items.Add("")
                            .Items.Add("イ")
                            .Items.Add("ロ")
                            .Items.Add("ハ")
                        End With

                        Me.dgvJitsumuMeiboData.Columns.Add(cmbCol3)
                        '列の幅（Width）を変更できなくした。
                        Me.dgvJitsumuMeiboData.Columns(Me.dgvJitsumuMeiboData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                    ' Every other code becomes a text column that cannot be sorted by clicking its
                    ' header.
                    Case Else   '日付項目,テキスト入力項目
                        Dim TxtCol As New DataGridViewTextBoxColumn
                        With TxtCol
                            .DataPropertyName = CStr(ColCode(i))
                            .Name = CStr(ColCode(i))
                            .HeaderText = GetJitumuMeiboColName(ColCode(i))
                            .Width = GetJitumuMeiboColWidth(ColCode(i))
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                            ' Codes 8 and 9 are centred and limited to 3 characters, codes 1, 6
                            ' and 7 are centred, and all other text columns are left-aligned.
                            If ColCode(i) = 8 OrElse ColCode(i) = 9 Then
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .MaxInputLength = 3
                            ElseIf ColCode(i) = 1 OrElse ColCode(i) = 6 OrElse ColCode(i) = 7 Then
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Else
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            End If
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True  'セル内改行表示
                        End With

                        Me.dgvJitsumuMeiboData.Columns.Add(TxtCol)

                        ' Combo columns and text codes 1, 6, 7, 8 and 9 get fixed widths; the
                        ' remaining text columns can still be resized.
                        If ColCode(i) = 1 OrElse ColCode(i) = 6 OrElse ColCode(i) = 7 OrElse ColCode(i) = 8 OrElse ColCode(i) = 9 Then
                            '列の幅（Width）を変更できなくした。
                            Me.dgvJitsumuMeiboData.Columns(Me.dgvJitsumuMeiboData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        End If
                End Select
            Next

            '行高さ
            With Me.dgvJitsumuMeiboData
                Dim g As System.Drawing.Graphics

                g = Me.CreateGraphics
                ' Heights are scaled by DpiY / 96. At 120 DPI a 22-pixel row becomes 27.5, which
                ' CInt rounds half to even, giving 28. Rows that already exist are scaled as well.
                .RowTemplate.Height = CInt(CSng(.RowTemplate.Height * (g.DpiY / 96)))
                For i As Integer = 0 To Me.dgvJitsumuMeiboData.Rows.Count - 1
                    .Rows(i).Height = CInt(CSng(.Rows(i).Height * (g.DpiY / 96)))
                Next

                For i As Integer = 0 To Me.dgvJitsumuMeiboData.Columns.Count - 1
                    ' Widths are scaled by DpiX / 96. RowHeadersWidth stays at 50.
                    .Columns(i).Width = CInt(CSng(.Columns(i).Width * (g.DpiX / 96)))
                Next

                g.Dispose()
                'データグリッドビューの現在の幅を記録する
                Me.DgvWidth = .RowHeadersWidth
                For i As Integer = 0 To Me.dgvJitsumuMeiboData.Columns.Count - 1
                    If Me.dgvJitsumuMeiboData.Columns.Item(i).Visible = True Then
                        Me.DgvWidth += Me.dgvJitsumuMeiboData.Columns.Item(i).Width
                    End If
                Next
                Me.DgvWidth += 20
            End With
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handles three painting cases: column header cells, row header cells that show row numbers,
    ''' and the headers of column indexes 6 to 8. Those three header cells pass through the first
    ''' block and then the third, so the third block's drawing ends up on top.
    ''' </summary>
    Private Sub dgvJitsumuMeiboData_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvJitsumuMeiboData.CellPainting

        Dim cells As DataGridView = CType(sender, DataGridView)

        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then  '行ヘッダーを除く
            '項目見出しセル'
            Dim br As New SolidBrush(e.CellStyle.BackColor)
            Dim rct As New Rectangle

            Try
                ' The default paint runs first to draw the borders. The inner rectangle, 1 pixel
                ' in from each side and 2 from top and bottom, is then filled with the back
                ' colour, which removes the default text but keeps the borders. The text is then
                ' drawn centred in both directions.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                With e.CellBounds
                    rct.X = .X + 1
                    rct.Y = .Y + 2
                    rct.Width = .Width - 2
                    rct.Height = .Height - 4
                End With

                Dim str As String

                If e.Value IsNot Nothing Then
                    ' The header value is cast to String. When it is Nothing or empty, no text is
                    ' drawn.
                    str = CType(e.Value, String)
                Else
                    str = ""
                End If

                e.Graphics.FillRectangle(br, rct)

                If Len(str) > 0 Then
                    TextRenderer.DrawText(e.Graphics, str, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                          (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                br.Dispose()
            End Try
        End If

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then  '列ヘッダーを除く
            '行番号'
            Dim br As New SolidBrush(e.CellStyle.BackColor)
            Dim rct As Rectangle

            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                rct = e.CellBounds
                rct.Inflate(-2, -2)
                ' The row number is RowIndex + 1, so the first row shows 1. It is right-aligned
                ' inside the cell, inset by 2 pixels.
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, rct,
                                      e.CellStyle.ForeColor, (TextFormatFlags.Right Or TextFormatFlags.VerticalCenter))

                ' While row 0's header is being painted, this also fills an area at (2, 2) sized
                ' RowHeadersWidth - 2 by ColumnHeadersHeight - 2 in the back colour. That area is
                ' the grid's top-left corner cell.
                If e.RowIndex = 0 Then
                    Dim rct0 As New Rectangle(2, 2, Me.dgvJitsumuMeiboData.RowHeadersWidth - 2, Me.dgvJitsumuMeiboData.ColumnHeadersHeight - 2)

                    e.Graphics.FillRectangle(br, rct0)
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                br.Dispose()
            End Try
        End If

        '項目見出し"(自)"と"(至)"の左から追加設定
        If cells.Name = Me.dgvJitsumuMeiboData.Name And e.RowIndex < 0 And e.ColumnIndex >= 6 And e.ColumnIndex < 9 Then
            Dim br As New SolidBrush(e.CellStyle.BackColor)

            ' Row 0 must exist here, because these calls are outside the Try; the new-entry row is
            ' enough. While column 6 is scrolled out of view, aj is worked back from the cell being painted.
            With Me.dgvJitsumuMeiboData.GetCellDisplayRectangle(6, 0, False)
                ' Example for the worked-back case: painting column 8 at X 300, with columns 6 and
                ' 7 each 80 wide, gives aj = 140.
                If Me.dgvJitsumuMeiboData.Item(6, 0).Displayed Then
                    Me.aj = .Left
                Else
                    Me.aj = e.CellBounds.X
                    For k As Integer = 6 To e.ColumnIndex - 1
                        Me.aj -= Me.dgvJitsumuMeiboData.Columns(k).Width
                    Next
                End If
            End With

            ' The band starts at aj and spans the current widths of the three columns, so it
            ' follows changes to those widths or the DPI.
            Dim aw As Integer = Me.dgvJitsumuMeiboData.Columns(6).Width + Me.dgvJitsumuMeiboData.Columns(7).Width + Me.dgvJitsumuMeiboData.Columns(8).Width  'Width

            Try
                ' Each of the three cells repaints the whole band, so the shared 在籍期間 label is
                ' drawn again whichever of these headers is repainted. Only the lower-half label
                ' differs: (自), (至) and (月数).
                If e.ColumnIndex = 6 Then
                    Dim rct As New Rectangle
                    Dim g As Graphics = e.Graphics
                    Dim strH As String = "在籍期間"

                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    With e.CellBounds
                        ' With the 90-pixel header, the band starts at Y + 1 with height CInt(90 /
                        ' 2 - 2) = 43. The dividing line is at y 44, and the lower label rectangle
                        ' starts at 45 with height 43.
                        rct = New Rectangle(Me.aj, .Y + 1, aw - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                        g.DrawLine(Pens.Black, Me.aj, CInt(.Height / 2 - 2) + 1, Me.aj + aw - 1, CInt(.Height / 2 - 2) + 1)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                              (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    strH = "(自)"

                    With e.CellBounds
                        ' The lower half covers only this cell. Its width is one pixel less than
                        ' the cell, which leaves the right border visible.
                        rct = New Rectangle(.X, CInt(.Height / 2 - 2) + 2, .Width - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                          (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    e.Handled = True
                ElseIf e.ColumnIndex = 7 Then
                    Dim rct As New Rectangle
                    Dim g As Graphics = e.Graphics
                    Dim strH As String = "在籍期間"

                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    With e.CellBounds
                        rct = New Rectangle(Me.aj, .Y + 1, aw - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                        g.DrawLine(Pens.Black, Me.aj, CInt(.Height / 2 - 2) + 1, Me.aj + aw - 1, CInt(.Height / 2 - 2) + 1)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                              (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    strH = "(至)"

                    With e.CellBounds
                        rct = New Rectangle(.X, CInt(.Height / 2 - 2) + 2, .Width - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                              (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    e.Handled = True
                ElseIf e.ColumnIndex = 8 Then
                    Dim rct As New Rectangle
                    Dim g As Graphics = e.Graphics
                    Dim strH As String = "在籍期間"

                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    With e.CellBounds
                        rct = New Rectangle(Me.aj, .Y + 1, aw - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                        g.DrawLine(Pens.Black, Me.aj, CInt(.Height / 2 - 2) + 1, Me.aj + aw - 1, CInt(.Height / 2 - 2) + 1)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                              (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    strH = "(月数)"

                    With e.CellBounds
                        rct = New Rectangle(.X, CInt(.Height / 2 - 2) + 2, .Width - 1, CInt(.Height / 2 - 2))
                        e.Graphics.FillRectangle(br, rct)
                    End With

                    If Len(strH) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strH, e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                                                      (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter))
                    End If

                    e.Handled = True
                End If
            Catch ex As Exception
            Finally
                ' The brush is disposed on every path, including when drawing throws.
                br.Dispose()
            End Try
        End If
    End Sub
End Class
