' Provides the row-editing commands, icon setup, startup layout and header painting for the roster
' grid dgvKanriJukoData on this form. The insert, add and delete handlers each serve a toolbar
' button, a main-menu item and a context-menu item. They share CountSelectedRows to find the
' selected row span, and set bEdit after a change so that unsaved edits are recorded. InitPnlSheet
' calls InitDgvKanriJukoData first, because that method builds the columns and computes DgvWidth,
' which the sheet layout then uses to size and center pnlSheet, its shadow and the title.
' CellPainting redraws header cells, and CellEnter switches the IME mode per column and restores
' the scroll position of pnlBase.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form

    '****************************************************************************
    '*                  名簿（データグリッドビュー）処理
    '****************************************************************************

    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnInsertRow.Click, _
                                                                                                mnuEditInsertRow.Click, _
                                                                                                contMnuInsertRow.Click

        ' Inserts as many blank rows as the selection spans, directly above the topmost selected
        ' row, then moves the current cell back to the row index it had before. Any exception ends
        ' the handler quietly after restoring the cursor, and bEdit then stays unchanged.
        Dim i As Integer                                                 '汎用カウンタ
        Dim icol_first As Integer                                       '選択されているセルの最も上の行インデックス
        Dim icol_last As Integer                                        '選択されているセルの最も下の行インデックス
        Dim iCnt As Integer                                             '選択されている行数

        Try
            ' Without a current cell there is no insertion point, so the user is warned and
            ' nothing changes.
            If dgvKanriJukoData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The returned count is kept for moving the current cell afterwards, and icol_first
            ' and icol_last are read after this call as the top and bottom selected row indices.
            iCnt = CountSelectedRows(dgvKanriJukoData, icol_first, icol_last)

            '行挿入
            For i = icol_first To icol_last
                ' Every insert uses the same index icol_first, so each new row pushes the earlier
                ' new rows and the selected rows down. For a selection of rows 3 to 5, three rows
                ' are inserted at index 3 and the old rows 3 to 5 end up at 6 to 8.
                dgvKanriJukoData.Rows.Insert(icol_first)
            Next
            With dgvKanriJukoData
                ' When the current row lies at or below icol_first, the inserts push it down by
                ' iCnt, so subtracting iCnt returns the cursor to its former index, which now
                ' holds a new blank row. For example, current row 4 moves to 7 after three inserts
                ' and is set back to 4.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - iCnt)
            End With

            '保存確認フラグセット
            bEdit = True

            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub

        Catch ex As Exception
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Appends as many blank rows as are selected, after the existing rows rather than at the
    ''' selection. A selection of four rows adds four rows, and which rows are selected does not
    ''' matter, only how many. An exception ends the handler quietly with bEdit unchanged.
    ''' </summary>
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnAddRow.Click, _
                                                                                               mnuEditAddRow.Click, _
                                                                                               contMnuAddRow.Click

        Dim i As Integer
        Dim icol_first As Integer
        Dim icol_last As Integer

        Try
            ' A current cell is required even though only the count of selected rows is used, so
            ' the user must click the grid first.
            If dgvKanriJukoData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '行追加
            For i = 0 To CountSelectedRows(dgvKanriJukoData, icol_first, icol_last) - 1
                ' The For bound is evaluated once when the loop starts, so CountSelectedRows runs
                ' a single time and the rows added during the loop do not change the count.
                dgvKanriJukoData.Rows.Add()
            Next

            '保存確認フラグセット
            bEdit = True

            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        Catch ex As Exception
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected span of rows after an OK/Cancel confirmation, and never deletes the
    ''' last grid row, which this handler treats as the row for entering new data. User deletion
    ''' through the grid itself is disabled in InitDgvKanriJukoData. Cancel leaves the grid and
    ''' bEdit untouched.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnDeleteRow.Click, _
                                                                                                  mnuEditDeleteRow.Click, _
                                                                                                  contMnuDeleteRow.Click

        Dim i As Integer   '汎用カウンタ
        Dim sMsg As String   'メッセージ
        Dim icol_first As Integer   '選択されているセルの最も上の行インデックス
        Dim icol_last As Integer   '選択されているセルの最も下の行インデックス

        Try
            If dgvKanriJukoData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '削除する先頭行と最終行を求める
            Call CountSelectedRows(dgvKanriJukoData, icol_first, icol_last)

            ' The last index is the new-data row. With 10 rows (indices 0 to 9) and a selection of
            ' 7 to 9, icol_last is 9, so the span is trimmed to 7 to 8. The message then reads
            ' rows 8 to 9, with a note that row 10 cannot be deleted.
            If icol_last = dgvKanriJukoData.Rows.Count - 1 Then
                'データグリッドビュー最終行の新しいデータを入力する行のみしか選択されていないとき
                If icol_first = icol_last Then
                    ' Row numbers in messages are the zero-based indices plus 1, matching the
                    ' numbers drawn in the row headers by dgvKanriJukoData_CellPainting.
                    sMsg = CStr(icol_first + 1) & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                '新しいデータを入力する行を含んでいるとき
                icol_last = icol_last - 1
                If icol_first = icol_last Then
                    sMsg = CStr(icol_first + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    sMsg = CStr(icol_first + 1) & "行目から" & CStr(icol_last + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
                ' After the trim, icol_last + 2 is the one-based number of the excluded new-data
                ' row.
                sMsg = sMsg & vbCrLf & vbCrLf & "※" & CStr(icol_last + 2) & "行目は新しいデータを入力する行のため削除できません。　"
            Else
                '新しいデータを入力する行を含んでいないとき
                If icol_first = icol_last Then
                    sMsg = CStr(icol_first + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    sMsg = CStr(icol_first + 1) & "行目から" & CStr(icol_last + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            ' Only OK deletes anything; on Cancel the handler falls through to End Sub with
            ' nothing changed.
            If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                'カーソルを砂時計にする
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                '行削除
                For i = icol_first To icol_last
                    ' Removing at the same index icol_first each time lets the following rows
                    ' slide up into it, so icol_last - icol_first + 1 rows go as one contiguous
                    ' block. For example, indices 2 to 4 means three removals at index 2.
                    dgvKanriJukoData.Rows.RemoveAt(icol_first)
                Next
                With dgvKanriJukoData
                    ' The current cell is reassigned from its own column and row indices as they
                    ' stand after the removals.
                    .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                End With

                '保存確認フラグセット
                bEdit = True

                'カーソルを元に戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If

        Catch ex As Exception
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Select All acts on the focused control. In a TextBox it selects all of its text. When any
    ''' DataGridView is active, it selects all cells of dgvKanriJukoData. Other controls are
    ''' ignored.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvKanriJukoData.SelectAll()
        End If

    End Sub

    '============================================================================
    'メニューアイコン・初期表示処理
    'I   :None
    'O   :None
    '============================================================================
    Private Sub InitMnu()

        ' Assigns icons to the main-menu items by key from the shared image list
        ' frmIcon.imglstMain256. If any step throws, the method exits quietly and the remaining
        ' items are not updated. The toolbar and context menu use the same keys per command, so
        ' matching commands show the same picture.
        Dim iml As ImageList

        Try
            iml = frmIcon.imglstMain256

            mnuFileSave.Image = iml.Images.Item("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = iml.Images.Item("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = iml.Images.Item("IDM_MNUFILEPREV")
            mnuFileExit.Image = iml.Images.Item("IDM_MNUFILEEXIT")
            mnuEditCut.Image = iml.Images.Item("IDM_MNUEDITCUT")
            mnuEditCopy.Image = iml.Images.Item("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = iml.Images.Item("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = iml.Images.Item("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = iml.Images.Item("IDM_MNUINSROW")
            mnuEditAddRow.Image = iml.Images.Item("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = iml.Images.Item("IDM_MNUEDITDELROW")

            'NullReferenceすり抜け用
            iml = Nothing

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '============================================================================
    'ツールバーアイコン・初期表示処理
    'I   :None
    'O   :None
    '============================================================================
    Private Sub InitTlb()

        ' Applies the same key-based icon assignment as InitMnu to the toolbar buttons. An
        ' exception ends the method and leaves the later buttons unchanged.
        Dim iml As ImageList

        Try
            iml = frmIcon.imglstMain256

            tlbBtnExit.Image = iml.Images.Item("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = iml.Images.Item("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = iml.Images.Item("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = iml.Images.Item("IDM_MNUFILEPREV")
            tlbBtnCut.Image = iml.Images.Item("IDM_MNUEDITCUT")
            tlbBtnCopy.Image = iml.Images.Item("IDM_MNUEDITCOPY")
            tlbBtnPaste.Image = iml.Images.Item("IDM_MNUEDITPASTE")
            tlbBtnDelete.Image = iml.Images.Item("IDM_MNUEDITDEL")
            tlbBtnInsertRow.Image = iml.Images.Item("IDM_MNUINSROW")
            tlbBtnAddRow.Image = iml.Images.Item("IDM_MNUINSADDROW")
            tlbBtnDeleteRow.Image = iml.Images.Item("IDM_MNUEDITDELROW")

            'NullReferenceすり抜け用
            iml = Nothing

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '============================================================================
    'コンテキストメニューアイコン・初期表示処理
    'I   :None
    'O   :None
    '============================================================================
    Private Sub InitContMnu()

        ' Applies the same icon assignment to the context-menu items, which cover only the edit
        ' and row commands.
        Dim iml As ImageList

        Try
            iml = frmIcon.imglstMain256

            contMnuCut.Image = iml.Images.Item("IDM_MNUEDITCUT")
            contMnuCopy.Image = iml.Images.Item("IDM_MNUEDITCOPY")
            contMnuPaste.Image = iml.Images.Item("IDM_MNUEDITPASTE")
            contMnuDelete.Image = iml.Images.Item("IDM_MNUEDITDEL")
            contMnuInsertRow.Image = iml.Images.Item("IDM_MNUINSROW")
            contMnuAddRow.Image = iml.Images.Item("IDM_MNUINSADDROW")
            contMnuDeleteRow.Image = iml.Images.Item("IDM_MNUEDITDELROW")

            'NullReferenceすり抜け用
            iml = Nothing

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '============================================================================
    '新部分(用紙部分)初期化処理
    'I   :None
    'O   :None
    '============================================================================
    Private Sub InitPnlSheet()

        ' Lays out the sheet at startup. It builds the grid, maximizes the form, sizes pnlSheet
        ' around the grid and centers it in pnlBase, then places the shadow panel, the date and
        ' info labels and the title. Scrolling of pnlBase is off during layout and turned back on
        ' at the end.
        Dim pnlSheetWidth As Integer, pnlSheetHeight As Integer

        pnlSheetWidth = pnlSheet.Width
        pnlSheetHeight = pnlSheet.Height
        ' The designer width and height of pnlSheet are captured before anything resizes it, and
        ' the grid is built right after so that DgvWidth is ready for the comparisons below.
        MaxPnlSheetHeight = pnlSheetHeight

        '名簿（データグリッドビュー）の名簿部分初期化処理
        Call InitDgvKanriJukoData()

        'サイズ設定
        pnlBase.Dock = DockStyle.Fill

        ' pnlBase is docked to fill and the form is set to maximized before any pnlBase size is
        ' read below.
        Me.WindowState = FormWindowState.Maximized

        'スクロールしないように設定
        pnlBase.AutoScroll = False

        With pnlSheet
            Dim wDelta As Integer

            ' Wide case: pnlBase has more than 85 px beyond the grid's full width. For example,
            ' with DgvWidth 900 and pnlBase 1200, the grid is 900 wide and the sheet at least 940,
            ' so the grid left is (940-900)\2 = 20 and the sheet left is (1200-940)\2 = 130. If
            ' neither width case applies, the sheet keeps its width and sits at left 10.
            If pnlBase.Width > DgvWidth + 85 Then
                'pnlSheetの貼り付け可能幅 > 名簿部分の幅
                dgvKanriJukoData.Width = DgvWidth

                If .Width < DgvWidth + 40 Then
                    'pnlSheetの幅が名簿部分の幅 + 40ピクセルより狭ければ、pnlSheetを名簿部分の幅 + 40ピクセルに広げる
                    .Width = DgvWidth + 40
                End If

                wDelta = .Width - pnlSheetWidth

                'dgvKanriJukoDataの左を設定
                dgvKanriJukoData.Left = (.Width - DgvWidth) \ 2

                'pnlSheetの左を設定
                .Left = (pnlBase.Width - .Width) \ 2
            ElseIf pnlBase.Width > pnlSheetWidth + 40 Then
                'pnlSheetと名簿部分の幅を合わせる
                .Width = pnlBase.Width - 40
                ' Middle case: pnlBase is too narrow for the full grid but wider than the designer
                ' sheet plus 40. The sheet then fills pnlBase minus 40 and the grid changes width
                ' by the same delta. For example, a sheet of 800 in a base of 900 becomes 860, and
                ' the grid grows by 60.
                wDelta = .Width - pnlSheetWidth
                dgvKanriJukoData.Width = dgvKanriJukoData.Width + wDelta

                'pnlSheetの左を設定
                .Left = 20
            Else
                'pnlSheetの左を設定
                .Left = 10
            End If

            ' The sheet keeps its height only when pnlBase is more than 40 px taller. Otherwise
            ' the sheet and grid shrink by the same amount; for example, a sheet of 700 in a base
            ' of 650 becomes 610 and the grid loses 90.
            If pnlBase.Height > pnlSheetHeight + 40 Then
                'PnlBaseの高さ > PnlSheetの高さ + 40 なら、PnlSheetの高さをそのまま
            Else
                'PnlBaseの高さ <= PnlSheetの高さ + 40 なら、PnlSheetの高さをPnlBase - 40ピクセル
                .Height = pnlBase.Height - 40
                dgvKanriJukoData.Height = dgvKanriJukoData.Height - (pnlSheetHeight - .Height)
            End If

            'high dpiで画面表示されていれば高さ調整
            Dim g As Graphics = Me.CreateGraphics()
            ' Above 96 DPI the rows were scaled up in InitDgvKanriJukoData, so the sheet height is
            ' recomputed to end 25 px below the grid's bottom edge, replacing the height set
            ' above.
            If g.DpiY > 96 Then
                .Height = dgvKanriJukoData.Top + dgvKanriJukoData.Height + 25
            End If
            g.Dispose()

            'pnlSheetの上を設定
            .Top = (pnlBase.Height - .Height) \ 2

            'ラベル名簿作成日時の配置設定
            lblDateInfo.Left = dgvKanriJukoData.Left + dgvKanriJukoData.Width - lblDateInfo.Width

            'ラベル情報の配置設定
            lblInfo.Left = lblDateInfo.Left - lblInfo.Width - 10

            'pnlSheetとpnlShadowの重なりがずれるための調整
            If .Left >= 20 And .Top = 10 Then
                ' If the sheet is at left 20 or more with a top of exactly 10, it moves 8 px left.
                ' If it is at the fixed left 10 with a top of 20 or more, it moves 8 px up. This
                ' runs before the shadow is placed, so the shadow follows the adjusted position.
                .Left = .Left - 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8
            End If

            'pnlShadowのサイズ
            pnlShadow.Size = pnlSheet.Size
            ' The shadow panel takes the sheet's final size and is offset 10 px right and 10 px
            ' down from it.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

        End With

        'タイトルラベル・背景パネルのサイズ設定
        With lblTitle
            'サイズ設定
            .Text = sDlgTitle

            ' The title label is centered over the sheet's width; when the label is at least as
            ' wide as the sheet, it starts at 20 instead.
            If pnlSheet.Width > .Width Then
                'pnlSheetの横幅 > ラベル幅なら、ラベルの中央配置揃え
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                'pnlSheetの横幅 <= ラベル幅なら、ラベルの左位置は20
                .Left = 20
            End If

            .Top = 25

            ' The title background has the label's size and is offset 5 px right and down from the
            ' label's final position, so it must be placed after the label.
            With pnlTitleBack
                'タイトルラベル背景の設定
                .SetBounds(lblTitle.Left + 5, lblTitle.Top + 5, lblTitle.Width, lblTitle.Height)
            End With

        End With

        'スクロール出来るように設定
        pnlBase.AutoScroll = True

        Exit Sub

    End Sub

    '============================================================================
    '名簿（データグリッドビュー）の名簿部分初期化処理
    'I   :None
    'O   :None
    '============================================================================
    Private Sub InitDgvKanriJukoData()

        ' Builds the grid columns in code from ColCode(0) to ColCode(MaxColNum - 1), choosing a
        ' checkbox, combo box or text column by column code. It then scales rows and columns for
        ' the screen DPI and computes DgvWidth for InitPnlSheet. An exception ends the method with
        ' only the columns added so far, and DgvWidth then keeps its previous value.
        Dim dgvChk As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim dgvCmb As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim dgvTxtStd As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim i As Integer, iDay As Integer

        Try
            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'AutoGenerateColumnsプロパティをfalseにしてコードで列を追加する
            dgvKanriJukoData.AutoGenerateColumns = False

            '列ヘッダーの高さを指定したサイズに固定
            dgvKanriJukoData.ColumnHeadersHeightSizeMode = _
                DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' The header height of 90 and row header width of 50 are fixed against user resizing,
            ' and unlike rows and columns they are not DPI-scaled below.
            dgvKanriJukoData.ColumnHeadersHeight = 90

            'ユーザーが行を削除するのを禁止
            dgvKanriJukoData.AllowUserToDeleteRows = False

            '行ヘッダーの幅を指定したサイズに固定
            dgvKanriJukoData.RowHeadersWidthSizeMode = _
                DataGridViewRowHeadersWidthSizeMode.DisableResizing
            dgvKanriJukoData.RowHeadersWidth = 50

            'ビジュアルスタイルを無効にする
            dgvKanriJukoData.EnableHeadersVisualStyles = False
            '罫線の色を変更する
            dgvKanriJukoData.GridColor = Color.Black
            '行ヘッダー・列ヘッダーの罫線の表示方法を変更
            dgvKanriJukoData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            dgvKanriJukoData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

            'ヘッダーを含めずにコピーする
            dgvKanriJukoData.ClipboardCopyMode = _
                DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            '列を追加
            For i = 0 To MaxColNum - 1
                Select Case ColCode(i)
                    Case eKanriJukoMeiboColNames.sds, _
                         eKanriJukoMeiboColNames.ksex      'チェックボックス
                        ' Select Case takes the first matching Case, so the codes listed here get
                        ' a centered, unsortable checkbox column of fixed width.
                        dgvChk = New System.Windows.Forms.DataGridViewCheckBoxColumn

                        With dgvChk
                            .Name = ColCode(i)
                            .HeaderText = GetKanriJukoMeiboColName(ColCode(i))                  'ヘッダー
                            .DataPropertyName = ColCode(i)                                     'データプロパティ
                            .Width = GetKanriJukoMeiboColWidth(ColCode(i))                     '幅
                            .DefaultCellStyle.Alignment = _
                                                DataGridViewContentAlignment.MiddleCenter    'セルスタイル(中央)

                            '列ヘッダーのみソート機能はOFF
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With

                        dgvKanriJukoData.Columns.Add(dgvChk)                                 '列追加
                        ' The column just added is last in the collection, so Count - 1 addresses
                        ' it to fix its width.
                        dgvKanriJukoData.Columns(dgvKanriJukoData.Columns.Count - 1).Resizable = _
                            DataGridViewTriState.False

                    Case eKanriJukoMeiboColNames.syear, _
                         eKanriJukoMeiboColNames.shouki     '日付(日)選択用コンボボックス

                        dgvCmb = New System.Windows.Forms.DataGridViewComboBoxColumn

                        With dgvCmb
                            .DataPropertyName = ColCode(i)                                     'データプロパティ
                            .MaxDropDownItems = 16                                             'ドロップダウンリストで一度に表示される項目数
                            .Name = ColCode(i)                                                 '列名
                            .HeaderText = GetKanriJukoMeiboColName(ColCode(i))                  'ヘッダー
                            .Width = GetKanriJukoMeiboColWidth(ColCode(i))                      '幅
                            .DisplayStyleForCurrentCellOnly = True                             '現在選択中のセルのみドロップダウンボタンを表示
                            .DefaultCellStyle.Alignment = _
                                  DataGridViewContentAlignment.MiddleCenter                    'セルスタイル(中央)

                            'コンボボックスリストの項目追加
                            .Items.Add("")                                                      '初期項目

                            ' The day list starts with an empty item for no selection, then "01"
                            ' to "29" padded to two digits. One more item is added from the
                            ' counter after the loop, when iDay has reached 30.
                            For iDay = 1 To 29
                                '01から29 をリストに追加
                                .Items.Add(iDay.ToString("00"))                                '01から29 をリストに追加
                            Next iDay

                            .Items.Add(iDay.ToString("99"))

                        End With

                        dgvKanriJukoData.Columns.Add(dgvCmb)                                   '列追加
                        dgvKanriJukoData.Columns(dgvKanriJukoData.Columns.Count - 1).Resizable = _
                            DataGridViewTriState.False
                    Case eKanriJukoMeiboColNames.syakugun, _
                         eKanriJukoMeiboColNames.sdate     '日付(月)選択用コンボボックス

                        dgvCmb = New System.Windows.Forms.DataGridViewComboBoxColumn

                        With dgvCmb
                            .DataPropertyName = ColCode(i)                                     'データプロパティ
                            .Name = ColCode(i)                                                 '列名
                            .HeaderText = GetKanriJukoMeiboColName(ColCode(i))                  'ヘッダー
                            .Width = GetKanriJukoMeiboColWidth(ColCode(i))                      '幅
                            .DisplayStyleForCurrentCellOnly = True                             '現在選択中のセルのみドロップダウンボタンを表示
                            .DefaultCellStyle.Alignment = _
                                  DataGridViewContentAlignment.MiddleCenter                    'セルスタイル(中央)

                            'コンボボックスリストの項目追加
                            .Items.Add("")                                                     '初期項目
                            ' This list offers only an empty item, "1" and "2".
                            .Items.Add("1")                                                    '1 をリストに追加
                            .Items.Add("2")                                                    '2 をリストに追加
                        End With

                        dgvKanriJukoData.Columns.Add(dgvCmb)                                   '列追加
                        dgvKanriJukoData.Columns(dgvKanriJukoData.Columns.Count - 1).Resizable = _
                            DataGridViewTriState.False

                    Case Else
                        dgvTxtStd = New DataGridViewTextBoxColumn
                        With dgvTxtStd
                            .DataPropertyName = ColCode(i)                                     'データプロパティ
                            .Name = ColCode(i)                                                 '列名
                            .HeaderText = GetKanriJukoMeiboColName(ColCode(i))                  'ヘッダー
                            .Width = GetKanriJukoMeiboColWidth(ColCode(i))                      '幅
                            .SortMode = DataGridViewColumnSortMode.NotSortable                 '列ヘッダーのみソート機能はOFF

                            ' sageta is centered and limited to 2 typed characters, smemo is
                            ' left-aligned, and all other text columns are centered. Every text
                            ' column wraps its text.
                            If ColCode(i) = eKanriJukoMeiboColNames.sageta Then
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  'セルスタイル(中央)
                                '  maxlengthプロパティを指定
                                .MaxInputLength = 2
                            ElseIf ColCode(i) = eKanriJukoMeiboColNames.smemo Then
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft    'セルスタイル(左)
                            Else
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  'セルスタイル(中央)
                            End If

                            '折り返し表示ON
                            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        End With

                        dgvKanriJukoData.Columns.Add(dgvTxtStd)                                   '列追加

                        ' Only these listed codes get a fixed width, while other text columns stay
                        ' resizable by the user.
                        If ColCode(i) = eKanriJukoMeiboColNames.ksex Or _
                           ColCode(i) = eKanriJukoMeiboColNames.khokenjo Or _
                           ColCode(i) = eKanriJukoMeiboColNames.sageta Or _
                           ColCode(i) = eKanriJukoMeiboColNames.stel Or _
                           ColCode(i) = eKanriJukoMeiboColNames.saitfm Then
                            dgvKanriJukoData.Columns(dgvKanriJukoData.Columns.Count - 1).Resizable = _
                                DataGridViewTriState.False
                        End If
                End Select
            Next i

            With dgvKanriJukoData

                Dim gg As Graphics = Me.CreateGraphics

                ' Scaling by DPI/96 keeps sizes in proportion: at 144 DPI a 22 px row becomes 33
                ' px and a 100 px column becomes 150 px, while at 96 DPI nothing changes. The
                ' Double results go back into Integer properties implicitly, which Option Strict
                ' Off permits.
                .RowTemplate.Height = .RowTemplate.Height * (gg.DpiY / 96)  '行
                ' Rows that already exist are scaled as well as the template, so existing and new
                ' rows match.
                For i = 0 To .Rows.Count - 1
                    .Rows(i).Height = .Rows(i).Height * (gg.DpiY / 96)      '行（編集中）
                Next

                For i = 0 To .Columns.Count - 1
                    .Columns(i).Width = .Columns(i).Width * (gg.DpiX / 96)  '列
                Next

                gg.Dispose()


                '名簿（データグリッドビュー）の幅を取得（列幅 + 行ヘッダー幅 + 余幅20）
                DgvWidth = .RowHeadersWidth

                ' DgvWidth sums the row header width, the visible column widths (already
                ' DPI-scaled) and 20 px; for example, a header of 50 with columns of 100 and 200
                ' gives 370. Hidden columns are skipped.
                For i = 0 To .Columns.Count - 1
                    If .Columns(i).Visible Then
                        DgvWidth = DgvWidth + .Columns(i).Width
                    End If
                Next

                DgvWidth = DgvWidth + 20
            End With

            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try

    End Sub

    '============================================================================
    '名簿（データグリッドビュー）の行数または列数のセルのタイトル背景色と文字色を設定
    'I   :イベントハンドラ
    'O   :イベント仕様
    '============================================================================
    Private Sub dgvKanriJukoData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
                                                                                                 Handles dgvKanriJukoData.CellPainting

        ' Owner-draws the grid's header cells. Column headers get default painting, then an inner
        ' area is filled with the header back color and the text is redrawn centered. Row headers
        ' get default painting plus the one-based row number drawn right-aligned. The top-left
        ' corner cell matches neither branch and is only overpainted when row 0's header is drawn.
        ' Exceptions are ignored, and each branch disposes its brush in Finally.
        Dim gcBrush As System.Drawing.Brush = Nothing
        Dim r As System.Drawing.Rectangle
        Dim buf As String
        Dim r2 As System.Drawing.Rectangle

        ' ColumnIndex >= 0 with RowIndex < 0 marks a column header, and the second test below is
        ' its mirror, so a cell enters at most one branch.
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            '列ヘッダーセルの場合

            r = New System.Drawing.Rectangle()
            gcBrush = New SolidBrush(e.CellStyle.BackColor)

            Try
                'セルを描画する
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                '罫線を消さないように、セルの内側に描画する
                With e.CellBounds
                    ' Insetting by 1 px sideways and 2 px vertically keeps the fill off the border
                    ' lines drawn by e.Paint. A 100x90 header gives a 98x86 fill starting at (X+1,
                    ' Y+2).
                    r = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                End With

                ' A Nothing value becomes an empty string, and empty text skips DrawText, leaving
                ' only the fill.
                If Not e.Value Is Nothing Then
                    buf = CStr(e.Value)
                Else
                    buf = ""
                End If

                'セルを塗りつぶす
                e.Graphics.FillRectangle(gcBrush, r)

                '文字描画
                If Len(buf) > 0 Then
                    ' 文字列が設定されていればセルに文字列を描画する。
                    System.Windows.Forms.TextRenderer.DrawText(e.Graphics, buf,
                        e.CellStyle.Font, r, e.CellStyle.ForeColor,
                        TextFormatFlags.HorizontalCenter Or
                        TextFormatFlags.VerticalCenter)
                End If
                '描画が完了したことを知らせる
                e.Handled = True
            Catch ex As Exception
            Finally
                gcBrush.Dispose()
            End Try
        End If

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '行ヘッダーセルの場合
            gcBrush = New SolidBrush(e.CellStyle.BackColor)

            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                With e.CellBounds
                    ' r2 is shrunk by 2 px on every side, so the number sits 2 px inside the right
                    ' border. Row index 0 prints "1".
                    r2 = New Rectangle(.X, .Y, .Width, .Height)
                End With

                ' セル範囲をわずかに内側に縮小した矩形を生成する。
                r2.Inflate(-2, -2)

                ' DataGridViewの行番号を描画する。
                System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                    e.CellStyle.Font, r2, e.CellStyle.ForeColor,
                    TextFormatFlags.Right Or
                    TextFormatFlags.VerticalCenter)

                ' The corner cell is never handled here, so when row 0's header is painted, an
                ' area starting 2 px in from the grid's top-left is filled with the row header
                ' back color. It is as wide as the row headers and as tall as the column headers,
                ' each less 2 px. e.Graphics is in grid coordinates, which is why fixed offsets
                ' reach the corner.
                If e.RowIndex = 0 Then
                    '先頭行の場合のみ、左上の空白部分を再描画する
                    Dim r3 As System.Drawing.Rectangle
                    r3 = New Rectangle(2, 2, _
                                       dgvKanriJukoData.RowHeadersWidth - 2, _
                                       dgvKanriJukoData.ColumnHeadersHeight - 2)
                    e.Graphics.FillRectangle(gcBrush, r3)
                End If
                '描画が完了したことを知らせる
                e.Handled = True
            Catch ex As Exception
            Finally
                gcBrush.Dispose()
            End Try

        End If

    End Sub

    '============================================================================
    'セル入力ロック用、dgvKanriJukoDataのCellEnterイベント
    'I   :イベント仕様
    'O   :None
    '============================================================================
    Private Sub dgvKanriJukoData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                                                    Handles dgvKanriJukoData.CellEnter
        ' Sets the grid's IME mode from the name of the column being entered: Hiragana for sname,
        ' Off for kjunbango, khokenjo, smemo, stel and saitfm, and Disable for the other listed
        ' columns. Unlisted columns keep the last mode set. pnlBase is then scrolled with
        ' CurrentPoint negated, because the AutoScrollPosition setter takes positive offsets: a
        ' CurrentPoint of (-30, -200) becomes (30, 200). Any exception is ignored.
        Dim dgv As System.Windows.Forms.DataGridView
        Try
            dgv = CType(sender, System.Windows.Forms.DataGridView)
            With dgv
                ' Column names were set from ColCode(i) in InitDgvKanriJukoData, so they are
                ' matched here against the same eKanriJukoMeiboColNames values.
                Select Case .Columns(e.ColumnIndex).Name
                    Case (eKanriJukoMeiboColNames.sds)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.kjunbango)
                        'IMEをOFFにする
                        dgv.ImeMode = ImeMode.Off
                    Case (eKanriJukoMeiboColNames.ksex)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.sname)
                        '入力モードをひらがなにする
                        dgv.ImeMode = ImeMode.Hiragana
                    Case (eKanriJukoMeiboColNames.khokenjo)
                        'IMEをOFFにする
                        dgv.ImeMode = ImeMode.Off
                    Case (eKanriJukoMeiboColNames.sageta)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.syear)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.shns)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.syakugun)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.shouki)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.shjn)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.sdate)
                        '入力モード(英数)
                        dgv.ImeMode = ImeMode.Disable
                    Case (eKanriJukoMeiboColNames.smemo)
                        'IMEをOFFにする
                        dgv.ImeMode = ImeMode.Off
                    Case (eKanriJukoMeiboColNames.stel)
                        'IMEをOFFにする
                        dgv.ImeMode = ImeMode.Off
                    Case (eKanriJukoMeiboColNames.saitfm)
                        'IMEをOFFにする
                        dgv.ImeMode = ImeMode.Off
                End Select
            End With

            'カレントのスクロールポジションの保持
            pnlBase.AutoScrollPosition = New Point((CurrentPoint.X) * -1, (CurrentPoint.Y) * -1)

        Catch ex As Exception
        End Try

    End Sub

End Class
