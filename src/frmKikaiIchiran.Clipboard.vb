Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    '変数定義


    ''' <summary>
    ''' 選択されているセルを文字列 (タブ・改行区切り)で取得
    ''' </summary>
    ''' <returns>取得した文字列</returns>
    Private Function dgvGetClipboard() As String
        ' Used only to wrap values that contain line breaks.
        Const DOUBLE_QUOT As String = """"

        ' The Try covers the whole copy, so any exception while reading or decoding cells, such as
        ' a CInt overflow, ends in the Catch below, which shows the message and returns an empty
        ' string instead of a partial result.
        Try
            ' Returns before the cursor changes, so the cursor needs no reset on this path.
            If dgvKikaiIchiranData.SelectedCells.Count <= 0 Then
                ' 文字列取得対象の行が選択されていない時は処理終了
                Return String.Empty
            Else
                ' The cursor is set back to the default on both the normal return and the Catch
                ' path.
                Cursor.Current = Cursors.WaitCursor

            End If

            ' Holds the text of one cell. Every branch of the next If assigns it before the
            ' decoding Select reads it, so no value carries over from the previous cell.
            Dim sTempData As String     '取得データ
            ' Accumulates the whole result row by row. It starts empty, so the first cell is
            ' appended without a leading separator.
            Dim sData As String = ""    '文字列戻り値

            ' The four bounds start at 0 and are handed to the two helpers below, which fill them
            ' before the loops read them.
            Dim selectRowsStart As Integer
            Dim selectRowsEnd As Integer
            Dim selectColsStart As Integer
            Dim selectColsEnd As Integer
            ' Inside this With block every member that starts with a dot refers to the grid, so
            ' .Rows, .Columns and .SelectedCells all read dgvKikaiIchiranData.
            With dgvKikaiIchiranData

                ' The loops cover the whole row and column range these calls return. In that
                ' range, unselected cells are also copied.
                mdlCommonDgvFunction.CountSelectedRows(dgvKikaiIchiranData, selectRowsStart, selectRowsEnd)
                ' Row bounds come from the first call and column bounds from this one. Together
                ' they give the rectangle walked by the nested loops, rows outer and columns
                ' inner, so the text is built row by row from left to right.
                mdlCommonDgvFunction.CountSelectedColumns(dgvKikaiIchiranData, selectColsStart, selectColsEnd)

                '行の数だけループ処理(開始行目 To 選択終了行目)
                For selectRowsIndex As Integer = selectRowsStart To selectRowsEnd
                    '列の数だけループ処理(開始列目 To 選択終了列目)
                    For selectColsIndex As Integer = selectColsStart To selectColsEnd

                        ' コンボボックスなどは生の値ではなく表示名を取得するため「.Value」ではなく「.FormattedValue」を使用
                        If (PrefCode = 12 Or PrefCode = 10) AndAlso .SelectedCells.Count > 1 AndAlso .SelectedRows.Count <= 0 Then
                            ' This branch applies only when more than one cell is selected and no
                            ' whole row is. Selecting whole rows or a single cell takes the raw
                            ' Value path instead, so the same cell can copy as display text in one
                            ' selection and as its stored value in another.
                            Select Case .Columns(selectColsIndex).Name
                                ' Only these five columns switch to the displayed text. None of
                                ' them has a Case in the decoding Select below, so their
                                ' FormattedValue reaches the output unchanged through Case Else.
                                Case "6", "7", "8", "9", "14"
                                    ' A FormattedValue of Nothing is copied as an empty field.
                                    If .Rows(selectRowsIndex).Cells(selectColsIndex).FormattedValue IsNot Nothing Then
                                        ' FormattedValue is an Object and is converted to String
                                        ' on assignment, so the copied text is what the grid shows
                                        ' for the cell.
                                        sTempData = .Rows(selectRowsIndex).Cells(selectColsIndex).FormattedValue
                                    Else
                                        sTempData = ""
                                    End If
                                ' Every other column in this branch keeps the raw Value, so coded
                                ' columns such as "1" or "5" still reach the decoding Select as
                                ' numbers it can translate.
                                Case Else
                                    ' The raw Value is assigned to a String, so a cell that holds
                                    ' a number or a date is copied as its string form.
                                    If .Rows(selectRowsIndex).Cells(selectColsIndex).Value IsNot Nothing Then
                                        sTempData = .Rows(selectRowsIndex).Cells(selectColsIndex).Value
                                    Else
                                        sTempData = ""
                                    End If
                            End Select
                        ElseIf (PrefCode = 15) AndAlso _
                            .SelectedCells.Count > 1 AndAlso _
                            .SelectedRows.Count <= 0 AndAlso _
                            (.Columns(selectColsIndex).Name = "50") Then
                            ' Under PrefCode 15 only column "50" uses the displayed text. Because
                            ' the column name is part of the ElseIf condition, the other columns
                            ' fall through to the raw-Value Else below.
                            If .Rows(selectRowsIndex).Cells(selectColsIndex).FormattedValue IsNot Nothing Then
                                sTempData = .Rows(selectRowsIndex).Cells(selectColsIndex).FormattedValue
                            Else
                                sTempData = ""
                            End If
                        Else
                            ' Default path for every other case, including a single selected cell,
                            ' full-row selections and PrefCode values not tested above.
                            If .Rows(selectRowsIndex).Cells(selectColsIndex).Value IsNot Nothing Then
                                sTempData = .Rows(selectRowsIndex).Cells(selectColsIndex).Value
                            Else
                                ' A Nothing Value becomes an empty string. In a coded column that
                                ' fails IsNumeric below and still yields an empty field with its
                                ' tab.
                                sTempData = ""
                            End If
                        End If

                        ' Decoding is chosen by the column's Name, not by its position. Renaming a
                        ' column in the grid changes how it is copied.
                        Dim columnName As String = .Columns(selectColsIndex).Name
                        ' The second stage turns the chosen text into the output field. Coded
                        ' columns are translated to labels, and every Case except hidden column
                        ' "0" appends exactly one tab-terminated field, so fields stay aligned
                        ' with the grid columns. For example, a column "1" cell holding 3 adds
                        ' "トラクターショベル" and a tab.
                        Select Case columnName
                            ' A hidden column "0" adds neither its value nor a tab, so it is left
                            ' out of the copied text entirely.
                            Case "0"
                                ' Only column "0" checks Visible. Any other hidden column in the
                                ' range is still copied.
                                If .Columns(selectColsIndex).Visible = True Then
                                    ' The value is appended with its tab as it stands, with no
                                    ' CRLF quoting, unlike columns handled by Case Else.
                                    sData &= sTempData & vbTab
                                End If
                            Case "1"
                                ' IsNumeric guards the CInt calls, so blank or text values give an
                                ' empty field instead of an exception.
                                If IsNumeric(sTempData) Then
                                    ' CInt rounds numeric text before the code is compared, so
                                    ' "1.4" counts as 1. Numeric text too large for Integer
                                    ' throws, and the Catch then discards the whole copy.
                                    If CInt(sTempData) = 1 Then
                                        ' The label replaces the code, so the numeric value itself
                                        ' never appears in the copied text for this column.
                                        sData &= "ショベル系掘削機" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "ブルドーザー" & vbTab
                                    ElseIf CInt(sTempData) = 3 Then
                                        sData &= "トラクターショベル" & vbTab
                                    ElseIf CInt(sTempData) = 4 Then
                                        sData &= "モーターグレーダー" & vbTab
                                    ElseIf CInt(sTempData) = 5 Then
                                        sData &= "大型ダンプ車" & vbTab
                                    ElseIf CInt(sTempData) = 6 Then
                                        sData &= "移動式クレーン" & vbTab
                                    Else
                                        ' An unknown code still adds a tab, so the fields after it
                                        ' stay in their columns.
                                        sData &= vbTab
                                    End If
                                Else
                                    ' A blank or non-numeric value also writes an empty field
                                    ' rather than the raw text.
                                    sData &= vbTab
                                End If
                            Case "5"
                                If IsNumeric(sTempData) Then
                                    ' Here too the text is rounded first. "1.5" and "2.5" both
                                    ' become 2 under CInt's round-half-to-even rule, so both copy
                                    ' as リース.
                                    If CInt(sTempData) = 1 Then
                                        ' Ownership code 1 is labelled 自社所有 for the PrefCode
                                        ' values listed here and 所有 for any other PrefCode. The
                                        ' other ownership codes do not depend on PrefCode.
                                        If PrefCode = 103 Or PrefCode = 105 Or PrefCode = 106 Or PrefCode = 107 Or PrefCode = 108 _
                                            Or PrefCode = 23 Or PrefCode = 24 Or PrefCode = 21 Or PrefCode = 12 Or PrefCode = 14 Or PrefCode = 19 _
                                            Or PrefCode = 22 Or PrefCode = 26 Or PrefCode = 101 Or PrefCode = 3 Or PrefCode = 5 Or PrefCode = 32 Then
                                            ' For example, code 1 with PrefCode 26 copies as 自社所有,
                                            ' while the same code with PrefCode 13, which is not
                                            ' in the list, copies as 所有.
                                            sData &= "自社所有" & vbTab
                                        Else
                                            sData &= "所有" & vbTab
                                        End If
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "リース" & vbTab
                                    ElseIf CInt(sTempData) = 3 Then
                                        sData &= "レンタル" & vbTab
                                    ElseIf CInt(sTempData) = 4 Then
                                        sData &= "長期レンタル" & vbTab
                                    ElseIf CInt(sTempData) = 5 Then
                                        ' Codes 5 to 7 are ownership variants whose label carries
                                        ' the contract kind.
                                        sData &= "所有（売買契約）" & vbTab
                                    ElseIf CInt(sTempData) = 6 Then
                                        sData &= "所有（譲渡契約）" & vbTab
                                    ElseIf CInt(sTempData) = 7 Then
                                        sData &= "所有（その他）" & vbTab
                                    Else
                                        ' Codes of 0 or below and codes above 7 fall here and give
                                        ' an empty field.
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Columns "10", "19" and "33" share the same two-way table: 1 is 有, 2
                            ' is 無, and any other number is an empty field.
                            Case "10"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "有" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "無" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Column "15" uses the same 1 and 2 labels as column "10" and adds
                            ' codes 3 and 4.
                            Case "15"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "有" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "無" & vbTab
                                    ElseIf CInt(sTempData) = 3 Then
                                        ' Column 15 has four codes. Codes 3 and 4 qualify 有 with
                                        ' the kind of inspection.
                                        sData &= "有（検査業者検査）" & vbTab
                                    ElseIf CInt(sTempData) = 4 Then
                                        sData &= "有（事業内検査）" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Decoded with the same 有/無 table as column "10".
                            Case "19"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "有" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "無" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' The check column is found by its name in sColCheckName, not by a
                            ' numeric name like the other columns. Only 1 shows ○.
                            Case sColCheckName
                                ' Select Case takes the first matching Case. If sColCheckName
                                ' equals a name already tested above, such as "1" or "5", that
                                ' earlier Case decodes the column and this one is never reached.
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "26"
                                If IsNumeric(sTempData) Then
                                    ' Codes 1 to 4 map to the emission-standard labels. Any other
                                    ' number gives an empty field.
                                    If CInt(sTempData) = 1 Then
                                        sData &= "規制対象外" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "第1次基準" & vbTab
                                    ElseIf CInt(sTempData) = 3 Then
                                        sData &= "第2次基準" & vbTab
                                    ElseIf CInt(sTempData) = 4 Then
                                        sData &= "オフ、第3次基準" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Mark columns such as "29" show ○ only for exactly 1 after rounding.
                            ' A 0, a 2 or any other number all give an empty field, so the copied
                            ' text cannot tell them apart.
                            Case "29"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Column "30" maps 1 and 2 to the two vehicle labels and any other
                            ' number to an empty field.
                            Case "30"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "オンロード車" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "オフロード車" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Decoded with the same 有/無 table as column "10".
                            Case "33"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "有" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "無" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "34"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Columns "37" through "42" all use the ○ mark table. Columns "38" to
                            ' "42" are also the companion columns read into sNoDayFlag when a
                            ' single cell of "6", "7", "8", "9" or "14" is copied.
                            Case "37"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "38"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "39"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "40"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "41"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "42"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "44"
                                ' For PrefCode 26, column 44 is a two-way 有/無 code. For every
                                ' other PrefCode it is a mark column, where only 1 shows ○.
                                If PrefCode = 26 Then '京都
                                    ' For PrefCode 26 the column is decoded like "10": 1 is 有, 2
                                    ' is 無, and anything else is empty.
                                    If IsNumeric(sTempData) Then
                                        If CInt(sTempData) = 1 Then
                                            sData &= "有" & vbTab
                                        ElseIf CInt(sTempData) = 2 Then
                                            sData &= "無" & vbTab
                                        Else
                                            sData &= vbTab
                                        End If
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    If IsNumeric(sTempData) Then
                                        ' Outside PrefCode 26 a stored 2 no longer reads as 無.
                                        ' Like any value other than 1, it copies as an empty
                                        ' field.
                                        If CInt(sTempData) = 1 Then
                                            sData &= "○" & vbTab
                                        Else
                                            sData &= vbTab
                                        End If
                                    Else
                                        sData &= vbTab
                                    End If
                                End If
                            ' Columns "48", "49", "52" and "53" use the ○ mark table. Columns "52"
                            ' and "53" are also the companions of "50" and "51" for sNoDayFlag.
                            Case "48"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "49"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "52"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            Case "53"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "○" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If
                            ' Column "55" maps 1 to 自家, 2 to 営業 and any other number to an empty
                            ' field.
                            Case "55"
                                If IsNumeric(sTempData) Then
                                    If CInt(sTempData) = 1 Then
                                        sData &= "自家" & vbTab
                                    ElseIf CInt(sTempData) = 2 Then
                                        sData &= "営業" & vbTab
                                    Else
                                        sData &= vbTab
                                    End If
                                Else
                                    sData &= vbTab
                                End If

                            ' Columns without a code table are copied as they are.
                            Case Else ' どこにもはいらない場合
                                ' デフォルトの改行付け足し
                                If sTempData.IndexOf(vbCrLf) >= 0 Then ' 改行文字が含まれる場合
                                    ' 改行文字の部分を置き換える。
                                    sTempData = Replace(sTempData, vbCrLf, vbLf)
                                    ' For example, the cell text "A" CRLF "B" becomes one quoted
                                    ' field holding "A", LF, "B". A reader that honours quoted
                                    ' fields then keeps the break inside one cell instead of
                                    ' treating it as the end of the row.
                                    sTempData = DOUBLE_QUOT & sTempData & DOUBLE_QUOT
                                    sData &= sTempData & vbTab
                                Else
                                    ' Text without a CRLF is appended as it is, with no quoting.
                                    sData &= sTempData & vbTab
                                End If


                                ''↑新と貼付時の仕様異なるため
                                If PrefCode = 12 Or PrefCode = 10 Or PrefCode = 15 Then
                                    ' The lookup runs only when exactly one cell is selected, so
                                    ' the loops visit that one cell and sNoDayFlag ends up holding
                                    ' the companion value from its row. With more cells selected,
                                    ' the field keeps whatever it held before.
                                    If .SelectedCells.Count = 1 Then

                                        Select Case .Columns(selectColsIndex).Name
                                            ' Each displayed column is paired with a companion
                                            ' column in the same row: "6" with "38", "7" with
                                            ' "39", "8" with "40", "9" with "41", "14" with "42",
                                            ' "50" with "52" and "51" with "53". All of these
                                            ' companions are ○ mark columns in the decoding above.
                                            Case "6"
                                                ' Item(...).Value may be Nothing, in which case
                                                ' sNoDayFlag becomes Nothing.
                                                sNoDayFlag = dgvKikaiIchiranData.Item("38", selectRowsIndex).Value()
                                            Case "7"
                                                sNoDayFlag = dgvKikaiIchiranData.Item("39", selectRowsIndex).Value()
                                            Case "8"
                                                sNoDayFlag = dgvKikaiIchiranData.Item("40", selectRowsIndex).Value()
                                            Case "9"
                                                sNoDayFlag = dgvKikaiIchiranData.Item("41", selectRowsIndex).Value()
                                            Case "14"
                                                sNoDayFlag = dgvKikaiIchiranData.Item("42", selectRowsIndex).Value()
                                            ' The "50" and "51" pairs also apply for PrefCode 12
                                            ' and 10, not only 15, because the outer test covers
                                            ' all three codes.
                                            Case "50"
                                                '基準適合装置機種
                                                sNoDayFlag = dgvKikaiIchiranData.Item("52", selectRowsIndex).Value()
                                            Case "51"
                                                '基準適合証番号
                                                sNoDayFlag = dgvKikaiIchiranData.Item("53", selectRowsIndex).Value()
                                        End Select
                                    End If

                                End If
                        End Select
                    Next

                    ' Cuts the row at its last tab and ends it with CRLF, so cells in a row are
                    ' tab-separated and rows are CRLF-separated. For example "A\tB\t" becomes
                    ' "A\tB\r\n". The last row also keeps its CRLF.
                    sData = Microsoft.VisualBasic.Left(sData, sData.LastIndexOf(vbTab)) & vbCrLf

                Next

            End With
            ' Reached after every row has been appended. The cursor goes back to the default
            ' before the text is handed back.
            Cursor.Current = Cursors.Default
            ' The text is only returned here. This method never writes it to the clipboard itself.
            Return sData

        Catch ex As Exception
            ' The cursor is reset here as well because the exception may come after WaitCursor was
            ' set, and the Return inside the Try is then skipped.
            Cursor.Current = Cursors.Default
            ' The form's caption is used as the dialog title. The partial text built so far is
            ' discarded.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed copy and an empty selection both return String.Empty, so a caller cannot
            ' tell them apart from the result alone.
            Return String.Empty
        End Try

    End Function

    '「編集」メニュー内の[貼り付け]が押された場合の処理
    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        ' The active control decides the target. A TextBox pastes into itself, the grid uses
        ' dgvPaste, and any other control ignores the command. The menu, toolbar and context menu
        ' all share this handler.
        If TypeOf Me.ActiveControl Is TextBox Then
            'アクティブコントロールがテキストボックスの場合
            Dim cboActive As TextBox = DirectCast(Me.ActiveControl, TextBox)
            ' TextBox.Paste inserts the clipboard text at the caret and replaces any selected
            ' text. The grid is not touched on this path.
            cboActive.Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'アクティブコントロールが一覧の場合
            dgvPaste()
        End If

    End Sub
End Class
