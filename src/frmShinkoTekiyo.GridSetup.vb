' Builds the grid's columns and lays out a centered data sheet on the form, then formats, paints
' and edits cells at run time. InitPnlSheet must call InitDgvKojiIchiranData first, because the
' sheet sizing reads DgvWidth, which that method computes from the visible columns.
' ChangeShowColumn uses InputMode to choose which column of each Actual/Sinkou pair is shown and
' rebuilds every header text. CellFormatting uses the same InputMode, plus bEditPrice, to turn
' numeric values into display text. CellPainting draws the header cells. CellEnter and
' EditingControlShowing set the IME mode, restore the scroll position and attach key handlers as
' cells are entered and edited.
Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the TableName of the in-memory lookup table that feeds the first combo column's
    ''' list.
    ''' </summary>
    Private Const tFld_Kijun As String = "Kijun"

#Region "パネル セットアップサブルーチン"
    ''' <summary>
    ''' Sizes pnlSheet to fit the grid inside the maximized pnlBase. It then centers the sheet,
    ''' places its shadow panel and centers the title. iPnlWid and iPnlHgt keep the sheet's size
    ''' from before any resizing, and the later branches compare against them.
    ''' </summary>
    Private Sub InitPnlSheet()
        Dim iPnlWid As Int32
        Dim iPnlHgt As Int32

        With pnlSheet
            iPnlWid = .Width
            iPnlHgt = .Height
        End With ' pnlSheet
        ' Records the sheet height before any resizing, so it is the design-time height rather
        ' than the fitted one.
        MaxPnlSheetHeight = iPnlHgt

        ' データグリッド初期化
        InitDgvKojiIchiranData()

        ' フォームが表示されたときに基礎パネルをそのフォーム内にドッキングさせる
        pnlBase.Dock = DockStyle.Fill
        ' Maximizing resizes the docked pnlBase, so every pnlBase.Width and Height read below
        ' reflects the maximized client area. AutoScroll stays off while positions are computed
        ' and is turned back on at the end.
        Me.WindowState = FormWindowState.Maximized
        pnlBase.AutoScroll = False

        With pnlSheet
            Dim iAddWid As Int32

            ' Widest case, worked with DgvWidth 1000 and pnlBase.Width 1200. Since 1200 > 1085,
            ' the grid is set to 1000 and the sheet to at least 1040. The grid then sits at (1040
            ' - 1000) \ 2 = 20 inside the sheet, and the sheet at (1200 - 1040) \ 2 = 80.
            If pnlBase.Width > DgvWidth + 85 Then ' 基礎パネルの表示領域の幅 > シート部(pnlSheet)の最小幅 + 基礎パネルのスクロールバーの幅 + (基礎パネルの左右の余白の幅 - シート部(pnlSheet)の左右の影の幅)
                ' シート部の最小幅 = グリッド(dgvKojiIchiranData)の幅 + 左右の余白の幅 + 左右の影の幅 = グリッドの幅 + 40 + 5

                dgvKojiIchiranData.Width = DgvWidth
                ' Only widens the sheet; a sheet already wider than grid plus 40 keeps its width.
                If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40

                ' 追加される幅 iAddWid
                iAddWid = .Width - iPnlWid

                ' Gridの左マージンをシートの左右の余白が同じになるようにする
                dgvKojiIchiranData.Left = (.Width - DgvWidth) \ 2

                ' Sheetの左マージンが均等になるようにする
                .Left = (pnlBase.Width - .Width) \ 2

            ElseIf pnlBase.Width > iPnlWid + 40 Then

                ' Middle case, worked with DgvWidth 1000, pnlBase.Width 900 and an original sheet
                ' width of 700. The sheet becomes 860, and the grid grows by the same 160, so the
                ' grid stays narrower than its natural DgvWidth.
                .Width = pnlBase.Width - 40 ' Sheetの幅 = 基礎パネルの幅 - 左右 20 の幅

                ' 増えた幅
                iAddWid = .Width - iPnlWid

                dgvKojiIchiranData.Width = dgvKojiIchiranData.Width + iAddWid ' グリッド幅拡大

                .Left = 20  ' Sheetの左マージンを１行分確保する
            Else
                ' The base panel is too narrow to add margins, so the sheet keeps its width and
                ' only gets a small left offset; the base panel's scrolling shows the rest.
                .Left = 10
            End If

            ' Shrinks the sheet and the grid by the same amount. Example: pnlBase.Height 600 and
            ' original sheet height 700 give a sheet height of 560, and the grid loses 140 pixels.
            If pnlBase.Height <= iPnlHgt + 40 Then ' シートが基礎パネルの表示領域に収まらない場合
                .Height = pnlBase.Height - 40
                dgvKojiIchiranData.Height = dgvKojiIchiranData.Height - (iPnlHgt - .Height)
            End If

            ' Continuing the example, the sheet's top becomes (600 - 560) \ 2 = 20.
            .Top = (pnlBase.Height - .Height) \ 2 ' Sheetの上マージンを均等にする

            ' 左右と上下のマージンが同時に20以上になるとき
            If .Left >= 20 And .Top = 10 Then .Left = .Left - 8
            ' When one margin is exactly 10 and the other is 20 or more, the larger one is pulled
            ' in by 8, so the two margins look closer in size.
            If .Left = 10 And .Top >= 20 Then .Top = .Top - 8

            ' Shadowをセットする
            pnlShadow.Size = .Size
            ' The shadow copies the sheet's size and sits 10 pixels right of and below it. The
            ' shadow is placed after all sheet moves, so it follows the final position.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With ' pnlSheet

        ' タイトル部分の設定
        With lblTitle
            .Text = sDlgTitle ' ラベルの設定
            ' The title is centered using the sheet's width but placed in its own coordinates, and
            ' falls back to 20 when the text is wider than the sheet.
            If pnlSheet.Width > .Width Then '　シートの幅がタイトルより大きい場合
                .Left = (pnlSheet.Width - .Width) \ 2 ' ラベルが中央位置
            Else
                .Left = 20
            End If
            ' The shadow label behind the title is then set 5 pixels right and down from it, at
            ' the title's size.
            .Top = 25 ' タイトル上バー装飾の高さ分

            ' ラベル下の影を生成
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With ' lblTitle

        pnlBase.AutoScroll = True
    End Sub ' InitPnlSheet
#End Region ' "パネル セットアップサブルーチン"

#Region "データグリッドを生成するためのサブルーチンと汎用関数"
    ''' <summary>
    ''' Creates every grid column from the ColCode sequence and computes DgvWidth. Codes 0 and 1 get
    ''' combo columns; every other code gets a text column. On any exception the column loop stops
    ''' where it failed, and only the cursor is reset.
    ''' </summary>
    Private Sub InitDgvKojiIchiranData()
        Try
            ' The wait cursor is put back on both the success path and the Catch path.
            Cursor.Current = Cursors.WaitCursor

            Dim dtKijun As New DataTable(tFld_Kijun)
            With dtKijun
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Int32))
                ' The blank first row lets a stored value of 0 show as an empty choice in the
                ' combo.
                .Rows.Add("", 0)
                .Rows.Add("工事進行", 1)
                .Rows.Add("部分完成", 2)
            End With

            With dgvKojiIchiranData
                ' With automatic generation off, binding a data source shows only the columns
                ' built here. Each column links to the source field whose name equals its ColCode
                ' through DataPropertyName.
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 70 ' データグリッドの見出し行の高さ
                .AllowUserToDeleteRows = False
                .RowTemplate.Height = 40 ' データグリッドのデータ行の高さ
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 55 ' データグリッドの左ヘッダ幅
                .EnableHeadersVisualStyles = False ' ビジュアルスタイル無効
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

                ' データグリッドの 値複写モード設定 （全てコピー対象）
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText


                Dim colNum As Int32
                ' Builds one column for each of the first MaxColNum entries of ColCode; the
                ' entry's value also becomes the column's Name and DataPropertyName.
                For colNum = 0 To MaxColNum - 1 ' 各行を順にセット

                    Select Case ColCode(colNum)
                        Case 0
                            ' The cell stores the integer Value (0, 1 or 2) and shows the matching
                            ' Display text from dtKijun.
                            Dim dgvCmbColumn1 As New DataGridViewComboBoxColumn
                            With dgvCmbColumn1
                                .DataPropertyName = ColCode(colNum)
                                .DataSource = dtKijun
                                .ValueMember = "Value"
                                .DisplayMember = "Display"
                                .Name = ColCode(colNum)
                                ' Headers are built here with the final argument 1;
                                ' ChangeShowColumn later rebuilds them with the current InputMode.
                                .HeaderText = GetKojiIchiranColName(ColCode(colNum), PrefCode, 1)
                                .Width = GetKojiIchiranColWidth(ColCode(colNum), PrefCode)
                                ' The drop-down button is drawn only on the current cell, so the
                                ' other cells look like plain text.
                                .DisplayStyleForCurrentCellOnly = True

                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter ' セル表示位置(中央揃え)
                            End With
                            .Columns.Add(DirectCast(dgvCmbColumn1, DataGridViewColumn))
                            ' Fixes the width of the column just added, the last one in the
                            ' collection.
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        Case 1
                            Dim dgvCmbColumn2 As New DataGridViewComboBoxColumn
                            With dgvCmbColumn2
                                .DataPropertyName = ColCode(colNum) ' データグリッドにセットするデータテーブルのフィールド名
                                .MaxDropDownItems = 16
                                .Name = ColCode(colNum) ' データグリッドの列名
                                .HeaderText = GetKojiIchiranColName(ColCode(colNum), PrefCode, 1)
                                .Width = GetKojiIchiranColWidth(ColCode(colNum), PrefCode) 'データグリッドの列幅
                                .DisplayStyleForCurrentCellOnly = True

                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドのセル表示位置(中央揃え)
                                ' This combo has no DataSource, so its cell values must equal one
                                ' of these strings; a value outside the list makes the grid raise
                                ' DataError. The list is a blank entry followed by the 29 names
                                ' from GetGyoshuNameShort(1) to GetGyoshuNameShort(29).
                                .Items.Add("")
                                For i As Int32 = 1 To 29
                                    .Items.Add(GetGyoshuNameShort(i))
                                Next
                            End With
                            .Columns.Add(DirectCast(dgvCmbColumn2, DataGridViewColumn))
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        Case Else
                            Dim dgvTxtColumn As New DataGridViewTextBoxColumn
                            With dgvTxtColumn
                                .DataPropertyName = ColCode(colNum) 'データグリッドにセットするデータテーブルのフィールド名
                                .Name = ColCode(colNum) 'データグリッドの列名
                                .HeaderText = GetKojiIchiranColName(ColCode(colNum), PrefCode, 1)
                                .Width = GetKojiIchiranColWidth(ColCode(colNum), PrefCode) 'データグリッドの列幅
                                .SortMode = DataGridViewColumnSortMode.NotSortable 'フィールドの並べ替えを禁止する

                                ' Codes 2 and 3 are left-aligned and are the only text columns
                                ' left resizable.
                                If ColCode(colNum) = 2 OrElse ColCode(colNum) = 3 Then '回線No.、処分費名称 のセル内容表示用
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                ElseIf ColCode(colNum) = 16 OrElse ColCode(colNum) = 17 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                ElseIf ColCode(colNum) = 5 OrElse ColCode(colNum) = 7 OrElse ColCode(colNum) = 9 OrElse ColCode(colNum) = 11 OrElse ColCode(colNum) = 13 OrElse ColCode(colNum) = 15 Then
                                    ' Codes 5, 7, 9, 11, 13 and 15 start hidden. Because DgvWidth
                                    ' below counts only visible columns, these widths are left out
                                    ' of the layout width.
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                    .Visible = False
                                Else
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'その他 のセル内容表示用
                                End If

                                ' Wrapping works with the 40-pixel row template, so long text can
                                ' use a second line instead of being cut off.
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True ' セル内の文字列折り返し
                            End With
                            .Columns.Add(DirectCast(dgvTxtColumn, DataGridViewColumn))
                            If Not (ColCode(colNum) = 2 OrElse ColCode(colNum) = 3) Then
                                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If
                    End Select ' ColCode(colNum)

                Next ' colNum

                With dgvKojiIchiranData
                    ' Example: row header 55 plus visible widths 300 and 200, plus 20, gives
                    ' DgvWidth 575. It uses the visibility set at build time and is not recomputed
                    ' when ChangeShowColumn toggles columns.
                    DgvWidth = .RowHeadersWidth
                    For colNum = 0 To .Columns.Count - 1
                        If .Columns(colNum).Visible Then
                            DgvWidth = DgvWidth + .Columns(colNum).Width
                        End If
                    Next
                    DgvWidth = DgvWidth + 20
                End With

                Cursor.Current = Cursors.Default
            End With ' dgvKojiIchiranData
        Catch ex As Exception ' データグリッドが生成されない場合
            Cursor.Current = Cursors.Default ' カーソルを矢印に戻す
        End Try
    End Sub ' InitDgvKojiIchiranData
#End Region ' "データグリッドを生成するためのサブルーチンと汎用関数"

#Region "表示列の処理"
    ''' <summary>
    ''' Flips each Actual/Sinkou column pair by InputMode and rebuilds all headers. The two
    ''' tax-excluded modes show the Actual columns; the two tax-included modes show the Sinkou
    ''' columns. Any other InputMode leaves the grid unchanged. An exception stops the pass at that
    ''' column, and earlier columns keep their new settings.
    ''' </summary>
    Private Sub ChangeShowColumn()
        Try
            Dim colNum As Int32

            If InputMode = SENYEN_ZEINUKI OrElse InputMode = YEN_ZEINUKI Then
                For colNum = 0 To dgvKojiIchiranData.Columns.Count - 1
                    With dgvKojiIchiranData.Columns(colNum)
                        Select Case .Name
                            Case CStr(IchiranColumnCode.depthActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.depthSinkou)
                                .Visible = False

                            Case CStr(IchiranColumnCode.kumiageActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.kumiageSinkou)
                                .Visible = False

                            Case CStr(IchiranColumnCode.kassetsuActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.kassetsuSinkou)
                                .Visible = False

                            Case CStr(IchiranColumnCode.teihiActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.teihiSinkou)
                                .Visible = False

                            Case CStr(IchiranColumnCode.mizuheikiActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.mizuheikiSinkou)
                                .Visible = False

                            Case CStr(IchiranColumnCode.tankahiActual)
                                .Visible = True

                            Case CStr(IchiranColumnCode.tankahiSinkou)
                                .Visible = False
                        End Select
                        ' Every column's header is rebuilt, including columns the Select Case does
                        ' not name, because the header text depends on InputMode.
                        .HeaderText = GetKojiIchiranColName(ColCode(colNum), PrefCode, InputMode)
                    End With
                Next

                dgvKojiIchiranData.Refresh()
            ElseIf InputMode = SENYEN_ZEIKOMI OrElse InputMode = YEN_ZEIKOMI Then
                For colNum = 0 To dgvKojiIchiranData.Columns.Count - 1
                    With dgvKojiIchiranData.Columns(colNum)
                        Select Case .Name
                            Case CStr(IchiranColumnCode.depthActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.depthSinkou)
                                .Visible = True

                            Case CStr(IchiranColumnCode.kumiageActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.kumiageSinkou)
                                .Visible = True

                            Case CStr(IchiranColumnCode.kassetsuActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.kassetsuSinkou)
                                .Visible = True

                            Case CStr(IchiranColumnCode.teihiActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.teihiSinkou)
                                .Visible = True

                            Case CStr(IchiranColumnCode.mizuheikiActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.mizuheikiSinkou)
                                .Visible = True

                            Case CStr(IchiranColumnCode.tankahiActual)
                                .Visible = False

                            Case CStr(IchiranColumnCode.tankahiSinkou)
                                .Visible = True

                        End Select
                        .HeaderText = GetKojiIchiranColName(ColCode(colNum), PrefCode, InputMode)
                    End With
                Next

                dgvKojiIchiranData.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub ' ChangeShowColumn
#End Region ' "表示列の処理"

#Region "個々のセル又はシートの描画処理、日付及び数値等のフォーマットイネーブル処理"
    ''' <summary>
    ''' Draws header-row cells with their text centered, and row-header cells with a 1-based row
    ''' number. Each branch sets e.Handled, so the grid's own drawing for those cells is replaced by
    ''' this drawing.
    ''' </summary>
    Private Sub dgvKojiIchiranData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKojiIchiranData.CellPainting

        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then ' 見出し行の処理 
            Dim cellRect As New Rectangle, strVal As String
            Using backColorBrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    ' The default paint runs first for the borders. The inset fill then covers the
                    ' default content, so the custom text is drawn on a clean background.
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    With e.CellBounds
                        ' Insets 1 pixel on each side and 2 pixels at the top and bottom, so the
                        ' single-line header borders stay visible.
                        cellRect = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                    End With
                    If Not e.Value Is Nothing Then
                        strVal = CStr(e.Value)
                    Else
                        strVal = ""
                    End If
                    e.Graphics.FillRectangle(backColorBrush, cellRect)
                    If Len(strVal) > 0 Then
                        TextRenderer.DrawText(e.Graphics, strVal, e.CellStyle.Font, cellRect, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                    e.Handled = True
                Catch ex As Exception
                End Try
            End Using ' SolidBrush
        End If ' e.RowIndex < 0

        ' Row-header cells: the number is drawn right-aligned inside a 2-pixel inset. Row index 0
        ' is shown as 1.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then ' 見出し列の処理  ...About SR1
            Using backColorBrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    Dim cellRect As New Rectangle
                    cellRect = e.CellBounds ' Gets first rectangle and insets it.
                    cellRect.Inflate(-2, -2)
                    TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, cellRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                    ' Only while drawing the first row, fills a rectangle at the grid's top-left
                    ' corner, as wide as the row headers and as tall as the column headers, with
                    ' the row header's back color.
                    If e.RowIndex = 0 Then
                        Dim hdRect As New Rectangle(2, 2, dgvKojiIchiranData.RowHeadersWidth - 2, dgvKojiIchiranData.ColumnHeadersHeight - 2) ' 見出し行の真ん中に位置するセル
                        e.Graphics.FillRectangle(backColorBrush, hdRect)
                    End If
                    e.Handled = True
                Catch ex As Exception
                End Try
            End Using ' backColorBrush As New SolidBrush
        End If ' （ColIndex < 0And RowIndex >=0）

    End Sub ' dgvKojiIchiranData_CellPainting
#End Region ' "個々のセル又はシートの描画処理、日付及び数値等のフォーマットイネーブル処理"

#Region "数値のフォーマットに関する処理"
    ''' <summary>
    ''' Changes only the displayed text; the cell value is left as it is. Nothing, non-numeric
    ''' values and columns outside the twelve quantity columns keep default formatting, except that
    ''' the 基準 combo shows the list name of its value. Errors are ignored.
    ''' </summary>
    Private Sub dgvKojiIchiranData_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvKojiIchiranData.CellFormatting
        Try
            FormatComboCell(dgvKojiIchiranData, e) '基準は値（0,1,2）を選択リストの表示名で見せる（Mono は値をそのまま見せる）
            If Not e.Value Is Nothing Then
                If IsNumeric(e.Value) Then ' 数値の場合
                    With dgvKojiIchiranData.Columns(e.ColumnIndex) ' 数値の場合の動作 
                        Select Case .Name
                            Case CStr(IchiranColumnCode.depthActual), CStr(IchiranColumnCode.depthSinkou), _
                                 CStr(IchiranColumnCode.kumiageActual), CStr(IchiranColumnCode.kumiageSinkou), _
                                 CStr(IchiranColumnCode.kassetsuActual), CStr(IchiranColumnCode.kassetsuSinkou), _
                                 CStr(IchiranColumnCode.teihiActual), CStr(IchiranColumnCode.teihiSinkou), _
                                 CStr(IchiranColumnCode.mizuheikiActual), CStr(IchiranColumnCode.mizuheikiSinkou), _
                                 CStr(IchiranColumnCode.tankahiActual), CStr(IchiranColumnCode.tankahiSinkou)
                                ' Each of the twelve columns named below has two display modes. In
                                ' the yen modes the stored value is multiplied by 1000 and
                                ' truncated; in the other modes it is rounded to a whole number.
                                ' Example in a yen mode: 1.2345 is shown as 1234 when bEditPrice
                                ' is set, and as 1,234 otherwise.
                                If bEditPrice Then
                                    If InputMode = YEN_ZEINUKI OrElse InputMode = YEN_ZEIKOMI Then
                                        e.Value = (Fix(CDec(e.Value) * 1000)).ToString()
                                    Else
                                        ' Example in the other modes: 1234.6 becomes 1235, or
                                        ' 1,235 with the separator when bEditPrice is not set.
                                        e.Value = Round(CDec(e.Value), 0).ToString()
                                    End If
                                Else
                                    If InputMode = YEN_ZEINUKI OrElse InputMode = YEN_ZEIKOMI Then
                                        e.Value = (Fix(CDec(e.Value) * 1000)).ToString("#,##0")
                                    Else
                                        e.Value = Round(CDec(e.Value), 0).ToString("#,##0")
                                    End If
                                End If
                                ' Marks the text as final so the grid does not apply its own
                                ' format to the string set above.
                                e.FormattingApplied = True
                        End Select
                    End With
                End If 'IsNumeric(e.Value)
            End If 'e.Value Is Nothing 
        Catch ex As Exception
        End Try
    End Sub 'dgvKojiIchiranData_CellFormatting
#End Region ' "数値のフォーマットに関する処理"

#Region "入力モードを決定し、切り替える処理"
    ''' <summary>
    ''' Sets the grid's IME mode by the entered column's name; columns not listed keep the previous
    ''' mode. It then restores pnlBase's scroll offset from CurrentPoint. The setter takes positive
    ''' offsets while the getter returns negative ones, which is why CurrentPoint's coordinates are
    ''' negated.
    ''' </summary>
    Private Sub dgvKojiIchiranData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKojiIchiranData.CellEnter
        Dim current As DataGridView
        Try
            current = DirectCast(sender, DataGridView)

            With current
                Select Case .Columns(e.ColumnIndex).Name
                    Case CStr(IchiranColumnCode.koujiNichiji)
                        ' Number and date-like entry columns disable the IME, so keystrokes arrive
                        ' as direct characters; the name-type text columns switch it to Hiragana.
                        .ImeMode = ImeMode.Disable

                    Case CStr(IchiranColumnCode.gskClass)
                        .ImeMode = ImeMode.Hiragana

                    Case CStr(IchiranColumnCode.RosenNo)
                        .ImeMode = ImeMode.Hiragana

                    Case CStr(IchiranColumnCode.shobunhiName)
                        .ImeMode = ImeMode.Hiragana

                    Case CStr(IchiranColumnCode.depthActual), CStr(IchiranColumnCode.depthSinkou), _
                     CStr(IchiranColumnCode.kumiageActual), CStr(IchiranColumnCode.kumiageSinkou), _
                     CStr(IchiranColumnCode.kassetsuActual), CStr(IchiranColumnCode.kassetsuSinkou), _
                     CStr(IchiranColumnCode.teihiActual), CStr(IchiranColumnCode.teihiSinkou), _
                     CStr(IchiranColumnCode.mizuheikiActual), CStr(IchiranColumnCode.mizuheikiSinkou), _
                     CStr(IchiranColumnCode.tankahiActual), CStr(IchiranColumnCode.tankahiSinkou)
                        .ImeMode = ImeMode.Disable

                    Case CStr(IchiranColumnCode.syokunohyoukaKoutei)
                        .ImeMode = ImeMode.Hiragana

                    Case CStr(IchiranColumnCode.syokunohyoukaKouji)
                        .ImeMode = ImeMode.Hiragana
                End Select
            End With
            ' pnlBaseを元に戻す
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception
        End Try
    End Sub 'dgvKojiIchiranData_CellEnter
#End Region ' "入力モードを決定し、切り替える処理"

    'PreviewKeyDown関数でカーソルの位置関係が取得できない為にPreviewKeyDown関数でpnlBaseのセットを行う。
    Private Sub dgvKojiIchiranData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvKojiIchiranData.EditingControlShowing

        ' The grid reuses one editing control per cell type across edits. Removing each handler
        ' before adding it keeps a handler from being attached twice and firing more than once per
        ' key.
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim dgvTextBox As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

                RemoveHandler dgvTextBox.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                AddHandler dgvTextBox.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown

                RemoveHandler dgvTextBox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler dgvTextBox.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress

            End If

            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim dgvComboBox As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)

                RemoveHandler dgvComboBox.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                AddHandler dgvComboBox.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                ' Runs after the combo handler is attached, so key handling is in place before the
                ' selection is set.
                SelectComboCellValue(dgvKojiIchiranData, e) '基準は今の値を選んで編集を始める（Mono は空で始める）

                ' Only the gskClass combo becomes typeable (DropDown style); other combo columns
                ' keep the grid's non-editable list style.
                If dgvKojiIchiranData.CurrentCell.OwningColumn.Name = CStr(IchiranColumnCode.gskClass) Then
                    dgvComboBox.DropDownStyle = ComboBoxStyle.DropDown
                    dgvComboBox.SelectAll() '打ったコードで今の業種を置き換える（Mono は文字を選ばずに編集を始める）
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
