Partial Public Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

    'データのプレビュー表示の直前
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' iRet keeps the answer to the save question. bPortLand is passed to PrintPreview as its
        ' last argument and is True for portrait in the branches below.
        Dim iRet As DialogResult
        Dim bPortLand As Boolean

        'グリッド内編集を終え、すべてのデータを確定させる
        dgvGijutsuShokuinData.EndEdit()

        ' The EndEdit above commits any open cell edit first, so a value typed but not yet
        ' committed can raise CellValueChanged and set bEdit before this check reads it.
        If bEdit = True Then
            'ユーザーによるデータ編集入力が行われている場合
            iRet = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Yes saves first and previews only if SaveData returns True. No skips the save and
            ' previews the current grid contents. Cancel stops without a preview.
            If iRet = DialogResult.Yes Then
                'データ保存の結果、失敗した場合にはファイルの印刷を中止
                If SaveData() = False Then Exit Sub
            ElseIf iRet = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '帳票出力モジュールの共通変数に参照元のフォームや出力対象のを設定する
        PrintRootForm = Me          'アクティブなフォーム
        ' These shared values are set before PrintPreview is called, so the print module can read
        ' the source form and the ID when it builds the preview.
        PrintCustID = CustID        '事業所ID

        ' The orientation depends only on PrefCode. Every other value takes the portrait branch.
        Select Case PrefCode

            Case 19 '三重県
                '三重県の場合は横
                bPortLand = False
            Case Else
                '三重県以外の場合は縦
                bPortLand = True

        End Select

        '印刷プレビュー表示処理
        PrintPreview(False, "*技術職員名簿一覧表*", "*技術職員名簿一覧表*", bPortLand)
    End Sub

    'アクティブ コントロールの切り取り
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click

        ' Only a TextBox or this DataGridView can take part. With any other active control,
        ' nothing is cut. For the grid, the cut is a copy followed by clearing the selected cells,
        ' so both steps use the same selection.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtbox As TextBox = CType(Me.ActiveControl, TextBox)
            txtbox.Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()            'データグリッドの切り取り
        End If
    End Sub

    '選択してあるすべてのセルの、内容をコピーしてから削除する
    Private Sub dgvCut()
        '内容をクリップボードにコピーする
        dgvCopy()
        'セルの削除
        dgvDelete()
    End Sub

    'アクティブ コントロールのコピー
    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click

        ' Same dispatch as cut. A TextBox uses its own Copy, and the grid builds its own text
        ' through dgvGetClipboard.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtbox As TextBox = CType(Me.ActiveControl, TextBox)
            txtbox.Copy()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()           'データグリッドのコピー
        End If
    End Sub

    '選択されているセル内容をクリップボードに格納する
    Private Sub dgvCopy()
        '値をクリップボードにコピーする
        On Error Resume Next

        '現在のクリップボードの取得　(形式のクリア)
        Clipboard.SetDataObject(dgvGetClipboard())
        '再度、文字の設定
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))

        ' Errors are ignored from On Error Resume Next up to here and then turned back on. The
        ' first SetDataObject stores the tab-separated text from dgvGetClipboard. The second reads
        ' it back as plain text and stores it again, so the clipboard ends up holding that text
        ' alone.
        On Error GoTo 0
    End Sub

    '選択されたセル内容をテキストに変換する
    Private Function dgvGetClipboard() As String
        ' The row and column bounds are filled in by CountSelectedRows and CountSelectedColumns
        ' and are then used as inclusive index ranges.
        Dim selRow1 As Integer, selRow2 As Integer
        Dim selCol1 As Integer, selCol2 As Integer
        Dim inRow As Integer, inCol As Integer
        Dim rtnstr As String, tmpstr As String

        ' Builds tab-separated text with one CRLF-ended line per row. This is the same layout that
        ' dgvPaste splits on CRLF and then on tab, so copied cells can be pasted back in place.
        Try
            ' With no cell selected the result is an empty string. Any exception also returns an
            ' empty string.
            If dgvGijutsuShokuinData.SelectedCells.Count > 0 Then
                ' The wait cursor is set back to the default on the normal path and in the Catch.
                Cursor.Current = Cursors.WaitCursor

                rtnstr = ""

                'セルの範囲選択をカウントする
                CountSelectedRows(dgvGijutsuShokuinData, selRow1, selRow2)
                CountSelectedColumns(dgvGijutsuShokuinData, selCol1, selCol2)

                With dgvGijutsuShokuinData
                    For inRow = selRow1 To selRow2
                        ' Every cell between the row and column bounds is written, so each line of
                        ' the text has the same number of cells.
                        For inCol = selCol1 To selCol2
                            '選択されているセルに記入する
                            If .Rows(inRow).Cells(inCol).Value IsNot Nothing Then
                                ' A non-string cell value is converted to its text form here. For
                                ' example, an Integer 5 becomes "5".
                                tmpstr = CType(.Rows(inRow).Cells(inCol).Value, String)
                            Else
                                tmpstr = ""
                            End If
                            ' The column name is compared with the column codes because
                            ' InitDgvGijutsuShokuinData names each column after its code.
                            Select Case .Columns(inCol).Name

                                ' Only a value of 1 is written as "○". A 2, other numbers and
                                ' non-numeric text give an empty cell, which paste turns back into
                                ' "2".
                                Case colDgvSenmonComp, colDgvSenmonTitle
                                    If IsNumeric(tmpstr) Then
                                        If CType(tmpstr, Integer) = 1 Then
                                            rtnstr &= "○" & vbTab
                                        Else
                                            rtnstr &= vbTab
                                        End If
                                    Else
                                        rtnstr &= vbTab
                                    End If
                                Case Else
                                    'テキストに改行コードが入っている場合はそのセルを""でくくって改行を\nに置き換える
                                    '次回貼り付けの時に\nをもとに戻して貼り付け
                                    If tmpstr.IndexOf(vbCrLf) >= 0 Then
                                        ' A CRLF inside a cell would be read as a row break by the
                                        ' paste, which splits on CRLF. It is therefore turned into
                                        ' LF, and the cell is wrapped in quotes with inner quotes
                                        ' doubled. Example: a cell holding A, CRLF and B is
                                        ' written as a quote, A, LF, B and a quote.
                                        tmpstr = Replace(tmpstr, vbCrLf, vbLf)
                                        tmpstr = Replace(tmpstr, """", """""")
                                        rtnstr &= """" & tmpstr & """" & vbTab
                                    Else
                                        ' A cell with no CRLF is written as it is, with no quoting
                                        ' and no doubling of quotes.
                                        rtnstr &= tmpstr & vbTab

                                    End If

                            End Select
                        Next
                        ' Cuts the row back to before its last tab and ends it with CRLF, so "A"
                        ' Tab "B" Tab becomes "A" Tab "B" CRLF. LastIndexOf searches the whole
                        ' string, which works because every row adds at least one tab.
                        rtnstr = Microsoft.VisualBasic.Left(rtnstr, rtnstr.LastIndexOf(vbTab)) & vbCrLf
                    Next
                End With
                ' The wait cursor is restored only after the whole text has been built.
                Cursor.Current = Cursors.Default
            Else
                rtnstr = String.Empty
            End If
            ' With no selection this returns an empty string, so dgvCopy then stores empty text.
            Return rtnstr
        Catch ex As Exception
            ' On any exception, the text built so far is dropped and an empty string is returned.
            Cursor.Current = Cursors.Default
            Return String.Empty
        End Try

    End Function

    'アクティブ コントロールに張付け
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click

        ' Same dispatch as cut and copy. A TextBox pastes on its own, and the grid goes through
        ' dgvPaste, which checks every value.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtbox As TextBox = CType(Me.ActiveControl, TextBox)
            txtbox.Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()          'データグリッドの張付け
        End If
    End Sub

    '編集モードのデータグリッドに、データを貼付ける
    Private Sub dgvPaste()
        ' The selection bounds give the top-left cell where the paste starts. Only selRow1 and
        ' selCol1 decide the placement, and the clipboard block keeps its own size.
        Dim selRow1 As Integer, selRow2 As Integer
        Dim selCol1 As Integer, selCol2 As Integer
        Dim pasteRowCnt As Integer, pasteColCnt As Integer
        Dim pasteStr() As String
        Dim addRows As ArrayList
        Dim clpstrs1(), clpstrs2() As String
        Dim inStr As String

        ' Reads the clipboard text, splits it into rows and cells, adds rows if the block runs
        ' past the end, and then writes each cell starting at the top-left of the selection. Each
        ' value is checked against the rules for its column.
        Try
            Cursor.Current = Cursors.WaitCursor

            '作業用バッファー
            addRows = New ArrayList

            'クリップボードの内容を貼付要素に分解
            clpstrs1 = Split(Clipboard.GetText, vbCrLf)
            ' Each clipboard line is stored in addRows as a string array of its tab-separated
            ' cells, so lines of different lengths are kept as they are.
            For pasteRowCnt = 0 To clpstrs1.Length - 1
                ' Split leaves an empty last element when the text ends in CRLF. Only that one is
                ' dropped, so an empty line in the middle still pastes as a row with one empty
                ' cell.
                If pasteRowCnt < clpstrs1.Length - 1 OrElse Len(clpstrs1(pasteRowCnt)) > 0 Then
                    ' An LF left inside a quoted cell by copy does not split anything here,
                    ' because only CRLF separates rows and only tab separates cells.
                    clpstrs2 = Split(clpstrs1(pasteRowCnt), vbTab)
                    addRows.Add(clpstrs2)
                End If
            Next

            ' Everything below works in grid indexes counted from selRow1 and selCol1.
            With dgvGijutsuShokuinData
                'セルの範囲選択をカウントする
                CountSelectedRows(dgvGijutsuShokuinData, selRow1, selRow2)
                CountSelectedColumns(dgvGijutsuShokuinData, selCol1, selCol2)

                'アクティブセルを指定
                .CurrentCell = Nothing
                ' Clearing the current cell first takes the grid off any cell being edited, and
                ' the cell is then set to the top-left of the paste block.
                .CurrentCell = dgvGijutsuShokuinData(selCol1, selRow1)

                ' When the pasted block reaches the last row, rows are added so that one row still
                ' follows the data. Example: with 5 rows, a 3-row paste at index 3 needs indexes 3
                ' to 5. Since 3+3-1=5 ≥ 4, the loop adds 3+3-5=1 row and the extra Add adds one
                ' more, giving 7 rows with index 6 last.
                If selRow1 + addRows.Count - 1 >= .Rows.Count - 1 Then
                    'データ行が不足している場合
                    For pasteRowCnt = 0 To selRow1 + addRows.Count - .Rows.Count - 1
                        ' This loop adds one row for each row that the block needs past the
                        ' current last index. Its body does not run when the block ends exactly on
                        ' the last row.
                        .Rows.Add()
                    Next
                    .Rows.Add()
                End If

                'コピー部分のデータをグリッドに上書き
                For pasteRowCnt = 0 To addRows.Count - 1
                    ' Stops at rows that still do not exist after the additions above, and the
                    ' rest of the clipboard is dropped.
                    If selRow1 + pasteRowCnt > .Rows.Count - 1 Then Exit For

                    ' pasteStr holds the cells of one clipboard line. A shorter line writes fewer
                    ' cells, and the cells to its right are left as they were.
                    pasteStr = CType(addRows(pasteRowCnt), String())
                    'その他の項目

                    For pasteColCnt = 0 To pasteStr.Length - 1
                        '列が範囲外の場合は、それ以上の列データはデータグリッドに貼付けない
                        If selCol1 + pasteColCnt > .Columns.Count - 1 Then Exit For

                        ' Cells that run past the last column are skipped by the check above, so a
                        ' wide block is cut off at the right edge.
                        inStr = pasteStr(pasteColCnt).ToString

                        'テキストに改行コードが入っている場合は\nを改行コードに戻して貼り付け
                        If inStr.IndexOf(vbLf) >= 0 Then
                            ' This undoes the quoting that copy applies, but only to text that
                            ' contains LF, which matches copy quoting only cells that had a line
                            ' break. Example: a quote, A, LF, B and a quote becomes A, CRLF and B
                            ' with the quotes removed, and any doubled quotes are turned back into
                            ' single ones.
                            inStr = Replace(inStr, vbLf, vbCrLf)
                            If Len(inStr) >= 2 AndAlso inStr.StartsWith("""") AndAlso inStr.EndsWith("""") Then
                                ' The text starts with a quote, so IndexOf returns 0 and this
                                ' drops the first character. The next step then cuts the text off
                                ' at its last quote.
                                inStr = Microsoft.VisualBasic.Right(inStr, Len(inStr) - inStr.IndexOf("""") - 1)
                                inStr = Microsoft.VisualBasic.Left(inStr, inStr.LastIndexOf(""""))
                                inStr = Replace(inStr, """""", """")
                            End If
                        End If

                        ' The target column is chosen by name at selCol1 plus the cell offset, so
                        ' each cell is checked against the column it lands in, not the column it
                        ' was copied from.
                        Select Case .Columns(selCol1 + pasteColCnt).Name

                            Case colDgvPage, colDgvNo, colDgvKeikenNensu0, colDgvKeikenNensu1
                                'セルに改行コードが入っていた場合、削除
                                inStr = Trim(inStr)
                                ' A number split over several lines is joined back together before
                                ' the numeric check.
                                inStr = Replace(inStr, vbCrLf, "")
                                ' Values from 1 to 99 are stored as Integer. Anything else,
                                ' including 0, text and numbers too large for Integer, leaves the
                                ' cell blank.
                                If IsNumeric(inStr) Then
                                    ' The check uses the rounded value, and CType then converts
                                    ' the text to Integer. For example, "12.4" passes and is
                                    ' stored as 12, while "99.6" rounds to 100 and leaves the cell
                                    ' blank.
                                    If Math.Round(CDbl(inStr)) > 0 And Math.Round(CDbl(inStr)) < 100 Then
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = CType(inStr, Integer)
                                    Else
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                    End If
                                Else
                                    dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                End If
                            Case colDgvBirthday

                                ' The converted value is stored as it is. Unlike CellEndEdit, a
                                ' paste has no old value to fall back on.
                                dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ChangeJpDateShort(inStr)

                            Case colDgvSotsugyoDate

                                ' Same handling as the birthday column, using the year-and-month
                                ' conversion.
                                dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ChangeJpDateYearMonthShort(inStr)

                            Case colDgvSenmonComp, colDgvSenmonTitle

                                ' Any non-empty text, such as the "○" written by copy, stores "1".
                                ' An empty cell stores "2".
                                If Len(inStr) > 0 Then
                                    dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = "1"
                                Else
                                    dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = "2"
                                End If

                            Case colDgvGyoshuCode0, colDgvGyoshuCode1

                                'セルに改行コードが入っていた場合、削除
                                inStr = Trim(inStr)
                                inStr = Replace(inStr, vbCrLf, "")
                                If IsNumeric(inStr) Then
                                    ' Codes 1 to 29 and 99 are kept and padded to two digits, so 7
                                    ' becomes "07". Any other value blanks the cell.
                                    If Math.Round(CDbl(inStr)) > 0 And (Math.Round(CDbl(inStr)) <= 29 Or Math.Round(CDbl(inStr)) = 99) Then
                                        ' The padded form matches the combo box items "01" to "29"
                                        ' and "99" that are built for these columns.
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = CType(inStr, Integer).ToString("00")
                                    Else
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                    End If
                                Else
                                    dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                End If
                                If Len(dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value) > 0 Then
                                    ' Both main code columns of the same row are read by name, so
                                    ' the check works whichever of the two was just pasted. On a
                                    ' match only the cell just written is cleared, after the
                                    ' warning, and the row number shown is 1-based. A blank cell
                                    ' is never checked.
                                    If CType(dgvGijutsuShokuinData(CStr(colDgvGyoshuCode0), selRow1 + pasteRowCnt).Value, String) = CType(dgvGijutsuShokuinData(CStr(colDgvGyoshuCode1), selRow1 + pasteRowCnt).Value, String) Then
                                        MessageBox.Show(CType(selRow1 + pasteRowCnt + 1, String) & "行目に同じ業種コードが貼り付けられました。　同じ業種コードは重複して設定できません。　", _
                                                        "業種コード重複", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                    End If
                                End If

                            Case colDgvShikakuCode0, colDgvShikakuCode1

                                'セルに改行コードが入っていた場合、削除
                                inStr = Trim(inStr)
                                inStr = Replace(inStr, vbCrLf, "")
                                If IsNumeric(inStr) Then
                                    ' Only 1, 2 and 99 are kept, padded to three digits, so 2
                                    ' becomes "002". Any other value blanks the cell.
                                    If Math.Round(CDbl(inStr)) = 1 OrElse Math.Round(CDbl(inStr)) = 2 OrElse Math.Round(CDbl(inStr)) = 99 Then
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = CType(inStr, Integer).ToString("000")
                                    Else
                                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                    End If
                                Else
                                    dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = ""
                                End If

                            ' Text columns get the string as it is, including any CRLF that was
                            ' restored from a quoted cell, and wrap mode lets it show on several
                            ' lines.
                            Case Else
                                '初期設定
                                dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Value = inStr

                        End Select
                        ' Selecting each written cell leaves the pasted block selected.
                        dgvGijutsuShokuinData(selCol1 + pasteColCnt, selRow1 + pasteRowCnt).Selected = True
                    Next
                Next
            End With
            ' EndEdit commits the grid after all cells are written.
            dgvGijutsuShokuinData.EndEdit()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' An exception stops the paste where it is. Cells already written keep their new
            ' values, and the cursor is set back.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'アクティブ コントロールのセルの、内容を削除する
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click

        ' For a TextBox, only the selected text is removed and the rest stays. For the grid, every
        ' selected cell is cleared.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtbox As TextBox = CType(Me.ActiveControl, TextBox)
            txtbox.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()         'データグリッドの削除
        End If
    End Sub

    '選択しているすべてのセルを削除
    Private Sub dgvDelete()
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Each selected cell is cleared according to its column type. The same routine runs
            ' for Delete, for Backspace and as the second half of cut.
            For Each dgvCel As DataGridViewCell In dgvGijutsuShokuinData.SelectedCells
                Select Case dgvGijutsuShokuinData.Columns(dgvCel.ColumnIndex).Name
                    Case colDgvSenmonComp, colDgvSenmonTitle
                        dgvCel.Value = False

                    Case colDgvGyoshuCode0, colDgvGyoshuCode1
                        ' Code cells are cleared to an empty string, which is also the first item
                        ' in the code combo box.
                        dgvCel.Value = ""

                    Case colDgvShikakuCode0, colDgvShikakuCode1
                        dgvCel.Value = ""
                    Case Else
                        dgvCel.Value = String.Empty
                End Select
            Next

            ' EndEdit commits the cleared values so the grid does not keep an editor open over
            ' them.
            dgvGijutsuShokuinData.EndEdit()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '行を挿入する
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click

        ' irow1 and irow2 give the selected row range, and rCnt is the number of rows that
        ' CountSelectedRows returns for it.
        Dim irow1 As Integer, irow2 As Integer
        Dim ir As Integer, rCnt As Integer

        Try
            ' A current cell is needed as the insertion point. Without one nothing is inserted.
            If dgvGijutsuShokuinData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' The return value is used later to move the current cell back by the same number of
            ' rows.
            rCnt = CountSelectedRows(dgvGijutsuShokuinData, irow1, irow2)   '選択されている行数をカウントする

            ' Every insert goes at irow1, so one new row per selected row ends up above the
            ' selection.
            For ir = irow1 To irow2
                dgvGijutsuShokuinData.Rows.Insert(irow1)
            Next
            With dgvGijutsuShokuinData
                ' Inserting rows above the current cell pushes it down. Subtracting rCnt puts it
                ' back at its earlier index, which holds a new row when the current cell was
                ' inside the selection.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - rCnt)
            End With

            ' Changing the row structure counts as an edit, so the preview and other checks of
            ' bEdit ask about saving.
            bEdit = True        'データの編集が行われた場合

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '行を追加する
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditAddRow.Click, tlbBtnAddRow.Click, contMnuAddRow.Click

        ' irow1 and irow2 are filled in only because CountSelectedRows requires them. Here the
        ' count alone is used.
        Dim irow1 As Integer, irow2 As Integer
        Dim ir As Integer

        Try
            ' Without a current cell there is no selection to count, so no rows are added.
            If dgvGijutsuShokuinData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            ' One row is added at the end for each selected row, wherever the selection is.
            For ir = 0 To CountSelectedRows(dgvGijutsuShokuinData, irow1, irow2) - 1
                dgvGijutsuShokuinData.Rows.Add()
            Next

            bEdit = True        'データの編集が行われた場合
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '行を削除する
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click

        ' msg collects the confirmation text. Its wording depends on whether the entry row at the
        ' end of the grid is inside the selection.
        Dim iRet As DialogResult
        Dim msg As String = ""
        Dim irow1 As Integer, irow2 As Integer
        Dim ir As Integer

        Try
            ' Without a current cell the selection cannot be measured, so the handler stops after
            ' the warning.
            If dgvGijutsuShokuinData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '選択されている行数をカウントする
            CountSelectedRows(dgvGijutsuShokuinData, irow1, irow2)

            '選択されている行に、新しい行を追加する行が含まれているか否かを調べる
            If irow2 = dgvGijutsuShokuinData.Rows.Count - 1 Then
                '選択されている行に、新しい行を追加する行が含まれている場合

                If irow1 = irow2 Then
                    'メッセージの作成・表示　新しい行を追加する行のデータの場合
                    msg = (irow1 + 1).ToString & "行目は新しいデータを入力する行のため削除できません。"
                    ' Only the entry row is selected, so nothing is deleted.
                    MessageBox.Show(msg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                '選択されている行数からカウントを1行減らす
                irow2 -= 1

                ' From here irow2 no longer includes the entry row, so the message and the removal
                ' loop cover only data rows.
                If irow1 = irow2 Then
                    'メッセージの作成
                    msg = (irow1 + 1).ToString & "行目のデータを削除します。よろしいですか？　"
                Else
                    'メッセージの作成
                    msg = (irow1 + 1).ToString & "行目から" & (irow2 + 1).ToString & "行目までのデータを削除します。よろしいですか？　"
                End If

                ' The note names the entry row by its 1-based number. irow2 was reduced by one, so
                ' the number is irow2 plus 2. Example: in a grid with 5 rows and rows 3 to 5
                ' selected, irow2 becomes 3, the message reads rows 3 to 4, and the note names row
                ' 5.
                msg &= vbCrLf & vbCrLf & "※" & (irow2 + 2).ToString & "行目は新しいデータを入力する行のため削除できません。　"
            Else
                ' The selection ends above the entry row, so every selected row is removed.
                If irow1 = irow2 Then
                    'メッセージの作成
                    msg = (irow1 + 1).ToString & "行目のデータを削除します。よろしいですか？　"
                Else
                    'メッセージの作成
                    msg = (irow1 + 1).ToString & "行目から" & (irow2 + 1).ToString & "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            ' The OK and Cancel dialog is the only step between the message and the removal.
            iRet = MessageBox.Show(msg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

            ' Any answer other than OK leaves the rows untouched.
            If iRet <> DialogResult.OK Then Exit Sub

            ' The wait cursor is shown only after the user confirms.
            Cursor.Current = Cursors.WaitCursor

            ' Each removal shifts the next row up to irow1, so removing at irow1 irow2 - irow1 + 1
            ' times clears the range.
            For ir = irow1 To irow2
                dgvGijutsuShokuinData.Rows.RemoveAt(irow1)
            Next
            With dgvGijutsuShokuinData
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With
            ' The removal marks the data as edited, as inserting and adding rows do.
            bEdit = True        'データの編集が行われた場合
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    '選択しているコントロールの内容をすべて選択状態にする
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click

        ' Select all works only on a TextBox or on this grid, and any other active control is
        ' ignored.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtbox As TextBox = CType(Me.ActiveControl, TextBox)
            txtbox.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvGijutsuShokuinData.SelectAll()
        End If

    End Sub

    '　アイコン読み込み (メニュー)
    Private Sub InitMnu()
        Try
            ' Images are looked up by key in the shared list. An exception stops the remaining
            ' assignments with no message.
            Dim imgLst As ImageList = frmIcon.imglstMain256

            ' The same image keys are used in the menu, toolbar and context-menu set-ups, so a
            ' command shows the same icon wherever it appears.
            mnuFileSave.Image = imgLst.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgLst.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgLst.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgLst.Images("IDM_MNUFILEEXIT")

            mnuEditCut.Image = imgLst.Images("IDM_MNUEDITCUT")
            mnuEditCopy.Image = imgLst.Images("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = imgLst.Images("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = imgLst.Images("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = imgLst.Images("IDM_MNUINSROW")
            mnuEditAddRow.Image = imgLst.Images("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = imgLst.Images("IDM_MNUEDITDELROW")

            ' The local reference is cleared, and the shared image list is not disposed.
            imgLst = Nothing
        Catch ex As Exception

        End Try

    End Sub

    '　アイコン読み込み (ツールボタン)
    Private Sub InitTlb()
        Try
            ' Same lookup as the menu images. An exception leaves the later buttons without
            ' images.
            Dim imgLst As ImageList = frmIcon.imglstMain256

            ' The toolbar has Exit, Save and Print buttons, and each reuses the image key of its
            ' menu command.
            tlbBtnExit.Image = imgLst.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgLst.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgLst.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgLst.Images("IDM_MNUFILEPREV")
            tlbBtnCut.Image = imgLst.Images("IDM_MNUEDITCUT")
            tlbBtnCopy.Image = imgLst.Images("IDM_MNUEDITCOPY")
            tlbBtnPaste.Image = imgLst.Images("IDM_MNUEDITPASTE")
            tlbBtnDelete.Image = imgLst.Images("IDM_MNUEDITDEL")
            tlbBtnInsertRow.Image = imgLst.Images("IDM_MNUINSROW")
            tlbBtnAddRow.Image = imgLst.Images("IDM_MNUINSADDROW")
            tlbBtnDeleteRow.Image = imgLst.Images("IDM_MNUEDITDELROW")

            imgLst = Nothing
        Catch ex As Exception

        End Try

    End Sub

    '　アイコン読み込み (コンテキストメニュー)
    Private Sub InitContMnu()
        Try
            ' Same lookup as the menu images. An exception leaves the later items without images.
            Dim imgLst As ImageList = frmIcon.imglstMain256

            ' The context menu has only the edit commands and reuses the same image keys.
            contMnuCut.Image = imgLst.Images("IDM_MNUEDITCUT")
            contMnuCopy.Image = imgLst.Images("IDM_MNUEDITCOPY")
            contMnuPaste.Image = imgLst.Images("IDM_MNUEDITPASTE")
            contMnuDelete.Image = imgLst.Images("IDM_MNUEDITDEL")
            contMnuInsertRow.Image = imgLst.Images("IDM_MNUINSROW")
            contMnuAddRow.Image = imgLst.Images("IDM_MNUINSADDROW")
            contMnuDeleteRow.Image = imgLst.Images("IDM_MNUEDITDELROW")

            imgLst = Nothing
        Catch ex As Exception

        End Try

    End Sub


    '============================================================================
    '用紙部分の初期化（一覧表の列を作り、画面の大きさに合わせて配置する）
    '============================================================================
    Private Sub InitPnlSheet()
        ' The designer size of the sheet is read before anything is resized, because every branch
        ' below measures its growth or shrinkage against these starting values.
        Dim PnlSheetWidth As Integer = pnlSheet.Width
        Dim PnlSheetHeight As Integer = pnlSheet.Height

        ' The starting sheet height is kept in the shared field MaxPnlSheetHeight.
        MaxPnlSheetHeight = PnlSheetHeight

        ' DgvWidth は列を作るときに決まる
        InitDgvGijutsuShokuinData()

        pnlBase.Dock = DockStyle.Fill
        ' The form is maximized and the base panel filled before any measuring, so pnlBase has its
        ' final size. AutoScroll stays off until the layout is done.
        Me.WindowState = FormWindowState.Maximized
        pnlBase.AutoScroll = False

        With pnlSheet
            ' There are three cases: a wide base centers a grid of width DgvWidth, a medium base
            ' stretches the sheet and grid, and a narrow base only moves the sheet. Example: with
            ' DgvWidth 900, a sheet of 800 and a base of 1200, the sheet becomes 940, the grid
            ' sits 20 from its left and the sheet sits 130 from the base's left.
            If pnlBase.Width > DgvWidth + 85 Then
                dgvGijutsuShokuinData.Width = DgvWidth
                If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40
                dgvGijutsuShokuinData.Left = (.Width - DgvWidth) \ 2
                .Left = (pnlBase.Width - .Width) \ 2
            ElseIf pnlBase.Width > PnlSheetWidth + 40 Then
                .Width = pnlBase.Width - 40
                dgvGijutsuShokuinData.Width += .Width - PnlSheetWidth
                .Left = 20
            Else
                .Left = 10
            End If

            ' The date label is right-aligned to the grid's right edge, after the grid's final
            ' position and width are known.
            lblDateInfo.Left = dgvGijutsuShokuinData.Left + dgvGijutsuShokuinData.Width - lblDateInfo.Width

            ' A base that is too short shrinks the sheet to 40 less than the base, and the grid
            ' shrinks by the same amount. The sheet is then centered vertically.
            If pnlBase.Height <= PnlSheetHeight + 40 Then
                .Height = pnlBase.Height - 40
                dgvGijutsuShokuinData.Height -= PnlSheetHeight - .Height
            End If
            .Top = (pnlBase.Height - .Height) \ 2
            If .Left >= 20 And .Top = 10 Then .Left -= 8
            If .Left = 10 And .Top >= 20 Then .Top -= 8

            ' The shadow panel copies the sheet size and is offset 10 pixels right and down.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        ' The title is centered in the sheet when it fits and is otherwise set at 20. Its backing
        ' panel is the same size, offset by 5.
        With lblTitle
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        ' Scrolling is turned back on only after the sizes are set.
        pnlBase.AutoScroll = True
    End Sub

    '============================================================================
    '一覧表（データグリッドビュー）の列の作成
    '============================================================================
    Private Sub InitDgvGijutsuShokuinData()
        ' Builds every grid column in code, from ColCode for indexes 0 to MaxColNum minus 1, and
        ' then works out DgvWidth, which InitPnlSheet uses for the layout.
        Dim i As Integer
        Dim iCode As Integer

        Try
            Cursor.Current = Cursors.WaitCursor
            With dgvGijutsuShokuinData
                ' Columns are not generated from a data source. Each one gets a DataPropertyName
                ' equal to its code.
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 70
                ' 最終行は新しいデータを入力する行（読込・保存は Rows.Count - 2 まで）
                .AllowUserToAddRows = True
                .AllowUserToDeleteRows = False
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 50
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                ' Each column's Name is its code as text. All the Select Case comparisons on
                ' column names in this class depend on that naming.
                For i = 0 To MaxColNum - 1
                    Dim col As DataGridViewColumn
                    Select Case ColCode(i)
                        Case colDgvSenmonComp, colDgvSenmonTitle
                            'チェックあり "1"、なし "2"
                            Dim chk As New DataGridViewCheckBoxColumn
                            ' The check column stores "1" when ticked and "2" when not. These are
                            ' the same values that paste writes and that copy reads back.
                            chk.TrueValue = "1"
                            chk.FalseValue = "2"
                            col = chk
                        Case colDgvGyoshuCode0, colDgvGyoshuCode1
                            '業種コード 01～29、99
                            Dim cmb As New DataGridViewComboBoxColumn
                            ' The combo box list has an empty item, then "01" to "29" and "99",
                            ' for 31 items in all. This matches the range that paste accepts for
                            ' these columns.
                            cmb.MaxDropDownItems = 16
                            cmb.DisplayStyleForCurrentCellOnly = True
                            cmb.Items.Add("")
                            For iCode = 1 To 29
                                cmb.Items.Add(iCode.ToString("00"))
                            Next
                            cmb.Items.Add("99")
                            col = cmb
                        Case Else
                            Dim txt As New DataGridViewTextBoxColumn
                            Select Case ColCode(i)
                                Case colDgvPage, colDgvNo, colDgvKeikenNensu0, colDgvKeikenNensu1
                                    ' A limit of 2 characters fits the 1 to 99 range, and a limit
                                    ' of 3 fits the padded codes such as "002".
                                    txt.MaxInputLength = 2
                                Case colDgvShikakuCode0, colDgvShikakuCode1
                                    txt.MaxInputLength = 3
                            End Select
                            txt.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            col = txt
                    End Select

                    With col
                        .Name = CStr(ColCode(i))
                        .DataPropertyName = CStr(ColCode(i))
                        .HeaderText = GetGijutsuShokuinIchiranColName(ColCode(i))
                        .Width = GetGijutsuShokuinIchiranColWidth(ColCode(i))
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        Select Case ColCode(i)
                            ' Name, school and note columns are left-aligned. Every other column
                            ' is centered and made non-resizable.
                            Case GijutsuShokuinIchiranColCode.ColName, GijutsuShokuinIchiranColCode.ColSchool_Gakka, GijutsuShokuinIchiranColCode.ColBiko
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            Case Else
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .Resizable = DataGridViewTriState.False
                        End Select
                    End With
                    .Columns.Add(col)
                Next

                '一覧表の幅（列幅 + 行ヘッダー幅 + 余白20）
                DgvWidth = .RowHeadersWidth + 20
                For i = 0 To .Columns.Count - 1
                    If .Columns(i).Visible Then DgvWidth += .Columns(i).Width
                Next
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '============================================================================
    '一覧表のイベント
    '============================================================================
    Private Sub dgvGijutsuShokuinData_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvGijutsuShokuinData.CellPainting
        ' sb is created in each header branch with the cell's back color and disposed in that
        ' branch's Finally.
        Dim sb As SolidBrush
        Dim rct As Rectangle

        ' For column headers, the default painting runs first and then the inside is filled,
        ' leaving the border lines. Setting Handled stops the grid from painting over the result.
        If e.ColumnIndex >= 0 And e.RowIndex < 0 Then
            '列ヘッダー：罫線を残して内側を塗り、見出しを中央に描く
            sb = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                ' The fill rectangle is inset 1 pixel on each side and 2 pixels at top and bottom.
                ' Example: a 100 by 70 cell at 0,0 gives a rectangle at 1,2 that is 98 by 66.
                rct = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 2, e.CellBounds.Width - 2, e.CellBounds.Height - 4)
                e.Graphics.FillRectangle(sb, rct)
                TextRenderer.DrawText(e.Graphics, CStr(e.Value), e.CellStyle.Font, rct, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            Catch ex As Exception
            Finally
                sb.Dispose()
            End Try
        ElseIf e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '行ヘッダー：行番号
            sb = New SolidBrush(e.CellStyle.BackColor)
            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                rct = e.CellBounds
                rct.Inflate(-2, -2)
                ' The row header shows the 1-based row number, right-aligned, regardless of the
                ' cell's own value.
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, rct, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
                ' While painting row 0, it also fills the area starting at 2,2 that is the row
                ' header width by the column header height, covering the top-left corner.
                If e.RowIndex = 0 Then
                    e.Graphics.FillRectangle(sb, New Rectangle(2, 2, dgvGijutsuShokuinData.RowHeadersWidth - 2, dgvGijutsuShokuinData.ColumnHeadersHeight - 2))
                End If
                e.Handled = True
            Catch ex As Exception
            Finally
                sb.Dispose()
            End Try
        End If
        'チェックボックスのセルは値（"1"/"2"）から描く
        PaintCheckCell(dgvGijutsuShokuinData, e)
    End Sub

    ''' <summary>
    ''' The IME is turned on for the free-text columns and off for the others, and then the base
    ''' panel's scroll position is restored.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsuShokuinData.CellEnter
        Try
            Select Case dgvGijutsuShokuinData.Columns(e.ColumnIndex).Name
                Case GijutsuShokuinIchiranColCode.ColName, GijutsuShokuinIchiranColCode.ColSchool_Gakka, GijutsuShokuinIchiranColCode.ColBiko
                    dgvGijutsuShokuinData.ImeMode = ImeMode.Hiragana
                Case Else
                    dgvGijutsuShokuinData.ImeMode = ImeMode.Off
            End Select
            ' AutoScrollPosition is set with positive offsets, so the stored point is negated
            ' before it is assigned.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The value before editing is copied into all three fields, so CellEndEdit can restore a bad
    ''' date or a duplicate code to it.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvGijutsuShokuinData.CellBeginEdit
        '変更前の値を保持
        sOldDate = CStr(dgvGijutsuShokuinData(e.ColumnIndex, e.RowIndex).Value)
        sOldNum = sOldDate
        sOldGyoshuCode = sOldDate
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        'チェックボックスのセルは今のチェックから切り替える
        BeginEditCheckCell(dgvGijutsuShokuinData, e)
    End Sub

    ''' <summary>
    ''' A click on a header ends any open edit, committing the value and running CellEndEdit's
    ''' checks.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsuShokuinData.CellClick
        'ヘッダーがクリックされたら編集終了
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then dgvGijutsuShokuinData.EndEdit()
    End Sub

    ''' <summary>
    ''' A double-click on a date column opens the SelectDate picker with the cell's value. The
    ''' result is converted and stored, and RefreshEdit followed by EndEdit makes the open editor
    ''' show the new value and then commit it.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsuShokuinData.CellDoubleClick
        Try
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            With dgvGijutsuShokuinData(e.ColumnIndex, e.RowIndex)
                Select Case dgvGijutsuShokuinData.Columns(e.ColumnIndex).Name
                    Case colDgvBirthday
                        '生年月日
                        .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                        dgvGijutsuShokuinData.RefreshEdit()
                        dgvGijutsuShokuinData.EndEdit()
                    Case colDgvSotsugyoDate
                        '卒業年月
                        .Value = ChangeJpDateYearMonthShort(SelectDate(CStr(.Value), 0, 2, 0, False))
                        dgvGijutsuShokuinData.RefreshEdit()
                        dgvGijutsuShokuinData.EndEdit()
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a non-empty value typed in edit mode is checked. A date that cannot be converted
    ''' cancels the edit, which brings back the earlier value instead of keeping focus in the cell.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvGijutsuShokuinData.CellValidating
        Try
            If Not dgvGijutsuShokuinData.IsCurrentCellInEditMode Then Exit Sub
            Dim s As String = Trim(CStr(e.FormattedValue))
            If Len(s) <= 0 Then Exit Sub
            '日付に変換できない入力は元に戻す
            Select Case dgvGijutsuShokuinData.Columns(e.ColumnIndex).Name
                Case colDgvBirthday
                    If Len(ChangeJpDateShort(s)) <= 0 Then dgvGijutsuShokuinData.CancelEdit()
                Case colDgvSotsugyoDate
                    If Len(ChangeJpDateYearMonthShort(s)) <= 0 Then dgvGijutsuShokuinData.CancelEdit()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every committed value is normalized by column. An empty value is left as it is, so clearing
    ''' a cell is always accepted.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsuShokuinData.CellEndEdit
        Dim sValue As String

        Try
            ' bUsedF4 is reset here, as in SelectionChanged.
            bUsedF4 = False
            With dgvGijutsuShokuinData(e.ColumnIndex, e.RowIndex)
                sValue = Trim(CStr(.Value))
                If Len(sValue) <= 0 Then Exit Sub
                Select Case dgvGijutsuShokuinData.Columns(e.ColumnIndex).Name
                    Case colDgvBirthday
                        .Value = ChangeJpDateShort(sValue)
                        If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                    Case colDgvSotsugyoDate
                        .Value = ChangeJpDateYearMonthShort(sValue)
                        If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                    Case colDgvPage, colDgvNo, colDgvKeikenNensu0, colDgvKeikenNensu1
                        '1～99 の数値
                        If IsNumeric(sValue) AndAlso CInt(sValue) > 0 AndAlso CInt(sValue) < 100 Then
                            .Value = CInt(sValue)
                        Else
                            .Value = ""
                        End If
                    Case colDgvShikakuCode0, colDgvShikakuCode1
                        '有資格区分コード 001、002、099
                        If IsNumeric(sValue) AndAlso (CInt(sValue) = 1 OrElse CInt(sValue) = 2 OrElse CInt(sValue) = 99) Then
                            ' Example: "2" is stored as "002" and "99" as "099", and any other
                            ' number clears the cell.
                            .Value = CInt(sValue).ToString("000")
                        Else
                            .Value = ""
                        End If
                    Case colDgvGyoshuCode0, colDgvGyoshuCode1
                        '同じ業種コードは重複して設定できない
                        If CStr(dgvGijutsuShokuinData(CStr(colDgvGyoshuCode0), e.RowIndex).Value) = CStr(dgvGijutsuShokuinData(CStr(colDgvGyoshuCode1), e.RowIndex).Value) Then
                            MessageBox.Show(CStr(e.RowIndex + 1) & "行目に同じ業種コードが入力されました。　同じ業種コードは重複して設定できません。　", _
                                            "業種コード重複", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            .Value = sOldGyoshuCode
                        End If
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The pressed cell is recorded only for data cells, and CellMouseUp passes it on to the combo
    ''' box drop-down helper.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvGijutsuShokuinData.CellMouseDown
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            bDrag = True
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' bDrag is cleared on every mouse release, including releases over headers.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvGijutsuShokuinData.CellMouseUp
        bDrag = False
        'コンボボックスのセルをクリックしたらドロップダウンを開く
        DropDownClickedCombo(dgvGijutsuShokuinData, e, iClickedRow, iClickedColumn, bUsedF4)
    End Sub

    ''' <summary>
    ''' bLoad keeps changes made while data is loading from marking the form as edited.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsuShokuinData.CellValueChanged
        If bLoad = False Then bEdit = True
        'チェックボックスの True/False は "1"/"2" で持つ
        KeepCellValue(dgvGijutsuShokuinData, e)
    End Sub

    ''' <summary>
    ''' The grid reuses its editing controls, so each handler is removed before it is added. This
    ''' keeps a handler from being attached again every time an editor is shown.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvGijutsuShokuinData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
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

    ''' <summary>
    ''' The key read here is kept in PressKey until SelectionChanged uses it and clears it.
    ''' </summary>
    Private Sub dgvEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        PressKey = GetTabPressKey(e)
    End Sub

    ''' <summary>
    ''' The numeric and qualification-code columns accept only digits while typing, and CellEndEdit
    ''' then checks the range.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        '数値の列は数字のみ
        Select Case dgvGijutsuShokuinData.CurrentCell.OwningColumn.Name
            Case colDgvPage, colDgvNo, colDgvKeikenNensu0, colDgvKeikenNensu1, colDgvShikakuCode0, colDgvShikakuCode1
                AcceptDigitsOnly(e)
        End Select
    End Sub

    ''' <summary>
    ''' Delete clears the selected cells. Backspace clears them and then opens the current cell for
    ''' editing.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGijutsuShokuinData.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                dgvDelete()
                dgvGijutsuShokuinData.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the grid ends any open edit through the shared helper.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGijutsuShokuinData.Leave
        'フォーカスの解除
        EndEditAndLeave(dgvGijutsuShokuinData)
    End Sub

    ''' <summary>
    ''' PressKey is cleared after each selection change, so a later change made with the mouse is
    ''' not treated as a Tab move.
    ''' </summary>
    Private Sub dgvGijutsuShokuinData_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGijutsuShokuinData.SelectionChanged
        Try
            bUsedF4 = False
            'キー入力による移動はグリッドが済ませているので、選択セルが見えるようにする
            bPressTab = (PressKey = pKeyTab OrElse PressKey = pKeyShiftTab)
            DispCell(dgvGijutsuShokuinData, bPressTab, PressKey = pKeyShiftTab)
            PressKey = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
