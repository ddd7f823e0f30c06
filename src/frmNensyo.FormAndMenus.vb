' Lets the user edit a grid of rows for one of three paper types, and handles the form's
' lifecycle, sheet layout, printing and clipboard commands. Load sets bLoad while it builds the
' grid columns, menus and sheet position and reads the data, so Resize and the submit-date
' TextChanged handler do nothing until it ends; after that, typing in the date box sets bEdit.
' Closing, printing and previewing each commit the grid's pending cell edit first, then, when
' bEdit is set, ask whether to save and stop on Cancel or on a failed SaveData. Print and preview
' put the form and CustID in shared print state and pick a report pattern by PaperType. Cut, copy
' and paste act on whichever control type is active, and grid copy builds tab-separated text from
' the selected block.
Partial Public Class frmNensyo
    Inherits System.Windows.Forms.Form

    '会社コード
    '都道府県コード
    '用紙選択の種類（1:経営業務,2:使用人,3:専任技術者）

    '列コード
    '列数の最大値
    'DataGridViewのサイズ
    '用紙の開始位置（横）
    '用紙の開始位置（縦）
    'データロードの状態フラグ
    'データ編集の状態フラグ
    'フォームのタイトル（Formのtext）
    'コンボボックスUpDown操作制御フラグ
    '移動前のスクロール位置
    '申請日
    ''' <summary>
    ''' Name of the text box that last got a select-all from a click. A repeat click on the same box
    ''' keeps the caret where it is.
    ''' </summary>
    Private sLastTextBoxName As String

    '会社コード
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' Load reads CustID for the submit-date print setting, and print and preview copy it
            ' to PrintCustID, so it must be set before the form is shown.
            CustID = Value
        End Set
    End Property
    '用紙選択の種類
    Public WriteOnly Property SetPaperType() As Long
        Set(ByVal Value As Long)
            ' PaperType is passed to the column header lookup and picks the print pattern; a value
            ' matching none of the three print cases makes print and preview do nothing after the
            ' save prompt.
            PaperType = Value
        End Set
    End Property
    '都道府県コード
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            ' PrefCode feeds GetNensyoColName, so it must be set before Load builds the column
            ' headers.
            PrefCode = Value
        End Set
    End Property


    Private Sub frmNensyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Ans As DialogResult
        ' Commits a value still held in the cell editor, so the save question and SaveData see it.
        Me.dgvNensyoData.EndEdit()
        '编辑データを保存の确认
        If bEdit = True Then
            ' Yes closes only if SaveData succeeds, No closes and drops the edits, and Cancel
            ' keeps the form open.
            Ans = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ans = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    ' A failed save cancels the close so the unsaved edits stay on screen.
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf Ans = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmNensyo_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Records the scroll offset before the resize starts, so Resize can put it back after it
        ' toggles AutoScroll.
        CurrentPoint = Me.pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmNensyo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            '最小化の場合、処理を行わない（特に影データの入ったpictureBoxについて）
            '初期表示の場合、処理を行わない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then
                ' Skipped while minimized and while Load is still running, when the sheet has not
                ' been placed yet.
                Exit Sub
            End If
            ' AutoScroll is off while the sheet is moved and back on afterwards, and then the
            ' saved offset is reapplied.
            Me.pnlBase.AutoScroll = False

            With Me.pnlSheet
                If Me.WindowState = FormWindowState.Maximized Then
                    '最大化の場合の位置（開始位置にする）
                    .Left = Me.StartSheetPositionX
                    .Top = Me.StartSheetPositionY
                Else
                    ' The sheet is centred only with more than 40 pixels to spare; for example,
                    ' base width 900 and sheet width 700 give Left = (900 - 700) \ 2 = 100, while
                    ' base width 730 gives Left = 20.
                    If Me.pnlBase.Width > .Width + 40 Then
                        '幅が余裕のある場合の位置
                        .Left = (Me.pnlBase.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If
                    If Me.pnlBase.Height > .Height + 40 Then
                        '高さが余裕のある場合の位置
                        .Top = (Me.pnlBase.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If
                    ' When only one axis is centred, that axis moves 8 pixels toward the corner;
                    ' for example, Left 100 with Top 20 becomes Left 92.
                    If .Left > 20 And .Top = 20 Then
                        .Left = .Left - 8
                    End If
                    If .Left = 20 And .Top > 20 Then
                        .Top = .Top - 8
                    End If
                    ' When neither axis fits, the sheet sits at 10,10 instead of 20,20.
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                End If
            End With

            ' The shadow panel always trails the sheet by 10 pixels right and down.
            Me.pnlShadow.Left = Me.pnlSheet.Left + 10
            Me.pnlShadow.Top = Me.pnlSheet.Top + 10
            Me.pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back as negative numbers but is set with positive ones, so
            ' the stored point is negated; for example, a saved (-30,-120) is set as (30,120).
            Me.pnlBase.AutoScrollPosition = New Point(Me.CurrentPoint.X * -1, Me.CurrentPoint.Y * -1)

        Catch ex As Exception
            'Err:リサイズが行えない場合は、そのまま処理を終了する
        End Try
    End Sub

    Private Sub frmNensyo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' bLoad must be set before anything fills the controls, so TextChanged does not mark
            ' the data as edited; it is cleared only at the end of a successful load.
            bLoad = True
            bEdit = False
            bCboUpDown = False
            ' Keeps the plain title in sDlgTitle before the file information is appended to it.
            sDlgTitle = Me.Text
            '申請書のタイトルを作業中申請書に変える
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString

            '出力用 DataGridView の設定
            Call InitDgvYakuNameData()

            '各種メニュー等を初期化
            Call InitMnu()
            Call InitTlb()
            Call InitContMnu()

            'シートの初期位置
            Call InitPnlSheet()

            ' The print-date combo is prepared here, before the submit-date block below uses its
            ' SelectedIndex.
            mdlPrtSubmitDate.InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            ' A failed read only shows a message, and loading goes on with the next step.
            If Not LoadNensyoDataMain() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            If Not LoadNensyoDataSub() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            'データが無い場合新規登録の準備
            If CheckDataExist() = False Then
                ' With no stored data, NensyoSansyo prepares a new entry and bEdit is forced on,
                ' so closing asks to save even if the user typed nothing.
                Call NensyoSansyo()
                bEdit = True
            End If

            '申請日入力があった場合、入力サンプルも設定（必要な時だけ）
            If txtSubmitDate.Visible = True Then
                ' The print setting is loaded only when the date box is visible; on success the
                ' sample label is drawn from the current date text and selection.
                If mdlPrtSubmitDate.LoadPrtSubmitDate(Me.cboPrtShinseiDate, CustID) = True Then
                    mdlPrtSubmitDate.SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                Else
                    MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            bLoad = False
        Catch ex As Exception
            'Err申請書マスタロード失敗
            MessageBox.Show("画面の初期化中にエラーが発生しました。　" & vbCrLf & ex.Message, _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is cleared before Close, so FormClosing does not offer to save a half-loaded
            ' form.
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' Keeps CurrentPoint current, so the next Resize restores the latest scroll position.
        CurrentPoint = Me.pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = Me.pnlBase.AutoScrollPosition
    End Sub

    Private Sub txtSubmitDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click
        '右クリックで文字列選択されると文字列解除する処理に対する対応（カーソル位置を保持する）
        Dim tbo As TextBox
        Try
            tbo = DirectCast(sender, TextBox)
            With tbo
                ' Nothing here clears sLastTextBoxName, so only the first click on the box selects
                ' all; later focus changes still select all through Enter.
                If .Name <> sLastTextBoxName Then
                    sLastTextBoxName = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
            'Err:処理なし,例外をスルーする
        End Try
    End Sub

    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick
        Dim tbo As TextBox
        Try
            tbo = DirectCast(sender, TextBox)
            ' The picked date replaces the box text, and the sample label is then redrawn from
            ' that text with the current print-format index.
            tbo.Text = SelectDate(tbo.Text, 0, 0, 0, False)
            Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        Catch ex As Exception
            'Err:処理なし,例外をスルーする
        End Try
    End Sub

    Private Sub txtSubmitDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter
        Dim tbo As TextBox
        Try
            tbo = DirectCast(sender, TextBox)
            With tbo

                ' For the date box, IME input is turned off and the current text is saved in
                ' sOldDate, so Leave can restore it; any other text box gets Hiragana input.
                If .Name = Me.txtSubmitDate.Name Then
                    .ImeMode = ImeMode.Off
                    sOldDate = .Text
                Else
                    .ImeMode = ImeMode.Hiragana
                End If

                .SelectAll()

            End With
        Catch ex As Exception
            'Err:処理なし,例外をスルーする
        End Try
    End Sub

    Private Sub txtSubmitDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown

        ' The date box passes True here, while the print-date combo passes False.
        ControlKeyDown(e, True)

    End Sub

    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress
        'ENTER、ESC
        If e.KeyChar = Chr(13) _
        OrElse e.KeyChar = Chr(27) Then
            '蒙るのために，なにもしない
            e.Handled = True
        End If

    End Sub

    Private Sub txtSubmitDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave
        Dim tbo As TextBox
        Try
            tbo = DirectCast(sender, TextBox)

            With tbo
                If .Name = Me.txtSubmitDate.Name Then
                    ' An empty box is left empty; otherwise the text is converted, and if
                    ' conversion yields nothing, the value from Enter comes back.
                    If Len(.Text) > 0 Then
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then
                            .Text = sOldDate
                        End If
                        ' The sample label is redrawn only when the box was not empty.
                        Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
                    End If

                End If

            End With

        Catch ex As Exception
            'Err:処理なし,例外をスルーする
        End Try


    End Sub

    Private Sub txtSubmitDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged

        ' Text set by the loader while bLoad is on does not count as an edit.
        If bLoad = False Then
            bEdit = True
        End If

    End Sub
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        ' A new print format redraws the sample and saves the choice at once, apart from bEdit and
        ' the Save command.
        Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)

        Call SavePrtSubmitDate(Me.cboPrtShinseiDate)

    End Sub

    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown

        ' Same key handling as the date box, except that the flag passed is False.
        ControlKeyDown(e, False)

    End Sub

    ''' <summary>
    ''' As with the date box, Enter and Escape are swallowed.
    ''' </summary>
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        'ENTER、ESC
        If e.KeyChar = Chr(13) _
        OrElse e.KeyChar = Chr(27) Then
            '蒙るのために，なにもしない
            e.Handled = True
        End If
    End Sub


    Private Sub InitDgvYakuNameData()
        Dim ctl As Object

        Try
            '出力用 DataGridView の設定
            With Me.dgvNensyoData
                ' Only the columns built below appear, and each binds by DataPropertyName to the
                ' field named by its column code.
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 40
                .AllowUserToResizeColumns = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 40
                .EnableHeadersVisualStyles = False

                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                ' One column is added per entry of ColCode from 0 to MaxColNum - 1, and its code
                ' chooses a check box, a combo or a text column.
                For i As Integer = 0 To MaxColNum - 1
                    Select Case ColCode(i)
                        Case NensyoColCode.colPrint
                            ctl = New DataGridViewCheckBoxColumn()
                            With DirectCast(ctl, DataGridViewCheckBoxColumn)
                                .Name = ColCode(i)
                                .HeaderText = GetNensyoColName(ColCode(i), PrefCode, PaperType)
                                .DataPropertyName = ColCode(i)
                                .Width = GetNensyoColWidth(ColCode(i))
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                'ソート不可
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                '値のセット
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            'チェックボックス列を追加
                            .Columns.Add(DirectCast(ctl, DataGridViewColumn))
                            '幅の変更を不可
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case NensyoColCode.colYakuType
                            ctl = New DataGridViewComboBoxColumn()

                            With DirectCast(ctl, DataGridViewComboBoxColumn)
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetNensyoColName(ColCode(i), PrefCode, PaperType)
                                .Width = GetNensyoColWidth(ColCode(i))

                                '初めて入力する場合、プルダウンで表示されるコンボボックスのPasteに対する対応
                                .DisplayStyleForCurrentCellOnly = True

                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                                'プルダウンに表示するアイテムを追加
                                .Items.Add("")
                                .Items.Add("常勤役員等")
                                .Items.Add("常勤役員等を直接に補佐する者")
                            End With
                            'コンボボックス列を追加
                            .Columns.Add(DirectCast(ctl, DataGridViewColumn))
                            '幅の変更を不可
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case NensyoColCode.colShinType
                            ctl = New DataGridViewComboBoxColumn()

                            With DirectCast(ctl, DataGridViewComboBoxColumn)
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetNensyoColName(ColCode(i), PrefCode, PaperType)
                                .Width = GetNensyoColWidth(ColCode(i))

                                '初めて入力する場合、プルダウンで表示されるコンボボックスのPasteに対する対応
                                .DisplayStyleForCurrentCellOnly = True

                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                                'プルダウンに表示するアイテムを追加
                                .Items.Add("")
                                ' Same empty-first layout as the officer-type column, with two
                                ' applicant choices.
                                .Items.Add("申請者")
                                .Items.Add("届出者")
                            End With

                            'コンボボックス列を追加
                            .Columns.Add(DirectCast(ctl, DataGridViewColumn))
                            '幅の変更を不可
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case Else
                            ctl = New DataGridViewTextBoxColumn()
                            With DirectCast(ctl, DataGridViewTextBoxColumn)
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetNensyoColName(ColCode(i), PrefCode, PaperType)
                                .Width = GetNensyoColWidth(ColCode(i))
                                'ソート不可
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                ' Column code 2 takes up to 200 characters, and every other text
                                ' column takes 20.
                                If ColCode(i) = 2 Then
                                    .MaxInputLength = 200
                                Else
                                    .MaxInputLength = 20

                                End If

                                ' Text columns with codes 3, 4 and 8 are centred, and the rest are
                                ' left aligned.
                                If ColCode(i) = 4 Or ColCode(i) = 3 Or ColCode(i) = 8 Then
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                Else
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                End If

                            End With
                            'テキストボックス列を追加
                            .Columns.Add(DirectCast(ctl, DataGridViewColumn))
                            '幅の変更を不可
                            .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                    End Select

                Next

                '行の高さ設定
                Dim graw As Graphics = Me.CreateGraphics
                ' Heights scale with screen DPI against 96; at 144 DPI the factor is 1.5, so a
                ' 22-pixel row becomes 33.
                .RowTemplate.Height = CType(.RowTemplate.Height * (graw.DpiY / 96), Integer)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Rows that already exist are scaled too, not only the template for new rows.
                    .Rows(i).Height = CType(.Rows(i).Height * (graw.DpiY / 96), Integer)
                Next
                '幅設定
                For i As Integer = 0 To .Columns.Count - 1
                    ' Column widths scale by horizontal DPI, so later width sums use the scaled
                    ' values.
                    .Columns(i).Width = CType(.Columns(i).Width * (graw.DpiX / 96), Integer)
                Next

                graw.Dispose()

                ' DgvWidth is the unscaled 40-pixel row header plus each visible column width plus
                ' 20; for example, columns of 60 and 200 give 40 + 260 + 20 = 320.
                DgvWidth = .RowHeadersWidth
                For i As Integer = 0 To .Columns.Count - 1
                    If .Columns(i).Visible = True Then
                        DgvWidth = DgvWidth + .Columns(i).Width
                    End If
                Next
                DgvWidth = DgvWidth + 20
            End With

            'MousePointerを通常に戻す
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click

        '閉じる
        Me.Close()

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        '編集していたら保存
        Me.dgvNensyoData.EndEdit()
        ' The result of SaveData is not checked here; any failure is left to SaveData itself.
        SaveData()

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim Ans As DialogResult
        Me.dgvNensyoData.EndEdit()
        '編集していたら保存
        If bEdit = True Then
            ' Same choice as on closing, except that No goes on to print without saving.
            Ans = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                  MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ans = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    Exit Sub
                End If
            ElseIf Ans = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        ' The shared print state must be filled before PrintPreview is called.
        PrintRootForm = Me
        PrintCustID = Me.CustID

        Select Case Me.PaperType

            Case NensyoTypeCode.typeKeikan
                ' Print passes True as the first argument, and the preview handler passes False
                ' with the same patterns.
                Call PrintPreview(True, "*念書*経営業務*", "*念書*経営業務*", False)

            Case NensyoTypeCode.typeRei3
                Call PrintPreview(True, "*念書*使用人*", "*念書*使用人*", False)

            Case NensyoTypeCode.typeSennin
                Call PrintPreview(True, "*念書*専任技術者*", "*念書*専任技術者*", False)


        End Select


    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim Ans As DialogResult
        Me.dgvNensyoData.EndEdit()
        '編集していたら保存
        If bEdit = True Then
            ' Same save prompt as print; Cancel or a failed save stops before the preview.
            Ans = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                  MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ans = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    Exit Sub
                End If
            ElseIf Ans = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        PrintRootForm = Me
        PrintCustID = Me.CustID

        Select Case Me.PaperType

            Case NensyoTypeCode.typeKeikan
                ' Each paper type maps to its own report pattern, passed twice with a last
                ' argument of False.
                Call PrintPreview(False, "*念書*経営業務*", "*念書*経営業務*", False)

            Case NensyoTypeCode.typeRei3
                Call PrintPreview(False, "*念書*使用人*", "*念書*使用人*", False)

            Case NensyoTypeCode.typeSennin
                Call PrintPreview(False, "*念書*専任技術者*", "*念書*専任技術者*", False)
        End Select

    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuCut.Click, mnuEditCut.Click, tlbBtnCut.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            With DirectCast(Me.ActiveControl, TextBox)
                .Cut()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            With DirectCast(Me.ActiveControl, ComboBox)
                ' The combo text goes to the clipboard, the Text format is then read back and
                ' stored again, and selecting index 0 stands in for removing the text.
                Clipboard.SetDataObject(.Text)
                Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
                .SelectedIndex = 0
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            ' Grid cut copies first and deletes after, so the clipboard holds the values before
            ' they are cleared.
            Call dgvCut()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: copy must run before delete, or the clipboard would get the emptied cells.
    ''' </summary>
    Private Sub dgvCut()
        Call dgvCopy()
        Call dgvDelete()
    End Sub
    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuCopy.Click, mnuEditCopy.Click, tlbBtnCopy.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            With DirectCast(Me.ActiveControl, TextBox)
                .Copy()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            With DirectCast(Me.ActiveControl, ComboBox)
                Clipboard.SetDataObject(.Text)
                Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            Call dgvCopy()
        End If

    End Sub

    Private Sub dgvCopy()
        ' Any clipboard error is ignored, so a failed copy leaves the clipboard as it was.
        On Error Resume Next
        Clipboard.SetDataObject(Me.dgvGetClipboard())
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds one text line per row from the selected rectangle, with tab-separated fields and CRLF
    ''' endings; an empty selection or any error gives an empty string.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Dim strBuf As String
        Dim r, c As Integer
        Dim iSR, iER, iSC, iEC As Integer
        Dim val As String

        Try
            If dgvNensyoData.SelectedCells.Count > 0 Then
                Cursor.Current = Cursors.WaitCursor
                strBuf = ""

                '選択状態の行数及び列数を返す
                Call CountSelectedRows(dgvNensyoData, iSR, iER)
                ' The loops below use iSR..iER and iSC..iEC as inclusive index ranges, so every
                ' cell in that rectangle is written, whether or not it is selected.
                Call CountSelectedColumns(dgvNensyoData, iSC, iEC)

                With Me.dgvNensyoData
                    '選択状態の行数分ループ ※表示されている行のみ
                    For r = iSR To iER
                        '選択状態の列数分ループ ※表示されている列のみ
                        For c = iSC To iEC
                            ' A cell with no value is written as an empty field.
                            If Not .Rows(r).Cells(c).Value Is Nothing Then
                                val = .Rows(r).Cells(c).Value
                            Else
                                val = ""
                            End If

                            ' The column Name holds its column code, so the cases below compare
                            ' against those codes.
                            Select Case .Columns(c).Name
                                Case 0 '申請
                                    ' Only a numeric value of 1 becomes a circle mark; "2", text
                                    ' or empty gives an empty field. For example, "1" yields "○"
                                    ' followed by a tab.
                                    If IsNumeric(val) Then
                                        If CType(val, Integer) = 1 Then
                                            strBuf = strBuf & "○" & vbTab
                                        Else
                                            strBuf = strBuf & vbTab
                                        End If
                                    Else
                                        strBuf = strBuf & vbTab
                                    End If

                                ' Code 6 writes nothing, not even a tab, so that column is left
                                ' out of the copied text.
                                Case 6 '生年月日

                                Case Else '上記以外
                                    ' Values containing a line break are quoted: CRLF becomes LF
                                    ' and quotes are doubled. For example, a"b, then a line break,
                                    ' then c, becomes "a""b, LF, c" in quotes.
                                    If val.IndexOf(vbCrLf) >= 0 Then
                                        val = Replace(val, vbCrLf, vbLf)
                                        val = Replace(val, """", """""")
                                        strBuf = strBuf & """" & val & """" & vbTab
                                    Else
                                        strBuf = strBuf & val & vbTab
                                    End If
                            End Select
                        Next
                        ' Drops the last tab and ends the row; for example, A, tab, B, tab becomes
                        ' A, tab, B, CRLF.
                        strBuf = Strings.Left(strBuf, strBuf.LastIndexOf(vbTab)) & vbCrLf
                    Next
                End With

                Cursor.Current = Cursors.Default
            Else
                ' With no selected cells, the result is empty and the clipboard is overwritten
                ' with it.
                strBuf = String.Empty
            End If

            Return strBuf
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The cursor is reset before returning empty, so a failure does not leave the wait
            ' cursor showing.
            Return String.Empty
            'Err
        End Try
    End Function

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuPaste.Click, mnuEditPaste.Click, tlbBtnPaste.Click
        If TypeOf Me.ActiveControl Is TextBox Then
            With DirectCast(Me.ActiveControl, TextBox)
                .Paste()
            End With
        ElseIf TypeOf Me.ActiveControl Is ComboBox Then
            With DirectCast(Me.ActiveControl, ComboBox)
                ' Paste into a combo replaces its whole text with the clipboard text.
                .Text = Clipboard.GetText
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            ' A grid paste goes to dgvPaste, which takes the clipboard contents into the grid.
            Call dgvPaste()
        End If

    End Sub


End Class
