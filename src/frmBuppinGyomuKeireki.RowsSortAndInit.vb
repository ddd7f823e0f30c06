' Implements the grid editing commands (add, delete and select rows, and sort) and the one-time
' setup of icons, layout and columns for the form that edits the dgvBuppinGyomuKeirekiData grid.
' InitPnlSheet calls InitDgvBuppinGyomuKeirekiData, which builds the columns and stores the total
' visible width in DgvWidth; InitPnlSheet then uses DgvWidth to size and centre the panels around
' the grid. Column names are the numeric ColCode values as strings, so the handlers find columns
' with CStr of an enum member. MakeSheet (BUPPIN or GYOMU) picks which check box column new rows
' set and widens the GYOMU layout, and every editing command sets bEdit to True once it succeeds.
Option Strict Off
Option Explicit On

Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    '****************************************************************
    '行の追加
    '   選択している行数だけ行を追加します。
    '****************************************************************
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAddRow.Click, contMnuAddRow.Click, tlbBtnAddRow.Click
        ' Any exception only restores the cursor. No rows are reported and bEdit keeps its old
        ' value.
        Try
            Dim iFirstRow As Integer        '選択されている最初の行
            Dim iLastRow As Integer         '選択されている最後の行
            Dim iRow As Integer

            '表部分がクリックされていない場合
            If Me.dgvBuppinGyomuKeirekiData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            '選択されている行の数
            CountSelectedRows(Me.dgvBuppinGyomuKeirekiData, iFirstRow, iLastRow)
            ' The loop relies on CountSelectedRows setting iFirstRow and iLastRow to the selected
            ' range. For example, selecting rows 3 to 5 with row 4 hidden adds two rows.
            For iRow = iFirstRow To iLastRow
                With Me.dgvBuppinGyomuKeirekiData
                    ' Only visible rows in the range count, so rows hidden by a filter add
                    ' nothing. Rows.Add appends the new row at the end instead of next to the
                    ' selection.
                    If .Rows(iRow).Visible Then
                        Dim iNewRow As Integer = .Rows.Add()

                        ' "2" is the FalseValue of the check box columns. This starts the added row's
                        ' box unchecked instead of empty. MakeSheet 1 uses the wagakuni column and
                        ' MakeSheet 2 uses the kokusai column.
                        If MakeSheet = BUPPIN Then
                            Me.dgvBuppinGyomuKeirekiData.Item(CStr(enumBuppinGyomuKeirekiInputColCode.wagakuni_koyuu_gijutsuka), iNewRow).Value = "2"
                        ElseIf MakeSheet = GYOMU Then
                            Me.dgvBuppinGyomuKeirekiData.Item(CStr(enumBuppinGyomuKeirekiInputColCode.kokusai_koyuu_gijutsuka), iNewRow).Value = "2"
                        End If
                    End If
                End With
            Next
            ' The edit flag is set only after the loop finishes without an exception.
            bEdit = True
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    '****************************************************************
    '行の削除
    '   クリックされた行から選択している行数だけ行を削除します。
    '****************************************************************
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, contMnuDeleteRow.Click, tlbBtnDeleteRow.Click
        ' Exceptions are swallowed after the cursor is reset, so a failed deletion gives no
        ' message and leaves bEdit unchanged.
        Try
            Dim iLastRow As Integer         '選択されている最後の行
            Dim iRow As Integer             '行の位置
            Dim sMsg As String
            Dim iFirstRow As Integer

            '表部分がクリックされていない場合
            If Me.dgvBuppinGyomuKeirekiData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '選択されている行の数
            CountSelectedRows(Me.dgvBuppinGyomuKeirekiData, iFirstRow, iLastRow)

            '新規入力行のための行を削除するかチェック
            If iLastRow = Me.dgvBuppinGyomuKeirekiData.Rows.Count - 1 Then
                ' When the range ends on the grid's last row, that last row is the row for typing
                ' new data and is never deleted. If it is the only row selected, the command stops
                ' here.
                If iFirstRow = iLastRow Then
                    sMsg = iFirstRow + 1 & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' The range is shortened to stop before the new-data row. For example, with 10
                ' rows and rows 8–9 (0-based) selected, iLastRow drops to 8. The messages then
                ' read row 9 and note that row 10 cannot be deleted.
                iLastRow = iLastRow - 1
                If iFirstRow = iLastRow Then
                    sMsg = iFirstRow + 1 & "行目のデータを削除します。よろしいですか？　"
                Else
                    sMsg = iFirstRow + 1 & "行目から" & iLastRow + 1 & "行目までの表示されている行のデータを削除します。よろしいですか？　"
                End If
                ' After the decrement, iLastRow + 2 is the 1-based number of the new-data row.
                sMsg = sMsg & vbCrLf & vbCrLf & "※" & iLastRow + 2 & "行目は新しいデータを入力する行のため削除できません。　"
            Else
                If iFirstRow = iLastRow Then
                    sMsg = iFirstRow + 1 & "行目のデータを削除します。よろしいですか？　"
                Else
                    sMsg = iFirstRow + 1 & "行目から" & iLastRow + 1 & "行目までの表示されている行のデータを削除します。よろしいですか？　"
                End If
            End If
            If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'チェックをした最初の行から表示されている行を削除する
            For iRow = iFirstRow To iLastRow
                ' The For bounds are fixed when the loop starts, so it runs once per position in
                ' the range, and the iLastRow decrement below does not shorten it. Each pass looks
                ' at Rows(iFirstRow). A visible row is removed and the next row slides into that
                ' index. A hidden row is kept by moving iFirstRow past it. Example: rows 2, 3 and
                ' 4 with row 3 hidden: pass 1 removes row 2, pass 2 skips the hidden row, and pass
                ' 3 removes the old row 4.
                If Me.dgvBuppinGyomuKeirekiData.Rows(iFirstRow).Visible = True Then
                    Me.dgvBuppinGyomuKeirekiData.Rows.RemoveAt(iFirstRow)
                    iLastRow = iLastRow - 1
                Else
                    '表示されていない場合は次の行をチェックする
                    iFirstRow = iFirstRow + 1
                End If
            Next

            ' The current cell is set again from its own column and row index after the removals,
            ' per the existing note.
            With Me.dgvBuppinGyomuKeirekiData
                '列や行の範囲が未定義の状態を回避する
                .CurrentCell = Me.dgvBuppinGyomuKeirekiData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With
            bEdit = True
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    '****************************************************************
    'すべて選択
    '   入力部分のテキストボックスまたは表部分のすべての選択
    '****************************************************************
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        ' With Option Strict Off, the ActiveControl value is narrowed to TextBox implicitly at the
        ' assignment below. This branch only runs after the type test passes.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            '入力部分のとき
            Dim wndInput As TextBox
            wndInput = Me.ActiveControl
            wndInput.SelectAll()
            Exit Sub
        End If

        ' Any active DataGridView selects all cells of dgvBuppinGyomuKeirekiData. Other active
        ' controls do nothing.
        If TypeOf (Me.ActiveControl) Is DataGridView Then
            '表部分のとき
            With Me.dgvBuppinGyomuKeirekiData
                .SelectAll()
            End With
            Exit Sub
        End If
    End Sub

    '****************************************************************
    '並び替え
    '   並び替え種類を設定し、並び替えを実行します。
    '****************************************************************
    Private Sub mnuToolSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolSort.Click, tlbBtnSort.Click
        Try
            ' The dialog receives the current SortKeys and SortDirections and writes them back
            ' only on OK. Cancelling leaves the previous sort condition untouched and skips the
            ' sort.
            Dim frmSort As New frmSortBuppinGyomu
            With frmSort
                ' The dialog's own caption is kept, with sDlgTitle placed in front of it.
                .Text = sDlgTitle & .Text
                .ShowInTaskbar = False
                '画柄用に設定
                .SetMakeSheet = MakeSheet
                .SetSortCondition(SortKeys, SortDirections)
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    .GetSortCondition(SortKeys, SortDirections)
                    If Not frmSort Is Nothing Then
                        .Dispose()
                    End If
                Else
                    If Not frmSort Is Nothing Then
                        .Dispose()
                    End If
                    Exit Sub
                End If
            End With

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim sortKey As Integer
            Dim iRow As Integer
            Dim iCol As Integer
            Dim blnSortDirectionFlg As Boolean
            Dim itemRow As Integer
            Dim removeRow As Integer
            Dim colName As String            'カラム名

            ' The whole grid is reordered by RowComparer, using the sort condition, the column
            ' count and MakeSheet.
            Call Me.dgvBuppinGyomuKeirekiData.Sort(New RowComparer(SortKeys, SortDirections, Me.dgvBuppinGyomuKeirekiData.Columns.Count, MakeSheet))
            ' Clearing the current cell leaves no cell selected after rows have moved.
            Me.dgvBuppinGyomuKeirekiData.CurrentCell = Nothing

            '昇順の指定があるか？
            blnSortDirectionFlg = False
            ' Only the first key slot holding a value of 0 or more decides the direction. Slots 0
            ' and 1 are checked in order, and Exit For stops after the first one in use. If
            ' neither slot is used, the flag stays False and the blank-row compaction below is
            ' skipped.
            For sortKey = 0 To 1
                If SortKeys(sortKey) >= 0 Then
                    If SortDirections(sortKey) = SortOrder.Ascending Then
                        blnSortDirectionFlg = True
                    End If
                    Exit For
                End If
            Next

            ' After an ascending sort, rows with no data that sit above the first filled row are
            ' moved to the bottom.
            If blnSortDirectionFlg = True Then
                '昇順のとき、
                'データのある先頭行を見つける
                itemRow = -1
                With Me.dgvBuppinGyomuKeirekiData
                    ' The scan stops at Rows.Count - 2, which leaves out the new-data row at the
                    ' bottom.
                    For iRow = 0 To .Rows.Count - 2
                        For iCol = 0 To .Columns.Count - 1
                            colName = .Columns(iCol).Name
                            ' A check box cell counts as data only when its value is "1". The "2"
                            ' that new rows get counts as empty. Hidden text columns are ignored,
                            ' and any other column counts when its text is not empty.
                            If colName = CStr(enumBuppinGyomuKeirekiInputColCode.wagakuni_koyuu_gijutsuka) Or _
                                colName = CStr(enumBuppinGyomuKeirekiInputColCode.kokusai_koyuu_gijutsuka) Then
                                ' Exit For here leaves only the column loop. The check after the
                                ' column loop then stops the row loop.
                                If Not .Rows(iRow).Cells(iCol).Value Is Nothing AndAlso _
                                        .Rows(iRow).Cells(iCol).Value.ToString = "1" Then
                                    itemRow = iRow
                                    Exit For
                                Else
                                    Continue For
                                End If
                            ElseIf colName = CStr(enumBuppinGyomuKeirekiInputColCode.naiyou_2) Then
                                '非表示項目は判定しない
                                Continue For
                            ElseIf colName = CStr(enumBuppinGyomuKeirekiInputColCode.naiyou_3) Then
                                '非表示項目は判定しない
                                Continue For
                            ElseIf colName = CStr(enumBuppinGyomuKeirekiInputColCode.kishu_2) Then
                                '非表示項目は判定しない
                                Continue For
                            ElseIf colName = CStr(enumBuppinGyomuKeirekiInputColCode.kishu_3) Then
                                '非表示項目は判定しない
                                Continue For
                            ElseIf colName = CStr(enumBuppinGyomuKeirekiInputColCode.kishu_4) Then
                                '非表示項目は判定しない
                                Continue For
                            Else
                                ' An empty string and Nothing both count as no data here.
                                If Not .Rows(iRow).Cells(iCol).Value Is Nothing AndAlso _
                                        Len(.Rows(iRow).Cells(iCol).Value.ToString) > 0 Then
                                    itemRow = iRow
                                    Exit For
                                End If
                            End If
                        Next
                        ' itemRow stays -1 when no row before the new-data row has data. In that
                        ' case no rows are moved.
                        If itemRow >= 0 Then
                            Exit For
                        End If
                    Next

                    ' Rows before itemRow are removed from the top one at a time, and the same
                    ' number of blank rows are added at the end, so the row count does not change.
                    ' Example: itemRow = 3 removes three leading rows, appends three, and the data
                    ' then starts at row 0.
                    If 0 <= itemRow - 1 Then
                        For removeRow = 0 To itemRow - 1
                            Me.dgvBuppinGyomuKeirekiData.Rows.RemoveAt(0)
                            Me.dgvBuppinGyomuKeirekiData.Rows.Add()
                        Next
                    End If
                End With
            End If
            ' bEdit is set even when the sort did not change the order.
            bEdit = True
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        Catch ex As Exception
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try
    End Sub

    '****************************************************************
    'メニュー用のアイコンをセットします
    '****************************************************************
    Private Sub InitMnu()
        ' An exception during a lookup skips every assignment after it, and it is swallowed
        ' without a message.
        Try
            Dim imgLst As ImageList     'アイコン設定エリア
            ' All icons come from the shared frmIcon.imglstMain256 list by key. The menu, toolbar
            ' and context menu use the same keys, so each command shows the same icon everywhere.
            imgLst = frmIcon.imglstMain256

            'ファイル
            mnuFileSave.Image = imgLst.Images.Item("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgLst.Images.Item("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgLst.Images.Item("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgLst.Images.Item("IDM_MNUFILEEXIT")

            '編集
            mnuEditCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")
            mnuEditCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")
            mnuEditAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")

            'ツール
            mnuToolSort.Image = imgLst.Images.Item("IDM_MNUTOOLSORT")

            ' Setting imgLst to Nothing only drops the local reference. The shared ImageList on
            ' frmIcon is untouched.
            imgLst = Nothing

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************
    'ツールバーボタン用のアイコンをセットします
    '****************************************************************
    Private Sub InitTlb()
        ' This follows the same key scheme as InitMnu. An exception swallowed here leaves the
        ' remaining toolbar buttons without images.
        Try
            Dim imgLst As ImageList         'アイコン設定エリア
            imgLst = frmIcon.imglstMain256

            '閉じる
            tlbBtnExit.Image = imgLst.Images.Item("IDM_MNUFILEEXIT")

            '物品業務経歴を保存
            tlbBtnSave.Image = imgLst.Images.Item("IDM_MNUFILEOVWRITE")

            '物品業務経歴を印刷
            tlbBtnPrint.Image = imgLst.Images.Item("IDM_MNUFILEPRINT")

            '改ページプレビュー
            tlbBtnPreview.Image = imgLst.Images.Item("IDM_MNUFILEPREV")

            '切取
            tlbBtnCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")

            'コピー
            tlbBtnCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")

            '貼付け
            tlbBtnPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")

            '内容を消去
            tlbBtnDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")

            '行の挿入
            tlbBtnInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")

            '行の追加
            tlbBtnAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")

            '行の削除
            tlbBtnDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")

            'データの並び替え
            tlbBtnSort.Image = imgLst.Images.Item("IDM_MNUTOOLSORT")

            ' Only the local variable is cleared, not the shared list.
            imgLst = Nothing

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************
    'コンテキストメニュー用のアイコンをセットします
    '****************************************************************
    Private Sub InitContMnu()
        ' These keys match the toolbar and menu entries for the same commands.
        Try
            Dim imgLst As ImageList     'アイコン設定エリア
            imgLst = frmIcon.imglstMain256

            '切取
            contMnuCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")

            'コピー
            contMnuCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")

            '貼付け
            contMnuPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")

            '内容を消去
            contMnuDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")

            '行の挿入
            contMnuInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")

            '行の追加
            contMnuAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")

            '行の削除
            contMnuDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")

            ' Clearing the local reference does not dispose the shared image list.
            imgLst = Nothing

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************
    '画柄用の初期化
    '****************************************************************
    Private Sub InitPnlSheet()

        Dim iPnlSheetWidth As Integer       '横幅
        Dim iPnlSheetHeight As Integer      '高さ

        ' The GYOMU layout is 95 pixels wider. This must happen before the widths are captured
        ' below, so that the later adjustments start from the widened size.
        If MakeSheet = GYOMU Then
            Me.dgvBuppinGyomuKeirekiData.Width = Me.dgvBuppinGyomuKeirekiData.Width + 95
            Me.pnlSheet.Width = Me.pnlSheet.Width + 95
        End If

        ' iPnlSheetWidth and iPnlSheetHeight keep the designed panel size as the baseline for the
        ' resizing below.
        iPnlSheetWidth = Me.pnlSheet.Width
        iPnlSheetHeight = Me.pnlSheet.Height
        MaxPnlSheetHeight = iPnlSheetHeight

        ' This call must come before the width branches, because it is what sets DgvWidth.
        InitDgvBuppinGyomuKeirekiData()

        '現在の画面解像度に合わせたサイズにする
        Dim r As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' The form gains 115 pixels but never grows past the screen's working area, and it is
        ' centred horizontally in that area.
        If r.Width > Me.Width + 115 Then
            Me.Width = Me.Width + 115
        Else
            Me.Width = r.Width
        End If
        Me.Left = (r.Width - Me.Width) \ 2

        ' pnlBase fills the maximized form, so its size is the space available for the sheet.
        Me.pnlBase.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized

        Dim iAdd As Integer
        ' Auto-scroll is off while the children are moved and is switched back on at the end.
        Me.pnlBase.AutoScroll = False

        With Me.pnlSheet
            '幅の調整
            If Me.pnlBase.Width > DgvWidth + 85 Then
                '左右とも空白ができるとき、
                '横幅を表に合わせる
                Me.dgvBuppinGyomuKeirekiData.Width = DgvWidth
                ' Case 1, where pnlBase is wider than DgvWidth + 85: the grid gets exactly
                ' DgvWidth, and the panel is widened to at least DgvWidth + 40. Example: DgvWidth
                ' 1000, pnlBase 1200 and panel 900 give a panel of 1040, the grid at Left 20 and
                ' the panel at Left 80.
                If .Width < DgvWidth + 40 Then
                    .Width = DgvWidth + 40
                End If
                iAdd = .Width - iPnlSheetWidth
                Me.dgvBuppinGyomuKeirekiData.Left = (.Width - DgvWidth) \ 2
                .Left = (Me.pnlBase.Width - .Width) \ 2
            ElseIf Me.pnlBase.Width > iPnlSheetWidth + 40 Then
                '左右どちらかに空白があるとき
                .Width = Me.pnlBase.Width - 40
                ' Case 2: the panel fills pnlBase less a 20-pixel margin on each side, and the
                ' grid grows by the same amount iAdd.
                iAdd = .Width - iPnlSheetWidth
                Me.dgvBuppinGyomuKeirekiData.Width = Me.dgvBuppinGyomuKeirekiData.Width + iAdd
                .Left = 20
            Else
                ' Case 3, where there is no room to spare: the panel keeps its size and sits 10
                ' pixels from the left.
                .Left = 10
            End If

            ' Height only ever shrinks. If pnlBase is not taller than the panel plus 40, the panel
            ' becomes pnlBase height minus 40, and the grid loses the same number of pixels.
            If Me.pnlBase.Height > iPnlSheetHeight + 40 Then
                '上下に空白があるとき
                'なにもしない
            Else
                .Height = Me.pnlBase.Height - 40
                Me.dgvBuppinGyomuKeirekiData.Height = Me.dgvBuppinGyomuKeirekiData.Height - (iPnlSheetHeight - .Height)
            End If

            ' The panel is centred vertically in pnlBase.
            .Top = (Me.pnlBase.Height - .Height) \ 2

            ' When one margin is at its 10-pixel minimum and the other is at least 20, the larger
            ' margin is reduced by 8.
            If .Left >= 20 And .Top = 10 Then
                .Left = .Left - 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8
            End If

            ' pnlShadow has the panel's size and is offset 10 pixels right and down.
            Me.pnlShadow.Size = .Size
            Me.pnlShadow.Left = .Left + 10
            Me.pnlShadow.Top = .Top + 10
        End With

        ' lblInfo is right-aligned with the grid's right edge.
        Me.lblInfo.Left = Me.dgvBuppinGyomuKeirekiData.Right - Me.lblInfo.Width

        With Me.btnCopyJissekiFormat
            ' Both buttons sit 20 pixels below the grid, centred in pnlSheet. btnCopyJissekiFormat
            ' is then hidden, so only btnOutputExcel shows there.
            .Top = Me.dgvBuppinGyomuKeirekiData.Bottom + 20
            .Left = (Me.pnlSheet.Width - .Width) \ 2
            .Visible = False
        End With

        With Me.btnOutputExcel
            .Top = Me.dgvBuppinGyomuKeirekiData.Bottom + 20
            .Left = (Me.pnlSheet.Width - .Width) \ 2
        End With

        With Me.lblTitle
            .Text = sDlgTitle
            ' The title is centred in pnlSheet when it fits, and otherwise starts 20 pixels from
            ' the left.
            If Me.pnlSheet.Width > .Width Then
                .Left = (Me.pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25

            ' pnlTitleBack has the title's size and is offset 5 pixels right and down.
            Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        ' Scrolling is switched back on once the layout is fixed.
        Me.pnlBase.AutoScroll = True
    End Sub

    '****************************************************************
    '表の初期化
    '****************************************************************
    Private Sub InitDgvBuppinGyomuKeirekiData()
        ' Columns are added to whatever the grid already holds, so this runs once, from
        ' InitPnlSheet. Any exception is swallowed after the cursor is reset.
        Try
            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Columns are built by hand from ColCode. DataPropertyName is still set on each
            ' column.
            Me.dgvBuppinGyomuKeirekiData.AutoGenerateColumns = False
            Me.dgvBuppinGyomuKeirekiData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.dgvBuppinGyomuKeirekiData.ColumnHeadersHeight = 70
            ' Users cannot delete rows from the keyboard, so rows are removed only through
            ' mnuEditDeleteRow_Click and its protection of the new-data row.
            Me.dgvBuppinGyomuKeirekiData.AllowUserToDeleteRows = False
            Me.dgvBuppinGyomuKeirekiData.RowTemplate.Height = 40
            Me.dgvBuppinGyomuKeirekiData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.dgvBuppinGyomuKeirekiData.RowHeadersWidth = 55
            Me.dgvBuppinGyomuKeirekiData.EnableHeadersVisualStyles = False
            Me.dgvBuppinGyomuKeirekiData.GridColor = Color.Black
            Me.dgvBuppinGyomuKeirekiData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            Me.dgvBuppinGyomuKeirekiData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            ' Copying to the clipboard gives cell values without header text.
            Me.dgvBuppinGyomuKeirekiData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText


            Dim icolCount As Integer

            With Me.dgvBuppinGyomuKeirekiData
                ' One column is added for each of the MaxColNum entries in ColCode, in that order.
                ' The column type is chosen by the code.
                For icolCount = 0 To MaxColNum - 1
                    Select Case ColCode(icolCount)
                        ' These two codes get a drop-down with a blank first entry followed by the
                        ' 47 prefectures, 48 items in all. At most 16 are shown before the list
                        ' scrolls.
                        Case enumBuppinGyomuKeirekiInputColCode.hokoumu_chihou, enumBuppinGyomuKeirekiInputColCode.wagakuni_gaikoku_tasankoku
                            Dim col As New DataGridViewComboBoxColumn

                            With col
                                .DataPropertyName = ColCode(icolCount)
                                .MaxDropDownItems = 16
                                ' Name is the enum's numeric value converted to a string under
                                ' Option Strict Off. That is why other handlers look up columns
                                ' with CStr of an enum member.
                                .Name = ColCode(icolCount)
                                .HeaderText = GetBuppinGyomuKeirekiColName(ColCode(icolCount))
                                .Width = GetBuppinGyomuKeirekiColWidth(ColCode(icolCount))
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                                .Items.Add("")                          '先頭は空白
                                .Items.Add("北海道")
                                .Items.Add("青森県")
                                .Items.Add("岩手県")
                                .Items.Add("宮城県")
                                .Items.Add("秋田県")
                                .Items.Add("山形県")
                                .Items.Add("福島県")
                                .Items.Add("茨城県")
                                .Items.Add("栃木県")
                                .Items.Add("群馬県")
                                .Items.Add("埼玉県")
                                .Items.Add("千葉県")
                                .Items.Add("東京都")
                                .Items.Add("神奈川県")
                                .Items.Add("新潟県")
                                .Items.Add("富山県")
                                .Items.Add("石川県")
                                .Items.Add("福井県")
                                .Items.Add("山梨県")
                                .Items.Add("長野県")
                                .Items.Add("岐阜県")
                                .Items.Add("静岡県")
                                .Items.Add("愛知県")
                                .Items.Add("三重県")
                                .Items.Add("滋賀県")
                                .Items.Add("京都府")
                                .Items.Add("大阪府")
                                .Items.Add("兵庫県")
                                .Items.Add("奈良県")
                                .Items.Add("和歌山県")
                                .Items.Add("鳥取県")
                                .Items.Add("島根県")
                                .Items.Add("岡山県")
                                .Items.Add("広島県")
                                .Items.Add("山口県")
                                .Items.Add("徳島県")
                                .Items.Add("香川県")
                                .Items.Add("愛媛県")
                                .Items.Add("高知県")
                                .Items.Add("福岡県")
                                .Items.Add("佐賀県")
                                .Items.Add("長崎県")
                                .Items.Add("熊本県")
                                .Items.Add("大分県")
                                .Items.Add("宮崎県")
                                .Items.Add("鹿児島県")
                                .Items.Add("沖縄県")
                            End With

                            Me.dgvBuppinGyomuKeirekiData.Columns.Add(col)
                            Me.dgvBuppinGyomuKeirekiData.Columns(Me.dgvBuppinGyomuKeirekiData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        ' The check box columns store text: "1" when checked and "2" when
                        ' unchecked. The sort scan and mnuEditAddRow_Click rely on these values.
                        Case enumBuppinGyomuKeirekiInputColCode.wagakuni_koyuu_gijutsuka, enumBuppinGyomuKeirekiInputColCode.kokusai_koyuu_gijutsuka
                            Dim col As New DataGridViewCheckBoxColumn

                            With col
                                .DataPropertyName = ColCode(icolCount)
                                .Name = ColCode(icolCount)
                                .HeaderText = GetBuppinGyomuKeirekiColName(ColCode(icolCount))
                                .Width = GetBuppinGyomuKeirekiColWidth(ColCode(icolCount))
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With

                            Me.dgvBuppinGyomuKeirekiData.Columns.Add(col)
                            Me.dgvBuppinGyomuKeirekiData.Columns(Me.dgvBuppinGyomuKeirekiData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        Case Else
                            ' Every other code becomes a wrapping, non-sortable text column. The
                            ' five naiyou and kishu codes listed below are hidden, and the sort
                            ' scan skips those same columns.
                            Dim col As New DataGridViewTextBoxColumn

                            With col
                                .DataPropertyName = ColCode(icolCount)
                                .Name = ColCode(icolCount)
                                .HeaderText = GetBuppinGyomuKeirekiColName(ColCode(icolCount))
                                .Width = GetBuppinGyomuKeirekiColWidth(ColCode(icolCount))
                                If ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.naiyou_2 Or _
                                    ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.naiyou_3 Or _
                                    ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.kishu_2 Or _
                                    ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.kishu_3 Or _
                                    ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.kishu_4 Then
                                    '非表示
                                    .Visible = False
                                End If

                                '未ソート
                                .SortMode = DataGridViewColumnSortMode.NotSortable

                                ' Year columns are right-aligned and the four date columns are
                                ' left-aligned. Everything else is centred.
                                If ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.nendo_1 Or _
                                                        ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.nendo_2 Then
                                    '年度
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                Else
                                    If ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_toiawase_kai_1 Or _
                                        ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_toiawase_kai_2 Or _
                                        ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_noukou_kai_1 Or _
                                        ColCode(icolCount) = enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_noukou_kai_2 Then
                                        '年月日
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                    Else
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                    End If
                                End If

                                '折り返しあり
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True

                            End With

                            Me.dgvBuppinGyomuKeirekiData.Columns.Add(col)
                            ' Only the four date columns stay resizable, and all other columns get
                            ' a fixed width.
                            If ColCode(icolCount) <> enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_toiawase_kai_1 And _
                                 ColCode(icolCount) <> enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_toiawase_kai_2 And _
                                 ColCode(icolCount) <> enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_noukou_kai_1 And _
                                 ColCode(icolCount) <> enumBuppinGyomuKeirekiInputColCode.buppin_gyoumu_keireki_meisaku_noukou_kai_2 Then
                                Me.dgvBuppinGyomuKeirekiData.Columns(Me.dgvBuppinGyomuKeirekiData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If
                    End Select
                Next

                ' DgvWidth is the row header width plus the widths of the visible columns, plus
                ' 20. Example: 55 plus visible columns totalling 900 gives 975. Hidden columns add
                ' nothing.
                DgvWidth = .RowHeadersWidth
                For icolCount = 0 To .Columns.Count - 1
                    If .Columns(icolCount).Visible = True Then
                        DgvWidth = DgvWidth + .Columns(icolCount).Width
                    End If
                Next icolCount
                DgvWidth = DgvWidth + 20
            End With
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            '終了したら、カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub dgvBuppinGyomuKeirekiData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvBuppinGyomuKeirekiData.CellPainting

        '列見出しの場合
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            ' Column headers are painted by hand. The default painting runs first, then an inset
            ' rectangle (1 pixel left and right, 2 pixels top and bottom) is filled with the back
            ' colour to cover the default text. The header text is then drawn centred both ways.
            Dim rctHeader As Rectangle = New Rectangle
            Dim sHeader As String

            Using sbrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    ' If anything here throws, e.Handled stays False, so the grid paints the cell
                    ' itself.
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    With e.CellBounds
                        rctHeader = New Rectangle(.X + 1, .Y + 2, .Width - 2, .Height - 4)
                    End With

                    If Not e.Value Is Nothing Then
                        sHeader = CStr(e.Value)
                    Else
                        sHeader = ""
                    End If

                    e.Graphics.FillRectangle(sbrush, rctHeader)

                    If Len(sHeader) > 0 Then
                        TextRenderer.DrawText(e.Graphics, sHeader, e.CellStyle.Font, rctHeader, e.CellStyle.ForeColor, _
                                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If

                    ' Handled stops the grid from painting over the custom header.
                    e.Handled = True

                Catch ex As Exception
                End Try
            End Using

            Exit Sub
        End If

        '行見出しの場合
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Row headers get the default painting plus a right-aligned row number. The number is
            ' RowIndex + 1, so it follows the row's current position after sorts and deletes.
            Using sbrush As New SolidBrush(e.CellStyle.BackColor)
                Try
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    Dim rctHeader As Rectangle = e.CellBounds
                    rctHeader.Inflate(-2, -2)

                    '行番を描画する
                    TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rctHeader, e.CellStyle.ForeColor, _
                                          TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

                    '左上の隙間を残して見出しの背景を塗りつぶす
                    If e.RowIndex = 0 Then
                        ' When row 0's header is painted, the top-left corner area from (2,2),
                        ' RowHeadersWidth - 2 wide and ColumnHeadersHeight - 2 high, is also
                        ' filled in grid coordinates.
                        Dim columnBounds As New Rectangle(2, 2, Me.dgvBuppinGyomuKeirekiData.RowHeadersWidth - 2, Me.dgvBuppinGyomuKeirekiData.ColumnHeadersHeight - 2)
                        e.Graphics.FillRectangle(sbrush, columnBounds)
                    End If

                    e.Handled = True

                Catch ex As Exception
                End Try
            End Using

            ' The top-left corner cell, where both indices are -1, fails both header tests and
            ' falls through to PaintCheckCell, as every data cell does.
            Exit Sub
        End If

        '印刷欄は値（"1"/"2"）から描く（Mono は文字列の値を読まない）
        PaintCheckCell(dgvBuppinGyomuKeirekiData, e)
    End Sub

End Class
