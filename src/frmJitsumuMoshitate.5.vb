Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the form and grid into the record of the current page. Errors are swallowed, and the
    ''' cursor is always restored.
    ''' </summary>
    Private Sub SaveCurrentPageData()
        Dim i, j As Integer
        Dim strTemp As String

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Commits the cell being edited so that its typed value is read below.
            dgvJitsumuKeikenData.EndEdit()

            ' CurrentPage is 1-based and the record array is 0-based.
            With JitsumuMoushitatePageRec(CurrentPage - 1)
                '-- 氏名
                .sName = Trim(cboName.Text)
                '-- ふりがな
                .sFurigana = txtFurigana.Text
                '-- 生年月日
                If IsDate2(Trim(txtBirthday.Text)) = True Then
                    .dBirthday = CDate2(Trim(txtBirthday.Text))
                Else
                    ' The Nothing date is what ShowCurrentPageData tests for to show a blank
                    ' field.
                    .dBirthday = Nothing
                End If
                '-- 一番多い業種
                .iGyoshuCode0 = cboGyoshuCode0.SelectedIndex
                '-- 二番目に多い業種
                .iGyoshuCode1 = cboGyoshuCode1.SelectedIndex

                '-- 提出日
                If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                    .dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
                Else
                    .dSubmitDate = Nothing
                End If
                '-- 実務経験データ
                For i = 0 To PageRow - 1
                    ' Fields are matched by column name, not position, so the order of grid
                    ' columns does not matter.
                    For j = 0 To dgvJitsumuKeikenData.Columns.Count - 1
                        With JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(i)
                            If dgvJitsumuKeikenData.Rows(i).Cells(j).Value IsNot Nothing Then
                                strTemp = Trim(dgvJitsumuKeikenData.Rows(i).Cells(j).Value)
                            Else
                                strTemp = ""
                            End If
                            ' Column names hold the column codes as text, so under Option Strict
                            ' Off the Case 0 to 10 values match them by numeric conversion. A
                            ' column name that is not numeric text would raise a conversion error,
                            ' which the Catch swallows, leaving the rest of the page unsaved.
                            Select Case dgvJitsumuKeikenData.Columns(j).Name
                                Case 0
                                    '-- 業種コード
                                    .sGyoshuCode = strTemp
                                Case 1
                                    '-- 開始年(元号）
                                    .sFromNengo = strTemp
                                Case 2
                                    '-- 開始年(年）
                                    .sFromYear = strTemp
                                Case 3
                                    '-- 開始年(月）
                                    .sFromMonth = strTemp
                                Case 4
                                    '-- 終了年(元号）
                                    .sToNengo = strTemp
                                Case 5
                                    '-- 終了年(年）
                                    .sToYear = strTemp
                                Case 6
                                    '-- 終了年(月）
                                    .sToMonth = strTemp
                                Case 7
                                    '-- 年数（年）
                                    .sTotalYear = strTemp
                                Case 8
                                    '-- 年数（月）
                                    .sTotalMonth = strTemp
                                Case 9
                                    '-- 雇用会社
                                    .sCorpName = strTemp
                                Case 10
                                    '-- 主な実務内容
                                    .sJitsumuDetail = strTemp
                            End Select
                        End With
                    Next
                Next
            End With

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch e As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets the page title and the navigation commands for the current page.
    ''' </summary>
    Private Sub SetViewFuncStatus()
        Dim lControl As Label

        Try

            lControl = lblTitle
            If CurrentMaxPage <= 1 Then
                lControl.Text = sDlgTitle
            Else
                ' The page count is added only when there is more than one page; for example, page
                ' 2 of 3 reads "（2ページ/3ページ）".
                lControl.Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
            End If
            ' The title is centred in the panel; a 600-wide panel with a 200-wide label gives left
            ' 200. A label wider than the panel is placed at 20.
            If pnlSheet.Width > lControl.Width Then
                lControl.Left = (pnlSheet.Width - lControl.Width) \ 2
            Else
                lControl.Left = 20
            End If
            lControl.Top = 25
            ' The backing panel is the label's size, offset 5 right and 5 down.
            pnlTitleBack.SetBounds(lControl.Left + 5, lControl.Top + 5, lControl.Width, lControl.Height)

            mnuView.Enabled = True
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
                    ' With a single page, the whole View menu is disabled, so its items are left
                    ' as they are.
                    mnuView.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True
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

        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A single page cannot be deleted. Insert and add stay enabled only below DefMaxPage, and
    ''' delete stays enabled whenever there is more than one page.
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
            Else
                If CurrentMaxPage < DefMaxPage Then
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
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the trade code column so its drop-down offers only the chosen trades, then writes
    ''' back the row values that fit the new list.
    ''' </summary>
    Private Sub MakeSelectedGyoshuCodeColumn()
        Dim bChangeOld0 As Boolean
        Dim bChangeOld1 As Boolean
        Dim col As DataGridViewComboBoxColumn
        Dim i As Integer
        Dim CurCol As Integer
        Dim CurRow As Integer
        Dim iValueList() As Integer
        Dim iRow As Integer
        Dim tbl As DataTable

        Try
            ' The list starts with an empty entry so a cell can be blank. A combo cell whose value
            ' is not in its list raises the grid's DataError, so the write-back below only sets
            ' listed values or blank.
            tbl = New DataTable(tFld_GyoshuCode)
            With tbl
                .Columns.Add("Value", GetType(String))
                .Rows.Add("")
                ' With no trade chosen, all codes 01 to 29 are offered. With one chosen, only that
                ' code is offered. With both chosen, they are listed in ascending order.
                If cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                    For i = 1 To 29
                        .Rows.Add(i.ToString("00"))
                    Next
                ElseIf cboGyoshuCode0.SelectedIndex > 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                    .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                ElseIf cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex > 0 Then
                    .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                Else
                    If cboGyoshuCode0.SelectedIndex < cboGyoshuCode1.SelectedIndex Then
                        .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                        .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                    Else
                        .Rows.Add(cboGyoshuCode1.SelectedIndex.ToString("00"))
                        .Rows.Add(cboGyoshuCode0.SelectedIndex.ToString("00"))
                    End If
                End If
            End With

            ' Only the first column whose code is 0 is rebuilt; Exit Sub ends the loop after it.
            For i = 0 To MaxColNum - 1
                If ColCode(i) = 0 Then
                    col = New DataGridViewComboBoxColumn()
                    With col
                        .DataPropertyName = ColCode(i)
                        .DataSource = tbl
                        .ValueMember = "Value"
                        .DisplayMember = "Value"
                        .MaxDropDownItems = 16
                        .Name = ColCode(i)
                        .HeaderText = GetJitsumuKeikenColName(ColCode(i))
                        .Width = GetJitsumuKeikenColWidth(ColCode(i))
                        ' The drop-down button is drawn only in the current cell.
                        .DisplayStyleForCurrentCellOnly = True
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    ' The current cell is remembered because removing and inserting the column
                    ' moves it. CurRow and CurCol stay 0 when there was no current cell.
                    With dgvJitsumuKeikenData
                        '-- 現在のカレントセルを記憶
                        If Not .CurrentCell Is Nothing Then
                            CurRow = .CurrentCell.RowIndex
                            CurCol = .CurrentCell.ColumnIndex
                        End If
                    End With

                    '-- データをグリッドから一旦変数に移す
                    ReDim iValueList(PageRow)
                    For iRow = 0 To PageRow - 1
                        ' Cell values must be captured before the column is removed, because
                        ' removing it drops them. Empty or non-numeric values become 0 and are
                        ' written back as blank.
                        If (Len(dgvJitsumuKeikenData(i, iRow).Value) > 0) And (IsNumeric(dgvJitsumuKeikenData(i, iRow).Value) = True) Then
                            iValueList(iRow) = dgvJitsumuKeikenData(i, iRow).Value
                        Else
                            iValueList(iRow) = 0
                        End If
                    Next

                    '-- List再設定判定処理時に使用
                    bChangeOld0 = False
                    bChangeOld1 = False
                    ' The previous codes are set when the page is shown. Comparing against them
                    ' tells which combo the user changed.
                    If cboGyoshuCode0.SelectedIndex <> iOldGyoshuCode0 Then
                        bChangeOld0 = True
                    End If

                    If cboGyoshuCode1.SelectedIndex <> iOldGyoshuCode1 Then
                        bChangeOld1 = True
                    End If

                    '-- 列を外してから入れる
                    dgvJitsumuKeikenData.Columns.RemoveAt(i)
                    dgvJitsumuKeikenData.Columns.Insert(i, col)
                    dgvJitsumuKeikenData.Columns(i).Resizable = DataGridViewTriState.[False]

                    '-- データを書き戻す
                    For iRow = 0 To PageRow - 1
                        ' A code is kept when no trade is chosen or it matches a chosen trade.
                        ' Otherwise, if only the first combo changed, the cell takes the new first
                        ' code (blank if cleared), and likewise for the second; if both or neither
                        ' changed it goes blank. Example: with 03 and 07 saved and the first
                        ' changed to 05, a 03 row becomes 05 and a 07 row stays.
                        If (iValueList(iRow) > 0) Then
                            '-- 業種コードはリストの設定されている内容と一致するか
                            If (cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0) Or _
                                (cboGyoshuCode0.SelectedIndex = iValueList(iRow) Or cboGyoshuCode1.SelectedIndex = iValueList(iRow)) Then
                                ' The value is reformatted to two digits so it matches a list
                                ' entry; a stored "3" becomes "03".
                                dgvJitsumuKeikenData(i, iRow).Value = iValueList(iRow).ToString("00")
                            Else
                                '-- 業種コードがリストの設定されている内容と一致ないが
                                '-- 前業種コードと一致する場合、後ろの業種コードを設定
                                '-- 前業種コードと一致する場合、（業種コードが0なら）空白を設定
                                If (bChangeOld0 = True And bChangeOld1 = False) Then
                                    If cboGyoshuCode0.SelectedIndex > 0 Then
                                        dgvJitsumuKeikenData(i, iRow).Value = cboGyoshuCode0.SelectedIndex.ToString("00")
                                    Else
                                        dgvJitsumuKeikenData(i, iRow).Value = ""
                                    End If
                                ElseIf bChangeOld0 = False And bChangeOld1 = True Then
                                    If cboGyoshuCode1.SelectedIndex > 0 Then
                                        dgvJitsumuKeikenData(i, iRow).Value = cboGyoshuCode1.SelectedIndex.ToString("00")
                                    Else
                                        dgvJitsumuKeikenData(i, iRow).Value = ""
                                    End If
                                Else
                                    dgvJitsumuKeikenData(i, iRow).Value = ""
                                End If
                            End If
                        Else
                            dgvJitsumuKeikenData(i, iRow).Value = ""
                        End If
                    Next

                    '-- カレントセルを復元
                    With dgvJitsumuKeikenData
                        If Not .CurrentCell Is Nothing Then
                            ' The current cell is cleared first and then set again, so the grid
                            ' moves to the remembered position afresh.
                            .CurrentCell = Nothing
                            .CurrentCell = dgvJitsumuKeikenData(CurCol, CurRow)
                        End If
                    End With

                    Exit Sub
                End If

            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads the current page record into the form, then rebuilds the trade code column to match
    ''' the loaded trades.
    ''' </summary>
    Private Sub ShowCurrentPageData()
        Dim iRow As Integer
        Dim iCol As Integer
        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The flag stays raised while controls and the grid are filled. It is cleared on every
            ' exit, including the Catch.
            bShow = True

            ' There is no previous page to copy from on page 1.
            If CurrentPage < 2 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            With JitsumuMoushitatePageRec(CurrentPage - 1)
                '-- 氏名
                cboName.Text = .sName
                '-- ふりがな
                txtFurigana.Text = .sFurigana
                '-- 生年月日
                If .dBirthday <> Nothing Then
                    txtBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                Else
                    txtBirthday.Text = ""
                End If
                '-- 一番多い業種
                cboGyoshuCode0.SelectedIndex = .iGyoshuCode0
                ' This records the codes as loaded, so that MakeSelectedGyoshuCodeColumn can tell
                ' which combo the user later changes.
                iOldGyoshuCode0 = .iGyoshuCode0
                '-- 二番目に多い業種
                cboGyoshuCode1.SelectedIndex = .iGyoshuCode1
                iOldGyoshuCode1 = .iGyoshuCode1

                '-- 提出日
                If .dSubmitDate <> Nothing Then
                    txtSubmitDate.Text = ConvertToDateFromNum(.dSubmitDate, False, False, False)
                Else
                    txtSubmitDate.Text = ""
                End If
            End With
            With dgvJitsumuKeikenData
                '-- 実務経験データ
                For iRow = 0 To PageRow - 1
                    For iCol = 0 To .Columns.Count - 1
                        With .Rows(iRow).Cells(iCol)
                            Select Case dgvJitsumuKeikenData.Columns(iCol).Name
                                '-- 業種コード
                                Case 0
                                    ' The stored code is shown only when it matches a chosen
                                    ' trade, otherwise blank. With no trade chosen, it is shown as
                                    ' stored.
                                    If cboGyoshuCode0.SelectedIndex <= 0 And cboGyoshuCode1.SelectedIndex <= 0 Then
                                        .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sGyoshuCode
                                    Else
                                        Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sGyoshuCode
                                            Case cboGyoshuCode0.SelectedIndex.ToString("00")
                                                .Value = cboGyoshuCode0.SelectedIndex.ToString("00")
                                            Case cboGyoshuCode1.SelectedIndex.ToString("00")
                                                .Value = cboGyoshuCode1.SelectedIndex.ToString("00")
                                            Case Else
                                                .Value = ""
                                        End Select
                                    End If
                                Case 1
                                    '-- 開始年(元号）
                                    Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromNengo

                                        ' Era letters are accepted in either case and in half or
                                        ' full width, and are shown as the half-width capital.
                                        ' Kanji era names are kept, and anything else is shown
                                        ' blank, so the next save stores blank.
                                        Case "S", "s", "Ｓ", "ｓ"
                                            .Value = "S"
                                        Case "H", "h", "Ｈ", "ｈ"
                                            .Value = "H"
                                        ' StrConv lowercases these to "r" and "ｒ", matching the
                                        ' literal pairs used for S and H.
                                        Case "R", StrConv("R", VbStrConv.Lowercase), _
                                             "Ｒ", StrConv("Ｒ", VbStrConv.Lowercase)
                                            .Value = "R"
                                        Case "昭和"
                                            .Value = "昭和"
                                        Case "平成"
                                            .Value = "平成"
                                        Case "令和"
                                            .Value = "令和"
                                        Case Else
                                            .Value = ""
                                    End Select

                                Case 2
                                    '-- 開始年(年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromYear
                                Case 3
                                    '-- 開始年(月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sFromMonth
                                Case 4
                                    '-- 終了年(元号)
                                    Select Case JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToNengo
                                        Case "S", "s", "Ｓ", "ｓ"
                                            .Value = "S"
                                        Case "H", "h", "Ｈ", "ｈ"
                                            .Value = "H"
                                        Case "R", StrConv("R", VbStrConv.Lowercase), _
                                             "Ｒ", StrConv("Ｒ", VbStrConv.Lowercase)
                                            .Value = "R"
                                        Case "昭和"
                                            .Value = "昭和"
                                        Case "平成"
                                            .Value = "平成"
                                        Case "令和"
                                            .Value = "令和"
                                        Case Else
                                            .Value = ""
                                    End Select

                                Case 5

                                    '-- 終了年(年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToYear
                                Case 6
                                    '-- 終了年(月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sToMonth
                                Case 7
                                    '-- 年数（年）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sTotalYear
                                Case 8
                                    '-- 年数（月）
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sTotalMonth
                                Case 9
                                    '-- 雇用会社
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sCorpName
                                Case 10
                                    '-- 主な実務内容
                                    .Value = JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(iRow).sJitsumuDetail
                            End Select
                        End With
                    Next
                Next
            End With
            '-- 業種コード選択列の設定を行う
            MakeSelectedGyoshuCodeColumn()
            ' The flag is cleared only after the column rebuild, so the rebuild also runs with it
            ' raised.
            bShow = False

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch e As Exception
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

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
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")

                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")

            End With
        Catch e As Exception

        End Try
    End Sub

End Class
