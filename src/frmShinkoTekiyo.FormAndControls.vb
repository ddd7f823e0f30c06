' Lets a user edit and print a grid of work records for one customer, with a review-date box above
' it. The caller sets CustID and PrefCode through the write-only properties. The Load handler then
' builds the menus and panels, normalizes stored dates in two tables, loads settings and grid
' data, and picks sort keys. Two shared flags tie the handlers together: bLoad silences edit
' tracking, layout and mode changes while loading, and bEdit drives the save prompts on close,
' print and preview. Resize centers the sheet panel inside a scrolling base panel and restores the
' scroll position that the scroll, wheel and resize-begin handlers store in CurrentPoint. Cut,
' copy and paste go to the focused TextBox or to the grid.
Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

#Region "********** 変数宣言 **********"

    ''' <summary>
    ''' Names of the two tables that ConvertErrorDate normalizes during Load, before any data is
    ''' read.
    ''' </summary>
    Private Const tblName_SHINKOTEKIYO_MAIN As String = "t99_SHINKOTEKIYO_MAIN"
    Private Const tblName_SHINKOTEKIYO_SUB As String = "t99_SHINKOTEKIYO_SUB"
    ''' <summary>
    ''' Fields in the SUB table that hold dates as strings; only the second conversion pass in Load
    ''' converts these.
    ''' </summary>
    Private Const tFld_ChakkoDate As String = "ChakkoDate"
    Private Const tFld_FinishDate As String = "FinishDate"

#End Region

#Region "********** データプロパティ **********"

    ''' <summary>
    ''' Load reads CustID for date conversion, data loading and printing, so set this before the
    ''' form is shown.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Load uses PrefCode to set bMinister and to pick the grid sort keys, so it must also be set
    ''' before showing.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

#End Region

#Region "********** フォームイベント **********"

    Private Sub frmShinkoTekiyo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sNote As String

        Try
            ' bLoad stays True until the data is loaded. While it is set, TextChanged does not
            ' mark edits, Resize skips layout and the input-mode handler does nothing.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False
            bEditPrice = False
            sTxtPrevClick = ""
            bDrag = False
            bUsedF4 = False

            sNote = ""

            '国土交通省指定の様式かどうか
            Select Case PrefCode
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            '------------------------------
            'フォームサイズ調整
            '------------------------------
            '画面の解像度より大きい時は、フォームのサイズを画面FIT
            With System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
                ' The form only shrinks to fit the primary screen's working area; it is never
                ' enlarged.
                If Me.Width > .Width Then
                    Me.Width = .Width
                End If

                If Me.Height > .Height Then
                    Me.Height = .Height
                End If
            End With
            ' The plain caption is kept in sDlgTitle before the file-info text is appended to the
            ' window title.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()
            '------------------------------

            '============================
            '初期処理
            '============================
            InitMnu()               'メニュー関連初期化
            InitTlb()               'ツールバー関連初期化
            InitContMnu()           'コンテキストメニュー関連初期化
            InitCboInputMode()      'グリッドモード変更コンボボックス
            InitPnlSheet()

            '------------------------------
            '和暦不正日付の変換
            '------------------------------
            Using cDat As New ConvertErrorDate
                cDat.CustID = CustID
                cDat.ConvertDate(tblName_SHINKOTEKIYO_MAIN)
                cDat.ConvertDate(tblName_SHINKOTEKIYO_SUB)
            End Using

            ' A failed settings load only shows a warning; loading goes on with whatever values
            ' are present.
            If Not LoadDateAndSettingData() Then
                MessageBox.Show("審査基準日、入力金額の設定を読み込めませんでした。　", _
                            "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' With no stored review date, one is built from Bun(0).Hi. If that fails,
            ' KessanDate.DateTo(0) is used.
            If Len(Me.txtReviewDate.Text) <= 0 Then

                With Bun(0)

                    ' AndAlso means each part is compared with 0 only once it is known to be
                    ' numeric. All three parts must be positive, so Hi = 5, 3, 31 passes, but any
                    ' 0 or blank part skips this source.
                    If IsNumeric(.Hi(0)) AndAlso .Hi(0) > 0 AndAlso _
                            IsNumeric(.Hi(1)) AndAlso .Hi(1) > 0 AndAlso _
                            IsNumeric(.Hi(2)) AndAlso .Hi(2) > 0 Then

                        If IsDate2(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)) Then
                            Me.txtReviewDate.Text = ConvertToDateFromNum(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2), False, False, False)
                        End If

                    End If

                End With

                If Len(Me.txtReviewDate.Text) <= 0 AndAlso _
                        IsDate2(KessanDate.DateTo(0)) Then
                    Me.txtReviewDate.Text = ConvertToDateFromNum(KessanDate.DateTo(0), False, False, False)
                End If

                ' Set explicitly because bLoad blocks TextChanged from doing it. It is set
                ' whenever the box started empty, even if neither source gave a date, so closing
                ' will offer to save.
                bEdit = True

            End If

            ' Second pass, run before the grid data loads. It repeats the table conversions and
            ' also converts the string-typed start and finish date fields of the SUB table.
            Using cDat As New ConvertErrorDate
                cDat.CustID = CustID
                cDat.ConvertDate(tblName_SHINKOTEKIYO_MAIN)
                cDat.ConvertDate(tblName_SHINKOTEKIYO_SUB)
                cDat.ConvertDateString(tblName_SHINKOTEKIYO_SUB, tFld_ChakkoDate)
                cDat.ConvertDateString(tblName_SHINKOTEKIYO_SUB, tFld_FinishDate)
            End Using
            '------------------------------

            '------------------------------
            'データ読み込み枠組み
            '------------------------------

            If Not LoadKojiIchiranData() Then
                MessageBox.Show("一覧表を読み込めませんでした。　", _
                            "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Clears the current cell so the grid opens with nothing selected.
            dgvKojiIchiranData.CurrentCell = Nothing
            ChangeShowColumn()

            ' Column indices and directions for a three-level sort. Code 107 sorts by column 1
            ' ascending, then 12 ascending, then 4 descending. Codes 109 and 42 use columns 1, 15
            ' and 5. Any other code gets -1 keys with SortOrder.None.
            Select Case PrefCode
                Case 107
                    SortKeys(0) = 1
                    SortKeys(1) = 12
                    SortKeys(2) = 4
                    SortDirections(0) = SortOrder.Ascending
                    SortDirections(1) = SortOrder.Ascending
                    SortDirections(2) = SortOrder.Descending
                Case 109, 42
                    SortKeys(0) = 1
                    SortKeys(1) = 15
                    SortKeys(2) = 5
                    SortDirections(0) = SortOrder.Ascending
                    SortDirections(1) = SortOrder.Ascending
                    SortDirections(2) = SortOrder.Descending
                Case Else
                    SortKeys(0) = -1
                    SortKeys(1) = -1
                    SortKeys(2) = -1
                    SortDirections(0) = SortOrder.None
                    SortDirections(1) = SortOrder.None
                    SortDirections(2) = SortOrder.None
            End Select

            '審査基準日処理
            Me.txtReviewDate.Select()

            ' Cleared before the optional import prompt, so from here on the handlers track edits
            ' and layout normally.
            bLoad = False

            ' The import offer appears only when CheckKojiDataExist returns False; the button
            ' handler below offers it at any time.
            If Not CheckKojiDataExist() Then
                sNote = "Wisdom工事経歴書作成システム"

                If MessageBox.Show("「" & sNote & "」で作成したデータがある場合は工事経歴書のデータを読み込めます。　" & vbCrLf & vbCrLf & _
                        "工事経歴書データを読み込みますか？", _
                        "工事経歴書データ読込", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    LoadKojiRec()
                End If
            End If

        Catch ex As Exception
            ' Both flags are reset before Close, so FormClosing sees bEdit False and closes
            ' without a save prompt for a half-loaded screen.
            bLoad = False
            MessageBox.Show("画面の初期化中にエラーが発生しました。　" & vbCrLf & ex.Message, _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()

        End Try
    End Sub

    ''' <summary>
    ''' EndEdit first commits any cell still being edited. Then Yes saves and cancels the close if
    ''' SaveData fails, No closes without saving, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmShinkoTekiyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        dgvKojiIchiranData.EndEdit()
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", _
                                        "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    If Not SaveData() Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True

            End Select
        End If

    End Sub

    Private Sub frmShinkoTekiyo_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Stores the scroll position at the start of a resize so Resize can restore it after
        ' moving the panels.
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    Private Sub frmShinkoTekiyo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ERR_frmShinkoTekiyo_Resize

        ' Skipped while minimized or loading. Errors in this handler jump to the empty label at
        ' the end and are ignored.
        If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub

        ' AutoScroll is off while the sheet is sized and placed. It is turned back on at the end,
        ' and then the saved position is restored.
        pnlBase.AutoScroll = False
        With Me.pnlSheet
            Dim nOldHeight As Integer
            nOldHeight = .Height

            ' Maximized: the height is MaxPnlSheetHeight, capped at pnlBase.Height - 40. Otherwise
            ' it is pnlBase.Height - 40, at least 420, and capped at MaxPnlSheetHeight only when
            ' that is positive. Example: base height 700 gives 660, or 600 if MaxPnlSheetHeight is
            ' 600; base height 400 gives 360, raised to 420.
            If Me.WindowState = FormWindowState.Maximized Then
                .Height = MaxPnlSheetHeight
                If .Height > Me.pnlBase.Height - 40 Then .Height = Me.pnlBase.Height - 40
            Else
                .Height = Me.pnlBase.Height - 40

                If .Height < 420 Then
                    .Height = 420
                ElseIf MaxPnlSheetHeight > 0 AndAlso .Height > MaxPnlSheetHeight Then
                    .Height = MaxPnlSheetHeight
                End If
            End If

            Me.pnlShadow.Height = .Height
            ' The grid grows or shrinks by the same amount as the sheet, so a sheet going from 500
            ' to 600 adds 100 to the grid height.
            dgvKojiIchiranData.Height = dgvKojiIchiranData.Height + (.Height - nOldHeight)

            ' The sheet is centered when there is more than a 40-pixel margin, otherwise pinned at
            ' 20. Example: base width 1000 and sheet width 800 give Left 100.
            If Me.pnlBase.Width > .Width + 40 Then
                .Left = (Me.pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If Me.pnlBase.Height > .Height + 40 Then
                .Top = (Me.pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If

            ' If only one axis is pinned at 20, the centered axis is pulled back by 8. If both are
            ' pinned, the sheet moves to 10,10.
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If

            ' The shadow panel follows the sheet, offset 10 pixels right and down.
            Me.pnlShadow.Left = .Left + 10
            Me.pnlShadow.Top = .Top + 10
        End With
        pnlBase.AutoScroll = True
        ' AutoScrollPosition reads back as negative offsets but is set with positive ones, so the
        ' stored values are negated.
        Me.pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Exit Sub

ERR_frmShinkoTekiyo_Resize:

    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' Keeps CurrentPoint in step with user scrolling, so the next Resize restores the current
        ' position.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub
#End Region

#Region "********** コントロールイベント **********"

    Private Sub txtReviewDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Enter
        On Error GoTo ERR_txtReviewDate_Enter

        With Me.txtReviewDate
            ' Turns the IME off for typing a date and keeps the old text so Leave can fall back to
            ' it.
            .ImeMode = Windows.Forms.ImeMode.Off

            sOldDate = .Text

            .SelectAll()
        End With

        Exit Sub

ERR_txtReviewDate_Enter:

    End Sub

    Private Sub txtReviewDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Leave
        On Error GoTo ERR_txtReviewDate_Leave

        With Me.txtReviewDate
            ' An empty box is left empty. Otherwise the text goes through ChangeJpDate, and if
            ' that returns nothing, the text from entry is restored.
            If Len(.Text) <= 0 Then Exit Sub

            .Text = ChangeJpDate(.Text)

            If Len(.Text) <= 0 Then .Text = sOldDate

            ' Clearing the remembered name makes the next click into this box select all again.
            sTxtPrevClick = ""
        End With

        Exit Sub

ERR_txtReviewDate_Leave:

    End Sub

    Private Sub txtReviewDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Click
        On Error GoTo ERR_txtReviewDate_Click

        With Me.txtReviewDate
            ' Only the first click after focus arrives selects the whole text. Later clicks in the
            ' same box, where sTxtPrevClick already holds its name, place the caret normally.
            If .Name <> sTxtPrevClick Then
                sTxtPrevClick = .Name
                .SelectAll()
            End If
        End With

        Exit Sub

ERR_txtReviewDate_Click:
    End Sub

    Private Sub txtReviewDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.DoubleClick
        On Error GoTo ERR_txtReviewDate_DoubleClick

        ' Opens SelectDate with the current text and puts its return value in the box.
        Me.txtReviewDate.Text = SelectDate(Me.txtReviewDate.Text, 0, 0, 0, False)

        Exit Sub

ERR_txtReviewDate_DoubleClick:
    End Sub

    Private Sub txtReviewDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReviewDate.KeyDown
        ' Passes True here, while the combo box passes False.
        ControlKeyDown(e, True)
    End Sub

    Private Sub txtReviewDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReviewDate.KeyPress
        ' Enter and Escape are marked handled so they never reach the text box as characters.
        If e.KeyChar = vbCr OrElse e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
    End Sub

    Private Sub txtReviewDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.TextChanged
        ' Any change after loading marks the form as edited; changes made while loading are
        ' ignored.
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub cboInputMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInputMode.Leave, cboInputMode.SelectedIndexChanged
        ' Runs on both Leave and SelectedIndexChanged. The static flag skips a nested call while
        ' an update is in progress, and the flag is reset when loading and after each update. Each
        ' item is a DictionaryEntry whose Value becomes InputMode before the columns are
        ' refreshed.
        Static be As Boolean
        On Error GoTo ERR_cboInputMode_SelectedIndexChanged

        If bLoad Then be = False
        If Not bLoad Then
            If Not be Then
                be = True
                With CType(CType(Me.cboInputMode.SelectedItem, System.Collections.DictionaryEntry), System.Collections.DictionaryEntry)
                    Me.InputMode = .Value
                    ChangeShowColumn()
                End With
            End If
            be = False
            Exit Sub
        End If

        Exit Sub

ERR_cboInputMode_SelectedIndexChanged:

    End Sub

    Private Sub cboInputMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboInputMode.KeyDown
        ControlKeyDown(e, False)    'F4を殺す
    End Sub

    Private Sub cboInputMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInputMode.KeyPress
        If e.KeyChar = vbCr OrElse e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Opens applicant input for the current customer.
        InputShinseishaData(CustID, "", 0)
    End Sub

    Private Sub btnLoadKojiRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadKojiRec.Click
        ' Offers the same import as Load, but without the data-exists check, and reports any
        ' exception instead of closing the form.
        Try
            Dim sNote As String = "Wisdom工事経歴書作成システム"

            If MessageBox.Show("「" & sNote & "」で作成したデータがある場合は工事経歴書のデータを読み込めます。　" & vbCrLf & vbCrLf & _
                    "工事経歴書データを読み込みますか？", _
                    "工事経歴書データ読込", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                LoadKojiRec()
            End If

        Catch ex As Exception
            MessageBox.Show("工事経歴書データを読み込めませんでした。　" & vbCrLf & ex.Message, _
                        "工事経歴書データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "********** ToolBar,File,Edit**********"

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Close runs through FormClosing, so unsaved edits still get the save prompt.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' Commits the cell being edited so it is included in the save; the SaveData result is not
        ' checked here.
        dgvKojiIchiranData.EndEdit()
        SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click

        dgvKojiIchiranData.EndEdit()

        ' Yes saves first and stops if the save fails, Cancel stops, and No prints the unsaved
        ' data.
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                        "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    If Not SaveData() Then Exit Sub
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        ' These shared values must be set before PrintPreview is called. Print passes True as the
        ' first argument, while Preview passes False.
        PrintRootForm = Me
        PrintCustID = CustID

        Call PrintPreview(True, "*工事進行基準適用工事一覧表*", "*工事進行基準適用工事一覧表*", bMinister)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        dgvKojiIchiranData.EndEdit()

        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                        "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    If Not SaveData() Then Exit Sub
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        PrintRootForm = Me
        PrintCustID = CustID

        Call PrintPreview(False, "*工事進行基準適用工事一覧表*", "*工事進行基準適用工事一覧表*", bMinister)

    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
        ' The command goes to a focused TextBox or to the grid; for any other control it does
        ' nothing.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim dtx As TextBox = CType(Me.ActiveControl, TextBox)
            dtx.Cut()
        Else
            If TypeOf (Me.ActiveControl) Is DataGridView Then
                dgvCut()
            End If
        End If
    End Sub

    Private Sub dgvCut()
        ' Copy runs before delete so the cells are on the clipboard before they are cleared.
        dgvCopy()
        dgvDelete()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim dtx As TextBox = CType(Me.ActiveControl, TextBox)
            dtx.Copy()
        Else
            If TypeOf (Me.ActiveControl) Is DataGridView Then
                dgvCopy()
            End If
        End If
    End Sub

    Private Sub dgvCopy()
        ' Puts the grid text on the clipboard, then replaces it with the clipboard's own
        ' Text-format data. Any clipboard error is ignored.
        On Error Resume Next
        Clipboard.SetDataObject(dgvGetClipboard)
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds tab-separated text for the rectangle from the first to last selected row and column,
    ''' so unselected cells inside that rectangle are included. Hidden columns are left out.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        On Error GoTo Err_dgvGetClipboard

        Dim nRet As String

        If dgvKojiIchiranData.SelectedCells.Count > 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            nRet = ""

            Dim nSelFirstRow As Integer
            Dim nSelLastRow As Integer
            Dim nSelFirstCol As Integer
            Dim nSelLastCol As Integer
            Dim nRow As Integer
            Dim nCol As Integer
            Dim sTmpData As String

            Call CountSelectedRows(dgvKojiIchiranData, nSelFirstRow, nSelLastRow)
            Call CountSelectedColumns(dgvKojiIchiranData, nSelFirstCol, nSelLastCol)
            With Me.dgvKojiIchiranData
                For nRow = nSelFirstRow To nSelLastRow
                    For nCol = nSelFirstCol To nSelLastCol
                        If .Columns(nCol).Visible Then
                            'Format the value if necessary.
                            Select Case .Columns(nCol).Name
                                ' Columns named 4 to 15 copy their displayed formatted text; other
                                ' columns copy the raw cell value. Nothing becomes an empty
                                ' string.
                                Case 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15
                                    If Not .Rows(nRow).Cells(nCol).FormattedValue Is Nothing Then
                                        sTmpData = .Rows(nRow).Cells(nCol).FormattedValue
                                    Else
                                        sTmpData = ""
                                    End If
                                Case Else
                                    If Not .Rows(nRow).Cells(nCol).Value Is Nothing Then
                                        sTmpData = .Rows(nRow).Cells(nCol).Value
                                    Else
                                        sTmpData = ""
                                    End If
                            End Select

                            Select Case .Columns(nCol).Name
                                ' Column 0 holds a code: 1 and 2 become the first and second label
                                ' texts, and any other value, or a non-numeric one, becomes an
                                ' empty field.
                                Case 0
                                    If IsNumeric(sTmpData) Then
                                        If CInt(sTmpData) = 1 Then
                                            nRet &= "工事進行" & vbTab
                                        ElseIf CInt(sTmpData) = 2 Then
                                            nRet &= "部分完成" & vbTab
                                        Else
                                            nRet &= vbTab
                                        End If
                                    Else
                                        nRet &= vbTab
                                    End If

                                Case Else
                                    '改行が入っている場合
                                    If sTmpData.IndexOf(vbCrLf) >= 0 Then
                                        sTmpData = Replace(sTmpData, vbCrLf, vbLf)
                                        sTmpData = Replace(sTmpData, Chr(34), Chr(34) & Chr(34))
                                        nRet &= (Chr(34) & sTmpData & Chr(34)) & vbTab

                                    Else
                                        nRet &= sTmpData & vbTab
                                    End If

                            End Select

                        End If
                    Next
                    'Replace the last tab with a Windows style newline.
                    nRet = Strings.Left(nRet, nRet.LastIndexOf(vbTab)) & vbCrLf
                Next
            End With
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Else
            ' With no selected cells the result is an empty string and the cursor is not changed.
            nRet = String.Empty
        End If
        Return nRet

' Reached only on an error, since the normal path returns above. It resets the wait cursor and
' returns an empty string.
Err_dgvGetClipboard:
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return String.Empty
    End Function

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        ' Paste goes to the focused TextBox, or to dgvPaste when the grid has focus.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim dtx As TextBox = CType(Me.ActiveControl, TextBox)
            dtx.Paste()
        Else
            If TypeOf (Me.ActiveControl) Is DataGridView Then
                dgvPaste()
            End If
        End If
    End Sub

#End Region

End Class
