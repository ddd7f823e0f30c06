' Builds the columns of dgvKyokaGyoshuData and handles its events: painting, keyboard and mouse
' navigation, input checks and scrolling of the outer panel pnlBase. InitDgvJitsumuMoshitateData
' adds one column per ColCode entry, scales sizes for screen DPI and totals the grid width into
' DgvWidth. The editing-control PreviewKeyDown handlers record the navigation key in PressKey, and
' SelectionChanged consumes it and resets it to 0. DispCell scrolls pnlBase so the target cell is
' visible and saves the result in CurrentPoint, which CellEnter, CellBeginEdit and
' CurrentCellDirtyStateChanged restore. CellBeginEdit saves the date value into sOldDate, and
' CellEndEdit uses it to restore the date when the new input cannot be converted.
Option Explicit On

Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

#Region "メンバー"

#Region "定数"
#End Region


#End Region

#Region "データグリッドビューの設定"

#Region "データグリッドビューの初期化"
    ''' <summary>
    ''' データグリッドビューの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitDgvJitsumuMoshitateData()
        ' Every error is swallowed and only the cursor is reset, so a failure partway through
        ' leaves the grid with only the columns added so far.
        Try
            '処理中メッセージ出力
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '国土交通省
            Dim MinCodeTable As New DataTable(tFld_MinCode)
            ' The combo column binds to the Int32 "Value" column and shows "Display". A stored 1
            ' shows the first fixed label, a stored 2 shows the name GetShinseiSaki returns for
            ' PrefCode, and a stored 0 shows a blank entry.
            With MinCodeTable
                .Columns.Add("Display", GetType(System.String))
                .Columns.Add("Value", GetType(System.Int32))

                ' The blank row at value 0 lets the combo show and select an empty choice instead
                ' of failing to match a 0 in the data.
                .Rows.Add("", 0)
                .Rows.Add("国土交通大臣", 1)
                ' This third entry depends on PrefCode, so PrefCode must be set before this method
                ' runs.
                .Rows.Add(GetShinseiSaki(PrefCode), 2)
            End With

            '種類等
            Dim pmttypeTable As DataTable
            ' The table has a single string column that the combo uses as both value and display
            ' text, so the stored code is the text shown. A blank first row allows an empty
            ' selection.
            pmttypeTable = New DataTable(tFld_PmtType)
            With pmttypeTable
                '列追加
                .Columns.Add("Value", GetType(System.String))
                '行追加
                .Rows.Add("")
                .Rows.Add("般")     'コードは、同左
                .Rows.Add("特")     'コードは、同左
                .Rows.Add("般特")   'コードは、同左
            End With

            'データグリッドビュー初期化
            With dgvKyokaGyoshuData
                ' With automatic generation off, only the columns built by the loop below appear.
                ' Binding a data source does not add its other fields.
                .AutoGenerateColumns = False                                        'データバインド時初期で行列が自動作成されないようにする

                '見出し幅変更を選択不可にしてグリッド罫線とズレないように調整する
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                '見出し幅の設定
                .ColumnHeadersHeight = 50

                '行の追加・削除を無効にする
                .AllowUserToAddRows = False
                ' The grid has no user-added or user-deleted rows, so the row count comes only
                ' from the bound data. The Enter and Tab handlers rely on this when they compare
                ' CurrentCell.RowIndex with Rows.Count - 1.
                .AllowUserToDeleteRows = False

                'データグリッドビューのサイズ変更不可にする
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' This width is the starting value of DgvWidth further down, and DispCell also
                ' subtracts it when scrolling to the first visible column.
                .RowHeadersWidth = 35

                '列見出しのデータ表示形式指定を上書きしないようにする
                .EnableHeadersVisualStyles = False

                'グリッド線の色変更
                .GridColor = Color.Black

                'グリッド罫線の表示
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single   '行ヘッダー部罫線の表示
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single '列ヘッダー部罫線の表示

                '選択セルのコピーでヘッダーテキストを含めないようにする
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                '列追加
                For i As Integer = 0 To MaxColNum - 1
                    ' Each ColCode entry becomes one column, and its Name and DataPropertyName are
                    ' both set to the code. Later handlers find columns by comparing Name with
                    ' CStr of a colKyokaGyoshu value or with "1". Any code not matched by a Case
                    ' becomes a checkbox column.
                    Select Case ColCode(i)
                        '記号
                        Case colKyokaGyoshu.Min
                            ' The combo stores the numeric Value from MinCodeTable but shows the
                            ' Display text. CellFormatting and DataError hand these cells to
                            ' FormatComboCell and ComboCellDataError.
                            Dim dgv As New DataGridViewComboBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                                  'データのバインド先プロパティーの名前
                                .DataSource = MinCodeTable                                      'データソースの選択
                                .ValueMember = "Value"                                          'データメンバーの選択
                                .DisplayMember = "Display"                                      'データの表示メンバーの選択
                                .Name = ColCode(i)                                              '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)       '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)           '規定の列幅を設定
                                ' When PrefCode is 42 this column is hidden. DgvWidth then leaves
                                ' out its width, and DispCell starts navigation at column 1
                                ' whenever column 0 is hidden.
                                If PrefCode = 42 Then
                                    .Visible = False
                                End If

                                'False：前フォールトの動作（カレントセルでの編集時にビュー内の他のすべてのセルで表示される）
                                'True：このセル内でのみコンボボックス内容が表示される（ドロップダウンするとリストが全セル表示となる）
                                .DisplayStyleForCurrentCellOnly = True

                                ' Every branch below turns off resizing of the new column after
                                ' adding it. The widths stay at GetKyokaGyoshuColWidth times the
                                ' DPI factor applied after the loop, and the DgvWidth total stays
                                ' accurate.
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'セル位置
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可

                            '頁数（開始）
                        Case colKyokaGyoshu.PmtDate
                            'テキストボックス列を作成
                            Dim dgv As New DataGridViewTextBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                                  'データのバインド先プロパティーの名前
                                .Name = ColCode(i)                                              '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)       '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)           '規定の列幅を設定
                                .SortMode = DataGridViewColumnSortMode.NotSortable              'ソートモードNotSortable(使用不可)
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'セル位置
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True          '折り返し有効
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可

                            '種類等
                        Case colKyokaGyoshu.PmtType
                            Dim dgv As New DataGridViewComboBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                                  'データのバインド先プロパティーの名前
                                .DataSource = pmttypeTable                                      'データソースの選択
                                .ValueMember = "Value"                                          'データメンバーの選択
                                .DisplayMember = "Value"                                        'データの表示メンバーの選択
                                .Name = ColCode(i)                                              '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)       '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)           '規定の列幅を設定

                                'False：前フォールトの動作（カレントセルでの編集時にビュー内の他のすべてのセルで表示される）
                                'True：このセル内でのみコンボボックス内容が表示される（ドロップダウンするとリストが全セル表示となる）
                                .DisplayStyleForCurrentCellOnly = True

                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'セル位置
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可

                            '施設数
                        Case colKyokaGyoshu.PmtYear
                            'テキストボックス列を作成
                            Dim dgv As New DataGridViewTextBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                                  'データのバインド先プロパティーの名前
                                .Name = ColCode(i)                                              '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)       '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)           '規定の列幅を設定
                                .SortMode = DataGridViewColumnSortMode.NotSortable              'ソートモードNotSortable(使用不可)
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'セル位置
                                ' The 2-character limit matches the 0–99 range that CellEndEdit
                                ' enforces and pads, for example "7" becomes "07".
                                .MaxInputLength = 2                                             '2文字まで
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True          '折り返し有効
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可

                            '工事費
                        Case colKyokaGyoshu.PmtNo
                            'テキストボックス列を作成
                            Dim dgv As New DataGridViewTextBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                                  'データのバインド先プロパティーの名前
                                .Name = ColCode(i)                                              '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)       '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)           '規定の列幅を設定
                                .SortMode = DataGridViewColumnSortMode.NotSortable              'ソートモードNotSortable(使用不可)
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'セル位置
                                ' The 6-character limit matches the 0–999999 range enforced in
                                ' CellEndEdit, for example "123" becomes "000123".
                                .MaxInputLength = 6                                             '6文字まで
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True          '折り返し有効
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可

                        Case Else
                            ' Checkbox cells store the strings "1" (checked) and "2" (unchecked).
                            ' Their value is changed only by ToggleCheckCell, from CellMouseUp and
                            ' the Space key, because CellBeginEdit cancels normal editing of these
                            ' cells.
                            Dim dgv As New DataGridViewCheckBoxColumn
                            With dgv
                                .DataPropertyName = ColCode(i)                              'データのバインド先プロパティーの名前
                                .Name = ColCode(i)                                          '列の名前を設定
                                .HeaderText = GetKyokaGyoshuColName(ColCode(i), PrefCode)   '列名を設定
                                .Width = GetKyokaGyoshuColWidth(ColCode(i), PrefCode)       '規定の列幅を設定
                                .TrueValue = "1"                                            'データ上のチェックオン時の値
                                .FalseValue = "2"                                           'データ上のチェックオフ時の値
                            End With
                            dgvKyokaGyoshuData.Columns.Add(dgv)                             'カラムの追加
                            dgvKyokaGyoshuData.Columns(dgvKyokaGyoshuData.Columns.Count - 1).Resizable = _
                                System.Windows.Forms.DataGridViewTriState.False             '幅の調整不可
                    End Select
                Next

                With dgvKyokaGyoshuData
                    ' The Graphics object is used only to read the screen DPI and is disposed once
                    ' all sizes are scaled.
                    Dim gr As Graphics = Me.CreateGraphics()            'グラフィックオブジェクト生成

                    ' The scale factor is DPI / 96. At 144 DPI a 22-pixel row becomes 33 pixels
                    ' and a 100-pixel column becomes 150 pixels. The header heights and the
                    ' row-header width set above are not scaled here.
                    .RowTemplate.Height = .RowTemplate.Height * (gr.DpiY / 96)

                    ' Only rows that already exist are rescaled. Rows added later take their
                    ' height from the scaled RowTemplate.
                    For ct As Integer = 0 To .Rows.Count - 1
                        .Rows(ct).Height = .Rows(ct).Height * (gr.DpiY / 96)
                    Next
                    For ct As Integer = 0 To .Columns.Count - 1
                        .Columns(ct).Width = .Columns(ct).Width * (gr.DpiX / 96)
                    Next

                    gr.Dispose()

                    'データグリッドビューの幅を求める
                    DgvWidth = .RowHeadersWidth
                    ' DgvWidth is the row-header width plus the width of every visible column. For
                    ' example, 35 + 150 + 80 with one hidden column gives 265, and adding 20 for a
                    ' vertical scrollbar gives 285.
                    For ct As Integer = 0 To .Columns.Count - 1
                        If .Columns(ct).Visible = True Then
                            DgvWidth = DgvWidth + .Columns(ct).Width
                        End If
                    Next
                    '垂直スクロールバーの幅
                    DgvWidth = DgvWidth + 20
                End With


            End With

            '処理中描写初期化
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Even on failure the wait cursor set at the start is cleared.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "データグリッドビューイベント"

#Region "セルペイント描画イベント"
    ''' <summary>
    ''' セルペイント描画イベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvKyokaGyoshuData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKyokaGyoshuData.CellPainting
        'チェック列のセル：値 "1"/"2" からチェックを描く（Mono は文字列の TrueValue を描かない）
        PaintCheckCell(dgvKyokaGyoshuData, e)

        '列ヘッダー（１〜５行目）の描画時
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then

            ' Column-header cells (RowIndex -1) are painted here. The default header is drawn
            ' first, then its inner area is covered with the back colour and the text is redrawn
            ' centred. This hides the default text placement.
            Dim cellRect As New Rectangle
            Dim backBrush As New SolidBrush(e.CellStyle.BackColor)

            Try
                '列ヘッダーの背景や境界線などを描画する
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                '内側にする
                With e.CellBounds
                    ' The inner rectangle is inset 1 pixel left and right and 2 pixels top and
                    ' bottom, so the drawn borders stay visible. For example, bounds (100,0,80,50)
                    ' become (101,2,78,46).
                    cellRect = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                End With

                Dim cellText As String = ""
                ' A header with no text gets an empty string, so only the background fill is
                ' drawn.
                If Not e.Value Is Nothing Then
                    cellText = CStr(e.Value)
                End If

                '背景の色指定
                e.Graphics.FillRectangle(backBrush, cellRect)

                If Len(cellText) > 0 Then
                    '文字列の描画と横、縦の中央揃え
                    TextRenderer.DrawText(e.Graphics, _
                     cellText, e.CellStyle.Font, _
                      cellRect, _
                      e.CellStyle.ForeColor, _
                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If

                ' Handled stops the grid from painting its own header over the custom drawing.
                e.Handled = True

            Catch ex As Exception
            Finally
                backBrush.Dispose()
            End Try

        End If

        '行ヘッダーの描画時
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Row-header cells (ColumnIndex -1) get their default painting, then the 1-based row
            ' number drawn right-aligned inside a rectangle shrunk by 2 pixels on each side. Row
            ' index 0 shows "1".
            Dim headerBackBrush As New SolidBrush(e.CellStyle.BackColor)

            Try
                '行ヘッダーの背景や境界線などを描画する
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim indexRect As Rectangle = e.CellBounds
                indexRect.Inflate(-2, -2)

                '行数を表示
                TextRenderer.DrawText(e.Graphics, _
                  (e.RowIndex + 1).ToString(), _
                      e.CellStyle.Font, _
                      indexRect, _
                      e.CellStyle.ForeColor, _
                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                ' While painting the first row, the top-left area is also filled (from 2,2, sized
                ' by RowHeadersWidth and ColumnHeadersHeight minus 2). That area sits above the
                ' row headers, beside the column headers.
                If e.RowIndex = 0 Then
                    '行ヘッダーの背景の色指定
                    Dim cellRect As Rectangle = New Rectangle(2, _
                        2, _
                        dgvKyokaGyoshuData.RowHeadersWidth - 2, _
                        dgvKyokaGyoshuData.ColumnHeadersHeight - 2)

                    e.Graphics.FillRectangle(headerBackBrush, cellRect)

                End If
                ' This is set even when the fill step is skipped, so the grid never draws its own
                ' row-header glyphs over the number.
                e.Handled = True

            Catch ex As Exception
            Finally
                headerBackBrush.Dispose()
            End Try

        End If
    End Sub
#End Region

#Region "セル選択イベント"
    ''' <summary>
    ''' セル選択イベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvKyokaGyoshuData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellEnter
        Try
            ' The IME is turned fully off for the date column and disabled for every other column,
            ' so text enters as half-width input.
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            With dgv
                '列のプロパティ
                Dim propColumn As DataGridViewColumn = .Columns(e.ColumnIndex)
                'IMEのオン・オフ切り替え
                Select Case propColumn.Name
                    '頁数
                    Case CStr(colKyokaGyoshu.PmtDate)
                        .ImeMode = ImeMode.Off
                    Case Else
                        .ImeMode = ImeMode.Disable
                End Select
            End With
            'パネルの内容をCurrentPointの位置で表示
            With pnlBase
                ' AutoScrollPosition reads back negative offsets but takes positive values when
                ' set, so the saved CurrentPoint is negated. This restores the panel position from
                ' the last DispCell call after the grid moved focus.
                .AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            End With
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "情報ボタンがクリックされたかを判断するフラグの設定"
    ''' <summary>
    ''' 情報ボタンがクリックされたかを判断するフラグの設定
    ''' </summary>
    ''' <remarks>情報ボタンがクリックされたかを判断するフラグを降ろす</remarks>
    Private Sub dgvKyokaGyoshuData_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellLeave
        '情報ボタンがクリックされたかを判断するフラグを降ろす
        bPressCellCheck = False
    End Sub
#End Region

#Region "編集コントロール表示時処理"
    ''' <summary>
    ''' 編集コントロール表示時処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvKyokaGyoshuData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvKyokaGyoshuData.EditingControlShowing
        Try
            'テキストボックスの場合のイベント追加
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                ' Editing controls are reused between cells, so each handler is removed before it
                ' is added. Without the removal, the handler would be attached once more each time
                ' editing starts and would run several times per key.
                Dim dgv As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
                'KeyDownイベント削除
                RemoveHandler dgv.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                'KeyDownイベント追加
                AddHandler dgv.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown

                'キー入力時のイベント削除
                RemoveHandler dgv.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                'キー入力時のイベント追加
                AddHandler dgv.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            End If

            '選択リストの場合のイベント追加
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                ' Combo editing controls get only the PreviewKeyDown handler. Their keys are not
                ' filtered by KeyPress.
                Dim dgv As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                'KeyDownイベント削除
                RemoveHandler dgv.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                'KeyDownイベント追加
                AddHandler dgv.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "モーダレス：テキスト入力時のキーダウン"
    ''' <summary>
    ''' テキスト入力時のキーダウンイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' PressKey is cleared on every key, so only the key pressed just before the selection
        ' changes is acted on in SelectionChanged.
        PressKey = 0    'キー判定用（押下したキーを格納）変数を初期化

        'Enterキー入力
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            With dgvKyokaGyoshuData
                ' Enter is still handled by the grid and moves down one row except on the last
                ' row. Sending Up cancels that move, so with the Tab that follows, Enter moves to
                ' the next column of the same row.
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    SendKeys.Send("{Up}")
                End If
            End With

            ' Tab moves to the next cell. PressKey stays 0 here, so SelectionChanged runs only its
            ' plain DispCell branch for this move.
            SendKeys.Send("{Tab}")

        Else
            'カーソル操作キー
            If e.Shift = False And e.KeyCode = Keys.Right Then
                PressKey = pKeyRight

            ElseIf e.Shift = False And e.KeyCode = Keys.Left Then
                PressKey = pKeyLeft

            ElseIf e.Shift = False And e.KeyCode = Keys.Up Then
                PressKey = pKeyUp

            ElseIf e.Shift = False And e.KeyCode = Keys.Down Then
                PressKey = pKeyDown

            ElseIf e.Shift = False And e.KeyCode = Keys.Tab Then
                PressKey = pKeyTab

            ElseIf e.Shift = True And e.KeyCode = Keys.Tab Then
                '上記の優先順位１位
                PressKey = pKeyShiftTab
            End If
        End If
    End Sub
#End Region

#Region "モーダレス：テキストエリアのキープレス処理"
    ''' <summary>
    ''' テキストエリアのキープレス処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim currentcell As DataGridViewCell = dgvKyokaGyoshuData.CurrentCell

        '頁数列は、半角英数に変換のみ行う
        If currentcell.OwningColumn.Name = "1" Then
            ' The column named "1" skips the digit filter, so it accepts any character.
            ' CellEndEdit converts its text later.
            Exit Sub
        End If

        ' retVal is 0 for a digit and 1 for anything else. Only a non-digit that is neither "."
        ' nor backspace (Chr 8) is rejected.
        Dim retVal As Integer
        '数字に制限
        If Asc(e.KeyChar) >= Asc("0") AndAlso Asc(e.KeyChar) <= Asc("9") Then
            retVal = 0

        Else
            retVal = 1
        End If

        '数字及び小数点又は、バックスペースでなければキーイベントをキャンセル
        If retVal = 1 And e.KeyChar <> "." And e.KeyChar <> Chr(8) Then
            ' Handled drops the character before it reaches the text box. For example, "a" is
            ' rejected while "5", "." and backspace get through.
            e.Handled = True
        End If

    End Sub
#End Region

#Region "モーダレス：数値入力コンボボックスのコンボボックス出力及び値を保持"
    ''' <summary>
    ''' 数値入力コンボボックスのコンボボックス出力及び値を保持
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' Up and Down are never recorded here, so they stay with the combo for moving through the
        ' list.
        Try
            PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化

            Dim comboBoxEdit As DataGridViewComboBoxEditingControl = _
                DirectCast(sender, DataGridViewComboBoxEditingControl)

            ' Enter moves to the next column only while the list is closed. With the list open,
            ' Enter is left to the combo to confirm the choice.
            If e.KeyCode = Keys.Enter And e.Shift = False Then

                'コンボボックスが開いてない場合
                If comboBoxEdit.DroppedDown = False Then

                    With dgvKyokaGyoshuData
                        '次に移動する行を設定
                        If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                            SendKeys.Send("{Up}")
                        End If
                    End With

                    SendKeys.Send("{Tab}")

                End If

            Else
                If e.Shift = False And e.KeyCode = Keys.Right Then
                    PressKey = pKeyRight

                ElseIf e.Shift = False And e.KeyCode = Keys.Left Then
                    PressKey = pKeyLeft

                ElseIf e.Shift = False And e.KeyCode = Keys.Tab Then
                    '上記の優先順位１位
                    PressKey = pKeyTab

                ElseIf e.Shift = True And e.KeyCode = Keys.Tab Then
                    '上記の優先順位１位
                    PressKey = pKeyShiftTab
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "データグリッドビューの選択セル変更"
    ''' <summary>
    ''' データグリッドビューの選択セル変更
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvKyokaGyoshuData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKyokaGyoshuData.SelectionChanged
        ' SelectionChanged runs after the grid has already moved the current cell. The key
        ' recorded in PressKey then picks which of the MoveCell methods runs and whether DispCell
        ' is called for Tab.
        Try
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            'F4が押されたかを初期化
            bUsedF4 = False

            ' For arrow keys the same arrow is sent again and MoveCellRight, MoveCellLeft,
            ' MoveCellAbove or MoveCellBelow is called with True. bPressTab is cleared so the
            ' final DispCell call below scrolls to the new cell.
            If PressKey = pKeyRight Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = False
                SendKeys.Send("{Right}")

                Call MoveCellRight(dgv, True)

            ElseIf PressKey = pKeyLeft Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = False
                SendKeys.Send("{Left}")

                Call MoveCellLeft(dgv, True)

            ElseIf PressKey = pKeyUp Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = False
                SendKeys.Send("{Up}")

                Call MoveCellAbove(dgv, True)

            ElseIf PressKey = pKeyDown Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = False

                SendKeys.Send("{Down}")

                Call MoveCellBelow(dgv, True)

            ElseIf PressKey = pKeyTab Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = True

                ' For Tab and Shift+Tab, DispCell gets bTab True so it can look ahead to the next
                ' cell whose back colour is not AppWorkspace. bPressTab is set, which skips the
                ' plain DispCell call below.
                Call MoveCellRight(dgv, False)
                Call DispCell(dgv, True, False)

            ElseIf PressKey = pKeyShiftTab Then
                PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化
                bPressTab = True

                Call MoveCellLeft(dgv, False)
                Call DispCell(dgv, True, True)

            End If

            ' When no key was recorded, for example after a mouse click, bPressTab keeps its value
            ' from the previous selection change. That value decides whether DispCell runs.
            PressKey = 0    'キー判定用（押下したキーを格納）変数の初期化

            If bPressTab = False Then
                Call DispCell(dgv, False, False)
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "セルを表示"
    ''' <summary>
    ''' セルを表示
    ''' </summary>
    ''' <param name="dgv">データグリッドビュー</param>
    ''' <remarks></remarks>
    Private Sub DispCell(ByVal dgv As DataGridView, _
                                Optional ByVal bTab As Boolean = False, _
                                Optional ByVal bShift As Boolean = False)
        ' DispCell gets the display rectangle of the cell to show (the current cell, or for Tab
        ' the next one) and changes pnlBase scroll values so the cell fits in the visible area. It
        ' ends by saving the new position in CurrentPoint.
        Try
            Dim rect As System.Drawing.Rectangle

            Dim CellTop As Integer
            Dim CellBottom As Integer
            Dim CellLeft As Integer
            Dim CellRight As Integer

            '移動先の座標
            Dim MoveTopPoint As Integer
            Dim MoveBottomPoint As Integer
            Dim MoveLeftPoint As Integer
            Dim MoveRightPoint As Integer

            ' With no current cell nothing is scrolled and CurrentPoint is left unchanged.
            If dgv.CurrentCell IsNot Nothing Then
                Dim start As Integer

                ' start is the first column Tab may land on: 0, or 1 when column 0 is hidden, as
                ' for PrefCode 42.
                If dgv.Columns(0).Visible = True Then
                    start = 0
                Else
                    start = 1
                End If

                ' bNextLine records that Tab or Shift+Tab wrapped to another row. The horizontal
                ' scroll then jumps to one end instead of following the cell.
                Dim bNextLine As Boolean = False

                With dgv.CurrentCell

                    If bTab = True Then
                        If bShift = False Then
                            'tab
                            Dim idx As Integer = 1
                            ' next_idx searches forward from the next column, and idx counts the
                            ' steps taken. For example, from column 2 with columns 3 and 4 painted
                            ' AppWorkspace and column 5 not, the loop stops at next_idx 5 and idx
                            ' 3, and column 2 + 3 = 5 is shown.
                            Dim next_idx As Integer = .ColumnIndex + 1

                            If next_idx <= dgv.Columns.Count - 1 Then
                                ' Cells whose style back colour is SystemColors.AppWorkspace are
                                ' skipped. The loop also stops when it runs past the last column.
                                Do Until dgv.Item(next_idx, .RowIndex).Style.BackColor <> System.Drawing.SystemColors.AppWorkspace
                                    idx += 1
                                    next_idx += 1

                                    If next_idx > dgv.Columns.Count - 1 Then
                                        Exit Do
                                    End If
                                Loop
                            End If

                            ' When no usable column remains, the target is the start column of the
                            ' next row and bNextLine is set. On the last row the current cell is
                            ' shown again instead.
                            If next_idx > dgv.Columns.Count - 1 Then
                                'スクロールを左端へ移動させる
                                If (.RowIndex + 1) <= (dgv.Rows.Count - 1) Then
                                    rect = dgv.GetCellDisplayRectangle(start, _
                                                                       .RowIndex + 1, False)
                                    bNextLine = True
                                Else
                                    rect = dgv.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, False)
                                End If
                            Else
                                rect = dgv.GetCellDisplayRectangle(.ColumnIndex + idx, .RowIndex, False)
                            End If

                        Else
                            'shift+tab
                            Dim idx As Integer = 1
                            ' Shift+Tab runs the same search backwards and stops before start. For
                            ' example, from column 5 with column 4 painted AppWorkspace, next_idx
                            ' ends at 3, idx is 2, and column 5 - 2 = 3 is shown.
                            Dim next_idx As Integer = .ColumnIndex - 1

                            If next_idx >= start Then
                                Do Until dgv.Item(next_idx, .RowIndex).Style.BackColor <> System.Drawing.SystemColors.AppWorkspace
                                    idx += 1
                                    next_idx -= 1

                                    If next_idx < start Then
                                        Exit Do
                                    End If
                                Loop
                            End If

                            ' Going past start wraps to the last column of the previous row. On
                            ' row 0 the current cell is kept.
                            If next_idx < start Then
                                If (.RowIndex - 1) >= 0 Then
                                    '１行前の最終列まではみ出してたら移動する
                                    rect = dgv.GetCellDisplayRectangle(dgv.Columns.Count - 1, _
                                                                       .RowIndex - 1, False)
                                    bNextLine = True
                                Else
                                    rect = dgv.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, False)
                                End If
                            Else
                                rect = dgv.GetCellDisplayRectangle(.ColumnIndex - idx, .RowIndex, False)
                            End If
                        End If
                    Else
                        rect = dgv.GetCellDisplayRectangle(.ColumnIndex, _
                                                            .RowIndex, False)
                    End If
                End With

                '追加でスクロール
                With Me.pnlBase.HorizontalScroll
                    ' Horizontal scrolling is adjusted only while pnlBase shows its horizontal
                    ' scrollbar.
                    If .Visible = True Then

                        If bNextLine = True Then
                            'Tabキーの場合、左端に移動
                            If bShift = False Then
                                ' After wrapping forward, the panel scrolls fully left and the
                                ' grid's first displayed column is set to start. After wrapping
                                ' backward, the panel scrolls to its furthest reachable value and
                                ' the grid shows the last column.
                                .Value = .Minimum
                                dgv.FirstDisplayedScrollingColumnIndex = start
                            Else
                                ' Maximum - LargeChange - 1 is used as the highest value this code
                                ' sets, and every branch below clamps to it.
                                .Value = .Maximum - .LargeChange - 1
                                dgv.FirstDisplayedScrollingColumnIndex = dgv.Columns.Count - 1
                            End If

                        Else
                            ' The cell's left edge in panel client coordinates is its position
                            ' inside the grid plus the grid and pnlSheet offsets. When the panel
                            ' is scrolled, pnlSheet.Left is negative, so an edge at 0 or less is
                            ' hidden to the left.
                            CellLeft = rect.Left + pnlSheet.Left + dgv.Left
                            CellRight = CellLeft + rect.Width

                            If CellLeft <= 0 Then

                                ' Scrolling left by the hidden amount brings the edge to the panel
                                ' border. For example, with Value 300 and CellLeft -40, the new
                                ' value is 260.
                                MoveLeftPoint = (.Value + CellLeft)

                                If MoveLeftPoint > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1

                                ElseIf MoveLeftPoint > .Minimum Then
                                    ' For the start column, the row-header width is also removed
                                    ' when the result stays above Minimum, so the row numbers come
                                    ' into view with the cell.
                                    If dgv.CurrentCell.ColumnIndex = start Then
                                        If (MoveLeftPoint - dgv.RowHeadersWidth) > .Minimum Then
                                            MoveLeftPoint = MoveLeftPoint - dgv.RowHeadersWidth
                                        End If
                                    End If
                                    .Value = MoveLeftPoint
                                Else
                                    .Value = .Minimum
                                End If
                            End If

                            ' LargeChange stands for the visible width here. When the right edge
                            ' passes it, the panel scrolls by the overflow. For example, with
                            ' Value 0, CellRight 700 and LargeChange 600, the new value is 100.
                            If CellRight > .LargeChange Then
                                MoveRightPoint = (.Value + CellRight - .LargeChange)
                                If MoveRightPoint > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf MoveRightPoint > .Minimum Then
                                    .Value = MoveRightPoint
                                Else
                                    .Value = .Minimum
                                End If
                            End If
                        End If
                    End If
                End With

                With Me.pnlBase.VerticalScroll
                    If .Visible = True Then
                        ' Vertical scrolling uses the same rules with top, bottom and height. For
                        ' row 0, the column-header height is also removed so the headers come into
                        ' view.
                        CellTop = rect.Top + pnlSheet.Top + dgv.Top
                        CellBottom = (CellTop + rect.Height)

                        If CellTop <= 0 Then
                            MoveTopPoint = (.Value + CellTop)

                            If MoveTopPoint > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1

                            ElseIf MoveTopPoint > .Minimum Then
                                If dgv.CurrentCell.RowIndex = 0 Then
                                    If (MoveTopPoint - dgv.ColumnHeadersHeight) > .Minimum Then
                                        MoveTopPoint = MoveTopPoint - dgv.ColumnHeadersHeight
                                    End If
                                End If
                                .Value = MoveTopPoint
                            Else
                                .Value = .Minimum
                            End If
                        End If

                        If CellBottom > .LargeChange Then
                            MoveBottomPoint = (.Value + CellBottom - .LargeChange)

                            If MoveBottomPoint > .Maximum - .LargeChange - 1 Then
                                .Value = .Maximum - .LargeChange - 1

                            ElseIf MoveBottomPoint > .Minimum Then
                                .Value = MoveBottomPoint
                            Else
                                .Value = .Minimum
                            End If
                        End If
                    End If
                End With

                ' The panel position after scrolling is saved here and later handlers restore it,
                ' which keeps the panel from jumping back when the grid takes focus or commits a
                ' value.
                CurrentPoint = Me.pnlBase.AutoScrollPosition
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

#End Region

#Region "データグトリッドビュー編集開始"
    ''' <summary>
    ''' データグトリッドビュー編集開始
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub dgvKyokaGyoshuData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKyokaGyoshuData.CellBeginEdit
        ' CellBeginEdit runs before each edit. It cancels edits on checkbox cells, puts the panel
        ' back to the saved position, and saves the current date text for CellEndEdit.
        Try
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            'チェック列は CellMouseUp・KeyDown で "1"/"2" を切り替える（セル自身の編集は値を True/False にする）
            If TypeOf dgv(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then
                ' Cancelling the edit keeps the grid from writing True or False into a cell that
                ' must hold "1" or "2".
                e.Cancel = True
                Exit Sub
            End If
            'パネルの内容をCurrentPointの位置で表示
            With pnlBase
                .AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            End With

            '日付型の項目については前日付を取得
            sOldDate = ""

            'フォーカスのあるセル
            Dim propColumn As DataGridViewColumn = dgv.Columns(e.ColumnIndex)

            ' sOldDate is reset to "" for every edit and filled only for the date column. An empty
            ' date cell therefore restores to an empty string when conversion fails.
            If dgv.Item(propColumn.Name, e.RowIndex).Value IsNot Nothing Then
                Select Case propColumn.Name
                    Case CStr(colKyokaGyoshu.PmtDate)
                        sOldDate = CStr(dgv.Item(propColumn.Name, e.RowIndex).Value)
                End Select
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "データグリッドビュー編集終了"
    ''' <summary>
    ''' CellEndEdit trims the committed text and normalises it by column. Any error, including an
    ''' out-of-range number for CInt, is swallowed and leaves the cell value as typed.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellEndEdit
        Try
            bUsedF4 = False

            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim sWork As String = Trim(CStr(dgv(e.ColumnIndex, e.RowIndex).Value))

            '入力値の整形（貼り付け時と同じ規則）
            Select Case dgv.Columns(e.ColumnIndex).Name
                ' A non-empty date is converted by ChangeJpDateShort. If that returns an empty
                ' string, the value saved in CellBeginEdit is written back. An empty input is left
                ' empty.
                Case CStr(colKyokaGyoshu.PmtDate)
                    '和暦変換、変換できなければ編集前に戻す
                    If Len(sWork) > 0 Then
                        sWork = ChangeJpDateShort(sWork)
                        If Len(sWork) <= 0 Then sWork = sOldDate
                        dgv(e.ColumnIndex, e.RowIndex).Value = sWork
                    End If
                Case CStr(colKyokaGyoshu.PmtYear)
                    '0～99の数値を設定可
                    If IsNumeric(sWork) AndAlso CInt(sWork) >= 0 AndAlso CInt(sWork) < 100 Then
                        ' CInt rounds fractional text to the nearest even integer, so "2.5"
                        ' becomes 2 and is stored as "02". Non-numeric or out-of-range input
                        ' clears the cell.
                        dgv(e.ColumnIndex, e.RowIndex).Value = CInt(sWork).ToString("00")
                    Else
                        dgv(e.ColumnIndex, e.RowIndex).Value = ""
                    End If
                Case CStr(colKyokaGyoshu.PmtNo)
                    '0～999999の数値を設定可
                    If IsNumeric(sWork) AndAlso CInt(sWork) >= 0 AndAlso CInt(sWork) < 1000000 Then
                        ' Six-digit zero padding, for example "42" becomes "000042". A negative
                        ' number or one of 1000000 or more clears the cell.
                        dgv(e.ColumnIndex, e.RowIndex).Value = CInt(sWork).ToString("000000")
                    Else
                        dgv(e.ColumnIndex, e.RowIndex).Value = ""
                    End If
            End Select

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "セルのダブルクリック（許可年月日の入力画面）"
    ''' <summary>
    ''' Double-clicking a cell in the column named "1" commits any edit, passes the current text to
    ''' SelectDate, and writes the chosen value back through ChangeJpDateShort.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellDoubleClick
        Try
            ' Header cells report a negative index and are ignored.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            If dgv.Columns(e.ColumnIndex).Name = "1" Then
                dgv.EndEdit()
                dgv(e.ColumnIndex, e.RowIndex).Value = ChangeJpDateShort(SelectDate(CStr(dgv(e.ColumnIndex, e.RowIndex).Value), 0, 0, 0, False))
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "セルのクリック"
    ''' <summary>
    ''' A mouse click scrolls the panel through DispCell without Tab look-ahead, so the clicked cell
    ''' becomes fully visible.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellClick
        'クリックしたセルを表示範囲に入れる
        Call DispCell(DirectCast(sender, DataGridView), False, False)
    End Sub

    ''' <summary>
    ''' The pressed cell is saved so CellMouseUp can act only when the button is released over the
    ''' same cell.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKyokaGyoshuData.CellMouseDown
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

        bDrag = True
        iClickedRow = e.RowIndex
        iClickedColumn = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' A left-button release on the same cell that was pressed opens a combo dropdown or toggles a
    ''' checkbox. A drag that ends on another cell does nothing.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKyokaGyoshuData.CellMouseUp
        Try
            bDrag = False

            ' bDrag is cleared before this filter, so it is reset even for right clicks or
            ' releases outside the cells.
            If e.Button <> Windows.Forms.MouseButtons.Left OrElse e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                '同じセルで離したらドロップダウンを開く
                If bUsedF4 = False AndAlso e.RowIndex = iClickedRow AndAlso e.ColumnIndex = iClickedColumn Then
                    ' The grid opens a combo dropdown on F4. bUsedF4 blocks a second F4 until
                    ' SelectionChanged or CellEndEdit clears it, so a second click on the same
                    ' cell does not close the list again.
                    SendKeys.Send("{F4}")
                    bUsedF4 = True
                End If

            ElseIf TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                '押したセルで離したらチェックを切り替える
                If e.RowIndex = iClickedRow AndAlso e.ColumnIndex = iClickedColumn Then
                    ToggleCheckCell(dgv(e.ColumnIndex, e.RowIndex))
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "セルの値変更"
    ''' <summary>
    ''' bEdit marks the data as changed only when bLoad and bShow are both False, so values filled
    ''' in by loading do not count as user edits.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKyokaGyoshuData.CellValueChanged
        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True
    End Sub

    ''' <summary>
    ''' Checkbox and combo cells are committed as soon as they become dirty, so CellValueChanged
    ''' fires on a single click instead of when the cell is left. Text cells still commit at the end
    ''' of editing.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKyokaGyoshuData.CurrentCellDirtyStateChanged
        With dgvKyokaGyoshuData
            'チェックボックス・選択リストは１クリックで値を確定する
            If .IsCurrentCellDirty AndAlso TypeOf .CurrentCell IsNot DataGridViewTextBoxCell Then
                ' After the commit, the panel is set back to the saved position because the click
                ' may have scrolled it.
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With

        'クリックでスクロールした位置を戻す
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub
#End Region

#Region "キー操作・フォーカス移動"
    ''' <summary>
    ''' These keys reach the grid only while no cell is being edited. Delete and Backspace both call
    ''' dgvDelete, and Backspace then starts editing with the text selected.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKyokaGyoshuData.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                dgvDelete()
            Case Keys.Back
                'セルを空にしてから編集を始める
                dgvDelete()
                dgvKyokaGyoshuData.BeginEdit(True)
            Case Keys.F4
                ' Recording F4 stops CellMouseUp from sending a second F4 that would close the
                ' list the user just opened.
                bUsedF4 = True
            Case Keys.Space
                ' Space on a checkbox cell toggles "1" and "2" itself. Handled stops the grid's
                ' own toggle, which would write a Boolean instead.
                If TypeOf dgvKyokaGyoshuData.CurrentCell Is DataGridViewCheckBoxCell Then
                    ToggleCheckCell(dgvKyokaGyoshuData.CurrentCell)
                    e.Handled = True
                End If
        End Select
    End Sub

    'チェック列の値（"1"：あり／"2"：なし）を切り替える
    Private Sub ToggleCheckCell(ByVal cell As DataGridViewCell)
        ' Any value other than "1", including Nothing, "" and "2", becomes "1". So an empty cell
        ' becomes checked on its first toggle.
        If CStr(cell.Value) = "1" Then
            cell.Value = "2"
        Else
            cell.Value = "1"
        End If
    End Sub

    '選択リストで選んだ表示名を値に戻せなかった場合（Mono は表示名を値に変換しない）、選択リストから値を引いて設定する
    Private Sub dgvKyokaGyoshuData_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvKyokaGyoshuData.DataError
        ' Setting ThrowException to False stops the grid from raising the error. The cell is then
        ' repaired by ComboCellDataError.
        e.ThrowException = False
        ComboCellDataError(dgvKyokaGyoshuData, e)
    End Sub

    '許可申請先の列：値（0/1/2）の表示名を選択リストから引く（Mono は表示名に置き換えない）
    Private Sub dgvKyokaGyoshuData_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvKyokaGyoshuData.CellFormatting
        ' Every cell goes through FormatComboCell, which must pass non-combo cells through
        ' unchanged.
        FormatComboCell(dgvKyokaGyoshuData, e)
    End Sub

    ''' <summary>
    ''' Leaving the grid commits the cell being edited, so CellEndEdit normalises the value before
    ''' focus moves to another control.
    ''' </summary>
    Private Sub dgvKyokaGyoshuData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKyokaGyoshuData.Leave
        '編集中の値を確定する
        dgvKyokaGyoshuData.EndEdit()
    End Sub
#End Region

#End Region

#End Region

End Class
