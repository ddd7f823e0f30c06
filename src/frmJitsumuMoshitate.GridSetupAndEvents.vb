' Builds the form's toolbar and context-menu icons, the engineer-name and trade-code combo boxes,
' and the work-experience grid, then sizes the sheet panel around that grid and handles the grid's
' painting, editing and keyboard events. InitPnlSheet calls InitDgvJitsumuMoshitateData first,
' because the sheet layout depends on DgvWidth, which is summed from the columns built there.
' Keyboard navigation is split across handlers: the editing controls' PreviewKeyDown handlers
' record the last navigation key in PressKey, and SelectionChanged reads and clears it before
' calling DispCell. Several handlers put pnlBase back at CurrentPoint so that entering or editing
' a cell leaves the outer panel where it was. The flags bLoad and bShow keep programmatic changes
' from setting bEdit, and bLoad also stops the immediate combo commit.
Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

#Region "フォームロード処理　ツールバーをセット"
    ''' <summary>
    ''' Looks up each toolbar icon by key in the shared image list on frmIcon; any exception is
    ''' swallowed, so a failure leaves the remaining buttons without icons instead of stopping the
    ''' form load.
    ''' </summary>
    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
                tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
                tlbBtnViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                tlbBtnViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                tlbBtnViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                tlbBtnViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
                tlbBtnInsertRow.Image = .Images("IDM_MNUINSROW")
                tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
                tlbBtnInsertPage.Image = .Images("IDM_MNUINSPAGE")
                tlbBtnAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                tlbBtnDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
            End With 'frmIcon.imglstMain256
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives the grid's context menu the same keyed icons as the matching toolbar buttons, so the
    ''' two stay visually consistent; errors are swallowed the same way as in InitTlb.
    ''' </summary>
    Private Sub InitContMnu()
        Try
            With frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
                contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With 'frmIcon.imglstMain256
        Catch ex As Exception
        End Try
    End Sub

    '------------------------------------------
    '技術者名コンボボックス初期化
    '------------------------------------------
    Public Sub InitCboGijutsuShokuin()
        ' With On Error Resume Next active, a failure in any statement below is skipped rather
        ' than raised, so the combo may end up partly filled or empty.
        Dim Cnt As Integer

        On Error Resume Next

        '技術者名コンボボックスをドロップダウン形式に
        cboName.DropDownStyle = ComboBoxStyle.DropDown
        'ドロップダウンリストの表示個数
        cboName.MaxDropDownItems = 16

        ' Refreshes GijutsuShokuinRec before the combo is rebuilt; the list is cleared and
        ' refilled in array order, so combo item i always holds the name from
        ' GijutsuShokuinRec(i).
        LoadGMeiboRecData()

        With cboName.Items
            'クリア
            .Clear()

            ' Runs from index 0 to the last element, so every record's name is added, including
            ' duplicates and empty names.
            For Cnt = 0 To UBound(GijutsuShokuinRec)
                '名前からを技術者マスタコンボにセット
                .Add(GijutsuShokuinRec(Cnt).sName)
            Next Cnt
        End With 'cboName.Items

        On Error GoTo 0
    End Sub

    '------------------------------------------
    '業種コードコンボボックス初期化
    '------------------------------------------
    Public Sub InitCboGyoshuCode()
        Dim Cnt As Integer

        ' DropDownList style, unlike the DropDown style on cboName, only lets the user pick from
        ' the list, so no free-text trade can be typed.
        On Error Resume Next

        '資格コードコンボボックスをドロップダウンリスト形式に
        cboGyoshuCode0.DropDownStyle = ComboBoxStyle.DropDownList
        'ドロップダウンリストの表示個数
        cboGyoshuCode0.MaxDropDownItems = 16

        '資格コードコンボボックスをドロップダウンリスト形式に
        cboGyoshuCode1.DropDownStyle = ComboBoxStyle.DropDownList
        'ドロップダウンリストの表示個数
        cboGyoshuCode1.MaxDropDownItems = 16

        With cboGyoshuCode0.Items
            'クリア
            .Clear()

            ' The blank first entry lets a selection be cleared, and it also shifts the list so
            ' that item index n holds code n, e.g. index 5 is "05".
            .Add("")
            .Add("01 土木一式")
            .Add("02 建築一式")
            .Add("03 大工")
            .Add("04 左官")
            .Add("05 とび・土工・コンクリート")
            .Add("06 石")
            .Add("07 屋根")
            .Add("08 電気")
            .Add("09 管")
            .Add("10 タイル・レンガ・ブロック")
            .Add("11 鋼構造物")
            .Add("12 鉄筋")
            .Add("13 舗装")
            .Add("14 しゅんせつ")
            .Add("15 板金")
            .Add("16 ガラス")
            .Add("17 塗装")
            .Add("18 防水")
            .Add("19 内装仕上")
            .Add("20 機械器具設置")
            .Add("21 熱絶縁")
            .Add("22 電気通信")
            .Add("23 造園")
            .Add("24 さく井")
            .Add("25 建具")
            .Add("26 水道施設")
            .Add("27 消防施設")
            .Add("28 清掃施設")
            .Add("29 解体")

        End With 'cboGyoshuCode0.Items

        ' Filled with exactly the same 30 entries as cboGyoshuCode0, so the two combos share the
        ' index-equals-code layout; a change to one list must be repeated here.
        With cboGyoshuCode1.Items
            'クリア
            .Clear()

            .Add("")
            .Add("01 土木一式")
            .Add("02 建築一式")
            .Add("03 大工")
            .Add("04 左官")
            .Add("05 とび・土工・コンクリート")
            .Add("06 石")
            .Add("07 屋根")
            .Add("08 電気")
            .Add("09 管")
            .Add("10 タイル・レンガ・ブロック")
            .Add("11 鋼構造物")
            .Add("12 鉄筋")
            .Add("13 舗装")
            .Add("14 しゅんせつ")
            .Add("15 板金")
            .Add("16 ガラス")
            .Add("17 塗装")
            .Add("18 防水")
            .Add("19 内装仕上")
            .Add("20 機械器具設置")
            .Add("21 熱絶縁")
            .Add("22 電気通信")
            .Add("23 造園")
            .Add("24 さく井")
            .Add("25 建具")
            .Add("26 水道施設")
            .Add("27 消防施設")
            .Add("28 清掃施設")
            .Add("29 解体")
        End With 'cboGyoshuCode1.Items

        On Error GoTo 0
    End Sub

#End Region

    ''' <summary>
    ''' Lays out the sheet panel, its shadow and the title from the grid width; it relies on the
    ''' form being maximised and pnlBase docked before pnlBase's size is read.
    ''' </summary>
    Private Sub InitPnlSheet()
        '----------------------------
        '調整してもサイズ的に小さい時にデフォルト帳票サイズを使用
        '----------------------------

        Dim PnlDefWidth As Integer
        ' The design-time height is kept in MaxPnlSheetHeight so that later resizing, such as
        ' after a page delete, can return to it.
        Dim PnlDefHeight As Integer
        Dim AddWidth As Integer

        '頁削除後設定OKのためPnlDefHeghtを用意
        PnlDefWidth = pnlSheet.Width
        PnlDefHeight = pnlSheet.Height
        MaxPnlSheetHeight = PnlDefHeight

        ' Must run before the width checks below, since it builds the grid columns and sets
        ' DgvWidth.
        InitDgvJitsumuMoshitateData()

        pnlBase.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized

        ' Scrolling is off while sizes and positions change and is turned back on at the end, so
        ' scroll bars do not appear mid-layout and shift the measured client area.
        pnlBase.AutoScroll = False
        With pnlSheet
            '実務経験DGVの横幅によって計算
            If pnlBase.Width > DgvWidth + 85 Then
                dgvJitsumuKeikenData.Width = DgvWidth
                If .Width < DgvWidth + 40 Then
                    .Width = DgvWidth + 40  '40は帳票の左右マージン分
                End If
                AddWidth = .Width - PnlDefWidth
                dgvJitsumuKeikenData.Left = (.Width - DgvWidth) \ 2
                .Left = (pnlBase.Width - .Width) \ 2
            ElseIf pnlBase.Width > PnlDefWidth + 40 Then
                .Width = pnlBase.Width - 40
                AddWidth = .Width - PnlDefWidth
                dgvJitsumuKeikenData.Width = dgvJitsumuKeikenData.Width + AddWidth
                .Left = 20
            Else
                .Left = 10
            End If
            '高さが画面サイズの方がデフォルトより小さかったら、画面を最大になるよう設定
            If pnlBase.Height <= PnlDefHeight + 40 Then
                .Height = pnlBase.Height - 40
                dgvJitsumuKeikenData.Height = dgvJitsumuKeikenData.Height - (PnlDefHeight - .Height)
            End If
            .Top = (pnlBase.Height - .Height) \ 2
            ' When the sheet only just fits in one direction, it is moved 8 pixels back along the
            ' other so the shadow panel, drawn 10 pixels right and down, stays inside the visible
            ' area.
            If .Left >= 20 And .Top = 10 Then
                .Left = .Left - 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8
            End If

            '影用パネルサイズ位置セット
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With 'pnlSheet

        With lblTitle
            ' The label is positioned after its text is set, because its width, and so the
            ' centring, depends on that text; if it is wider than the sheet it is pinned at Left
            ' 20.
            .Text = sDlgTitle 'E-R以外からデフォルトタイトルを指定する場合、変数にセット
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backing panel is the title's shadow, the same size as the label and offset 5
            ' pixels right and down.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With 'lblTitle

        pnlBase.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Builds the grid columns in ColCode order and records the width they need in DgvWidth; the
    ''' wait cursor is reset on both the success path and the exception path.
    ''' </summary>
    Private Sub InitDgvJitsumuMoshitateData()
        Dim Clm As Integer

        Dim colCmb As DataGridViewComboBoxColumn
        Dim colTxt As DataGridViewTextBoxColumn

        Dim dt As DataTable
        Dim dtNengo As DataTable

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Holds both the one-letter and the full-kanji form of each era plus a blank, so a
            ' bound value in either form appears in the combo's item list; a combo cell whose
            ' value is missing from its list raises the grid's DataError event.
            dtNengo = New DataTable("Nengo")
            With dtNengo
                .Columns.Add("Value", GetType(String))

                .Rows.Add("")
                .Rows.Add("S")
                .Rows.Add("H")
                .Rows.Add("R")

                .Rows.Add("昭和")
                .Rows.Add("平成")
                .Rows.Add("令和")

            End With

            ' Codes are generated as "" and then "01" through "29"; ToString("00") turns 5 into
            ' "05". No trade names are included here, unlike the combos above.
            dt = New DataTable(tFld_GyoshuCode)
            With dt
                .Columns.Add("Value", GetType(String))

                .Rows.Add("")
                For Clm = 1 To 29
                    .Rows.Add(Clm.ToString("00"))
                Next

            End With

            '実務経験Dgv設定
            With dgvJitsumuKeikenData
                ' With auto-generation off, only the columns built below appear, each bound to the
                ' source column named by its DataPropertyName.
                .AutoGenerateColumns = False

                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ' The header height is fixed at 70 pixels so multi-line headers, drawn by the
                ' CellPainting handler, keep a stable layout that InitPnlSheet can measure.
                .ColumnHeadersHeight = 70

                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False

                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 55

                .EnableHeadersVisualStyles = False
                .GridColor = System.Drawing.Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

                ' Copies cell values only, so pasting elsewhere does not bring the header texts
                ' along.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                For Clm = 0 To MaxColNum - 1
                    ' ColCode(Clm) chooses the column kind: 0 gives the trade-code combo, 1 or 4
                    ' an era combo, and every other value a text column. The same value also
                    ' becomes the column's DataPropertyName and Name.
                    Select Case ColCode(Clm)
                        Case 0  '業種コード
                            colCmb = New DataGridViewComboBoxColumn
                            With colCmb
                                .DataPropertyName = ColCode(Clm)    'バインドするデータテーブル
                                .DataSource = dt                    'データソース
                                .ValueMember = "Value"              'キーになるデータのフィールド名
                                .DisplayMember = "Value"            '表示するデータのフィールド
                                .MaxDropDownItems = 16              '表示個数
                                .Name = ColCode(Clm)                'コントロール名
                                .HeaderText = GetJitsumuKeikenColName(ColCode(Clm))   'ヘッダーに表示するテキスト
                                .Width = GetJitsumuKeikenColWidth(ColCode(Clm))       '横幅
                                ' The drop-down button is drawn only in the focused cell; the
                                ' other cells look like plain centred text.
                                .DisplayStyleForCurrentCellOnly = True      'フォーカスがあるセルにだけコンボボックスを表示
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'センタリングで表示
                            End With
                            '保存
                            .Columns.Add(colCmb)
                            '幅固定
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        ' Both era columns share the single dtNengo table, so they always offer
                        ' the same choices.
                        Case 1, 4  '年号
                            colCmb = New DataGridViewComboBoxColumn
                            With colCmb
                                .DataPropertyName = ColCode(Clm)    'バインドするデータテーブル
                                .DataSource = dtNengo               'データソース
                                .ValueMember = "Value"              'キーになるデータのフィールド名
                                .DisplayMember = "Value"            '表示するデータのフィールド
                                .Name = ColCode(Clm)                'コントロール名
                                .HeaderText = GetJitsumuKeikenColName(ColCode(Clm))   'ヘッダーに表示するテキスト
                                .Width = GetJitsumuKeikenColWidth(ColCode(Clm))       '横幅
                                .DisplayStyleForCurrentCellOnly = True      'フォーカスがあるセルにだけコンボボックスを表示
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'センタリングで表示
                            End With
                            '保存
                            .Columns.Add(colCmb)
                            '幅固定
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        Case Else
                            colTxt = New DataGridViewTextBoxColumn
                            With colTxt
                                .DataPropertyName = ColCode(Clm)    'バインドするデータテーブル
                                .Name = ColCode(Clm)                'コントロール名
                                .HeaderText = GetJitsumuKeikenColName(ColCode(Clm))  'ヘッダーに表示するテキスト
                                .Width = GetJitsumuKeikenColWidth(ColCode(Clm))      '横幅
                                ' Only these text columns have sorting turned off; the combo
                                ' columns keep the grid's default sort mode.
                                .SortMode = DataGridViewColumnSortMode.NotSortable  'ソートしない
                                '入力文字数制限
                                If ColCode(Clm) = JK_Col.年月 OrElse ColCode(Clm) = JK_Col.実務年数 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight  '右詰め
                                    .MaxInputLength = 4
                                ElseIf ColCode(Clm) = JK_Col.月数 OrElse ColCode(Clm) = JK_Col.年月_2 OrElse ColCode(Clm) = JK_Col.資格年度 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight  '右詰め
                                    .MaxInputLength = 2
                                ElseIf ColCode(Clm) = JK_Col.資格番号 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight  '右詰め
                                    .MaxInputLength = 10
                                End If
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True  'セル内で折り返して表示する
                            End With
                            '保存
                            .Columns.Add(colTxt)
                            '幅固定
                            If ColCode(Clm) <> JK_Col.会社名 AndAlso ColCode(Clm) <> JK_Col.職務内容 Then
                                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If
                    End Select
                Next Clm

                'Panelサイズ変更用
                With dgvJitsumuKeikenData
                    ' DgvWidth is the row header width plus every visible column width plus 20.
                    ' Example: 55 + 900 of columns + 20 = 975. InitPnlSheet compares it with the
                    ' width of pnlBase.
                    DgvWidth = .RowHeadersWidth
                    For Clm = 0 To .Columns.Count - 1
                        If .Columns(Clm).Visible = True Then
                            DgvWidth = DgvWidth + .Columns(Clm).Width
                        End If
                    Next
                    DgvWidth = DgvWidth + 20
                End With

            End With 'dgvJitsumuKeikenData

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Custom-paints the column and row headers; setting e.Handled stops the grid's default
    ''' drawing, so whatever is drawn here is all that appears.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvJitsumuKeikenData.CellPainting
        ' Column header cell: the row index is -1 and the column index is 0 or more.
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            '列ヘッダー描画
            Dim sValue As String
            Dim TextBounds As New Rectangle
            Dim sb As SolidBrush

            sb = New SolidBrush(e.CellStyle.BackColor)
            Try
                ' The full default paint gives the border and background first; the inner
                ' rectangle, inset 1 pixel left and right and 2 top and bottom, is then filled
                ' with the back colour to erase the default text while keeping the border.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                With e.CellBounds
                    TextBounds = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                End With
                ' e.Value is cast to String with no type check, so a non-text header value would
                ' throw and be caught below, leaving that header with only the default paint.
                If Not e.Value Is Nothing Then
                    sValue = e.Value
                Else
                    sValue = ""
                End If
                e.Graphics.FillRectangle(sb, TextBounds)
                If Len(sValue) > 0 Then
                    ' Text is centred in both directions inside the inset rectangle; nothing is
                    ' drawn for an empty header.
                    TextRenderer.DrawText(e.Graphics, sValue, e.CellStyle.Font, TextBounds, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                e.Handled = True
            Catch ex As Exception
            Finally
                sb.Dispose()
            End Try
        End If

        ' Row header cell: the column index is -1 and the row index is 0 or more.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            Dim sb As SolidBrush
            Dim strWork As Rectangle
            Dim HeaderBounds As Rectangle

            sb = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                '行ヘッダー描画
                strWork = e.CellBounds
                strWork.Inflate(-2, -2)
                ' Draws the 1-based row number, so row index 0 shows "1", right-aligned inside a
                ' rectangle shrunk by 2 pixels on every side.
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, strWork, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                '左上ヘッダー塗りつぶし
                If e.RowIndex = 0 Then
                    ' While painting the first row's header, the top-left corner header above it
                    ' is filled with the row header back colour, from (2,2) out to the header
                    ' width and height less 2.
                    HeaderBounds = New Rectangle(2, 2, dgvJitsumuKeikenData.RowHeadersWidth - 2, dgvJitsumuKeikenData.ColumnHeadersHeight - 2)
                    e.Graphics.FillRectangle(sb, HeaderBounds)
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                sb.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the IME mode for the column just entered: Disable for code, date and count columns, Off
    ''' for 資格番号, which still lets the user turn the IME on, and Hiragana for the two Japanese
    ''' free-text columns.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvJitsumuKeikenData.CellEnter
        Try
            Dim dgvJitsumu As DataGridView = sender
            With dgvJitsumu
                Select Case .Columns(e.ColumnIndex).Name
                    Case JK_Col.業種コード
                        '業種：半角入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.資格都道府県
                        '半角入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.年月
                        '年月は半角数字入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.月数
                        '月数は半角数字入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.従事月数_1
                        '半角入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.実務年数
                        '半角数字入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.年月_2
                        '年月は半角数字入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.資格番号      '資格番号
                        .ImeMode = ImeMode.Off
                    Case JK_Col.資格年度
                        '半角数字入力モード
                        .ImeMode = ImeMode.Disable
                    Case JK_Col.会社名      '会社名
                        '日本語入力モードに
                        .ImeMode = ImeMode.Hiragana
                        '入力列が見えるようにスクロール
                        dgvJitsumu.FirstDisplayedScrollingColumnIndex = e.ColumnIndex
                    Case JK_Col.職務内容      '職務内容
                        '日本語入力モードに
                        .ImeMode = ImeMode.Hiragana
                        '入力列が見えるようにスクロール
                        dgvJitsumu.FirstDisplayedScrollingColumnIndex = e.ColumnIndex
                End Select
            End With 'dgvJitsumu
            'パネルのスクロール位置を戻す
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hooks key handlers onto the editing control each time one is shown. The grid reuses its
    ''' editing controls, so each RemoveHandler comes before its AddHandler to keep one subscription
    ''' instead of adding another on every edit.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvJitsumuKeikenData.EditingControlShowing
        Dim dgvTbEdit As DataGridViewTextBoxEditingControl
        Dim dgvCbEdit As DataGridViewComboBoxEditingControl

        Try
            '数値制限のため
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                dgvTbEdit = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
                RemoveHandler dgvTbEdit.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                AddHandler dgvTbEdit.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                RemoveHandler dgvTbEdit.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler dgvTbEdit.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            End If
            'フォーカス移動のため
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                dgvCbEdit = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                RemoveHandler dgvCbEdit.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                AddHandler dgvCbEdit.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
            End If
            ' コンボボックスはセルの値を選んで編集を始める（Mono は何も選ばずに始め、選ばずに離れると空で確定する）
            SelectComboCellValue(dgvJitsumuKeikenData, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records the navigation key in PressKey for SelectionChanged: 1 Right, 2 Left, 3 Up, 4 Down,
    ''' 5 Tab, 6 Shift+Tab, and 0 for anything else, because it is cleared first on every key.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        PressKey = 0
        ' Enter is turned into a move right: on any row but the last, {Up} is queued first to
        ' offset the grid's own Enter move down a row, and then {Tab} moves to the next cell.
        If e.KeyCode = Keys.Enter And Not e.Shift Then
            '上に移動がある場合、1つ上にスクロール
            With dgvJitsumuKeikenData
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    SendKeys.Send("{Up}")
                End If
            End With
            '通常時、Enterで改行されるが代わりに右に移動
            SendKeys.Send("{Tab}")
        ElseIf Not e.Shift And e.KeyCode = Keys.Right Then
            PressKey = 1
        ElseIf Not e.Shift And e.KeyCode = Keys.Left Then
            PressKey = 2
        ElseIf Not e.Shift And e.KeyCode = Keys.Up Then
            PressKey = 3
        ElseIf Not e.Shift And e.KeyCode = Keys.Down Then
            PressKey = 4
        ElseIf Not e.Shift And e.KeyCode = Keys.Tab Then
            PressKey = 5
        ElseIf e.Shift And e.KeyCode = Keys.Tab Then
            PressKey = 6
        End If
    End Sub

    ''' <summary>
    ''' Filters typed characters in text cells other than 資格番号, 会社名 and 職務内容, letting through only
    ''' ASCII digits 0 to 9, the period and Backspace. Example: "a" has code 97, so intChange is 1
    ''' and e.Handled swallows the key.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim Cell As DataGridViewCell
        Dim intChange As Integer

        Cell = dgvJitsumuKeikenData.CurrentCell
        If Cell.OwningColumn.Name <> JK_Col.資格番号 AndAlso Cell.OwningColumn.Name <> JK_Col.会社名 AndAlso Cell.OwningColumn.Name <> JK_Col.職務内容 Then
            If Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57 Then
                intChange = 0
            Else
                intChange = 1
            End If
            ' intChange is used as a Boolean here: 1 is True, so the key is swallowed unless it is
            ' "." or Backspace; 0 lets the digit through.
            If intChange And e.KeyChar <> "." And e.KeyChar <> vbBack Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The combo version records only Right, Left, Tab and Shift+Tab; Up and Down get no code, as
    ''' in a combo box they change the selected item.
    ''' </summary>
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Dim dgvCell As DataGridViewComboBoxEditingControl

        Try
            PressKey = 0
            dgvCell = sender
            If e.KeyCode = Keys.Enter And Not e.Shift Then
                '通常でコンボボックスコントロールを閉じる処理をするため文ウンチェック
                If Not dgvCell.DroppedDown Then
                    '上に移動がある場合、1つ上にスクロール
                    With dgvJitsumuKeikenData
                        If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                            SendKeys.Send("{Up}")
                        End If
                    End With
                    '通常時、Enterで改行されるが代わりに右に移動
                    SendKeys.Send("{Tab}")
                End If
            ElseIf Not e.Shift And e.KeyCode = Keys.Right Then
                PressKey = 1
            ElseIf Not e.Shift And e.KeyCode = Keys.Left Then
                PressKey = 2
            ElseIf Not e.Shift And e.KeyCode = Keys.Tab Then
                PressKey = 5
            ElseIf e.Shift And e.KeyCode = Keys.Tab Then
                PressKey = 6
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Beginning an edit can scroll pnlBase to bring the editing control into view, so the saved
    ''' panel position is put back.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvJitsumuKeikenData.CellBeginEdit
        'パネルのスクロール位置を戻す
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    ''' <summary>
    ''' Row and column headers have index -1, so any header click, including the corner, commits the
    ''' current edit.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuKeikenData.CellClick
        'ヘッダーがクリックされたら編集終了
        If (e.ColumnIndex < 0 OrElse e.RowIndex < 0) Then
            dgvJitsumuKeikenData.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' bUsedF4 is cleared when an edit ends and again on every selection change, so its value is
    ''' only kept while an edit stays in the same cell.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuKeikenData.CellEndEdit
        bUsedF4 = False
    End Sub

    ''' <summary>
    ''' Only body cells are recorded; header presses leave iClickedRow and iClickedColumn at the
    ''' last body cell pressed, which the mouse-up handler passes on to DropDownClickedCombo.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvJitsumuKeikenData.CellMouseDown
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            bDrag = True
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' bDrag is cleared on every mouse-up, including one over a header, so it is only True between
    ''' a body-cell press and its release.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvJitsumuKeikenData.CellMouseUp
        bDrag = False
        'コンボボックスのセルをクリックしたらドロップダウンを開く
        DropDownClickedCombo(dgvJitsumuKeikenData, e, iClickedRow, iClickedColumn, bUsedF4)
    End Sub

    ''' <summary>
    ''' Only user changes mark the data as edited; bEdit is set to True here but never cleared, so
    ''' once set it stays set through later changes.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuKeikenData.CellValueChanged
        '読込中・表示中の変更は編集としない
        If bLoad = False And bShow = False Then bEdit = True
    End Sub

    ''' <summary>
    ''' Committing as soon as a combo cell becomes dirty applies the chosen item at once, which
    ''' raises CellValueChanged straight away instead of when the cell is left; this is skipped
    ''' while bLoad is set.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJitsumuKeikenData.CurrentCellDirtyStateChanged
        With dgvJitsumuKeikenData
            'コンボボックスの選択は１回で確定する
            If bLoad = False And TypeOf .CurrentCell Is DataGridViewComboBoxCell Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    ''' <summary>
    ''' Handles keys while the grid itself has focus, not an editing control: Enter moves right,
    ''' Delete clears through dgvDelete, and Backspace clears and then starts editing.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvJitsumuKeikenData.KeyDown
        Try
            If e.Shift = False And e.KeyCode = Keys.Enter Then
                'Enterで右に移動
                MoveCellRight(dgvJitsumuKeikenData)
                ' Marking Enter as handled stops the grid's default move down a row, so only the
                ' move right from MoveCellRight happens.
                e.Handled = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Delete Then
                '削除
                dgvDelete()
                Exit Sub
            End If
            If e.KeyCode = Keys.Back Then
                '削除して編集状態にする
                dgvDelete()
                ' BeginEdit(True) selects all of the cell's text, so typing replaces whatever is
                ' left after dgvDelete.
                dgvJitsumuKeikenData.BeginEdit(True)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Commits any open edit when focus leaves the grid, so values typed but not yet committed are
    ''' kept.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJitsumuKeikenData.Leave
        'フォーカスの解除
        EndEditAndLeave(dgvJitsumuKeikenData)
    End Sub

    ''' <summary>
    ''' Runs after the grid has already moved the selection; here it only makes sure the new cell is
    ''' in view.
    ''' </summary>
    Private Sub dgvJitsumuKeikenData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJitsumuKeikenData.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            bUsedF4 = False
            'キー入力による移動はグリッドが済ませているので、選択セルが見えるようにする
            bPressTab = (PressKey = pKeyTab OrElse PressKey = pKeyShiftTab)
            DispCell(dgv, bPressTab, PressKey = pKeyShiftTab)
            ' PressKey is cleared after use so that a later selection change, for example by
            ' mouse, is not treated as the same key again.
            PressKey = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
