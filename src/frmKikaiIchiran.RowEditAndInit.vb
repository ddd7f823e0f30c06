' Implements the editing commands, icon setup, combo-box filling and initial layout for the
' dgvKikaiIchiranData grid form. Menu, toolbar and context-menu items that share a command also
' share one handler. The row handlers get the selected range from
' mdlCommonDgvFunction.CountSelectedRows and give new rows PrefCode-dependent defaults, which
' match the reset values dgvDelete writes. They set bEdit after changing rows, and every Try block
' resets the wait cursor in its Catch. InitPnlSheet calls InitDgvKikaiIchiranData before reading
' DgvWidth, then places the sheet, its shadow, the panels, the buttons and the title relative to
' the grid and to each other.
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    'カラム名

#Region "編集系機能の実装"
    ''' <summary>
    ''' Routes Delete by focus: a text box loses only its selected text, the grid goes through
    ''' dgvDelete, and any other focused control is left alone.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, tlbBtnDelete.Click, contMnuDelete.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                'テキストボックスの場合は選択範囲を削除
                .SelectedText = ""
            End With

        ElseIf TypeOf Me.ActiveControl Is DataGridView Then

            dgvDelete()

        End If

    End Sub

    ''' <summary>
    ''' Resets each selected cell to its column's empty value instead of removing rows, then calls
    ''' CheckRowStateAll and commits the edit. Any exception is swallowed after the cursor is
    ''' restored, so a failure partway leaves earlier cells already reset.
    ''' </summary>
    Private Sub dgvDelete()

        Try
            'マウスカーソルを砂時計にする
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim cell As DataGridViewCell
            Dim colName As String

            ' Columns are matched by Name, which here holds numeric strings such as "1" or "29".
            ' Select Case takes the first match, so if sColCheckName equalled one of the earlier
            ' strings that earlier case would apply.
            For Each cell In Me.dgvKikaiIchiranData.SelectedCells
                colName = Me.dgvKikaiIchiranData.Columns(cell.ColumnIndex).Name
                Select Case colName
                    Case CStr(1) 'No.
                        cell.Value = 0
                    Case CStr(5) '名称
                        cell.Value = 0
                    Case CStr(10) '保有数
                        cell.Value = 0
                    Case CStr(15) '製造者名
                        cell.Value = 0
                    Case CStr(19) '製作年
                        cell.Value = 0

                    Case sColCheckName       '本組合管轄内
                        cell.Value = "2"


                    ' The "21" case has no statement, so its cells keep their value rather than
                    ' falling through to the Case Else clear.
                    Case CStr(21) '所在地
                    Case CStr(26) '機動力
                        cell.Value = 0
                    Case CStr(29) '送・破水
                        cell.Value = "2"
                    Case CStr(30) '吐出量
                        cell.Value = 0
                    Case CStr(33) '吐出圧力
                        cell.Value = 0
                    Case CStr(34) '吐出圧力未確認
                        cell.Value = "2"
                    Case CStr(37) '保管場所未確認
                        cell.Value = "2"

                    ' Column "44" resets to 0 when PrefCode is 26 and to "2" otherwise, which
                    ' matches the values the insert and add handlers give new rows.
                    Case CStr(44) '屈折はしご全長

                        If PrefCode = 26 Then
                            cell.Value = 0
                        Else
                            cell.Value = "2"
                        End If
                    Case CStr(48) '大口径ホース
                        cell.Value = 0
                    Case CStr(49)
                        cell.Value = 0
                    Case CStr(55) 'ダンプ
                        cell.Value = 0
                    ' Columns not listed above are cleared to an empty string.
                    Case Else
                        cell.Value = String.Empty
                End Select
            Next

            '行の状態を設定
            CheckRowStateAll()

            '入力行をコミットする
            Me.dgvKikaiIchiranData.EndEdit()

            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Inserts as many blank rows as are selected, placing them above the selection and moving the
    ''' current cell to the first new row. It needs a current cell, because CountSelectedRows and
    ''' the final repositioning both depend on it.
    ''' </summary>
    Private Sub mnuEditInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditInsertRow.Click, tlbBtnInsertRow.Click, contMnuInsertRow.Click

        Try
            '表部分がクリックされていない場合メッセージを表示
            If Me.dgvKikaiIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("行を挿入する位置が指定されていません。", "行の挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim i As Integer    'カウンター
            Dim intStartIdx As Integer  '挿入開始行
            Dim intEndIdx As Integer    '挿入終了行
            Dim intOpeCnt As Integer    '処理行数

            'マウスカーソルを砂時計にする
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '現在選択している行数を取得
            intOpeCnt = mdlCommonDgvFunction.CountSelectedRows(Me.dgvKikaiIchiranData, intStartIdx, intEndIdx)

            '行を挿入する
            For i = intStartIdx To intEndIdx
                ' Every pass inserts at the same index, so earlier inserts are pushed down. For
                ' rows 3–5, three rows go in at 3 and the old rows 3–5 become 6–8.
                Me.dgvKikaiIchiranData.Rows.Insert(intStartIdx, New Object() {})
                '送水・破水、吐出量、吐出圧力の初期値を変更
                If PrefCode = 24 Then
                    ' At most one PrefCode branch runs per row, and for other codes the new row
                    ' stays blank.
                    Me.dgvKikaiIchiranData.Item(CStr(29), intStartIdx).Value = "2"
                ElseIf PrefCode = 29 Then
                    Me.dgvKikaiIchiranData.Item(sColCheckName, intStartIdx).Value = "2"
                ElseIf (PrefCode = 103 OrElse PrefCode = 108 OrElse PrefCode = 38) Then
                    Me.dgvKikaiIchiranData.Item(CStr(44), intStartIdx).Value = "2"

                ElseIf PrefCode = 26 Then
                    Me.dgvKikaiIchiranData.Item(CStr(44), intStartIdx).Value = 0
                End If
            Next i

            '新しく挿入した最初の行にカーソルを移動
            With Me.dgvKikaiIchiranData
                ' Inserting above the current cell pushes it down by the number of rows inserted.
                ' With the current cell on row 3 and intOpeCnt 3, it sits on row 6 afterwards and
                ' 6 − 3 puts it back on row 3, the first new row.
                .CurrentCell = Me.dgvKikaiIchiranData(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex - intOpeCnt)
            End With

            'データを変更したフラグを立てる
            bEdit = True

            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Appends one row per selected row; the selection only sets how many rows are added, not where
    ''' they go.
    ''' </summary>
    Private Sub mnuEditAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAddRow.Click, tlbBtnAddRow.Click, contMnuAddRow.Click

        Try
            '表部分がクリックされていない場合メッセージを表示
            If Me.dgvKikaiIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("表部分をクリックしてください。選択している行数だけ行を追加します。", "行の追加", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim intEndIdx As Integer    '選択終了行
            Dim i As Integer    'カウンター
            Dim intStartIdx As Integer  '選択開始行

            'マウスカーソルを砂時計にする
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '行を追加する
            For i = 0 To mdlCommonDgvFunction.CountSelectedRows(Me.dgvKikaiIchiranData, intStartIdx, intEndIdx) - 1
                ' The For upper bound, including the CountSelectedRows call, is evaluated once
                ' before the loop, so rows added here do not change the count.
                With Me.dgvKikaiIchiranData
                    .Rows.Add()
                    '送水・破水の初期値を変更
                    If PrefCode = 24 Then
                        ' After each Add, the defaults are written to the row at index Rows.Count
                        ' − 1, using the same PrefCode rules as the insert handler.
                        Me.dgvKikaiIchiranData.Item(CStr(29), .Rows.Count - 1).Value = "2"
                    ElseIf PrefCode = 29 Then
                        Me.dgvKikaiIchiranData.Item(sColCheckName, .Rows.Count - 1).Value = "2"
                    ElseIf (PrefCode = 103 OrElse PrefCode = 108 OrElse PrefCode = 38) Then
                        Me.dgvKikaiIchiranData.Item(CStr(44), .Rows.Count - 1).Value = "2"

                    ElseIf PrefCode = 26 Then
                        Me.dgvKikaiIchiranData.Item(CStr(44), .Rows.Count - 1).Value = 0
                    End If
                End With
            Next i

            'データを変更したフラグを立てる
            bEdit = True

            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            'マウスカーソルをデフォルトに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected row range after an OK/Cancel confirmation, never removing the final
    ''' grid row, which the messages describe as the new-data input row.
    ''' </summary>
    Private Sub mnuEditDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDeleteRow.Click, tlbBtnDeleteRow.Click, contMnuDeleteRow.Click

        Try
            '表部分がクリックされていない場合メッセージを表示
            If Me.dgvKikaiIchiranData.CurrentCell Is Nothing Then
                MessageBox.Show("削除する行が選択されていません。", "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim i As Integer            'ループカウンタ
            Dim strMsg As String        '削除確認メッセージ
            Dim intStartIdx As Integer  '削除先頭行インデックス
            Dim intEndIdx As Integer    '削除最終行インデックス

            '選択している行を取得
            mdlCommonDgvFunction.CountSelectedRows(Me.dgvKikaiIchiranData, intStartIdx, intEndIdx)

            '新しいデータを入力する行が含まれているかチェック
            If intEndIdx = Me.dgvKikaiIchiranData.Rows.Count - 1 Then
                ' When the selection ends on the last row and that is the only row selected,
                ' nothing can be deleted, so the handler exits after the message.
                If intStartIdx = intEndIdx Then
                    '新しいデータを入力する行を選択しただけの場合
                    strMsg = (intStartIdx + 1) & "行目は新しいデータを入力する行のため削除できません。"
                    MessageBox.Show(strMsg, "行の削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' Drops the input row from the range. With 8 rows and indexes 5–7 selected,
                    ' the end becomes 6 and the message reads rows 6 to 7 (1-based).
                    intEndIdx -= 1 '新しいデータを入力する行を除く
                    If intStartIdx = intEndIdx Then
                        '1行選択の場合
                        strMsg = (intStartIdx + 1) & "行目のデータを削除します。よろしいですか？　"
                    Else
                        'n行選択の場合
                        strMsg = (intStartIdx + 1) & "行目から" & (intEndIdx + 1) & _
                        "行目までのデータを削除します。よろしいですか？　"
                    End If
                    ' In that example intEndIdx is now 6, so intEndIdx + 2 = 8 names the excluded
                    ' input row in 1-based numbering.
                    strMsg &= vbCrLf & vbCrLf & "※" & (intEndIdx + 2) & _
                    "行目は新しいデータを入力する行のため削除できません。"
                End If
            Else
                '通常の場合
                If intStartIdx = intEndIdx Then
                    '1行選択の場合
                    strMsg = (intStartIdx + 1) & "行目のデータを削除します。よろしいですか？　"
                Else
                    'n行選択の場合
                    strMsg = (intStartIdx + 1) & "行目から" & (intEndIdx + 1) & _
                    "行目までのデータを削除します。よろしいですか？　"
                End If
            End If

            '削除確認メッセージを表示
            If MessageBox.Show(strMsg, "行の削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> _
            Windows.Forms.DialogResult.OK Then Exit Sub

            'マウスカーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            '行を削除する
            For i = intStartIdx To intEndIdx
                ' Later rows shift up after each removal, so removing at intStartIdx repeatedly
                ' deletes the whole range. For indexes 5–6, two removals at 5 take both.
                Me.dgvKikaiIchiranData.Rows.RemoveAt(intStartIdx)
            Next i

            '現在のセルを再設定する
            With Me.dgvKikaiIchiranData
                ' Reassigns the current cell to the column and row it now has after the removals.
                .CurrentCell = .Item(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End With

            'データを変更したフラグを立てる
            bEdit = True

            'マウスカーソルをデフォルトに戻す
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            'マウスカーソルをデフォルトに戻す
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Select All acts on whichever of a text box or the grid has focus; for the grid it always
    ''' selects every cell in dgvKikaiIchiranData.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                .SelectAll()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            Me.dgvKikaiIchiranData.SelectAll()
        End If

    End Sub
#End Region

#Region "メニューの実装"
    ''' <summary>
    ''' Takes menu icons from frmIcon.imglstMain256 by key. The toolbar and context menu use the
    ''' same keys, so one command shows the same icon everywhere.
    ''' </summary>
    Private Sub InitMnu()

        Try
            ' The Catch is empty, so an exception here skips the remaining assignments and those
            ' items keep whatever image they already had.
            With frmIcon.imglstMain256
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                Me.mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.mnuEditAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "ツールバーの実装"
    ''' <summary>
    ''' Toolbar counterpart of InitMnu, using the same image keys and the same silent Catch.
    ''' </summary>
    Private Sub InitTlb()

        Try
            With frmIcon.imglstMain256
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
                Me.tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                Me.tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.tlbBtnInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.tlbBtnAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "コンテキストメニューの実装"
    ''' <summary>
    ''' Context-menu counterpart of InitMnu, covering only the cut, copy, paste, delete and row
    ''' commands.
    ''' </summary>
    Private Sub InitContMnu()

        Try
            With frmIcon.imglstMain256
                Me.contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                Me.contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                Me.contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                Me.contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
                Me.contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                Me.contMnuAddRow.Image = .Images("IDM_MNUINSADDROW")
                Me.contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Sets cboPost to DropDown style, which lets the user type a value not in the list, and then
    ''' passes the control to LoadShokumeiMasterData.
    ''' </summary>
    Public Sub InitCboPost()

        ' With On Error Resume Next, a failing statement is skipped and the rest still run, so an
        ' error in the loader does not stop this method. On Error GoTo 0 turns that off again.
        On Error Resume Next
        cboPost.DropDownStyle = ComboBoxStyle.DropDown
        cboPost.MaxDropDownItems = 16
        LoadShokumeiMasterData(cboPost)
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' DropDownList style limits cboMinCode to the fixed entries below, and IntegralHeight False
    ''' stops the list height from being rounded to whole items.
    ''' </summary>
    Public Sub InitCboMinCode()

        On Error Resume Next

        cboMinCode.DropDownStyle = ComboBoxStyle.DropDownList
        cboMinCode.MaxDropDownItems = 16
        cboMinCode.IntegralHeight = False

        With cboMinCode.Items
            ' Clearing first lets the method be called again without duplicating entries. Index 0
            ' is the national minister and indexes 1–47 follow the standard prefecture-code order,
            ' from Hokkaido to Okinawa.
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

    ''' <summary>
    ''' Sizes and centres the sheet panel inside the maximized base panel from the grid width, then
    ''' stacks the promise panel, the caution label and the buttons below the grid. Each step reads
    ''' positions set by the previous ones, so the order of the blocks matters.
    ''' </summary>
    Private Sub InitPnlSheet()

        'DataGridViewの初期化
        Dim iSheetWidth As Integer     'Sheet用パネルの幅を定義
        Dim iSheetHeight As Integer    'Sheet用パネルの高さを定義

        iSheetWidth = pnlSheet.Width   'Sheet用パネルの幅を取得
        iSheetHeight = pnlSheet.Height 'Sheet用パネルの高さを取得

        MaxPnlSheetHeight = iSheetHeight '初期状態のSheet高さを記録しておく
        ' Kept ahead of the width logic below, which reads DgvWidth.
        InitDgvKikaiIchiranData()       'データセットから作成されたDataGridViewの幅を取得

        'サイズ調整用のフラグを設定
        pnlBase.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized
        ' AutoScroll stays off while sizes are computed and is turned back on as the last step.
        pnlBase.AutoScroll = False
        Dim gD As Graphics

        'Sheet用パネルの幅を調整する
        With pnlSheet
            ' Wide case example: base 1200 and DgvWidth 900 (1200 > 985). A sheet of 800 grows to
            ' 940, the grid left becomes (940 − 900) \ 2 = 20, and the sheet left becomes (1200 −
            ' 940) \ 2 = 130.
            If pnlBase.Width > DgvWidth + 85 Then
                'ベースパネルの幅の方が広い場合
                dgvKikaiIchiranData.Width = DgvWidth          'DGVの幅をシートの幅に置き換え
                If .Width < DgvWidth + 40 Then  'シートの幅の方がDGV部分よりも狭い場合、補正する
                    .Width = DgvWidth + 40
                End If
                Dim iDiffWidth2 As Integer = .Width - iSheetWidth          'Sheet用パネルの幅の初期値との差を取得
                dgvKikaiIchiranData.Left = (.Width - DgvWidth) \ 2 'DataGridViewを中央に配置
                .Left = (pnlBase.Width - .Width) \ 2 'Sheet用パネルを中央に配置

            ElseIf pnlBase.Width > iSheetWidth + 40 Then
                'ベースパネルの幅の方が狭い場合
                .Width = pnlBase.Width - 40
                ' Narrow case: the sheet takes the base width less a 40 px margin and the grid
                ' grows by the same amount. With base 1000 and an initial sheet width of 800, both
                ' grow by 160.
                Dim iDiffWidth As Integer = .Width - iSheetWidth         'Sheet用パネルの幅の初期値との差を取得
                dgvKikaiIchiranData.Width += iDiffWidth      'データーグリッドの幅にその値を足す
                .Left = 20
            Else
                ' The base is too narrow for even the initial sheet plus margins, so the sheet
                ' keeps its width and may overflow; the AutoScroll re-enabled at the end covers
                ' that.
                .Left = 10
            End If

            'Sheet用パネルの高さを調整する
            If pnlBase.Height <= iSheetHeight + 40 Then
                'ベースパネルの高さの方が低い場合
                .Height = pnlBase.Height - 40
                ' The grid shrinks by exactly the height the sheet lost, which keeps the space
                ' below the grid unchanged.
                dgvKikaiIchiranData.Height -= (iSheetHeight - .Height)
                gD = Me.CreateGraphics()
                ' Only above 96 DPI with the promise panel shown: the panel is moved up from the
                ' sheet bottom, moved further up and made 10 px shorter for PrefCode 27, and the
                ' grid is cut off at the panel top.
                If gD.DpiY > 96 And pnlPromise.Visible = True Then
                    pnlPromise.Top = .Height - (pnlPromise.Height + 15)
                    If PrefCode = 27 Then
                        pnlPromise.Top = pnlPromise.Top - (btnMakeKikaiShashin.Height + 15)
                        pnlPromise.Height = pnlPromise.Height - 10
                    End If
                    dgvKikaiIchiranData.Height = pnlPromise.Top - dgvKikaiIchiranData.Top
                End If
                gD.Dispose()
            End If
            ' Centres vertically. After the shrink above, the sheet is 40 px shorter than the
            ' base, so Top comes out as 20.
            .Top = (pnlBase.Height - .Height) \ 2

            ' When one margin is exactly 10 and the other is at least 20, the larger margin is
            ' reduced by 8.
            If .Left >= 20 And .Top = 10 Then
                .Left -= 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top -= 8
            End If

            'Sheetの影を設定
            pnlShadow.Size = .Size
            ' The shadow panel copies the sheet's final size and sits 10 px right of and below it,
            ' so it must follow all sheet resizing.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

        End With

        '確約事項の位置を調整する
        With pnlPromise
            If .Visible = True Then
                ' This runs after the high-DPI branch, where the grid was made to end at the
                ' panel's Top, so in that case the panel ends up 5 px lower than that branch
                ' placed it.
                .Top = dgvKikaiIchiranData.Bottom + 5         '確約事項の位置を調整
            End If
        End With

        With lblCautionOver15
            If (.Visible = True) Then '余白高さ分移動
                .Top = dgvKikaiIchiranData.Bottom + 7   '余白分下に移動
            End If
        End With

        'ボタンの位置を調整する
        '有効データチェックボタン
        With btnInputISOData
            If .Visible = True Then
                .Top = dgvKikaiIchiranData.Bottom + 25
                .Left = (pnlSheet.Width - .Width) \ 2
            End If
        End With
        With btnMakeKikaiShashin
            If .Visible = True Then             '表示されている場合のみ
                ' Width grows with the caption length: a 4-character sKikaiShashin gives 4 × 15 +
                ' 140 = 200 px.
                .Width = Me.sKikaiShashin.Length * 15 + 140
                .Text = sKikaiShashin & "を作成する（&M）"
                ' PrefCode 27 or 36 places the button under the promise panel, and the others
                ' place it under the grid with a 15 or 25 px gap.
                If PrefCode = 27 Or PrefCode = 36 Then
                    .Top = pnlPromise.Bottom + 15
                    .Left = (pnlSheet.Width - .Width) \ 2
                ElseIf PrefCode = 106 Then
                    .Top = dgvKikaiIchiranData.Bottom + 15
                    .Left = (pnlSheet.Width - .Width) \ 2
                ElseIf PrefCode = 33 Then
                    .Top = dgvKikaiIchiranData.Bottom + 15
                    ' For PrefCode 33 the two buttons are centred as a pair: with a sheet of 940
                    ' and buttons of 200 and 160, Left = (940 − 375) \ 2 = 282.
                    .Left = (pnlSheet.Width - (.Width + btnMakeKikaiShashin1.Width + 15)) \ 2
                Else
                    .Top = dgvKikaiIchiranData.Bottom + 25
                    .Left = (pnlSheet.Width - .Width) \ 2
                End If
            End If
        End With
        With Me.btnMakeKikaiShashin1
            If (.Visible = True) Then
                .Top = Me.btnMakeKikaiShashin.Top
                ' Sits on the same line as btnMakeKikaiShashin, 15 px to its right, which matches
                ' the pair width used for PrefCode 33.
                .Left = btnMakeKikaiShashin.Left + btnMakeKikaiShashin.Width + 15
            End If
        End With

        'タイトル部分
        With lblTitle
            .Text = sDlgTitle                           'ダイアログのタイトルを設定
            ' The label's width is read after its text is set. If the title is as wide as the
            ' sheet or wider, it is pinned 20 px from the left instead of centred.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2   'タイトル位置の設定（左）
            Else
                .Left = 20
            End If
            .Top = 25                                   'タイトル位置の設定（上）
            '影の調整
            pnlTitleBack.SetBounds(lblTitle.Left + 5, lblTitle.Top + 5, lblTitle.Width, lblTitle.Height)
        End With

        'パネルのサイズ可変を有効にする
        pnlBase.AutoScroll = True
    End Sub

End Class
