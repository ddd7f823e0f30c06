' Shows an editable roster grid together with a print-settings checkbox, and handles the menu,
' toolbar, context-menu and grid events for it. Load first fixes stored dates for CustID, then
' reads the print settings and the list rows while bLoad is True. When CheckDataExist is False,
' Load also fetches records for AddShokuin. bLoad mutes CellValueChanged and Resize while rows are
' filled or swapped. bEdit records unsaved changes and is checked on close, print and preview.
' CurrentPoint holds the pnlBase scroll position, and PressKey carries the last Tab key from the
' editing control to SelectionChanged.
Imports System.Data.OleDb
Imports cymefen.mdlPrintPreview

Partial Public Class frmJitsumuMeibo
    Inherits System.Windows.Forms.Form

#Region "　コントロール定義 "
#End Region

#Region "　メンバー変数定義 "

#End Region

#Region "　テーブル名等の定数定義 "

#End Region

#Region "　外部からのプロパティ設定 "
    '****************************************************************
    ' プロパティ設定
    '****************************************************************
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' Set this before the form is shown, because Load passes CustID to ConvertErrorDate
            ' and the print and applicant-input calls read it later.
            CustID = Value
        End Set
    End Property
    ''' <summary>
    ''' In this code, PrefCode is read only by the applicant-input button, which passes it to
    ''' mdlInputShinseisha.InputShinseishaData.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property
#End Region

#Region " Form Load "
    '****************************************************************
    '   Form Load
    '****************************************************************
    Private Sub frmJitsumuMeibo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bRes As Boolean
        Try
            ' While bLoad is True, filling the grid does not mark the form edited, and Resize
            ' skips its layout.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False
            bDrag = False

            ' 表示エリアより大きくならないように調整
            Dim rc As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' Clamps the form to the primary screen's working area, so the sheet layout below
            ' never starts from a size larger than the screen.
            If Me.Width > rc.Width Then Me.Width = rc.Width
            If Me.Height > rc.Height Then Me.Height = rc.Height

            ' フォームタイトルの設定
            sDlgTitle = Me.Text
            ' sDlgTitle keeps the bare title, because the row-move code uses it as the caption of
            ' its error boxes after the file-info text is appended here.
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            ' フォームの BindingContext はここで作る（Mono は業種・区分のセルの最初の編集中に作り、一覧表を
            ' 結び直してその編集を終えてしまう：一覧は開かず、空の値が確定していた）
            Me.BindingContext = New BindingContext()

            ' メニューの初期化
            InitMnu()

            ' ツールバーの初期化
            InitTlb()

            ' コンテクストメニューの初期化
            InitContMnu()

            ' 表示シート描画の初期化 
            InitPnlSheet()

            '変換漏れデータの修正（日付変換エラー対応）
            Using ced As New ConvertErrorDate
                ' The stored dates for this CustID are converted before LoadJitsumuMeiboSubData
                ' reads the same sub table below.
                ced.CustID = CustID
                ced.ConvertDate(tblName_JITSUMU_MEIBO_SUB)
                ced.ConvertDateString(tblName_JITSUMU_MEIBO_SUB, tFld_Birthday)
            End Using

            ' 印刷設定ヘッダーデータの読み込み
            If LoadJitsumuMeiboMainData() = False Then
                ' A failed read only shows a warning. Loading goes on, so the grid can open empty.
                MessageBox.Show("印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' 実務経験者名簿データの読み込み
            If LoadJitsumuMeiboSubData() = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' bLoad is cleared only after both loads, so every grid change from here on sets bEdit
            ' through CellValueChanged.
            dgvJitsumuMeiboData.Select()
            bLoad = False

            ' Only when CheckDataExist returns False are records fetched with LoadGMeiboRecData.
            ' They are passed to AddShokuin only if that fetch returns True.
            If CheckDataExist() = False Then
                bRes = False
                bRes = LoadGMeiboRecData()
                If bRes = True Then Call AddShokuin()
            End If

            ' With no rows this throws; the catch clears bLoad, shows the error and closes the
            ' form without saving.
            dgvJitsumuMeiboData.CurrentCell = dgvJitsumuMeiboData(0, 0)

        Catch ex As Exception
            ' Clears bLoad so a failed load does not leave grid events muted.
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Clearing bEdit makes FormClosing skip the save prompt when Close runs just below.
            bEdit = False
            Me.Close()
        End Try
    End Sub
#End Region

#Region " Form Closing "
    '****************************************************************
    ' Form Closing
    '****************************************************************
    Private Sub frmJitsumuMeibo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commits any cell still being edited, so its CellValueChanged can set bEdit before the
        ' flag is tested.
        dgvJitsumuMeiboData.EndEdit()
        If bEdit = True Then
            Dim r As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If r = DialogResult.Yes Then
                ' Choosing Yes closes only if SaveData succeeds; No closes without saving; Cancel
                ' keeps the form open.
                If SaveData() = False Then e.Cancel = True
            ElseIf r = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "　Form Resize "
    '****************************************************************
    ' ＦＲＭ　リサイズ開始
    '****************************************************************
    Private Sub frmJitsumuMeibo_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' 現在の座標を退避
        CurrentPoint = Me.pnlBase.AutoScrollPosition
    End Sub

    '****************************************************************
    ' ＦＲＭ　リサイズ
    '****************************************************************
    Private Sub frmJitsumuMeibo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim iPrevHeight As Integer

        ' Any layout error is swallowed, so a failed resize leaves the sheet where it was.
        Try

            '最小化されている，または，再描画中で、表のカラムが未設定の場合は実行しない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            ' Auto-scrolling is switched off while the sheet is resized and moved, then restored
            ' from CurrentPoint at the end.
            pnlBase.AutoScroll = False

            With Me.pnlSheet
                ' シート上下の余白に応じて表示倍率を設定
                iPrevHeight = .Height
                ' When maximised, the sheet uses MaxPnlSheetHeight capped at pnlBase.Height - 40.
                ' Otherwise it uses pnlBase.Height - 40, with a floor of 420 and a cap of
                ' MaxPnlSheetHeight when that is positive. For example, pnlBase 700 high with a
                ' maximum of 600 gives 660, capped to 600. pnlBase 400 high gives 360, raised to
                ' 420.
                If Me.WindowState = FormWindowState.Maximized Then
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then .Height = pnlBase.Height - 40
                Else
                    .Height = pnlBase.Height - 40
                    If .Height < 420 Then
                        .Height = 420
                    ElseIf MaxPnlSheetHeight > 0 Then
                        If .Height > MaxPnlSheetHeight Then
                            .Height = MaxPnlSheetHeight
                        End If
                    End If
                End If
                Me.pnlShadow.Height = .Height
                ' The grid grows or shrinks by the same amount as the sheet. If the sheet goes
                ' from 500 to 600 pixels high, the grid gains 100 pixels.
                dgvJitsumuMeiboData.Height = dgvJitsumuMeiboData.Height + (.Height - iPrevHeight)

                ' シートが上下左右の中央になるように調整
                If pnlBase.Width > .Width + 40 Then
                    ' The sheet is centred when a 20-pixel margin fits on both sides; otherwise it
                    ' is pinned 20 pixels from that edge.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' (左と上の隙間が異なると少し変なため) 
                If .Left > 20 And .Top = 20 Then
                    ' When only the top edge is pinned, the horizontal offset is pulled in by 8
                    ' pixels. The next check does the same for the vertical offset.
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                If .Left = 20 And .Top = 20 Then
                    ' When both edges are pinned, the margin shrinks to 10 on each side.
                    .Left = 10
                    .Top = 10
                End If

                ' The shadow panel sits 10 pixels right of and below the sheet, and has the same
                ' height.
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With

            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, so the
            ' saved point is negated. For example, (0, -120) is restored as (0, 120).
            Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "　親コントロールのカーソル位置を記憶 "
    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' Keeps CurrentPoint current, so Resize, CellBeginEdit and CellEnter can put pnlBase back
        ' at this scroll position.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub
#End Region

#Region "　付加項目のチェック "
    '****************************************************************
    '   付加項目のチェック
    '****************************************************************

    Private Sub chkPrintEllipsis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintEllipsis.CheckedChanged
        ' A checkbox change made while loading is not counted as an edit.
        If bLoad = False Then bEdit = True
    End Sub

#End Region

#Region "　上へボタン "
    '****************************************************************
    '   上へボタン
    '****************************************************************

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        Try
            Dim dgv As DataGridView
            Dim iSelectedRowsCount As Integer
            Dim iStartRow As Integer
            Dim iStartCol As Integer
            Dim i As Integer

            dgv = dgvJitsumuMeiboData
            ' CountSelectedRows returns the top selected row in its second argument and the last
            ' selected row in its third. Here that last row lands in iStartCol.
            iSelectedRowsCount = CountSelectedRows(dgvJitsumuMeiboData, iStartRow, iStartCol)
            ' Nothing moves when the block already starts at row 0, or when nothing is selected.
            If iStartRow <= 0 Then Exit Sub
            ' When the block reaches the grid's last row, the range is cut by one so that row is
            ' not moved.
            If iStartCol >= dgv.RowCount - 1 Then iStartCol = iStartCol - 1

            ' The rows are swapped upward one at a time. For rows 2 to 4, swapping (2,1), (3,2)
            ' and (4,3) moves rows 2 to 4 to rows 1 to 3, and the old row 1 ends at row 4.
            For i = iStartRow To iStartCol
                Call ReplaceDGVLine(i, i - 1)
            Next

            ' The current cell is cleared before the moved block is selected again, one row
            ' higher.
            dgv.CurrentCell = Nothing
            For i = iStartRow - 1 To iStartCol - 1
                dgv.Rows(i).Selected = True
            Next

            dgv = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "　下へボタン "
    '****************************************************************
    '   下へボタン
    '****************************************************************

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        Try
            Dim dgv As DataGridView
            Dim iSelectedRowsCount As Integer
            Dim iStartRow As Integer
            Dim iStartCol As Integer
            Dim i As Integer

            dgv = dgvJitsumuMeiboData
            iSelectedRowsCount = CountSelectedRows(dgvJitsumuMeiboData, iStartRow, iStartCol)
            ' A negative top row, as when nothing is selected, is raised to 0.
            If iStartRow < 0 Then iStartRow = iStartRow + 1
            ' Nothing moves once the bottom of the block is at RowCount - 2 or lower, so the
            ' grid's last row is never swapped into.
            If iStartCol >= dgv.RowCount - 2 Then Exit Sub

            ' The loop runs from the bottom up, so each row steps over the one below it. For rows
            ' 1 to 2, swapping (2,3) then (1,2) puts the block at rows 2 to 3 and the old row 3 at
            ' row 1.
            For i = iStartCol To iStartRow Step -1
                Call ReplaceDGVLine(i, i + 1)
            Next
            dgv.CurrentCell = Nothing
            For i = iStartRow + 1 To iStartCol + 1
                dgv.Rows(i).Selected = True
            Next

            dgv = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the values of two rows through a scratch row in the first MaxColNum columns. Other
    ''' columns are left in place.
    ''' </summary>
    Private Sub ReplaceDGVLine(ByVal currentLine As Integer, ByVal targetLine As Integer)
        Dim i As Integer

        Try
            With dgvJitsumuMeiboData
                '入れ替え途中の行から在籍月数を再計算しないよう、入れ替えの間は CellValueChanged を止める
                bLoad = True
                ' The new scratch row is addressed as Rows.Count - 2, the row just before the
                ' grid's last row, and is removed again once the swap ends.
                .Rows.Add()
                For i = 0 To MaxColNum - 1
                    ' This is a three-way swap: currentLine goes into the scratch row, targetLine
                    ' into currentLine, and the scratch value into targetLine.
                    dgvJitsumuMeiboData.Item(i, .Rows.Count - 2).Value = dgvJitsumuMeiboData.Item(i, currentLine).Value
                    dgvJitsumuMeiboData.Item(i, currentLine).Value = dgvJitsumuMeiboData.Item(i, targetLine).Value
                    dgvJitsumuMeiboData.Item(i, targetLine).Value = dgvJitsumuMeiboData.Item(i, .Rows.Count - 2).Value
                Next
                .Rows.RemoveAt(.Rows.Count - 2)
                bLoad = False
                ' bEdit is set directly, because CellValueChanged ignored these writes while bLoad
                ' was True.
                bEdit = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "　申請者入力ボタン "
    '****************************************************************
    '   申請者入力ボタン
    '****************************************************************

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Passes the customer, this form's name and the prefecture code to the shared
        ' applicant-input routine.
        Call mdlInputShinseisha.InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub
#End Region

#Region "　職員取込ボタン "
    '****************************************************************
    '   職員取込ボタン
    '****************************************************************

    Private Sub btnGetShokuin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetShokuin.Click
        ' Unlike Load, this runs whether or not CheckDataExist finds data, and calls AddShokuin
        ' even when the fetch fails. Errors are swallowed.
        Try
            Call LoadGMeiboRecData()
            Call AddShokuin()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "　終了の処理 "
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        ' Closing goes through FormClosing, so unsaved edits still get the save prompt.
        Me.Close()
    End Sub
#End Region

#Region "　上書き保存の処理 "
    Private Sub mnuFileSave_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click
        ' The pending cell edit is committed first, so SaveData sees it. The save result is not
        ' used here.
        dgvJitsumuMeiboData.EndEdit()

        Call SaveData()
    End Sub
#End Region

#Region "　印刷の処理 "
    Private Sub mnuFilePrint_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click
        dgvJitsumuMeiboData.EndEdit()
        ' The prompt appears only when there are unsaved edits. No prints without saving; Cancel,
        ' or a failed save, stops printing.
        If bEdit = True Then
            Dim Result As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                     "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Result = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub                     ' 保存中にエラーが発生した時は印刷終了
            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷処理
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(True, "*実務経験者名簿*", "*実務経験者名簿*", False)

    End Sub
#End Region

#Region "　印刷プレビューの処理 "
    Private Sub mnuFilePreview_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnPreview.Click, mnuFilePreview.Click
        dgvJitsumuMeiboData.EndEdit()
        ' Same save prompt as printing: No goes on without saving, and Cancel or a failed save
        ' stops.
        If bEdit = True Then
            Dim Result As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                    "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Result = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub                     ' 保存中にエラーが発生した時は印刷終了
            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷処理
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(False, "*実務経験者名簿*", "*実務経験者名簿*", False)

    End Sub
#End Region

#Region "　切り取りの処理 "
    Private Sub mnuEditCut_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click
        ' A text box uses its own Cut. The grid copies the selected block, then clears the
        ' selected cells.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim ctrl As TextBox
            ctrl = DirectCast(Me.ActiveControl, TextBox)
            ctrl.Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            Call dgvCut()
        End If
    End Sub

    Private Sub dgvCut()
        ' The copy has to run first, because dgvDelete empties the cells that dgvGetClipboard
        ' reads.
        Call dgvCopy()
        Call dgvDelete()
    End Sub
#End Region

#Region "　コピーの処理 "
    Private Sub mnuEditCopy_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Call dgvCopy()
        End If
    End Sub

    Private Sub dgvCopy()

        ' 貼付時に文字列が'
        ' にならない対策
        ' 'はエクセルでは文字列として扱われる為、
        ' 貼付け時に文字列として'が付加されてしまう
        On Error Resume Next
        ' Clipboard errors are ignored through On Error Resume Next, so a busy clipboard simply
        ' leaves the copy undone.
        System.Windows.Forms.Clipboard.SetDataObject(dgvGetClipboard())
        ' The clipboard content is replaced with the value read back in the Text format alone.
        System.Windows.Forms.Clipboard.SetDataObject(System.Windows.Forms.Clipboard.GetData(System.Windows.Forms.DataFormats.Text))
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Builds tab-separated text from the rectangle bounded by the top and bottom selected rows and
    ''' the leftmost and rightmost selected columns. Unselected cells inside that rectangle are
    ''' included too.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Dim CopyWork As String
        Dim i As Integer, j As Integer
        Dim sCellData As String
        Dim iSelectedRows As Integer, iSelectedTopRow As Integer
        Dim iSelectedColumns As Integer, iSelectedLeftColumn As Integer

        Try
            With dgvJitsumuMeiboData
                If .SelectedCells.Count > 0 Then
                    Cursor.Current = Cursors.WaitCursor
                    CopyWork = ""

                    '選択されている行数と開始行を取得
                    CountSelectedRows(dgvJitsumuMeiboData, iSelectedTopRow, iSelectedRows)

                    '選択されている列数と開始列を取得
                    CountSelectedColumns(dgvJitsumuMeiboData, iSelectedLeftColumn, iSelectedColumns)

                    ' The third ByRef arguments of the count routines receive the last row and the
                    ' last column, so both loops include their end values.
                    For i = iSelectedTopRow To iSelectedRows
                        For j = iSelectedLeftColumn To iSelectedColumns
                            ' セルの内容の取得とデータ型の調整
                            If .Rows(i).Cells(j).Value IsNot Nothing Then
                                sCellData = CStr(.Rows(i).Cells(j).Value)
                            Else
                                sCellData = ""
                            End If

                            ' データ型の調整
                            Dim S As String = .Columns(j).Name
                            ' A value with line breaks has CRLF turned into LF and its quotes
                            ' doubled, then is wrapped in quotes. This way it pastes back as one
                            ' cell. For example, x"y on two lines becomes "x""y<LF>z".
                            If sCellData.IndexOf(vbCrLf) >= 0 Then
                                sCellData = Replace(sCellData, vbCrLf, vbLf)
                                sCellData = Replace(sCellData, """", """""")
                                CopyWork = CopyWork & """" & sCellData & """" & vbTab
                            Else
                                CopyWork = CopyWork & sCellData & vbTab
                            End If
                        Next
                        ' The trailing tab is cut and CRLF ends the row. For example, cells A and
                        ' B give A<TAB>B<CRLF>.
                        CopyWork = Strings.Left(CopyWork, CopyWork.LastIndexOf(vbTab)) & vbCrLf
                    Next
                    Cursor.Current = Cursors.Default
                Else
                    '選択されているセルが一つもない場合は空文字を返す
                    CopyWork = String.Empty
                End If
            End With
            dgvGetClipboard = CopyWork
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Any error yields an empty string, which dgvCopy then places on the clipboard.
            dgvGetClipboard = String.Empty
        End Try
    End Function
#End Region

#Region "　貼り付けの処理 "
    Private Sub mnuEditPaste_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Call dgvPaste()
        End If
    End Sub

    Private Sub dgvPaste()
        Dim i As Integer, j As Integer
        Dim sCellData As String
        Dim iSelectedRows As Integer, iSelectedTopRow As Integer
        Dim iSelectedColumns As Integer, iSelectedLeftColumn As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim al As New ArrayList
            ' Rows are split on CRLF only, so LF breaks written by dgvGetClipboard stay inside
            ' their cell.
            Dim s() As String = Split(System.Windows.Forms.Clipboard.GetText, vbCrLf)
            For i = 0 To s.Length - 1
                ' Drops only a final empty piece. For example, "1<TAB>2<CRLF>3<TAB>4<CRLF>" gives
                ' two rows, not three.
                If i < s.Length - 1 OrElse Len(s(i)) > 0 Then
                    Dim v() As String = Split(s(i), vbTab)
                    al.Add(v)
                End If
            Next

            With dgvJitsumuMeiboData
                '選択されている行数と開始行を取得
                CountSelectedRows(dgvJitsumuMeiboData, iSelectedTopRow, iSelectedRows)

                '選択されている列数と開始列を取得
                CountSelectedColumns(dgvJitsumuMeiboData, iSelectedLeftColumn, iSelectedColumns)

                .CurrentCell = Nothing
                ' Pasting starts at the top-left of the current selection's bounding rectangle.
                .CurrentCell = dgvJitsumuMeiboData(iSelectedLeftColumn, iSelectedTopRow)

                ' Rows are added so one row remains after the pasted block. For example, top row
                ' 3, 4 lines and 5 rows adds 2 + 1 rows, giving 8 rows, with the paste ending at
                ' row 6.
                If iSelectedTopRow + al.Count - 1 >= .Rows.Count - 1 Then
                    For i = 0 To iSelectedTopRow + al.Count - .Rows.Count - 1
                        .Rows.Add()
                    Next
                    .Rows.Add()
                End If

                For i = 0 To al.Count - 1
                    ' Lines that fall below the last row are dropped.
                    If iSelectedTopRow + i > .Rows.Count - 1 Then Exit For
                    Dim s2() As String = DirectCast(al.Item(i), String())
                    For j = 0 To s2.Length - 1
                        ' Fields that fall beyond the last column are dropped.
                        If iSelectedLeftColumn + j > .Columns.Count - 1 Then Exit For
                        sCellData = s2(j).ToString
                        ' Only a field containing LF is treated as quoted: LF goes back to CRLF,
                        ' the outer quotes are removed, and doubled quotes are halved.
                        If sCellData.IndexOf(ControlChars.Lf) >= 0 Then
                            sCellData = Replace(sCellData, vbLf, vbCrLf)
                            If sCellData.Length >= 2 AndAlso sCellData.StartsWith("""") AndAlso sCellData.EndsWith("""") Then sCellData = sCellData.Substring(1, sCellData.Length - 2)
                            sCellData = Replace(sCellData, """" & """", """")
                        End If

                        ' データ入力チェック
                        Select Case .Columns(iSelectedLeftColumn + j).Name
                            Case tdgJitsumuMonth, tdgZaisekiMonth
                                sCellData = Trim(sCellData)
                                sCellData = Replace(sCellData, vbCrLf, "")
                                ' Keeps whole numbers 1 to 999 as Integer and blanks anything
                                ' else. CInt rounds, so "12.6" becomes 13. A numeric text past
                                ' Integer range is blanked as well.
                                If IsNumeric(sCellData) Then
                                    If Math.Round(CDbl(sCellData)) > 0 And Math.Round(CDbl(sCellData)) < 1000 Then
                                        dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = CInt(sCellData)
                                    Else
                                        dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ""
                                    End If
                                Else
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ""
                                End If
                            Case tdgBirthday
                                ' A text that ChangeJpDateShort cannot convert is stored as
                                ' whatever that call returns.
                                dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ChangeJpDateShort(sCellData)
                            Case tdgZaisekiStart, tdgZaisekiEnd
                                dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ChangeJpDateYearMonthShort(sCellData)
                                ' The row's month count is recomputed at once, from the new start
                                ' or end value.
                                CalcZaisekiMonth(iSelectedTopRow + i)
                            Case tdgGyoshu
                                sCellData = Trim(sCellData)
                                sCellData = Replace(sCellData, vbCrLf, "")

                                ' Numeric text goes through GetGyoshuNameShort and other text
                                ' through ConvertGyoshuNameShort. A result of "他" is not stored;
                                ' the cell is cleared instead, as for a number past Integer.
                                If IsNumeric(sCellData) AndAlso Math.Abs(CDbl(sCellData)) <= Integer.MaxValue Then
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = GetGyoshuNameShort(CInt(sCellData))
                                ElseIf ConvertGyoshuNameShort(sCellData) <> "他" Then
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ConvertGyoshuNameShort(sCellData)
                                Else
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ""
                                End If
                            Case tdgKubun
                                sCellData = Trim(sCellData)
                                sCellData = Replace(sCellData, vbCrLf, "")
                                ' The text is widened first, so a narrow イ, ロ or ハ typed as
                                ' half-width katakana matches the full-width letters.
                                sCellData = StrConv(sCellData, vbWide)
                                If sCellData = "イ" OrElse sCellData = "ロ" OrElse sCellData = "ハ" Then
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = sCellData
                                    ' For イ, school and course are filled in only if the row's
                                    ' school name is still blank, so an existing entry is not
                                    ' overwritten.
                                    If sCellData = "イ" AndAlso Len(CStr(dgvJitsumuMeiboData(CStr(tdgSchoolName), iSelectedTopRow + i).Value)) <= 0 Then
                                        Call GetSchoolAndSenkou(iSelectedTopRow + i)
                                    End If

                                Else
                                    ' Any value other than イ, ロ or ハ clears the cell.
                                    dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = ""
                                End If
                            Case Else
                                dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Value = sCellData
                        End Select
                        ' Each written cell is added to the selection, so the pasted block shows
                        ' as selected.
                        dgvJitsumuMeiboData(iSelectedLeftColumn + j, iSelectedTopRow + i).Selected = True
                    Next
                Next

            End With

            dgvJitsumuMeiboData.EndEdit()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Paste errors are swallowed after the cursor is reset. Cells already written before
            ' the error keep their new values.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "　行削除の処理 "
    Private Sub mnuEditDelete_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click
        If TypeOf Me.ActiveControl Is DataGridView Then
            Call dgvDelete()
        End If
    End Sub

    ''' <summary>
    ''' Every selected cell gets an empty string, whatever its column. Each write raises
    ''' CellValueChanged, which sets bEdit and, for start and end columns, recomputes the month
    ''' count.
    ''' </summary>
    Private Sub dgvDelete()
        Dim objCell As DataGridViewCell

        Try
            Cursor.Current = Cursors.WaitCursor
            For Each objCell In dgvJitsumuMeiboData.SelectedCells
                Select Case dgvJitsumuMeiboData.Columns(objCell.ColumnIndex).Name
                    Case tdgGyoshu
                        objCell.Value = ""
                    Case tdgKubun
                        objCell.Value = ""
                    Case Else
                        objCell.Value = String.Empty
                End Select
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "　行の挿入 "
    Private Sub mnuEditInsertRow_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click
        Dim i As Integer
        Dim iSelectedRows As Integer, iSelectedTopRow As Integer
        Dim iSelectedColumns As Integer

        Try
            '表部分が選択されていない時は終了
            If dgvJitsumuMeiboData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '選択されている行数と開始行を取得
            iSelectedRows = CountSelectedRows(dgvJitsumuMeiboData, iSelectedTopRow, iSelectedColumns)

            ' One blank row is inserted at the top row for each selected row from top to bottom.
            ' For a selection of rows 2 to 4, three rows go in at index 2 and the old rows move to
            ' 5 to 7.
            For i = iSelectedTopRow To iSelectedColumns
                dgvJitsumuMeiboData.Rows.Insert(iSelectedTopRow)
            Next

            With dgvJitsumuMeiboData
                ' Moves the current cell up by the count that CountSelectedRows returned.
                .CurrentCell = dgvJitsumuMeiboData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - iSelectedRows)
            End With
            bEdit = True

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "　行の追加 "
    Private Sub mnuEditAddRow_Click(sender As System.Object, e As System.EventArgs) Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click
        Dim i As Integer
        Dim iSelectedRows As Integer, iSelectedTopRow As Integer
        Dim iSelectedColumns As Integer

        Try
            '表部分が選択されていない時は終了
            If dgvJitsumuMeiboData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。" & _
                                "選択している行数だけ行を追加します。", "行の追加", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '選択されている行数と開始行を取得
            iSelectedRows = CountSelectedRows(dgvJitsumuMeiboData, iSelectedTopRow, iSelectedColumns)

            ' Adds as many rows as CountSelectedRows counted, appended at the end of the grid
            ' rather than at the selection.
            For i = 0 To iSelectedRows - 1
                dgvJitsumuMeiboData.Rows.Add()
            Next

            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region


#Region "　データグリッドビューのイベント "
    Private Sub dgvJitsumuMeiboData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvJitsumuMeiboData.CellBeginEdit
        '変更前の文字列を保持
        sOldDate = CStr(dgvJitsumuMeiboData(e.ColumnIndex, e.RowIndex).Value)
        ' Puts pnlBase back at the scroll position saved in CurrentPoint.
        Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    Private Sub dgvJitsumuMeiboData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuMeiboData.CellClick
        'ヘッダーがクリックされたら編集終了
        If (e.ColumnIndex < 0 OrElse e.RowIndex < 0) Then
            ' A click on a row or column header commits the edit in progress.
            dgvJitsumuMeiboData.EndEdit()
        End If
    End Sub

    Private Sub dgvJitsumuMeiboData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuMeiboData.CellDoubleClick
        Try
            If (e.ColumnIndex < 0 OrElse e.RowIndex < 0) Then Exit Sub
            With dgvJitsumuMeiboData(e.ColumnIndex, e.RowIndex)
                Select Case dgvJitsumuMeiboData.Columns(e.ColumnIndex).Name
                    Case tdgBirthday
                        '生年月日
                        .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                        ' RefreshEdit pushes the picked value into the open editor, so the EndEdit
                        ' that follows commits it instead of the old text.
                        dgvJitsumuMeiboData.RefreshEdit()
                        dgvJitsumuMeiboData.EndEdit()
                    Case tdgZaisekiStart, tdgZaisekiEnd
                        '在籍期間（年月）
                        .Value = ChangeJpDateYearMonthShort(SelectDate(CStr(.Value), 0, 2, 0, False))
                        dgvJitsumuMeiboData.RefreshEdit()
                        dgvJitsumuMeiboData.EndEdit()
                        CalcZaisekiMonth(e.RowIndex)
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvJitsumuMeiboData.CellValidating
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Runs only for typed edits. A blank entry is always accepted.
            If Not dgv.IsCurrentCellInEditMode Then Exit Sub
            Dim s As String = Trim(CStr(e.FormattedValue))
            If Len(s) <= 0 Then Exit Sub
            '日付に変換できない入力は元に戻す
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case tdgBirthday
                    ' An entry that does not convert to a date is rolled back with CancelEdit, but
                    ' validation is not cancelled, so the user can still leave the cell. For
                    ' example, typing abc restores the previous date.
                    If Len(ChangeJpDateShort(s)) <= 0 Then dgv.CancelEdit()
                Case tdgZaisekiStart, tdgZaisekiEnd
                    If Len(ChangeJpDateYearMonthShort(s)) <= 0 Then dgv.CancelEdit()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuMeiboData.CellEndEdit
        Try
            ' Clears bUsedF4, which is also passed to DropDownClickedCombo on mouse-up.
            bUsedF4 = False
            With dgvJitsumuMeiboData(e.ColumnIndex, e.RowIndex)
                ' Blank cells are left blank and skip all conversion.
                If Len(CStr(.Value)) <= 0 Then Exit Sub
                Select Case dgvJitsumuMeiboData.Columns(e.ColumnIndex).Name
                    Case tdgBirthday
                        .Value = ChangeJpDateShort(CStr(.Value))
                        ' If conversion yields nothing, the value saved in CellBeginEdit is
                        ' restored.
                        If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                    Case tdgZaisekiStart, tdgZaisekiEnd
                        .Value = ChangeJpDateYearMonthShort(CStr(.Value))
                        If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                    Case tdgZaisekiMonth, tdgJitsumuMonth
                        '1～999 の数値
                        If IsNumeric(.Value) AndAlso CInt(.Value) > 0 AndAlso CInt(.Value) < 1000 Then
                            .Value = CInt(.Value)
                        Else
                            .Value = ""
                        End If
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuMeiboData.CellEnter
        Try
            With dgvJitsumuMeiboData
                Select Case .Columns(e.ColumnIndex).Name
                    ' Japanese input is switched on only for the columns named by
                    ' JitumuMeiboColCode.ColName, tdgSchoolName and JitumuMeiboColCode.ColKinmu.
                    ' Every other column turns the IME off.
                    Case CStr(JitumuMeiboColCode.ColName), CStr(tdgSchoolName), CStr(JitumuMeiboColCode.ColKinmu)
                        '日本語入力
                        .ImeMode = ImeMode.Hiragana
                    Case Else
                        .ImeMode = ImeMode.Off
                End Select
            End With
            Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvJitsumuMeiboData.CellMouseDown
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            bDrag = True
            ' Remembers the clicked cell, so mouse-up can tell whether the same combo cell was
            ' pressed and released.
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub

    Private Sub dgvJitsumuMeiboData_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvJitsumuMeiboData.CellMouseUp
        bDrag = False
        'コンボボックスのセルをクリックしたらドロップダウンを開く
        DropDownClickedCombo(dgvJitsumuMeiboData, e, iClickedRow, iClickedColumn, bUsedF4)
    End Sub

    Private Sub dgvJitsumuMeiboData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJitsumuMeiboData.CellValueChanged
        Try
            ' Writes made while bLoad is True, such as during load or a row swap, and header-row
            ' events, neither mark the form edited nor trigger recalculation.
            If bLoad = True OrElse e.RowIndex < 0 Then Exit Sub
            bEdit = True
            Select Case dgvJitsumuMeiboData.Columns(e.ColumnIndex).Name
                Case tdgZaisekiStart, tdgZaisekiEnd
                    '在籍月数の再計算
                    CalcZaisekiMonth(e.RowIndex)
                Case tdgKubun
                    '区分イは学校名・学科名を取得
                    If CStr(dgvJitsumuMeiboData(e.ColumnIndex, e.RowIndex).Value) = "イ" _
                        AndAlso Len(CStr(dgvJitsumuMeiboData(CStr(tdgSchoolName), e.RowIndex).Value)) <= 0 Then
                        ' Fills school and course for a row set to イ only when its school name is
                        ' blank, matching the paste path.
                        GetSchoolAndSenkou(e.RowIndex)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvJitsumuMeiboData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                ' The grid reuses its editing controls, so each handler is removed before it is
                ' added. This keeps exactly one subscription per control.
                RemoveHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                AddHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                RemoveHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            ElseIf TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim cb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                RemoveHandler cb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                AddHandler cb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' The key is recorded here and consumed by SelectionChanged, once the grid has finished
        ' moving.
        PressKey = GetTabPressKey(e)
    End Sub

    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '月数の列は数字のみ
        Select Case dgvJitsumuMeiboData.CurrentCell.OwningColumn.Name
            Case tdgZaisekiMonth, tdgJitsumuMonth
                ' Limits typing in the month columns to digits. CellEndEdit still enforces the 1
                ' to 999 range.
                AcceptDigitsOnly(e)
        End Select
    End Sub

    Private Sub dgvJitsumuMeiboData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvJitsumuMeiboData.KeyDown
        Try
            ' Delete clears the selected cells without entering edit mode.
            If e.KeyCode = Keys.Delete Then
                '削除
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                '削除して編集状態にする
                dgvDelete()
                ' Backspace clears the selected cells, then opens the current cell for editing
                ' with its content selected.
                dgvJitsumuMeiboData.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvJitsumuMeiboData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJitsumuMeiboData.Leave
        'フォーカスの解除
        EndEditAndLeave(dgvJitsumuMeiboData)
    End Sub

    Private Sub dgvJitsumuMeiboData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJitsumuMeiboData.SelectionChanged
        Try
            bUsedF4 = False
            'キー入力による移動はグリッドが済ませているので、選択セルが見えるようにする
            bPressTab = (PressKey = pKeyTab OrElse PressKey = pKeyShiftTab)
            ' The Shift+Tab flag tells DispCell which direction the move came from.
            DispCell(dgvJitsumuMeiboData, bPressTab, PressKey = pKeyShiftTab)
            ' PressKey is reset, so a later mouse or programmatic selection is not treated as a
            ' Tab move.
            PressKey = 0
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
