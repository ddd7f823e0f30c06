' Drives an editing form for a customer's list of business offices, kept in a DataGridView where
' row 0 is always the main office and the rows below it are the other offices. Before the form is
' shown, callers must set the customer ID and give the column layout to GetColCode, because Load
' builds the grid columns from ColCode and MaxColNum and then reads the data. Menu items, toolbar
' buttons and context-menu items for the same action share one handler. Each handler that changes
' rows sets bEdit, and Print and Preview check bEdit to offer a save first. CellPainting and
' cellJudge mark the same cells, so the cells shown as blank and grey are also the read-only ones.
Partial Public Class frmKakuninSofuH26
    Inherits System.Windows.Forms.Form

#Region " PROPERTY "
    ''' <summary>
    ''' Write-only input; CustID must be set before the form loads, because Load passes it to the
    ''' date conversion and to the print-setting read, and the print handlers copy it into
    ''' PrintCustID.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Int64
        Set(ByVal Value As Int64)
            CustID = Value
        End Set
    End Property
    Public WriteOnly Property SetPrefCode() As Int64
        Set(ByVal Value As Int64)
            PrefCode = Value
        End Set
    End Property
#End Region

#Region " FORM EVENT "
    ''' <summary>
    ''' Runs the setup in a fixed order: grid columns first, then menus and combos, then date
    ''' conversion, field normalisation, office data, display and print settings. Any exception from
    ''' these steps shows a message and closes the form.
    ''' </summary>
    Private Sub frmKakuninSofuH26_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' bLoad stays True while the records are read and is cleared just before the grid is
            ' filled, so showEigyousyoData and the steps after it run with bLoad False.
            bLoad = True
            bEdit = False

            ' Shrinks the form to fit the primary screen's working area. For example, a
            ' 1400-pixel-wide form on a 1280-pixel working area becomes 1280 wide; a smaller form
            ' is left unchanged.
            Dim rectWorkingArea As Rectangle = Screen.PrimaryScreen.WorkingArea()
            If Me.Width > rectWorkingArea.Width Then
                Me.Width = rectWorkingArea.Width
            End If
            If Me.Height > rectWorkingArea.Height Then
                Me.Height = rectWorkingArea.Height
            End If

            '初期化
            InitDgvEigyousyoData()
            InitMnu()
            InitTlb()
            InitContMnu()
            InitCboMinCode()
            Call InitCboPrtSubmitDate(cboPrtShinseiDate)

            '********************************************************************
            '   OS日付⇒和暦変換
            '********************************************************************
            Using frm As New ConvertErrorDate
                ' Converts the stored dates in both confirmation-document tables for this
                ' customer, so CustID has to be assigned before these calls.
                frm.CustID = CustID
                frm.ConvertDate(tblName_KAKUNINSOFULIGHT_MAIN)       '確認書類一覧
                frm.ConvertDate(tblName_KAKUNINSOFULIGHT_SUB)        '確認書類一覧（個別に受け渡し）
            End Using

            '附2 許可済通知書等(届出完了通知等)の年月日, No
            With txtPmtYear
                ' Keeps the year field as a two-digit number: "5" becomes "05", while "120", "-1"
                ' or non-numeric text are cleared to blank.
                If (Not IsNumeric(.Text)) OrElse (CInt(.Text) < 0) OrElse (CInt(.Text) > 99) Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("00")
                End If
            End With
            With txtPmtNo
                ' The range test uses the rounded Double, and a valid value is padded to six
                ' digits: "42" becomes "000042", and "1234567" is cleared.
                If (Not IsNumeric(.Text)) OrElse (Math.Round(CDbl(.Text)) < 0) OrElse (Math.Round(CDbl(.Text)) > 999999) Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("000000")
                End If
            End With

            '営業所データ 主たる営業所データ読込
            If Not LoadMainEigyoshoData() Then
                '失敗
                Call MessageBox.Show("営業所のデータ（表外部分）を読み込めませんでした。　", _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '営業所データ 従たる営業所データ読込
            ReDim Preserve SubEigyoshoRec(EigyoshoNum)  '配列の要素数を増やす
            ' The ReDim above gives SubEigyoshoRec EigyoshoNum + 1 slots (indices 0 to
            ' EigyoshoNum). Each slot is reset to defaults before LoadSubEigyoshoData runs, so if
            ' that load fails the slots hold default records.
            For i As Integer = 0 To EigyoshoNum
                SetDefaultEigyoshoDataRec(SubEigyoshoRec(i))  '初期化
            Next i
            If Not LoadSubEigyoshoData() Then
                '失敗 
                Call MessageBox.Show("営業所のデータ（表部分）を読み込めませんでした。　", _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Cleared before the display step, so filling the grid runs with bLoad False.
            bLoad = False

            '営業所データ表示
            Call showEigyousyoData()

            '申請日の印刷設定を読込
            If Not LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then
                '失敗
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '成功
                '-> 例表示
                SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, _
                                        cboPrtShinseiDate.SelectedIndex)
            End If

            '営業所データ表示行数が1の場合、営業所マスタを読み込む 
            If dgvEigyousyoData.Rows.Count <= 1 AndAlso _
                MstEigyoNum > 0 Then
                ' Fallback: when the grid holds no more than the main-office row and the office
                ' master has entries, the rows are taken from the master instead.
                LoadEigyoMstData()
            End If

        Catch ex As Exception
            ' On failure both flags are reset; bEdit is set to False before Close, so the form
            ' closes marked as unedited.
            bLoad = False
            MessageBox.Show("画面の初期化中にエラーが発生しました。　" & vbCrLf & ex.Message, _
                    "初期化", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try

    End Sub

    '列にコードをセット
    Private Function cellJudge(ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Boolean
        'データ列
        If (columnIndex = 3 And rowIndex > 0) Or _
            (columnIndex = 4 And rowIndex = 0) Then
            ' cellJudge returns True, which callers use as ReadOnly, for column 2 on every row and
            ' for four more cells. Column 3 on rows below the main office and column 4 on row 0
            ' are greyed with AppWorkspace; column 1 on row 0 gets the Control colour. For
            ' example, (3,0) returns False but (4,0) returns True.
            dgvEigyousyoData(columnIndex, rowIndex).Style.BackColor = SystemColors.AppWorkspace
            Return True
        ElseIf columnIndex = 2 Or _
            (columnIndex = 1 And rowIndex = 0) Then
            dgvEigyousyoData(columnIndex, rowIndex).Style.BackColor = SystemColors.Control
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sets the grid's column layout; InitDgvEigyousyoData reads MaxColNum and ColCode during Load,
    ''' so this must be called before the form is shown.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            'DataGridViewColumnのIndex値をセット
            '※列の追加、削除等を容易にする為、列の定数仮運用）
            MaxColNum = count
            ' ReDim gives count + 1 slots, and only the first count are copied. For example, count
            ' 5 fills ColCode(0) to ColCode(4) and leaves ColCode(5) at 0. If iColCode has fewer
            ' than count items, the exception is swallowed and the remaining slots stay 0.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Custom painting runs in three independent steps: the right border of column 1 is removed,
    ''' cells that cellJudge treats as read-only are drawn blank, and row headers are numbered.
    ''' </summary>
    Private Sub dgvEigyousyo_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvEigyousyoData.CellPainting
        If (e.ColumnIndex = 1 Or (e.RowIndex = -1 And e.ColumnIndex = 1)) Then       '制御欄,ColCode(1)
            '右の境界線を無くす
            e.AdvancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
        End If

        '最終行を追加行とする為の処理
        If (e.ColumnIndex = 3 And (e.RowIndex > 0 And e.RowIndex < dgvEigyousyoData.RowCount)) Or _
            (e.ColumnIndex = 4 And e.RowIndex = 0) Then
            ' These are the same cells that cellJudge greys out. Only the background and border
            ' are painted and Handled is set, so their value is never drawn and the cells look
            ' empty even when they hold data.
            Dim bSelected As Boolean = _
            ((e.State And DataGridViewElementStates.Selected) = _
            DataGridViewElementStates.Selected)  '選択されているセルを描画するときはTrue
            e.PaintBackground(e.CellBounds, bSelected)  '背景、境界線などは、基本クラスで描画
            e.Handled = True '終了
        End If

        ' Row headers are painted normally, then overlaid with the 1-based row number,
        ' right-aligned inside a rectangle inset by 2 pixels. Row index 0 shows "1".
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            Using b As New SolidBrush(e.CellStyle.BackColor)
                Try
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                    '描画する文字列の長方形を決定する
                    Dim textRect As Rectangle = e.CellBounds
                    textRect.Inflate(-2, -2)
                    ' 文字列を描画する
                    TextRenderer.DrawText(e.Graphics, _
                       (e.RowIndex + 1).ToString(), _
                       e.CellStyle.Font, textRect, _
                       e.CellStyle.ForeColor, _
                       TextFormatFlags.Right Or _
                       TextFormatFlags.VerticalCenter)

                    ' While row 0's header is painted, the top-left corner box is also filled with
                    ' the row header's back colour, using the brush created above.
                    If e.RowIndex = 0 Then
                        'データグリッドビューの左上の四角に色を付ける
                        Dim rcHdr2 As New Rectangle(2, 2, dgvEigyousyoData.RowHeadersWidth - 2, _
                            dgvEigyousyoData.ColumnHeadersHeight - 2)
                        e.Graphics.FillRectangle(b, rcHdr2)
                    End If

                    '描画が完了したことを知らせる
                    e.Handled = True
                Catch ex As Exception
                End Try
            End Using
        End If

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' Commits the cell still being edited, so SaveData sees the value currently in the editor.
        dgvEigyousyoData.EndEdit()
        SaveData()
    End Sub

    ''' <summary>
    ''' Commits the current edit, offers to save when bEdit is set, then hands this form and CustID
    ''' to PrintPreview through shared variables.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click


        dgvEigyousyoData.EndEdit()

        '編集済の場合、印刷の前に保存確認
        If bEdit Then
            ' No goes on to print without saving, and Cancel or a failed save stops printing.
            Dim rslt As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If rslt = DialogResult.Yes Then
                If Not SaveData() Then
                    '保存失敗→印刷中止
                    Exit Sub
                End If
            ElseIf rslt = DialogResult.Cancel Then
                '印刷中止
                Exit Sub
            End If
        End If

        '印刷
        PrintRootForm = Me
        ' PrintRootForm and PrintCustID must be set before PrintPreview is called. The first
        ' argument is True here and False in the preview handler; the other arguments are the
        ' same.
        PrintCustID = CustID
        PrintPreview(True, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)

    End Sub

    ''' <summary>
    ''' Same save prompt as Print, with the same outcomes: No shows the preview without saving, and
    ''' a failed save also stops it.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        dgvEigyousyoData.EndEdit()

        '編集済の場合、プレビューの前に保存確認
        If bEdit Then
            ' Cancel stops the preview.
            Dim rslt As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If rslt = DialogResult.Yes Then
                If Not SaveData() Then
                    '保存失敗→印刷中止
                    Exit Sub
                End If
            ElseIf rslt = DialogResult.Cancel Then
                '印刷中止
                Exit Sub
            End If
        End If

        '印刷
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)

    End Sub
    ''' <summary>
    ''' Inserts as many blank office rows as the selection spans, placed above the top selected row,
    ''' and never above the main-office row.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contMnuInsertRow.Click, mnuEditInsertRow.Click, tlbBtnInsertRow.Click
        Dim iSelTopRow As Integer
        Dim iSelBtmRow As Integer
        Dim i As Integer
        Dim j As Integer
        Dim iSelRowNum As Integer

        Try
            If dgvEigyousyoData.CurrentCell Is Nothing Then
                System.Windows.Forms.MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Returns the number of selected rows and fills in the top and bottom selected row
            ' indices, which set the insert position and how many times the loop runs.
            iSelRowNum = CountSelectedRows(dgvEigyousyoData, iSelTopRow, iSelBtmRow)

            ' Row 0 is the main office, so a selection starting there is shifted down one. For
            ' example, selecting rows 0 to 1 inserts two rows at index 1, below the main office.
            If iSelTopRow = 0 Then 'ヘッダー選択状態
                iSelTopRow = iSelTopRow + 1
                iSelBtmRow = iSelBtmRow + 1
            End If
            With dgvEigyousyoData
                For i = iSelTopRow To iSelBtmRow
                    ' Every insert uses the same index, pushing the row inserted just before it
                    ' down. Selecting rows 2 to 4 therefore adds three new rows at 2 to 4 and
                    ' moves the old rows to 5 to 7.
                    dgvEigyousyoData.Rows.Insert(iSelTopRow)
                    ' Each new row starts with every cell False and read-only state from
                    ' cellJudge; then column 0 is checked, column 1 is emptied and column 2 gets
                    ' the office label. Because the index is at least 1 here, only the column 2
                    ' and column 3 read-only rules apply.
                    For j = 0 To MaxColNum - 1
                        '初期値セット
                        dgvEigyousyoData(j, iSelTopRow).Value = False
                        '読取専用セットを解除
                        dgvEigyousyoData(j, iSelTopRow).ReadOnly = cellJudge(j, iSelTopRow)
                    Next
                    dgvEigyousyoData(0, iSelTopRow).Value = True
                    dgvEigyousyoData(1, iSelTopRow).Value = ""
                    dgvEigyousyoData(2, iSelTopRow).Value = "営業所"
                Next

                ' Moves the current cell up by the number of selected rows, clamped at row 0.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, Math.Max(0, .CurrentCell.RowIndex - iSelRowNum))

            End With
            bEdit = True

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Appends as many new rows at the end of the grid as there are selected rows. Each new row is
    ''' initialised like an inserted row, using the last row index.
    ''' </summary>
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, contMnuAddRow.Click, mnuEditAddRow.Click, tlbBtnAddRow.Click

        Dim iSelTopRow As Integer
        Dim iSelBtmRow As Integer
        Dim i As Integer
        Dim iSelRowNum As Integer

        Try
            If dgvEigyousyoData.CurrentCell Is Nothing Then
                System.Windows.Forms.MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            iSelRowNum = CountSelectedRows(dgvEigyousyoData, iSelTopRow, iSelBtmRow)

            For i = 0 To iSelRowNum - 1
                With dgvEigyousyoData
                    ' The new row is always the last one, so Rows.Count - 1 addresses it in the
                    ' loop below.
                    .Rows.Add()
                    For j As Integer = 0 To MaxColNum - 1
                        '初期値セット
                        dgvEigyousyoData(j, .Rows.Count - 1).Value = False
                        '読取専用セットを解除
                        dgvEigyousyoData(j, .Rows.Count - 1).ReadOnly = cellJudge(j, .Rows.Count - 1)
                    Next
                    dgvEigyousyoData(0, .Rows.Count - 1).Value = True
                    dgvEigyousyoData(1, .Rows.Count - 1).Value = ""
                    dgvEigyousyoData(2, .Rows.Count - 1).Value = "営業所"
                End With
            Next
            bEdit = True

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected rows after an OK/Cancel confirmation. The main-office row 0 can never
    ''' be removed; AllowUserToDeleteRows is off, so this handler is the only path.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click, contMnuDeleteRow.Click, mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click

        Dim iSelEndRow As Integer = If(dgvEigyousyoData.CurrentCell Is Nothing, -1, dgvEigyousyoData.CurrentCell.RowIndex)
        Dim iSelTopRow As Integer
        Dim iSelBtmRow As Integer
        Dim str As String
        Dim i As Integer

        Try
            If dgvEigyousyoData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If

            CountSelectedRows(dgvEigyousyoData, iSelTopRow, iSelBtmRow)

            ' A bottom index of 0 means the selection covers only the main-office row, so nothing
            ' is asked or deleted.
            If iSelBtmRow = 0 Then
                '主たる営業所
                str = "主たる営業所行は削除できません"
                MessageBox.Show(str, "行の削除", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            ElseIf iSelTopRow = iSelBtmRow Then
                '選択単一行
                str = iSelTopRow + 1 & "行目のデータを削除します。よろしいですか？　"
            Else
                '選択複数行
                str = iSelTopRow + 1 & "行目から" & iSelBtmRow + 1 & "行目までのデータを削除します。よろしいですか？　"
            End If

            If Not MessageBox.Show(str, "行の削除", _
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                Exit Try
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Rows are removed from the bottom up, so removing a row does not shift the indices of
            ' rows still to be removed.
            For i = iSelBtmRow To iSelTopRow Step -1
                ' If the selection includes row 0, the rows below it have already been removed
                ' when this branch is reached. For example, selecting 0 to 2 removes rows 2 and 1,
                ' then shows the message and stops, with bEdit already True.
                If i = 0 Then
                    str = "主たる営業所行は削除できません"
                    MessageBox.Show(str, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                Else
                    dgvEigyousyoData.Rows.RemoveAt(i)
                    bEdit = True
                End If
            Next

            With dgvEigyousyoData
                ' Assigns the current cell again at its position after the removals.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With
            bEdit = True

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Clears the values of the selected cells. Name-type columns get an empty string and every
    ''' other column gets False; nothing is cleared when the current cell is column 1 of the
    ''' main-office row.
    ''' </summary>
    Private Sub dgvDelete(ByRef dgv As DataGridView)
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '制御列かつ主たる行の時は削除しない
            If Not (dgvEigyousyoData.CurrentCell.ColumnIndex = 1 And _
                dgvEigyousyoData.CurrentCell.RowIndex = 0) Then

                Dim dgvc As DataGridViewCell
                For Each dgvc In dgv.SelectedCells
                    ' Columns are matched by their Name, which InitDgvEigyousyoData sets from the
                    ' column code, so this relies on both using the same codes.
                    Select Case dgvEigyousyoData.Columns(dgvc.ColumnIndex).Name
                        Case EigyousyoIchiranColCode.colName
                            dgvc.Value = String.Empty
                        Case EigyousyoIchiranColCode.colNameA
                            dgvc.Value = String.Empty
                        Case Else
                            dgvc.Value = False
                    End Select
                Next
            End If

            dgvEigyousyoData.EndEdit()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds one unbound-style column per entry of ColCode, in order, so the grid's column index i
    ''' corresponds to ColCode(i). MaxColNum must already be set by GetColCode.
    ''' </summary>
    Private Sub InitDgvEigyousyoData()
        Dim MyCheckColumn As DataGridViewCheckBoxColumn
        Dim MyTextColumn As DataGridViewTextBoxColumn

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'DataGridViewプロパティ設定
            With dgvEigyousyoData
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 40
                ' Stops the grid from deleting rows by itself, so deletion goes only through the
                ' delete handler, which protects row 0.
                .AllowUserToDeleteRows = False
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 40
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            End With

            ' Each column is set to not sortable, so users cannot reorder rows and the main office
            ' stays at row 0.
            For i As Integer = 0 To MaxColNum - 1
                '列ヘッダー追加                
                Select Case ColCode(i)
                    ' These six codes become check-box columns and every other code becomes a text
                    ' column. Name and DataPropertyName are both the code turned into text.
                    Case EigyousyoIchiranColCode.colPrint, EigyousyoIchiranColCode.colKeiei, EigyousyoIchiranColCode.colRei3, EigyousyoIchiranColCode.colSennin, EigyousyoIchiranColCode.colEigyousyo, EigyousyoIchiranColCode.colHoken
                        'チェックボックスの項目
                        MyCheckColumn = New DataGridViewCheckBoxColumn
                        With MyCheckColumn
                            .Name = ColCode(i)
                            .HeaderText = GetEigyousyouIchiranColName(ColCode(i))
                            .DataPropertyName = ColCode(i)
                            .Width = GetEigyouIchiranColWidth(ColCode(i))
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            '並べ替え禁止にする
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                        End With

                        dgvEigyousyoData.Columns.Add(MyCheckColumn)

                        'ヘッダーとセルの境目を調整出来ないようにする。
                        If ColCode(i) = 0 Then
                            ' Only the column whose code is 0 can be resized by the user; every
                            ' other column has a fixed width.
                            dgvEigyousyoData.Columns(dgvEigyousyoData.Columns.Count - 1).Resizable = DataGridViewTriState.True
                        Else
                            dgvEigyousyoData.Columns(dgvEigyousyoData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                        End If
                    Case Else
                        MyTextColumn = New DataGridViewTextBoxColumn
                        With MyTextColumn
                            .DataPropertyName = ColCode(i)
                            .Name = ColCode(i)
                            .HeaderText = GetEigyousyouIchiranColName(ColCode(i))
                            .Width = GetEigyouIchiranColWidth(ColCode(i))
                            .SortMode = DataGridViewColumnSortMode.NotSortable
                            ' Text cells accept at most 20 characters.
                            .MaxInputLength = 20
                        End With

                        dgvEigyousyoData.Columns.Add(MyTextColumn)

                        dgvEigyousyoData.Columns(dgvEigyousyoData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                End Select
            Next

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets menu icons from the shared image list on frmIcon. The toolbar and context-menu setups
    ''' below use the same keys, so one action shows the same icon everywhere.
    ''' </summary>
    Private Sub InitMnu()

        Dim imgList As ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256
            ' Looking up a key that is not in the ImageList gives Nothing, which leaves that item
            ' without an image. Any exception is swallowed.
            mnuFileSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgList.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            mnuEditInsertRow.Image = imgList.Images("IDM_MNUINSROW")
            mnuEditAddRow.Image = imgList.Images("IDM_MNUINSADDROW")
            mnuEditDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")
            imgList = Nothing
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets the toolbar button icons from the same image list and keys as the menu items.
    ''' </summary>
    Private Sub InitTlb()

        Dim imgList As ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256
            tlbBtnExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgList.Images("IDM_MNUFILEPREV")
            tlbBtnInsertRow.Image = imgList.Images("IDM_MNUINSROW")
            tlbBtnAddRow.Image = imgList.Images("IDM_MNUINSADDROW")
            tlbBtnDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")
            imgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets icons for the three row commands on the grid's context menu.
    ''' </summary>
    Private Sub InitContMnu()

        Dim imgList As ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256
            contMnuInsertRow.Image = imgList.Images("IDM_MNUINSROW")
            contMnuAddRow.Image = imgList.Images("IDM_MNUINSADDROW")
            contMnuDeleteRow.Image = imgList.Images("IDM_MNUEDITDELROW")
            imgList = Nothing
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills the permit-authority combo with a fixed list. DropDownList style allows only listed
    ''' entries, and up to 16 show at once.
    ''' </summary>
    Sub InitCboMinCode()
        ' Any failing line is skipped and the rest still run, until On Error GoTo 0 restores
        ' normal error handling.
        On Error Resume Next

        'ドロップダウンリストに変更
        Me.cboMinCode.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboMinCode.MaxDropDownItems = 16
        With Me.cboMinCode.Items
            .Clear()
            ' Index 0 is the national minister; indices 1 to 47 follow the standard prefecture
            ' code order, so index n is the prefecture with code n (1 Hokkaido to 47 Okinawa).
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


End Class
