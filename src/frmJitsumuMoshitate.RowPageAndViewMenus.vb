Option Strict On
Option Explicit On

Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

#Region "変数・定数の定義"

#End Region

#Region "メニュー関連処理"

#Region "編集メニュー"

    ''' <summary>
    ''' Menu, toolbar and context-menu clicks share this handler. It asks for confirmation, inserts
    ''' one blank row for each selected row starting at the top selected row, and then marks the
    ''' form as edited. Any exception is swallowed, so a failure leaves the records in whatever
    ''' state the shifting had reached.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click
        Try
            If dgvJitsumuKeikenData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim i As Integer
            Dim iSelectedRowCount As Integer
            Dim topRow As Integer
            Dim bottomRow As Integer
            Dim sMessage As String
            Dim iSelectedRowIndex As Integer
            Dim iSelectedCellInRow As Integer

            ' topRow and bottomRow are read after this call as the 0-based first and last selected
            ' rows. The messages add 1 to show 1-based row numbers.
            iSelectedRowCount = CountSelectedRows(dgvJitsumuKeikenData, topRow, bottomRow)
            If topRow = bottomRow Then
                sMessage = (topRow + 1) & "行目に行を挿入します。よろしいですか？　"
            Else
                sMessage = (topRow + 1) & "行目から" & (bottomRow + 1) & "行目に行を挿入します。よろしいですか？　"
            End If
            sMessage = sMessage & vbCrLf & vbCrLf
            ' The warning always appears, even when the rows that would be pushed out are empty.
            ' Whether a page really has to be added is decided later, in InsertRow.
            If iSelectedRowCount = 1 Then
                sMessage = sMessage & "※" & Me.PageRow & "行目に入力されたデータは次のページに移ります。"
            Else
                ' Rows are 0-based in the grid and 1-based in the message. Example: with PageRow
                ' 10 and 3 selected rows, the message says rows 8 to 10 move to the next page.
                sMessage = sMessage & "※" & Me.PageRow - iSelectedRowCount + 1 & "行目から" & Me.PageRow & "行目までに入力されたデータは次のページに移ります。"
            End If

            ' Anything but OK cancels before any record is touched.
            If MessageBox.Show(sMessage, "行の挿入", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            '行を挿入
            For i = topRow To bottomRow
                ' topRow is passed each time, not i. Every call pushes the blank rows already
                ' inserted further down and adds another one at topRow, so after the loop rows
                ' topRow to bottomRow are blank. Example: indexes 2 to 4 selected gives three
                ' calls with 2.
                InsertRow(topRow)
            Next
            With dgvJitsumuKeikenData   '挿入した行を編集状態にする
                iSelectedRowIndex = .CurrentCell.RowIndex
                iSelectedCellInRow = .CurrentCell.ColumnIndex
                ' The current cell is cleared and then set again at the same position, so the cell
                ' is re-entered after the page is redrawn.
                .CurrentCell = Nothing
                .CurrentCell = dgvJitsumuKeikenData(iSelectedCellInRow, iSelectedRowIndex)
            End With

            '編集フラグON
            Me.bEdit = True

        Catch ex As Exception
            '今は何もしない
        End Try
    End Sub
    ''' <summary>
    ''' ActiveRow is 0-based within the current page. Rows flow only across pages of the same
    ''' person; pages of other persons only move up when a page is added. Exceptions are swallowed,
    ''' and only the cursor is reset.
    ''' </summary>
    Private Sub InsertRow(ByVal ActiveRow As Integer)
        ' One blank row goes in at ActiveRow of the current page. Every later row of the same
        ' person's run of pages is pushed down by one, and each page's last row is carried to the
        ' top of the next page. The run is the current page plus the following pages whose name,
        ' birthday and both gyoshu codes match it.
        Try
            Dim i As Integer
            Dim bNeedInsertPage As Boolean
            Dim j As Integer
            Dim sName As String
            Dim dBirthday As Date
            Dim iGyoshuCode0 As Integer
            Dim iGyoshuCode1 As Integer
            Dim iMaxPage As Integer

            ' iMaxPage ends as the 1-based number of the last page in the run. It stays
            ' CurrentMaxPage when every following page matches.
            iMaxPage = Me.CurrentMaxPage
            bNeedInsertPage = False
            With Me.JitsumuMoushitatePageRec(CurrentPage - 1)
                sName = .sName
                dBirthday = .dBirthday
                iGyoshuCode0 = .iGyoshuCode0
                iGyoshuCode1 = .iGyoshuCode1
            End With

            '現在のページのデータを保存しておく
            dgvJitsumuKeikenData.EndEdit()
            ' The grid is written back to the records first, because all the shifting below works
            ' only on the records.
            SaveCurrentPageData()

            Cursor.Current = Cursors.WaitCursor

            '同一人物の境界を求める
            For i = CurrentPage To CurrentMaxPage - 1
                With JitsumuMoushitatePageRec(i)
                    ' StrComp with binary compare matches names exactly, character by character.
                    ' Any single field that differs ends the run.
                    If StrComp(.sName, sName, vbBinaryCompare) <> 0 OrElse .dBirthday <> dBirthday OrElse .iGyoshuCode0 <> iGyoshuCode0 OrElse .iGyoshuCode1 <> iGyoshuCode1 Then
                        iMaxPage = i
                        Exit For
                    End If
                End With
            Next

            '同一人物は今のページ数で足りるか確認
            With JitsumuMoushitatePageRec(iMaxPage - 1).JitsumuKeikenData(PageRow - 1)
                ' Only the last row of the run's last page matters here. If any of its eleven
                ' fields holds text, the shift would push that text out of the run, so a page has
                ' to be added. If all fields are empty, the row is simply dropped off the end.
                If Len(.sGyoshuCode) > 0 OrElse Len(.sFromNengo) > 0 OrElse Len(.sFromYear) > 0 OrElse Len(.sFromMonth) > 0 OrElse Len(.sToNengo) > 0 OrElse Len(.sToYear) > 0 OrElse Len(.sToMonth) > 0 OrElse Len(.sTotalYear) > 0 OrElse Len(.sTotalMonth) > 0 OrElse Len(.sCorpName) > 0 OrElse Len(.sJitsumuDetail) > 0 Then
                    ' Once CurrentMaxPage reaches DefMaxPage no page can be added, so the insert
                    ' is refused.
                    If CurrentMaxPage >= DefMaxPage Then
                        MessageBox.Show("これ以上行を挿入できません。　", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    bNeedInsertPage = True
                End If
            End With

            'ページ数を増やすケース
            If bNeedInsertPage = True Then
                'ページ追加
                CurrentMaxPage = CurrentMaxPage + 1
                ' ReDim Preserve takes an upper bound, so the array gets CurrentMaxPage + 1 slots
                ' and the existing pages are kept.
                ReDim Preserve JitsumuMoushitatePageRec(CurrentMaxPage)
                ReDim JitsumuMoushitatePageRec(CurrentMaxPage - 1).JitsumuKeikenData(PageRow)

                'ページをずらしてコピー更新
                For i = CurrentMaxPage - 1 To iMaxPage Step -1
                    ' Pages after the run move up one index. The loop also copies the run's last
                    ' page into index iMaxPage, which becomes the run's new last page with the
                    ' same header.
                    JitsumuMoushitatePageRec(i) = JitsumuMoushitatePageRec(i - 1)
                Next

                '挿入するページのテーブル部も先頭を空にしてコピー更新
                ReDim JitsumuMoushitatePageRec(iMaxPage).JitsumuKeikenData(PageRow)
                ' After that copy, the new page shared its row array with the page below, because
                ' arrays are reference types. The ReDim above gave it its own empty rows. Row 0
                ' now receives the row that the shift would otherwise push out of the run.
                JitsumuMoushitatePageRec(iMaxPage).JitsumuKeikenData(0) = JitsumuMoushitatePageRec(iMaxPage - 1).JitsumuKeikenData(PageRow - 1)
            End If

            'ページをずらしてコピー更新
            For i = iMaxPage - 1 To CurrentPage Step -1
                With JitsumuMoushitatePageRec(i)
                    For j = PageRow - 1 To 1 Step -1
                        .JitsumuKeikenData(j) = .JitsumuKeikenData(j - 1)
                    Next
                    .JitsumuKeikenData(0) = JitsumuMoushitatePageRec(i - 1).JitsumuKeikenData(PageRow - 1)
                End With
            Next

            'アクティブ行を空にする
            With JitsumuMoushitatePageRec(CurrentPage - 1)
                ' Rows below ActiveRow move down one, and ActiveRow is then blanked to become the
                ' inserted row.
                For j = PageRow - 1 To ActiveRow + 1 Step -1
                    .JitsumuKeikenData(j) = .JitsumuKeikenData(j - 1)
                Next
                ' All eleven fields checked for content above are cleared, which turns this row
                ' into the inserted empty row.
                With .JitsumuKeikenData(ActiveRow)
                    .sGyoshuCode = ""
                    .sFromNengo = ""
                    .sFromYear = ""
                    .sFromMonth = ""
                    .sToNengo = ""
                    .sToYear = ""
                    .sToMonth = ""
                    .sTotalYear = ""
                    .sTotalMonth = ""
                    .sCorpName = ""
                    .sJitsumuDetail = ""
                End With
            End With

            '必要に応じてページ数を修正
            If bNeedInsertPage Then
                ' The status routines are called only when the page count has changed.
                SetViewFuncStatus()
                SetPageEditFuncStatus()
            End If

            '表示更新
            ShowCurrentPageData()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Menu, toolbar and context-menu clicks share this handler. After confirmation it calls
    ''' dgvDelete once for each row index from topRow to bottomRow, restores the current cell and
    ''' marks the form as edited. Exceptions are swallowed.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click
        Try
            If dgvJitsumuKeikenData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim i As Integer
            Dim topRow As Integer
            Dim bottomRow As Integer
            Dim sMessage As String
            Dim iSelectedRowIndex As Integer
            Dim iSelectedCellInRow As Integer

            ' Only topRow and bottomRow are used here; the returned count is ignored.
            CountSelectedRows(dgvJitsumuKeikenData, topRow, bottomRow)
            If topRow = bottomRow Then
                sMessage = (topRow + 1) & "行目のデータを削除します。よろしいですか？　"
            Else
                sMessage = (topRow + 1) & "行目から" & (bottomRow + 1) & "行目までのデータを削除します。よろしいですか？　"
            End If

            If MessageBox.Show(sMessage, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' The current cell is cleared before deleting and restored to the same position
            ' afterwards.
            With dgvJitsumuKeikenData
                iSelectedRowIndex = .CurrentCell.RowIndex
                iSelectedCellInRow = .CurrentCell.ColumnIndex
                .CurrentCell = Nothing
            End With

            '行を削除
            For i = topRow To bottomRow
                ' Unlike the insert handler, this loop uses i, so each index of the original range
                ' is visited in turn and marked selected only while dgvDelete runs.
                dgvJitsumuKeikenData.Rows(i).Selected = True
                dgvDelete()
                dgvJitsumuKeikenData.Rows(i).Selected = False
            Next

            With dgvJitsumuKeikenData   '削除した行を編集状態にする
                .CurrentCell = .Item(iSelectedCellInRow, iSelectedRowIndex)
            End With

            '編集フラグON
            Me.bEdit = True

        Catch ex As Exception
            '今は何もしない
        End Try
    End Sub
    ''' <summary>
    ''' The row at ActiveRow (0-based) of the current page is removed. Every later row of the same
    ''' person's run moves up by one, and each page's first row moves into the previous page's last
    ''' row. The run's final row is left blank. No page is removed, pages of other persons are not
    ''' changed, and exceptions are swallowed.
    ''' </summary>
    Private Sub DeleteRow(ByVal ActiveRow As Integer)
        Try
            Dim i As Integer
            Dim j As Integer
            Dim sName As String
            Dim dBirthday As Date
            Dim iGyoshuCode0 As Integer
            Dim iGyoshuCode1 As Integer
            Dim iMaxPage As Integer

            iMaxPage = Me.CurrentMaxPage
            With Me.JitsumuMoushitatePageRec(CurrentPage - 1)
                sName = .sName
                dBirthday = .dBirthday
                iGyoshuCode0 = .iGyoshuCode0
                iGyoshuCode1 = .iGyoshuCode1
            End With

            '現在のページのデータを保存しておく
            dgvJitsumuKeikenData.EndEdit()
            ' The grid is saved first so the shift works on what the user currently sees.
            SaveCurrentPageData()

            Cursor.Current = Cursors.WaitCursor

            '同一人物の境界を求める
            For i = CurrentPage To CurrentMaxPage - 1
                With JitsumuMoushitatePageRec(i)
                    If StrComp(.sName, sName, vbBinaryCompare) <> 0 OrElse .dBirthday <> dBirthday OrElse .iGyoshuCode0 <> iGyoshuCode0 OrElse .iGyoshuCode1 <> iGyoshuCode1 Then
                        iMaxPage = i
                        Exit For
                    End If
                End With
            Next
            With Me.JitsumuMoushitatePageRec(CurrentPage - 1)
                'ページをずらしてコピー更新
                For i = ActiveRow To PageRow - 1
                    ' At i = PageRow - 1 this reads index PageRow, the extra slot that ReDim
                    ' (PageRow) allocates, so the last row takes its contents unless the next step
                    ' overwrites it.
                    .JitsumuKeikenData(i) = .JitsumuKeikenData(i + 1)
                Next

                'ページをずらしてコピー更新
                If CurrentPage < iMaxPage Then
                    .JitsumuKeikenData(PageRow - 1) = JitsumuMoushitatePageRec(CurrentPage).JitsumuKeikenData(0)
                End If
            End With

            'ページをずらしてコピー更新
            For i = CurrentPage To iMaxPage - 1
                With JitsumuMoushitatePageRec(i)
                    For j = 1 To PageRow - 1
                        .JitsumuKeikenData(j - 1) = .JitsumuKeikenData(j)
                    Next

                    ' The overall last page has no next page, so the loop stops before reading
                    ' past the array.
                    If i = CurrentMaxPage - 1 Then Exit For

                    ' For the run's last page, this pulls in the first row of another person's
                    ' page, but the blanking below clears that row again.
                    .JitsumuKeikenData(PageRow - 1) = JitsumuMoushitatePageRec(i + 1).JitsumuKeikenData(0)
                End With
            Next

            '最後の行を空にする
            With JitsumuMoushitatePageRec(iMaxPage - 1).JitsumuKeikenData(PageRow - 1)
                ' The run's last row is cleared because its content has moved up one place.
                ' Example: with 10 rows per page and a run of 2 pages, deleting row 3 of page 1
                ' leaves row 10 of page 2 empty.
                .sGyoshuCode = ""
                .sFromNengo = ""
                .sFromYear = ""
                .sFromMonth = ""
                .sToNengo = ""
                .sToYear = ""
                .sToMonth = ""
                .sTotalYear = ""
                .sTotalMonth = ""
                .sCorpName = ""
                .sJitsumuDetail = ""
            End With

            '表示更新
            ShowCurrentPageData()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            '今は何もしない
        End Try
    End Sub
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        Dim tb As TextBox
        Dim cb As ComboBox

        ' Select All acts on the control that has focus: all text of a text box, the text of
        ' cboName, or every cell of the experience grid.
        If TypeOf Me.ActiveControl Is TextBox Then
            tb = CType(Me.ActiveControl, TextBox)
            tb.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            cb = CType(Me.ActiveControl, ComboBox)
            ' Only cboName gets its text selected; other combo boxes are left as they are.
            If cb.Name = cboName.Name Then
                cb.SelectAll()
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            ' Whichever grid is active, all cells of dgvJitsumuKeikenData are selected.
            dgvJitsumuKeikenData.SelectAll()
        End If

    End Sub

#End Region

#Region "ページ編集メニュー"

    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click
        '【説明】
        '現在のページより一つ前にページを挿入する
        Call InsertPage()
    End Sub
    ''' <summary>
    ''' An empty page goes in at the current page's index, and the current and later pages move up
    ''' by one. The new page has no rows and takes its header fields from a neighbouring page.
    ''' Insertion stops at DefMaxPage, the status routines run afterwards and the form is marked as
    ''' edited. Exceptions are swallowed.
    ''' </summary>
    Private Sub InsertPage()
        Try
            Dim i As Integer
            Dim NewPage As JitsumuMoushitatePageDataRec

            ' EndEdit commits the cell being typed into before any page moves.
            dgvJitsumuKeikenData.EndEdit()

            'ページ数上限
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '最初ならデータの保存（新規ページにコピーするため）
            If CurrentPage = 1 Then SaveCurrentPageData()

            'ページをずらしてコピー
            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve JitsumuMoushitatePageRec(CurrentMaxPage)
            ReDim JitsumuMoushitatePageRec(CurrentMaxPage - 1).JitsumuKeikenData(PageRow)
            ' Pages from the current one onward move up a slot, and the new page then takes the
            ' current page's old index.
            For i = CurrentMaxPage - 1 To CurrentPage Step -1
                ' After the loop, indexes CurrentPage - 1 and CurrentPage both hold the current
                ' page's data, and the first is replaced by NewPage below. Example: on page 2 of
                ' 3, old pages 2 and 3 move to indexes 2 and 3, and index 1 is freed.
                JitsumuMoushitatePageRec(i) = JitsumuMoushitatePageRec(i - 1)
            Next

            ' NewPage is a local that is filled fresh here, so the inserted page gets its own new
            ' row array rather than one shared with a moved page.
            With NewPage
                'テーブル部を実績経験データレコードとしてRedim
                ReDim .JitsumuKeikenData(PageRow)

                '挿入するページの保存項目は空欄に
                .sName = ""
                .sFurigana = ""
                .dBirthday = Nothing
                .iGyoshuCode0 = 0
                .iGyoshuCode1 = 0
                .dSubmitDate = Nothing

                'この関数実行時点でCurrentPageは+1されていないので注意
                'テーブル部は完全に空欄として新しいページを挿入
                JitsumuMoushitatePageRec(CurrentPage - 1) = NewPage
                ' The new page takes its header from the page before it, joining that person's
                ' run. On page 1 there is no such page, so it takes the header of the page just
                ' moved to index 1.
                If CurrentPage > 1 Then
                    'ページ数が2以上なら上のページ（＝後ろのページ）に最初にあったデータを持たせる
                    With JitsumuMoushitatePageRec(CurrentPage - 1)
                        .sName = JitsumuMoushitatePageRec(CurrentPage - 2).sName
                        .sFurigana = JitsumuMoushitatePageRec(CurrentPage - 2).sFurigana
                        .dBirthday = JitsumuMoushitatePageRec(CurrentPage - 2).dBirthday
                        .iGyoshuCode0 = JitsumuMoushitatePageRec(CurrentPage - 2).iGyoshuCode0
                        .iGyoshuCode1 = JitsumuMoushitatePageRec(CurrentPage - 2).iGyoshuCode1
                        .dSubmitDate = JitsumuMoushitatePageRec(CurrentPage - 2).dSubmitDate
                    End With
                ElseIf CurrentPage = 1 Then
                    '対象がページ数1なら、上のページ（＝後ろのページ）に現在の最初のページのデータを持たせる
                    With JitsumuMoushitatePageRec(0)
                        .sName = JitsumuMoushitatePageRec(1).sName
                        .sFurigana = JitsumuMoushitatePageRec(1).sFurigana
                        .dBirthday = JitsumuMoushitatePageRec(1).dBirthday
                        .iGyoshuCode0 = JitsumuMoushitatePageRec(1).iGyoshuCode0
                        .iGyoshuCode1 = JitsumuMoushitatePageRec(1).iGyoshuCode1
                        .dSubmitDate = JitsumuMoushitatePageRec(1).dSubmitDate
                    End With
                End If
            End With

            '現在のページが挿入した空ページとなる
            CurrentPage = CurrentPage + 1

            '「転用」ボタン
            If CurrentPage <= 1 Then
                ' CurrentPage was just increased so that it again names the page that was on
                ' screen, now one index higher. It is therefore at least 2 here, and the button is
                ' enabled. The grid is not redrawn, so the same rows stay shown. Example: on page
                ' 3, the blank page becomes page 3 and the shown page becomes page 4.
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            'メニュー全体の更新
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()

            '編集フラグON
            Me.bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            '今は何もしない
        End Try
    End Sub
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        Call AddPage()
    End Sub
    ''' <summary>
    ''' One empty page is appended after the last one, and the view does not move. Name, furigana
    ''' and birthday are cleared; only a submit date is set. Appending stops at DefMaxPage, and
    ''' exceptions are swallowed.
    ''' </summary>
    Private Sub AddPage()
        Try
            dgvJitsumuKeikenData.EndEdit()

            'ページ数上限
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            'ページ追加
            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve JitsumuMoushitatePageRec(CurrentMaxPage)
            ' The appended page gets its own row array of PageRow + 1 slots.
            ReDim JitsumuMoushitatePageRec(CurrentMaxPage - 1).JitsumuKeikenData(PageRow)
            With JitsumuMoushitatePageRec(CurrentMaxPage - 1)
                '最後の一つ前のページに新規作成なら入力中だった日付をコピー
                'それ以外なら、現在の最後のページから提出日だけコピー
                .sName = ""
                .sFurigana = ""
                .dBirthday = Nothing
                ' When the user was on the last page, the submit date comes from the text box,
                ' since AddPage saves nothing first; text that is not a date gives Nothing.
                ' Otherwise the date of the previous last page is copied.
                If CurrentPage = CurrentMaxPage - 1 Then
                    If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                        .dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
                    Else
                        .dSubmitDate = Nothing
                    End If
                Else
                    .dSubmitDate = JitsumuMoushitatePageRec(CurrentMaxPage - 2).dSubmitDate
                End If
            End With

            ' CurrentPage does not change here, so this only restates the button state for the
            ' page being shown.
            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()

            '編集フラグON
            Me.bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            '今は何もしない
        End Try
    End Sub
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        Call DeletePage()
    End Sub
    ''' <summary>
    ''' The shown page is deleted after confirmation. If it was the last page, the view moves to the
    ''' new last page. The page is then redrawn and the form marked as edited. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub DeletePage()
        Dim i As Integer

        Try
            dgvJitsumuKeikenData.EndEdit()
            ' At least one page must remain.
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            '現在のページを削除
            If MessageBox.Show(CurrentPage & "ページ目を削除します。よろしいですか？　", "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' Pages after the current one move down over it. The upper bound is then reduced so it
            ' again equals the new CurrentMaxPage; example: with 3 pages, the bound goes from 3 to
            ' 2.
            For i = CurrentPage To CurrentMaxPage - 1
                JitsumuMoushitatePageRec(i - 1) = JitsumuMoushitatePageRec(i)
            Next
            ReDim Preserve JitsumuMoushitatePageRec(CurrentMaxPage - 1)
            CurrentMaxPage = CurrentMaxPage - 1
            ' Deleting the last page moves the view to the new last page.
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If

            SetViewFuncStatus()
            SetPageEditFuncStatus()

            ' The page is redrawn because the current index now holds the page that followed the
            ' deleted one, or the new last page.
            ShowCurrentPageData()

            '編集フラグON
            Me.bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            '今は何もしない
        End Try
    End Sub

#End Region

#Region "表示メニュー"

    ''' <summary>
    ''' Each navigation handler passes its mode code to ChangePage; menu items and toolbar buttons
    ''' share these handlers.
    ''' </summary>
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click
        ChangePage(0)
    End Sub
    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click
        ChangePage(1)
    End Sub
    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click
        ChangePage(2)
    End Sub
    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click
        ChangePage(3)
    End Sub
    ''' <summary>
    ''' iViewMode is 0 for first, 1 for previous, 2 for next and 3 for last. The result stays within
    ''' 1 to CurrentMaxPage. Any other value leaves the page unchanged but still saves and redraws.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)
        Try

            ' The page is saved before CurrentPage changes, so its edits go to the right index.
            SaveCurrentPageData()

            ' Example: on page 1 of 4, previous stays on 1 and next gives 2; on page 4, next stays
            ' on 4.
            Select Case iViewMode
                Case 0
                    CurrentPage = 1
                Case 1
                    CurrentPage = CurrentPage - 1
                    If CurrentPage <= 0 Then CurrentPage = 1
                Case 2
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then CurrentPage = CurrentMaxPage
                Case 3
                    CurrentPage = CurrentMaxPage
            End Select

            ' The status routine and the redraw both run after CurrentPage has its final value.
            SetViewFuncStatus()
            ShowCurrentPageData()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

End Class
