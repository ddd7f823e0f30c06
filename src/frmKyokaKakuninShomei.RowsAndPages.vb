' Manages the form's paged permit-trade rows. The grid shows one page of the
' KyokaKakuninShomeiPageRec buffer. Each page record holds header fields and PageRow rows, and
' CurrentPage (1-based) and CurrentMaxPage are shared by every routine here. The row handlers work
' on the grid and the buffer, the page handlers reshape the buffer, and navigation saves the shown
' page before redrawing another. Most paths commit the grid with EndEdit first, and then refresh
' menus through SetViewFuncStatus/SetPageEditFuncStatus and redraw with ShowCurrentPageData where
' the shown data changed. The array's upper bound is kept equal to CurrentMaxPage, one slot past
' the last used index.
Option Strict Off
Option Explicit On
Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    '表示中のページ番号
    'ページ当たりの行数
    '保有しているページの最大数
    'ページの数の上限
    '計画段階確認書施工体制台帳の全てのページのデータを管理するレコード構造体
    '許可業種行の初期値が設定されているレコード構造体
    'データベースを変更している可能性がある場合に Trueとなるフラグ変数

    Private Sub dgvDelete()

        ' Clears every currently selected grid cell according to its column. The key column goes
        ' back to 0, the code, classification and trade text columns become empty, and any other
        ' column becomes "2". Errors are swallowed once the cursor is restored.
        Try

            Dim selectedCell As DataGridViewCell
            Dim ClmName As String

            Cursor.Current = Cursors.WaitCursor

            For Each selectedCell In dgvKyokaGyoshuData.SelectedCells
                ClmName = dgvKyokaGyoshuData.Columns(selectedCell.ColumnIndex).Name
                Select Case ClmName
                    Case NameColumnKY05_COL_KEY
                        selectedCell.Value = 0 'キーカラム
                    Case NameColumn05_Kyoka_Code
                        selectedCell.Value = String.Empty
                    Case NameColumn05_Input_Kyoka_Code
                        selectedCell.Value = "" 'インプット許可業種コード
                    Case NameColumn05_Kyoka_Classification
                        selectedCell.Value = String.Empty   '許可区分
                    Case NameColumn05_Kyoka_Gyoshu
                        selectedCell.Value = String.Empty 'インプット許可業種
                    Case Else
                        selectedCell.Value = "2" '許可区分
                End Select
            Next selectedCell
            '編集行の値を確定する

            dgvKyokaGyoshuData.EndEdit()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Inserts blank rows over the selected range after confirmation; the bottom rows pushed off
    ''' the page flow onto later pages through InsertRow, and bEdit is set once at the end.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click

        Try

            'キャレットが許可業種エリアにない場合は挿入処理を行わない
            If dgvKyokaGyoshuData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim k As Integer
            Dim n As Integer
            Dim msg As String
            Dim i As Integer
            Dim j As Integer

            Dim sr As Integer       '選択範囲開始行
            Dim er As Integer       '選択範囲終了行

            '選択行数を取得する
            n = mdlCommonDgvFunction.CountSelectedRows(dgvKyokaGyoshuData, sr, er)

            ' sr and er are zero-based grid indices, so sr+1 and er+1 are the numbers shown;
            ' selecting grid rows 2 to 4 gives the text 3行目から5行目.
            If sr = er Then
                msg = CStr(sr + 1) & "行目に行を挿入します。よろしいですか？　"
            Else
                msg = CStr(sr + 1) & "行目から" & CStr(er + 1) & "行目に行を挿入します。よろしいですか？　"
            End If

            msg = msg & vbCrLf & vbCrLf
            ' The note names the rows pushed off this page: if PageRow were 10 and n=3, rows 8 to
            ' 10 would move to the next page.
            If n = 1 Then
                msg = msg & "※" & CStr(PageRow) & "行目に入力されたデータは次のページに移ります。"
            Else
                msg = msg & "※" & CStr(PageRow - n + 1) & "行目から" & CStr(PageRow) & "行目までに入力されたデータは次のページに移ります。"
            End If

            If MessageBox.Show(msg, "行の挿入", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                '挿入指示をキャンセルする
                Exit Sub
            End If

            ' Each pass inserts at sr, not j, so the blanks stack at the start of the selection:
            ' selecting rows 2 to 4 yields blanks at 2, 3 and 4 with the old rows below them.
            For j = sr To er
                '１行挿入する
                InsertRow(sr)
            Next

            ' Clearing and reassigning the same cell makes the grid leave and re-enter the
            ' position it was on after the rows were redrawn.
            With dgvKyokaGyoshuData
                i = .CurrentCell.RowIndex
                k = .CurrentCell.ColumnIndex
                .CurrentCell = Nothing
                .CurrentCell = dgvKyokaGyoshuData.Item(k, i)
            End With

            'データベースへの書き込みを指示する
            bEdit = True

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '指定した行の前に新しい行を挿入する
    Private Sub InsertRow(ByVal ActiveRow As Integer)

        ' Works on the page buffer rather than the grid. It saves the shown page and finds the run
        ' of consecutive pages, starting at the current one, whose five header fields match. It
        ' then shifts rows through that run by one, so each page's last row becomes the next
        ' page's first, blanks the zero-based ActiveRow on the current page, and redraws.
        Try

            Dim Cnt As Integer
            Dim RowIdx As Integer
            Dim NextPage As Integer
            Dim iCheck As Integer
            Dim iNum As Integer
            Dim nextflag As Boolean
            Dim sCompName As String
            Dim sApfName As String
            Dim sCompAdd As String

            ' NextPage ends as the 1-based number of the run's last page, and stays CurrentMaxPage
            ' when every later page matches.
            NextPage = CurrentMaxPage
            nextflag = False

            dgvKyokaGyoshuData.EndEdit()
            '表示中のページのデータをレコードバッファに保存する
            SaveCurrentPageData()

            With KyokaKakuninShomeiPageRec(CurrentPage - 1)
                iCheck = .iKakuninShomei
                iNum = .iNeedNum
                sCompName = .sKyokaCorpName
                sApfName = .sKyokaApfName
                sCompAdd = .sKyokaAddress
            End With

            Cursor.Current = Cursors.WaitCursor
            'ページ分割が発生するかどうか
            For Cnt = CurrentPage To (CurrentMaxPage - 1)

                With KyokaKakuninShomeiPageRec(Cnt)
                    If (.iKakuninShomei = iCheck) Then
                        If (.iNeedNum = iNum) Then
                            If (.sKyokaCorpName = sCompName) Then
                                If (.sKyokaApfName = sApfName) Then
                                    If (.sKyokaAddress = sCompAdd) Then
                                        Continue For
                                    End If
                                End If
                            End If
                        End If
                    End If

                End With

                NextPage = Cnt
                Exit For

            Next

            'ページ分割が発生する場合で、最後の行に入力があるかどうかを調べる
            '入力があればエラーメッセージを表示する
            With KyokaKakuninShomeiPageRec(NextPage - 1).KyokaGyoshuData(PageRow - 1)
                ' The run's final row is the one pushed out, so if it holds any value (code, date,
                ' permit text or a checked trade) a new page must carry it; an empty final row is
                ' simply overwritten.
                If (.iMinCode > 0) OrElse (.dPmtDate <> Nothing) OrElse Len(.sPmtType) > 0 OrElse Len(.sPmtYear) > 0 OrElse Len(.sPmtNo) > 0 _
                     OrElse (.iDoboku = ConstantsVb.Checked) OrElse (.iKenchiku = ConstantsVb.Checked) OrElse (.iDaiku = ConstantsVb.Checked) OrElse (.iSakan = ConstantsVb.Checked) OrElse (.iTobiDoko = ConstantsVb.Checked) OrElse (.iIshi = ConstantsVb.Checked) _
                     OrElse (.iYane = ConstantsVb.Checked) OrElse (.iDenki = ConstantsVb.Checked) OrElse (.iKan = ConstantsVb.Checked) OrElse (.iTile = ConstantsVb.Checked) OrElse (.iKoKozobutsu = ConstantsVb.Checked) OrElse (.iTekkin = ConstantsVb.Checked) _
                     OrElse (.iHoso = ConstantsVb.Checked) OrElse (.iShunsetsu = ConstantsVb.Checked) OrElse (.iBankin = ConstantsVb.Checked) OrElse (.iGlass = ConstantsVb.Checked) OrElse (.iToso = ConstantsVb.Checked) OrElse (.iBosui = ConstantsVb.Checked) _
                     OrElse (.iNaiso = ConstantsVb.Checked) OrElse (.iKikaiKigu = ConstantsVb.Checked) OrElse (.iNetsuZetsuen = ConstantsVb.Checked) OrElse (.iDenkiTsushin = ConstantsVb.Checked) OrElse (.iZoen = ConstantsVb.Checked) OrElse (.iSakusei = ConstantsVb.Checked) _
                     OrElse (.iTategu = ConstantsVb.Checked) OrElse (.iSuido = ConstantsVb.Checked) OrElse (.iShobo = ConstantsVb.Checked) OrElse (.iSeiso = ConstantsVb.Checked) OrElse (.iKaitai = ConstantsVb.Checked) Then

                    ' The overflow page counts against DefMaxPage like any inserted page, and the
                    ' buffer is left untouched when the limit is reached.
                    If CurrentMaxPage >= DefMaxPage Then
                        MessageBox.Show("これ以上行を挿入できません。　", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    nextflag = True
                End If
            End With


            'ページ分割が発生すれば次のページを作成する
            If nextflag Then
                CurrentMaxPage = CurrentMaxPage + 1
                ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
                ReDim KyokaKakuninShomeiPageRec(CurrentMaxPage - 1).KyokaGyoshuData(PageRow)

                'ページを繰り下げる
                For Cnt = CurrentMaxPage - 1 To NextPage Step -1
                    KyokaKakuninShomeiPageRec(Cnt) = KyokaKakuninShomeiPageRec(Cnt - 1)
                Next Cnt

                'キャレットがある行から最後の行まで、データを下にずらす
                With KyokaKakuninShomeiPageRec(NextPage)
                    ' The copied record still refers to the previous page's row array, so a fresh
                    ' array is allocated before resetting; without it the reset would also wipe
                    ' the run's last page.
                    ReDim .KyokaGyoshuData(PageRow)
                    For RowIdx = 0 To (PageRow - 1)
                        .KyokaGyoshuData(RowIdx) = DefaultKyokaGyoshuRec
                    Next
                    ' The new page starts with only the overflowing row, which must be taken
                    ' before the loop below shifts the rows of index NextPage-1.
                    .KyokaGyoshuData(0) = KyokaKakuninShomeiPageRec(NextPage - 1).KyokaGyoshuData(PageRow - 1)
                End With
            End If

            'ページ分割がひとつのページ内で処理される場合
            '1ページ目からキャレットがあるページまでのデータを下げる
            For Cnt = (NextPage - 1) To CurrentPage Step -1

                With KyokaKakuninShomeiPageRec(Cnt)
                    For RowIdx = PageRow - 1 To 1 Step -1
                        .KyokaGyoshuData(RowIdx) = .KyokaGyoshuData(RowIdx - 1)
                    Next
                End With

                KyokaKakuninShomeiPageRec(Cnt).KyokaGyoshuData(0) = KyokaKakuninShomeiPageRec(Cnt - 1).KyokaGyoshuData(PageRow - 1)

            Next Cnt


            With KyokaKakuninShomeiPageRec(CurrentPage - 1)
                ' Rows from ActiveRow to the end move down one; the old last row was already
                ' copied onward or was empty. With ActiveRow=3, rows 3 to PageRow-2 move to 4 to
                ' PageRow-1 and row 3 is blanked.
                For RowIdx = (PageRow - 1) To (ActiveRow + 1) Step -1
                    .KyokaGyoshuData(RowIdx) = .KyokaGyoshuData(RowIdx - 1)
                Next

                .KyokaGyoshuData(ActiveRow) = DefaultKyokaGyoshuRec

            End With

            '次のページを作った場合の処理
            If nextflag Then
                '表示ページ移動などの処理を行うメニューの状態を再設定する
                SetViewFuncStatus()
                SetPageEditFuncStatus()
            End If

            ' All changes above were made in the record array only, so the grid is reloaded from
            ' it.
            ShowCurrentPageData()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Rows are not removed or shifted here: each row in the selected range is cleared in place
    ''' through dgvDelete, and the user's current cell is put back afterwards.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click

        Try

            'キャレットが許可業種エリアにない場合は削除処理を行わない
            If dgvKyokaGyoshuData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim k As Integer
            Dim sr As Integer
            Dim i As Integer
            Dim j As Integer

            Dim er As Integer   '選択範囲終了行
            Dim msg As String   '問い合せメッセージ

            '選択行数を取得する
            mdlCommonDgvFunction.CountSelectedRows(dgvKyokaGyoshuData, sr, er)

            If sr = er Then
                msg = CStr(sr + 1) & "行目のデータを削除します。よろしいですか？　"
            Else
                msg = CStr(sr + 1) & "行目から" & CStr(er + 1) & "行目までのデータを削除します。よろしいですか？　"
            End If

            If MessageBox.Show(msg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                '削除指示をキャンセルする
                Exit Sub
            End If

            With dgvKyokaGyoshuData
                ' The current position is kept in i and k, then cleared so no cell is being edited
                ' while values are overwritten.
                i = .CurrentCell.RowIndex
                k = .CurrentCell.ColumnIndex
                .CurrentCell = Nothing
            End With

            ' Selecting one row at a time puts that row's cells among the selected cells that
            ' dgvDelete clears; the row is deselected before the next pass.
            For j = sr To er
                dgvKyokaGyoshuData.Rows(j).Selected = True
                '削除をおこなう
                dgvDelete()
                dgvKyokaGyoshuData.Rows(j).Selected = False
            Next

            dgvKyokaGyoshuData.CurrentCell = dgvKyokaGyoshuData.Item(k, i)

            'データベースへの書き込みを指示する
            bEdit = True

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click

        ' Selects the text of the active text box, or every cell of the permit grid when any grid
        ' has focus.
        If TypeOf Me.ActiveControl Is TextBox Then
            'テキストボックスの場合

            Dim obj As TextBox
            obj = Me.ActiveControl
            obj.SelectAll()

        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'データグリッドビューの場合

            dgvKyokaGyoshuData.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Menu and toolbar both route here.
    ''' </summary>
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click

        'ページを１ページ挿入する
        InsertPage()

    End Sub


    ''' <summary>
    ''' Inserts a blank page before the shown one. Records from the current page onward move back
    ''' one slot, and the freed slot gets defaults with a header copied from a neighbour.
    ''' CurrentPage is then advanced so the number matches the record still on screen, which is why
    ''' no redraw follows.
    ''' </summary>
    Private Sub InsertPage()

        Try

            Dim RowIdx As Integer
            Dim Cnt As Integer

            Dim rec As KyokaKakuninShomeiPageDataRec

            dgvKyokaGyoshuData.EndEdit()

            'ページの挿入はすでに表示しているページ数が 最大数に達している場合には行わない
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            'ページ先頭にページを追加する場合は現在の画面表示を
            '第１ページとみなしてレコードにデータを保存する
            If CurrentPage = 1 Then SaveCurrentPageData()

            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
            ReDim KyokaKakuninShomeiPageRec(CurrentMaxPage - 1).KyokaGyoshuData(PageRow)

            'カレントページ以降のレコードを繰り下げる
            For Cnt = CurrentMaxPage - 1 To CurrentPage Step -1
                KyokaKakuninShomeiPageRec(Cnt) = KyokaKakuninShomeiPageRec(Cnt - 1)
            Next Cnt

            'カレントページの前に挿入するレコードに初期値を設定する
            With rec
                ReDim .KyokaGyoshuData(PageRow)
                .iKakuninShomei = 0
                .iNeedNum = 1
                .dSubmitDate = Nothing '提出日
                .sKyokaCorpName = "" '許可を受けた建設業者
                .sKyokaApfName = "" '名称
                .sKyokaAddress = "" '住所

                '許可業種データ
                For RowIdx = 0 To PageRow - 1
                    .KyokaGyoshuData(RowIdx) = DefaultKyokaGyoshuRec
                Next
            End With

            KyokaKakuninShomeiPageRec(CurrentPage - 1) = rec

            '編集したページの前のページが存在する場合の処理
            If CurrentPage > 1 Then
                'ひとつ前のページの内容を複写する
                With KyokaKakuninShomeiPageRec(CurrentPage - 2)
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).iKakuninShomei = .iKakuninShomei
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).iNeedNum = .iNeedNum     '人数
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).dSubmitDate = .dSubmitDate  '提出日
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaCorpName = .sKyokaCorpName  '許可を受けた建設業者
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaApfName = .sKyokaApfName  '名称
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaAddress = .sKyokaAddress '住所
                End With
            ElseIf CurrentPage = 1 Then
                'カレントページが 1の場合 
                With KyokaKakuninShomeiPageRec(0)
                    .iKakuninShomei = KyokaKakuninShomeiPageRec(1).iKakuninShomei
                    .iNeedNum = KyokaKakuninShomeiPageRec(1).iNeedNum     '人数
                    .dSubmitDate = KyokaKakuninShomeiPageRec(1).dSubmitDate  '提出日
                    .sKyokaCorpName = KyokaKakuninShomeiPageRec(1).sKyokaCorpName  '許可を受けた建設業者
                    .sKyokaApfName = KyokaKakuninShomeiPageRec(1).sKyokaApfName  '名称
                    .sKyokaAddress = KyokaKakuninShomeiPageRec(1).sKyokaAddress '住所
                End With
            End If

            'ページが増えたので、ページ移動・データ追加・データ削除の各メニューの状態を再設定する
            CurrentPage = CurrentPage + 1

            ' CurrentPage has just been advanced, so this reflects whether a page now exists
            ' before the shown one.
            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            SetViewFuncStatus()
            SetPageEditFuncStatus()

            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Menu and toolbar both route here.
    ''' </summary>
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click

        'ページを１ページ追加する
        AddPage()

    End Sub

    ''' <summary>
    ''' Appends a blank page after the last one without changing the shown page, and marks the data
    ''' as edited.
    ''' </summary>
    Private Sub AddPage()

        Try

            Dim RowIdx As Integer

            dgvKyokaGyoshuData.EndEdit()

            'ページの追加は現在表示しているページ数が 最大数に達していれば行わない
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
            ReDim KyokaKakuninShomeiPageRec(CurrentMaxPage - 1).KyokaGyoshuData(PageRow)

            With KyokaKakuninShomeiPageRec(CurrentMaxPage - 1)
                .iKakuninShomei = 0
                .iNeedNum = 1

                ' When the shown page is the old last page, its buffer may not yet hold the
                ' on-screen edits, so the header is read from the text boxes; otherwise the old
                ' last page's record is used. iKakuninShomei and iNeedNum are reset to 0 and 1
                ' rather than copied, so InsertRow only joins this page to the previous run when
                ' that page has the same values.
                If CurrentPage = CurrentMaxPage - 1 Then
                    '追加されるページの一つ前が現在表示しているページであれば、
                    '画面上のテキストボックスからも入力を受け付ける
                    If IsDate2(Trim(txtSubmitDate.Text)) Then
                        .dSubmitDate = CDate2(Trim(txtSubmitDate.Text)) '提出日
                    Else
                        .dSubmitDate = Nothing '提出日
                    End If

                    .sKyokaCorpName = Trim(txtKyokaCorpName.Text) '許可を受けた建設業者
                    .sKyokaApfName = Trim(txtKyokaApfName.Text) '名称
                    .sKyokaAddress = Trim(txtKyokaAddress.Text) '住所
                Else
                    .dSubmitDate = KyokaKakuninShomeiPageRec(CurrentMaxPage - 2).dSubmitDate  '提出日
                    .sKyokaCorpName = KyokaKakuninShomeiPageRec(CurrentMaxPage - 2).sKyokaCorpName  '許可を受けた建設業者
                    .sKyokaApfName = KyokaKakuninShomeiPageRec(CurrentMaxPage - 2).sKyokaApfName  '名称
                    .sKyokaAddress = KyokaKakuninShomeiPageRec(CurrentMaxPage - 2).sKyokaAddress  '住所
                End If

                '各行データを初期化する 
                For RowIdx = 0 To PageRow - 1
                    .KyokaGyoshuData(RowIdx) = DefaultKyokaGyoshuRec
                Next

            End With

            ' CurrentPage is unchanged here, so this depends only on the page being shown.
            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            SetViewFuncStatus()
            SetPageEditFuncStatus()

            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Menu and toolbar both route here.
    ''' </summary>
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click

        DeletePage()

    End Sub

    ''' <summary>
    ''' Removes the shown page from the buffer; its on-screen edits are discarded with it, so
    ''' nothing is saved first, and at least one page always remains.
    ''' </summary>
    Private Sub DeletePage()

        Try

            Dim RowIdx As Integer

            dgvKyokaGyoshuData.EndEdit()

            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If MessageBox.Show(CStr(CurrentPage) & "ページ目を削除します。よろしいですか？　", "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '表示中のページから最後のページまで、次のページのデータで上書きしていく
            For RowIdx = CurrentPage To (CurrentMaxPage - 1)
                KyokaKakuninShomeiPageRec(RowIdx - 1) = KyokaKakuninShomeiPageRec(RowIdx)
            Next RowIdx

            'レコードの配列を作り直す
            ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage - 1)
            '最大ページ番号を１つ減らす
            CurrentMaxPage = CurrentMaxPage - 1
            ' Deleting the last page leaves the view on the new last page; otherwise the same
            ' number now shows what was the following page.
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If

            'ページを移動するので、ページ保存時のメニューUI状態を変更する
            SetViewFuncStatus()
            SetPageEditFuncStatus()

            '画面の表示データを変更する
            ShowCurrentPageData()

            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each navigation command from the menu or toolbar goes through ChangePage with its mode
    ''' constant.
    ''' </summary>
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click

        ChangePage(ViewTop)
    End Sub

    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click

        ChangePage(ViewPrev)

    End Sub

    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click

        ChangePage(ViewNext)

    End Sub

    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click

        ChangePage(ViewLast)

    End Sub

    ''' <summary>
    ''' Moves CurrentPage according to the mode, clamped to 1 through CurrentMaxPage, then refreshes
    ''' navigation state and redraws. Prev on page 1 computes 0 and is put back to 1, and Next on
    ''' the last page stays there. Page-edit menus are not refreshed, because the page count does
    ''' not change, and errors are ignored.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)

        Try

            ' This must run before CurrentPage changes, since it stores the shown grid into the
            ' record of the page numbered by CurrentPage.
            SaveCurrentPageData()

            Select Case iViewMode

                Case ViewTop
                    CurrentPage = 1
                Case ViewPrev
                    CurrentPage = CurrentPage - 1
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If
                Case ViewNext
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If
                Case ViewLast
                    CurrentPage = CurrentMaxPage

            End Select

            SetViewFuncStatus()

            ShowCurrentPageData()

        Catch ex As Exception
        End Try
    End Sub

End Class
