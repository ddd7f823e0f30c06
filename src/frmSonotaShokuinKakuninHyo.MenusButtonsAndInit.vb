' Gives the two grids on this form, dgvAccMeibo and dgvOthersMeibo, spreadsheet-style editing:
' cut, copy, paste, clear, insert, add and delete rows, and select all. The menu, toolbar and
' context-menu items share one handler per command. Each edit command acts on the form's
' ActiveControl: a TextBox uses its own methods, and a grid goes through dgvCopy, dgvPaste and
' dgvDelete. Copy turns the selected block into tab-and-CRLF text, with checkbox columns written
' as "○" or empty. dgvPaste reads that same shape back and converts each value by its target
' column's name. The row commands set bEdit, which print and preview read to offer a save first,
' and the Init routines set icons and centre the sheet panel in the maximized window.
Option Strict Off
Option Explicit On

imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form
    '
    '   frmSonotaShokuinKakuninHyo - dgvデータグリッドビューイベントモジュール
    '

    Private Sub dgvPaste(ByRef dgv As DataGridView)
        ' Any exception is swallowed and only the cursor is restored, so a paste that fails
        ' partway leaves the cells it already wrote.
        Try
            Cursor.Current = Cursors.WaitCursor

            '----クリップボードのデータ取り込み----
            Dim meisai As New ArrayList
            Dim vals() As String
            'クリップボードのデータは改行で区切られているので分割
            vals = Split(Clipboard.GetText(), vbCrLf)
            Dim i As Integer
            For i = 0 To UBound(vals)
                '余分な改行を無視
                If i >= UBound(vals) AndAlso Len(vals(i)) = 0 Then
                    Exit For
                End If
                Dim values() As String
                'データはタブで区切られているので分割
                values = Split(vals(i), vbTab)
                'ArrayListオブジェクトに追加していく
                meisai.Add(values)
            Next

            '----選択されているセルの座標を取得----
            Dim selectRow As Integer
            Dim selectCol As Integer
            Dim selectRowCnt As Integer
            Dim selectColCnt As Integer
            With dgv
                ' selectRow and selectCol act as the top-left anchor; the paste then spans as many
                ' rows and columns as the clipboard holds, not the shape of the selection.
                CountSelectedRows(dgv, selectRow, selectRowCnt)
                CountSelectedColumns(dgv, selectCol, selectColCnt)

                .CurrentCell = Nothing

                '選択されているセルの左上を非選択状態にする
                .CurrentCell = dgv.Item(selectCol, selectRow)

                '----必要な行数追加----
                '一度に入る行数分行を増やす
                If selectRow + meisai.Count - 1 >= .Rows.Count - 1 Then
                    For i = 0 To selectRow + meisai.Count - .Rows.Count - 1
                        .Rows.Add()
                    Next
                    '追加行の最後
                    .Rows.Add()
                End If

                '----値の設定----
                Dim col As Integer
                For i = 0 To meisai.Count - 1
                    '行ループ
                    If selectRow + i > .Rows.Count - 1 Then
                        Exit For
                    End If

                    '列ループ
                    Dim values As String()
                    'ArrayListオブジェクトに追加していった値を格納する
                    values = CType(meisai.Item(i), String())
                    For col = 0 To values.Length - 1
                        ' Clipboard values that fall past the last column are dropped rather than
                        ' wrapped.
                        If selectCol + col > .Columns.Count - 1 Then
                            Exit For
                        End If

                        Dim sValue As String
                        sValue = values(col).ToString()

                        ' Reverses the quoting done in dgvGetClipboard. Example: the text "a""b,
                        ' LF, c" becomes "a""b CRLF c", loses everything up to its first quote, is
                        ' cut before its last quote, and ends as a"b CRLF c.
                        If sValue.IndexOf(Microsoft.VisualBasic.ChrW(10)) >= 0 Then

                            '改行があるとそのままでは貼り付けれないため加工
                            Dim sTempValue As String
                            sTempValue = sValue.Replace(Microsoft.VisualBasic.ChrW(10), vbCrLf)
                            ' When the text has no double quote, IndexOf returns -1, so Right
                            ' keeps the whole string.
                            sTempValue = Microsoft.VisualBasic.Right(sTempValue, Len(sTempValue) - (sTempValue.IndexOf(Microsoft.VisualBasic.ChrW(34)) + 1))
                            If sTempValue.LastIndexOf(Microsoft.VisualBasic.ChrW(34)) >= 0 Then
                                sTempValue = Microsoft.VisualBasic.Left(sTempValue, sTempValue.LastIndexOf(Microsoft.VisualBasic.ChrW(34)))
                            End If
                            sTempValue = sTempValue.Replace(ChrW(34) & ChrW(34), ChrW(34))
                            sValue = sTempValue
                        End If

                        ' Values are converted by the target column's Name, so a paste that lands
                        ' one column to the side applies the other column's rules.
                        Select Case .Columns(selectCol + col).Name
                            Case "1", "5"
                                dgv.Item(selectCol + col, selectRow + i).Value = ChangeJpDateShort(sValue)
                            Case "2"
                                ' Column "2" only accepts text equal to sCPA or s2ndAcc; any other
                                ' pasted value clears the cell.
                                If Len(sValue) > 0 AndAlso (sValue = sCPA OrElse sValue = s2ndAcc) Then
                                    dgv.Item(selectCol + col, selectRow + i).Value = sValue
                                Else
                                    dgv.Item(selectCol + col, selectRow + i).Value = ""
                                End If
                            Case "3", "6", "7", "8", "9", "10"
                                ' Any non-empty text sets the checkbox to True. This is how the
                                ' "○" written by dgvGetClipboard round-trips, and it also means
                                ' any other text, such as "0", counts as checked.
                                If Len(sValue) > 0 Then
                                    dgv.Item(selectCol + col, selectRow + i).Value = True
                                Else
                                    dgv.Item(selectCol + col, selectRow + i).Value = False
                                End If
                            Case Else
                                dgv.Item(selectCol + col, selectRow + i).Value = sValue
                        End Select
                        ' Each written cell is marked selected so that the pasted block shows as
                        ' the selection afterwards.
                        dgv.Item(selectCol + col, selectRow + i).Selected = True
                    Next
                Next
            End With

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' For a grid, cut is copy followed by clearing the cell values; no rows are removed.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            Dim dgv As DataGridView = CType(Me.ActiveControl, DataGridView)
            dgvCopy(dgv)
            dgvDelete(dgv)
        End If
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy(CType(Me.ActiveControl, DataGridView))
        End If
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste(CType(Me.ActiveControl, DataGridView))
        End If
    End Sub

    Private Sub dgvCopy(ByVal dgv As DataGridView)
        ' Errors from either clipboard call are ignored, so a failed copy leaves the clipboard
        ' unchanged without any message.
        On Error Resume Next
        'クリップボードにコピー
        Clipboard.SetDataObject(dgvGetClipboard(dgv))
        ' Reads the clipboard back as plain text and places that text on it again.
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' 選択範囲をタブ区切りの文字列にする。チェックボックス列は "○" / "" にするので、
    ''' dgvPaste で同じ値に戻る。
    ''' </summary>
    Private Function dgvGetClipboard(ByVal dgv As DataGridView) As String
        Dim sRet As String = ""
        Dim sCell As String
        Dim r1, r2, c1, c2 As Integer

        Try
            If dgv.SelectedCells.Count <= 0 Then Return String.Empty

            CountSelectedRows(dgv, r1, r2)
            CountSelectedColumns(dgv, c1, c2)
            ' Walks the whole block from the first to the last selected row and column. Cells
            ' inside that block that are not selected are copied too; for example, selecting B1
            ' and D3 copies B1:D3.
            For r As Integer = r1 To r2
                For c As Integer = c1 To c2
                    ' A Nothing value copies as an empty string.
                    sCell = CStr(If(dgv(c, r).Value, ""))
                    Select Case dgv.Columns(c).Name
                        Case "3", "6", "7", "8", "9", "10"
                            ' Checkbox cells copy as "○" when True and as empty otherwise;
                            ' dgvPaste turns non-empty text back into True.
                            If Len(sCell) > 0 AndAlso CBool(dgv(c, r).Value) Then sCell = "○" Else sCell = ""
                    End Select
                    ' A cell holding CRLF is quoted with its CRLFs turned into LF.
                    If sCell.IndexOf(vbCrLf) >= 0 Then
                        sCell = """" & Replace(Replace(sCell, """", """"""), vbCrLf, vbLf) & """"
                    End If
                    sRet = sRet & sCell & vbTab
                Next
                ' Drops the row's trailing tab before adding CRLF. Example: cells "A" and "" give
                ' "A" TAB TAB, which is cut at the last tab to "A" TAB, i.e. two cells.
                sRet = VB.Left(sRet, sRet.LastIndexOf(vbTab)) & vbCrLf
            Next
            Return sRet
        Catch ex As Exception
            ' Any failure copies an empty string rather than a partial block.
            Return String.Empty
        End Try
    End Function

    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click
        Dim dgv As DataGridView

        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgv = CType(Me.ActiveControl, DataGridView)
            dgvDelete(dgv)
        End If
    End Sub

    Private Sub dgvDelete(ByRef dgv As DataGridView)
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Only the values are cleared; checkbox columns go to False and the others to empty
            ' text, and the rows themselves stay.
            For Each cell As DataGridViewCell In dgv.SelectedCells
                Select Case dgv.Columns(cell.ColumnIndex).Name
                    Case "3", "6", "7", "8", "9", "10"
                        cell.Value = False
                    Case "0", "1", "2", "4", "5"
                        cell.Value = ""
                    Case Else
                        cell.Value = String.Empty
                End Select
            Next

            ' EndEdit is called on both grids whichever grid was cleared, so that an open editor
            ' does not keep showing the old value.
            dgvAccMeibo.EndEdit()
            dgvOthersMeibo.EndEdit()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click
        Dim selectRowCnt As Integer
        Dim selectRowFirst As Integer
        Dim selectRowEnd As Integer
        Dim loop1 As Integer
        Dim selectingDataGridView As DataGridView

        Try
            ' The grid is chosen by which one has a current cell, and dgvAccMeibo is checked
            ' first unless dgvOthersMeibo holds the focus.
            If dgvAccMeibo.CurrentCell IsNot Nothing AndAlso Not dgvOthersMeibo.ContainsFocus Then
                selectingDataGridView = dgvAccMeibo
            ElseIf dgvOthersMeibo.CurrentCell IsNot Nothing Then
                selectingDataGridView = dgvOthersMeibo
            Else
                MessageBox.Show("行を挿入する位置が指定されていません。", _
                    "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            With selectingDataGridView
                ' The return value is the selected row count, and selectRowFirst and selectRowEnd
                ' bound the selection.
                selectRowCnt = CountSelectedRows(selectingDataGridView, selectRowFirst, selectRowEnd)

                For loop1 = selectRowFirst To selectRowEnd
                    ' Every blank row is inserted at selectRowFirst, so the selected rows and
                    ' everything below them move down by one row per pass, once for each index
                    ' from first to end.
                    .Rows.Insert(selectRowFirst, New Object() {})
                Next

                ' The existing rows shifted down, so the current cell is moved back up by
                ' selectRowCnt rows from its new row index.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - selectRowCnt)
            End With

            ' Marks the data as changed so that print and preview offer to save first.
            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click
        Dim selectRowCnt As Integer
        Dim selectRowFirst As Integer
        Dim selectRowEnd As Integer
        Dim loop1 As Integer
        Dim selectingDataGridView As DataGridView

        Try
            If dgvAccMeibo.CurrentCell IsNot Nothing AndAlso Not dgvOthersMeibo.ContainsFocus Then
                selectingDataGridView = dgvAccMeibo
            ElseIf dgvOthersMeibo.CurrentCell IsNot Nothing Then
                selectingDataGridView = dgvOthersMeibo
            Else
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", _
                    "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' The selection only decides how many rows to add; the rows are appended at the end of
            ' the grid, not at the selection.
            selectRowCnt = CountSelectedRows(selectingDataGridView, selectRowFirst, selectRowEnd)
            For loop1 = 0 To selectRowCnt - 1
                selectingDataGridView.Rows.Add()
            Next

            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click
        Dim selectRowFirst As Integer
        Dim selectRowEnd As Integer
        Dim msg As String
        Dim loop1 As Integer
        Dim selectingDataGridView As DataGridView

        Try
            If dgvAccMeibo.CurrentCell IsNot Nothing AndAlso Not dgvOthersMeibo.ContainsFocus Then
                selectingDataGridView = dgvAccMeibo
            ElseIf dgvOthersMeibo.CurrentCell IsNot Nothing Then
                selectingDataGridView = dgvOthersMeibo
            Else
                MessageBox.Show("削除する行が選択されていません。", _
                    "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '開始行の取得
            CountSelectedRows(selectingDataGridView, selectRowFirst, selectRowEnd)

            ' The grid's last row is the entry row and is never deleted. Example: with 10 rows and
            ' rows 7 to 9 selected, the end becomes 8 and the message names rows 8 to 9 for
            ' deletion and row 10 as kept, all numbered from 1.
            If selectRowEnd = selectingDataGridView.Rows.Count - 1 Then
                'pnlSheetの一番最後行を含む行指定の場合
                If selectRowFirst = selectRowEnd Then
                    '一番最後1行のみ削除不可と通知して終了
                    msg = CStr(selectRowFirst + 1) & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(msg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    selectRowEnd = selectRowEnd - 1
                    '一番最後の行除き削除の場合、メッセージに従わせる
                    If selectRowFirst = selectRowEnd Then
                        'pnlSheetの一番最後行の前の1行のみの削除
                        msg = CStr(selectRowFirst + 1) & "行目のデータを削除します。よろしいですか？　"
                    Else
                        'pnlSheetの一番最後行の前の数行に渡る削除
                        msg = CStr(selectRowFirst + 1) & "行目から" & CStr(selectRowEnd + 1) & "行目までのデータを削除します。よろしいですか？　"
                    End If

                    '一番最後以降の行に関しては無効となる旨通知
                    msg = msg & vbCrLf & vbCrLf & "※" & CStr(selectRowEnd + 2) & "行目は新しいデータを入力する行のため削除できません。　"
                End If
            Else
                'pnlSheetの一番最後行を含まない行指定の場合
                If selectRowFirst = selectRowEnd Then
                    'pnlSheetの一番最後行の前の1行のみの削除
                    msg = CStr(selectRowFirst + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    'pnlSheetの一番最後行の前の数行に渡る削除
                    msg = CStr(selectRowFirst + 1) & "行目から" & CStr(selectRowEnd + 1) & "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            ' Anything other than OK, including closing the box, stops before any row is removed.
            If MessageBox.Show(msg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            With selectingDataGridView
                ' Each RemoveAt at the same index takes the next selected row, because the rows
                ' below move up after every removal.
                For loop1 = selectRowFirst To selectRowEnd
                    .Rows.RemoveAt(selectRowFirst)
                Next

                ' Reassigns the current cell at its column and row as they stand after the
                ' removals.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With

            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEditSelectAll.Click
        Dim dgv As DataGridView
        Dim txt As TextBox

        If TypeOf Me.ActiveControl Is TextBox Then
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            ' The grid is chosen by name: any active grid whose name is not dgvAccMeibo's selects
            ' all of dgvOthersMeibo.
            If Me.ActiveControl.Name = dgvAccMeibo.Name Then
                dgv = dgvAccMeibo
                dgv.SelectAll()
            Else
                dgv = dgvOthersMeibo
                dgv.SelectAll()
            End If
        End If
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnInputShinseisha.Click

        InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    Private Sub btnShokuinSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnShokuinSansyo2.Click, btnShokuinSansyo1.Click
        Dim btn As System.Windows.Forms.Button

        Try
            ' Both buttons share this handler; the Tag of the button that was clicked is passed to
            ' AddShokuin after LoadShokuinRecData has run.
            btn = CType(sender, Button)
            LoadShokuinRecData()
            AddShokuin(btn.Tag)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnCountGmeiboNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCountGmeiboNum.Click

        ' With Option Strict Off, the result of CountGmeiboNum is converted implicitly to the text
        ' box's Text.
        txtGmeiboNum.Text = CountGmeiboNum()
    End Sub

    Private Sub btnNinzu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles btnNinzu2.Click, btnNinzu1.Click
        Dim btn As System.Windows.Forms.Button

        Try
            btn = CType(sender, Button)
            ' The clicked button's Tag tells CalcNinzu which of the two buttons raised the event.
            CalcNinzu(btn.Tag)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region "ToolMenuEvent"

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnExit.Click, mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnSave.Click, mnuFileSave.Click
        ' EndEdit commits any cell still being edited, so that SaveData sees the value the user
        ' typed.
        dgvAccMeibo.EndEdit()
        dgvOthersMeibo.EndEdit()
        SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnPrint.Click, mnuFilePrint.Click
        Dim ret As Windows.Forms.DialogResult

        dgvAccMeibo.EndEdit()
        dgvOthersMeibo.EndEdit()

        ' CheckNinzu runs before the save prompt, so a failed check stops printing without
        ' offering to save.
        If CheckNinzu("印刷") = False Then
            Exit Sub
        End If
        If bEdit = True Then
            ' Yes saves and stops if SaveData returns False, No prints the unsaved data as shown,
            ' and Cancel stops.
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                  "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' PrintRootForm and PrintCustID must be set before PrintPreview is called.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(True, _
                     "*建設業に従事するその他職員等確認票*", "*建設業に従事するその他職員等確認票*", False)
    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnPreview.Click, mnuFilePreview.Click
        Dim ret As Windows.Forms.DialogResult

        dgvAccMeibo.EndEdit()
        dgvOthersMeibo.EndEdit()

        If CheckNinzu("印刷プレビュー") = False Then
            Exit Sub
        End If
        If bEdit = True Then
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                  "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        ' Same sequence as mnuFilePrint_Click, except that False is passed as the first argument
        ' to PrintPreview.
        PrintPreview(False, _
                     "*建設業に従事するその他職員等確認票*", "*建設業に従事するその他職員等確認票*", False)
    End Sub

    Private Sub InitMnu()

        Try
            ' The menu, the toolbar and the context menu use the same image keys for the same
            ' command, and any exception is ignored so the form still opens.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                mnuEditAddRow.Image = .Images("IDM_MNUINSADDROW")
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitTlb()

        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
                tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
                tlbBtnInsertRow.Image = .Images("IDM_MNUINSROW")
                tlbBtnAddRow.Image = .Images("IDM_MNUINSADDROW")
                tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitContMnu()

        Try
            With frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
                contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                contMnuAddRow.Image = .Images("IDM_MNUINSADDROW")
                contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Sub InitPnlSheet()
        Dim PnlSheetWidth As Integer
        Dim PnlSheetHeight As Integer

        ' The panel's design-time size is recorded before the grids are set up and the window is
        ' maximized; the fit tests below use these saved values.
        PnlSheetWidth = pnlSheet.Width
        PnlSheetHeight = pnlSheet.Height

        Call InitdgvKeiriShikenMeibo()
        Call InitdgvSonotaShokuinMeibo()

        ' 入力用パネルの設定（画面全体に表示させるためのもの）
        pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        With pnlBase
            .AutoScroll = False
            With pnlSheet
                ' Centres the sheet only when the base is more than 40 pixels wider than it.
                ' Example: a base 1200 wide and a sheet 1000 wide give Left = 100; when the width
                ' does not fit, Left is 10.
                If pnlBase.Width > (PnlSheetWidth + 40) Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 10
                End If
                If pnlBase.Height > (PnlSheetHeight + 40) Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 10
                End If
                ' When only one direction is centred and the other is pinned at 10, the centred
                ' offset is reduced by 8; for example, Left 100 with Top 10 becomes Left 92.
                If .Left >= 20 And .Top = 10 Then
                    .Left = .Left - 8
                End If
                If .Left = 10 And .Top >= 20 Then
                    .Top = .Top - 8
                End If

                ' Stores the sheet's starting position for use elsewhere in the class; the shadow
                ' panel has the sheet's size and sits 10 pixels right of and below it.
                StartSheetPositionX = .Left
                StartSheetPositionY = .Top
                pnlShadow.Size = .Size
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            ' ｌｂｌTitleコントロールの設定
            With lblTitle
                ' The title is centred across the sheet's width, or placed at 20 when it is wider
                ' than the sheet, and pnlTitleBack sits behind it offset by 5 pixels.
                .Text = sDlgTitle
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            ' AutoScroll stays off while the sheet and title are positioned and is turned back on
            ' only at the end.
            .AutoScroll = True
        End With
    End Sub
End Class
