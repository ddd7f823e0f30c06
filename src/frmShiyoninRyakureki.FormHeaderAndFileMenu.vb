' Edits one customer's employee career-history pages, selected by the ID passed through SetCustID:
' the load, a prompt to save on close, page layout on resize, birthday entry, choosing the
' employee, and the file menu. Load resets the shared flags, builds a default page, repairs date
' strings in three tables and then loads the employee list and the history pages. The flags bLoad
' and bShow stop changes made by code from setting bEdit. bEdit decides whether closing, printing
' or previewing first asks to save. Print and preview share one path: commit the grid edit,
' optionally save, choose and store an output order, then call PrintPreview.
Imports wsModApCommon.basApplicationException

Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load reads CustID for the date repair, so this must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

#Region "メンバー変数"

#End Region

#Region "定数定義"
#End Region

#Region "初期処理"

#Region "フォームロード"

    Private Sub frmShiyoninRyakureki_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pRec As Integer
        Try
            ' While bLoad is True, the change handlers do not set bEdit and Resize does no layout,
            ' so filling the controls at startup neither marks the page edited nor moves panels
            ' early.
            bLoad = True
            bEdit = False
            PressKey = 0

            bPressTab = False
            bDoubleClick = False
            bKeyPress = False
            sTxtPrevClick = ""
            bDrag = False
            bUsedF4 = False

            'ウィンドウサイズの調整
            Dim screen As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' Clamps the form to the primary screen's working area so a size set larger than the
            ' screen cannot run off it.
            If Me.Width > screen.Width Then Me.Width = screen.Width
            If Me.Height > screen.Height Then Me.Height = screen.Height

            ' Keeps the bare title in sDlgTitle before the file information is appended.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            'ズーム・シート等の初期設定を行う
            Call Me.InitMnu()
            Call Me.InitTlb()
            Call Me.InitContMnu()

            Call Me.InitCboGijutsuShokuin()
            Call Me.InitPnlSheet()

            '基本設定
            CurrentPage = 1
            ' Template row for an empty career line: MinValue dates stand for "no date", text
            ' fields are empty and both no-day flags are 2; every new row is copied from this
            ' record.
            DefaultRyakurekiRec.dFromDate = System.DateTime.MinValue
            DefaultRyakurekiRec.dToDate = System.DateTime.MinValue
            DefaultRyakurekiRec.sOffice = ""
            DefaultRyakurekiRec.sPost = ""
            DefaultRyakurekiRec.iSyuruiNo = 0
            DefaultRyakurekiRec.sTotalYear = ""
            DefaultRyakurekiRec.sTotalMonth = ""
            DefaultRyakurekiRec.iFromDateNoDayFlag = 2
            DefaultRyakurekiRec.iToDateNoDayFlag = 2

            CurrentMaxPage = 1
            ' ReDim takes the upper bound, so this gives indices 0 and 1; only index 0
            ' (CurrentMaxPage - 1) is filled here.
            ReDim ShiyoninRyakurekiPageRec(CurrentMaxPage)
            With ShiyoninRyakurekiPageRec(CurrentMaxPage - 1)
                .dBirthday = System.DateTime.MinValue
                ' ReDim .ShokurekiData(5) gives indices 0 to 5; the loop copies the template into
                ' indices 0 through 4.
                ReDim .ShokurekiData(5)
                For pRec = 0 To 4
                    .ShokurekiData(pRec) = DefaultRyakurekiRec
                Next
            End With

            'DateデータをString変換します
            Using objConvErrDate As New ConvertErrorDate
                ' The date repair runs on the main, sub and option tables before either load
                ' below, so the loads read dates that have already been converted; Using disposes
                ' the converter afterwards.
                objConvErrDate.CustID = Me.CustID
                '不正な日付文字列対応
                objConvErrDate.ConvertDate(tblName_SHIYONIN_RYAKUREKI_MAIN)
                objConvErrDate.ConvertDate(tblName_SHIYONIN_RYAKUREKI_SUB)
                objConvErrDate.ConvertDate(tblName_SYSTEM_OPTION)
            End Using

            '使用人名の読み込み
            If Not Me.LoadShiyoninData() Then
                ' A failed load only warns, and startup continues with whatever was loaded.
                MessageBox.Show("使用人（技術職員）のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'データベースから指定された物件IDの使用人略歴書ページデータを呼び出し、ページオブジェクトにロードする
            If Not Me.LoadShokurekiData() Then
                MessageBox.Show("職歴のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Clears the grid's current cell before bLoad is reset, so no cell starts selected
            ' once the edit handlers are active.
            Me.dgvShokurekiData.CurrentCell = Nothing
            bLoad = False

            ' Same rule as the add button: if staff exist and CheckPageDataExist reports no stored
            ' page, AddShiyonin(True) takes the new-entry path straight away.
            If Me.cboName.Items.Count > 0 Then
                If Not CheckPageDataExist() Then
                    Call Me.AddShiyonin(True)
                End If
            End If

            ' The menu and toolbar states are set before the page is drawn; cboName.SelectAll then
            ' selects the name text for overtyping.
            SetViewFuncStatus()
            SetPageEditFuncStatus()

            Call Me.ShowCurrentPageData()

            Call Me.cboName.SelectAll()

        Catch ex As System.Exception
            ' Any load error is shown and closes the form without saving, so half-loaded pages
            ' never replace the stored ones.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bEdit = False
            Me.Close()

        End Try
    End Sub
#End Region

#Region "フォームクローズ"
    Private Sub frmShiyoninRyakureki_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim MBResult As System.Windows.Forms.DialogResult

        ' Commits a value still being typed in a grid cell before bEdit is checked and before
        ' SaveData reads the data.
        Me.dgvShokurekiData.EndEdit()

        ' Choosing No closes without saving; Yes closes only if SaveData succeeds; Cancel keeps
        ' the form open.
        If bEdit Then
            MBResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If MBResult = Windows.Forms.DialogResult.Yes Then
                ' A failed save keeps the form open so the edits are not lost.
                If Not Me.SaveData() Then
                    e.Cancel = True
                End If

            ElseIf MBResult = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "フォームリサイズ処理"

    Private Sub frmShiyoninRyakureki_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        'フォームのリサイズの前にスクロール位置を記録しておく
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    ''' <summary>
    ''' Example in the normal window state: pnlBase height 500 gives a sheet height of 460; a height
    ''' of 380 gives 340, which is raised to the 370 floor; a positive MaxPnlSheetHeight caps the
    ''' result.
    ''' </summary>
    Private Sub frmShiyoninRyakureki_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim PrevSheetHeight As Integer
        Try
            'フォームの最小化時とロード時はサイズ変更処理を行わない
            If WindowState = FormWindowState.Minimized Or bLoad Then
                Exit Sub
            End If
            ' AutoScroll is off while the sheet moves and is turned back on afterwards, so the
            ' scroll position saved by ResizeBegin, Scroll or MouseWheel can be put back.
            pnlBase.AutoScroll = False

            With pnlSheet
                PrevSheetHeight = .Height
                'フォームの状態が最大の場合
                If WindowState = FormWindowState.Maximized Then
                    ' When maximized the sheet takes MaxPnlSheetHeight, but never more than
                    ' pnlBase height minus a 40-pixel margin.
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then .Height = pnlBase.Height - 40
                Else
                    .Height = pnlBase.Height - 40
                    If .Height < 370 Then
                        .Height = 370

                    ElseIf MaxPnlSheetHeight > 0 Then
                        If .Height > MaxPnlSheetHeight Then .Height = MaxPnlSheetHeight
                    End If
                End If
                pnlShadow.Height = .Height
                ' The grid grows or shrinks by the same amount as the sheet, so the space below
                ' the grid stays the same.
                Me.dgvShokurekiData.Height = Me.dgvShokurekiData.Height + (.Height - PrevSheetHeight)

                'ページ位置の補正
                If pnlBase.Width > .Width + 40 Then
                    ' Centres the sheet when it fits with margin. Example: pnlBase width 1000 and
                    ' sheet width 800 give Left = 100; otherwise it is pinned at 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' If only one axis is pinned at 20, the centred axis moves 8 pixels back. If both
                ' are pinned, the sheet moves to 10,10. The shadow always sits 10 pixels below and
                ' to the right.
                If (.Left > 20 And .Top = 20) Then .Left = .Left - 8
                If (.Left = 20 And .Top > 20) Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            '処理の終了
            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads as negative offsets but is set with positive ones, hence
            ' the sign flip. Example: a saved (-30,-120) is restored as (30,120).
            pnlBase.AutoScrollPosition() = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll

        'パネルがスクロールされた時にスクロール位置をセーブしておく
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel

        'パネルがスクロールされた時にスクロール位置をセーブしておく
        CurrentPoint = pnlBase.AutoScrollPosition

    End Sub

#End Region

#Region "使用人名"

#Region "生年月日"

    Private Sub txtBirthday_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Enter
        Try
            With txtBirthday
                .ImeMode = ImeMode.Off
                ' Keeps the text from before editing, so Leave can put it back if the new entry
                ' does not convert.
                sOldDate = .Text
                Call .SelectAll()
            End With
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub txtBirthday_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Leave
        Try
            With txtBirthday
                If Len(.Text) > 0 Then
                    ' Non-empty text is passed through ChangeJpDate; an empty result restores
                    ' sOldDate. An empty box is left empty, which clears the birthday.
                    .Text = ChangeJpDate(.Text)

                    If Len(.Text) <= 0 Then
                        .Text = sOldDate
                    End If
                    ' Clearing sTxtPrevClick means the next click in this box selects all the text
                    ' again.
                    sTxtPrevClick = ""
                End If
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub txtBirthday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Click
        Try
            With txtBirthday
                ' Only the first click after entering selects all the text; later clicks in the
                ' same box just place the caret.
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    Call .SelectAll()
                End If
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub txtBirthday_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.DoubleClick
        Try
            With txtBirthday
                ' Double-click replaces the text with the value returned by the SelectDate dialog,
                ' using the current text as its start value.
                .Text = SelectDate(txtBirthday.Text, 0, 0, 0, False)
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub txtBirthday_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBirthday.KeyDown
        Call ControlKeyDown(e, True)

    End Sub

    Private Sub txtBirthday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBirthday.KeyPress
        ' Enter and Escape are consumed as characters; their key handling is done in the KeyDown
        ' handler through ControlKeyDown.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBirthday_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.TextChanged
        ' Typing marks the page edited only when neither bLoad nor bShow is set.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

#End Region

#Region "ヘッダー部"

    Private Sub cboName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.Enter
        cboName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    End Sub

    Private Sub cboName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.SelectedIndexChanged
        Try
            If bLoad = False And bShow = False Then
                ' The record is found by the combo's SelectedIndex, so GijutsuShokuinRec must be
                ' in the same order as the items in cboName.
                With GijutsuShokuinRec(cboName.SelectedIndex)
                    ' A "○" in Bunrui(1) ticks chkSennin; a MinValue birthday means none is stored
                    ' and clears the birthday box.
                    If .Bunrui(1) = "○" Then
                        chkSennin.Checked = True
                    Else
                        chkSennin.Checked = False
                    End If
                    If .dBirthday <> System.DateTime.MinValue Then
                        txtBirthday.Text = ConvertToDateFromNum(CStr(.dBirthday), False, False, False)
                    Else
                        txtBirthday.Text = ""
                    End If
                    bEdit = True
                End With
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub cboName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.TextChanged
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub cboName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboName.KeyDown
        Call EnterKeyDown(e)
    End Sub

    Private Sub cboName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboName.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub chkSennin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSennin.CheckedChanged
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub chkSennin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSennin.KeyDown
        Call EnterKeyDown(e)
    End Sub

#End Region

#Region "履歴部"

    Private Sub btnAddShiyonin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddShiyonin.Click

        ' The page on screen is stored in the page array first, so AddShiyonin cannot discard its
        ' edits.
        Dim sMsg As String
        Try
            '現在表示されているデータをページ配列でセーブする
            Me.SaveCurrentPageData()

            '名簿登録されている使用人データが存在する場合
            If Me.cboName.Items.Count > 0 Then
                'データベースをチェックし、該当データが未登録の場合
                If Not Me.CheckPageDataExist() Then
                    '再度新規登録チェック(※新規登録の呼びかけ選択した場合)
                    Me.AddShiyonin(True)

                Else
                    '新規登録チェック動作をしない
                    Me.AddShiyonin(False)
                End If
            Else
                sMsg = "職員名簿に技術者が登録されていません。　"
                Call MessageBox.Show(sMsg, "使用人（技術職員）の選択", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        Catch ex As System.Exception
            ' Resets the cursor, because an error may have happened while a wait cursor was
            ' showing.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "使用人（技術職員）の選択", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#End Region

#End Region

#Region "メニュークリック処理"

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Exit closes through Close, so the save prompt in FormClosing still applies.
        Call Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click

        Call Me.dgvShokurekiData.EndEdit()
        ' The result of SaveData is not checked here; any error message is left to SaveData.
        Call Me.SaveData()

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim MBResult As System.Windows.Forms.DialogResult

        Call Me.dgvShokurekiData.EndEdit()

        ' Yes followed by a failed save stops, and Cancel stops; No prints from the data already
        ' stored, without the unsaved edits.
        If bEdit Then
            MBResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If MBResult = Windows.Forms.DialogResult.Yes Then
                If Not Me.SaveData() Then
                    Exit Sub
                End If

            ElseIf MBResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' 出力順を選択して保存してから印刷する
        Dim PrintOrder As Integer = SelectPrintMode()
        ' A mode of 0 means nothing was chosen or the dialog failed; the chosen order must also be
        ' saved before printing goes on.
        If PrintOrder = 0 Then Exit Sub
        If Not SavePrintOrder(PrintOrder) Then Exit Sub

        ' PrintPreview uses PrintRootForm and PrintCustID, so both are set just before the call;
        ' True here prints, while the preview handler passes False.
        PrintRootForm = Me
        PrintCustID = Me.CustID
        PrintPreview(True, "*使用人（技術職員）略歴書*", "*使用人*技術職員*略歴書*", False)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim MBResult As Windows.Forms.DialogResult

        Call Me.dgvShokurekiData.EndEdit()

        ' Same save, order and handoff steps as printing, differing only in the first argument to
        ' PrintPreview.
        If bEdit Then
            MBResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If MBResult = Windows.Forms.DialogResult.Yes Then
                If Not Me.SaveData() Then
                    Exit Sub
                End If

            ElseIf MBResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' 出力順を選択して保存してから印刷する
        Dim PrintOrder As Integer = SelectPrintMode()
        If PrintOrder = 0 Then Exit Sub
        If Not SavePrintOrder(PrintOrder) Then Exit Sub

        PrintRootForm = Me
        PrintCustID = Me.CustID

        PrintPreview(False, "*使用人（技術職員）略歴書*", "*使用人*技術職員*略歴書*", False)

    End Sub

#End Region

#Region "プリントダイアログ表示(選択ダイアログ)"
    ''' <summary>
    ''' Shows the order dialog modally, reads GetSelectedMode after it closes, then disposes it. Any
    ''' exception returns Nothing, which is 0 for an Integer, so callers treat it as a cancel.
    ''' </summary>
    Private Function SelectPrintMode() As Integer

        Dim objSelectPrintModeNagasaki As frmSelectPrintModeNagasaki
        Dim Result As Integer = Nothing

        Try
            objSelectPrintModeNagasaki = New frmSelectPrintModeNagasaki

            Result = Nothing

            With objSelectPrintModeNagasaki
                .ShowInTaskbar = False
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()

                Result = .GetSelectedMode

                If Not objSelectPrintModeNagasaki Is Nothing Then
                    .Dispose()
                End If
            End With
            SelectPrintMode = Result

        Catch ex As System.Exception
            SelectPrintMode = Nothing

        End Try

    End Function
#End Region

End Class
