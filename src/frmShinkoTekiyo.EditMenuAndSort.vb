' Handles the edit menu, toolbar and context-menu commands for the grid dgvKojiIchiranData, plus
' the sort command and the setup of the menu images and the input-mode combo. Clipboard text is
' pasted cell by cell with a conversion chosen by column name, and selected cells are cleared by
' similar column rules. Rows are inserted, added or removed by the selection range that
' CountSelectedRows fills in. InputMode decides both the divide-by-1000 on paste and which amount
' columns a delete clears. SortKeys, SortDirections and PrefCode go to the sort dialog and come
' back from it, and bEdit is set after row changes and after a sort.
Option Strict Off
Option Explicit On

Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

#Region "クリップボードコピー・切り取り・貼り付け"


#Region "データグリッドビューペースト"
    ''' <summary>
    ''' Reads the clipboard as CRLF-separated lines of tab-separated fields and writes them from the
    ''' top-left cell of the selection, adding rows when needed; any exception is shown in a warning
    ''' box titled for pasting.
    ''' </summary>
    Private Sub dgvPaste()

        Try

            Cursor.Current = Cursors.WaitCursor

            Dim row As Integer      'ペースト開始行
            Dim rowEnd As Integer   '選択終了行
            Dim col As Integer      'ペースト開始列
            Dim colEnd As Integer   '選択終了列
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim sCbValue As String
            Dim ar As ArrayList     'クリップボードを格納するリスト
            Dim arTmp() As String   'クリップボードデータ作業用
            Dim arVal() As String   '１行分データ作業用

            'クリップボードデータをリストに格納する
            ar = New ArrayList
            ' A final CRLF leaves an empty last element, which is skipped, so "a<TAB>b<CR><LF>"
            ' gives one row. An empty line in the middle stays as a row with one empty field. Text
            ' split only by LF stays inside one field, which is why LF is checked at 77.
            arTmp = Split(Clipboard.GetText, vbCrLf)
            For i = 0 To arTmp.Length - 1
                If i < arTmp.Length - 1 OrElse Len(arTmp(i)) > 0 Then
                    arVal = Split(arTmp(i), vbTab)
                    ar.Add(arVal)
                End If
            Next

            With dgvKojiIchiranData

                'ペースト開始行取得(最初に選択されている行の一番上の行)
                CountSelectedRows(dgvKojiIchiranData, row, rowEnd)
                'ペースト開始列取得(最初に選択されている列の一番左の列)
                CountSelectedColumns(dgvKojiIchiranData, col, colEnd)

                'ペースト開始セルをアクティブにする
                .CurrentCell = Nothing
                ' The start row and column come from the two selection helpers above; both are the
                ' top/left edges of the selection.
                .CurrentCell = dgvKojiIchiranData(col, row)

                'データグリッドビューに行数が不足する場合は行を追加
                If (row + ar.Count - 1) >= (.Rows.Count - 1) Then
                    For i = 0 To (row + ar.Count) - .Rows.Count - 1
                        .Rows.Add()
                    Next

                    .Rows.Add()
                End If

                '行数だけループ
                For i = 0 To ar.Count - 1

                    'データグリッドビューの行数を超える場合は終了
                    If (row + i) > (.Rows.Count - 1) Then Exit For

                    '列数だけループ
                    arVal = ar.Item(i)
                    ' j walks grid columns and k walks clipboard fields; a hidden column moves j
                    ' on without using up a field.
                    j = 0
                    For k = 0 To arVal.Length - 1
                        ' Fields beyond the last grid column are dropped.
                        If (col + j) > (.Columns.Count - 1) Then Exit For

                        'ペースト開始列○番目のセルから列名で分岐
                        If (.Columns(col + j).Visible = True) Then

                            sCbValue = arVal(k).ToString
                            'クリップボードの値が複数行の値の場合（セル中で改行されているデータ）
                            If sCbValue.IndexOf(ControlChars.Lf) >= 0 Then
                                sCbValue = Replace(sCbValue, vbLf, vbCrLf)
                                If Len(sCbValue) >= 2 AndAlso sCbValue.StartsWith("""") AndAlso sCbValue.EndsWith("""") Then
                                    'クリップボードの値の先頭部分の「"」を取り除く
                                    sCbValue = Microsoft.VisualBasic.Right(sCbValue, Len(sCbValue) - sCbValue.IndexOf("""") - 1)
                                    'クリップボードの値の末尾部分の「"」を取り除く
                                    sCbValue = Microsoft.VisualBasic.Left(sCbValue, sCbValue.LastIndexOf(""""))
                                    'クリップボードの連続する「"」を「"」にする
                                    sCbValue = Replace(sCbValue, """""", """")
                                End If
                            End If

                            ' Columns are told apart by their Name, the strings "0" to "17", not
                            ' by position.
                            Select Case .Columns(col + j).Name
                                ' Text with 進行 gives 1, with 部分 gives 2, anything else 0. Because
                                ' 進行 is tested first, a value holding both words gives 1.
                                Case "0"                      '状態
                                    If sCbValue.IndexOf("進行") >= 0 Then
                                        dgvKojiIchiranData(col + j, row + i).Value = 1
                                    ElseIf sCbValue.IndexOf("部分") >= 0 Then
                                        dgvKojiIchiranData(col + j, row + i).Value = 2
                                    Else
                                        dgvKojiIchiranData(col + j, row + i).Value = 0
                                    End If
                                Case "1"                      '業種
                                    ' A numeric code is rounded and its size checked against
                                    ' Integer.MaxValue before CInt, so a huge number gives ""
                                    ' rather than an overflow. Text goes through
                                    ' ConvertGyoshuNameShort instead.
                                    If IsNumeric(sCbValue) Then
                                        dgvKojiIchiranData(col + j, row + i).Value = If(Math.Abs(Math.Round(CDbl(sCbValue))) <= Integer.MaxValue, GetGyoshuNameShort(CInt(sCbValue)), "")
                                    Else
                                        dgvKojiIchiranData(col + j, row + i).Value = ConvertGyoshuNameShort(sCbValue)
                                    End If
                                ' Amount columns: spaces and embedded CRLF are removed before the
                                ' number test. Negative or non-numeric values become "".
                                Case "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"   '金額
                                    sCbValue = Trim(sCbValue)
                                    sCbValue = Replace(sCbValue, vbCrLf, "")
                                    If IsNumeric(sCbValue) Then
                                        If (CDec(sCbValue) >= 0) Then
                                            ' In the two yen modes the pasted value is divided by
                                            ' 1000; 12500 is stored as 12.5.
                                            If (InputMode = YEN_ZEINUKI OrElse InputMode = YEN_ZEIKOMI) Then
                                                dgvKojiIchiranData(col + j, row + i).Value = CDec(sCbValue) / 1000
                                            Else
                                                dgvKojiIchiranData(col + j, row + i).Value = CDec(sCbValue)
                                            End If
                                        Else
                                            dgvKojiIchiranData(col + j, row + i).Value = ""
                                        End If
                                    Else
                                        dgvKojiIchiranData(col + j, row + i).Value = ""
                                    End If
                                    ' Runs for every amount cell, including ones just set to "",
                                    ' with the row and column name so dependent values can be
                                    ' recalculated.
                                    SetDaikin(dgvKojiIchiranData, row + i, .Columns(col + j).Name)
                                Case "16", "17"                  '月度
                                    ' Month columns are passed through ChangeJpDateYearMonthShort
                                    ' as pasted.
                                    dgvKojiIchiranData(col + j, row + i).Value = ChangeJpDateYearMonthShort(sCbValue)
                                Case Else
                                    dgvKojiIchiranData(col + j, row + i).Value = sCbValue
                            End Select

                            '貼り付け対象セルを選択
                            dgvKojiIchiranData(col + j, row + i).Selected = True
                        Else
                            'カラムが表示されていない場合、同じデータを次の列に貼り付ける
                            k -= 1
                        End If
                        j += 1
                    Next
                Next
            End With

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "貼り付け", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
#End Region


#End Region


#Region "編集メニュー"
    ''' <summary>
    ''' Clears the selected text in a focused text box, or the selected cells when the grid has
    ''' focus; with any other control focused, nothing happens.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click

        Dim txtSender As System.Windows.Forms.TextBox

        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            '入力欄にフォーカスがある場合、選択中の文字列を削除
            txtSender = CType(Me.ActiveControl, TextBox)
            txtSender.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
            'データグリッドビューにフォーカスがある場合、選択中のセルを削除
            dgvDelete()
        End If
    End Sub

#Region "データグリッドビュー削除"
    ''' <summary>
    ''' Clears each selected cell by its column's rule; an exception only resets the cursor and
    ''' leaves the cells cleared so far.
    ''' </summary>
    Private Sub dgvDelete()

        Dim objCell As DataGridViewCell

        Try

            Cursor.Current = Cursors.WaitCursor

            '選択されている各セルをループ
            For Each objCell In dgvKojiIchiranData.SelectedCells

                '削除したセルの列名別に処理
                Select Case dgvKojiIchiranData.Columns(objCell.ColumnIndex).Name
                    Case "0"                      '状態
                        ' The state column goes back to 0, the same default a paste gives it.
                        objCell.Value = 0
                    Case "1"                      '業種
                        objCell.Value = ""
                    ' Even amount columns are cleared only in the two tax-excluded modes and odd
                    ' ones only in the two tax-included modes. A selected cell in the other group
                    ' keeps its value, and SetDaikin runs only after a clear.
                    Case "4", "6", "8", "10", "12", "14"  '入力モードが1または2の場合に削除する列
                        If InputMode = SENYEN_ZEINUKI OrElse InputMode = YEN_ZEINUKI Then
                            objCell.Value = String.Empty
                            SetDaikin(dgvKojiIchiranData, objCell.RowIndex, dgvKojiIchiranData.Columns(objCell.ColumnIndex).Name)
                        End If
                    Case "5", "7", "9", "11", "13", "15"  '入力モードが3または4の場合に削除する列
                        If InputMode = SENYEN_ZEIKOMI OrElse InputMode = YEN_ZEIKOMI Then
                            objCell.Value = String.Empty
                            SetDaikin(dgvKojiIchiranData, objCell.RowIndex, dgvKojiIchiranData.Columns(objCell.ColumnIndex).Name)
                        End If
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

    ''' <summary>
    ''' Inserts as many blank rows as are selected, at the first selected row. Despite their names,
    ''' col gets the start row and row the end row from CountSelectedRows. Example: rows 3 to 5
    ''' selected gives three inserts at 3, and the old row 3 moves to 6.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As EventArgs) _
                        Handles tlbBtnInsertRow.Click, contMnuInsertRow.Click, mnuEditInsertRow.Click

        Dim row As Integer      '選択終了行
        Dim col As Integer      '選択開始行
        Dim cntSelectedRows As Integer
        Dim i As Integer

        Try

            ' Without a current cell there is no place to insert, so the user is warned and
            ' nothing changes.
            If (dgvKojiIchiranData.CurrentCell Is Nothing) Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '選択されている行数を取得
            cntSelectedRows = CountSelectedRows(dgvKojiIchiranData, col, row)

            '選択開始行へ選択行分の行を挿入
            With dgvKojiIchiranData
                For i = col To row Step 1
                    .Rows.Insert(col)
                Next

                '挿入行の次の行をアクティブにする
                .CurrentCell = dgvKojiIchiranData(.CurrentCell.ColumnIndex, (.CurrentCell.RowIndex - cntSelectedRows))
            End With

            bEdit = True
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row for each selected row, so 4 selected rows give 4 new rows; the selection
    ''' itself is unchanged.
    ''' </summary>
    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As EventArgs) _
                        Handles tlbBtnAddRow.Click, contMnuAddRow.Click, mnuEditAddRow.Click

        Dim row As Integer      '選択終了行
        Dim col As Integer      '選択開始行
        Dim i As Integer

        Try

            If (dgvKojiIchiranData.CurrentCell Is Nothing) Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '選択されている行数だけ行を追加
            For i = 0 To CountSelectedRows(dgvKojiIchiranData, col, row) - 1
                dgvKojiIchiranData.Rows.Add()
            Next

            bEdit = True
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected rows after an OK/Cancel confirmation. The grid's last row is the row
    ''' for entering new data and is never removed.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As EventArgs) _
                        Handles tlbBtnDeleteRow.Click, contMnuDeleteRow.Click, mnuEditDeleteRow.Click

        Dim row As Integer      '選択終了行
        Dim col As Integer      '選択開始行
        Dim sMsg As String
        Dim i As Integer

        Try

            If (dgvKojiIchiranData.CurrentCell Is Nothing) Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            '選択されている行の範囲を取得
            CountSelectedRows(dgvKojiIchiranData, col, row)
            With dgvKojiIchiranData
                ' When the selection ends on that last row, a one-row selection is refused and a
                ' longer one is shortened by one. Example: 10 rows with rows 7 to 9 selected: row
                ' becomes 8, the message names rows 8 to 9, and index 7 is removed twice.
                If row = .Rows.Count - 1 Then
                    '選択されている行が一番最終行の場合（新規入力行が選択されている場合は消去できない）
                    If col = row Then
                        'データを削除する行が一行のみの場合
                        sMsg = CStr(col + 1) & "行目は新しいデータを入力する行のため削除できません。"
                        MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        '選択行の行数-1
                        row -= 1
                    End If

                    If col = row Then
                        sMsg = CStr(col + 1) & "行目のデータを削除します。よろしいですか？　"
                    Else
                        sMsg = CStr(col + 1) & "行目から" & CStr(row + 1) & "行目までのデータを削除します。よろしいですか？　"
                    End If
                    ' After the decrement, row + 2 is the 1-based number of the entry row, which
                    ' is kept.
                    sMsg = sMsg & vbCrLf & vbCrLf & "※" & CStr(row + 2) & "行目は新しいデータを入力する行のため削除できません。　"
                Else
                    '選択されている行に最終行が含まれない場合
                    If col = row Then
                        sMsg = CStr(col + 1) & "行目のデータを削除します。よろしいですか？　"
                    Else
                        sMsg = CStr(col + 1) & "行目から" & CStr(row + 1) & "行目までのデータを削除します。よろしいですか？　"
                    End If
                End If
                If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                Cursor.Current = Cursors.WaitCursor
                For i = col To row
                    ' Removing at the same index each time takes out the whole block, since the
                    ' rows below move up.
                    .Rows.RemoveAt(col)
                Next

                '現在のセルを再設定する
                .CurrentCell = dgvKojiIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                bEdit = True
            End With

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Selects all the text of a focused text box, or every grid cell when the grid has focus.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        Dim txtSender As System.Windows.Forms.TextBox
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            '入力欄にフォーカスがある場合、全文字列を選択
            txtSender = CType(Me.ActiveControl, TextBox)
            txtSender.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
            'データグリッドビューにフォーカスがある場合、全セルを選択
            dgvKojiIchiranData.SelectAll()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Shows the sort dialog with the current keys, directions and PrefCode. On OK it reads the new
    ''' condition back into SortKeys and SortDirections and sorts the rows with RowComparer; on
    ''' Cancel it returns with nothing changed.
    ''' </summary>
    Private Sub mnuToolSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnSort.Click, mnuToolSort.Click

        Try
            Dim i As Integer, j As Integer
            'フォームインスタンスの作成
            Dim frmSortUi As New frmSortShinkoTekiyo
            With frmSortUi
                '表示するタイトルの設定
                .Text = sDlgTitle + .Text
                'タスクバーに表示しない
                .ShowInTaskbar = False
                '現在のソート条件を設定しておく
                .SetPrefCode = PrefCode
                .SetSortCondition(SortKeys, SortDirections)
                '表示位置を決定する
                .StartPosition = FormStartPosition.CenterScreen
                'モーダルダイアログボックスの表示
                .ShowDialog()
                'ダイアログボックスの戻り値で処理を分岐
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    'OKボタンをクリック
                    'ソート情報取得
                    .GetSortCondition(SortKeys, SortDirections)
                    '終了
                    frmSortUi.Dispose()
                Else
                    'キャンセルボタンをクリック
                    frmSortUi.Dispose()
                    Exit Sub
                End If
            End With

            '時間のかかる処理を開始する
            Cursor.Current = Cursors.WaitCursor

            dgvKojiIchiranData.Sort(New RowComparer(SortKeys, SortDirections, _
                      dgvKojiIchiranData.Columns.Count, PrefCode))

            'ソート処理を行った場合、CurrentCellを未選択にする
            dgvKojiIchiranData.CurrentCell = Nothing

            '昇順の場合は、値の無い行を末尾にまとめる
            Dim bAsc As Boolean = False
            ' Only the first of the three key slots with an index of 0 or more decides bAsc;
            ' negative slots are skipped.
            For i = 0 To 2
                If SortKeys(i) >= 0 Then
                    If SortDirections(i) = Windows.Forms.SortOrder.Ascending Then
                        '最初に指定されたソートキーが昇順
                        bAsc = True
                    End If
                    Exit For
                End If
            Next

            If bAsc = True Then
                Dim iPtr As Integer
                iPtr = -1
                With dgvKojiIchiranData
                    '値が含まれている最初の行を取得する
                    For i = 0 To .Rows.Count - 2
                        For j = 0 To .Columns.Count - 1
                            Select Case .Columns(j).Name
                                Case "0"
                                    '状態は「0=施工中」の場合、次のカラムチェック
                                    If .Rows(i).Cells(j).Value Is Nothing OrElse _
                                                .Rows(i).Cells(j).Value.ToString = "0" Then
                                        Continue For
                                    End If
                                    iPtr = i
                                    Exit For
                            End Select
                            If .Rows(i).Cells(j).Value Is Nothing = False AndAlso _
                                        Len(.Rows(i).Cells(j).Value.ToString) > 0 Then
                                '値が含まれている場合
                                iPtr = i
                                Exit For
                            End If
                        Next
                        If iPtr >= 0 Then
                            Exit For
                        End If
                    Next

                    'ポインタの前の行は末尾にまとめる
                    For i = 0 To iPtr - 1
                        .Rows.RemoveAt(0)
                        .Rows.Add()
                    Next
                End With
            End If

            ' Set even when the sort leaves the order unchanged.
            bEdit = True

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region "ツールバー初期化"
    '*************************************************************************************
    'メニュー
    '*************************************************************************************
    Private Sub InitMnu()
        ' Assigns images by key from frmIcon.imglstMain256; an exception stops the remaining
        ' assignments without any message.
        Dim iImage As System.Windows.Forms.ImageList
        Try
            iImage = frmIcon.imglstMain256
            mnuFileSave.Image = iImage.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = iImage.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = iImage.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = iImage.Images("IDM_MNUFILEEXIT")
            mnuEditCut.Image = iImage.Images("IDM_MNUEDITCUT")
            mnuEditCopy.Image = iImage.Images("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = iImage.Images("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = iImage.Images("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = iImage.Images("IDM_MNUINSROW")
            mnuEditAddRow.Image = iImage.Images("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = iImage.Images("IDM_MNUEDITDELROW")
            mnuToolSort.Image = iImage.Images("IDM_MNUTOOLSORT")
            iImage = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same image lookup for the toolbar buttons, using the same keys as the matching menu items.
    ''' </summary>
    Private Sub InitTlb()
        '*************************************************************************************
        'ツールバー
        '*************************************************************************************
        Dim iImage As System.Windows.Forms.ImageList
        Try
            iImage = frmIcon.imglstMain256
            tlbBtnExit.Image = iImage.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = iImage.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = iImage.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = iImage.Images("IDM_MNUFILEPREV")
            tlbBtnCut.Image = iImage.Images("IDM_MNUEDITCUT")
            tlbBtnCopy.Image = iImage.Images("IDM_MNUEDITCOPY")
            tlbBtnPaste.Image = iImage.Images("IDM_MNUEDITPASTE")
            tlbBtnDelete.Image = iImage.Images("IDM_MNUEDITDEL")
            tlbBtnInsertRow.Image = iImage.Images("IDM_MNUINSROW")
            tlbBtnAddRow.Image = iImage.Images("IDM_MNUINSADDROW")
            tlbBtnDeleteRow.Image = iImage.Images("IDM_MNUEDITDELROW")
            tlbBtnSort.Image = iImage.Images("IDM_MNUTOOLSORT")
            iImage = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Context menu images, with the same silent stop on an exception.
    ''' </summary>
    Private Sub InitContMnu()
        '*************************************************************************************
        'コンテキストメニュー
        '*************************************************************************************
        Dim iImage As System.Windows.Forms.ImageList
        Try
            iImage = frmIcon.imglstMain256
            contMnuCut.Image = iImage.Images("IDM_MNUEDITCUT")
            contMnuCopy.Image = iImage.Images("IDM_MNUEDITCOPY")
            contMnuPaste.Image = iImage.Images("IDM_MNUEDITPASTE")
            contMnuDelete.Image = iImage.Images("IDM_MNUEDITDEL")
            contMnuInsertRow.Image = iImage.Images("IDM_MNUINSROW")
            contMnuAddRow.Image = iImage.Images("IDM_MNUINSADDROW")
            contMnuDeleteRow.Image = iImage.Images("IDM_MNUEDITDELROW")
            iImage = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with DictionaryEntry items, showing Key as the text and keeping the CbValKey
    ''' code in Value. InputMode takes the Value of the first item. Under On Error Resume Next, a
    ''' failing statement is skipped and the rest still runs.
    ''' </summary>
    Public Sub InitCboInputMode()
        On Error Resume Next
        With cboInputMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DisplayMember = "Key"
            With .Items
                .Clear()
                .Add(New DictionaryEntry("千円入力（税抜き）", CbValKey.INPUTMODE_SEN_BUKKEN))
                .Add(New DictionaryEntry("円入力（税抜き）", CbValKey.INPUTMODE_EN_BUKKEN))
                .Add(New DictionaryEntry("千円入力（税込み）", CbValKey.INPUTMODE_SEN_KOUKAN))
                .Add(New DictionaryEntry("円入力（税込み）", CbValKey.INPUTMODE_EN_KOUKAN))
            End With
            .SelectedIndex = 0
            InputMode = CInt(DirectCast(.SelectedItem, DictionaryEntry).Value)
        End With
        On Error GoTo 0
    End Sub
#End Region

End Class
