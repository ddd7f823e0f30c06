' Edits the form's page array SenninRyakurekiPageData, in which 1-based page CurrentPage is held
' at index CurrentPage - 1 and each page has header fields plus ShokurekiData and ShobatsuData row
' arrays. InsertRow and DeleteRow treat the run of following pages with the same name, birthday
' and address as one continuous list, moving rows across page boundaries from the current page to
' that person's last page. InsertRow also inserts a page after that run when a used row would be
' pushed out. InsertPage and AddPage grow the array by one page and refresh the enabled state of
' the view and page-edit functions. The menu handlers send each command to these methods or to
' grid helpers, and the number of pages is capped at DefMaxPage.
Partial Class frmSenninRyakureki
    Inherits System.Windows.Forms.Form

#Region "モジュール変数"
    ''' <summary>
    ''' データ保持できる最大ページ数
    ''' </summary>
    Private Const DefMaxPage As Integer = 9999
#End Region

#Region "行の追加"
    ''' <summary>
    ''' 行を挿入する
    ''' </summary>
    ''' <param name="dgv">行を挿入する表</param>
    ''' <param name="ActiveRow">行挿入する位置</param>
    Private Sub InsertRow(ByRef dgv As DataGridView, _
    ByVal ActiveRow As Integer)
        Dim ModActPage As Integer
        Dim irow As Integer
        Dim icol As Integer
        Dim bCurPageLast As Boolean
        Dim UserName As String
        Dim UserBirthday As Date
        Dim UserAddress As String

        Try
            ' ModActPage ends as the 1-based number of the last page belonging to the current
            ' page's person; it starts at CurrentMaxPage for the case where every following page
            ' matches.
            ModActPage = CurrentMaxPage
            bCurPageLast = False
            With SenninRyakurekiPageData(CurrentPage - 1)
                UserName = .sName
                UserBirthday = .dBirthday
                UserAddress = .sAddress
            End With

            ' Pending cell edits in both grids are committed before the stored rows are shifted.
            dgvShokurekiData.EndEdit()
            dgvShobatsuData.EndEdit()
            Call SaveCurrentPageData()

            Cursor.Current = Cursors.WaitCursor

            '行の挿入対象となる人の最終ページを検索する
            For irow = CurrentPage To CurrentMaxPage - 1
                ' irow is a 0-based index, so when the first non-matching page is at index irow,
                ' page number irow is the person's last page. Example: CurrentPage 2,
                ' CurrentMaxPage 5, page 3 matches and page 4 does not: index 2 continues, index 3
                ' stops, ModActPage = 3. When CurrentPage equals CurrentMaxPage the loop does not
                ' run.
                With SenninRyakurekiPageData(irow)
                    If StrComp(.sName, UserName) = 0 Then
                        If .dBirthday = UserBirthday Then
                            If StrComp(.sAddress, UserAddress) = 0 Then
                                Continue For
                            End If
                        End If
                    End If
                    ModActPage = irow
                End With

                ' Reached only for a non-matching page, because a full match skips ahead with
                ' Continue For.
                Exit For
            Next

            '最終ページの最終行にデータがあればページを追加して挿入する
            Select Case dgv.Name
                Case "dgvShokurekiData"
                    ' Inserting pushes the last row of the person's last page out. If that row is
                    ' used, a new page is needed to hold it; if it is empty, it is simply dropped.
                    ' A row counts as used when either date is not Date.MinValue or the detail
                    ' text is non-empty.
                    With SenninRyakurekiPageData(ModActPage - 1).ShokurekiData(ShokurekiPageRow - 1)
                        If .dWorkStart <> Date.MinValue OrElse _
                        .dWorkEnd <> Date.MinValue OrElse _
                        Len(.sWorkDetail) > 0 Then
                            ' The limit is checked before growing, so this path never takes
                            ' CurrentMaxPage past DefMaxPage.
                            If CurrentMaxPage >= DefMaxPage Then
                                MessageBox.Show("これ以上行を挿入できません。　", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                            bCurPageLast = True
                        End If
                    End With
                Case "dgvShobatsuData"
                    ' Same test for Shobatsu rows: a date other than Date.MinValue or a non-empty
                    ' detail.
                    With SenninRyakurekiPageData(ModActPage - 1).ShobatsuData(ShobatsuPageRow - 1)
                        If .dShobatsuDate <> Date.MinValue OrElse _
                        Len(.sShobatsuDetail) > 0 Then
                            If CurrentMaxPage >= DefMaxPage Then
                                MessageBox.Show("これ以上行を挿入できません。　", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                            bCurPageLast = True
                        End If
                    End With
                Case Else
                    '職歴と賞罰以外の処理は今の所存在しない
                    Exit Sub
            End Select

            If bCurPageLast = True Then
                CurrentMaxPage = CurrentMaxPage + 1
                ' With an upper bound of CurrentMaxPage the array holds CurrentMaxPage + 1 slots,
                ' for example 6 pages in indices 0 to 6. The spare slot past the last page is not
                ' read by DeleteRow.
                ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)
                ' Each row array has upper bound ShokurekiPageRow or ShobatsuPageRow, which gives
                ' one spare element past the page's rows; DeleteRow's shift reads that element.
                ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShokurekiData(ShokurekiPageRow)
                ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShobatsuData(ShobatsuPageRow)

                ' Pages from the person's last page onward move up one index, which opens index
                ' ModActPage directly after the person's last page. Example: ModActPage 3 and
                ' CurrentMaxPage now 6: indices 5, 4 and 3 receive 4, 3 and 2. Index ModActPage
                ' then holds what index ModActPage - 1 holds, including the person's header.
                For irow = CurrentMaxPage - 1 To ModActPage Step -1
                    SenninRyakurekiPageData(irow) = SenninRyakurekiPageData(irow - 1)
                Next irow

                ' The inserted page gets its own row arrays, and its first row receives the row
                ' about to be pushed out of the person's last page.
                With SenninRyakurekiPageData(ModActPage)
                    ReDim .ShokurekiData(ShokurekiPageRow)
                    ReDim .ShobatsuData(ShobatsuPageRow)
                    Select Case dgv.Name
                        Case "dgvShokurekiData"
                            .ShokurekiData(0) = SenninRyakurekiPageData(ModActPage - 1).ShokurekiData(ShokurekiPageRow - 1)
                        Case "dgvShobatsuData"
                            .ShobatsuData(0) = SenninRyakurekiPageData(ModActPage - 1).ShobatsuData(ShobatsuPageRow - 1)
                        Case Else
                            '職歴と賞罰以外の処理は今の所存在しない
                            Exit Sub
                    End Select
                End With
            End If

            ' Each page after the current one, up to the person's last page, moves its rows down
            ' one place and takes the previous page's last row into row 0. Working backwards means
            ' each page reads its predecessor's last row before that predecessor is shifted.
            ' Example: CurrentPage 1, ModActPage 3: index 2 takes index 1's last row, then index 1
            ' takes index 0's last row.
            For irow = ModActPage - 1 To CurrentPage Step -1
                Select Case dgv.Name
                    Case "dgvShokurekiData"
                        With SenninRyakurekiPageData(irow)
                            For icol = ShokurekiPageRow - 1 To 1 Step -1
                                .ShokurekiData(icol) = .ShokurekiData(icol - 1)
                            Next icol
                            .ShokurekiData(0) = SenninRyakurekiPageData(irow - 1).ShokurekiData(ShokurekiPageRow - 1)
                        End With
                    Case "dgvShobatsuData"
                        With SenninRyakurekiPageData(irow)
                            For icol = ShobatsuPageRow - 1 To 1 Step -1
                                .ShobatsuData(icol) = .ShobatsuData(icol - 1)
                            Next icol
                            .ShobatsuData(0) = SenninRyakurekiPageData(irow - 1).ShobatsuData(ShobatsuPageRow - 1)
                        End With
                    Case Else
                        '職歴と賞罰以外の処理は今の所存在しない
                        Exit Sub
                End Select
            Next irow

            Select Case dgv.Name
                Case "dgvShokurekiData"
                    ' On the current page, rows from ActiveRow onward move down one place and the
                    ' row at ActiveRow is blanked. The current page's last row has already been
                    ' carried to the next page or to the new page, or it was empty. When ActiveRow
                    ' is the last row, only that row is cleared.
                    With SenninRyakurekiPageData(CurrentPage - 1)
                        For irow = ShokurekiPageRow - 1 To ActiveRow + 1 Step -1
                            .ShokurekiData(irow) = .ShokurekiData(irow - 1)
                        Next irow
                        With .ShokurekiData(ActiveRow)
                            .dWorkStart = Date.MinValue
                            .dWorkEnd = Date.MinValue
                            .sWorkDetail = ""
                        End With
                    End With
                Case "dgvShobatsuData"
                    With SenninRyakurekiPageData(CurrentPage - 1)
                        For irow = ShobatsuPageRow - 1 To ActiveRow + 1 Step -1
                            .ShobatsuData(irow) = .ShobatsuData(irow - 1)
                        Next irow
                        With .ShobatsuData(ActiveRow)
                            .dShobatsuDate = Date.MinValue
                            .sShobatsuDetail = ""
                        End With
                    End With
                Case Else
                    '職歴と賞罰以外の処理は今の所存在しない
                    Exit Sub
            End Select

            ' Function states are refreshed only when a page was added.
            If bCurPageLast = True Then
                Call SetViewFuncStatus()
                Call SetPageEditFuncStatus()
            End If

            Call ShowCurrentPageData()

            Cursor.Current = Cursors.Default


        Catch ex As Exception
            ' Any exception ends the insert with only the cursor reset and no message shown.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Handles the delete-row menu item, toolbar button and context menu. It needs a focused
    ''' DataGridView with a current cell and asks for confirmation. It then passes each row from
    ''' iStartRow to iEndRow to dgvDelete in turn.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click
        Dim irow As Integer, icol As Integer
        Dim iCurRow As Integer
        Dim sQuestion As String
        Dim iStartRow As Integer
        Dim iEndRow As Integer
        Dim dgv As DataGridView

        Try
            If TypeOf Me.ActiveControl Is DataGridView Then
            Else
                MessageBox.Show("行を削除する表が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            dgv = Me.ActiveControl
            If dgv.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' iStartRow and iEndRow index dgv.Rows directly below, so the question adds 1 to show
            ' them as 1-based row numbers.
            Call CountSelectedRows(dgv, iStartRow, iEndRow)

            If iStartRow = iEndRow Then '選択された行が１行の場合
                sQuestion = CStr(iStartRow + 1) & "行目のデータを削除します。よろしいですか？　"
            Else '複数行を選択した状態
                sQuestion = CStr(iStartRow + 1) & "行目から" & CStr(iEndRow + 1) & "行目までのデータを削除します。よろしいですか？　"
            End If
            If MessageBox.Show(sQuestion, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then '確認を行う
            Else
                Exit Sub
            End If

            With dgv
                ' The current cell position is remembered, then cleared while the rows are
                ' processed, and restored after the loop.
                iCurRow = .CurrentCell.RowIndex
                icol = .CurrentCell.ColumnIndex
                .CurrentCell = Nothing
            End With
            For irow = iStartRow To iEndRow
                ' Each row is selected before its dgvDelete call and deselected afterwards.
                dgv.Rows(irow).Selected = True
                Call dgvDelete(dgv)
                dgv.Rows(irow).Selected = False
            Next irow
            dgv.CurrentCell = dgv(icol, iCurRow)

            ' bEdit is set only when every step ran without an exception; exceptions are swallowed
            ' silently.
            bEdit = True

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Removes row ActiveRow from the current page's list and pulls every later row of the same
    ''' person up by one, across page boundaries, leaving the last row of the person's last page
    ''' blank. The person's last page is found in the same way as in InsertRow.
    ''' </summary>
    Private Sub DeleteRow(ByRef dgv As DataGridView, ByVal ActiveRow As Integer)
        Dim irow As Integer, icol As Integer
        Dim ModActPage As Integer
        Dim UserBirthday As Date
        Dim UserName As String
        Dim UserAddress As String

        Try
            ModActPage = CurrentMaxPage
            With SenninRyakurekiPageData(CurrentPage - 1)
                UserName = .sName
                UserBirthday = .dBirthday
                UserAddress = .sAddress
            End With

            dgvShokurekiData.EndEdit()
            dgvShobatsuData.EndEdit()
            Call SaveCurrentPageData()

            Cursor.Current = Cursors.WaitCursor

            '行の削除対象となる人の最終ページを検索する
            For irow = CurrentPage To CurrentMaxPage - 1
                With SenninRyakurekiPageData(irow)
                    If StrComp(.sName, UserName) = 0 Then
                        If .dBirthday = UserBirthday Then
                            If StrComp(.sAddress, UserAddress) = 0 Then
                                Continue For
                            End If
                        End If
                    End If
                    ModActPage = irow
                End With

                Exit For
            Next

            '指定された削除位置から最後のデータをずらす(現在のページのみ)
            Select Case dgv.Name
                Case "dgvShokurekiData"
                    With SenninRyakurekiPageData(CurrentPage - 1)
                        ' Rows from ActiveRow onward close the gap. At icol = ShokurekiPageRow - 1
                        ' the source is the spare element at index ShokurekiPageRow. Example:
                        ' ShokurekiPageRow 10 and ActiveRow 7: rows 7, 8 and 9 receive 8, 9 and
                        ' the spare element 10.
                        For icol = ActiveRow To ShokurekiPageRow - 1
                            .ShokurekiData(icol) = .ShokurekiData(icol + 1)
                        Next icol
                        ' When the person continues on the next page, that page's first row fills
                        ' the current page's last row.
                        If CurrentPage < ModActPage Then
                            .ShokurekiData(ShokurekiPageRow - 1) = SenninRyakurekiPageData(CurrentPage).ShokurekiData(0)
                        End If
                    End With
                Case "dgvShobatsuData"
                    With SenninRyakurekiPageData(CurrentPage - 1)
                        For icol = ActiveRow To ShobatsuPageRow - 1
                            .ShobatsuData(icol) = .ShobatsuData(icol + 1)
                        Next icol
                        If CurrentPage < ModActPage Then
                            .ShobatsuData(ShobatsuPageRow - 1) = SenninRyakurekiPageData(CurrentPage).ShobatsuData(0)
                        End If
                    End With
                Case Else
                    '職歴と賞罰以外の処理は今の所存在しない
                    Exit Sub
            End Select

            '削除された行より後のデータをずらす
            Select Case dgv.Name
                Case "dgvShokurekiData"
                    ' Each later page of the same person moves its rows up one place and takes the
                    ' first row of the page after it. The loop moves forward so that each page
                    ' reads the next page's row 0 before that page is shifted. Example:
                    ' CurrentPage 1, ModActPage 3: index 1 shifts and takes index 2's row 0, then
                    ' index 2 shifts. When CurrentPage equals ModActPage, the loop does not run.
                    For irow = CurrentPage To ModActPage - 1
                        With SenninRyakurekiPageData(irow)
                            For icol = 1 To ShokurekiPageRow - 1
                                .ShokurekiData(icol - 1) = .ShokurekiData(icol)
                            Next icol
                            If irow < ModActPage - 1 Then
                                ' On the person's last page nothing is read from the page after
                                ' it. Its last row is cleared below.
                                .ShokurekiData(ShokurekiPageRow - 1) = SenninRyakurekiPageData(irow + 1).ShokurekiData(0)
                            End If
                        End With
                    Next irow
                Case "dgvShobatsuData"
                    ' Same forward ripple for Shobatsu rows.
                    For irow = CurrentPage To ModActPage - 1
                        With SenninRyakurekiPageData(irow)
                            For icol = 1 To ShobatsuPageRow - 1
                                .ShobatsuData(icol - 1) = .ShobatsuData(icol)
                            Next icol
                            If irow < ModActPage - 1 Then
                                .ShobatsuData(ShobatsuPageRow - 1) = SenninRyakurekiPageData(irow + 1).ShobatsuData(0)
                            End If
                        End With
                    Next irow
                Case Else
                    '職歴と賞罰以外の処理は今の所存在しない
                    Exit Sub
            End Select

            Select Case dgv.Name
                Case "dgvShokurekiData"
                    ' When the current page is also the person's last page, this also clears the
                    ' value that was copied in from the spare element.
                    With SenninRyakurekiPageData(ModActPage - 1).ShokurekiData(ShokurekiPageRow - 1)
                        .dWorkStart = Date.MinValue
                        .dWorkEnd = Date.MinValue
                        .sWorkDetail = ""
                    End With
                Case "dgvShobatsuData"
                    With SenninRyakurekiPageData(ModActPage - 1).ShobatsuData(ShobatsuPageRow - 1)
                        .dShobatsuDate = Date.MinValue
                        .sShobatsuDetail = ""
                    End With
                Case Else
                    '職歴と賞罰以外の処理は今の所存在しない
                    Exit Sub
            End Select

            ' The grid is redrawn from the shifted array.
            Call ShowCurrentPageData()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Unlike InsertRow, a failure here is reported to the user.
            MessageBox.Show("行の削除中にエラーが発生しました。" & vbCrLf & ex.Message, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "ページの追加"
    ''' <summary>
    ''' アクティブなコントロールの内容をすべて選択する
    ''' </summary>
    ''' <param name="sender">ハンドルされたオブジェクト</param>
    ''' <param name="e">発生したイベント</param>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        Dim txt As TextBox
        Dim cmb As ComboBox
        Dim dgv As DataGridView

        ' Acts only on a focused TextBox, ComboBox or DataGridView; any other active control is
        ' left unchanged.
        If TypeOf Me.ActiveControl Is TextBox Then
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            cmb = CType(Me.ActiveControl, ComboBox)
            cmb.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgv = CType(Me.ActiveControl, DataGridView)
            dgv.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Both the menu item and the toolbar button reach InsertPage.
    ''' </summary>
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click
        Call InsertPage()
    End Sub
    ''' <summary>
    ''' Inserts a blank page in front of the current page. The view stays on the same data, which is
    ''' now one page later.
    ''' </summary>
    Private Sub InsertPage()
        Dim irow As Integer
        Dim TmpSenninRyakurekiPageData As SenninRyakurekiPageDataRec
        Try
            ' Only the Shokureki grid's pending edit is committed here.
            dgvShokurekiData.EndEdit()

            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            If CurrentPage = 1 Then
                Call SaveCurrentPageData()
            End If

            ' Pages from index CurrentPage - 1 onward move up one index. Example: CurrentMaxPage 3
            ' and CurrentPage 2: the count becomes 4, and indices 3 and 2 receive 2 and 1, which
            ' frees index 1.
            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)
            ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShokurekiData(ShokurekiPageRow)
            ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShobatsuData(ShobatsuPageRow)

            For irow = CurrentMaxPage - 1 To CurrentPage Step -1
                SenninRyakurekiPageData(irow) = SenninRyakurekiPageData(irow - 1)
            Next irow

            ' The blank page gets newly allocated row arrays filled with DefaultShokurekiRec and
            ' DefaultShobatsuRec, and empty header values. It then takes the slot freed by the
            ' shift.
            ReDim TmpSenninRyakurekiPageData.ShokurekiData(ShokurekiPageRow)
            ReDim TmpSenninRyakurekiPageData.ShobatsuData(ShobatsuPageRow)
            With TmpSenninRyakurekiPageData
                .sName = ""
                .dBirthday = Date.MinValue
                .sAddress = ""
                .sPost = ""
                .dCheckDate = Date.MinValue
                .sShomeisha = ""
                For irow = 0 To ShokurekiPageRow - 1
                    .ShokurekiData(irow) = DefaultShokurekiRec
                Next irow
                For irow = 0 To ShobatsuPageRow - 1
                    .ShobatsuData(irow) = DefaultShobatsuRec
                Next irow
            End With
            SenninRyakurekiPageData(CurrentPage - 1) = TmpSenninRyakurekiPageData

            ' The blank page takes the header of the page before it, so it joins that person's run
            ' of pages. On page 1 there is no earlier page, so it takes the header of the page
            ' just pushed to index 1.
            If CurrentPage > 1 Then
                With SenninRyakurekiPageData(CurrentPage - 1)
                    .sName = SenninRyakurekiPageData(CurrentPage - 2).sName
                    .dBirthday = SenninRyakurekiPageData(CurrentPage - 2).dBirthday
                    .sAddress = SenninRyakurekiPageData(CurrentPage - 2).sAddress
                    .sPost = SenninRyakurekiPageData(CurrentPage - 2).sPost
                    .dCheckDate = SenninRyakurekiPageData(CurrentPage - 2).dCheckDate
                    .sShomeisha = SenninRyakurekiPageData(CurrentPage - 2).sShomeisha

                End With
            ElseIf CurrentPage = 1 Then
                With SenninRyakurekiPageData(0)
                    .sName = SenninRyakurekiPageData(1).sName
                    .dBirthday = SenninRyakurekiPageData(1).dBirthday
                    .sAddress = SenninRyakurekiPageData(1).sAddress
                    .sPost = SenninRyakurekiPageData(1).sPost
                    .dCheckDate = SenninRyakurekiPageData(1).dCheckDate
                    .sShomeisha = SenninRyakurekiPageData(1).sShomeisha
                End With
            End If
            ' CurrentPage follows the displaced page, so the page shown keeps its data; in the
            ' example above, CurrentPage becomes 3.
            CurrentPage = CurrentPage + 1

            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            ' The enabled state of the view and page-edit functions is recomputed because the page
            ' count has changed.
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()
            bEdit = True

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' 最終ページの後に空白のページを追加する
    ''' </summary>
    ''' <param name="sender">ハンドルされたオブジェクト</param>
    ''' <param name="e">発生したイベント</param>
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        Call AddPage()
    End Sub
    ''' <summary>
    ''' Appends one page after the last page without changing CurrentPage.
    ''' </summary>
    Private Sub AddPage()
        Dim irow As Integer
        Dim icol As Integer
        Try
            dgvShokurekiData.EndEdit()
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor

            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)
            ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShokurekiData(ShokurekiPageRow)
            ReDim SenninRyakurekiPageData(CurrentMaxPage - 1).ShobatsuData(ShobatsuPageRow)

            ' After the increment, CurrentMaxPage - 1 is the old page count. If the user is on the
            ' old last page, the check date and sShomeisha come from the text boxes; otherwise
            ' they come from the old last page in the array. Example: 4 pages and CurrentPage 4:
            ' the count becomes 5 and the values come from the screen. A check date that fails
            ' IsDate2 is stored as Date.MinValue. Name, address and post are not set here.
            With SenninRyakurekiPageData(CurrentMaxPage - 1)
                .dBirthday = Date.MinValue
                If CurrentPage = CurrentMaxPage - 1 Then
                    If IsDate2(Trim(txtCheckDate.Text)) = True Then
                        .dCheckDate = CDate2(Trim(txtCheckDate.Text))
                    Else
                        .dCheckDate = Date.MinValue
                    End If
                    .sShomeisha = Trim(txtShomeisha.Text)
                Else
                    .dCheckDate = SenninRyakurekiPageData(CurrentMaxPage - 2).dCheckDate
                    .sShomeisha = SenninRyakurekiPageData(CurrentMaxPage - 2).sShomeisha
                End If
                ' Every row of the new page is set to the default record.
                For irow = 0 To ShokurekiPageRow - 1
                    SenninRyakurekiPageData(CurrentMaxPage - 1).ShokurekiData(irow) = DefaultShokurekiRec
                Next irow
                For icol = 0 To ShobatsuPageRow - 1
                    SenninRyakurekiPageData(CurrentMaxPage - 1).ShobatsuData(icol) = DefaultShobatsuRec
                Next icol
            End With

            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()
            bEdit = True

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The delete-page menu item and toolbar button both go to DeletePage.
    ''' </summary>
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        Call DeletePage()
    End Sub

#End Region

End Class
