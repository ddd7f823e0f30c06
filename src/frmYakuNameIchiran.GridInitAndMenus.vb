' Part of the officer-name list form: builds the grid's columns and wires the File and Edit menu,
' toolbar and context-menu commands to the grid and the active control. Each command that reads
' grid data first calls EndEdit so an open cell edit is committed before anything is saved,
' printed or copied. Grid cut is copy followed by delete, and copy and paste round-trip through
' tab-separated clipboard text with checkbox and gender conversions. Row insert, add and delete
' set the shared bEdit flag, which print and preview check before offering to save; PrefCode picks
' the print title.
Option Strict Off
Option Explicit On

Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------------
    '  処理概要   : 役員氏名データグリッドビュー列設定
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub InitDgvYakuNameData()

        ' One variable per column kind; a fresh instance is created on each loop pass, so each
        ' added column is a separate object.
        Dim dgvYakuNameIchiranCheck As DataGridViewCheckBoxColumn
        Dim dgvYakuNameIchiranCombo As DataGridViewComboBoxColumn
        Dim dgvYakuNameIchiranText As DataGridViewTextBoxColumn

        ' g is only used to read the screen DPI for scaling and is disposed once the sizes are
        ' adjusted.
        Dim dt_Gender As DataTable
        Dim g As Graphics
        Dim i As Integer

        ' Any exception is swallowed, so columns added before the failure stay in the grid and the
        ' rest are simply missing.
        Try

            '性別用コンボボックス データソースの設定
            dt_Gender = New DataTable("Gender")
            ' Lookup table for the gender combo column: Display is shown, Value is stored in the
            ' cell.
            With dt_Gender
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                ' The blank entry with value 0 gives cells holding 0 a matching item, which
                ' matters because delete and paste write 0 into gender cells.
                .Rows.Add(New Object() {"", 0})
                .Rows.Add(New Object() {"男", 1})
                .Rows.Add(New Object() {"女", 2})
            End With

            'データグリッドビュー初期設定
            '列自動生成禁止
            dgvYakuNameIchiranData.AutoGenerateColumns = False
            '列ヘッダーの高さを固定
            dgvYakuNameIchiranData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' Fixed 40-pixel header height and row header width; the row header width is also the
            ' starting value of DgvWidth below.
            dgvYakuNameIchiranData.ColumnHeadersHeight = 40
            '列幅の変更を不可にする
            dgvYakuNameIchiranData.AllowUserToResizeColumns = False
            '行削除を不可にする
            dgvYakuNameIchiranData.AllowUserToDeleteRows = False
            '行ヘッダーの幅を固定
            dgvYakuNameIchiranData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            dgvYakuNameIchiranData.RowHeadersWidth = 40

            'ヘッダーの表示スタイルと罫線の色を設定
            dgvYakuNameIchiranData.EnableHeadersVisualStyles = False
            dgvYakuNameIchiranData.GridColor = Color.Black
            '行ヘッダーの表示スタイルを設定する
            dgvYakuNameIchiranData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            '列ヘッダーの表示スタイルを設定する(立体的 -> 平面的に変更)
            dgvYakuNameIchiranData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            'コピーした時にヘッダーはコピーされないようにする
            dgvYakuNameIchiranData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            '列を作成
            For i = 0 To MaxColNum - 1
                ' Column kind is chosen by code: 0 becomes a checkbox column, 3 the gender combo
                ' column, and every other code a text column.
                Select Case ColCode(i)
                    Case 0                                                              '削除
                        dgvYakuNameIchiranCheck = New DataGridViewCheckBoxColumn
                        With dgvYakuNameIchiranCheck
                            ' Under Option Strict Off the integer code becomes its decimal text,
                            ' so code 3 gives the name "3"; the clipboard, delete and paste
                            ' routines match these names against CStr of YakuCol members.
                            .Name = ColCode(i)
                            .HeaderText = mdlYakuNameIchiran.GetYakuNameIchiranColName(ColCode(i), PrefCode)
                            .DataPropertyName = ColCode(i)
                            .Width = mdlYakuNameIchiran.GetYakuNameIchiranColWidth(ColCode(i))
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With
                        dgvYakuNameIchiranData.Columns.Add(dgvYakuNameIchiranCheck)
                        ' The column just added is always the last one, so Count - 1 addresses it
                        ' to lock its width.
                        dgvYakuNameIchiranData.Columns(dgvYakuNameIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                    Case 3                                                              '性別
                        dgvYakuNameIchiranCombo = New DataGridViewComboBoxColumn
                        With dgvYakuNameIchiranCombo
                            .Name = ColCode(i)
                            .HeaderText = mdlYakuNameIchiran.GetYakuNameIchiranColName(ColCode(i), PrefCode)
                            .DataPropertyName = ColCode(i)
                            .Width = mdlYakuNameIchiran.GetYakuNameIchiranColWidth(ColCode(i))
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                            .ValueMember = "Value"
                            .DisplayMember = "Display"
                            ' The drop-down button is drawn only on the current cell, so other
                            ' gender cells look like plain centred text.
                            .DisplayStyleForCurrentCellOnly = True
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DataSource = dt_Gender
                            dgvYakuNameIchiranData.Columns.Add(dgvYakuNameIchiranCombo)
                        End With
                    Case Else
                        dgvYakuNameIchiranText = New DataGridViewTextBoxColumn
                        With dgvYakuNameIchiranText
                            .DataPropertyName = ColCode(i)
                            .Name = ColCode(i)
                            .HeaderText = mdlYakuNameIchiran.GetYakuNameIchiranColName(ColCode(i), PrefCode)
                            .Width = mdlYakuNameIchiran.GetYakuNameIchiranColWidth(ColCode(i))
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                            ' Input length limit by code: 6 and 7 allow 200 characters, 8 allows
                            ' 8, any other text column 20.
                            If ColCode(i) = 6 Or ColCode(i) = 7 Then
                                .MaxInputLength = 200
                            ElseIf ColCode(i) = 8 Then
                                .MaxInputLength = 8
                            Else
                                .MaxInputLength = 20
                            End If
                            ' Codes 4 and 8 are centred; other text columns are left-aligned.
                            If ColCode(i) = 4 Or ColCode(i) = 8 Then
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Else
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            End If
                        End With
                        dgvYakuNameIchiranData.Columns.Add(dgvYakuNameIchiranText)
                        dgvYakuNameIchiranData.Columns(dgvYakuNameIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                End Select
            Next

            With dgvYakuNameIchiranData
                '行の高さ・列の幅の調整
                g = Me.CreateGraphics
                '行の高さの設定
                .RowTemplate.Height = CInt(.RowTemplate.Height * (g.DpiY / 96))
                For i = 0 To .Rows.Count - 1
                    .Rows(i).Height = CInt(.Rows(i).Height * (g.DpiY / 96))
                Next

                '列の幅の設定
                For i = 0 To .Columns.Count - 1
                    ' Widths from GetYakuNameIchiranColWidth are scaled here, after all columns
                    ' exist, rather than when each column is created.
                    .Columns(i).Width = CInt(.Columns(i).Width * (g.DpiX / 96))
                Next
                g.Dispose()

                '今回のデータグリッドビューの幅を取得
                DgvWidth = .RowHeadersWidth
                ' DgvWidth is the unscaled row header width plus the widths of visible columns
                ' only, plus 20; with a 40-pixel header and visible columns summing to 600 it
                ' becomes 660.
                For i = 0 To .Columns.Count - 1
                    If .Columns(i).Visible Then
                        DgvWidth = DgvWidth + .Columns(i).Width
                    End If
                Next
                DgvWidth = DgvWidth + 20
            End With
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理なし
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------------
    '  処理概要   : メニューバー「ファイル」→「閉じる」をクリックで終了
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click

        ' Shared by the toolbar button and the menu item; any close handling runs through the
        ' form's normal close path.
        Me.Close()

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : データの保存
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click

        ' EndEdit commits a cell still being edited so SaveData sees the value typed last.
        dgvYakuNameIchiranData.EndEdit()
        SaveData()

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 印刷
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click

        Dim ans As DialogResult                                                         'ダイアログの結果

        ' Commits any open cell edit before bEdit is tested.
        dgvYakuNameIchiranData.EndEdit()

        ' Yes saves and stops if SaveData returns False; No prints the unsaved grid; Cancel stops
        ' without printing.
        If bEdit Then
            ans = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = Windows.Forms.DialogResult.Yes Then
                'はい
                '-- データの保存
                If Not SaveData() Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                '-- キャンセル
                Exit Sub
            End If
        End If

        ' These shared values are set before PrintPreview is called, which then receives only the
        ' flag and titles.
        PrintRootForm = Me
        PrintCustID = CustID

        ' The title depends on PrefCode: 11, 13 and 22 share one title, 14 and 21 each have their
        ' own, and any other code prints nothing.
        Select Case PrefCode
            Case 11, 13, 22
                PrintPreview(True, "*役員等氏名一覧表*", "*役員等氏名一覧表*", False)
            Case 14
                PrintPreview(True, "*役員等の氏名記入用紙*", "*役員等の氏名記入用紙*", False)
            Case 21
                PrintPreview(True, "*役員等確認表*", "*役員等確認表*", False)
            Case Else
                Exit Sub
        End Select

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 印刷プレビュー
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPreview.Click, mnuFilePreview.Click

        Dim ans As DialogResult                                                         'ダイアログの結果

        ' Same flow as printing; the only difference in the PrintPreview calls is False instead of
        ' True as the first argument.
        dgvYakuNameIchiranData.EndEdit()

        ' The save prompt only appears when bEdit is set; Cancel or a failed save leaves without
        ' showing the preview.
        If bEdit Then
            ans = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存",
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = Windows.Forms.DialogResult.Yes Then
                'はい
                '-- データの保存
                If Not SaveData() Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                '-- キャンセル
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID

        ' Same PrefCode-to-title mapping as in mnuFilePrint_Click; unknown codes leave silently.
        Select Case PrefCode
            Case 11, 13, 22
                PrintPreview(False, "*役員等氏名一覧表*", "*役員等氏名一覧表*", False)
            Case 14
                PrintPreview(False, "*役員等の氏名記入用紙*", "*役員等の氏名記入用紙*", False)
            Case 21
                PrintPreview(False, "*役員等確認表*", "*役員等確認表*", False)
            Case Else
                Exit Sub
        End Select

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 選択されたコントロールの切り取りをする
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click

        ' Dispatch is on the control that has focus, so the same menu item acts on a text box, a
        ' combo box or the grid; any other control is ignored.
        If TypeOf Me.ActiveControl Is TextBox Then                                      'TextBoxの場合
            Dim t As TextBox = Me.ActiveControl
            t.Cut()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then                                 'ComboBoxの場合
            Dim a As ComboBox = Me.ActiveControl
            ' The second SetDataObject reads the text format back and stores it again, leaving
            ' plain text on the clipboard.
            Clipboard.SetDataObject(a.Text)                                             'コンボボックスではCutメソッドが使用できないため↓
            Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))                'クリップボードにコピーしてから↓
            ' Index 0 becomes selected rather than the text being cleared; this assumes the combo
            ' has at least one item.
            a.SelectedIndex = 0                                                         '選択されていたインデックスを0にして「削除」
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then                             'DataGridViewの場合
            dgvCut()
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : データグリッドビューの選択されたセルの切り取りをする
    '----------------------------------------------------------------------------------------------------
    Private Sub dgvCut()

        ' Order matters: the values must be on the clipboard before dgvDelete resets the cells.
        dgvCopy()                                                                       'コピーしてから
        dgvDelete()                                                                     '削除

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 選択されたコントロールの内容をコピーする
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click

        If TypeOf Me.ActiveControl Is TextBox Then                                      'TextBoxの場合
            Dim t As TextBox = Me.ActiveControl
            t.Copy()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then                                 'ComboBoxの場合
            Dim a As ComboBox = Me.ActiveControl
            Clipboard.SetDataObject(a.Text)                                             'クリップボードにコピーしてから
            Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then                             'DataGridViewの場合
            dgvCopy()
        End If

    End Sub

    Private Sub dgvCopy()

        ' Any clipboard error is ignored, so a failed copy leaves the clipboard as it was and
        ' raises nothing.
        On Error Resume Next
        ' dgvGetClipboard returns an empty string when nothing is selected or building the text
        ' fails.
        Clipboard.SetDataObject(dgvGetClipboard())
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : データグリッドビューの選択されたセルの内容をクリップボード用の文字列にする
    '----------------------------------------------------------------------------------------------------
    Private Function dgvGetClipboard() As String

        Dim sRet As String                                                              '返却値
        Dim i As Integer                                                                '汎用カウンタ
        Dim j As Integer                                                                '汎用カウンタ
        Dim sCellValue As String                                                        'セル値
        Dim FirstColNum As Integer                                                      '開始列番号
        Dim FirstRowNum As Integer                                                      '開始行番号
        Dim LastColNum As Integer                                                       '終了列番号
        Dim LastRowNum As Integer                                                       '終了行番号

        Try
            ' With no selected cells the result is String.Empty and the clipboard is still set.
            If dgvYakuNameIchiranData.SelectedCells.Count > 0 Then                          '選択されたセルがある場合
                '処理中
                Cursor.Current = Cursors.WaitCursor

                ' The bounds come back through the two argument pairs; the loops below then read
                ' every cell in the rectangle from the first to the last row and column.
                sRet = ""

                '選択されている範囲の開始行番号、終了行番号、開始列番号、終了列番号を得る
                '行は小さい方が開始行番号
                Call CountSelectedRows(dgvYakuNameIchiranData, FirstRowNum, LastRowNum)
                Call CountSelectedColumns(dgvYakuNameIchiranData, FirstColNum, LastColNum)

                With dgvYakuNameIchiranData
                    ' Each cell appends a tab, and after each row the last tab is cut with Left
                    ' and a CrLf added, so cells A and B give "A" Tab "B" CrLf.
                    For i = FirstRowNum To LastRowNum                                       '開始行から終了行まで繰り返し
                        For j = FirstColNum To LastColNum                                       '開始列から終了列まで繰り返し
                            If .Rows(i).Cells(j).Value IsNot Nothing Then                       'セルの値がある場合
                                sCellValue = .Rows(i).Cells(j).Value                            'セルの値を取り出して
                            Else
                                sCellValue = ""
                            End If
                            Select Case .Columns(j).Name                                        '列の名前で判定
                                Case CStr(YakuCol.Print)                                                    '削除
                                    ' Checkbox values are written as ○ when true and as an empty
                                    ' cell otherwise; paste turns any non-empty text back into
                                    ' True.
                                    If sCellValue <> "" AndAlso CBool(sCellValue) Then
                                        sRet = sRet & "○" & vbTab
                                    Else
                                        sRet = sRet & vbTab
                                    End If
                                Case CStr(YakuCol.Seibetu)                                                    '性別
                                    ' Gender values 1 and 2 become 男 and 女; 0, other numbers and
                                    ' non-numeric text become an empty cell.
                                    If IsNumeric(sCellValue) Then
                                        If CInt(sCellValue) = 1 Then
                                            sRet = sRet & "男" & vbTab
                                        ElseIf CInt(sCellValue) = 2 Then
                                            sRet = sRet & "女" & vbTab
                                        Else
                                            sRet = sRet & vbTab
                                        End If
                                    Else
                                        sRet = sRet & vbTab
                                    End If
                                Case Else
                                    '選択されたセルに改行が含まれていれば、ダブルクォーテーションで囲う「"」
                                    If sCellValue.IndexOf(vbCrLf) >= 0 Then
                                        ' Multi-line values are quoted: CrLf becomes Lf, inner
                                        ' quotes are doubled, and the value is wrapped in quotes,
                                        ' so a"b on two lines is written as "a""b" with an Lf
                                        ' between the lines.
                                        sCellValue = Replace(sCellValue, vbCrLf, vbLf)
                                        sCellValue = Replace(sCellValue, """", """""")
                                        sRet = sRet & """" & sCellValue & """" & vbTab
                                    Else
                                        sRet = sRet & sCellValue & vbTab
                                    End If
                            End Select
                        Next j
                        '最後に追加したvbTabを削除し、行末にvbCrLf追加(次行)
                        sRet = Strings.Left(sRet, sRet.LastIndexOf(vbTab)) & vbCrLf
                    Next i
                End With

                '処理終了
                Cursor.Current = Cursors.Default

            Else                                                                            '選択されたセルがない場合
                sRet = String.Empty
            End If

            ' Assigning the function name sets the return value; the catch path returns
            ' String.Empty instead.
            dgvGetClipboard = sRet

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
            ' Any failure while reading cells discards the partial text rather than returning it.
            dgvGetClipboard = String.Empty
        End Try

    End Function

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 選択されたコントロールにクリップボードの内容をペースト
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click

        If TypeOf Me.ActiveControl Is TextBox Then                                      'TextBoxの場合
            Dim t As TextBox = Me.ActiveControl
            t.Paste()
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then                                 'ComboBoxの場合
            Dim a As ComboBox = Me.ActiveControl
            ' The clipboard text replaces the combo's text as a whole; no selection inside it is
            ' kept.
            a.Text = Clipboard.GetText()                                                '内容を上書き
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then                             'DataGridViewの場合
            dgvPaste()
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : クリップボードの内容をデータグリッドビューの選択されたセルに貼り付ける
    '----------------------------------------------------------------------------------------------------
    Private Sub dgvPaste()

        Dim i As Integer                                                                '汎用カウンタ
        Dim j As Integer                                                                '汎用カウンタ
        Dim FirstColNum As Integer                                                      '開始列番号
        Dim FirstRowNum As Integer                                                      '開始行番号
        Dim LastColNum As Integer                                                       '終了列番号
        Dim LastRowNum As Integer                                                       '終了行番号
        Dim sCellValue As String                                                        'セル値
        Dim aryGetDatas As ArrayList
        Dim GetData() As String
        Dim GetRowData() As String
        Dim PasteRowData() As String

        Try
            '処理中
            Cursor.Current = Cursors.WaitCursor

            aryGetDatas = New ArrayList

            ' Rows are split on CrLf and cells on Tab; a trailing CrLf leaves an empty last
            ' element, so "a" Tab "b" CrLf "c" CrLf gives two rows, not three.
            GetData = Split(Clipboard.GetText(), vbCrLf)
            For i = 0 To GetData.Length - 1
                ' An empty element is only dropped when it is the last one; empty lines in the
                ' middle still count as rows.
                If i < GetData.Length - 1 OrElse Len(GetData(i)) > 0 Then
                    GetRowData = Split(GetData(i), vbTab)
                    aryGetDatas.Add(GetRowData)
                End If
            Next

            With dgvYakuNameIchiranData

                '選択されているセルの開始行番号、終了行番号、開始列番号、終了列番号を得る
                Call CountSelectedRows(dgvYakuNameIchiranData, FirstRowNum, LastRowNum)
                ' Pasting starts at the top-left of the selection, whatever its size.
                Call CountSelectedColumns(dgvYakuNameIchiranData, FirstColNum, LastColNum)

                ' Clearing the current cell first ends any cell edit, then the current cell is
                ' moved to the paste start.
                .CurrentCell = Nothing
                .CurrentCell = dgvYakuNameIchiranData(FirstColNum, FirstRowNum)

                '貼付データの行数 + クリップボードからコピーして取得された行数が現在の行数より多いなら行数を追加 
                If FirstRowNum + aryGetDatas.Count - 1 >= .Rows.Count - 1 Then
                    '不足している行を追加する
                    For i = 0 To FirstRowNum + aryGetDatas.Count - .Rows.Count - 1
                        ' Rows are added when the paste would reach the last row: with 5 rows,
                        ' start row 3 and 3 pasted rows, 3 + 2 >= 4, the loop runs 3 + 3 - 5 = 1
                        ' time and one extra Add follows, giving 7 rows.
                        .Rows.Add()
                    Next
                    ' This extra Add always runs once the condition holds, so the grid ends with
                    ' one more row than the pasted range needs.
                    .Rows.Add()
                End If

                'aryGetDatasの行数分処理を繰り返す
                For i = 0 To aryGetDatas.Count - 1
                    'この時貼付処理を行っている行数がデータグリッドビューの行数より多い場合は処理を中止する
                    If FirstRowNum + i > .Rows.Count - 1 Then Exit For
                    ' Rows beyond the grid stop the outer loop, and cells beyond the last column
                    ' are dropped for that row only.
                    PasteRowData = aryGetDatas(i)
                    For j = 0 To PasteRowData.Length - 1
                        'この時貼付処理を行っている列数がデータグリッドビューの列数より多い場合は処理を中止する
                        If FirstColNum + j > .Columns.Count - 1 Then Exit For
                        ' Values are read as text; conversion per column happens in the Select
                        ' Case below.
                        sCellValue = PasteRowData(j).ToString 'クリップボードからコピーしてきた値を取得
                        '一応改行コードを挿入できるように
                        If sCellValue.IndexOf(ControlChars.Lf) >= 0 Then
                            ' Reverses the copy quoting: Lf becomes CrLf, everything up to the
                            ' first quote and from the last quote on is cut, and doubled quotes
                            ' become single, so "a""b" across two lines gives a"b across two
                            ' lines.
                            sCellValue = Replace(sCellValue, vbLf, vbCrLf)
                            ' When the value contains no quote, IndexOf returns -1 and Right keeps
                            ' the whole string.
                            sCellValue = Strings.Right(sCellValue, Len(sCellValue) - sCellValue.IndexOf(Chr(34)) - 1)
                            If sCellValue.LastIndexOf(Chr(34)) >= 0 Then sCellValue = Strings.Left(sCellValue, sCellValue.LastIndexOf(Chr(34)))
                            sCellValue = Replace(sCellValue, """""", """")
                        End If
                        Select Case .Columns(FirstColNum + j).Name '貼付処理を行っている列名で判定
                            Case CStr(YakuCol.Print)                                                            '削除
                                ' Any non-empty text, including ○ from a copy, checks the box;
                                ' empty text unchecks it.
                                If Len(sCellValue) > 0 Then
                                    dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = True
                                Else
                                    dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = False
                                End If
                            Case CStr(YakuCol.Seibetu)                                                            '性別
                                ' Gender is matched by substring: text containing 男 stores 1,
                                ' containing 女 stores 2, anything else 0, the blank entry of the
                                ' combo table.
                                If sCellValue.IndexOf("男") >= 0 Then
                                    dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = 1
                                ElseIf sCellValue.IndexOf("女") >= 0 Then
                                    dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = 2
                                Else
                                    dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = 0
                                End If
                            Case CStr(YakuCol.ZipCode)
                                ' The zip code is stored formatted and the same formatted value is
                                ' passed with the address column index and the row to
                                ' SetZipCodeToAddress.
                                dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = FormatZipCode(sCellValue)        '郵便番号編集
                                ' FormatZipCode is called twice with the same input, once for the
                                ' cell and once for the address lookup.
                                SetZipCodeToAddress(FormatZipCode(sCellValue), GetColNum(CStr(YakuCol.Address), dgvYakuNameIchiranData), FirstRowNum + i)
                            Case Else
                                dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Value = sCellValue
                        End Select
                        '貼付処理を行っているセルを選択する
                        dgvYakuNameIchiranData(FirstColNum + j, FirstRowNum + i).Selected = True
                    Next
                Next

            End With

            ' Commits the pasted values; bEdit is not set here.
            dgvYakuNameIchiranData.EndEdit()

            '処理終了
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : 選択されたコントロールの内容を削除
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click

        If TypeOf Me.ActiveControl Is TextBox Then                                      'TextBoxの場合
            Dim t As TextBox = Me.ActiveControl
            ' Only the selected part of the text is removed.
            t.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then                                 'ComboBoxの場合
            Dim a As ComboBox = Me.ActiveControl
            ' As in cut, the first item is selected instead of clearing the text.
            a.SelectedIndex = 0                                                         '選択されていたインデックスを0にして「削除」
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then                             'DataGridViewの場合
            dgvDelete()
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : データグリッドビューの選択されたセルの値を初期状態に戻す
    '----------------------------------------------------------------------------------------------------
    Private Sub dgvDelete()

        Dim cell As DataGridViewCell

        ' Each selected cell returns to its empty value: False for the checkbox column, 0 for
        ' gender, and an empty string for every other column, matching the values paste writes for
        ' empty input.
        Try
            '処理中
            Cursor.Current = Cursors.WaitCursor

            'データグリッドビューの選択されているセルの値を最初の状態に戻す
            For Each cell In dgvYakuNameIchiranData.SelectedCells
                'データの初期化
                Select Case dgvYakuNameIchiranData.Columns(cell.ColumnIndex).Name              '値を入れる列の名前で判定
                    Case CStr(YakuCol.Print)                                                                '削除
                        cell.Value = False
                    Case CStr(YakuCol.Seibetu)                                                                '性別
                        cell.Value = 0
                    Case Else
                        cell.Value = String.Empty
                End Select
            Next

            ' Commits the reset values; bEdit is not set by this routine.
            dgvYakuNameIchiranData.EndEdit()

            '処理終了
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : DataGridView行挿入
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditInsertRow_Click(sender As Object, e As EventArgs) Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click

        Dim i As Integer                                                                '汎用カウンタ
        Dim LastRowNum As Integer                                                       '終了行番号
        Dim FirstRowNum As Integer                                                      '開始行番号
        Dim Count As Integer                                                            'カウンタ

        Try

            '行を挿入する位置が選択されているかチェック
            If dgvYakuNameIchiranData.CurrentCell Is Nothing Then
                ' Without a current cell there is no insert position and nothing changes.
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '処理中
            Cursor.Current = Cursors.WaitCursor

            '選択されている行の範囲と行数を取得
            Count = CountSelectedRows(dgvYakuNameIchiranData, FirstRowNum, LastRowNum)

            'その点から行を挿入する
            For i = FirstRowNum To LastRowNum
                ' Inserting repeatedly at FirstRowNum pushes the selected rows down, so a
                ' selection of rows 2 to 4 gets three empty rows at 2, 3 and 4.
                dgvYakuNameIchiranData.Rows.Insert(FirstRowNum)
            Next

            '行を挿入できたら選択しているセルを設定する
            With dgvYakuNameIchiranData
                ' The current cell is moved up by Count rows from where it stands after the
                ' insert, using Count from CountSelectedRows.
                .CurrentCell = dgvYakuNameIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - Count)
            End With

            '編集フラグセット
            bEdit = True

            '処理終了
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : DataGridView行追加
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditAddRow_Click(sender As Object, e As EventArgs) Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click

        Dim i As Integer                                                                '汎用カウンタ
        Dim LastRowNum As Integer                                                       '終了行番号
        Dim FirstRowNum As Integer                                                      '開始行番号

        Try

            '行追加ボタン押下時にカレントセル有無チェック
            If dgvYakuNameIchiranData.CurrentCell Is Nothing Then
                '範囲未選択ならば処理を抜ける
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '処理中
            Cursor.Current = Cursors.WaitCursor

            ' The upper bound is evaluated once, so the number of rows appended equals the count
            ' CountSelectedRows returns for the current selection.
            For i = 0 To CountSelectedRows(dgvYakuNameIchiranData, FirstRowNum, LastRowNum) - 1
                '選択している行数だけ行を追加する
                With dgvYakuNameIchiranData
                    ' Rows.Add appends at the end of the grid, not at the selection.
                    .Rows.Add()
                End With
            Next

            bEdit = True

            '処理終了
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '----------------------------------------------------------------------------------------------------
    '  処理概要   : DataGridView行削除
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuEditDeleteRow_Click(sender As Object, e As EventArgs) Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click

        Dim i As Integer                                                                '汎用カウンタ
        Dim LastRowNum As Integer                                                       '終了行番号
        Dim FirstRowNum As Integer                                                      '開始行番号
        Dim sMsg As String                                                              'メッセージ

        Try
            '行削除ボタン押下時にカレントセル有無チェック
            If dgvYakuNameIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '選択されている行の範囲を取得
            Call CountSelectedRows(dgvYakuNameIchiranData, FirstRowNum, LastRowNum)

            ' The grid's last row is treated as the entry row for new data and is never removed.
            If LastRowNum = dgvYakuNameIchiranData.Rows.Count - 1 Then
                '最後の行のカーソルがある場合
                If FirstRowNum = LastRowNum Then
                    ' Only the last row is selected, so nothing is deleted; the message shows the
                    ' 1-based row number.
                    sMsg = FirstRowNum + 1 & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' The last row is dropped from the range: with 10 rows and rows 7 to 9
                    ' selected, rows 7 to 8 are deleted and the message names 8 to 9 and, as
                    ' protected, 10.
                    LastRowNum = LastRowNum - 1
                    If FirstRowNum = LastRowNum Then
                        sMsg = FirstRowNum + 1 & "行目のデータを削除します。よろしいですか？　"
                    Else
                        sMsg = FirstRowNum + 1 & "行目から" & LastRowNum + 1 & "行目までのデータを削除します。よろしいですか？　"
                    End If
                    ' LastRowNum + 2 is the 1-based number of the protected last row after the
                    ' range was shortened by one.
                    sMsg = sMsg & vbCrLf & vbCrLf & "※" & LastRowNum + 2 & "行目は新しいデータを入力する行のため削除できません。"
                End If
            ElseIf FirstRowNum = LastRowNum Then
                sMsg = FirstRowNum + 1 & "行目のデータを削除します。よろしいですか？　"
            Else
                sMsg = FirstRowNum + 1 & "行目から" & LastRowNum + 1 & "行目までのデータを削除します。よろしいですか？　"
            End If

            ' Anything but OK cancels, so closing the dialog deletes nothing.
            If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            '処理中
            Cursor.Current = Cursors.WaitCursor

            For i = FirstRowNum To LastRowNum
                ' Each RemoveAt shifts later rows up, so removing at FirstRowNum repeatedly
                ' deletes the whole range from FirstRowNum to LastRowNum.
                dgvYakuNameIchiranData.Rows.RemoveAt(FirstRowNum)
            Next

            '行削除ができたらカレントセルを設定する
            With dgvYakuNameIchiranData
                ' The current cell is reassigned at its own column and row after the removal,
                ' which makes it the current cell again explicitly.
                .CurrentCell = dgvYakuNameIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With

            bEdit = True

            '処理終了
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            '処理終了
            Cursor.Current = Cursors.Default
        End Try

    End Sub

End Class
