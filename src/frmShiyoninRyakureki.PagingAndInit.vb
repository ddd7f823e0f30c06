' Keeps a multi-page record form in step with its page array: ShiyoninRyakurekiPageRec holds one
' record per page at index page-1, CurrentPage is the 1-based page on screen and CurrentMaxPage is
' the page count. Leaving a page runs SaveCurrentPageData to copy the name, checkbox, birthday and
' grid into the current record before CurrentPage changes. ShowCurrentPageData then fills the
' controls from the new record. Insert, add and delete reshape the array, keeping one spare slot
' past the last page, then refresh which commands are enabled and set bEdit. The Init routines
' assign menu and toolbar icons and fill the name combo.
Imports Microsoft.VisualBasic

Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    ' 使用人略歴書・操作処理(frmShiyoninRyakureki.vb)
    '-------------------------------------------------------------------------------
    Private Sub InsertPage()

        ' Puts a blank page in front of the page on screen. The displayed record moves up one
        ' position and CurrentPage moves with it, so the controls still show the same record and
        ' no reload is needed.
        Try

            ' Commits any cell still being edited so the grid holds final values before counts or
            ' records change.
            Me.dgvShokurekiData.EndEdit()

            ' DefMaxPage is the page cap. SetPageEditFuncStatus uses the same limit to disable
            ' insert and add.
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上使用人を挿入できません。　", "使用人挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Only on page 1 are the screen contents copied into their record before the shift. If
            ' that save throws, the Catch below ends the insert before any count or array change.
            If CurrentPage = 1 Then

                '-----Save Current Page Data
                SaveCurrentPageData()
            End If

            '-----Add One Page Data
            Dim iPage As Int32
            ' The array keeps one slot past the last page, so raising CurrentMaxPage to n resizes
            ' it to indices 0..n.
            CurrentMaxPage = CurrentMaxPage + 1
            ReDim Preserve ShiyoninRyakurekiPageRec(CurrentMaxPage)
            ReDim ShiyoninRyakurekiPageRec(CurrentMaxPage - 1).ShokurekiData(5)
            ' Shifts the records from index CurrentPage-1 onward up by one, walking downward so
            ' each one is copied before it is overwritten. Example: with page 2 of 3 shown, the
            ' max becomes 4 and the loop copies index 2 to 3, then index 1 to 2, which frees index
            ' 1 for the blank page.
            For iPage = CurrentMaxPage - 1 To CurrentPage Step -1
                ShiyoninRyakurekiPageRec(iPage) = ShiyoninRyakurekiPageRec(iPage - 1)
            Next iPage

            Dim inPageRec As ShiyoninRyakurekiPageDataRec
            ' A blank page gets six row slots: five default rows plus the trailing spare that
            ' ShowCurrentPageData skips. It therefore opens with five empty history rows.
            ReDim inPageRec.ShokurekiData(5)
            inPageRec.sName = ""
            inPageRec.bSennin = False
            ' DateTime.MinValue stands for no birthday, and ShowCurrentPageData shows it as an
            ' empty box.
            inPageRec.dBirthday = System.DateTime.MinValue
            Dim iShokurekiData As Int32
            For iShokurekiData = 0 To 4
                inPageRec.ShokurekiData(iShokurekiData) = DefaultRyakurekiRec
            Next iShokurekiData
            ShiyoninRyakurekiPageRec(CurrentPage - 1) = inPageRec

            '-----Change Current Page No
            CurrentPage = CurrentPage + 1

            '-----Set View Function Status 
            SetViewFuncStatus()

            '-----Set Page Edit Function Status
            SetPageEditFuncStatus()

            '-----Set Flag
            bEdit = True

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As System.Exception
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this handler.
    ''' </summary>
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        AddPage()
    End Sub

    ''' <summary>
    ''' Appends a blank page after the last one. CurrentPage is left alone, so the screen keeps
    ''' showing the same record and the new page is reached by navigating to it.
    ''' </summary>
    Private Sub AddPage()

        Try

            Me.dgvShokurekiData.EndEdit()

            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上使用人を追加できません。　", "使用人追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '-----Add One Page Data
            Dim iPage As Int32
            CurrentMaxPage = CurrentMaxPage + 1

            ' Grows the array to indices 0..CurrentMaxPage. The new page sits at CurrentMaxPage-1
            ' and the last index stays the spare slot.
            ReDim Preserve ShiyoninRyakurekiPageRec(CurrentMaxPage)
            ' Six entries: five default grid rows plus the trailing spare.
            ReDim ShiyoninRyakurekiPageRec(CurrentMaxPage - 1).ShokurekiData(5)
            With ShiyoninRyakurekiPageRec(CurrentMaxPage - 1)
                .sName = ""
                .bSennin = False
                .dBirthday = System.DateTime.MinValue
                For iPage = 0 To 4
                    .ShokurekiData(iPage) = DefaultRyakurekiRec
                Next iPage
            End With

            '-----Set View Function Status 
            SetViewFuncStatus()

            '-----Set Page Edit Function Status
            SetPageEditFuncStatus()

            '-----Set Flag
            bEdit = True

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        DeletePage()
    End Sub

    ''' <summary>
    ''' Removes the page on screen after confirmation. No save runs first, so edits on that page are
    ''' dropped, and the page that takes its position is then loaded into the controls.
    ''' </summary>
    Private Sub DeletePage()

        Try
            Me.dgvShokurekiData.EndEdit()

            ' At least one page must remain, which matches the disabled delete command in
            ' SetPageEditFuncStatus.
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上使用人を削除できません。　", "使用人削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The prompt names the page by CurrentPage. Any answer other than OK leaves the data
            ' untouched.
            If MessageBox.Show(CurrentPage & "人目の使用人のデータを削除します。よろしいですか？　", "使用人削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
                Exit Sub
            End If

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '-----Delete One Page Data
            Dim iPage As Int32
            ' Shifts later records down one index over the deleted one. Example: deleting page 2
            ' of 4 copies index 2 to 1 and index 3 to 2. Index 3 keeps its old value and becomes
            ' the spare once the ReDim trims the array to 0..3.
            For iPage = CurrentPage To CurrentMaxPage - 1
                ShiyoninRyakurekiPageRec(iPage - 1) = ShiyoninRyakurekiPageRec(iPage)
            Next iPage
            ReDim Preserve ShiyoninRyakurekiPageRec(CurrentMaxPage - 1)

            CurrentMaxPage = CurrentMaxPage - 1
            ' When the last page was deleted, the position falls back to the new last page;
            ' deleting page 4 of 4 shows page 3.
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If

            '-----Set View Function Status 
            SetViewFuncStatus()

            '-----Set Page Edit Function Status
            SetPageEditFuncStatus()

            '-----Show Current Page Data
            ShowCurrentPageData()

            '-----Set Flag
            bEdit = True

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each navigation command passes a mode to ChangePage: 0 is first, 1 previous, 2 next and 3
    ''' last.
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
    ''' Saves the outgoing page, moves CurrentPage by mode and clamps it to 1..CurrentMaxPage, then
    ''' reloads. Example: on page 3 of 3, next gives 4, which is clamped back to 3, so the same page
    ''' is saved and redrawn. Any other mode leaves CurrentPage as it was.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)

        ' SaveCurrentPageData rethrows its errors, and the empty Catch then ends the change, so
        ' CurrentPage and the screen stay on the old page.
        Try
            '-----Save Current Page Data
            SaveCurrentPageData()

            Select Case iViewMode
                Case 0 'トップ
                    CurrentPage = 1
                Case 1 '前ページ
                    CurrentPage = CurrentPage - 1
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If
                Case 2 '次ページ
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If
                Case 3 '最終ページ
                    CurrentPage = CurrentMaxPage
            End Select

            '-----Set View Function Status
            SetViewFuncStatus()

            '-----Show Current Page Data
            ShowCurrentPageData()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the header controls and every grid row into the record at index CurrentPage-1.
    ''' ShowCurrentPageData is its inverse.
    ''' </summary>
    Private Sub SaveCurrentPageData()

        Try
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Me.dgvShokurekiData.EndEdit()

            With ShiyoninRyakurekiPageRec(CurrentPage - 1)

                '-----Get Title Text
                .sName = Trim(cboName.Text)
                .bSennin = chkSennin.Checked

                '-----Get READY Date
                If IsDate2(Trim(txtBirthday.Text)) = True Then
                    .dBirthday = CDate2(Trim(txtBirthday.Text))
                Else
                    .dBirthday = System.DateTime.MinValue
                End If

            End With

            Dim iPage, iShokurekiData As Int32
            Dim sWork As String

            ' Restarts the row array at two slots and extends it to iPage+1 after each grid row,
            ' so it always holds one slot more than the rows written. Example: five data rows give
            ' indices 0..5, and ShowCurrentPageData reads back rows 0..4.
            ReDim ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(1)

            ' Rows.Count-2 skips the grid's final row. When only that row exists, nothing is
            ' copied and the array keeps two default slots, which ShowCurrentPageData shows as one
            ' row of default values.
            For iPage = 0 To dgvShokurekiData.Rows.Count - 2
                For iShokurekiData = 0 To dgvShokurekiData.Columns.Count - 1
                    With ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage)

                        ' An empty cell becomes an empty string, so every column takes its blank
                        ' path below.
                        If dgvShokurekiData.Rows(iPage).Cells(iShokurekiData).Value IsNot Nothing Then
                            sWork = Trim(dgvShokurekiData.Rows(iPage).Cells(iShokurekiData).Value)
                        Else
                            sWork = ""
                        End If

                        ' Columns are matched by their Name compared with a number, not by
                        ' position, so the on-screen column order does not change what is stored.
                        Select Case dgvShokurekiData.Columns(iShokurekiData).Name
                            Case 0 '在任期間 From 
                                If IsDate2(sWork) = True Then
                                    .dFromDate = CDate2(sWork)
                                Else
                                    .dFromDate = System.DateTime.MinValue
                                End If
                            Case 1 '在任期間 To 
                                If IsDate2(sWork) = True Then
                                    .dToDate = CDate2(sWork)
                                Else
                                    .dToDate = System.DateTime.MinValue
                                End If
                            Case 2 '勤務先
                                .sOffice = sWork
                            Case 3 '役職
                                .sPost = sWork
                            Case 4 '業種
                                ' The cell text is turned back into a code by GetGyoshuCode, and
                                ' ShowCurrentPageData does the reverse with GetGyoshuName.
                                .iSyuruiNo = GetGyoshuCode(sWork)
                            Case 5 '年
                                .sTotalYear = sWork
                            Case 6 'ヶ月
                                .sTotalMonth = sWork
                            Case 7 '日付Fromの日の表示
                                ' A non-numeric flag cell, a blank one included, stores 2; a
                                ' numeric one is stored as given.
                                If IsNumeric(sWork) = True Then
                                    .iFromDateNoDayFlag = sWork
                                Else
                                    .iFromDateNoDayFlag = 2
                                End If
                            Case 8 '日付Toの日の表示
                                If IsNumeric(sWork) = True Then
                                    .iToDateNoDayFlag = sWork
                                Else
                                    .iToDateNoDayFlag = 2
                                End If
                        End Select
                    End With

                    ReDim Preserve ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage + 1)
                Next iShokurekiData
            Next iPage

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Rethrowing after the cursor reset lets ChangePage and InsertPage stop their step
            ' instead of going on with a half-written record.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the title with a page counter and sets which navigation commands are enabled, based
    ''' on CurrentPage and CurrentMaxPage. Callers run it after either value changes.
    ''' </summary>
    Private Sub SetViewFuncStatus()

        Try
            With lblTitle
                ' The counter is added only when there is more than one page, e.g. the title
                ' followed by （2ページ/3ページ）.
                If CurrentMaxPage <= 1 Then
                    .Text = sDlgTitle
                Else
                    .Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
                End If

                ' Centres the label horizontally in pnlSheet when it fits, otherwise pins it at
                ' x=20. pnlTitleBack is then placed 5 pixels right of and below it, with the same
                ' size.
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25

                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            '-----Sets the state of the system menu commands. 
            mnuView.Enabled = True

            ' On page 1, first and previous are off. With a single page the whole View menu is
            ' disabled instead of its items; with more pages, next and last are on.
            If CurrentPage <= 1 Then
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False

                If CurrentMaxPage > 1 Then
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    mnuView.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True

                ' On a later page, first and previous are on, and next and last stay on only while
                ' pages remain after it.
                If CurrentPage < CurrentMaxPage Then
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the guards in InsertPage, AddPage and DeletePage: delete is off at one page, insert
    ''' and add are off at DefMaxPage, and all three are on in between.
    ''' </summary>
    Private Sub SetPageEditFuncStatus()

        Try
            '-----Sets the state of the system menu commands.
            If CurrentMaxPage <= 1 Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False
            ElseIf CurrentMaxPage < DefMaxPage Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            Else
                mnuPEditInsertPage.Enabled = False
                tlbBtnInsertPage.Enabled = False
                mnuPEditAddPage.Enabled = False
                tlbBtnAddPage.Enabled = False
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads the record at index CurrentPage-1 into the name, checkbox, birthday and grid. bShow
    ''' stays True for the whole fill and is cleared on both the normal and the error path.
    ''' </summary>
    Private Sub ShowCurrentPageData()

        Try
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            bShow = True

            Dim b_flg As Boolean = False

            '-----Show Screen Title
            With ShiyoninRyakurekiPageRec(CurrentPage - 1)
                cboName.Text = .sName
                chkSennin.Checked = .bSennin
                If .dBirthday <> System.DateTime.MinValue Then
                    txtBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                Else
                    txtBirthday.Text = ""
                End If
            End With

            ' Remembers whether the grid had a current cell. After the rows are rebuilt, the
            ' cursor goes back to the first cell only if it had one.
            If dgvShokurekiData.CurrentCell IsNot Nothing Then
                b_flg = True
            End If

            Dim iPage, iShokurekiData As Int32

            ' Removing index 0 Rows.Count-1 times clears every row except the last, the same row
            ' that SaveCurrentPageData skips.
            For iPage = 0 To dgvShokurekiData.Rows.Count - 2
                dgvShokurekiData.Rows.RemoveAt(0)
            Next

            ' The record's last slot is the spare, so Length-2 is the last row shown; six slots
            ' give five rows.
            For iPage = 0 To ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData.Length - 2
                dgvShokurekiData.Rows.Add()
                For iShokurekiData = 0 To dgvShokurekiData.Columns.Count - 1
                    With dgvShokurekiData.Rows(iPage).Cells(iShokurekiData)
                        ' Uses the same Name-to-number column mapping as SaveCurrentPageData, so
                        ' each field lands in the column it was read from.
                        Select Case dgvShokurekiData.Columns(iShokurekiData).Name
                            Case 0 '在任期間 From
                                ' DateTime.MinValue shows as an empty cell, which
                                ' SaveCurrentPageData turns back into MinValue.
                                If ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).dFromDate <> System.DateTime.MinValue Then
                                    .Value = ConvertToDateFromNumShort(ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).dFromDate)
                                Else
                                    .Value = ""
                                End If
                            Case 1 '在任期間 To
                                If ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).dToDate <> System.DateTime.MinValue Then
                                    .Value = ConvertToDateFromNumShort(ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).dToDate)
                                Else
                                    .Value = ""
                                End If
                            Case 2
                                '勤務先
                                .Value = ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).sOffice
                            Case 3
                                '役職
                                .Value = ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).sPost
                            Case 4
                                '業種
                                .Value = mdlGyoshuFunction.GetGyoshuName(ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).iSyuruiNo)
                            Case 5 '年
                                .Value = ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).sTotalYear
                            Case 6 'ヶ月
                                .Value = ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).sTotalMonth
                            Case 7 '日付Fromの日の表示
                                .Value = CStr(ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).iFromDateNoDayFlag)
                            Case 8 '日付Toの日の表示
                                .Value = CStr(ShiyoninRyakurekiPageRec(CurrentPage - 1).ShokurekiData(iPage).iToDateNoDayFlag)
                        End Select
                    End With
                Next iShokurekiData
            Next iPage
            dgvShokurekiData.CurrentCell = Nothing
            If b_flg Then
                dgvShokurekiData.CurrentCell = dgvShokurekiData(0, 0)
            End If
            ' Adds rows until the grid holds six, so a page with fewer stored rows still offers
            ' empty rows to fill.
            If dgvShokurekiData.Rows.Count <= 5 Then
                While dgvShokurekiData.Rows.Count <= 5
                    dgvShokurekiData.Rows.Add()
                End While
            End If

            bShow = False

            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            bShow = False
            '-----Set Cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Assigns menu icons by key from the image list on frmIcon. InitTlb and InitContMnu use the
    ''' same keys, so a command shows the same icon in the menu, toolbar and context menu. An error
    ''' stops the remaining assignments silently.
    ''' </summary>
    Private Sub InitMnu()

        Try
            With My.Forms.frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")

                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                mnuEditAddRow.Image = .Images("IDM_MNUINSADDROW")
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")

                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar counterpart of InitMnu with the same keys; an error leaves the buttons after the
    ''' failing one without icons.
    ''' </summary>
    Private Sub InitTlb()

        Try
            With My.Forms.frmIcon.imglstMain256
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
                tlbBtnAddRow.Image = .Images("IDM_MNUINSADDROW")
                tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")

                tlbBtnInsertPage.Image = .Images("IDM_MNUINSPAGE")
                tlbBtnAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                tlbBtnDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Context-menu counterpart for the clipboard and row commands, using the same keys as the
    ''' matching menu items.
    ''' </summary>
    Private Sub InitContMnu()

        Try
            With My.Forms.frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")

                contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                contMnuAddRow.Image = .Images("IDM_MNUINSADDROW")
                contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Public, so the name list can be rebuilt from outside the form. It calls LoadShokuinRecData
    ''' and then lists the sName of each GijutsuShokuinRec entry in array order.
    ''' </summary>
    Public Sub InitCboGijutsuShokuin()

        ' Each failing statement is skipped and the rest still run; On Error GoTo 0 switches this
        ' off again before returning.
        On Error Resume Next

        Dim idx As Integer

        ' DropDown lets the user type a name not in the list, and SaveCurrentPageData stores
        ' whatever the box holds, trimmed.
        cboName.DropDownStyle = ComboBoxStyle.DropDown
        cboName.MaxDropDownItems = 16

        LoadShokuinRecData()

        With cboName.Items
            ' Clearing first keeps repeated calls from duplicating names.
            .Clear()
            For idx = 0 To GijutsuShokuinRec.Length - 1
                .Add(GijutsuShokuinRec(idx).sName)
            Next idx
        End With

        On Error GoTo 0

    End Sub

End Class
