Option Strict Off
Option Explicit On

Partial Public Class frmNensyo
    Inherits System.Windows.Forms.Form

#Region "列名・職員名簿の添字"
    '列名（列コードの文字列）
    Private Const COL_PRINT As String = "0"                 '印刷
    ''' <summary>
    ''' COL_NO and COL_NAME both hold "1", so either constant matches the same column name in a
    ''' Select Case.
    ''' </summary>
    Private Const COL_NO As String = "1"                    '氏名
    Private Const COL_NAME As String = "1"                  '氏名
    Private Const COL_JUSHO As String = "2"                 '住所
    Private Const COL_SEIYAKU As String = "3"               '誓約日
    Private Const COL_JYOKIN As String = "4"                '常勤開始日
    Private Const COL_EIGYO As String = "5"                 '営業所名
    ''' <summary>
    ''' Each constant is a column code written as text, the same form InitDgvYakuNameData gives each
    ''' column's Name, so handlers compare them against Columns(...).Name.
    ''' </summary>
    Private Const COL_YAKU_TYPE As String = "7"             '役員区分
    Private Const COL_YAKU_SEIYAKU As String = "8"          '役員等の誓約日
    Private Const COL_YAKU_ADDR As String = "9"             '役員等の住所
    Private Const COL_YAKU_NAME As String = "10"            '役員等の氏名

    '職員名簿（ShokuinRec）の Namae / Bunrui の添字
    Private Const EIGYO_KEIEI_SEI As Integer = 0            '氏
    Private Const EIGYO_KEIEI_MEI As Integer = 1            '名
    Private Const EIGYO_SENNIN_FLAG As Integer = 1          '専任技術者
    Private Const EIGYO_KEIEI_FLAG As Integer = 3           '経営業務の管理責任者
    Private Const EIGYO_HAIGYO_FLAG As Integer = 9          '除外
    Private Const EIGYO_HAIGYO_DATE As Integer = 10         '除外日
    Private Const EIGYO_REISANJYO_FLAG As Integer = 12      '令3条使用人
#End Region

    '列コードの設定
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' Needs to run before Load, since InitDgvYakuNameData builds the grid columns from
        ' MaxColNum and ColCode. Any exception is swallowed. MaxColNum keeps the new count, and
        ' ColCode keeps only the entries copied so far.
        Try
            MaxColNum = count
            ' ReDim without Preserve drops earlier codes and makes count + 1 slots. For example,
            ' count 5 copies indexes 0 to 4 and leaves ColCode(5) at 0.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#Region "メニュー・ツールバー・シートの初期化"
    Private Sub InitMnu()
        Try
            ' One Try covers the whole list, so an exception partway leaves every later menu item
            ' without its image.
            Dim imgLst As ImageList = frmIcon.imglstMain256
            mnuFileSave.Image = imgLst.Images.Item("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgLst.Images.Item("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgLst.Images.Item("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgLst.Images.Item("IDM_MNUFILEEXIT")
            mnuEditCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")
            mnuEditCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")
            mnuEditAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitTlb()
        Try
            ' The toolbar buttons reuse the menu's image keys, so each button matches its menu
            ' item.
            Dim imgLst As ImageList = frmIcon.imglstMain256
            tlbBtnExit.Image = imgLst.Images.Item("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgLst.Images.Item("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgLst.Images.Item("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgLst.Images.Item("IDM_MNUFILEPREV")
            tlbBtnCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")
            tlbBtnCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")
            tlbBtnPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")
            tlbBtnDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")
            tlbBtnInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")
            tlbBtnAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")
            tlbBtnDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitContMnu()
        Try
            ' The context menu has only the editing commands, with the same images as the Edit
            ' menu.
            Dim imgLst As ImageList = frmIcon.imglstMain256
            contMnuCut.Image = imgLst.Images.Item("IDM_MNUEDITCUT")
            contMnuCopy.Image = imgLst.Images.Item("IDM_MNUEDITCOPY")
            contMnuPaste.Image = imgLst.Images.Item("IDM_MNUEDITPASTE")
            contMnuDelete.Image = imgLst.Images.Item("IDM_MNUEDITDEL")
            contMnuInsertRow.Image = imgLst.Images.Item("IDM_MNUINSROW")
            contMnuAddRow.Image = imgLst.Images.Item("IDM_MNUINSADDROW")
            contMnuDeleteRow.Image = imgLst.Images.Item("IDM_MNUEDITDELROW")
        Catch ex As Exception
        End Try
    End Sub

    '画柄用の初期化（表の幅に合わせてシートを置き、最大化時の位置を覚える）
    Private Sub InitPnlSheet()
        ' The designer size is read before anything is resized. The width and height branches
        ' below measure growth or shrinkage against these values.
        Dim iPnlSheetWidth As Integer = Me.pnlSheet.Width
        Dim iPnlSheetHeight As Integer = Me.pnlSheet.Height
        MaxPnlSheetHeight = iPnlSheetHeight

        Me.pnlBase.Dock = DockStyle.Fill
        ' The form is maximized before pnlBase is measured, so the sheet is laid out for the
        ' maximized base. Resize skips its own placement while bLoad is True.
        Me.WindowState = FormWindowState.Maximized
        Me.pnlBase.AutoScroll = False

        With Me.pnlSheet
            ' The grid is narrower than the base by more than 85 pixels. It keeps DgvWidth, the
            ' sheet widens to at least DgvWidth + 40, and both are centred. For example, DgvWidth
            ' 510, sheet 500 and base 1200 give a sheet of 550, grid Left 20 and sheet Left 325.
            If Me.pnlBase.Width > DgvWidth + 85 Then
                Me.dgvNensyoData.Width = DgvWidth
                If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40
                Me.dgvNensyoData.Left = (.Width - DgvWidth) \ 2
                .Left = (Me.pnlBase.Width - .Width) \ 2
            ElseIf Me.pnlBase.Width > iPnlSheetWidth + 40 Then
                .Width = Me.pnlBase.Width - 40
                Me.dgvNensyoData.Width = Me.dgvNensyoData.Width + (.Width - iPnlSheetWidth)
                .Left = 20
            Else
                .Left = 10
            End If
            ' A base too short for the sheet shrinks the sheet to base height - 40 and the grid by
            ' the same amount. For example, base 700 and sheet 800 give a sheet of 660 and a grid
            ' 140 shorter.
            If Me.pnlBase.Height <= iPnlSheetHeight + 40 Then
                .Height = Me.pnlBase.Height - 40
                Me.dgvNensyoData.Height = Me.dgvNensyoData.Height - (iPnlSheetHeight - .Height)
            End If
            ' After the shrink above, centring always gives Top 20, because the spare height is
            ' exactly 40.
            .Top = (Me.pnlBase.Height - .Height) \ 2
            ' These pull-backs by 8 mirror the Resize handler. For example, Left 10 with Top 20
            ' becomes Top 12.
            If .Left >= 20 And .Top = 10 Then .Left = .Left - 8
            If .Left = 10 And .Top >= 20 Then .Top = .Top - 8

            ' Resize puts the sheet back at this position whenever the form is maximized.
            StartSheetPositionX = .Left
            StartSheetPositionY = .Top
            ' The shadow panel takes the sheet's final size and sits 10 pixels right and below it,
            ' as Resize keeps it.
            Me.pnlShadow.Size = .Size
            Me.pnlShadow.Left = .Left + 10
            Me.pnlShadow.Top = .Top + 10
        End With

        ' The title text is the form's caption, saved by Load before the file name was appended.
        ' It is centred across the sheet width, for example sheet 550 and label 300 give Left 125,
        ' or sits at 20 when the label is wider.
        With Me.lblTitle
            .Text = sDlgTitle
            If Me.pnlSheet.Width > .Width Then
                .Left = (Me.pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' pnlTitleBack is the same size as the title and is offset 5 pixels right and down
            ' from it.
            Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        ' Auto-scroll comes back on only after every position is fixed, as in Resize.
        Me.pnlBase.AutoScroll = True
    End Sub
#End Region

#Region "データ読込"
    '申請日の読込（t12_NENSYO_MAIN）
    Private Function LoadNensyoDataMain() As Boolean
        ' Every return path closes what was opened and releases the PrefCustom lock, with the
        ' recordset first, then the connection, then the lock.
        Dim ds As ADODB.Recordset

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' A result of 0 or less is treated as a failed lock. The user may retry as often as
            ' wanted, and Cancel releases the lock and returns False, which makes Load show its
            ' message.
            If LockPrefCustomMDB() <= 0 Then
                Do
                    If MessageBox.Show("提出先情報に接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop While LockPrefCustomMDB() <= 0
            End If

            ' A failed open still releases the lock taken above.
            If Not OpenDBPrefCustom() Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ds = New ADODB.Recordset
            ' Only UseID 1 or 2 runs the query. Any other value closes the connection, releases
            ' the lock and reports failure.
            GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' The AND clause is appended straight after MakeWHERESection's text, and the
                ' cursor is read-only because rows are only read here.
                ds.Open("SELECT * FROM t12_NENSYO_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '書類の種類が同じ行の申請日を表示
            If Not ds.BOF And Not ds.EOF Then
                ds.MoveFirst()
                Do Until ds.EOF
                    If Not IsDBNull(ds.Fields(tFld_PaperType).Value) AndAlso CLng(ds.Fields(tFld_PaperType).Value) = PaperType Then
                        If Not IsDBNull(ds.Fields(tFld_SubmitDate).Value) AndAlso IsDate2(ds.Fields(tFld_SubmitDate).Value) Then
                            txtSubmitDate.Text = GetWareki(CDate2(ds.Fields(tFld_SubmitDate).Value))
                        End If
                    End If
                    ds.MoveNext()
                Loop
            End If

            ds.Close()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' On any exception the connection is closed and the lock released, and False reaches
            ' Load's message.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '表にデータが入っているか（書類区分と印刷の列は見ない）
    Private Function CheckDataExist() As Boolean
        ' The loop stops at Rows.Count - 2, so the final new-entry row is not checked. A grid with
        ' one row or none returns False. CStr of an empty cell gives "", so empty and blank-only
        ' cells count as no data.
        With dgvNensyoData
            For i As Integer = 0 To .Rows.Count - 2
                For j As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(j).Name
                        ' These columns are skipped because a blank row can still hold a value
                        ' there, such as the "2" that dgvDelete and dgvPaste write for an
                        ' unchecked print cell.
                        Case COL_PRINT, CStr(NensyoColCode.colPaperType)
                        Case Else
                            If Len(Trim(CStr(.Rows(i).Cells(j).Value))) > 0 Then Return True
                    End Select
                Next
            Next
        End With
        Return False
    End Function
#End Region

#Region "編集"
    ''' <summary>
    ''' A ComboBox is not handled here. Only a text box selection or the grid's selected cells are
    ''' cleared.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditDelete.Click, contMnuDelete.Click, tlbBtnDelete.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            DirectCast(Me.ActiveControl, TextBox).SelectedText = ""
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If
    End Sub

    '選択セルの内容を消す（印刷は「しない」に戻す）
    Private Sub dgvDelete()
        ' Print cells go back to "2", the column's FalseValue. The paper-type column is left as it
        ' is, and every other selected cell is emptied. EndEdit commits the changes, and
        ' CellValueChanged then sets bEdit.
        Try
            Cursor.Current = Cursors.WaitCursor
            For Each objCell As DataGridViewCell In dgvNensyoData.SelectedCells
                Select Case dgvNensyoData.Columns(objCell.ColumnIndex).Name
                    Case COL_PRINT
                        objCell.Value = "2"
                    Case CStr(NensyoColCode.colPaperType)
                    Case Else
                        objCell.Value = String.Empty
                End Select
            Next
            dgvNensyoData.EndEdit()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'クリップボードの内容を選択位置から貼り付ける（非表示の列は飛ばす）
    Private Sub dgvPaste()
        Dim row, rowEnd, col, colEnd As Integer
        Dim i, j, k As Integer
        Dim sValue As String
        Dim ar As New ArrayList
        Dim arTmp() As String
        Dim arVal() As String

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Splitting on CRLF leaves an empty last piece when the text ends in a line break.
            ' Only that last piece is dropped when empty. For example, "a<TAB>b<CR><LF>c<CR><LF>"
            ' gives two rows.
            arTmp = Split(Clipboard.GetText, vbCrLf)
            For i = 0 To arTmp.Length - 1
                If i < arTmp.Length - 1 OrElse Len(arTmp(i)) > 0 Then ar.Add(Split(arTmp(i), vbTab))
            Next

            With dgvNensyoData
                ' The paste starts at the first row and first column of the current selection,
                ' whatever its size.
                CountSelectedRows(dgvNensyoData, row, rowEnd)
                CountSelectedColumns(dgvNensyoData, col, colEnd)
                ' Clearing CurrentCell first moves out of any cell being edited before the paste
                ' origin is made current.
                .CurrentCell = Nothing
                .CurrentCell = dgvNensyoData(col, row)

                ' Rows are added until the last pasted row lies above the new-entry row. For
                ' example, origin row 3, 4 clipboard lines and Rows.Count 5 add three rows, so
                ' rows 3 to 6 get data and row 7 stays the new-entry row.
                Do While row + ar.Count > .Rows.Count - 1
                    .Rows.Add()
                Loop

                For i = 0 To ar.Count - 1
                    arVal = ar(i)
                    j = 0
                    ' j is the column offset and k the value index. A hidden column moves j on but
                    ' steps k back, so the same value goes to the next visible column. Values past
                    ' the last column are dropped.
                    For k = 0 To arVal.Length - 1
                        If col + j > .Columns.Count - 1 Then Exit For
                        If .Columns(col + j).Visible Then
                            sValue = arVal(k)
                            'セル中で改行されている値は「"」で囲まれている
                            If sValue.IndexOf(ControlChars.Lf) >= 0 Then
                                sValue = Replace(sValue, vbLf, vbCrLf)
                                If Len(sValue) >= 2 AndAlso sValue.StartsWith("""") AndAlso sValue.EndsWith("""") Then
                                    sValue = Microsoft.VisualBasic.Right(sValue, Len(sValue) - sValue.IndexOf("""") - 1)
                                    sValue = Microsoft.VisualBasic.Left(sValue, sValue.LastIndexOf(""""))
                                    sValue = Replace(sValue, """""", """")
                                End If
                            End If
                            Select Case .Columns(col + j).Name
                                Case COL_PRINT
                                    ' Any non-empty text, such as the "○" dgvGetClipboard writes,
                                    ' checks the print cell, and empty text unchecks it.
                                    dgvNensyoData(col + j, row + i).Value = If(Len(sValue) > 0, "1", "2")
                                Case CStr(NensyoColCode.colSeiyaku), CStr(NensyoColCode.colJyokin), CStr(NensyoColCode.colYakuSeiyaku)
                                    ' Date columns go through ChangeJpDateShort, the same
                                    ' conversion CellEndEdit uses for typed dates.
                                    dgvNensyoData(col + j, row + i).Value = ChangeJpDateShort(sValue)
                                Case CStr(NensyoColCode.colYakuType), CStr(NensyoColCode.colShinType)
                                    ' Text that is not one of the column's items is stored as
                                    ' empty.
                                    If DirectCast(.Columns(col + j), DataGridViewComboBoxColumn).Items.Contains(sValue) Then
                                        dgvNensyoData(col + j, row + i).Value = sValue
                                    Else
                                        dgvNensyoData(col + j, row + i).Value = ""
                                    End If
                                Case Else
                                    dgvNensyoData(col + j, row + i).Value = sValue
                            End Select
                            ' Each pasted cell is marked Selected, so the pasted block shows as
                            ' the selection.
                            dgvNensyoData(col + j, row + i).Selected = True
                        Else
                            k -= 1
                        End If
                        j += 1
                    Next
                Next
            End With

            dgvNensyoData.EndEdit()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' On failure the message shows, and cells pasted before the error keep their new
            ' values.
            MessageBox.Show(ex.Message, "貼り付け", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' One row is inserted at the first selected row for each selected row, pushing the selection
    ''' down. For example, selecting rows 2 to 4 inserts three rows at index 2. The current cell
    ''' then moves to the first new row in the same column.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditInsertRow.Click, contMnuInsertRow.Click, tlbBtnInsertRow.Click
        Dim iFirstRow, iLastRow As Integer
        Try
            If dgvNensyoData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            CountSelectedRows(dgvNensyoData, iFirstRow, iLastRow)
            For i As Integer = iFirstRow To iLastRow
                dgvNensyoData.Rows.Insert(iFirstRow, 1)
            Next
            dgvNensyoData.CurrentCell = dgvNensyoData(dgvNensyoData.CurrentCell.ColumnIndex, iFirstRow)
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditAddRow.Click, contMnuAddRow.Click, tlbBtnAddRow.Click
        Dim iFirstRow, iLastRow As Integer
        Try
            If dgvNensyoData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            CountSelectedRows(dgvNensyoData, iFirstRow, iLastRow)
            ' One row is added for each selected row. Rows.Add places them at the end, before the
            ' new-entry row.
            dgvNensyoData.Rows.Add(iLastRow - iFirstRow + 1)
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditDeleteRow.Click, contMnuDeleteRow.Click, tlbBtnDeleteRow.Click
        Dim iFirstRow, iLastRow As Integer
        Dim sMsg As String
        Try
            If dgvNensyoData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            CountSelectedRows(dgvNensyoData, iFirstRow, iLastRow)
            '新規入力行は削除できない
            If iLastRow = dgvNensyoData.Rows.Count - 1 Then
                If iFirstRow = iLastRow Then
                    MessageBox.Show(iFirstRow + 1 & "行目は新しいデータを入力する行のため削除できません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                iLastRow -= 1
            End If
            If iFirstRow = iLastRow Then
                sMsg = iFirstRow + 1 & "行目のデータを削除します。よろしいですか？　"
            Else
                sMsg = iFirstRow + 1 & "行目から" & iLastRow + 1 & "行目までのデータを削除します。よろしいですか？　"
            End If
            If MessageBox.Show(sMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' RemoveAt keeps the same index because each removal shifts the next row up. For
            ' example, rows 2 to 4 remove index 2 three times.
            For i As Integer = iFirstRow To iLastRow
                dgvNensyoData.Rows.RemoveAt(iFirstRow)
            Next
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a text box or the grid is handled, so Select All does nothing in a ComboBox.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditSelectAll.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            DirectCast(Me.ActiveControl, TextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvNensyoData.SelectAll()
        End If
    End Sub
#End Region

#Region "表のイベント"
    '見出しの文字を中央に、行見出しに行番号を描く
    Private Sub dgvNensyoData_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvNensyoData.CellPainting
        Try
            ' Column headers are painted without their own text, which is then drawn centred both
            ' ways. Row headers are painted in full, and the 1-based row number is drawn
            ' right-aligned within a 2-pixel inset.
            If e.RowIndex < 0 AndAlso e.ColumnIndex >= 0 Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                TextRenderer.DrawText(e.Graphics, CStr(e.Value), e.CellStyle.Font, e.CellBounds, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            ElseIf e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim rct As Rectangle = e.CellBounds
                rct.Inflate(-2, -2)
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rct, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            End If
            ' 印刷のチェックボックスは値（"1"/"2"）から描く（Mono は文字列の値を読まない）
            PaintCheckCell(dgvNensyoData, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Text columns turn the input method on, and date columns turn it off. The panel is then set
    ''' back to the scroll position saved by the Scroll, MouseWheel and ResizeBegin handlers.
    ''' </summary>
    Private Sub dgvNensyoData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNensyoData.CellEnter
        Try
            Select Case dgvNensyoData.Columns(e.ColumnIndex).Name
                Case CStr(NensyoColCode.colName), CStr(NensyoColCode.colJusho), CStr(NensyoColCode.colEigyosyo), CStr(NensyoColCode.colYakuAddr), CStr(NensyoColCode.colYakuName)
                    dgvNensyoData.ImeMode = ImeMode.Hiragana
                Case CStr(NensyoColCode.colSeiyaku), CStr(NensyoColCode.colJyokin), CStr(NensyoColCode.colYakuSeiyaku)
                    dgvNensyoData.ImeMode = ImeMode.Off
            End Select
            Me.pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvNensyoData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvNensyoData.CellBeginEdit
        ' sOldDate is shared with the submit-date box. Here it holds the cell text from before the
        ' edit, or "" for an empty cell, so CellEndEdit can put it back.
        sOldDate = CStr(dgvNensyoData(e.ColumnIndex, e.RowIndex).Value)
        ' 印刷のチェックボックスは今のチェックから編集を始める（押すとこれが切り替わる）
        BeginEditCheckCell(dgvNensyoData, e)
    End Sub

    '日付の列は和暦に直す（読めなければ元に戻す）
    Private Sub dgvNensyoData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNensyoData.CellEndEdit
        Try
            Select Case dgvNensyoData.Columns(e.ColumnIndex).Name
                Case CStr(NensyoColCode.colSeiyaku), CStr(NensyoColCode.colJyokin), CStr(NensyoColCode.colYakuSeiyaku)
                    With dgvNensyoData(e.ColumnIndex, e.RowIndex)
                        ' An empty date cell stays empty. Text that ChangeJpDateShort cannot
                        ' convert is replaced by the value saved in CellBeginEdit.
                        If Len(CStr(.Value)) > 0 Then
                            .Value = ChangeJpDateShort(CStr(.Value))
                            If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                        End If
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvNensyoData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNensyoData.CellDoubleClick
        Try
            ' Header double-clicks are ignored. EndEdit commits typed text first, so SelectDate
            ' starts from the cell's current value.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Select Case dgvNensyoData.Columns(e.ColumnIndex).Name
                Case CStr(NensyoColCode.colSeiyaku), CStr(NensyoColCode.colJyokin), CStr(NensyoColCode.colYakuSeiyaku)
                    dgvNensyoData.EndEdit()
                    With dgvNensyoData(e.ColumnIndex, e.RowIndex)
                        .Value = ConvertToDateFromNumShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvNensyoData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNensyoData.CellClick
        ' A click on the column header row commits any cell still being edited.
        If e.RowIndex < 0 Then dgvNensyoData.EndEdit()
    End Sub

    Private Sub dgvNensyoData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvNensyoData.CellValueChanged
        ' Values written while bLoad is True, during Load, do not mark the data as edited.
        If Not bLoad Then bEdit = True
        ' 確定した True/False は "1"/"2" に戻す
        KeepCellValue(dgvNensyoData, e)
    End Sub

    Private Sub dgvNensyoData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvNensyoData.EditingControlShowing
        Try
            ' Editing controls can be reused between cells, so the handler is removed before it is
            ' added. This keeps it attached only once.
            RemoveHandler e.Control.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
            AddHandler e.Control.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
        Catch ex As Exception
        End Try
    End Sub

    '編集中の Enter は右のセルへ
    Private Sub dgvEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        ' Enter is left alone while a combo list is open, so it picks the item. Otherwise, on any
        ' row but the last, Up takes the grid back up a row, and Tab then moves right.
        If e.KeyCode = Keys.Enter And Not e.Shift Then
            If TypeOf sender Is ComboBox AndAlso DirectCast(sender, ComboBox).DroppedDown Then Exit Sub
            With dgvNensyoData
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then System.Windows.Forms.SendKeys.Send("{Up}")
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End With
        End If
    End Sub

    Private Sub dgvNensyoData_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvNensyoData.SelectionChanged
        ' DispCell runs on every selection change, including those made by paste and row commands.
        DispCell(dgvNensyoData)
    End Sub

    Private Sub dgvNensyoData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvNensyoData.KeyDown
        Select Case e.KeyCode
            ' Delete clears the selected cells. Backspace clears them and then starts editing the
            ' current cell. Enter without Shift moves right through MoveCellRight instead of down.
            Case Keys.Delete
                dgvDelete()
                e.Handled = True
            Case Keys.Back
                dgvDelete()
                If dgvNensyoData.CurrentCell IsNot Nothing Then dgvNensyoData.BeginEdit(True)
                e.Handled = True
            Case Keys.Enter
                If Not e.Shift Then
                    MoveCellRight(dgvNensyoData)
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub dgvNensyoData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvNensyoData.Leave
        ' Leaving the grid commits any edit, so save and close see it, and clears the current
        ' cell.
        dgvNensyoData.EndEdit()
        dgvNensyoData.CurrentCell = Nothing
    End Sub
#End Region

End Class
