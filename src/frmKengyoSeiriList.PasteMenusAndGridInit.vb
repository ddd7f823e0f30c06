' Handles editing, file commands and layout for a form with three amount grids (Uriage, Hiyo and
' Kanko). The editing commands are tab-separated clipboard paste, clearing the selected cells and
' select all; the file commands are save, print and preview. It also sets menu and toolbar icons,
' places the sheet panel and builds the grid columns. Paste and delete write straight into the
' grid cells, and in the Hiyo grid both keep rows 4 to 9 and 26 of the column whose code is 2.
' Delete then reruns the auto-sums. Save, print and preview first call EndEdit on all three grids
' so a cell still being typed is committed, and print and preview offer to save first while bEdit
' is set.
Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    '顧問先ID

    'コンボボックスリストカラム最大数（各区分）

#Region "クリップボードから貼付け"
    '****************************************************************************************
    '関数名　：dgvPaste
    '
    '処理    ：クリップボードから貼付け
    '****************************************************************************************
    Private Sub dgvPaste(ByRef dgv As DataGridView)
        Dim RowCnt As Integer
        Dim ColCnt As Integer
        ' CntRow and CntCol are filled by the two counting helpers below and then used as the row
        ' and column of the top-left cell where pasting starts.
        Dim CntRow As Integer
        Dim CntCol As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            With dgv
                'クリップボードからデータを配列に読込み
                Dim c As String = Clipboard.GetText()
                ' Rows are split on CRLF only, so a lone LF stays inside its row string and is
                ' handled per cell below.
                Dim line() As String = Split(c, vbCrLf)
                Dim cells() As String

                'クリップボードのデータ行列数をカウント(貼付け先を超える場合)
                Dim myRowsArr As New ArrayList()
                For i As Integer = 0 To line.Length - 1
                    '最終行が改行のみの場合は除く
                    If i < line.Length - 1 OrElse Len(line(i)) > 0 Then
                        cells = Split(line(i), vbTab)

                        '配列に追加
                        myRowsArr.Add(cells)

                    End If
                Next i
                CountSelectedRows(dgv, CntRow, RowCnt)
                CountSelectedColumns(dgv, CntCol, ColCnt)
                '選択範囲の左上から順に代入
                .CurrentCell = Nothing
                ' The grid indexer takes (column, row), so this moves the current cell to the
                ' paste origin.
                .CurrentCell = dgv(CntCol, CntRow)
                For i As Integer = 0 To myRowsArr.Count - 1
                    ' Rows and columns past the grid's edge are dropped, not added. The grids are
                    ' set up with AllowUserToAddRows off.
                    If CntRow + i > .Rows.Count - 1 Then Exit For
                    Dim arr() As String = myRowsArr(i)
                    For j As Integer = 0 To arr.Length - 1
                        If CntCol + j > .Columns.Count - 1 Then Exit For
                        '改行がある場合は、ダブルクォーテーションを取り除く
                        Dim s As String = arr(j)
                        ' A cell holding a line break is treated as a quoted value. For the text
                        ' "a", LF, "b" inside quotes, the LF becomes CRLF, everything up to the
                        ' first quote and from the last quote on is cut, and each doubled quote
                        ' becomes one quote. The result is a, CRLF, b.
                        If s.IndexOf(ControlChars.Lf) >= 0 Then
                            s = Replace(s, vbLf, vbCrLf)
                            If s.IndexOf("""") < s.LastIndexOf("""") Then
                                s = Strings.Right(s, Len(s) - s.IndexOf("""") - 1)
                                s = Strings.Left(s, s.LastIndexOf(""""))
                                s = Replace(s, """""", """")
                            End If
                        End If
                        ' Comparing by Name rather than by reference picks out the Hiyo grid
                        ' whichever grid was passed in.
                        If dgv.Name = dgvHiyoKubunData.Name Then
                            Select Case .Columns(CntCol + j).Name
                                ' Column names hold the numeric codes set at init, so code 2
                                ' becomes "2" and the Cases match by code, not by
                                ' position. In the Hiyo grid, code 2 is the text column. Pasted
                                ' text goes in as is, except on row indexes 4 to 9 and 26, which
                                ' keep their current value.
                                Case HiyoKubunColCode.colKankoKamoku
                                    If (CntRow + i >= 4 And CntRow + i < 10) Or CntRow + i = 26 Then
                                    Else
                                        dgv(CntCol + j, CntRow + i).Value = s
                                    End If
                                Case HiyoKubunColCode.colKingaku
                                    ' Rows 6 and 8 of the amount column are always blanked,
                                    ' whatever was pasted.
                                    If CntRow + i = 6 Or CntRow + i = 8 Then
                                        dgv(CntCol + j, CntRow + i).Value = ""
                                    ElseIf IsNumeric(s) Then
                                        ' IsNumeric accepts text such as "1,234" or "1234.5". CLng
                                        ' rounds to a whole number, so "1234.5" becomes 1234 and
                                        ' is shown as "1,234", and non-numeric text blanks the
                                        ' cell.
                                        dgv(CntCol + j, CntRow + i).Value = Format(CLng(s), "#,0")
                                    Else
                                        dgv(CntCol + j, CntRow + i).Value = ""
                                    End If
                                Case Else
                                    If IsNumeric(s) Then
                                        dgv(CntCol + j, CntRow + i).Value = Format(CLng(s), "#,0")
                                    Else
                                        dgv(CntCol + j, CntRow + i).Value = ""
                                    End If
                            End Select
                        Else
                            ' Outside the Hiyo grid, every column takes the same numeric-or-blank
                            ' rule.
                            Select Case .Columns(CntCol + j).Name
                                Case Else
                                    If IsNumeric(s) Then
                                        dgv(CntCol + j, CntRow + i).Value = Format(CLng(s), "#,0")
                                    Else
                                        dgv(CntCol + j, CntRow + i).Value = ""
                                    End If
                            End Select
                        End If

                        ' Every target cell is selected, including the protected Hiyo cells that
                        ' kept their value, so the pasted block shows as highlighted.
                        dgv(CntCol + j, CntRow + i).Selected = True
                    Next j
                Next i
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure, including a CLng overflow, resets the cursor and is reported. Cells
            ' already written stay.
            Cursor.Current = Cursors.Default
            MessageBox.Show("貼付け処理中にエラーが発生しました。" & vbCrLf & ex.Message, "貼付け", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

#Region "削除"
    '****************************************************************************************
    '関数名　：mnuEditDelete_Click
    '
    '引数　　：
    '戻り値　：
    '機能説明：開示ウィンドウメニュー「削除」クリック時の処理
    '　　　　：操作対象データグリッドビュー
    '****************************************************************************************
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click
        ' The menu, toolbar and context-menu Delete all land here. Nothing happens unless a grid
        ' has focus, and delete only clears values; no rows are removed.
        If TypeOf (Me.ActiveControl) Is System.Windows.Forms.DataGridView Then
            Dim datagrid As DataGridView = CType(Me.ActiveControl, DataGridView)
            '行削除処理
            dgvDelete(datagrid)
        End If

    End Sub
    '****************************************************************************************
    '関数名　：dgvDelete
    '
    '引数　　：dgv - 操作対象データグリッドビュー
    '戻り値　：
    '機能説明：マスタデータグリッドビューからの行削除処理
    '　　　　：
    '****************************************************************************************
    Private Sub dgvDelete(ByRef dgv As DataGridView)
        Try
            Cursor.Current = Cursors.WaitCursor

            'すべて取得
            For Each cell As DataGridViewCell In dgv.SelectedCells
                ' Column names are numeric code strings, so comparing a name with the integer 2 is
                ' done as a number and matches the column named "2".
                Select Case dgv.Columns(cell.ColumnIndex).Name

                    Case 2
                        If dgv.Name = dgvHiyoKubunData.Name Then
                            ' And binds tighter than Or, so this reads as (rows 4 to 9) or row 26.
                            ' Those Hiyo rows keep their value, as in paste.
                            If cell.RowIndex >= 4 And cell.RowIndex < 10 Or cell.RowIndex = 26 Then
                            Else
                                cell.Value = ""
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Case Else
                        cell.Value = ""

                End Select
            Next



            '*---費用区分の自動集計------------------------
            For Each cell As DataGridViewCell In dgv.SelectedCells
                ' The column and row tests read the loop's cell. The sums run once per selected cell,
                ' so a row with three selected cells is summed three times.
                If dgv.Name = dgvHiyoKubunData.Name And cell.ColumnIndex <> 0 Then
                    ' Column 0 of the Hiyo grid does not trigger the Hiyo row sum.
                    AutoSum_Hiyo(cell.RowIndex)
                End If

                '*---管理会計区分の自動集計--------------------
                If dgv.Name = dgvKankoGenkaData.Name And cell.ColumnIndex <> dgvKankoGenkaData.Columns.Count - 1 Then
                    ' In the Kanko grid, cells in the last column do not trigger the Kanko row
                    ' sum.
                    AutoSum_Kanko(cell.RowIndex)
                End If

                '自動集計処理
                If chkAutoSum.Checked = True And cell.RowIndex <> dgv.Rows.Count - 1 Then
                    '合計行は以降に何行目の集計（←現在データ行の前に入力があった場合などのための処理）
                    AutoSum(dgv, False, cell.ColumnIndex)
                End If
            Next cell


            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Errors here are swallowed with no message, unlike in paste; cells cleared before the
            ' failure stay cleared.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "全て選択"

    '****************************************************************************************
    '関数名　：mnuEditSelectAll_Click
    '
    '引数　　：sender,e
    '戻り値　：
    '機能説明：開示ウィンドウメニュー「全選択」クリック時の処理
    '　　　　：操作対象データグリッドビュー
    '****************************************************************************************
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click

        ' A focused grid that is neither the Uriage nor the Hiyo grid is taken to be the Kanko
        ' grid.
        If TypeOf (Me.ActiveControl) Is System.Windows.Forms.DataGridView Then
            'データグリッドビューの場合
            If Me.ActiveControl.Name = dgvUriageKubunData.Name Then
                'データグリッドビューの全選択処理
                dgvUriageKubunData.SelectAll()
            ElseIf Me.ActiveControl.Name = dgvHiyoKubunData.Name Then
                'データグリッドビューの全選択処理
                dgvHiyoKubunData.SelectAll()
            Else
                'データグリッドビューの全選択処理
                dgvKankoGenkaData.SelectAll()
            End If
        End If

    End Sub
#End Region

#Region "新規申請者情報入力"
    '****************************************************************************************
    '関数名　：btnInputShinseisha_Click
    '
    '引数　　：sender - 呼び出し元オブジェクト
    '          ：e - イベント
    '戻り値　：なし
    '機能説明：新規申請者情報入力
    '　　　　：
    '****************************************************************************************
    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInputShinseisha.Click
        '新規申請書者入力
        InputShinseishaData(CustID, Me.Name, 0)
    End Sub
#End Region

#Region "終了"
    '****************************************************************************************
    '関数名　：mnuFileExit_Click()
    '
    '引数　　：sender - 呼び出し元オブジェクト
    '          ：e - イベント
    '戻り値　：なし
    '機能説明：終了ボタン押下時の処理 
    '　　　　：
    '****************************************************************************************
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click

        Me.Close()

    End Sub
#End Region

#Region "上書き保存"
    '****************************************************************************************
    '処理名  : 上書き保存処理
    '機能　　　：上書き保存ボタン押下時の処理 
    '　　　　　：
    '　　　　　：
    '****************************************************************************************
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click

        'セルエディットを抜ける
        dgvUriageKubunData.EndEdit()
        ' All three grids are committed, not just the focused one, so SaveData reads the value of
        ' any cell still in edit mode. SaveData's return value is not checked here.
        dgvHiyoKubunData.EndEdit()
        dgvKankoGenkaData.EndEdit()

        Call SaveData()

    End Sub
#End Region

#Region "印刷"
    '****************************************************************************************
    '関数名　：mnuFilePrint_Click()
    '
    '引数　　：sender - 呼び出し元オブジェクト
    '          ：e - イベント
    '戻り値　：なし
    '機能説明：印刷メニュークリック時の処理
    '　　　　：
    '****************************************************************************************
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click

        Dim intDialogRes As DialogResult

        'セルエディットを抜ける
        dgvUriageKubunData.EndEdit()
        dgvHiyoKubunData.EndEdit()
        dgvKankoGenkaData.EndEdit()

        ' Yes saves first and stops if SaveData returns False. No prints the unsaved data as
        ' shown. Cancel stops without printing.
        If bEdit = True Then
            intDialogRes = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If intDialogRes = DialogResult.Yes Then
                '編集データの保存
                '保存に失敗した場合は処理中断
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf intDialogRes = DialogResult.Cancel Then
                'キャンセルの場合処理中断
                Exit Sub
            End If
        End If
        '印刷処理
        PrintRootForm = Me
        ' Both shared values are set just before the call. The True first argument is the only
        ' difference from the preview handler, which passes False.
        PrintCustID = CustID
        PrintPreview(True, "*兼業費用等整理表*", "*兼業費用等整理表*", False)

    End Sub
#End Region

#Region "印刷プレビュー"
    '****************************************************************************************
    '処理名  : 印刷プレビュー
    '機能　　　：
    '引数　　　：sender         - ｸﾘｯｸしたメニューオブジェクト
    '　　　　　：e              - イベント
    '戻り値　　：なし
    '機能説明　：印刷プレビューボタン押下時の処理 
    '　　　　　：
    '　　　　　：
    '****************************************************************************************
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPreview.Click, mnuFilePreview.Click
        Dim intDialogRes As DialogResult

        'セルエディットを抜ける
        dgvUriageKubunData.EndEdit()
        dgvHiyoKubunData.EndEdit()
        dgvKankoGenkaData.EndEdit()

        If bEdit = True Then
            intDialogRes = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If intDialogRes = DialogResult.Yes Then
                '編集データの保存
                '保存に失敗した場合は処理中断
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf intDialogRes = DialogResult.Cancel Then
                'キャンセルの場合処理中断
                Exit Sub
            End If
        End If
        '印刷プレビュー処理
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*兼業費用等整理表*", "*兼業費用等整理表*", False)

    End Sub
#End Region

#Region "メニュー画像"
    '****************************************************************************************
    '関数名　：InitMnu
    '
    '引数　　：
    '戻り値　：
    '機能説明：メニューバーの画像設定
    '　　　　：
    '****************************************************************************************
    Private Sub InitMnu()

        Try
            ' Icons come by key from the shared image list on frmIcon.
            Dim ImageList As ImageList = frmIcon.imglstMain256

            '「ファイル」メニュー
            Me.mnuFileSave.Image = ImageList.Images.Item("IDM_MNUFILEOVWRITE")
            Me.mnuFilePrint.Image = ImageList.Images.Item("IDM_MNUFILEPRINT")
            Me.mnuFilePreview.Image = ImageList.Images.Item("IDM_MNUFILEPREV")
            Me.mnuFileExit.Image = ImageList.Images.Item("IDM_MNUFILEEXIT")

            '「編集」メニュー
            Me.mnuEditCut.Image = ImageList.Images.Item("IDM_MNUEDITCUT")
            Me.mnuEditCopy.Image = ImageList.Images.Item("IDM_MNUEDITCOPY")
            Me.mnuEditPaste.Image = ImageList.Images.Item("IDM_MNUEDITPASTE")
            Me.mnuEditDelete.Image = ImageList.Images.Item("IDM_MNUEDITDEL")
            ' Only the local reference is cleared; the shared image list itself is left alone.
            ImageList = Nothing

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "ツールバー画像"
    '****************************************************************************************
    '関数名　：InitTlb
    '
    '引数　　：
    '戻り値　：
    '機能説明：ツールバーの画像設定
    '　　　　：
    '****************************************************************************************
    Private Sub InitTlb()

        ' The catch is empty, so a failure here leaves the remaining buttons without icons and
        ' does not stop the form from loading.
        Try
            Dim ImageList As ImageList = frmIcon.imglstMain256

            Me.tlbBtnExit.Image = ImageList.Images.Item("IDM_MNUFILEEXIT")
            Me.tlbBtnSave.Image = ImageList.Images.Item("IDM_MNUFILEOVWRITE")
            Me.tlbBtnPrint.Image = ImageList.Images.Item("IDM_MNUFILEPRINT")
            Me.tlbBtnPreview.Image = ImageList.Images.Item("IDM_MNUFILEPREV")

            Me.tlbBtnCut.Image = ImageList.Images.Item("IDM_MNUEDITCUT")
            Me.tlbBtnCopy.Image = ImageList.Images.Item("IDM_MNUEDITCOPY")
            Me.tlbBtnPaste.Image = ImageList.Images.Item("IDM_MNUEDITPASTE")
            Me.tlbBtnDelete.Image = ImageList.Images.Item("IDM_MNUEDITDEL")
            ImageList = Nothing

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "コンテキストメニュー画像"
    '****************************************************************************************
    '関数名　：InitContMnu
    '
    '引数　　：
    '戻り値　：
    '機能説明：コンテキストメニューの画像設定
    '　　　　：
    '****************************************************************************************
    Private Sub InitContMnu()

        Try
            ' The same icon keys as the Edit menu are used, so the context menu matches the menu
            ' and toolbar.
            Dim ImageList As ImageList = frmIcon.imglstMain256

            Me.contMnuCut.Image = ImageList.Images.Item("IDM_MNUEDITCUT")
            Me.contMnuCopy.Image = ImageList.Images.Item("IDM_MNUEDITCOPY")
            Me.contMnuPaste.Image = ImageList.Images.Item("IDM_MNUEDITPASTE")
            Me.contMnuDelete.Image = ImageList.Images.Item("IDM_MNUEDITDEL")
            ImageList = Nothing

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "シート部初期化"
    '****************************************************************************************
    '機能：シート部の初期化処理
    '引数：なし
    '戻値：なし
    '****************************************************************************************
    Private Sub InitPnlSheet()

        Dim PnlSheetW As Integer
        Dim PnlSheetH As Integer

        PnlSheetW = pnlSheet.Width
        PnlSheetH = pnlSheet.Height

        'マスタデータグリッドビュー初期化
        InitdgvUriageKubunData()    '集計区分データグリッドビュー
        ' The three grids are set up before the panels are placed. Hiyo runs after Uriage, so the
        ' shared DgvWidth ends up holding the Hiyo value.
        InitdgvHiyoKubunData()      '兼業費用等区分データグリッドビュー
        InitdgvKankoGenkaData()     '管理会計区分データグリッドビュー
        '****************************************************************************************
        'フォームサイズに変更があった時のために
        pnlBase.Dock = DockStyle.Fill               '（１）ベースパネルのドッキング
        ' Docking and maximizing first make pnlBase's size reflect the maximized window before it
        ' is used for centering below.
        Me.WindowState = FormWindowState.Maximized  '（２）フォームの最大化
        ' Scrolling is off while the panels are moved and is turned back on at the end.
        pnlBase.AutoScroll = False                  '（３）スクロールの禁止

        '（４）シートパネル位置調整
        With pnlSheet
            ' The sheet is centered when there is more than 40 pixels of room, otherwise it gets a
            ' 20-pixel margin. With a 1000-wide base and an 800-wide sheet, Left = 100.
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If

            ' When only one axis fell back to the 20 margin, the centered axis is pulled back by
            ' 8. In the example above with Top = 20, Left goes from 100 to 92. When both axes are
            ' at 20, both become 10.
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            ' The shadow panel has the sheet's size and sits 10 pixels right of and below it.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With
        '****************************************************************************************
        '（５）タイトルパネル位置調整 
        With lblTitle
            .Text = sDlgTitle
            ' The title is centered across the sheet's width: an 800-wide sheet and a 300-wide
            ' label give Left = 250. The backing panel is drawn 5 pixels right of and below the
            ' label.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        '****************************************************************************************
        '（６）スクロールバーの使用
        pnlBase.AutoScroll = True
    End Sub
#End Region

#Region "集計区分データグリッドビュー初期化"
    '****************************************************************************************
    '機能：マスタ諸表グリッドビューの初期化
    '引数：なし
    '戻値：なし
    '****************************************************************************************
    Private Sub InitdgvUriageKubunData()
        Dim UriageColNo As Integer                                              'データグリッドビュー列番号
        Dim dgvTxtCol As DataGridViewTextBoxColumn                              'グリッドカラム
        Dim g As Graphics

        Try
            Cursor.Current = Cursors.WaitCursor

            'データグリッドビュー設定
            With dgvUriageKubunData
                '自動生成列のオフ
                .AutoGenerateColumns = False
                'ヘッダーの高さを変更不能に設定
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ' This header height is a fixed 20 and, unlike rows and columns, is not scaled for
                ' DPI below.
                .ColumnHeadersHeight = 20
                '列の中央寄せ
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '列幅の変更禁止
                .AllowUserToResizeColumns = False
                '行の高さの変更禁止
                .AllowUserToResizeRows = False
                '行の追加禁止
                .AllowUserToAddRows = False
                '行の削除禁止
                .AllowUserToDeleteRows = False
                '行ヘッダーサイズを変更不能に設定
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' Index 0 of the width table is used for the row header, so the column loop below
                ' starts at 1.
                .RowHeadersWidth = GetUriageKubunColWidth(0)
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                'ヘッダーのスタイルを無効にする
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                'データグリッドビュー列設定
                For UriageColNo = 1 To UriageMaxColNum - 1
                    ' UriageColCode maps each position to a column code, and that code becomes
                    ' both the column Name and DataPropertyName. Paste and delete test Name
                    ' against these codes.
                    Select Case (UriageColCode(UriageColNo))
                        '詳細すべて
                        Case UriageKubunColCode.colKubun
                            dgvTxtCol = New DataGridViewTextBoxColumn
                            With dgvTxtCol
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DataPropertyName = UriageColCode(UriageColNo)
                                .Name = UriageColCode(UriageColNo)
                                .HeaderText = GetUriageKubunColName(UriageColCode(UriageColNo))
                                .Width = GetUriageKubunColWidth(UriageColCode(UriageColNo))
                                .DefaultCellStyle.BackColor = Color.LightGray
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .ReadOnly = True
                                ' A transparent selection back color with normal text color keeps
                                ' this read-only label column from showing as highlighted when
                                ' selected.
                                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
                            End With
                            .Columns.Add(dgvTxtCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            '詳細すべて以外
                        Case Else
                            dgvTxtCol = New DataGridViewTextBoxColumn
                            With dgvTxtCol
                                .DataPropertyName = UriageColCode(UriageColNo)
                                .Name = UriageColCode(UriageColNo)
                                .HeaderText = GetUriageKubunColName(UriageColCode(UriageColNo))
                                .Width = GetUriageKubunColWidth(UriageColCode(UriageColNo))
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                .DefaultCellStyle.Format = "#,0"
                                ' Amount columns are right-aligned and shown as "#,0", with typing
                                ' limited to 14 characters.
                                .MaxInputLength = 14
                            End With
                            .Columns.Add(dgvTxtCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                    End Select
                Next

                '行列の高さと幅に解像度を設定
                g = CreateGraphics()
                ' Heights and widths are scaled from the 96 DPI base: at 144 DPI the factor is
                ' 1.5, so an 80-wide column becomes 120. Only rows that already exist are resized;
                ' new rows take the scaled template height.
                .RowTemplate.Height *= (g.DpiY / 96)
                For UriageColNo = 0 To .Rows.Count - 1
                    .Rows(UriageColNo).Height *= (g.DpiY / 96)
                Next
                For UriageColNo = 0 To .Columns.Count - 1
                    .Columns(UriageColNo).Width *= (g.DpiX / 96)
                Next
                g.Dispose()

                '領域幅の計算
                DgvWidth = .RowHeadersWidth
                ' DgvWidth adds the unscaled row header width to the scaled widths of the visible
                ' columns. The shared field is overwritten by the Hiyo grid's init.
                For UriageColNo = 0 To .Columns.Count - 1
                    If .Columns(UriageColNo).Visible = True Then
                        DgvWidth += .Columns(UriageColNo).Width
                    End If
                Next
                ' 20 pixels are added on top of the summed width.
                DgvWidth = DgvWidth + 20
            End With

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' A failure is swallowed after the cursor is reset, leaving the grid with only the
            ' columns added so far.
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region


#Region "兼業費用等区分データグリッドビュー初期化"
    '****************************************************************************************
    '機能：マスタ諸表グリッドビューの初期化
    '引数：なし
    '戻値：なし
    '****************************************************************************************
    Private Sub InitdgvHiyoKubunData()
        Dim HiyoColNo As Integer                                            'データグリッドビュー列番号
        Dim dgvTxtCol As DataGridViewTextBoxColumn                          'グリッドカラム
        Dim g As Graphics

        Try
            Cursor.Current = Cursors.WaitCursor

            'データグリッドビュー設定
            With dgvHiyoKubunData
                '自動生成列のオフ
                .AutoGenerateColumns = False
                'ヘッダーの高さを変更不能に設定
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ' This header is 55 high, against 20 in the Uriage grid, and is also not
                ' DPI-scaled.
                .ColumnHeadersHeight = 55
                '列の中央寄せ
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '列幅の変更禁止
                .AllowUserToResizeColumns = False
                '行の高さの変更禁止
                .AllowUserToResizeRows = False
                '行の追加禁止
                .AllowUserToAddRows = False
                '行の削除禁止
                .AllowUserToDeleteRows = False
                '行ヘッダーサイズを変更不能に設定
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = GetHiyoKubunColWidth(0)
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                'ヘッダーのスタイルを無効にする
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                ' Index 0 again gives the row header width, so columns are built from code
                ' position 1 on.
                For HiyoColNo = 1 To HiyoMaxColNum - 1
                    'データグリッドビュー列設定
                    Select Case (HiyoColCode(HiyoColNo))
                        '詳細すべて
                        Case HiyoKubunColCode.colKamoku
                            ' The colKamoku column is a read-only gray label column, styled like
                            ' the Uriage grid's colKubun.
                            dgvTxtCol = New DataGridViewTextBoxColumn
                            With dgvTxtCol
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DataPropertyName = HiyoColCode(HiyoColNo)
                                .Name = HiyoColCode(HiyoColNo)
                                .HeaderText = GetHiyoKubunColName(HiyoColCode(HiyoColNo))
                                .Width = GetHiyoKubunColWidth(HiyoColCode(HiyoColNo))
                                .DefaultCellStyle.BackColor = Color.LightGray
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .ReadOnly = True
                                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
                            End With
                            .Columns.Add(dgvTxtCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            '勘定科目
                        Case HiyoKubunColCode.colKankoKamoku
                            ' This column is editable text: centered, with no number format or
                            ' input length limit. It matches paste, which stores text here as
                            ' typed.
                            dgvTxtCol = New DataGridViewTextBoxColumn
                            With dgvTxtCol
                                .DataPropertyName = HiyoColCode(HiyoColNo)
                                .Name = HiyoColCode(HiyoColNo)
                                .HeaderText = GetHiyoKubunColName(HiyoColCode(HiyoColNo))
                                .Width = GetHiyoKubunColWidth(HiyoColCode(HiyoColNo))
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            .Columns.Add(dgvTxtCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            '詳細すべて以外
                        Case Else
                            ' Every other code becomes an amount column, right-aligned as "#,0"
                            ' and limited to 14 characters.
                            dgvTxtCol = New DataGridViewTextBoxColumn
                            With dgvTxtCol
                                .DataPropertyName = HiyoColCode(HiyoColNo)
                                .Name = HiyoColCode(HiyoColNo)
                                .HeaderText = GetHiyoKubunColName(HiyoColCode(HiyoColNo))
                                .Width = GetHiyoKubunColWidth(HiyoColCode(HiyoColNo))
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                .DefaultCellStyle.Format = "#,0"
                                .MaxInputLength = 14
                            End With
                            .Columns.Add(dgvTxtCol)
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
                    End Select
                Next

                '行列の高さと幅に解像度を設定
                g = CreateGraphics()
                ' Scaling works as in the Uriage grid: each size is multiplied by the DPI divided
                ' by 96.
                .RowTemplate.Height *= (g.DpiY / 96)
                For HiyoColNo = 0 To .Rows.Count - 1
                    .Rows(HiyoColNo).Height *= (g.DpiY / 96)
                Next
                For HiyoColNo = 0 To .Columns.Count - 1
                    .Columns(HiyoColNo).Width *= (g.DpiX / 96)
                Next
                g.Dispose()

                '領域幅の計算
                DgvWidth = .RowHeadersWidth
                For HiyoColNo = 0 To .Columns.Count - 1
                    If .Columns(HiyoColNo).Visible = True Then
                        DgvWidth += .Columns(HiyoColNo).Width
                    End If
                Next
                ' This replaces the DgvWidth set by the Uriage grid: the row header width plus the
                ' visible column widths plus 20.
                DgvWidth = DgvWidth + 20
            End With

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

End Class
