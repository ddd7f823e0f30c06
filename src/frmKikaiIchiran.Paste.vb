' Pastes tab-separated clipboard text, such as a range copied from Excel, into the grid
' dgvKikaiIchiranData and turns each cell's text into the value its target column expects.
' dgvPaste splits the text into rows and cells and takes the start cell from CountSelectedRows and
' CountSelectedColumns. It adds grid rows so the block fits, then fills cells left to right and
' top to bottom, picking a conversion by column name and by the shared PrefCode value. Date
' columns may also run CheckInputYearMonthDate and copy the shared sNoDayFlag into a paired column
' of the same row. Option Strict Off lets an ArrayList item go straight into a String array and a
' cell value into an Integer without casts.
Option Strict Off
Option Explicit On

Partial Public Class frmKikaiIchiran
    Inherits Form

    ''' <summary>
    ''' 貼り付けする処理
    ''' </summary>
    Private Sub dgvPaste()

        ' Start row and column of the paste block; both are set through the CountSelectedRows and
        ' CountSelectedColumns calls below and then used as offsets for every target cell.
        Dim iSelectedRowIndex As Integer
        Dim iSelectedColumnIndex As Integer
        ' Holds the column "1" value of the current row while column "49" is handled, despite its
        ' name.
        Dim iCheckSelectedRowIndex As Integer
        Dim iSelectedRowEnd As Integer
        Dim iSelectedColumnEnd As Integer
        ' Text of the cell being pasted, after line-break and quote handling.
        Dim sCheck As String
        Dim bIgnoreSelectedFlag As Boolean '選択列数無視

        Try

            ' Wait cursor for the whole paste; both the normal end and the Catch block put the
            ' default cursor back.
            Cursor.Current = Cursors.WaitCursor

            'コピー内容を行毎に格納する配列へ
            '行毎をタブ毎に区切り、格納する
            Dim arrCopy As New ArrayList
            ' Clipboard.GetText gives an empty string when there is no text. Splitting only on
            ' CR+LF keeps an Excel cell with an inner line break on one line, because Excel puts a
            ' bare LF inside such a quoted cell.
            Dim clipLines As String() = Split(Clipboard.GetText, vbCrLf)
            For iRow As Integer = 0 To clipLines.Length - 1
                ' Text ending in a line break, as Excel copies do, leaves an empty last element,
                ' and only that one is skipped. Empty lines in the middle stay as rows with one
                ' empty cell. Example: "a<TAB>b<CRLF>c<CRLF>" splits into three elements and gives
                ' two rows, {"a","b"} and {"c"}. An empty clipboard gives no rows, so nothing is
                ' written.
                If iRow < clipLines.Length - 1 OrElse Len(clipLines(iRow)) > 0 Then
                    ' Each line becomes a String array of its cells, so rows may have different
                    ' lengths. The column loop uses each row's own length.
                    Dim clipCells As String() = Split(clipLines(iRow), vbTab)
                    arrCopy.Add(clipCells)
                End If
            Next

            With Me.dgvKikaiIchiranData

                '選択処理
                bIgnoreSelectedFlag = False
                ' Whole rows are selected.
                If .SelectedRows.Count > 0 Then
                    bIgnoreSelectedFlag = True
                End If

                ' The flag is also set when the current cell is in the first visible column: the
                ' column named "0" if it is shown, otherwise index 1. Columns "35" to "42", "52"
                ' and "53" are only written while this flag is set. In any other paste they keep
                ' their old values.
                If bIgnoreSelectedFlag = False Then
                    'コピー先選択されていない
                    If (.Columns(CStr(0)).Visible = True AndAlso .CurrentCell.ColumnIndex = 0) _
                        OrElse (.Columns(CStr(0)).Visible = False AndAlso .CurrentCell.ColumnIndex = 1) Then
                        bIgnoreSelectedFlag = True
                    End If
                End If

                ' The start row and start column of the paste come from these two calls on the
                ' current selection.
                Call CountSelectedRows(Me.dgvKikaiIchiranData, iSelectedRowIndex, iSelectedRowEnd)
                Call CountSelectedColumns(Me.dgvKikaiIchiranData, iSelectedColumnIndex, iSelectedColumnEnd)

                ' With whole rows selected and column "0" hidden, the start column moves one to
                ' the right so the paste begins past the hidden column.
                If (.SelectedRows.Count > 0 AndAlso .Columns(CStr(0)).Visible = False) Then
                    iSelectedColumnIndex = iSelectedColumnIndex + 1
                End If
                ' CurrentCell is cleared first and then set to the start cell, so the current cell
                ' moves to the top-left of the paste before any value is written.
                .CurrentCell = Nothing
                .CurrentCell = Me.dgvKikaiIchiranData(iSelectedColumnIndex, iSelectedRowIndex)


                '該当行分の行追加
                If (iSelectedRowIndex + arrCopy.Count - 1 >= .Rows.Count - 1) Then
                    For iRow As Integer = 0 To iSelectedRowIndex + arrCopy.Count - .Rows.Count - 1
                        .Rows.Add()
                    Next
                    .Rows.Add()
                End If

                '行
                For iRow As Integer = 0 To arrCopy.Count - 1
                    ' Stops if a block row has no grid row to go into. Rows added above normally
                    ' cover every block row.
                    If iSelectedRowIndex + iRow > (.Rows.Count - 1) Then
                        Exit For
                    End If
                    ' The ArrayList item is an Object and is assigned to a String array without a
                    ' cast. That needs Option Strict Off.
                    Dim sCopyRow() As String = arrCopy.Item(iRow) '選択行のデータ

                    '列
                    For iColumn As Integer = 0 To sCopyRow.Length - 1
                        ' Column indexes include hidden columns. Pasted cells that would fall past
                        ' the last grid column are dropped for that row only, and the next row
                        ' still starts at the start column.
                        If iSelectedColumnIndex + iColumn > (.Columns.Count - 1) Then
                            Exit For
                        End If
                        sCheck = (sCopyRow(iColumn)).ToString

                        '改行(エクセルから貼り付けだと改行を含む文字列は「"」で囲まれる)
                        If sCheck.IndexOf(ChrW(10)) >= 0 Then
                            ' Bare LF becomes CR+LF for display in the grid.
                            sCheck = Replace(sCheck, Chr(10), vbCrLf)
                            ' Needs at least two quotes. Only the text between the first and the
                            ' last quote is kept, and anything outside them is dropped. Example:
                            ' "a<LF>b""c" in quotes becomes a<CR><LF>b"c once the doubled quote is
                            ' undone.
                            If sCheck.IndexOf(Chr(34)) >= 0 AndAlso sCheck.LastIndexOf(Chr(34)) > sCheck.IndexOf(Chr(34)) Then
                                sCheck = Microsoft.VisualBasic.Right(sCheck, Len(sCheck) - sCheck.IndexOf(Chr(34)) - 1)
                                sCheck = Microsoft.VisualBasic.Left(sCheck, sCheck.LastIndexOf(Chr(34)))
                                sCheck = Replace(sCheck, Chr(34) & Chr(34), Chr(34)) 'セル中の`"`を解除
                            End If
                        End If

                        '複数行入力は1回分だけに制限する
                        If arrCopy.Count <> 1 OrElse sCopyRow.Length <> 1 Then
                            sNoDayFlag = ""
                        End If

                        ' Cases are tested in order against the column name, and the first match
                        ' wins. A name that matches no case gets the text as it is, through Case
                        ' Else.
                        Select Case .Columns(iSelectedColumnIndex + iColumn).Name
                            Case CStr(0) '番号
                                ' Spaces and line breaks are removed before the number test. Text
                                ' that is not numeric leaves the cell unchanged. Numeric text too
                                ' large for Integer makes CType throw, which ends the whole paste
                                ' through the Catch block.
                                sCheck = Trim(sCheck)
                                sCheck = Replace(sCheck, vbCrLf, "")
                                If IsNumeric(sCheck) Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = CType(sCheck, Integer)
                                End If
                            Case CStr(1) '機種
                                ' Keywords are tested in this order, and the first one found
                                ' decides the code. Example: text holding both トラクター and ショベル gets
                                ' 3, not 1. Text with none of the keywords gets 0.
                                If sCheck.IndexOf("トラクター") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 3
                                ElseIf sCheck.IndexOf("ブルドーザー") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                ElseIf sCheck.IndexOf("ショベル") >= 0 OrElse sCheck.IndexOf("掘削") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("グレーダー") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 4
                                ElseIf sCheck.IndexOf("ダンプ") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 5
                                ElseIf sCheck.IndexOf("クレーン") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 6
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            Case CStr(5) '所有区分
                                ' With PrefCode 28, レンタル gives its own code 3, and any text mixing
                                ' 所有/保有 with リース or レンタル gets 0. Example: "所有(レンタル)" gives 0 here
                                ' but 1 under the other PrefCode values, where レンタル alone does not
                                ' block code 1.
                                If PrefCode = 28 Then
                                    If (sCheck.IndexOf("所有") >= 0 Or sCheck.IndexOf("保有") >= 0) And sCheck.IndexOf("リース") < 0 And sCheck.IndexOf("レンタル") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                    ElseIf Not (sCheck.IndexOf("所有") >= 0 Or sCheck.IndexOf("保有") >= 0) And sCheck.IndexOf("リース") >= 0 And sCheck.IndexOf("レンタル") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    ElseIf Not (sCheck.IndexOf("所有") >= 0 Or sCheck.IndexOf("保有") >= 0) And sCheck.IndexOf("リース") < 0 And sCheck.IndexOf("レンタル") >= 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 3
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                    End If
                                Else
                                    If (sCheck.IndexOf("所有") >= 0 Or sCheck.IndexOf("保有") >= 0) And sCheck.IndexOf("リース") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                    ElseIf Not (sCheck.IndexOf("所有") >= 0 Or sCheck.IndexOf("保有") >= 0) And sCheck.IndexOf("リース") >= 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    Else
                                        ' Outside PrefCode 28, レンタル is only recognised for
                                        ' PrefCode 9, where it gets the same code as リース.
                                        ' Otherwise it falls to 0.
                                        If PrefCode = 9 AndAlso sCheck.IndexOf("レンタル") >= 0 Then
                                            Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                        Else
                                            Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                        End If
                                    End If
                                End If
                            Case CStr(6)
                                ' The text is converted with ChangeJpDateShort and written as the
                                ' result. For PrefCode 12 and 10, CheckInputYearMonthDate then
                                ' runs on that cell. sNoDayFlag is copied to column "38" of the
                                ' same row when it is "1" or "2" (PrefCode 12), or "3" or "2"
                                ' (PrefCode 10). Column "38" is written here whatever
                                ' bIgnoreSelectedFlag is.
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                If PrefCode = 12 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(38), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                ElseIf PrefCode = 10 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "3" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(38), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(7)
                                ' Same handling as column "6", with the flag going to column "39".
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                If PrefCode = 12 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(39), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                ElseIf PrefCode = 10 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "3" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(39), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(8)
                                ' Same handling as column "6", with the flag going to column "40".
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                If PrefCode = 12 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(40), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                ElseIf PrefCode = 10 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "3" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(40), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(9)
                                ' For these PrefCode values the text is converted as a period. If
                                ' TryDatePeriod rejects the converted text, the original text is
                                ' kept. PrefCode 103 does the same with a single date checked by
                                ' IsDate2. Every other PrefCode value stores the ChangeJpDateShort
                                ' result without any check.
                                If PrefCode = 40 Or PrefCode = 43 Or PrefCode = 11 Or PrefCode = 33 Or PrefCode = 15 Or PrefCode = 45 Or PrefCode = 36 Then
                                    If TryDatePeriod(ChangeJpDatePeriod(sCheck), False) Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDatePeriod(sCheck)
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = sCheck
                                    End If
                                ElseIf PrefCode = 103 Then
                                    If IsDate2(ChangeJpDateShort(sCheck)) Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = sCheck
                                    End If
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                End If

                                ' Only PrefCode 12 runs the check for this column, and the flag
                                ' goes to column "41".
                                If PrefCode = 12 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(41), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(10)
                                ' Yes/no mapping used by several columns: 1 when only 有 appears, 2
                                ' when only 無 appears, and 0 when both or neither appear. Example:
                                ' "有無" gives 0.
                                If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("無") < 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            Case CStr(14)
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                ' Only PrefCode 12 runs the check here, and the flag goes to
                                ' column "42".
                                If PrefCode = 12 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(42), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(15)
                                ' These two PrefCode values split 有 into 3 (with 業者) and 4 (with
                                ' 事業), and plain 有 gives 0. 業者 is tested first, so "有(事業者)" gives
                                ' 3 because 事業者 contains 業者.
                                If PrefCode = 106 Or PrefCode = 36 Then
                                    If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("業者") >= 0 And sCheck.IndexOf("無") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 3
                                    ElseIf sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("事業") >= 0 And sCheck.IndexOf("無") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 4
                                    ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                    End If
                                Else
                                    If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("無") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                    ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                    End If
                                End If
                            Case CStr(19)
                                If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("無") < 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            ' Non-empty text gives the string "1" and empty text gives "2". The
                            ' text is not trimmed, so a lone space counts as non-empty. Because
                            ' cases are tested in order, this applies only when the column name
                            ' matches none of the cases above.
                            Case sColCheckName
                                If Len(sCheck) > 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                End If
                            ' Column "21" takes nothing from the paste and keeps its value.
                            Case CStr(21)
                            Case CStr(26)
                                ' 規制 or 対象外 wins over every other word. After that, 基準 with 1, 2
                                ' or 3 (half-width, full-width or kanji) is tested in that order.
                                ' Examples: "基準３" gives 4 and "基準1と2" gives 2. オフ alone gives 4
                                ' only when no 基準 1 or 2 match came first.
                                If sCheck.IndexOf("規制") >= 0 OrElse sCheck.IndexOf("対象外") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                Else
                                    If (sCheck.IndexOf("基準") >= 0 And (sCheck.IndexOf("1") >= 0 OrElse sCheck.IndexOf("１") >= 0 OrElse sCheck.IndexOf("一") >= 0)) Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    ElseIf (sCheck.IndexOf("基準") >= 0 And (sCheck.IndexOf("2") >= 0 OrElse sCheck.IndexOf("２") >= 0 OrElse sCheck.IndexOf("二") >= 0)) Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 3
                                    ElseIf ((sCheck.IndexOf("オフ") >= 0) OrElse (sCheck.IndexOf("基準") >= 0 And (sCheck.IndexOf("3") >= 0 OrElse sCheck.IndexOf("３") >= 0 OrElse sCheck.IndexOf("三") >= 0))) Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 4
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                    End If
                                End If
                            Case CStr(29)
                                ' Same non-empty test as above, storing "1" or "2" as strings.
                                If Len(sCheck) > 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                End If
                            Case CStr(30)
                                ' 1 for オンロード only, 2 for オフロード only, 0 when both or neither
                                ' appear.
                                If sCheck.IndexOf("オンロード") >= 0 And sCheck.IndexOf("オフロード") < 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("オンロード") < 0 And sCheck.IndexOf("オフロード") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            Case CStr(33)
                                If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("無") < 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            Case CStr(34)
                                If Len(sCheck) > 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                End If
                            Case CStr(35)
                                ' Date column written only while bIgnoreSelectedFlag is set, using
                                ' the same ChangeJpDateShort conversion.
                                If bIgnoreSelectedFlag = True Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                End If
                            Case CStr(36)
                                ' Raw text, written only while bIgnoreSelectedFlag is set.
                                If bIgnoreSelectedFlag = True Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = sCheck
                                End If
                            Case CStr(37)
                                ' Columns "37" to "42" and "52" to "53" use the "1"/"2" non-empty
                                ' test, but only while bIgnoreSelectedFlag is set. In other pastes
                                ' these cells keep their values, though the date cases above may
                                ' still write flags into "38" to "42" and "52".
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(38)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(39)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(40)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(41)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(42)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(44)
                                ' PrefCode 26 uses the 有/無 integer mapping, and all other values
                                ' use the "1"/"2" non-empty test.
                                If PrefCode = 26 Then
                                    If sCheck.IndexOf("有") >= 0 And sCheck.IndexOf("無") < 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                    ElseIf sCheck.IndexOf("有") < 0 And sCheck.IndexOf("無") >= 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                    End If
                                Else
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(48)
                                If Len(sCheck) > 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                End If
                            Case CStr(49)
                                ' With PrefCode 33, the column "1" value of this row is read
                                ' through an implicit Integer conversion. Codes 1 to 4 make the
                                ' target cell editable. Columns go left to right, so if column "1"
                                ' was in the pasted block, its freshly pasted value is the one
                                ' tested.
                                If PrefCode = 33 Then
                                    iCheckSelectedRowIndex = Me.dgvKikaiIchiranData(CStr(1), iSelectedRowIndex + iRow).Value
                                    If iCheckSelectedRowIndex = 1 Or iCheckSelectedRowIndex = 2 _
                                     Or iCheckSelectedRowIndex = 3 Or iCheckSelectedRowIndex = 4 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).ReadOnly = False
                                    End If
                                End If
                                ' A cell that is still read-only is skipped, whatever PrefCode is.
                                If Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).ReadOnly = False Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(50) '確認日
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                                ' Only PrefCode 15 runs the check for this date column, and the
                                ' flag goes to column "52".
                                If PrefCode = 15 Then
                                    Call CheckInputYearMonthDate(dgvKikaiIchiranData, iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow)
                                    If sNoDayFlag = "1" OrElse sNoDayFlag = "2" Then
                                        Me.dgvKikaiIchiranData(CStr(52), iSelectedRowIndex + iRow).Value = sNoDayFlag
                                    End If
                                End If
                            Case CStr(51) '変更日
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = ChangeJpDateShort(sCheck)
                            Case CStr(52)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(53)
                                If bIgnoreSelectedFlag = True Then
                                    If Len(sCheck) > 0 Then
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "1"
                                    Else
                                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = "2"
                                    End If
                                End If
                            Case CStr(55)
                                If sCheck.IndexOf("自家") >= 0 And sCheck.IndexOf("営業") < 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 1
                                ElseIf sCheck.IndexOf("自家") < 0 And sCheck.IndexOf("営業") >= 0 Then
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 2
                                Else
                                    Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = 0
                                End If
                            Case Else
                                Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Value = sCheck
                        End Select

                        ' Every cell the block reaches is added to the selection, including cells
                        ' that were skipped or left unchanged. The pasted area is shown selected
                        ' afterwards.
                        Me.dgvKikaiIchiranData(iSelectedColumnIndex + iColumn, iSelectedRowIndex + iRow).Selected = True
                    Next
                Next
            End With

            ' CheckRowStateAll runs once, after every cell is written. EndEdit then commits the
            ' current cell's edit.
            Call CheckRowStateAll()
            Me.dgvKikaiIchiranData.EndEdit()

            '終了処理
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any failure ends the paste here. Cells already written stay; the rows are re-checked,
            ' the edit is ended and the error is shown.
            Cursor.Current = Cursors.Default
            ' Same closing steps as the normal path, so rows written before the failure are still
            ' checked and committed.
            Call CheckRowStateAll()
            Me.dgvKikaiIchiranData.EndEdit()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
