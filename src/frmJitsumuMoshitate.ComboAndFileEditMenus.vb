' Handles the combo boxes, buttons and File and Edit menus of a form that records technical
' staff's practical experience across several pages, with a grid for the experience table. The
' flags bLoad and bShow stop edit tracking while the form fills itself, and bEdit marks unsaved
' changes, which print and preview offer to save first. Cut, copy, paste and delete go to the
' active control; for the grid they exchange text with the clipboard. Grid clipboard text uses
' tabs between columns and CRLF between rows, and quotes any cell that holds a line break. Paste
' undoes that quoting and checks each value against rules chosen by the column's name.
Imports cymefen.mdlFieldDefs
Imports cymefen.mdlGengouDefs
Imports cymefen.mdlRirekishoDefs
Imports cymefen.mdlKnjDataDefs
Imports cymefen.frmJitsumuMoshitate
Imports cymefen.mdlKnjDataExternals
Imports cymefen.mdlFieldExternals
Imports cymefen.mdlRirekishoExternals
Imports cymefen.modEntryJointExternals
Imports cymefen.basKeyBoardEvents
Imports cymefen.mdlGengouExternals
Imports cymefen.mdlPrtSubmitDate
Imports cymefen.mdlPrintPreview
Imports cymefen.mdlShokuin
Imports cymefen.mdlCommonDgvFunction
Imports cymefen.frmJitsumuMoshitate.JitsumuMoushitatePageDataRec
Imports cymefen.mdlInputDate
Imports cymefen.mdlInputShinseisha
Imports cymefen.mdlRirekishoDraw

Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

#Region "宣言"

    'ページ変数

    '編集フラグ

    '業種連動
#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' Looks up GijutsuShokuinRec at the combo's selected index, so that array's order must match
    ''' the combo's item order. It runs only outside load and show. Any exception is caught and
    ''' dropped, which leaves the furigana and birthday fields as they were.
    ''' </summary>
    Private Sub cboName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboName.SelectedIndexChanged
        Try
            If bLoad = False And bShow = False Then
                '氏名からふりがなと生年月日をセットする
                With GijutsuShokuinRec(cboName.SelectedIndex)
                    txtFurigana.Text = .sFurigana
                    ' Date.MinValue means no birthday is stored, and the field is shown empty
                    ' instead of as a converted date.
                    If .dBirthday <> Date.MinValue Then
                        txtBirthday.Text = ConvertToDateFromNum(CStr(.dBirthday), False, False, False)
                    Else
                        txtBirthday.Text = ""
                    End If
                End With

                '編集されたのでフラグをたてる
                bEdit = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    '氏名・フリガナ・生年月日
    Private Sub cboName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboName.TextChanged
        '編集されたのでフラグをたてる
        If bLoad = False And bShow = False Then bEdit = True
    End Sub
    Private Sub cboName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboName.KeyDown
        EnterKeyDown(e)
    End Sub
    ''' <summary>
    ''' Marks Enter and Escape as handled at KeyPress so the combo does not receive those
    ''' characters; the name combo and the submission-date combo share this handler.
    ''' </summary>
    Private Sub cboName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        cboName.KeyPress, cboPrtShinseiDate.KeyPress
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
    End Sub

    '業種コード
    Private bgyoshuRefresh As Boolean   '業種のリフレッシュ中フラグ
    ''' <summary>
    ''' Both industry-code combos share this handler for selection changes and for Leave. If both
    ''' hold the same non-blank index (above 0), it warns and restores the indexes saved in
    ''' iOldGyoshuCode0 and iOldGyoshuCode1. Otherwise it renames the grid's industry columns and
    ''' saves the new indexes. Restoring SelectedIndex raises this event again, and bgyoshuRefresh
    ''' keeps that nested call from showing a second warning.
    ''' </summary>
    Private Sub cboGyoshuCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGyoshuCode0.SelectedIndexChanged, cboGyoshuCode0.Leave, cboGyoshuCode1.SelectedIndexChanged, cboGyoshuCode1.Leave
        Try
            ' Resetting the guard during load or show keeps a leftover True from silencing the
            ' first real warning after it.
            If bLoad Or bShow Then bgyoshuRefresh = False
            If bLoad = False And bShow = False Then
                '同じ業種が選択された場合
                If cboGyoshuCode0.SelectedIndex = cboGyoshuCode1.SelectedIndex _
                    AndAlso cboGyoshuCode0.SelectedIndex > 0 Then
                    ' Example: combo 0 is at 3 and the user moves combo 1 from 0 to 3. The warning
                    ' appears and combo 1 goes back to 0. The nested event then sees 3 and 0,
                    ' which differ, so it takes the Else branch, renames the columns and saves 3
                    ' and 0 as the old values.
                    If bgyoshuRefresh = False Then
                        bgyoshuRefresh = True
                        '警告表示
                        MessageBox.Show("同じ業種が選択されました。別の業種か空欄を選択してください。　", "業種の選択", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        '前の値に戻す
                        If cboGyoshuCode0.SelectedIndex <> iOldGyoshuCode0 Then cboGyoshuCode0.SelectedIndex = iOldGyoshuCode0
                        If cboGyoshuCode1.SelectedIndex <> iOldGyoshuCode1 Then cboGyoshuCode1.SelectedIndex = iOldGyoshuCode1
                    End If
                    ' Cleared after the restore so that the next real duplicate warns again.
                    bgyoshuRefresh = False
                Else
                    ' 実務経験の業種データの列名を変更
                    MakeSelectedGyoshuCodeColumn()

                    '変更前の業種コードを覚えておく
                    iOldGyoshuCode0 = cboGyoshuCode0.SelectedIndex
                    ' Saved only after an accepted change, so these are always the last valid pair
                    ' that a duplicate reverts to.
                    iOldGyoshuCode1 = cboGyoshuCode1.SelectedIndex

                    '編集されたのでフラグをたてる
                    bEdit = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cboGyoshuCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGyoshuCode0.KeyDown, cboGyoshuCode1.KeyDown
        ControlKeyDown(e, False)
    End Sub
    Private Sub cboGyoshuCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGyoshuCode0.KeyPress, cboGyoshuCode1.KeyPress
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
    End Sub
    '申請時点
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        ' Rebuilds the example label from the submission date text and the chosen option, then
        ' saves the choice.
        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        'ユーザー情報に格納
        SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        ControlKeyDown(e, False)
    End Sub
#End Region

#Region "追加ボタン"
    ''' <summary>
    ''' 前のページをコピー
    ''' </summary>
    Private Sub btnPrevCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevCopy.Click
        Try
            ' Pages are numbered from 1 and page N is stored at index N-1, so page 1 has no
            ' earlier page to copy from.
            If CurrentPage < 2 Then Exit Sub

            Dim sMsg As String = ""
            sMsg = "前のページのデータをこのページにコピーします。よろしいですか？　" & vbCrLf & vbCrLf _
                 & "<注意>" & vbCrLf _
                 & "次の項目はコピーされません。" & vbCrLf _
                 & "・実務経験の内容（表の部分）"

            Dim result As DialogResult = MessageBox.Show(sMsg, "データのコピー", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)  '警告メッセージ

            If result = DialogResult.OK Then

                Cursor.Current = Cursors.WaitCursor

                ' Copies the previous page's record into this page's slot. The ReDim then gives
                ' this page's record a new, empty experience array of PageRow+1 elements, which is
                ' why the table part is not copied, as the message warns.
                JitsumuMoushitatePageRec(CurrentPage - 1) = JitsumuMoushitatePageRec(CurrentPage - 2)
                ReDim JitsumuMoushitatePageRec(CurrentPage - 1).JitsumuKeikenData(PageRow)

                ' Redraws every control from the updated record.
                ShowCurrentPageData()

                Cursor.Current = Cursors.Default

            End If

        Catch ex As Exception
            ' On any failure only the cursor is restored and the error is dropped.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '申請者情報入力画面
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, "", 0)
    End Sub
    '技術職員追加
    Private Sub btnAddShokuin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddShokuin.Click
        ' Saves the current page before AddShokuin. It passes True when CheckPageDataExist reports
        ' no data on the page and False when data exists. With an empty name list it only shows a
        ' warning.
        Try
            'ページデータを退避
            SaveCurrentPageData()

            If cboName.Items.Count > 0 Then
                If CheckPageDataExist() = False Then
                    AddShokuin(True)
                Else
                    AddShokuin(False)
                End If
            Else
                MessageBox.Show("技術職員名簿に有資格区分コードが002または099の技術者が登録されていません。　", "技術職員の選択", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "終了"
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "上書き保存"
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' EndEdit commits a grid cell that is still being edited, so its value is part of what
        ' gets saved.
        dgvJitsumuKeikenData.EndEdit()
        '保存を実行
        SaveData()
    End Sub
#End Region

#Region "印刷"

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        dgvJitsumuKeikenData.EndEdit()
        ' With pending edits, Yes saves and stops if the save fails, Cancel stops, and No goes on
        ' without saving. The shared print settings are then pointed at this form and customer
        ' before PrintPreview is called with True.
        If bEdit Then
            Dim result As DialogResult
            result = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If result = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(True, "*技術職員実務経験申立書*", "*技術職員実務経験申立書*", False)
    End Sub
#End Region

#Region "印刷プレビュー"
    ''' <summary>
    ''' Follows the same flow as printing; only the prompt and the False first argument to
    ''' PrintPreview differ.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        dgvJitsumuKeikenData.EndEdit()
        If bEdit Then
            Dim result As DialogResult
            result = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If result = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*技術職員実務経験申立書*", "*技術職員実務経験申立書*", False)
    End Sub
#End Region

#Region "編集（切り取り）"
    ''' <summary>
    ''' Among combo boxes only the name combo is handled: its selected text goes to the clipboard
    ''' and is then blanked. Other combos and other control types are ignored.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim currentText As TextBox
            currentText = Me.ActiveControl
            currentText.Cut()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim currentText As ComboBox
            currentText = Me.ActiveControl
            If currentText.Name = cboName.Name AndAlso Len(currentText.SelectedText) > 0 Then
                Clipboard.SetText(currentText.SelectedText)
                currentText.SelectedText = ""
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'クリップボードへコピーする
            dgvCut()
        End If
    End Sub
    ''' <summary>
    ''' Copy must come first; deleting first would put blank cells on the clipboard.
    ''' </summary>
    Private Sub dgvCut()
        'クリップボードへコピーする
        dgvCopy()
        '選択されたセルを削除する
        dgvDelete()
    End Sub
#End Region

#Region "編集（コピー）"
    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim currentText As TextBox
            currentText = Me.ActiveControl
            currentText.Copy()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim currentText As ComboBox
            currentText = Me.ActiveControl
            If currentText.Name = cboName.Name AndAlso Len(currentText.SelectedText) > 0 Then
                Clipboard.SetText(currentText.SelectedText)
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'クリップボードへコピーする
            dgvCopy()
        End If
    End Sub
    ''' <summary>
    ''' Puts the grid text on the clipboard, reads it back as plain Text and sets it again. On Error
    ''' Resume Next skips any failure in either step.
    ''' </summary>
    Private Sub dgvCopy()
        On Error Resume Next
        Clipboard.SetDataObject(dgvGetClipboard())
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Walks every cell in the rectangle from iRowStart..iRowEnd and iColStart..iColEnd filled by
    ''' CountSelectedRows and CountSelectedColumns, so unselected cells inside that rectangle are
    ''' included too. Returns an empty string when no cell is selected or on any error.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Try
            Dim iRowStart As Integer
            Dim iRowEnd As Integer
            Dim iColStart As Integer
            Dim iColEnd As Integer
            Dim i As Integer
            Dim j As Integer
            Dim sCopyBuffer As String
            Dim sValue As String

            'セルが選択されているか調べる
            If dgvJitsumuKeikenData.SelectedCells.Count > 0 Then
                Cursor.Current = Cursors.WaitCursor

                sCopyBuffer = ""
                'コピーする範囲を取得
                CountSelectedRows(dgvJitsumuKeikenData, iRowStart, iRowEnd)
                CountSelectedColumns(dgvJitsumuKeikenData, iColStart, iColEnd)

                'クリップボードにコピーするデータを作成
                With dgvJitsumuKeikenData
                    'コピーする範囲をループ
                    For j = iRowStart To iRowEnd
                        'コピーする範囲をループ
                        For i = iColStart To iColEnd
                            ' Cells holding Nothing become empty strings so that later columns
                            ' keep their positions.
                            If Not .Rows(j).Cells(i).Value Is Nothing Then
                                '選択されたセルの値をコピーバッファに格納
                                sValue = CStr(.Rows(j).Cells(i).Value)
                            Else
                                sValue = ""
                            End If

                            '値が改行を含む場合はダブルコーテーションで囲む
                            If sValue.IndexOf(vbCrLf) >= 0 Then
                                '改行をLFで入力し直す
                                sValue = Replace(sValue, vbCrLf, vbLf)
                                ' A cell with a CRLF has it changed to LF, its quotes doubled and
                                ' the whole value quoted. For example, a"b CRLF c becomes "a""b LF
                                ' c". This keeps dgvPaste's split on CRLF from breaking the cell
                                ' into rows.
                                sValue = Replace(sValue, """", """""")
                                sCopyBuffer = sCopyBuffer & """" & sValue & """" & vbTab
                            Else
                                ' Every cell ends with a tab; after each row the last tab is cut
                                ' off and CRLF is added, so cells A and B give A TAB B CRLF.
                                sCopyBuffer = sCopyBuffer & sValue & vbTab
                            End If
                        Next i
                        '一番右のタブまで消して改行を準備する
                        sCopyBuffer = Strings.Left(sCopyBuffer, sCopyBuffer.LastIndexOf(vbTab)) & vbCrLf
                    Next j
                End With
                Cursor.Current = Cursors.Default
            Else
                'セルが選択されていない場合、空のデータをセットする
                sCopyBuffer = String.Empty
            End If
            Return sCopyBuffer
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Return String.Empty
        End Try
    End Function
#End Region

#Region "編集（貼り付け）"

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim currentText As TextBox
            currentText = Me.ActiveControl
            currentText.Paste()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim currentText As ComboBox
            currentText = Me.ActiveControl
            ' For the name combo, paste replaces the selected text with the clipboard text; other
            ' combos are ignored.
            If currentText.Name = cboName.Name Then
                currentText.SelectedText = Clipboard.GetText
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'クリップボードから貼り付ける
            dgvPaste()
        End If
    End Sub
    ''' <summary>
    ''' Parses clipboard text into rows and columns and writes it into the grid, starting at the
    ''' top-left of the current selection. Rows or columns past the grid's edge are dropped, not
    ''' added. Each value is checked by its target column's name, and each written cell is added to
    ''' the selection.
    ''' </summary>
    Private Sub dgvPaste()
        Try
            Dim iRowStart As Integer
            Dim iRowEnd As Integer
            Dim iColStart As Integer
            Dim iColEnd As Integer
            Dim i As Integer    '行
            Dim j As Integer    '列
            Dim sValue As String
            Dim sClipRows() As String
            Dim sClipCols() As String
            Dim sRows As ArrayList

            Cursor.Current = Cursors.WaitCursor

            '貼り付け元のデータを作成
            sRows = New ArrayList
            sClipRows = Split(Clipboard.GetText, vbCrLf)
            For i = 0 To sClipRows.Length - 1
                ' Text ending in CRLF, as dgvGetClipboard's output does, leaves an empty last
                ' piece after the split; only that last empty piece is skipped. Example: A TAB B
                ' CRLF C CRLF gives three pieces, and the empty third one is dropped, leaving two
                ' rows.
                If i < sClipRows.Length - 1 OrElse Len(sClipRows(i)) > 0 Then
                    sClipCols = Split(sClipRows(i), vbTab)
                    sRows.Add(sClipCols)
                End If
            Next i

            With dgvJitsumuKeikenData
                '最初に選択されている範囲を取得
                CountSelectedRows(dgvJitsumuKeikenData, iRowStart, iRowEnd)
                ' The anchor is the start row and column from these helpers; the current cell is
                ' cleared and then set there before writing.
                CountSelectedColumns(dgvJitsumuKeikenData, iColStart, iColEnd)
                'いったん解除
                .CurrentCell = Nothing
                'アクティブセルの位置を設定
                .CurrentCell = dgvJitsumuKeikenData(iColStart, iRowStart)
                '行数分ループ
                For i = 0 To sRows.Count - 1
                    '定義数を超えた場合、ループを抜ける
                    If iRowStart + i > .Rows.Count - 1 Then Exit For
                    '列数分ループ
                    sClipCols = sRows.Item(i)
                    For j = 0 To sClipCols.Length - 1
                        '定義数を超えた場合、ループを抜ける
                        If iColStart + j > .Columns.Count - 1 Then Exit For
                        '１行分のデータを取得
                        sValue = sClipCols(j).ToString

                        '値が改行を含む場合
                        If sValue.IndexOf(ControlChars.Lf) >= 0 Then
                            '改行を入力し直す
                            sValue = Replace(sValue, vbLf, vbCrLf)

                            ' Undoes the copy format, but only for values containing LF: LF turns
                            ' back into CRLF, the outer quotes are removed when both are present
                            ' and the value is longer than one character, and doubled quotes
                            ' become single. For example, "x""y LF z" becomes x"y CRLF z.
                            If sValue.StartsWith("""") AndAlso sValue.EndsWith("""") AndAlso Len(sValue) > 1 Then
                                '一番左のダブルコーテーションまで消す
                                sValue = Strings.Right(sValue, Len(sValue) - sValue.IndexOf("""") - 1)
                                '一番右のダブルコーテーションまで消す
                                sValue = Strings.Left(sValue, sValue.LastIndexOf(""""))
                            End If
                            '２つのダブルコーテーションを一つにする
                            sValue = Replace(sValue, """""", """")
                        End If

                        ' Columns are matched by their Name, which is a digit string; any column
                        ' not listed below, such as "7", takes the pasted text unchanged.
                        Select Case .Columns(iColStart + j).Name
                            Case CStr(0)
                                sValue = Trim(sValue)
                                sValue = Replace(sValue, vbCrLf, "")
                                ' IsNumeric accepts text such as "1e10", which is past every
                                ' range below and blanks the cell. Math.Round rounds half to
                                ' even, so "2.5" gives 2 and "3.5" gives 4.
                                If IsNumeric(sValue) Then
                                    'データがある行かチェック
                                    Select Case Math.Round(CDbl(sValue))
                                        ' The combo check comes before the 1 To 29 range, so a
                                        ' code that matches either combo is kept. Example: with
                                        ' the combos at 3 and 7, pasting 7 gives "07" and pasting
                                        ' 5 gives blank. With neither combo chosen (index 0 or
                                        ' -1), pasting 5 gives "05".
                                        Case -1, 0
                                            dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                        Case cboGyoshuCode0.SelectedIndex, cboGyoshuCode1.SelectedIndex
                                            dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = CInt(sValue).ToString("00")
                                        Case 1 To 29
                                            If cboGyoshuCode0.SelectedIndex <= 0 AndAlso cboGyoshuCode1.SelectedIndex <= 0 Then
                                                dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = CInt(sValue).ToString("00")
                                            Else
                                                dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                            End If
                                        Case Else
                                            dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                    End Select
                                Else
                                    dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                End If

                            ' In the era columns, half- or full-width S, H or R in either case
                            ' becomes the half-width capital letter, and the era names themselves
                            ' are kept. Anything else is blanked.
                            Case CStr(1), CStr(4)

                                Select Case sValue
                                    Case "S", "s", "Ｓ", "ｓ"
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "S"
                                    Case "H", "h", "Ｈ", "ｈ"
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "H"
                                    Case "R", StrConv("R", VbStrConv.Lowercase) _
                                        , "Ｒ", StrConv("Ｒ", VbStrConv.Lowercase)
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "R"
                                    Case "昭和"
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "昭和"
                                    Case "平成"
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "平成"
                                    Case "令和"
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = "令和"
                                    Case Else
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                End Select

                            Case CStr(2), CStr(5)
                                sValue = Trim(sValue)
                                sValue = Replace(sValue, vbCrLf, "")
                                If IsNumeric(sValue) Then
                                    ' Accepts a value whose rounded number is 1 to 9999 and stores
                                    ' the trimmed text as pasted, not rounded, so 12.4 is kept as
                                    ' "12.4".
                                    If Math.Round(CDbl(sValue)) > 0 And Math.Round(CDbl(sValue)) < 10000 Then
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = sValue
                                    Else
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                    End If
                                Else
                                    dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                End If

                            Case CStr(3), CStr(6)
                                sValue = Trim(sValue)
                                sValue = Replace(sValue, vbCrLf, "")
                                If IsNumeric(sValue) Then
                                    ' Accepts rounded values 1 to 12 and stores the trimmed text;
                                    ' 0 and 13 are blanked.
                                    If Math.Round(CDbl(sValue)) > 0 And Math.Round(CDbl(sValue)) < 13 Then
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = sValue
                                    Else
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                    End If
                                Else
                                    dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                End If

                            Case CStr(8)
                                sValue = Trim(sValue)
                                sValue = Replace(sValue, vbCrLf, "")
                                If IsNumeric(sValue) Then
                                    ' Unlike columns 3 and 6, this column also accepts 0, so its
                                    ' range is 0 to 12.
                                    If Math.Round(CDbl(sValue)) >= 0 And Math.Round(CDbl(sValue)) < 13 Then
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = sValue
                                    Else
                                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                    End If
                                Else
                                    dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = ""
                                End If

                            Case Else
                                ' Other columns take the text unchanged, including any CRLF
                                ' restored above.
                                dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Value = sValue
                        End Select
                        'コピーするセルを選択状態にする
                        dgvJitsumuKeikenData.Item(iColStart + j, iRowStart + i).Selected = True
                    Next j
                Next i
            End With
            ' bEdit is not set here, so a paste alone does not mark the form as edited.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region "編集（削除）"
    ''' <summary>
    ''' For the name combo only, delete blanks the selected text; other combos are ignored.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim currentText As TextBox
            currentText = Me.ActiveControl
            currentText.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            Dim currentText As ComboBox
            currentText = Me.ActiveControl
            If currentText.Name = cboName.Name Then
                currentText.SelectedText = ""
            End If
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            '選択されたセルを削除する
            dgvDelete()
        End If
    End Sub
    ''' <summary>
    ''' Clears every selected cell. Every branch writes an empty string, whatever the column name.
    ''' Errors only reset the cursor.
    ''' </summary>
    Private Sub dgvDelete()
        Try
            Dim cell As DataGridViewCell
            Cursor.Current = Cursors.WaitCursor
            With dgvJitsumuKeikenData
                'すべての選択セルをループ
                For Each cell In .SelectedCells
                    Select Case .Columns(cell.ColumnIndex).Name
                        Case CStr(0)
                            cell.Value = ""
                        Case CStr(1)
                            cell.Value = ""
                        Case CStr(4)
                            cell.Value = ""
                        Case Else
                            cell.Value = String.Empty
                    End Select
                Next cell
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

End Class
