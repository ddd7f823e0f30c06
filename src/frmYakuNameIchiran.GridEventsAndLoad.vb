' Drives keyboard and mouse behaviour for dgvYakuNameIchiranData, loads the stored list from the
' PrefCustom database, and shows it in the grid. Key and selection handlers share the fields
' bPressTab and PressKey, so a key pressed in a cell editor is finished in SelectionChanged
' through the MoveCell* and DispCell helpers. Birthday and zip code cells are normalized when
' editing ends, and header and row-number cells are painted by hand. LoadYakuNameIchiranDataMain
' fills the header controls from the MAIN table. LoadYakuNameIchiranDataSub fills the YakuinRec
' array from the SUB table, and ShowYakuNameIchiranData then copies that array into grid rows, so
' it needs the array filled first.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

    '//更新項目（定数）

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    '''''''''''''
    ''''1.19
    'EnterKeyによる移動先をすべてのセルに対して実行するよう機能拡張する
    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvYakuNameIchiranData.KeyDown
        ' Each key branch ends with Return, and any exception is dropped, so a key that matches no
        ' branch falls through to the grid's own handling.
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' Enterキーを押したとき
            If (e.Shift = False) And (e.KeyCode = Keys.Enter) Then
                ' EnterKeyDown does the move. DispCell is then called with both flags False, the
                ' same call SelectionChanged makes when the last move was not a Tab.
                Call EnterKeyDown(e)

                ' bPressTab records whether the last move came from Tab. SelectionChanged reads it
                ' and skips its own DispCell(False, False) call while it is True.
                bPressTab = False

                '////////////////////////////
                Call DispCell(dgv, False, False)
                '/////////////////////////////

                Return

                ' Tabキーを押したとき
            ElseIf ((e.Shift = False) And (e.KeyCode = Keys.Tab)) Or _
                    ((e.Shift = False) And (e.KeyCode = Keys.Right)) Then
                ' 右へ移動
                Call MoveCellRight(dgv, False)

                ' Right arrow and Tab share the move, but only Tab calls DispCell with its first
                ' flag True and sets bPressTab. That keeps the next SelectionChanged from
                ' redisplaying the cell with False.
                If e.KeyCode = Keys.Tab Then
                    '//////////////////////////////
                    Call DispCell(dgv, True, False)

                    bPressTab = True
                    '////////////////////////////////////////
                Else
                    bPressTab = False
                End If

                Return

                ' Shift + Tab を押したとき
            ElseIf ((e.Shift = True) And (e.KeyCode = Keys.Tab)) Or _
                    ((e.Shift = False) And (e.KeyCode = Keys.Left)) Then
                ' 左へ移動
                Call MoveCellLeft(dgv, False)

                ' Shift+Tab mirrors the Tab branch with DispCell(True, True). Left arrow only
                ' clears the flag.
                If e.KeyCode = Keys.Tab Then
                    '/////////////////////////////
                    Call DispCell(dgv, True, True)

                    bPressTab = True
                    ''''''''''''''''''''''''''''''''''''''
                Else
                    bPressTab = False
                End If

                Return

                ' (Shift +) Up を押したとき
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Up) Then
                ' 上へ移動
                Call MoveCellAbove(dgv, False)

                ' Up and Down clear bPressTab, so the SelectionChanged raised by the move calls
                ' DispCell(False, False). These moves pass False as the second MoveCell argument;
                ' the calls made from SelectionChanged pass True.
                bPressTab = False

                Return

                ' (Shift +) Down を押したとき
            ElseIf (e.Shift = False) And (e.KeyCode = Keys.Down) Then
                ' 下へ移動
                Call MoveCellBelow(dgv, False)

                bPressTab = False

                Return

                ' Delを押したとき
            ElseIf e.KeyCode = Keys.Delete Then

                ' Delete clears the selection through dgvDelete without starting an edit.
                Call dgvDelete()

                Return

                ' BSを押したとき
            ElseIf e.KeyCode = Keys.Back Then

                ' Backspace clears the same way as Delete. It then starts editing with
                ' BeginEdit(True), which selects the cell's content, so typing goes straight into
                ' the emptied cell.
                Call dgvDelete()

                Call dgvYakuNameIchiranData.BeginEdit(True)

                Return

            End If

        Catch ex As Exception

        End Try

    End Sub
    '1.14
    Private Sub DataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYakuNameIchiranData.CellClick
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' A click on a row or column header (index -1) commits any pending edit. Clicks on
            ' body cells leave edit handling to the grid.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Call dgv.EndEdit()

        Catch ex As Exception

        End Try

    End Sub
    '1.14
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYakuNameIchiranData.CellDoubleClick

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' ヘッダー行のセルなら抜ける
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            ' 印刷なし（施設／従事者）セルなら抜ける
            If dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SystemColors.AppWorkspace Then Exit Sub

            '生年月日入力
            If dgv.Columns(e.ColumnIndex).Name = CStr(YakuCol.BirthDay) Then
                ' The birthday cell's text is handed to SelectDate, and the chosen date is
                ' converted by ChangeJpDateShort. RefreshEdit pushes the new value into an open
                ' editor, and EndEdit commits it, which raises CellEndEdit to check it again.
                dgv.Item(e.ColumnIndex, e.RowIndex).Value = ChangeJpDateShort(SelectDate(CStr(dgv.Item(e.ColumnIndex, e.RowIndex).Value), 0, 0, 0, False))
                dgv.RefreshEdit()
                Call dgvYakuNameIchiranData.EndEdit()
            End If

            ' Puts the panel scroll back to CurrentPoint. AutoScrollPosition reads back negative
            ' offsets but is set with positive ones, so a stored (0, -120) is negated to (0, 120).
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYakuNameIchiranData.CellValueChanged
        ' bEdit is set only when neither bLoad nor bShow is on, so filling the grid from code does
        ' not mark the form as edited. KeepCellValue still runs for every change.
        If bLoad = False And bShow = False Then bEdit = True
        '性別で選んだ表示名（男・女）は選択リストの値（1・2）で持つ（Mono）
        KeepCellValue(dgvYakuNameIchiranData, e)
    End Sub

    '性別の値（1・2）を表示名（男・女）で見せる（Mono）
    Private Sub DataGridView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvYakuNameIchiranData.CellFormatting
        FormatComboCell(dgvYakuNameIchiranData, e)
    End Sub

    '値（1・2）の入った性別で選んだ表示名は値の型に合わず確定できないので、選択リストの値で確定する（Mono）
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvYakuNameIchiranData.DataError
        ComboCellDataError(dgvYakuNameIchiranData, e)
    End Sub

    Private Sub DataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvYakuNameIchiranData.CellBeginEdit
        Try
            ' Restores the panel scroll position before editing begins, the same way as on
            ' double-click.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            '生年月日は編集前の値を保持する
            If dgvYakuNameIchiranData.Columns(e.ColumnIndex).Name = CStr(YakuCol.BirthDay) Then
                ' sOldDate keeps the value from before the edit, so CellEndEdit can put it back
                ' when the new text is not a date.
                sOldDate = CStr(dgvYakuNameIchiranData(e.ColumnIndex, e.RowIndex).Value)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYakuNameIchiranData.CellEndEdit
        Try
            Dim dgv As DataGridView = dgvYakuNameIchiranData
            ' CStr of an empty cell gives an empty string. An empty birthday therefore skips the
            ' check below and stays empty.
            Dim sValue As String = CStr(dgv(e.ColumnIndex, e.RowIndex).Value)
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case CStr(YakuCol.BirthDay)
                    ' 日付でなければ編集前に戻す
                    If Len(sValue) > 0 Then
                        ' The text is converted first and the converted form is then checked with
                        ' IsDate2. If the check fails, the value saved in CellBeginEdit is
                        ' restored.
                        sValue = ChangeJpDateShort(sValue)
                        If IsDate2(sValue) Then
                            dgv(e.ColumnIndex, e.RowIndex).Value = sValue
                        Else
                            dgv(e.ColumnIndex, e.RowIndex).Value = sOldDate
                        End If
                    End If
                Case CStr(YakuCol.ZipCode)
                    ' 郵便番号は貼り付けと同じく編集し、空の住所欄を埋める
                    dgv(e.ColumnIndex, e.RowIndex).Value = FormatZipCode(sValue)
                    ' FormatZipCode is applied again to the raw text. The normalized code, the
                    ' address column found by name, and the row are passed on, so the address can
                    ' be filled from the zip code.
                    SetZipCodeToAddress(FormatZipCode(sValue), GetColNum(CStr(YakuCol.Address), dgv), e.RowIndex)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYakuNameIchiranData.CellEnter
        Try
            With dgvYakuNameIchiranData
                Select Case .Columns(e.ColumnIndex).Name
                    ' The grid's IME mode is chosen by the column being entered: Hiragana for the
                    ' Name, Yakusyoku, Address and Honseki columns, Katakana for Kana, and off for
                    ' birthday and zip code. Any other column keeps the mode that was last set.
                    Case CStr(YakuCol.Name), CStr(YakuCol.Yakusyoku), CStr(YakuCol.Address), CStr(YakuCol.Honseki)
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(YakuCol.Kana)
                        .ImeMode = ImeMode.Katakana
                    Case CStr(YakuCol.BirthDay), CStr(YakuCol.ZipCode)
                        .ImeMode = ImeMode.Off
                End Select
            End With
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvYakuNameIchiranData.Leave
        ' Leaving the grid commits the edit and clears CurrentCell, so no cell stays current while
        ' focus is elsewhere.
        dgvYakuNameIchiranData.EndEdit()
        dgvYakuNameIchiranData.CurrentCell = Nothing
    End Sub

    '列見出しと行番号の描画
    Private Sub DataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvYakuNameIchiranData.CellPainting
        ' Column header cells (row -1) get default painting first. An inner rectangle, inset 1 px
        ' left and right and 2 px top and bottom, is then filled with the back colour to hide the
        ' default text, and the text is redrawn centred. A 100x24 cell at (0,0) gives the
        ' rectangle (1,2,98,20).
        If (e.ColumnIndex >= 0) And (e.RowIndex < 0) Then
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim R As Rectangle = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2, e.CellBounds.Width - 2, e.CellBounds.Height - 4)
                e.Graphics.FillRectangle(Brush, R)
                If Len(CStr(e.Value)) > 0 Then
                    TextRenderer.DrawText(e.Graphics, CStr(e.Value), e.CellStyle.Font, R, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
                End If
                ' Handled = True stops the grid from painting over the custom drawing.
                e.Handled = True
            Catch ex As Exception
            Finally
                ' The brush is disposed in Finally, so the GDI object is released even if painting
                ' throws.
                Brush.Dispose()
            End Try
        End If

        ' Row header cells show the one-based row number (RowIndex + 1), right-aligned inside
        ' bounds shrunk by 2 px on each side.
        If (e.ColumnIndex < 0) And (e.RowIndex >= 0) Then
            Dim Brush = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim RowRect As Rectangle = e.CellBounds
                RowRect.Inflate(-2, -2)
                TextRenderer.DrawText(e.Graphics, CStr(e.RowIndex + 1), e.CellStyle.Font, RowRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
                If e.RowIndex = 0 Then
                    ' While painting row 0, a rectangle at the grid's top-left corner, sized from
                    ' the row header width and the column header height, is also filled with the
                    ' header back colour.
                    e.Graphics.FillRectangle(Brush, New Rectangle(2, 2, dgvYakuNameIchiranData.RowHeadersWidth - 2, dgvYakuNameIchiranData.ColumnHeadersHeight - 2))
                End If
                e.Handled = True
            Catch ex As Exception
            Finally
                Brush.Dispose()
            End Try
        End If
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvYakuNameIchiranData.EditingControlShowing
        ' The editing control is reused between cells, so the handler is removed before it is added.
        RemoveHandler e.Control.PreviewKeyDown, AddressOf EditingControl_PreviewKeyDown
        AddHandler e.Control.PreviewKeyDown, AddressOf EditingControl_PreviewKeyDown
        '性別は今の値を選んで編集を始め、一覧を閉じたら確定する（Mono）
        SelectComboCellValue(dgvYakuNameIchiranData, e)
    End Sub

    Private Sub EditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' PressKey is reset on every key in the editor and then set to a code for an arrow, Tab or
        ' Shift+Tab. The selection change that follows reads it and handles the move.
        PressKey = 0
        ' Enter moves one cell right: the grid's own move down is undone by the queued Up.
        If (e.KeyCode = Keys.Return) And (Not e.Shift) Then
            With dgvYakuNameIchiranData
                ' SendKeys queues keystrokes that are processed after this handler returns, so
                ' they arrive after the grid has handled Enter itself. On the last row only the
                ' Tab is queued.
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then SendKeys.Send("{Up}")
            End With
            SendKeys.Send("{Tab}")
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Right) Then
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

    Private Sub DataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvYakuNameIchiranData.SelectionChanged
        Try
            Dim dgv As DataGridView = dgvYakuNameIchiranData
            ' For an arrow key pressed in an editor, the same arrow is sent again and MoveCell* is
            ' called with True. Tab and Shift+Tab send no key: they call MoveCell* with False and
            ' DispCell with the first flag True.
            If PressKey = pKeyRight Then
                bPressTab = False
                SendKeys.Send("{Right}")
                Call MoveCellRight(dgv, True)
            ElseIf PressKey = pKeyLeft Then
                bPressTab = False
                SendKeys.Send("{Left}")
                Call MoveCellLeft(dgv, True)
            ElseIf PressKey = pKeyUp Then
                bPressTab = False
                SendKeys.Send("{Up}")
                Call MoveCellAbove(dgv, True)
            ElseIf PressKey = pKeyDown Then
                bPressTab = False
                SendKeys.Send("{Down}")
                Call MoveCellBelow(dgv, True)
            ElseIf PressKey = pKeyTab Then
                bPressTab = True
                Call MoveCellRight(dgv, False)
                Call DispCell(dgv, True, False)
            ElseIf PressKey = pKeyShiftTab Then
                bPressTab = True
                Call MoveCellLeft(dgv, False)
                Call DispCell(dgv, True, True)
            End If
            ' PressKey is cleared so the next selection change, if it was not caused by an editor
            ' key, does no extra move.
            PressKey = 0
            ' When the move did not come from Tab, the current cell is redisplayed with both
            ' DispCell flags False.
            If Not bPressTab Then Call DispCell(dgv, False, False)
        Catch ex As Exception
        End Try
    End Sub

    'すべて選択
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        ' Select All works on whichever control is active: text box, combo box or grid. Any other
        ' active control is left unchanged.
        If TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            CType(Me.ActiveControl, ComboBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            CType(Me.ActiveControl, DataGridView).SelectAll()
        End If
    End Sub
    '"指定された行のデータが存在するかどうか探す"
    '"（引数）index:対象の行"
    '"（戻り値）True:データあり / False:データなし"
    Private Function CheckRowDataExist(ByVal index As Integer) As Boolean
        ' A row counts as having data when its Print box is checked or its Name is filled.
        ' Otherwise it counts when its birthday is a valid date other than DateTime.MinValue, or
        ' when any of Yakusyoku, Address, Honseki, Kana or ZipCode is filled. Seibetu is not
        ' looked at. With Print unchecked, Name empty and only Honseki filled, the result is True.
        Try
            Dim ret As Boolean

            Cursor.Current = Cursors.WaitCursor

            ret = False

            ''''1.19 20100929       印刷無（施設／従事者）のデータがない場合何もしない
            If CBool(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Print), dgvYakuNameIchiranData), index).Value) = False AndAlso _
                Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Name), dgvYakuNameIchiranData), index).Value) <= 0 Then
                '従事者のデータがすべてない場合は何もしない
                If IsDate2(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.BirthDay), dgvYakuNameIchiranData), index).Value) AndAlso _
                    CDate2(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.BirthDay), dgvYakuNameIchiranData), index).Value) <> DateTime.MinValue Then
                    ret = True
                ElseIf Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Yakusyoku), dgvYakuNameIchiranData), index).Value) <= 0 AndAlso _
                    Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Address), dgvYakuNameIchiranData), index).Value) <= 0 AndAlso _
                    Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Honseki), dgvYakuNameIchiranData), index).Value) <= 0 AndAlso _
                    Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.Kana), dgvYakuNameIchiranData), index).Value) <= 0 AndAlso _
                    Len(dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuCol.ZipCode), dgvYakuNameIchiranData), index).Value) <= 0 Then
                Else
                    ret = True
                End If
            Else
                ret = True
            End If


            Cursor.Current = Cursors.Default
            ' The wait cursor set above is put back before the result is returned.
            CheckRowDataExist = ret

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' A failed conversion, such as a Print value that CBool cannot read, ends here and
            ' reports the row as empty.
            CheckRowDataExist = False
        End Try
    End Function
    '"指定されたレコードのデータが存在するかどうか探す"
    '"（引数）Rec:対象のレコード"
    '"（戻り値）True:データあり / False:データなし"
    Private Function CheckRecDataExist(ByVal Rec As YAKUIN_REC) As Boolean
        ' This applies the CheckRowDataExist rule to a stored record. Print other than 1 plus an
        ' empty sName leads to the other checks. A birthday later than CDate(Nothing), which is
        ' DateTime.MinValue, counts as data, and so does any filled sFurigana, sAddress, Honseki,
        ' sPost or ZipCode. Gender is ignored.
        Try
            Dim ret As Boolean

            Cursor.Current = Cursors.WaitCursor

            ret = False

            '1.18
            If Rec.Print <> 1 AndAlso Len(Rec.YakuRec.sName) <= 0 Then
                '従事者のデータがすべてない場合は何もしない
                If Rec.YakuRec.dBirthday > CDate(Nothing) Then
                    ret = True
                ElseIf Len(Rec.YakuRec.sFurigana) <= 0 AndAlso _
                        Len(Rec.YakuRec.sAddress) <= 0 AndAlso _
                        Len(Rec.Honseki) <= 0 AndAlso _
                        Len(Rec.YakuRec.sPost) <= 0 AndAlso _
                        Len(Rec.ZipCode) <= 0 Then
                Else
                    ret = True
                End If
            Else
                ret = True
            End If

            Cursor.Current = Cursors.Default
            CheckRecDataExist = ret

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            CheckRecDataExist = False
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Function LoadYakuNameIchiranDataMain() As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor

            '//データ格納パスの設定
            gstrDataPath = DataFolderPath

            ' LockPrefCustomMDB returns 0 or less on failure. The user is asked to retry, and the
            ' label loop keeps trying until the lock succeeds or the user cancels. Cancel unlocks
            ' and returns False before the database has been opened.
            If LockPrefCustomMDB() <= 0 Then
11:             If MessageBox.Show("提出先情報に接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                    Call UnLockPrefCustomMDB()
                    Cursor.Current = Cursors.Default
                    LoadYakuNameIchiranDataMain = False
                    Exit Function
                End If
                If LockPrefCustomMDB() <= 0 Then GoTo 11
            End If

            ' If opening fails, only the lock is released, since no connection is open.
            If OpenDBPrefCustom() = False Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadYakuNameIchiranDataMain = False
                Exit Function
            End If

            Dim adoRs As Recordset

            adoRs = New Recordset

            Dim DataID As Double
            Dim SQL As String

            DataID = GetDataFileID()

            '//(tKYOKA_YAKUINNAME_ITIRAN_MAIN)

            If UseID = 1 OrElse UseID = 2 Then
                ' Rows are filtered by MakeWHERESection(DataFileIDStr) and disabled = 0. Only a
                ' UseID of 1 or 2 runs the query.
                SQL = "SELECT * FROM tKYOKA_YAKUINNAME_ITIRAN_MAIN" & MakeWHERESection(DataFileIDStr) & _
                      " AND disabled = 0"

                adoRs.Open(SQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

                'アクセス権のヒットがないとき終了
            Else

                ' For any other UseID, the connection and lock are released and the load reports
                ' failure.
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadYakuNameIchiranDataMain = False
                Exit Function

            End If

            ' Every matching row is written into the same controls, so with several rows the last
            ' one's values remain. An empty result leaves the controls as they were and still
            ' returns True.
            If adoRs.BOF = False And adoRs.EOF = False Then

                adoRs.MoveFirst()

                Do Until adoRs.EOF = True

                    If IsDBNull(adoRs(tFld_SubmitOffice).Value) = False Then
                        ' A submit office of "1" checks rdoKen and "2" checks rdoDoboku. Any other
                        ' value leaves both radio buttons as they are.
                        If CStr(adoRs(tFld_SubmitOffice).Value) = "1" Then
                            rdoKen.Checked = True
                        ElseIf CStr(adoRs(tFld_SubmitOffice).Value) = "2" Then
                            rdoDoboku.Checked = True
                        End If
                    End If

                    If IsDBNull(adoRs(tFld_SubmitOfficeName).Value) = False Then
                        cboDoboku.Text = CStr(adoRs(tFld_SubmitOfficeName).Value)
                    End If

                    If IsDBNull(adoRs(tFld_SubmitDate).Value) = False Then
                        ''''1.19
                        If IsDate2(adoRs(tFld_SubmitDate).Value) = True Then
                            ' A submit date is shown in the GetWareki format only when IsDate2
                            ' accepts it. A non-date value leaves the text box unchanged.
                            txtSubmitDate.Text = GetWareki(CDate2(adoRs(tFld_SubmitDate).Value))
                        End If
                    End If

                    chkShinki.Checked = LoadCheckState(adoRs, tFld_Shinki)

                    chkKoshin.Checked = LoadCheckState(adoRs, tFld_Koshin)

                    chkTsuika.Checked = LoadCheckState(adoRs, tFld_Tsuika)

                    adoRs.MoveNext()

                Loop

            End If

            ' The recordset is closed before the connection, and the lock is released last, the
            ' reverse of the order in which they were taken.
            adoRs.Close()
            Call CloseDBPrefCustom()

            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            LoadYakuNameIchiranDataMain = True
            Exit Function

        Catch ex As Exception

            ' On any exception the connection and lock are both released and the load returns
            ' False.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            LoadYakuNameIchiranDataMain = False
        End Try

    End Function
    Private Function LoadYakuNameIchiranDataSub() As Boolean
        Try
            Dim Ret As Boolean
            Dim ErrCode As Long
            Dim cnt As Integer
            Dim tmpCnt As Integer

            '''1.19
            Dim ActualCnt As Integer

            ' YakuinRec is reset to a single element, so it is never empty even when no records
            ' are read. cnt = 8 is the minimum number of grid rows.
            ReDim YakuinRec(0)
            ActualCnt = 0
            cnt = 8

            Try
                Dim blnZeroRow As Boolean

                blnZeroRow = False

                Ret = True

                Cursor.Current = Cursors.WaitCursor

                '//データ格納パスの設定
                gstrDataPath = DataFolderPath

                ' Same retry loop as the main load. Cancel sets blnZeroRow, which skips all
                ' database work but still adds the blank rows below.
                ErrCode = LockPrefCustomMDB()

                If ErrCode <= 0 Then
12:                 If MessageBox.Show("営業所のデータベース（表部分）に接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        blnZeroRow = True
                        Ret = False
                    Else
                        ErrCode = LockPrefCustomMDB()
                        If ErrCode <= 0 Then GoTo 12
                    End If
                End If

                If blnZeroRow = False Then

                    ' If opening fails, Ret turns False, which skips the query while the blank
                    ' rows are still added.
                    If OpenDBPrefCustom() = False Then
                        Call UnLockPrefCustomMDB()
                        Ret = False
                    End If

                    If Ret = True Then

                        Dim adoRs As Recordset
                        adoRs = New Recordset

                        Dim DataID As Double
                        Dim SQL As String

                        DataID = GetDataFileID()

                        '//(tKYOKA_YAKUINNAME_ITIRAN_SUB)
                        If UseID = 1 OrElse UseID = 2 Then
                            SQL = "SELECT * FROM tKYOKA_YAKUINNAME_ITIRAN_SUB" & MakeWHERESection(DataFileIDStr) & _
                            "" & _
                            " AND disabled = 0 ORDER BY vno"
                            ' ORDER BY vno makes the order of YakuinRec, and so of the grid rows,
                            ' follow vno.
                            adoRs.Open(SQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                        Else
                            Call CloseDBPrefCustom()
                            Call UnLockPrefCustomMDB()
                            Ret = False

                        End If

                        If Ret = True Then

                            If adoRs.BOF = False And adoRs.EOF = False Then
                                adoRs.MoveFirst()

                                Do Until adoRs.EOF = True ''1.18
                                    ' ReDim Preserve grows the array by one element for each
                                    ' record. A DBNull field keeps the element's default: Print
                                    ' and Gender stay 0, strings stay Nothing, and the birthday
                                    ' stays DateTime.MinValue.
                                    ReDim Preserve YakuinRec(ActualCnt)

                                    With YakuinRec(ActualCnt)

                                        If IsDBNull(adoRs(tFld_Print).Value) = False Then
                                            If CStr(adoRs(tFld_Print).Value) = "1" Then
                                                ' A Print field of "1" is stored as 1. Any other
                                                ' non-null value is stored as 2.
                                                .Print = 1
                                            Else
                                                .Print = 2
                                            End If
                                        End If

                                        If IsDBNull(adoRs(tFld_Name).Value) = False Then
                                            ''''1.19 
                                            .YakuRec.sName = CStr(adoRs(tFld_Name).Value)
                                        End If

                                        If IsDBNull(adoRs(tFld_Kana).Value) = False Then
                                            .YakuRec.sFurigana = CStr(adoRs(tFld_Kana).Value)
                                        End If

                                        If IsDBNull(adoRs(tFld_Seibetu).Value) = False Then
                                            If CStr(adoRs(tFld_Seibetu).Value) = "1" Then
                                                ' Seibetu "1" and "2" map to Gender 1 and 2. Any
                                                ' other non-null value maps to 0, which
                                                ' ShowYakuNameIchiranData shows as an empty cell.
                                                .Gender = 1
                                            ElseIf CStr(adoRs(tFld_Seibetu).Value) = "2" Then
                                                .Gender = 2
                                            Else
                                                .Gender = 0
                                            End If
                                        End If

                                        If IsDBNull(adoRs(tFld_BirthDay).Value) = False Then
                                            ''''1.19
                                            If IsDate2(adoRs(tFld_BirthDay).Value) = True Then
                                                ' A birthday that IsDate2 rejects is skipped and
                                                ' keeps the default date, which CheckRecDataExist
                                                ' treats as no data.
                                                .YakuRec.dBirthday = CDate2(adoRs(tFld_BirthDay).Value)
                                            End If
                                        End If

                                        If IsDBNull(adoRs(tFld_Yakusyoku).Value) = False Then
                                            .YakuRec.sPost = CStr(adoRs(tFld_Yakusyoku).Value)
                                        End If

                                        If IsDBNull(adoRs(tFld_Address).Value) = False Then
                                            .YakuRec.sAddress = CStr(adoRs(tFld_Address).Value)
                                        End If

                                        If IsDBNull(adoRs(tFld_Honseki).Value) = False Then
                                            .Honseki = CStr(adoRs(tFld_Honseki).Value)
                                        End If

                                        If IsDBNull(adoRs(tFld_ZipCode).Value) = False Then
                                            .ZipCode = CStr(adoRs(tFld_ZipCode).Value)
                                        End If

                                    End With '''''''''''''''''''''''''''

                                    adoRs.MoveNext()

                                    ActualCnt = ActualCnt + 1

                                Loop

                            End If

                            adoRs.Close()
                            Call CloseDBPrefCustom()

                            Call UnLockPrefCustomMDB()

                        End If

                    End If

                End If

                '行追加
                If ActualCnt < 1 Then
                    ' ActualCnt is raised to at least 1, and grid rows are added for indexes
                    ' ActualCnt through cnt - 1. With 3 records, 5 rows are added (3 to 7); with
                    ' none, ActualCnt becomes 1 and 7 rows are added.
                    ActualCnt = 1
                End If
                For tmpCnt = ActualCnt To (cnt - 1)
                    dgvYakuNameIchiranData.Rows.Add()
                Next tmpCnt

                ' Ret is False after a cancelled lock, a failed open or an unsupported UseID, and
                ' True otherwise, even when no records were found.
                LoadYakuNameIchiranDataSub = Ret

            Catch ex As Exception
                Call CloseDBPrefCustom()

                Call UnLockPrefCustomMDB()

                Cursor.Current = Cursors.Default
                ' The inner handler releases the connection and lock. The outer Try only catches
                ' errors raised inside that handler.
                LoadYakuNameIchiranDataSub = False
            End Try

        Catch ex As Exception

        End Try

    End Function
    '1.18
    '"読み込んだデータをコントロールに反映させる"
    Private Function ShowYakuNameIchiranData() As Boolean
        Try
            Dim i As Integer, j As Integer, c As Integer
            Dim k As Integer

            ' All rows except the last are removed by taking index 0 again and again. This also
            ' drops the blank rows added in LoadYakuNameIchiranDataSub.
            If dgvYakuNameIchiranData.Rows.Count > 0 Then
                '一旦表を削除
                For k = 0 To (dgvYakuNameIchiranData.Rows.Count - 2)
                    dgvYakuNameIchiranData.Rows.RemoveAt(0)
                Next k
            End If

            ' One row is added for each YakuinRec element, including the single empty element left
            ' when nothing was read. An element that CheckRecDataExist finds empty stays a blank
            ' row.
            For i = 0 To YakuinRec.Length - 1
                dgvYakuNameIchiranData.Rows.Add()
                If CheckRecDataExist(YakuinRec(i)) = True Then
                    With YakuinRec(i)
                        For j = 0 To dgvYakuNameIchiranData.Columns.Count - 1
                            ' Each column's index is looked up by its name through GetColNum, and
                            ' each value is placed according to the name's YakuCol match.
                            c = GetColNum(dgvYakuNameIchiranData.Columns.Item(j).Name, dgvYakuNameIchiranData)

                            Select Case dgvYakuNameIchiranData.Columns.Item(j).Name
                                Case CStr(YakuCol.Print)
                                    If .Print = 1 Then
                                        dgvYakuNameIchiranData.Item(c, i).Value() = True
                                    Else
                                        dgvYakuNameIchiranData.Item(c, i).Value() = False
                                    End If
                                Case CStr(YakuCol.Name)
                                    dgvYakuNameIchiranData.Item(c, i).Value() = .YakuRec.sName
                                Case CStr(YakuCol.Kana)
                                    '12.10
                                    dgvYakuNameIchiranData.Item(c, i).Value() = .YakuRec.sFurigana
                                Case CStr(YakuCol.Seibetu)
                                    ' Gender is stored as the integer 1 or 2 and shown as text by
                                    ' the CellFormatting handler. A Gender of 0 leaves the cell
                                    ' untouched.
                                    If .Gender = 1 Then
                                        dgvYakuNameIchiranData.Item(c, i).Value() = 1
                                    ElseIf .Gender = 2 Then
                                        dgvYakuNameIchiranData.Item(c, i).Value() = 2
                                    End If
                                Case CStr(YakuCol.BirthDay)
                                    ' Comparing with Nothing tests for DateTime.MinValue. A date
                                    ' that was never set becomes an empty string rather than a
                                    ' converted minimum date.
                                    If .YakuRec.dBirthday <> Nothing Then
                                        dgvYakuNameIchiranData.Item(c, i).Value() = ChangeJpDateShort(CStr(.YakuRec.dBirthday))
                                    Else
                                        dgvYakuNameIchiranData.Item(c, i).Value() = ""
                                    End If
                                Case CStr(YakuCol.Yakusyoku)
                                    dgvYakuNameIchiranData.Item(c, i).Value() = .YakuRec.sPost
                                Case CStr(YakuCol.Address)
                                    dgvYakuNameIchiranData.Item(c, i).Value() = .YakuRec.sAddress
                                Case CStr(YakuCol.Honseki)
                                    dgvYakuNameIchiranData.Item(c, i).Value() = .Honseki
                                Case CStr(YakuCol.ZipCode)
                                    ' The zip code goes through FormatZipCode, the same form that
                                    ' CellEndEdit writes after an edit.
                                    dgvYakuNameIchiranData.Item(c, i).Value() = FormatZipCode(.ZipCode)
                            End Select

                        Next j
                    End With
                End If

            Next i

            ' True is set only when every row was filled. An exception leaves the function's
            ' default result, False.
            ShowYakuNameIchiranData = True

        Catch ex As Exception

        End Try

    End Function
End Class
