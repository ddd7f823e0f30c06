' Manages a multi-page record edited on this form: SenninRyakurekiPageData holds one record per
' page, and only the page at CurrentPage (1-based) is shown in the text boxes, combos and the
' dgvShokurekiData and dgvShobatsuData grids. Moving between pages saves the on-screen values into
' the current record with SaveCurrentPageData, changes CurrentPage, then refreshes button states
' with SetViewFuncStatus and reloads the controls with ShowCurrentPageData. DeletePage removes a
' record by shifting later pages down and lowering CurrentMaxPage. The Init routines build the
' grid columns, fill the combos, assign menu and toolbar icons, and centre the sheet panel and
' title.
Option Strict Off
Option Explicit On

Partial Public Class frmSenninRyakureki
	Inherits System.Windows.Forms.Form
	
    '================================================================================
    'プロシージャ名  ：DeletePage
    '
    '機能            ：ページを削除する
    '
    '返り値          ：なし
    '
    '機能説明        ：
    '================================================================================
    Private Sub DeletePage()
        Try
            Dim iInd As Integer

            ' Commits any cell still being edited so the grid is in a settled state before pages
            ' are shifted and the controls are reloaded.
            dgvShokurekiData.EndEdit()

            ' At least one page must remain, so deletion stops with a warning when CurrentMaxPage
            ' is 1 or less.
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。" & _
                 ChrW(&H3000), "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If MessageBox.Show(CurrentPage & "ページ目を削除します。よろしいですか？" & _
             ChrW(&H3000), "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> _
             Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Each later page moves down one slot, overwriting the current page. For example, with
            ' 3 pages and page 2 shown, iInd runs only for 2 and copies slot 2 into slot 1. With
            ' page 3 shown, the loop does not run at all.
            For iInd = CurrentPage To CurrentMaxPage - 1
                SenninRyakurekiPageData(iInd - 1) = SenninRyakurekiPageData(iInd)
            Next
            ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage - 1)
            ' The spare slot past the new last page still holds the old last page; it is emptied.
            SenninRyakurekiPageData(CurrentMaxPage - 1) = New SenninRyakurekiPageDataRec

            ' After the count drops, CurrentPage is clamped. Deleting page 2 of 3 leaves
            ' CurrentPage at 2, which now shows the former page 3. Deleting page 3 of 3 moves
            ' CurrentPage back to 2.
            CurrentMaxPage = CurrentMaxPage - 1
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If

            'ボタン設定
            SetViewFuncStatus()
            ' The page count has changed, so insert, add and delete availability is recomputed.
            ' The page on screen is the one removed, so the controls are overwritten by
            ' ShowCurrentPageData without first being saved.
            SetPageEditFuncStatus()

            'データセット
            ShowCurrentPageData()


            '編集があった事を記録
            bEdit = True

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' The four view handlers each serve a menu item and its toolbar button. They pass ChangePage a
    ''' mode: 0 for the first page, 1 for previous, 2 for next and 3 for the last page.
    ''' </summary>
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click
        Call ChangePage(0)
    End Sub

    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click
        Call ChangePage(1)
    End Sub

    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click
        Call ChangePage(2)
    End Sub

    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click
        Call ChangePage(3)
    End Sub

    ''' <summary>
    ''' Unknown modes fall through the Select Case and leave CurrentPage unchanged, but the current
    ''' page is still saved and redisplayed.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)
        Try

            ' The visible values are written back to the current record before CurrentPage
            ' changes. Without this, edits would be lost when ShowCurrentPageData overwrites the
            ' controls.
            Call SaveCurrentPageData()

            Select Case iViewMode
                Case 0
                    CurrentPage = 1

                Case 1
                    CurrentPage = CurrentPage - 1
                    ' Previous and next are clamped to the range 1 to CurrentMaxPage, so pressing
                    ' previous on page 1 or next on the last page just redisplays the same page.
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If

                Case 2
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If

                Case 3
                    CurrentPage = CurrentMaxPage

            End Select

            SetViewFuncStatus()
            Call ShowCurrentPageData()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies every control on the sheet into SenninRyakurekiPageData(CurrentPage - 1), trimming
    ''' text first. It is the inverse of ShowCurrentPageData, and both must agree on how empty dates
    ''' are represented.
    ''' </summary>
    Private Sub SaveCurrentPageData()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Both grids are committed first, so a value still in an open editor is included in
            ' the cell values read below.
            dgvShokurekiData.EndEdit()
            dgvShobatsuData.EndEdit()

            With SenninRyakurekiPageData(CurrentPage - 1)

                .sName = Trim(cboName.Text)
                If IsDate2(Trim(txtBirthday.Text)) Then
                    .dBirthday = CDate2(Trim(txtBirthday.Text))
                Else
                    ' Text that IsDate2 rejects, including an empty box, is stored as the
                    ' #12:00:00 AM# Date value. ShowCurrentPageData treats that same value as
                    ' blank, so it round-trips back to an empty field.
                    .dBirthday = #12:00:00 AM#
                End If

                .sAddress = Trim(txtAddress.Text)
                .sPost = Trim(cboPost.Text)

                If IsDate2(Trim(txtCheckDate.Text)) Then
                    .dCheckDate = CDate2(Trim(txtCheckDate.Text))
                Else
                    .dCheckDate = #12:00:00 AM#
                End If

                .sShomeisha = Trim(txtShomeisha.Text)

                Dim iRow As Integer '   行
                Dim iCell As Integer    '   セル
                Dim sCellText As String

                ' Rows 0 to ShokurekiPageRow - 1 are read, so the grid must already hold at least
                ' that many rows. A cell whose Value is Nothing is read as an empty string.
                For iRow = 0 To ShokurekiPageRow - 1
                    For iCell = 0 To dgvShokurekiData.Columns.Count - 1
                        If dgvShokurekiData.Rows(iRow).Cells(iCell).Value IsNot Nothing Then
                            sCellText = Trim(dgvShokurekiData.Rows(iRow).Cells(iCell).Value)
                        Else
                            sCellText = ""
                        End If
                        ' Column names were set from the numeric column codes in
                        ' InitDgvShokurekiData. Because Option Strict is Off, the name string is
                        ' compared with the numeric cases, so code 0 fills dWorkStart, 1 fills
                        ' dWorkEnd and 2 fills sWorkDetail. Any other column is ignored.
                        Select Case dgvShokurekiData.Columns(iCell).Name
                            Case 0
                                If IsDate2(sCellText) Then
                                    .ShokurekiData(iRow).dWorkStart = CDate2(sCellText)
                                Else
                                    .ShokurekiData(iRow).dWorkStart = #12:00:00 AM#
                                End If
                            Case 1
                                If IsDate2(sCellText) Then
                                    .ShokurekiData(iRow).dWorkEnd = CDate2(sCellText)
                                Else
                                    .ShokurekiData(iRow).dWorkEnd = #12:00:00 AM#
                                End If
                            Case 2

                                .ShokurekiData(iRow).sWorkDetail = sCellText

                        End Select
                    Next
                Next

                ' The dgvShobatsuData grid uses codes 3 for the date and 4 for the detail text,
                ' with the same empty-date rule as the first grid.
                For iRow = 0 To ShobatsuPageRow - 1

                    For iCell = 0 To dgvShobatsuData.Columns.Count - 1
                        If dgvShobatsuData.Rows(iRow).Cells(iCell).Value IsNot Nothing Then
                            sCellText = Trim(dgvShobatsuData.Rows(iRow).Cells(iCell).Value)
                        Else
                            sCellText = ""
                        End If
                        Select Case dgvShobatsuData.Columns(iCell).Name
                            Case 3
                                If IsDate2(sCellText) Then
                                    .ShobatsuData(iRow).dShobatsuDate = CDate2(sCellText)
                                Else
                                    .ShobatsuData(iRow).dShobatsuDate = #12:00:00 AM#
                                End If

                            Case 4

                                .ShobatsuData(iRow).sShobatsuDetail = sCellText

                        End Select
                    Next
                Next

            End With


            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Updates the title label and enables or disables the four page-navigation commands from
    ''' CurrentPage and CurrentMaxPage. It is called after every page change or deletion.
    ''' </summary>
    Private Sub SetViewFuncStatus()
        Try
            'タイトルにページ目を表示
            With lblTitle
                If CurrentMaxPage <= 1 Then
                    .Text = sDlgTitle
                Else
                    ' The page suffix appears only when there is more than one page. For example,
                    ' page 2 of 3 shows sDlgTitle followed by the suffix with 2 and 3.
                    .Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
                End If

                'タイトルを中央へ
                If pnlSheet.Width > .Width Then
                    ' The title is centred within pnlSheet. For example, a sheet 800 wide and a
                    ' label 300 wide give a Left of 250. A label wider than the sheet is placed at
                    ' 20 instead.
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                .Top = 25

                'shadow
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)

            End With

            mnuView.Enabled = True

            ' On page 1, first and previous are off. With only one page, the whole mnuView menu is
            ' disabled rather than each item, so its item states are left as they were.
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
                ' Past page 1, first and previous are on, and next and last are on only while
                ' pages remain after the current one.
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
    ''' Sets up three states for the page-editing commands: one page allows insert and add but not
    ''' delete; fewer than DefMaxPage pages allows all three; and reaching DefMaxPage allows only
    ''' delete.
    ''' </summary>
    Private Sub SetPageEditFuncStatus()
        Try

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

    '現在のページデータ表示
    Private Sub ShowCurrentPageData()
        ' Loads SenninRyakurekiPageData(CurrentPage - 1) into the controls. Dates equal to
        ' #12:00:00 AM# are shown as empty text, and other dates are formatted by
        ' ConvertToDateFromNum or ConvertToDateFromNumShort.
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' bShow is True for the whole time the controls are being filled, and it is reset to
            ' False on both the normal path and the error path.
            bShow = True

            ' btnPrevCopy is available only from page 2 onward, since page 1 has no earlier page.
            If CurrentPage < 2 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            With SenninRyakurekiPageData(CurrentPage - 1)

                cboName.Text = .sName

                If .dBirthday <> #12:00:00 AM# Then
                    txtBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                Else
                    txtBirthday.Text = ""
                End If

                txtAddress.Text = .sAddress
                cboPost.Text = .sPost

                If .dCheckDate <> #12:00:00 AM# Then
                    txtCheckDate.Text = ConvertToDateFromNum(.dCheckDate, False, False, False)
                Else
                    txtCheckDate.Text = ""
                End If

                txtShomeisha.Text = .sShomeisha

                '職歴列数セット
                Dim iRow As Integer '   行
                Dim iCell As Integer    '   セル

                ' Grid cells are matched by column code exactly as in SaveCurrentPageData. Rows 0
                ' to ShokurekiPageRow - 1 and 0 to ShobatsuPageRow - 1 must exist in the grids.
                For iRow = 0 To ShokurekiPageRow - 1

                    For iCell = 0 To dgvShokurekiData.Columns.Count - 1
                        With dgvShokurekiData.Rows(iRow).Cells(iCell)
                            Select Case dgvShokurekiData.Columns(iCell).Name
                                Case 0

                                    If SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(iRow).dWorkStart <> #12:00:00 AM# Then
                                        .Value = ConvertToDateFromNumShort(SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(iRow).dWorkStart)
                                    Else
                                        .Value = ""
                                    End If

                                Case 1
                                    If SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(iRow).dWorkEnd <> #12:00:00 AM# Then
                                        .Value = ConvertToDateFromNumShort(SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(iRow).dWorkEnd)
                                    Else
                                        .Value = ""
                                    End If

                                Case 2

                                    .Value = SenninRyakurekiPageData(CurrentPage - 1).ShokurekiData(iRow).sWorkDetail


                            End Select
                        End With
                    Next
                Next

                '所属列数セット
                For iRow = 0 To ShobatsuPageRow - 1

                    For iCell = 0 To dgvShobatsuData.Columns.Count - 1
                        With dgvShobatsuData.Rows(iRow).Cells(iCell)
                            Select Case dgvShobatsuData.Columns(iCell).Name
                                Case 3

                                    If SenninRyakurekiPageData(CurrentPage - 1).ShobatsuData(iRow).dShobatsuDate <> #12:00:00 AM# Then
                                        .Value = ConvertToDateFromNumShort(SenninRyakurekiPageData(CurrentPage - 1).ShobatsuData(iRow).dShobatsuDate)
                                    Else
                                        .Value = ""
                                    End If

                                Case 4

                                    .Value = SenninRyakurekiPageData(CurrentPage - 1).ShobatsuData(iRow).sShobatsuDetail

                            End Select
                        End With
                    Next
                Next

            End With

            bShow = False

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Clearing the flag here keeps an exception part-way through the fill from leaving
            ' bShow stuck at True.
            bShow = False

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Menu icons are looked up by key in frmIcon.imglstMain256. InitTlb and InitContMnu use the
    ''' same keys, so a command shows the same picture in the menu, the toolbar and the context
    ''' menu.
    ''' </summary>
    Private Sub InitMnu()
        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                ' Toolbar buttons reuse the menu image keys, including those for page navigation
                ' and page editing.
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
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitContMnu()
        Try

            With frmIcon.imglstMain256

                ' Context-menu items reuse the keys of the matching Edit menu commands.
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")

                contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")

            End With
        Catch ex As Exception
        End Try
    End Sub

    '-------------------------------------
    '全施工技術者リストをコンボにセットする
    Public Sub InitCboSenninGijutsusha()
        ' With On Error Resume Next, a failing statement is skipped and the next one runs, so a
        ' load failure still leaves the combo cleared and configured.
        On Error Resume Next

        Dim iInd As Integer

        cboName.DropDownStyle = ComboBoxStyle.DropDown
        cboName.MaxDropDownItems = 16

        'インデックスデータレコード読込
        LoadShokuinRecData()

        With cboName.Items
            .Clear()
            ' The upper bound is Length - 2, so names are added from every record except the last
            ' one. With 5 records, indexes 0 to 3 are added.
            For iInd = 0 To SenninGijutsushaRec.Length - 1 - 1
                .Add(SenninGijutsushaRec(iInd).sName)
            Next
        End With

        On Error GoTo 0

    End Sub

    Public Sub InitCboPost()
        ' Errors are skipped line by line, as in InitCboSenninGijutsusha. The list itself is
        ' filled by LoadShokumeiMasterData, which receives cboPost.
        On Error Resume Next

        cboPost.DropDownStyle = ComboBoxStyle.DropDown
        cboPost.MaxDropDownItems = 16

        LoadShokumeiMasterData(cboPost)

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds both grids' columns, maximises the form, then positions pnlSheet, its shadow and the
    ''' title inside pnlBase. The sheet size is read before the form is maximised.
    ''' </summary>
    Private Sub InitPnlSheet()
        Dim iSheetWidth As Integer
        Dim iSheetHeight As Integer

        iSheetWidth = pnlSheet.Width
        iSheetHeight = pnlSheet.Height

        Call InitDgvShokurekiData()
        Call InitDgvShobatsuData()

        pnlBase.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized

        'スクロールバーを表示したままでシートの位置決めを行う
        '   そうしないと現在のイメージサイズとスクロール表示後のイメージ位置にズレが生じる
        pnlBase.AutoScroll = False

        With pnlSheet
            'シートを中央へ
            If pnlBase.Width > iSheetWidth + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 10
            End If

            If pnlBase.Height > iSheetHeight + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 10
            End If

            '起動時にスクロールバーが現われるときの位置調整
            If .Left >= 20 And .Top = 10 Then
                .Left = .Left - 8 'Windowsのタイトルバーの幅 補正用
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8 'Windowsのタイトルバーの高さ 補正用
            End If

            ' The final sheet position is kept in StartSheetPositionX and StartSheetPositionY.
            StartSheetPositionX = .Left
            StartSheetPositionY = .Top


            'shadow
            pnlShadow.Size = pnlSheet.Size
            ' The shadow panel matches the sheet's size and is offset 10 right and 10 down, so it
            ' must be placed after the sheet's final position is set.
            pnlShadow.Left = pnlSheet.Left + 10
            pnlShadow.Top = pnlSheet.Top + 10
        End With

        With lblTitle
            'タイトル
            .Text = sDlgTitle
            'タイトルを中央へ
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25

            'shadow
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)

        End With

        ' Scrolling is turned back on only after every panel has been placed, so the positions
        ' above are computed without scrolling in effect.
        pnlBase.AutoScroll = True 'bug No.94

    End Sub

    ''' <summary>
    ''' Creates one text column per entry of ShokuColCode, up to MaxShokuColNum. Rows are not added
    ''' here. Header text and width come from GetShokurekiShobatsuColName and
    ''' GetShokurekiShobatsuColWidth for each code.
    ''' </summary>
    Private Sub InitDgvShokurekiData()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim iInd As Integer

            Dim newCol As DataGridViewTextBoxColumn

            dgvShokurekiData.AutoGenerateColumns = False
            dgvShokurekiData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvShokurekiData.ColumnHeadersHeight = 40
            dgvShokurekiData.AllowUserToAddRows = False
            dgvShokurekiData.AllowUserToDeleteRows = False
            dgvShokurekiData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            dgvShokurekiData.RowHeadersWidth = 55
            dgvShokurekiData.EnableHeadersVisualStyles = False

            dgvShokurekiData.GridColor = Color.Black
            dgvShokurekiData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            dgvShokurekiData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]

            dgvShokurekiData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            '   列数分作成
            For iInd = 0 To MaxShokuColNum - 1

                newCol = New DataGridViewTextBoxColumn()

                With newCol
                    ' Name and DataPropertyName are both the column code, which is what the Select
                    ' Case blocks in SaveCurrentPageData and ShowCurrentPageData match against.
                    .DataPropertyName = ShokuColCode(iInd)
                    .Name = ShokuColCode(iInd)
                    .HeaderText = GetShokurekiShobatsuColName(ShokuColCode(iInd))
                    .Width = GetShokurekiShobatsuColWidth(ShokuColCode(iInd))
                    .SortMode = DataGridViewColumnSortMode.NotSortable

                    ' Code 2, the free-text detail column, is left-aligned. The other columns are
                    ' centred.
                    If ShokuColCode(iInd) = 2 Then
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Else
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End With

                dgvShokurekiData.Columns.Add(newCol)

                ' Every column except code 2 has a fixed width, so only the detail column can be
                ' resized by the user.
                If ShokuColCode(iInd) <> 2 Then
                    dgvShokurekiData.Columns(dgvShokurekiData.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                End If
            Next

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Builds the dgvShobatsuData columns from ShoColCode and MaxShoColNum with the same settings
    ''' as the first grid. Its codes 3 and 4 match the cases used when saving and showing pages.
    ''' </summary>
    Private Sub InitDgvShobatsuData()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim iInd As Integer

            Dim newCol As DataGridViewTextBoxColumn

            dgvShobatsuData.AutoGenerateColumns = False
            dgvShobatsuData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvShobatsuData.ColumnHeadersHeight = 40
            dgvShobatsuData.AllowUserToAddRows = False
            dgvShobatsuData.AllowUserToDeleteRows = False
            dgvShobatsuData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            dgvShobatsuData.RowHeadersWidth = 55
            dgvShobatsuData.EnableHeadersVisualStyles = False

            dgvShobatsuData.GridColor = Color.Black
            dgvShobatsuData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            dgvShobatsuData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]

            dgvShobatsuData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            '   列数分作成
            For iInd = 0 To MaxShoColNum - 1

                newCol = New DataGridViewTextBoxColumn()

                With newCol
                    .DataPropertyName = ShoColCode(iInd)
                    .Name = ShoColCode(iInd)
                    .HeaderText = GetShokurekiShobatsuColName(ShoColCode(iInd))
                    .Width = GetShokurekiShobatsuColWidth(ShoColCode(iInd))
                    .SortMode = DataGridViewColumnSortMode.NotSortable

                    '賞罰の内容（コード4）は左寄せ、年月日は中央
                    If ShoColCode(iInd) = 4 Then
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Else
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End With

                dgvShobatsuData.Columns.Add(newCol)

                ' Only the code 4 detail column stays resizable, and the date column keeps the
                ' width from GetShokurekiShobatsuColWidth.
                If ShoColCode(iInd) <> 4 Then
                    dgvShobatsuData.Columns(dgvShobatsuData.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                End If
            Next

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

End Class
