' Drives the two editable grids of the qualified-engineer history form: one for work history and
' one for awards and penalties. It also moves the form's page data between an in-memory page array
' and the t12_SENNINRYAKUREKI_MAIN table. Grid events turn date cells into short Japanese-era
' text, keep the old value so bad input can be put back, and switch the IME per column. They also
' reroute Enter, Tab and arrow keys through the PressKey and bPressTab flags, which are shared by
' the editor's PreviewKeyDown, SelectionChanged and KeyDown. SenninRyakurekiPageData holds one
' element per page plus one spare trailing slot, and CurrentMaxPage is the page count. AddSennin
' fills it from the employee picker, LoadSenninGijutsushaData reads header rows into it, and
' SaveSenninGijutsushaData writes it back. Both database methods lock the external database file
' and then open the connection; on every exit they release the lock, closing the connection first
' wherever it was opened.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Imports ADODB
Imports VB = Microsoft.VisualBasic

Partial Public Class frmSenninRyakureki
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '　再現内容：専任技術者履歴・賞罰一覧（スキャンデータ確認用）
    '********************************************************************************

    Private Const tFld_Name As String = "Name"
    ''' <summary>
    ''' These constants name the columns of t12_SENNINRYAKUREKI_MAIN used by both the load and the
    ''' save, so header fields are read from and written to the same columns.
    ''' </summary>
    Private Const tFld_Birthday As String = "Birthday"
    Private Const tFld_Address As String = "Address"
    Private Const tFld_Post As String = "Post"
    Private Const tFld_CheckDate As String = "CheckDate"
    Private Const tFld_Shomeisha As String = "Shomeisha"

#Region "データグリッドチェンジ処理"
    ''' <summary>
    ''' データグリッドダブルクリック処理
    ''' </summary>
    ''' <param name="sender">イベントの送信元</param>
    ''' <param name="e">イベントの内容を格納している</param>
    ''' <remarks></remarks>
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellDoubleClick, dgvShobatsuData.CellDoubleClick

        ' Double-clicking a date cell opens the date picker seeded with the cell's current value
        ' and stores the result as short Japanese-era text. Any exception in the handler is
        ' swallowed.
        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            '選択列が有効であることを確認
            If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
                ' Clicks on a header report -1 for the row or column, and there is no cell to
                ' edit.
                Exit Sub
            End If

            ' Cells painted with the AppWorkspace colour are treated as locked and get no date
            ' picker.
            If dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SystemColors.AppWorkspace Then
                Exit Sub
            End If

            '年月日欄クリック時カレンダー開く
            If dgv.Columns(e.ColumnIndex).Name = CStr(ShokurekiColCode.ColWorkStart) Or dgv.Columns(e.ColumnIndex).Name = CStr(ShokurekiColCode.ColWorkEnd) Then

                ' Work start and end columns of the history grid: the picked date is reformatted
                ' before it is written back, then the edit is refreshed and committed.
                dgv.Item(e.ColumnIndex, e.RowIndex).Value = ChangeJpDateShort( _
                SelectDate(dgv.Item(e.ColumnIndex, e.RowIndex).Value, 0, 0, 0, False))
                dgv.RefreshEdit()
                dgvShokurekiData.EndEdit()

            ElseIf dgv.Columns(e.ColumnIndex).Name = CStr(ShobatsuColCode.ColShobatsuDate) Then

                ' The award/penalty date column is handled the same way but is committed on its
                ' own grid.
                dgv.Item(e.ColumnIndex, e.RowIndex).Value = ChangeJpDateShort( _
                SelectDate(dgv.Item(e.ColumnIndex, e.RowIndex).Value, 0, 0, 0, False))
                dgv.RefreshEdit()
                dgvShobatsuData.EndEdit()
            End If

            ' Puts the outer panel back at the scroll offset held in CurrentPoint. The
            ' AutoScrollPosition setter takes positive offsets while its getter reports negative
            ' ones, so the stored point is negated before it is applied.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' データグリッドセル変更処理
    ''' </summary>
    ''' <param name="sender">イベントの送信元</param>
    ''' <param name="e">イベントの内容を格納している</param>
    ''' <remarks></remarks>
    Private Sub DataGridView_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellValueChanged, dgvShobatsuData.CellValueChanged

        ' Changes made while the form is loading or showing a page are not user edits, so only
        ' other changes mark the form as modified.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If

    End Sub

    ''' <summary>
    ''' 編集開始：年月日欄（0,1:職歴 3:賞罰）は元の値を保持する
    ''' </summary>
    Private Sub DataGridView_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvShokurekiData.CellBeginEdit, dgvShobatsuData.CellBeginEdit
        ' Runs before CellEndEdit. The value kept here is what CellEndEdit writes back when the
        ' typed text does not convert to a date.
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' Same scroll restore as in the double-click handler.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

            ' Cleared first so that a non-date column leaves no stale value from an earlier edit.
            sOldDate = ""
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CStr(ShokurekiColCode.ColWorkStart), CStr(ShokurekiColCode.ColWorkEnd), CStr(ShobatsuColCode.ColShobatsuDate)
                    ' CStr of a Nothing cell gives an empty string, so reverting a blank date cell
                    ' leaves it blank.
                    sOldDate = CStr(dgv.Item(e.ColumnIndex, e.RowIndex).Value)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 編集終了：年月日欄は和暦に変換し、日付でなければ元の値に戻す
    ''' </summary>
    Private Sub DataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellEndEdit, dgvShobatsuData.CellEndEdit
        ' Normalises a typed date. Text that passes IsDate2 after ChangeJpDateShort is stored in
        ' its converted form; anything else is replaced by the value saved in CellBeginEdit.
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CStr(ShokurekiColCode.ColWorkStart), CStr(ShokurekiColCode.ColWorkEnd), CStr(ShobatsuColCode.ColShobatsuDate)
                    ' An emptied cell is left empty rather than reverted, so clearing a date is
                    ' allowed.
                    If Len(dgv.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                        Dim sDate As String = ChangeJpDateShort(CStr(dgv.Item(e.ColumnIndex, e.RowIndex).Value))
                        If IsDate2(sDate) Then
                            dgv.Item(e.ColumnIndex, e.RowIndex).Value = sDate
                        Else
                            dgv.Item(e.ColumnIndex, e.RowIndex).Value = sOldDate
                        End If
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Date cells take half-width digits, so the IME is switched off there and back to hiragana for
    ''' the text columns.
    ''' </summary>
    Private Sub DataGridView_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellEnter, dgvShobatsuData.CellEnter
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CStr(ShokurekiColCode.ColWorkStart), CStr(ShokurekiColCode.ColWorkEnd), CStr(ShobatsuColCode.ColShobatsuDate)
                    dgv.ImeMode = ImeMode.Off
                Case Else
                    dgv.ImeMode = ImeMode.Hiragana
            End Select
            ' Same scroll restore as in the double-click handler.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShokurekiData.CellClick, dgvShobatsuData.CellClick
        ' A click on a header (index -1) commits any edit in progress before focus moves off the
        ' cell.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then CType(sender, DataGridView).EndEdit()
    End Sub

    ''' <summary>
    ''' Leaving a grid commits the pending edit and clears the current cell, so no cell is left open
    ''' in edit while focus is elsewhere.
    ''' </summary>
    Private Sub DataGridView_Leave(sender As Object, e As System.EventArgs) Handles dgvShokurekiData.Leave, dgvShobatsuData.Leave
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.EndEdit()
        dgv.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' 列見出しと行番号の描画
    ''' </summary>
    Private Sub DataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvShokurekiData.CellPainting, dgvShobatsuData.CellPainting
        ' Replaces default header painting: column headers get centred captions, and row headers
        ' get a 1-based row number.
        Dim dgv As DataGridView = CType(sender, DataGridView)

        '列見出しの描画指定
        If (e.ColumnIndex >= 0) And (e.RowIndex < 0) Then
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                ' The default painting is drawn first. Its interior, inset 1 px left and right and
                ' 2 px top and bottom, is then covered with the back colour, which erases the
                ' default caption but keeps the border before the caption is redrawn centred.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim R As Rectangle = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2, e.CellBounds.Width - 2, e.CellBounds.Height - 4)
                e.Graphics.FillRectangle(Brush, R)
                If Len(CStr(e.Value)) > 0 Then
                    TextRenderer.DrawText(e.Graphics, CStr(e.Value), e.CellStyle.Font, R, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
                End If
                ' Handled stops the grid from painting the cell again over the custom drawing.
                e.Handled = True
            Catch ex As Exception
            Finally
                ' The brush is disposed even when painting throws.
                Brush.Dispose()
            End Try
        End If

        '行ヘッダー部分の描画指定（行番号）
        If (e.ColumnIndex < 0) And (e.RowIndex >= 0) Then
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim RowRect As Rectangle = e.CellBounds
                RowRect.Inflate(-2, -2)
                ' Row index 0 is shown as 1 and index 9 as 10, right-aligned inside the cell
                ' bounds shrunk by 2 px on every side.
                TextRenderer.DrawText(e.Graphics, CStr(e.RowIndex + 1), e.CellStyle.Font, RowRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
                If e.RowIndex = 0 Then
                    ' While the first row header is painted, the top-left area above the row
                    ' headers is also filled with the back colour.
                    e.Graphics.FillRectangle(Brush, New Rectangle(2, 2, dgv.RowHeadersWidth - 2, dgv.ColumnHeadersHeight - 2))
                End If
                e.Handled = True
            Catch ex As Exception
            Finally
                Brush.Dispose()
            End Try
        End If
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvShokurekiData.EditingControlShowing, dgvShobatsuData.EditingControlShowing
        ' Only text-box editing controls get the key hook; other editor types keep the default key
        ' handling.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            ' The editing control is reused between cells, so the handler is removed before it is added.
            RemoveHandler e.Control.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
            AddHandler e.Control.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
        End If
    End Sub

    ''' <summary>
    ''' The editor's PreviewKeyDown sees navigation keys before the grid moves. The key is recorded
    ''' in PressKey so that SelectionChanged, raised by the grid's own move, can react to it once.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView
        ' Reset first so that any key not listed below leaves no pending move.
        PressKey = 0
        ' Enter moves one cell right: the grid's own move down is undone by the queued Up.
        If (e.KeyCode = Keys.Return) And (Not e.Shift) Then
            ' The Up is skipped on the last row, where the grid has no row below to undo.
            If dgv.CurrentCell.RowIndex <> dgv.Rows.Count - 1 Then SendKeys.Send("{Up}")
            SendKeys.Send("{Tab}")
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Right) Then
            ' Shifted arrows are not recorded and keep the grid's default behaviour.
            PressKey = pKeyRight
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Left) Then
            PressKey = pKeyLeft
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Up) Then
            PressKey = pKeyUp
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Down) Then
            PressKey = pKeyDown
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Tab) Then
            PressKey = pKeyTab
        ElseIf e.Shift And (e.KeyCode = Keys.Tab) Then
            PressKey = pKeyShiftTab
        End If
    End Sub

    ''' <summary>
    ''' Acts after the grid has already moved the selection for a key recorded by the editor hook.
    ''' PressKey is cleared before any keys are sent, so the SelectionChanged those keystrokes raise
    ''' in turn does not handle the same key twice.
    ''' </summary>
    Private Sub DataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvShokurekiData.SelectionChanged, dgvShobatsuData.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Arrow keys clear bPressTab so the DispCell call at the end runs. Tab and Shift+Tab
            ' set it and call DispCell themselves, passing True as the third argument only for
            ' Shift+Tab.
            If PressKey = pKeyRight Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Right}")
                Call MoveCellRight(dgv, True)
            ElseIf PressKey = pKeyLeft Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Left}")
                Call MoveCellLeft(dgv, True)
            ElseIf PressKey = pKeyUp Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Up}")
                Call MoveCellAbove(dgv, True)
            ElseIf PressKey = pKeyDown Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Down}")
                Call MoveCellBelow(dgv, True)
            ElseIf PressKey = pKeyTab Then
                PressKey = 0
                bPressTab = True
                Call MoveCellRight(dgv, False)
                Call DispCell(dgv, True, False)
            ElseIf PressKey = pKeyShiftTab Then
                PressKey = 0
                bPressTab = True
                Call MoveCellLeft(dgv, False)
                Call DispCell(dgv, True, True)
            End If
            ' Cleared on every path so a recorded key is used by at most one selection change.
            PressKey = 0
            ' After an arrow move or a plain selection change, DispCell runs with both flags
            ' False; after Tab it has already run above.
            If Not bPressTab Then Call DispCell(dgv, False, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keys pressed while no cell is in edit arrive here rather than at the editor hook. They call
    ''' the same move helpers, passing False where the editor path passes True.
    ''' </summary>
    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvShokurekiData.KeyDown, dgvShobatsuData.KeyDown
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            If (e.Shift = False) And (e.KeyCode = Keys.Enter) Then
                Call EnterKeyDown(e)
                bPressTab = False
                Call DispCell(dgv, False, False)
            ElseIf ((e.Shift = False) And (e.KeyCode = Keys.Tab)) Or ((e.Shift = False) And (e.KeyCode = Keys.Right)) Then
                Call MoveCellRight(dgv, False)
                ' Right arrow moves like Tab but leaves bPressTab False, so DispCell is called
                ' only for Tab.
                bPressTab = (e.KeyCode = Keys.Tab)
                If bPressTab Then Call DispCell(dgv, True, False)
            ElseIf ((e.Shift = True) And (e.KeyCode = Keys.Tab)) Or ((e.Shift = False) And (e.KeyCode = Keys.Left)) Then
                Call MoveCellLeft(dgv, False)
                bPressTab = (e.KeyCode = Keys.Tab)
                If bPressTab Then Call DispCell(dgv, True, True)
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Up) Then
                Call MoveCellAbove(dgv, False)
                bPressTab = False
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Down) Then
                Call MoveCellBelow(dgv, False)
                bPressTab = False
            ElseIf e.KeyCode = Keys.Delete Then
                ' Delete and Backspace both call dgvDelete. Backspace then opens the current cell
                ' with BeginEdit(True), which selects the editor's whole content.
                Call dgvDelete(dgv)
            ElseIf e.KeyCode = Keys.Back Then
                Call dgvDelete(dgv)
                Call dgv.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "データグリッド制限処理"

    ''' <summary>
    ''' 列コード取得
    ''' </summary>
    ''' <param name="iColCode"></param>
    ''' <param name="count"></param>
    ''' <remarks></remarks>
    Public Sub GetColCode(ByVal iColCode(,) As Integer, ByVal count() As Integer)

        ' Copies column codes out of a two-row table: row 0 for the work-history grid and row 1
        ' for the award/penalty grid, with count giving how many entries of each row are used. For
        ' example, count = {3, 2} copies iColCode(0,0..2) into ShokuColCode(0..2) and
        ' iColCode(1,0..1) into ShoColCode(0..1). Each array is sized one larger than its count,
        ' so its last slot stays 0.
        Try

            Dim lp As Integer

            MaxShokuColNum = count(0)                           '職　列 数
            ReDim ShokuColCode(MaxShokuColNum)                  '職　列 職種コード
            For lp = 0 To MaxShokuColNum - 1
                ShokuColCode(lp) = iColCode(0, lp)
            Next
            MaxShoColNum = count(1)                             '賞　列 数
            ReDim ShoColCode(MaxShoColNum)                      '賞　列 賞罰コード
            For lp = 0 To MaxShoColNum - 1
                ShoColCode(lp) = iColCode(1, lp)
            Next

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "ページデータ処理"

    ''' <summary>
    ''' ページにデータが存在しているかの確認
    ''' </summary>
    ''' <returns>結果（True：データあり、False：データなし）</returns>
    Private Function CheckPageDataExist() As Boolean

        Dim bExist As Boolean
        Dim i As Integer, j As Integer

        ' Looks for any non-empty header field, history row or award row on any page. A Date equal
        ' to Nothing is the Date default and counts as empty.
        Try
            Cursor.Current = Cursors.WaitCursor

            bExist = False

            ' Length - 2 stops before the spare slot: with 3 pages the array has 4 elements and i
            ' runs from 0 to 2.
            For i = 0 To SenninRyakurekiPageData.Length - 2

                If Len(SenninRyakurekiPageData(i).sName) > 0 Or _
                        SenninRyakurekiPageData(i).dBirthday <> Nothing Or _
                            Len(SenninRyakurekiPageData(i).sAddress) > 0 Or Len(SenninRyakurekiPageData(i).sPost) > 0 Or _
                                    SenninRyakurekiPageData(i).dCheckDate <> Nothing Or _
                                        Len(SenninRyakurekiPageData(i).sShomeisha) > 0 Then
                    bExist = True
                    Exit For
                End If

                For j = 0 To ShokurekiPageRow - 1
                    With SenninRyakurekiPageData(i).ShokurekiData(j)
                        If .dWorkStart <> Nothing Or .dWorkEnd <> Nothing Or _
                            Len(.sWorkDetail) > 0 Then
                            bExist = True
                            ' Exit For here only leaves the row loop; the page loop goes on, but
                            ' bExist stays True, so the result is the same.
                            Exit For
                        End If
                    End With
                Next

                For j = 0 To ShobatsuPageRow - 1
                    With SenninRyakurekiPageData(i).ShobatsuData(j)
                        If .dShobatsuDate <> Nothing Or Len(.sShobatsuDetail) > 0 Then
                            bExist = True
                            Exit For
                        End If
                    End With
                Next

            Next

            Cursor.Current = Cursors.Default

            CheckPageDataExist = bExist

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Any error reports that no data exists.
            CheckPageDataExist = False
        End Try

    End Function

    ''' <summary>
    ''' 専任技術者データをロードする
    ''' </summary>
    Private Sub LoadShokuinRecData()

        Dim bFirstFlg As Boolean
        Dim i As Integer, j As Integer

        ' Builds the candidate list for the employee picker from ShokuinRec. A record qualifies
        ' when category flags 0 and 1 are ○, flag 9 is not ○, flag 10 is empty, and at least one
        ' name part is non-blank.
        Try

            Cursor.Current = Cursors.WaitCursor
            j = 0
            bFirstFlg = False
            '-- データ読込
            ReDim SenninGijutsushaRec(1)

            ' j counts accepted records. ReDim(1) starts the array at two elements, and each
            ' accepted record after the first grows it to j + 1, so one trailing slot stays spare,
            ' as in the page array.
            For i = 0 To ShokuinRec.Length - 1

                If (ShokuinRec(i).Bunrui(0) = "○" AndAlso _
                   ShokuinRec(i).Bunrui(1) = "○" AndAlso _
                   ShokuinRec(i).Bunrui(9) <> "○" AndAlso _
                   Len(ShokuinRec(i).Bunrui(10)) <= 0) Then

                    bFirstFlg = True

                End If
                If bFirstFlg Then

                    If Len(Trim(ShokuinRec(i).Namae(0))) > 0 Or Len(Trim(ShokuinRec(i).Namae(1))) > 0 Then

                        j = j + 1

                        If j > 1 Then
                            ReDim Preserve SenninGijutsushaRec(j)
                        End If
                        ' Family and given names are joined with a full-width space; AddSennin
                        ' strips both kinds of space when it compares names.
                        SenninGijutsushaRec(j - 1).sName = Trim(ShokuinRec(i).Namae(0)) & "　" & Trim(ShokuinRec(i).Namae(1))           '氏名
                        SenninGijutsushaRec(j - 1).sName = Trim(SenninGijutsushaRec(j - 1).sName)
                        ' An empty or non-date birth date leaves dBirthday at the Date default,
                        ' which the save writes as NULL.
                        If Len(ShokuinRec(i).Born) > 0 AndAlso IsDate2(ShokuinRec(i).Born) = True Then
                            SenninGijutsushaRec(j - 1).dBirthday = CDate2(ShokuinRec(i).Born)   '生年月日
                        End If
                        SenninGijutsushaRec(j - 1).sAddress = ShokuinRec(i).Jusyo                       '住所
                        SenninGijutsushaRec(j - 1).sPost = ShokuinRec(i).Yakusyoku                      '役職

                    End If
                End If
                ' Reset for every record so the category test applies to each record on its own.
                bFirstFlg = False
            Next

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 専任回答者追記処理
    ''' </summary>
    ''' <param name="bFirstLoad">初回ロードの場合 true （読込時のみ）</param>
    Private Sub AddSennin(ByVal bFirstLoad As Boolean)

        Dim bExist As Boolean
        Dim i As Integer, j As Integer, k As Integer
        Dim MaxCount As Integer
        Dim MineMei As String
        Dim YouMei As String
        Dim SelectRetShokuin As System.Windows.Forms.DialogResult
        Dim NewSelectEmployee() As ShokuinDataRec       '従業員抽出データレコード

        ' Opens the employee picker with the current candidates and, on OK, turns the chosen
        ' employees into pages. The picker's output keeps the spare-last-slot convention, so
        ' NewSelectEmployee.Length - 1 is the number chosen. On the first load the page array is
        ' rebuilt from scratch; later calls merge the selection into it.
        Try

            ReDim NewSelectEmployee(1)
            SelectRetShokuin = _
            SelectShokuin(SenninGijutsushaRec, NewSelectEmployee, 12, _
                                1205, bFirstLoad)

            If SelectRetShokuin = Windows.Forms.DialogResult.OK Then    '従業員ウィンドウで、一つ以上選択されて [OK]を押下した場合

                If bFirstLoad Then

                    ' For example, 3 chosen employees arrive in 4 elements, giving 3 pages and a
                    ' page array of 4 elements.
                    CurrentMaxPage = NewSelectEmployee.Length - 1

                    ReDim SenninRyakurekiPageData(CurrentMaxPage)

                    For i = 0 To CurrentMaxPage - 1
                        SenninRyakurekiPageData(i).sName = NewSelectEmployee(i).sName
                        SenninRyakurekiPageData(i).dBirthday = NewSelectEmployee(i).dBirthday
                        SenninRyakurekiPageData(i).sAddress = NewSelectEmployee(i).sAddress
                        SenninRyakurekiPageData(i).sPost = NewSelectEmployee(i).sPost

                        ' ReDim(n) gives n+1 rows, and only the first ShokurekiPageRow rows are
                        ' set to the default record. The employee's own name becomes the signer.
                        ReDim SenninRyakurekiPageData(i).ShokurekiData(ShokurekiPageRow)
                        For j = 0 To ShokurekiPageRow - 1
                            SenninRyakurekiPageData(i).ShokurekiData(j) = DefaultShokurekiRec
                        Next
                        ReDim SenninRyakurekiPageData(i).ShobatsuData(ShobatsuPageRow)
                        For j = 0 To ShobatsuPageRow - 1
                            SenninRyakurekiPageData(i).ShobatsuData(j) = DefaultShobatsuRec
                        Next

                        SenninRyakurekiPageData(i).dCheckDate = Nothing
                        SenninRyakurekiPageData(i).sShomeisha = NewSelectEmployee(i).sName
                    Next

                Else        '新規追加の場合


                    ' MaxCount is fixed at the page count before any appends, so pages appended in
                    ' this loop are not searched for later entries.
                    MaxCount = CurrentMaxPage

                    For i = 0 To NewSelectEmployee.Length - 2           '追記する仕様なので、下のレコードは配列の数分必ずあるが、
                        '2回目以降追記時、最後の追加されたレコードは上の1回目の追加で追記されているため
                        'NewSelectEmployee配列の長さ -1 分にしてから、ループを行う必要がある
                        bExist = False

                        For j = 0 To MaxCount - 1
                            With SenninRyakurekiPageData(j)
                                MineMei = Replace(.sName, "　", " ")
                                MineMei = Replace(MineMei, " ", "")
                                YouMei = Replace(NewSelectEmployee(i).sName, "　", " ")
                                YouMei = Replace(YouMei, " ", "")

                                If MineMei = YouMei AndAlso _
                                    DateDiff(DateInterval.Day, .dBirthday, NewSelectEmployee(i).dBirthday) = 0 Then
                                    '同姓同名で誕生日が同一なら、ダウンロード時と同じ処理
                                    .sName = NewSelectEmployee(i).sName
                                    .dBirthday = NewSelectEmployee(i).dBirthday
                                    .sAddress = NewSelectEmployee(i).sAddress
                                    .sPost = NewSelectEmployee(i).sPost
                                    ' A matched page keeps its history and award rows; only the
                                    ' name, birthday, address and post are refreshed. Every page
                                    ' that matches is updated.
                                    bExist = True
                                End If
                            End With

                        Next

                        If bExist = False Then

                            ' With no match, the page count grows by one and the new page takes
                            ' the slot just before the spare one.
                            CurrentMaxPage += 1
                            ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)

                            With SenninRyakurekiPageData(CurrentMaxPage - 1)

                                .sName = NewSelectEmployee(i).sName
                                .dBirthday = NewSelectEmployee(i).dBirthday
                                .sAddress = NewSelectEmployee(i).sAddress
                                .sPost = NewSelectEmployee(i).sPost

                                ReDim .ShokurekiData(ShokurekiPageRow)
                                For k = 0 To ShokurekiPageRow - 1
                                    .ShokurekiData(k) = DefaultShokurekiRec
                                Next
                                ReDim .ShobatsuData(ShobatsuPageRow)
                                For k = 0 To ShobatsuPageRow - 1
                                    .ShobatsuData(k) = DefaultShobatsuRec
                                Next

                                .dCheckDate = Nothing
                                .sShomeisha = NewSelectEmployee(i).sName

                            End With

                        End If
                    Next

                End If

                ' Menus, function buttons and the grids are refreshed, and the form is marked
                ' edited, only when the picker returned OK.
                SetViewFuncStatus() '閲覧モードのサブメニュー制御

                SetPageEditFuncStatus()                 'ページ編集状態に合わせて機能ボタンの制御

                ShowCurrentPageData()                   'データグリッドへの現在ページデータ表示処理

                bEdit = True        '編集状態に移行

            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "コンボボックスリストデータ表示処理"
    ''' <summary>
    ''' 職名名称リストロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadShokumeiMasterData(ByRef cbo As ComboBox)

        Dim i As Integer

        ' Refills the combo box with the non-empty job-title names among the first
        ' SyokuNameDataNum master entries.
        Try
            'combo_Add
            cbo.Items.Clear()

            For i = 0 To SyokuNameDataNum - 1
                If Len(SyokuNameMstRec(i)) > 0 Then
                    cbo.Items.Add(SyokuNameMstRec(i))
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "データ読込/登録処理"

    ''' <summary>
    ''' 専任技術者データ読込処理
    ''' </summary>
    ''' <returns>結果（True：成功、False：失敗）</returns>
    Private Function LoadSenninGijutsushaData() As Boolean

        Dim iRet As DialogResult
        Dim Ret As Long
        Dim MinPage As Integer
        Dim sSQL As String
        Dim DataFileID As Double

        ' Reads the header rows of the current data file into the page array in page order,
        ' skipping rows flagged disabled. History and award rows are not read here.
        Try

            Cursor.Current = Cursors.WaitCursor

            'データパス設定
            gstrDataPath = DataFolderPath
            '外部ファイル確認
            Ret = LockPrefCustomMDB()

            ' A lock result of 0 or less means the file could not be reserved. The user may retry
            ' any number of times, and Cancel releases the lock and fails.
            If Ret <= 0 Then

                Do
                    iRet = MessageBox.Show("専任技術者のデータベースに接続できません。再接続を行いますか？　", _
                            "データ読込", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Warning)
                    If iRet <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    Ret = LockPrefCustomMDB()
                Loop While Ret <= 0
            End If
            'データベースを開く
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default

                Return False            'データベースが開けない場合
            End If

            Dim tkRec As New ADODB.Recordset

            DataFileID = GetDataFileID() '決算ID取得

            ' Only UseID 1 and 2 are handled; other values fail after closing and unlocking.
            If UseID = 1 Or UseID = 2 Then

                ' disabled = 0 hides the rows that a save has retired.
                sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page"

                tkRec.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default

                Return False
            End If

            ' An empty result leaves the page array as it was and still returns True.
            If (tkRec.BOF = False) And (tkRec.EOF = False) Then

                tkRec.MoveFirst()

                MinPage = 0

                Do Until tkRec.EOF

                    MinPage = MinPage + 1

                    ' More rows than pages grow the array by one page per extra row, keeping the
                    ' spare slot. For example, with 2 pages the third row makes CurrentMaxPage 3
                    ' and the array 4 elements. Fewer rows than pages leave the remaining pages
                    ' untouched.
                    If MinPage > CurrentMaxPage Then        'ページ最大数より分類コードが多い場合、ページ数を増やす
                        ReDim Preserve SenninRyakurekiPageData(MinPage)
                        CurrentMaxPage += 1
                    End If
                    With SenninRyakurekiPageData(MinPage - 1)

                        .sName = LoadData(tkRec, tFld_Name)                     '氏名

                        ' A NULL or non-date value becomes the Date default, the value the form
                        ' treats as empty.
                        If IsDBNull(tkRec.Fields(tFld_Birthday).Value) = False AndAlso IsDate2(tkRec.Fields(tFld_Birthday).Value) = True Then
                            .dBirthday = CDate2(tkRec.Fields(tFld_Birthday).Value)   '生年月日
                        Else
                            .dBirthday = Nothing
                        End If
                        .sAddress = LoadData(tkRec, tFld_Address)               '住所
                        .sPost = LoadData(tkRec, tFld_Post)                     '役職

                        If IsDBNull(tkRec.Fields(tFld_CheckDate).Value) = False AndAlso IsDate2(tkRec.Fields(tFld_CheckDate).Value) = True Then
                            .dCheckDate = CDate2(tkRec.Fields(tFld_CheckDate).Value)   '確認日
                        Else
                            .dCheckDate = Nothing
                        End If
                        .sShomeisha = LoadData(tkRec, tFld_Shomeisha)           '署名者

                    End With

                    tkRec.MoveNext()

                Loop

            End If
            ' Cleanup runs in this order: recordset, connection, then the file lock.
            tkRec.Close()

            CloseDBPrefCustom()

            UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default

            Return False

        End Try

    End Function

    ''' <summary>
    ''' 専任技術者データ登録処理
    ''' </summary>
    ''' <returns>結果（True：成功、False：失敗）</returns>
    Private Function SaveSenninGijutsushaData() As Boolean

        Dim iRet As DialogResult
        Dim bAdd As Boolean, i As Integer, Ret As Long
        Dim sSQL As String
        Dim MinPage As Integer
        Dim DataFileID As Double
        Dim bTrans As Boolean = False

        ' Writes every page back inside one transaction. All existing rows of the data file are
        ' first flagged disabled, then reused in page order and re-enabled, and pages beyond them
        ' are added as new rows. Existing rows left over when there are fewer pages stay disabled,
        ' which is how the load stops seeing them.
        Try

            Cursor.Current = Cursors.WaitCursor

            'データパス設定
            gstrDataPath = DataFolderPath
            '外部ファイル確認
            Ret = LockPrefCustomMDB()

            If Ret <= 0 Then

                Do
                    iRet = MessageBox.Show("専任技術者のデータベースに接続できません。再接続を行いますか？　", _
                            "データ保存", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Warning)
                    If iRet <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    Ret = LockPrefCustomMDB()
                Loop While Ret <= 0
            End If
            'データベースを開く
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False            'データベースが開けない場合
            End If

            Dim tkRec As New ADODB.Recordset

            DataFileID = GetDataFileID() '決算ID取得

            If UseID = 1 Or UseID = 2 Then

                ' Unlike the load, disabled rows are selected too, so rows retired by an earlier
                ' save are reused before new rows are added.
                sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_MAIN" & MakeWHERESection(DataFileIDStr) & " ORDER BY page"

                tkRec.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' bTrans records that a transaction is open, so the Catch rolls back only in that
            ' case.
            CNPrefCustom.BeginTrans()
            bTrans = True

            MinPage = 0
            bAdd = False
            If tkRec.BOF = False And tkRec.EOF = False Then
                tkRec.MoveFirst()
                '登録データ数分確保
                Do Until tkRec.EOF
                    MinPage = MinPage + 1
                    tkRec.Update("disabled", 1)
                    tkRec.MoveNext()
                Loop
                tkRec.MoveFirst()

            End If
            ' With no existing rows, every page is added as a new row.
            If MinPage = 0 Then bAdd = True

            If bAdd = True Or (tkRec.BOF = False And tkRec.EOF = False) Then


                If bAdd = False Then
                    tkRec.MoveFirst()
                End If

                ' For example, with 3 existing rows and 5 pages, pages 1 to 3 overwrite those
                ' rows, bAdd switches on at i = 2, and pages 4 and 5 are added. With 5 rows and 3
                ' pages, rows 4 and 5 keep disabled = 1.
                For i = 0 To CurrentMaxPage - 1
                    If bAdd = True Then
                        tkRec.AddNew()
                    End If

                    ' Every written row is re-enabled and stamped with the customer, the data file
                    ' id and its 1-based page number.
                    tkRec.Update("disabled", 0)

                    tkRec.Update("CustomerID", CustID)
                    ' UseID 1 fills DataFileID and DataFileIDStr; UseID 2 fills the _KY columns of
                    ' the same table.
                    If UseID = 1 Then
                        tkRec.Update("DataFileID", DataFileID)
                        tkRec.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        tkRec.Update("DataFileID_KY", DataFileID)
                        tkRec.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()     'Ret = LockPrefCustomMDBなので別の言い方ならRet = -1でもOK
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    tkRec.Update("page", i + 1)

                    With SenninRyakurekiPageData(i)

                        UpdateData(tkRec, tFld_Name, .sName)

                        ' A Date default is stored as NULL, the reverse of the conversion done on
                        ' load.
                        If .dBirthday <> Nothing Then
                            tkRec.Update(tFld_Birthday, .dBirthday)
                        Else
                            tkRec.Update(tFld_Birthday, DBNull.Value)
                        End If

                        UpdateData(tkRec, tFld_Address, .sAddress)
                        UpdateData(tkRec, tFld_Post, .sPost)

                        If .dCheckDate <> Nothing Then
                            tkRec.Update(tFld_CheckDate, .dCheckDate)
                        Else
                            tkRec.Update(tFld_CheckDate, DBNull.Value)
                        End If
                        UpdateData(tkRec, tFld_Shomeisha, .sShomeisha)

                    End With

                    ' RecordUpdate gets the save time on every row, while InetCheckDate is cleared
                    ' only on newly added rows.
                    tkRec.Update("RecordUpdate", Now)
                    'ダウンロード日時を初期値にする　2014/02/03
                    If bAdd = True Then     '新規の場合ダウンロード日時初期化
                        tkRec.Update("InetCheckDate", DBNull.Value)
                    End If
                    tkRec.MoveNext()

                    ' Once the last existing row has been reused, the following pages switch to
                    ' AddNew.
                    If i = MinPage - 1 Then
                        bAdd = True
                    End If

                Next i

            End If

            tkRec.Close()

            ' The commit comes before the close and unlock. bTrans is cleared so that a later
            ' failure does not try to roll back a committed transaction.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()

            UnLockPrefCustomMDB()     'Ret = LockPrefCustomMDBなので別の言い方ならRet = -1でもOK

            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception

            ' Rolled back only if BeginTrans ran; failures before it just close the connection and
            ' release the lock.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default

            Return False

        End Try

    End Function
#End Region

End Class
