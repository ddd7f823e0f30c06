' Implements the edit commands and first-time setup for the form's ISO list grid. The paste, clear
' and row commands are each wired to a menu item, a toolbar button and a context menu item. Copy
' builds tab-separated text from the selection's row and column range and wraps multi-line cells
' in quotes with LF inside, and paste reverses that format, writing from the first selected cell
' and adding rows when needed. Grid columns are named by their ColCode values, so the Select Case
' branches on 0, 7 and 8 single out the hidden code column and the two validity-date columns. The
' row commands treat the grid's last row as the input row and set bEdit after they change rows.
' InitPnlSheet calls InitDgvISOIchiranData first because the sheet layout depends on the DgvWidth
' value it computes.
Option Strict Off
Option Explicit On

imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class frmISOIchiran
    Inherits System.Windows.Forms.Form

#Region "コピー・ペースト等操作 ＆ ツールバー・メニュー・コンテキストメニュー"
#Region "フラグ"
#End Region

#Region "クラス変数"
#End Region

    ' コピー
    Private Sub dgvCopy()
        ' Any clipboard or selection error is ignored, so a failed copy leaves the clipboard as it
        ' was and shows no message.
        On Error Resume Next
        ' Puts the tab-separated text from dgvGetClipboard on the clipboard.
        Clipboard.SetDataObject(dgvGetClipboard())
        ' Reads the Text format back and sets it again, so the clipboard ends up holding only that
        ' plain text.
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns the selection as tab-separated rows ending in CRLF. It returns an empty string when
    ''' nothing is selected or when any exception occurs.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Dim clmFromInv As Integer
        Dim clmToInv As Integer
        Dim rowFromInv As Integer
        Dim rowToInv As Integer
        Dim rowNo As Integer
        Dim clmNo As Integer
        Dim wkStr As String
        Dim rtnStr As String

        Try
            If dgvISOIchiranData.SelectedCells.Count > 0 Then
                Cursor.Current = Cursors.WaitCursor

                rtnStr = ""

                ' The from/to indices span the first to last selected row and column, so every
                ' cell inside that range is copied, including unselected cells between selected
                ' ones.
                Call CountSelectedRows(dgvISOIchiranData, rowFromInv, rowToInv)
                Call CountSelectedColumns(dgvISOIchiranData, clmFromInv, clmToInv)

                With dgvISOIchiranData
                    For rowNo = rowFromInv To rowToInv
                        For clmNo = clmFromInv To clmToInv

                            ' An empty cell is written as an empty field, so the column count
                            ' stays the same on every row.
                            If .Rows(rowNo).Cells(clmNo).Value Is Nothing = False Then
                                wkStr = .Rows(rowNo).Cells(clmNo).Value
                            Else
                                wkStr = ""
                            End If

                            ' Option Strict Off lets the column name be compared with numbers
                            ' here. Names come from ColCode in InitDgvISOIchiranData, so Case 0 is
                            ' the column whose code is 0.
                            Select Case .Columns(clmNo).Name
                                Case 0
                                    '非表示のコード
                                    If .Columns(clmNo).Visible = True Then
                                        ' That column is made invisible during setup, so in normal
                                        ' use its value is left out of the copied text.
                                        rtnStr = rtnStr & wkStr & TAB
                                    End If
                                Case Else
                                    ' Multi-line values get their CRLFs turned into LF and are
                                    ' wrapped in double quotes, so the row separator stays CRLF
                                    ' only. For example, A CRLF B becomes "A LF B" as one field.
                                    If wkStr.IndexOf(vbCrLf) >= 0 Then
                                        wkStr = Replace(wkStr, vbCrLf, LF, 1, , vbBinaryCompare)
                                        rtnStr = rtnStr & DQ & wkStr & DQ & TAB
                                    Else
                                        rtnStr = rtnStr & wkStr & TAB
                                    End If
                            End Select
                        Next
                        '行の終わりのタブを削除して改行を挿入
                        rtnStr = Strings.Left(rtnStr, rtnStr.LastIndexOf(TAB)) & vbCrLf
                    Next
                End With

                ' Reached only when the selection loop finishes without error; the Catch branch
                ' resets the cursor separately.
                Cursor.Current = Cursors.Default
            Else
                rtnStr = String.Empty
            End If

            dgvGetClipboard = rtnStr

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            dgvGetClipboard = String.Empty
        End Try
    End Function

#Region "ペースト"
    ' ペースト
    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, tlbBtnPaste.Click, contMnuPaste.Click
        ' Routes the shared paste command by focus: a focused TextBox uses its own Paste, and the
        ' grid uses dgvPaste.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtWk As TextBox
            txtWk = Me.ActiveControl
            txtWk.Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()
        End If
    End Sub

    ''' <summary>
    ''' Writes clipboard text into the grid as a block that starts at the first selected cell. It
    ''' undoes the quoting done by dgvGetClipboard and converts values for the code and date
    ''' columns. Errors are swallowed after the cursor is reset.
    ''' </summary>
    Private Sub dgvPaste()
        Dim clmFromInv As Integer
        Dim clmToInv As Integer
        Dim rowFromInv As Integer
        Dim rowToInv As Integer
        Dim cbUniformData As String
        Dim rowNo As Integer
        Dim clmNo As Integer
        Dim aryData As ArrayList
        Dim aryWk As String()
        Dim rowWk As String()
        Dim clmWk As String()
        Try
            Cursor.Current = Cursors.WaitCursor

            'クリップボードからコピー元となるデータを取り込む
            aryData = New ArrayList

            ' Splits only on CRLF. A multi-line cell copied by dgvGetClipboard contains bare LF,
            ' so it stays inside its row here.
            aryWk = Split(Clipboard.GetText(), vbCrLf)
            For rowNo = 0 To aryWk.Length - 1
                ' Drops only a trailing empty element. For example, "a TAB b CRLF c TAB d CRLF"
                ' splits into three parts, and only the first two become rows. Empty lines in the
                ' middle are kept.
                If rowNo < aryWk.Length - 1 OrElse Len(aryWk(rowNo)) > 0 Then
                    rowWk = Split(aryWk(rowNo), TAB)

                    aryData.Add(rowWk)
                End If
            Next

            'ペースト先の設定
            With dgvISOIchiranData
                Call CountSelectedRows(dgvISOIchiranData, rowFromInv, rowToInv)
                ' clmFromInv receives the first selected column and is used as the column where the
                ' paste starts.
                Call CountSelectedColumns(dgvISOIchiranData, clmFromInv, clmToInv)

                'ペースト先の範囲設定 
                If .SelectedRows.Count > 0 Then
                    '行選択時、連続データ
                    '非表示列を追加
                    If .Columns(CStr(0)).Visible = False Then
                        ' When whole rows are selected and the column named "0" is hidden, the
                        ' start column moves one to the right, so the pasted fields begin in the
                        ' next column.
                        clmFromInv = clmFromInv + 1
                    End If
                End If

                '選択を一度解除しないと選択中の項目が青で表示されてしまう
                .CurrentCell = Nothing
                ' Sets the first target cell as current after the reset on the previous line.
                .CurrentCell = dgvISOIchiranData(clmFromInv, rowFromInv)

                ' Grows the grid when the block would reach the last row, and keeps one spare row
                ' after the pasted data. For example, with 5 rows, a start at row 3 and 3 data
                ' rows, one row is added in the loop and one more after it. That gives 7 rows,
                ' with data in rows 3 to 5.
                If rowFromInv + aryData.Count - 1 >= .Rows.Count - 1 Then
                    ' VB evaluates the For bounds once, so the rows added inside the loop do not
                    ' change the number of passes.
                    For rowNo = 0 To rowFromInv + aryData.Count - .Rows.Count - 1
                        .Rows.Add()
                    Next
                    .Rows.Add()
                End If

                For rowNo = 0 To aryData.Count - 1
                    ' Data rows that still fall past the grid end are dropped.
                    If rowFromInv + rowNo > .Rows.Count - 1 Then
                        Exit For
                    End If

                    clmWk = aryData.Item(rowNo)
                    For clmNo = 0 To clmWk.Length - 1
                        ' Fields beyond the last grid column are dropped.
                        If clmFromInv + clmNo > .Columns.Count - 1 Then
                            Exit For
                        End If

                        cbUniformData = clmWk(clmNo).ToString

                        ' An LF marks a cell that was quoted as multi-line. It is changed back to
                        ' CRLF before the quotes are removed.
                        If cbUniformData.IndexOf(Chr(10)) >= 0 Then
                            cbUniformData = Replace(cbUniformData, LF, vbCrLf, 1, , vbBinaryCompare)
                            ' These two lines remove the surrounding double quotes: everything up
                            ' to the first one and from the last one on.
                            If cbUniformData.IndexOf(DQ) >= 0 AndAlso cbUniformData.LastIndexOf(DQ) > cbUniformData.IndexOf(DQ) Then
                                cbUniformData = Strings.Right(cbUniformData, Len(cbUniformData) - cbUniformData.IndexOf(DQ) - 1)
                                cbUniformData = Strings.Left(cbUniformData, cbUniformData.LastIndexOf(DQ))
                                ' Turns doubled quotes inside the value back into single ones.
                                cbUniformData = Replace(cbUniformData, DQ & DQ, DQ, 1, , vbBinaryCompare)
                            End If
                        End If

                        Select Case .Columns(clmFromInv + clmNo).Name
                            ' The code column takes only numeric text, stored as an Integer after
                            ' trimming and removing line breaks. Non-numeric text leaves the
                            ' cell's old value.
                            Case 0 'ISOコード
                                cbUniformData = Trim(cbUniformData)
                                cbUniformData = Replace(cbUniformData, vbCrLf, "", 1, , vbBinaryCompare)

                                If IsNumeric(cbUniformData) = True Then
                                    dgvISOIchiranData(clmFromInv + clmNo, rowFromInv + rowNo).Value = CInt(cbUniformData)
                                End If
                            ' The start date is stored in the form ChangeJpDateShort returns.
                            ' InputISOValidDate is called only when IsDate2 accepts that text.
                            Case 7 '有効期間開始日
                                dgvISOIchiranData(clmFromInv + clmNo, rowFromInv + rowNo).Value = ChangeJpDateShort(cbUniformData)
                                If IsDate2(ChangeJpDateShort(cbUniformData)) = True Then
                                    Call InputISOValidDate(dgvISOIchiranData, clmFromInv + clmNo, rowFromInv + rowNo, CDate2(ChangeJpDateShort(cbUniformData)))
                                End If
                            ' Same handling as the start date, for the end-date column.
                            Case 8   '有効期間終了日
                                dgvISOIchiranData(clmFromInv + clmNo, rowFromInv + rowNo).Value = ChangeJpDateShort(cbUniformData)
                                If IsDate2(ChangeJpDateShort(cbUniformData)) = True Then
                                    Call InputISOValidDate(dgvISOIchiranData, clmFromInv + clmNo, rowFromInv + rowNo, CDate2(ChangeJpDateShort(cbUniformData)))
                                End If
                            Case Else
                                dgvISOIchiranData(clmFromInv + clmNo, rowFromInv + rowNo).Value = cbUniformData
                        End Select
                        ' Each written cell is selected, so the pasted block stays highlighted.
                        ' This happens even when the code column rejected the value.
                        dgvISOIchiranData(clmFromInv + clmNo, rowFromInv + rowNo).Selected = True
                    Next
                Next
            End With

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "削除"
    ' 削除
    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click
        ' A TextBox loses only its selected text. The grid clears the values of selected cells but
        ' keeps the rows.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtWk As TextBox
            txtWk = Me.ActiveControl
            txtWk.SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If
    End Sub

    Private Sub dgvDelete()
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Cells are set to an empty string, not Nothing. Date and code cells are not converted
            ' here, unlike in dgvPaste.
            For Each selectedCell As DataGridViewCell In dgvISOIchiranData.SelectedCells
                selectedCell.Value = String.Empty
            Next

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "行の挿入"
    ' 行の挿入
    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click
        Dim rowFromInv As Integer
        Dim rowToInv As Integer
        Dim rowCnt As Integer
        Dim rowNo As Integer

        Try
            ' There must be a current cell; without one the user is told and nothing changes.
            If dgvISOIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                Cursor.Current = Cursors.WaitCursor

                ' The return value is the number of selected rows. It is used below to move the
                ' current cell.
                rowCnt = CountSelectedRows(dgvISOIchiranData, rowFromInv, rowToInv)

                ' Inserts one blank row at the first selected index for each selected row. The
                ' selected rows shift down, so the new rows appear above them. For example, with
                ' rows 3 and 4 selected, two rows go in at 3 and the old rows move to 5 and 6.
                For rowNo = rowFromInv To rowToInv
                    dgvISOIchiranData.Rows.Insert(rowFromInv)
                Next
                With dgvISOIchiranData
                    ' Moves the current cell up by the number of inserted rows and keeps its
                    ' column.
                    .CurrentCell = dgvISOIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - rowCnt)
                End With

                ' Records that the grid changed.
                bEdit = True

                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "行の追加"
    ' 行の追加
    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditAddRow.Click, tlbBtnAddRow.Click, contMnuAddRow.Click
        Dim rowFromInv As Integer
        Dim rowToInv As Integer
        Dim rowNo As Integer
        Try
            If dgvISOIchiranData.CurrentCell Is Nothing Then
                ' The message tells the user that as many rows are added as are selected.
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                Cursor.Current = Cursors.WaitCursor

                ' Appends rows at the end of the grid, one per selected row, wherever the
                ' selection is. For example, three selected rows add three rows.
                For rowNo = 0 To CountSelectedRows(dgvISOIchiranData, rowFromInv, rowToInv) - 1
                    dgvISOIchiranData.Rows.Add()
                Next

                bEdit = True

                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "行の削除"
    ' 行の削除
    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click
        Dim rowFromInv As Integer
        Dim rowToInv As Integer
        Dim rowNo As Integer
        Dim msg As String

        Try
            ' A current cell is required, the same as for insert.
            If dgvISOIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' rowFromInv receives the first selected row and rowToInv the last.
            Call CountSelectedRows(dgvISOIchiranData, rowFromInv, rowToInv)

            ' The last grid row is the input row and is never removed. If it alone is selected the
            ' command stops; otherwise it is cut off the end of the range.
            If rowToInv = dgvISOIchiranData.Rows.Count - 1 Then
                If rowFromInv = rowToInv Then
                    '最終行の場合(最終行は新しく入力するところなので削除できない)
                    msg = rowFromInv + 1 & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(msg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' For example, with 6 rows and rows 1 to 5 (0-based) selected, the range
                    ' becomes 1 to 4. The message then reads rows 2 to 5 and names row 6 as the
                    ' input row.
                    rowToInv = rowToInv - 1

                    If rowFromInv = rowToInv Then
                        msg = rowFromInv + 1 & "行目のデータを削除します。よろしいですか？　"
                    Else
                        msg = rowFromInv + 1 & "行目から" & rowToInv + 1 & "行目までのデータを削除します。よろしいですか？　"
                    End If
                    ' rowToInv + 2 is the 1-based number of that input row after the range was
                    ' shortened.
                    msg = msg & vbCrLf & vbCrLf & "※" & rowToInv + 2 & "行目は新しいデータを入力する行のため削除できません。　"
                End If
            ElseIf rowFromInv = rowToInv Then
                ' The messages show 1-based row numbers, so each index is increased by 1.
                msg = rowFromInv + 1 & "行目のデータを削除します。よろしいですか？　"
            Else
                msg = rowFromInv + 1 & "行目から" & rowToInv + 1 & "行目までのデータを削除します。よろしいですか？　"
            End If

            ' Rows are removed only after the user confirms with OK; Cancel or closing the dialog
            ' leaves the grid as it was.
            If MessageBox.Show(msg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            For rowNo = rowFromInv To rowToInv
                ' Each removal shifts the following rows up, so the same index rowFromInv is removed
                ' once for each row from first to last.
                dgvISOIchiranData.Rows.RemoveAt(rowFromInv)
            Next
            With dgvISOIchiranData
                ' Assigns the current cell again at its column and row after the rows are removed.
                .CurrentCell = dgvISOIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With

            ' Records that the grid changed.
            bEdit = True

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "すべてを選択"
    ' すべてを選択
    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        ' Selects all text in a focused TextBox, or every cell when the grid has focus.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txtWk As TextBox
            txtWk = Me.ActiveControl
            txtWk.SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvISOIchiranData.SelectAll()
        End If
    End Sub
#End Region

#Region "表示"
    ''' <summary>
    ''' Gives the main menu items icons from the shared image list by key. Any failure is ignored,
    ''' so a missing list or image only leaves items without icons.
    ''' </summary>
    Private Sub InitMnu()
        Dim imgList As ImageList

        Try
            imgList = frmIcon.imglstMain256

            mnuFileSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")                '上書き保存
            mnuFilePrint.Image = imgList.Images("IDM_MNUFILEPRINT")                 '印刷
            mnuFilePreview.Image = imgList.Images("IDM_MNUFILEPREV")                '印刷プレビュー
            mnuFileExit.Image = imgList.Images("IDM_MNUFILEEXIT")                   '閉じる
            mnuEditCut.Image = imgList.Images("IDM_MNUEDITCUT")                     '切り取り
            mnuEditCopy.Image = imgList.Images("IDM_MNUEDITCOPY")                   'コピー
            mnuEditPaste.Image = imgList.Images("IDM_MNUEDITPASTE")                 '貼り付け
            mnuEditDelete.Image = imgList.Images("IDM_MNUEDITDEL")                  '削除
            mnuEditInsertRow.Image = imgList.Images("IDM_MNUINSROW")                '行の挿入
            mnuEditAddRow.Image = imgList.Images("IDM_MNUINSADDROW")                '行の追加
            mnuEditDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")            '行の削除
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same keys as InitMnu, so each toolbar button shows the same icon as its matching
    ''' menu item. Errors are ignored.
    ''' </summary>
    Private Sub InitTlb()
        Dim imgList As ImageList

        Try
            imgList = frmIcon.imglstMain256

            tlbBtnExit.Image = imgList.Images("IDM_MNUFILEEXIT")                 '閉じる
            tlbBtnSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")              '上書き保存
            tlbBtnPrint.Image = imgList.Images("IDM_MNUFILEPRINT")               '印刷
            tlbBtnPreview.Image = imgList.Images("IDM_MNUFILEPREV")              '印刷プレビュー
            tlbBtnCut.Image = imgList.Images("IDM_MNUEDITCUT")                   '切り取り
            tlbBtnCopy.Image = imgList.Images("IDM_MNUEDITCOPY")                 'コピー
            tlbBtnPaste.Image = imgList.Images("IDM_MNUEDITPASTE")               '貼り付け
            tlbBtnDelete.Image = imgList.Images("IDM_MNUEDITDEL")                '削除
            tlbBtnInsertRow.Image = imgList.Images("IDM_MNUINSROW")              '行の挿入
            tlbBtnAddRow.Image = imgList.Images("IDM_MNUINSADDROW")              '行の追加
            tlbBtnDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")          '行の削除
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the same icon keys to the context menu items. Errors are ignored.
    ''' </summary>
    Private Sub InitContMnu()
        Dim imgList As ImageList

        Try
            imgList = frmIcon.imglstMain256

            contMnuCut.Image = imgList.Images("IDM_MNUEDITCUT")                  '切り取り
            contMnuCopy.Image = imgList.Images("IDM_MNUEDITCOPY")                'コピー
            contMnuPaste.Image = imgList.Images("IDM_MNUEDITPASTE")              '貼り付け
            contMnuDelete.Image = imgList.Images("IDM_MNUEDITDEL")               '削除
            contMnuInsertRow.Image = imgList.Images("IDM_MNUINSROW")             '行の挿入
            contMnuAddRow.Image = imgList.Images("IDM_MNUINSADDROW")             '行の追加
            contMnuDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")         '行の削除
        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "コンボボックス"
    ''' <summary>
    ''' DropDown style lets the user type a value that is not in the list. Its entries come from
    ''' LoadShokumeiMasterData. Any error, including one from that load, is skipped by On Error
    ''' Resume Next.
    ''' </summary>
    Public Sub InitCboPost()
        On Error Resume Next

        '就職名コンボボックスの初期化
        cboPost.DropDownStyle = ComboBoxStyle.DropDown
        ' Shows up to 16 entries before the list scrolls.
        cboPost.MaxDropDownItems = 16

        'こちらのコンボボックスは v2.6.0 より自由入力可能な仕様とし、
        'また、マスタデータのupdateを各ユーザーに強制しないため、
        'マスタから読み込むように変更
        Call LoadShokumeiMasterData(cboPost)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' DropDownList style allows only the 48 listed entries: one national entry first, then 47
    ''' prefectural ones in the order added.
    ''' </summary>
    Public Sub InitCboMinCode()
        On Error Resume Next

        '法律コンボボックスの初期化
        cboMinCode.DropDownStyle = ComboBoxStyle.DropDownList
        With cboMinCode.Items
            ' Clearing first means that calling this again does not add the entries twice.
            .Clear()
            .Add("国土交通大臣許可")
            .Add("北海道知事許可")
            .Add("青森県知事許可")
            .Add("岩手県知事許可")
            .Add("宮城県知事許可")
            .Add("秋田県知事許可")
            .Add("山形県知事許可")
            .Add("福島県知事許可")
            .Add("茨城県知事許可")
            .Add("栃木県知事許可")
            .Add("群馬県知事許可")
            .Add("埼玉県知事許可")
            .Add("千葉県知事許可")
            .Add("東京都知事許可")
            .Add("神奈川県知事許可")
            .Add("新潟県知事許可")
            .Add("富山県知事許可")
            .Add("石川県知事許可")
            .Add("福井県知事許可")
            .Add("山梨県知事許可")
            .Add("長野県知事許可")
            .Add("岐阜県知事許可")
            .Add("静岡県知事許可")
            .Add("愛知県知事許可")
            .Add("三重県知事許可")
            .Add("滋賀県知事許可")
            .Add("京都府知事許可")
            .Add("大阪府知事許可")
            .Add("兵庫県知事許可")
            .Add("奈良県知事許可")
            .Add("和歌山県知事許可")
            .Add("鳥取県知事許可")
            .Add("島根県知事許可")
            .Add("岡山県知事許可")
            .Add("広島県知事許可")
            .Add("山口県知事許可")
            .Add("徳島県知事許可")
            .Add("香川県知事許可")
            .Add("愛媛県知事許可")
            .Add("高知県知事許可")
            .Add("福岡県知事許可")
            .Add("佐賀県知事許可")
            .Add("長崎県知事許可")
            .Add("熊本県知事許可")
            .Add("大分県知事許可")
            .Add("宮崎県知事許可")
            .Add("鹿児島県知事許可")
            .Add("沖縄県知事許可")
        End With

        On Error GoTo 0
    End Sub
#End Region

    ''' <summary>
    ''' Sizes and centres the sheet panel, its shadow and the title inside pnlBase. The form is
    ''' maximized first, so the calculations use the final size.
    ''' </summary>
    Private Sub InitPnlSheet()
        Dim initPnlSheetWidth As Integer
        Dim initPnlSheetHeight As Integer
        Dim diffWidth As Integer

        initPnlSheetWidth = pnlSheet.Width
        initPnlSheetHeight = pnlSheet.Height

        ' The sheet's design-time height is stored before any resizing.
        MaxPnlSheetHeight = initPnlSheetHeight

        ' Must run before the layout below, which reads the DgvWidth it sets.
        Call InitDgvISOIchiranData()

        pnlBase.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized

        ' Auto-scroll is off while positions change and is turned back on at the end.
        pnlBase.AutoScroll = False

        With pnlSheet
            ' Wide window: the grid gets its natural width, the sheet gets at least a 20-pixel
            ' margin on each side, the grid is centred in the sheet and the sheet in the base. For
            ' example, DgvWidth 900 and base 1200 give a sheet 940 wide at left 130, with the grid
            ' at left 20.
            If pnlBase.Width > DgvWidth + 85 Then
                dgvISOIchiranData.Width = DgvWidth
                If .Width < DgvWidth + 40 Then
                    .Width = DgvWidth + 40
                End If
                diffWidth = .Width - initPnlSheetWidth

                dgvISOIchiranData.Left = (.Width - DgvWidth) \ 2
                .Left = (pnlBase.Width - .Width) \ 2
            ElseIf pnlBase.Width > initPnlSheetWidth + 40 Then
                .Width = pnlBase.Width - 40
                diffWidth = .Width - initPnlSheetWidth

                dgvISOIchiranData.Width = dgvISOIchiranData.Width + diffWidth
                .Left = 20
            Else
                ' Narrow window: sizes stay the same and the base scrolls.
                .Left = 10
            End If

            ' A short window shrinks the sheet to the base height less 40, and the grid shrinks by
            ' the same number of pixels.
            If pnlBase.Height <= initPnlSheetHeight + 40 Then
                .Height = pnlBase.Height - 40
                dgvISOIchiranData.Height = dgvISOIchiranData.Height - (initPnlSheetHeight - .Height)
            End If

            .Top = (pnlBase.Height - .Height) \ 2

            ' When one margin is at the 10-pixel edge and the other is centred, the centred side
            ' moves 8 pixels back.
            If .Left >= 20 And .Top = 10 Then
                .Left = .Left - 8
            ElseIf .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8
            End If

            ' The shadow is the sheet's size, offset 10 pixels right and down.
            With pnlShadow
                .Size = pnlSheet.Size
                .Left = pnlSheet.Left + 10
                .Top = pnlSheet.Top + 10
            End With

        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centred across the sheet's width, or placed at 20 if it is wider than
            ' the sheet. Its backing panel is offset 5 pixels from it.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Builds one unsortable, centred, wrapping text column per ColCode entry, then computes
    ''' DgvWidth from the visible columns. Errors are swallowed after the cursor is reset.
    ''' </summary>
    Private Sub InitDgvISOIchiranData()
        Dim clmNo As Integer
        Dim clmWk As DataGridViewTextBoxColumn

        Try
            Cursor.Current = Cursors.WaitCursor

            dgvISOIchiranData.AutoGenerateColumns = False
            dgvISOIchiranData.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvISOIchiranData.ColumnHeadersHeight = 70
            ' With user row deletion off, rows are removed only through the delete-row command,
            ' which protects the input row.
            dgvISOIchiranData.AllowUserToDeleteRows = False
            dgvISOIchiranData.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            dgvISOIchiranData.RowHeadersWidth = 55
            dgvISOIchiranData.EnableHeadersVisualStyles = False
            dgvISOIchiranData.GridColor = Color.Black
            dgvISOIchiranData.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            dgvISOIchiranData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            ' The grid's built-in copy leaves out header text.
            dgvISOIchiranData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            For clmNo = 0 To MaxColNum - 1
                clmWk = New DataGridViewTextBoxColumn
                With clmWk
                    .DataPropertyName = ColCode(clmNo)
                    ' The column name is the ColCode value, and the paste and copy Select Case
                    ' branches match on that value.
                    .Name = ColCode(clmNo)
                    .HeaderText = GetISOIchiranColName(ColCode(clmNo), PrefCode)
                    .Width = GetISOIchiranColWidth(ColCode(clmNo), PrefCode)
                    ' The code-0 column is hidden. dgvGetClipboard and dgvPaste check its
                    ' visibility.
                    If ColCode(clmNo) = 0 Then
                        .Visible = False
                    End If

                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End With
                dgvISOIchiranData.Columns.Add(clmWk)

                ' The two date columns, codes 7 and 8, get a fixed width.
                If ColCode(clmNo) = 7 OrElse ColCode(clmNo) = 8 Then
                    dgvISOIchiranData.Columns(dgvISOIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                End If
            Next

            With dgvISOIchiranData
                ' DgvWidth is the row header width plus the visible column widths plus 20. For
                ' example, 55 plus 100, 200 and 150 gives 525.
                DgvWidth = .RowHeadersWidth

                For clmNo = 0 To .Columns.Count - 1
                    If .Columns(clmNo).Visible = True Then
                        DgvWidth = DgvWidth + .Columns(clmNo).Width
                    End If
                Next

                DgvWidth = DgvWidth + 20
            End With

            ' Places the date label 10 pixels above the grid.
            lblDateInfo.Top = dgvISOIchiranData.Top - lblDateInfo.Height - 10

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
