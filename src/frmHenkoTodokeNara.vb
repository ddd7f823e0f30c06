' Edits one cover record of t29_HENKOTODOKE for the current data file. The record is shown as two
' furigana text boxes and a two-column grid. Grid rows 1 to 11 carry a check value of "1"
' (checked) or "2" (unchecked), and row 0 is painted as a grey heading. Load builds the layout,
' reads the stored record and the applicant name labels, then fills empty furigana boxes from
' KihonWisRec2004. m_bLoad keeps the load's own changes from setting m_bEdit; Close, Print and
' Preview offer to save while m_bEdit is set, and only a successful SaveData clears it. Each
' database routine locks, opens, reads or writes, then closes and unlocks.
Option Strict Off
Option Explicit On

Public Class frmHenkoTodokeNara

    ' CustomerID
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            m_lngCustID = Value
        End Set
    End Property
    ''' <summary>
    ''' Set through SetCustID before the form is shown. Load passes it to ConvertErrorDate, and
    ''' saving, printing and the applicant input button all use it.
    ''' </summary>
    Private m_lngCustID As Long

    ''' <summary>
    ''' Holds pnlBase.AutoScrollPosition as read, which WinForms reports as negative offsets. Every
    ''' restore negates both coordinates, so a recorded (0, -120) is written back as (0, 120).
    ''' </summary>
    Private m_pointDisp As Point            ' AutoScrollPos用
    ''' <summary>
    ''' True from the start of Load until the stored data has been read. The change handlers check
    ''' it so that filling the controls does not set m_bEdit.
    ''' </summary>
    Private m_bLoad    As Boolean            ' 初期化中
    ''' <summary>
    ''' Raised by text, committed cell value and checkbox dirty-state changes once loading is over,
    ''' and by the furigana fill in Load. Cleared only when SaveData succeeds.
    ''' </summary>
    Private m_bEdit    As Boolean            ' データ編集中
    Private m_strTitleText As String        ' キャプション
    ''' <summary>
    ''' Set when a Tab press has already called DispCell, so SelectionChanged skips its own call.
    ''' Every other handled key resets it to False.
    ''' </summary>
    Private m_bPressTab As Boolean          ' Tabキー押下中(押下しながらフォーカスが変化中)
    ''' <summary>
    ''' Set by CellMouseMove and CellContentClick, and cleared by CellLeave and by a mouse down or
    ''' up on a check cell. While it is set, CellMouseUp only commits the pending edit instead of
    ''' flipping the value itself.
    ''' </summary>
    Private m_bPressCellCheck As Boolean    ' クリック時のDataGridView セルのチェック中(dgvHenkoJikoData_Leaveイベントでの初期化抑制用)
    ''' <summary>
    ''' False until CellPainting has moved a current cell off the heading row to row 1. Leave resets
    ''' it, so the redirection runs again on the next entry into the grid.
    ''' </summary>
    Private m_bGotFocus As Boolean          ' GotFocusイベント済

    ' dgvHenkoJikoDataのカラム名定義
    Private Const m_cstrColCheckName = "ColCheck"
    ''' <summary>
    ''' The check column is added first (index 0) and the detail column second. CellMouseUp relies
    ''' on that order when it takes ColumnIndex - 1 to reach the check cell of a clicked detail
    ''' cell.
    ''' </summary>
    Private Const m_cstrColDetailName = "ColDetail"

    ''' <summary>
    ''' Grid row indexes of the eleven items; row 0 is the painted heading. InitDgvHenkoJikoData
    ''' adds rows 0 to m_rNum_Sekininsha, so the largest constant fixes the row count at 12. Load
    ''' and save pair each constant with the field constant of the same suffix.
    ''' </summary>
    Private Const m_rNum_Shogo = 1              ' 1.商号又は名称
    Private Const m_rNum_Eigyosho = 2           ' 2.営業所の名称及び所在地
    Private Const m_rNum_ShihonKin = 3          ' 3.資本金額
    Private Const m_rNum_Yakuin = 4             ' 4.役員の氏名
    Private Const m_rNum_KojinGyosha = 5        ' 5.個人業者の氏名
    Private Const m_rNum_Shihainin = 6          ' 6.支配人の氏名
    Private Const m_rNum_OtherEigyo = 7         ' 7.建設業以外に行っている営業の種類
    Private Const m_rNum_ReiSan = 8             ' 8.令第3条に規定する使用人
    Private Const m_rNum_Kessan = 9             ' 9.決算書類等
    Private Const m_rNum_Gijutsusha = 10        ' 10.技術者
    Private Const m_rNum_Sekininsha = 11        ' 11.経営業務の管理責任者

    ' 変更届の表紙テーブル（t29_HENKOTODOKE)
    Private Const tblName_HENKOTODOKE As String = "t29_HENKOTODOKE"       ' テーブル名
    ''' <summary>
    ''' The record holds the two furigana strings and one integer per item, 1 for checked and 2 for
    ''' unchecked.
    ''' </summary>
    Private Const tFld_CorpName_Furigana As String = "CorpName_Furigana"       ' 　商号又は名称（ふりがな）
    Private Const tFld_ApfName_Furigana As String = "ApfName_Furigana"       ' 　代表者氏名（ふりがな）
    Private Const tFld_Shogo As String = "Shogo"                      ' -1.商号又は名称
    Private Const tFld_Eigyosho As String = "Eigyosho"                   ' -2.営業所の名称及び所在地
    Private Const tFld_ShihonKin As String = "ShihonKin"                  ' -3.資本金額
    Private Const tFld_Yakuin As String = "Yakuin"                     ' -4.役員の氏名
    Private Const tFld_KojinGyosha As String = "KojinGyosha"               ' -5.個人業者の氏名
    Private Const tFld_Shihainin As String = "Shihainin"                  ' -6.支配人の氏名
    Private Const tFld_OtherEigyo As String = "OtherEigyo"                ' -7.建設業以外に行っている営業の種類
    Private Const tFld_ReiSan As String = "ReiSan"                    ' -8.令第3条に規定する使用人
    Private Const tFld_Kessan As String = "Kessan"                    ' -9.決算書類等
    Private Const tFld_Gijutsusha As String = "Gijutsusha"                ' -10.技術者
    Private Const tFld_Sekininsha As String = "Sekininsha"                 ' -11.経営業務の管理責任者

    ''' <summary>
    ''' Name of the furigana box clicked last. A click selects all text only when it lands on a
    ''' different box than the previous click, so a second click in the same box places the caret
    ''' normally.
    ''' </summary>
    Private m_MarkCName As String

    Private Sub frmHenkoTodokeNara_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            m_bLoad = True
            m_bEdit = False
            m_bPressTab = False
            m_bPressCellCheck = False
            m_bGotFocus = False

            ' キャプションにファイル位置を表示
            m_strTitleText = Me.Text
            ' The plain caption is kept before the file information is appended, because
            ' InitPnlSheet, called next, shows m_strTitleText in lblTitle.
            Me.Text = Me.Text & GetFileInfoString()

            ' メニューの初期化
            Call InitMnu()

            ' ツールバーの初期化
            Call InitTlb()

            ' pnlSheet初期化
            Call InitPnlSheet()

            ' 商号又は名称,代表者氏名の設定
            lblCorpName.Text = "商号又は名称"
            ' These plain texts stay when no applicant row is found, since
            ' LoadPrintShinseishaDataToLabel only overwrites them from a row.
            lblApfName.Text = "代表者氏名"

            ' 表紙のデータを読み込み
            Using convdate As New ConvertErrorDate()
                ' ConvertErrorDate's ConvertDate is run over t29_HENKOTODOKE for this customer
                ' before the record is read, and the Using block disposes the object right after.
                convdate.CustID = m_lngCustID
                convdate.ConvertDate(tblName_HENKOTODOKE)
            End Using

            ' A failed read only warns. The form stays open with whatever values the grid and
            ' boxes then hold, which start as every item at "2" and empty text.
            If LoadHenkoTodokeData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Clears the grid's initial current cell, so no item shows as selected and the heading
            ' row is not current when the grid first gets focus.
            dgvHenkoJikoData.CurrentCell = Nothing

            ' lblInfoに商号又は名称、代表者名の表示
            If LoadPrintShinseishaDataToLabel() = False Then
                MessageBox.Show("商号又は名称、代表者氏名を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '---------------------------------------------------------------------------------------------
            'フォーカスセット
            txtCorpName_Furigana.Select()

            ' Loading ends before the furigana fill below, so filled-in text counts as an edit and
            ' closing will offer to save it.
            m_bLoad = False

            '[基本]商号又は名称、代表者名（ふりがな）の読込み（データが無いとき）
            If Len(txtCorpName_Furigana.Text) <= 0 Then
                ' An empty stored reading is filled from KihonWisRec2004. Other(0) takes
                ' precedence over Kana(0), and either one is converted to hiragana with StrConv
                ' before display.
                If Len(KihonWisRec2004.Other(0)) > 0 Then
                    txtCorpName_Furigana.Text = StrConv(KihonWisRec2004.Other(0), vbHiragana)
                    m_bEdit = True
                ElseIf Len(KihonWisRec2004.Kana(0)) > 0 Then
                    txtCorpName_Furigana.Text = StrConv(KihonWisRec2004.Kana(0), vbHiragana)
                    m_bEdit = True
                End If
            End If

            ' Same fallback for the representative's reading: Other(1) first, then
            ' Shin_nameKana(0), each converted to hiragana.
            If Len(txtApfName_Furigana.Text) <= 0 Then
                If Len(KihonWisRec2004.Other(1)) > 0 Then
                    txtApfName_Furigana.Text = StrConv(KihonWisRec2004.Other(1), vbHiragana)
                    m_bEdit = True
                ElseIf Len(KihonWisRec2004.Shin_nameKana(0)) > 0 Then
                    txtApfName_Furigana.Text = StrConv(KihonWisRec2004.Shin_nameKana(0), vbHiragana)
                    m_bEdit = True
                End If
            End If

        Catch ex As Exception
            m_bLoad = False
            ' A partly loaded form is closed without saving, so its defaults never replace the stored record.
            m_bEdit = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Close is queued through BeginInvoke, so it runs after the Load handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub frmHenkoTodokeNara_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim r As DialogResult

        ' EndEdit commits a pending checkbox edit first. Its CellValueChanged sets m_bEdit, so the
        ' prompt below sees the change.
        dgvHenkoJikoData.EndEdit()
        If m_bEdit Then
            ' Yes saves, and keeps the form open if saving fails. No closes without saving. Cancel
            ' keeps the form open.
            r = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If r = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf r = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmHenkoTodokeNara_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        'リサイズ開始時のスクロール位置を記録
        m_pointDisp = pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmHenkoTodokeNara_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Try
            ' Nothing is laid out while the form is minimised or while Load is still running,
            ' since InitPnlSheet does that layout itself.
            If Me.WindowState = FormWindowState.Minimized Or m_bLoad Then
                Exit Sub
            End If

            ' AutoScroll stays off while pnlSheet and pnlShadow are moved and is switched back on
            ' at the end. The position recorded in m_pointDisp is then restored.
            pnlBase.AutoScroll = False

            ' dgvの高さ調整
            If m_bLoad = False And Me.Visible = True Then
                ' 初期起動直後にresizeイベントが発生するケースがあるため、コントロールが表示された後ルーチンを実行する
                Call AdjustDgvHenkoJikoDataHeight()
            End If

            ' pnlSheet is centred when more than 20 pixels of margin fit on each side, and
            ' otherwise pinned 20 from the edge. For example, pnlBase 900 wide and pnlSheet 600
            ' wide gives 900 > 640, so Left = 150.
            With pnlSheet
                ' pnlSheetをpnlBase内に収まるよう中央に設定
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
                ' ちょっとした調整(影の分も考慮）
                If .Left > 20 And .Top = 20 Then
                    ' When only one axis is pinned at 20, the centred axis moves 8 pixels back.
                    ' For example, Left 150 with Top 20 becomes Left 142 and Top 20.
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                'set shadow
                If .Left = 20 And .Top = 20 Then
                    ' When both axes are pinned, the sheet moves to (10, 10), so its shadow,
                    ' always 10 pixels right and down, starts at (20, 20).
                    .Left = 10
                    .Top = 10
                End If

                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            pnlBase.AutoScroll = True
            ' The stored position is negated because AutoScrollPosition reads back negative
            ' offsets but is set with positive ones.
            pnlBase.AutoScrollPosition = New Point(m_pointDisp.X * -1, m_pointDisp.Y * -1)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        'スクロールするたびにスクロール位置を記録
        m_pointDisp = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        'フォーカスがテキストボックスにある状態でマウスホイールスクロールを行った場合
        '位置が重なったコントロールの上にいれば親コントロールがスクロールしてしまうため
        'この処理を行う。
        'スクロールするたびにスクロール位置を記録
        m_pointDisp = pnlBase.AutoScrollPosition
    End Sub

    ''' <summary>
    ''' Both furigana boxes switch the IME to hiragana input on entry and select all their text, so
    ''' typing replaces the current reading.
    ''' </summary>
    Private Sub textBox_Enter(sender As Object, e As System.EventArgs) Handles txtApfName_Furigana.Enter, txtCorpName_Furigana.Enter
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)
            With objTextBox
                .ImeMode = Windows.Forms.ImeMode.Hiragana

                .SelectAll()
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApfName_Furigana.Click, txtCorpName_Furigana.Click
        Dim objTextBox As TextBox

        Try
            objTextBox = CType(sender, TextBox)
            With objTextBox
                If .Name <> m_MarkCName Then
                    m_MarkCName = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub textBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtApfName_Furigana.KeyDown, txtCorpName_Furigana.KeyDown
        Call ControlKeyDown(e, True)
    End Sub

    ''' <summary>
    ''' Enter and Escape are swallowed, so neither character reaches the furigana boxes.
    ''' </summary>
    Private Sub textBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtApfName_Furigana.KeyPress, txtCorpName_Furigana.KeyPress
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ChrW(27) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textBox_TextChanged(sender As Object, e As System.EventArgs) Handles txtApfName_Furigana.TextChanged, txtCorpName_Furigana.TextChanged
        If m_bLoad = False Then
            m_bEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Opens applicant input for this customer, then rereads the label texts so the heading shows
    ''' any change made there.
    ''' </summary>
    Private Sub btnInputShinseisha_Click(sender As Object, e As System.EventArgs) Handles btnInputShinseisha.Click
        ' 申請者情報入力
        InputShinseishaData(m_lngCustID, "", 0)

        If LoadPrintShinseishaDataToLabel() = False Then
            MessageBox.Show("商号又は名称、代表者氏名を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub mnuFileExit_Click(sender As Object, e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' EndEdit commits a checkbox edit still pending in the grid, so SaveData writes it.
    ''' </summary>
    Private Sub mnuFileSave_Click(sender As Object, e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' データベース上書き保存
        dgvHenkoJikoData.EndEdit()

        Call SaveData()
    End Sub

    ''' <summary>
    ''' Yes saves first and stops if that fails. No prints without saving. Cancel stops. The shared
    ''' PrintRootForm and PrintCustID are then assigned before PrintPreview runs with True as its
    ''' first argument.
    ''' </summary>
    Private Sub mnuFilePrint_Click(sender As Object, e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        dgvHenkoJikoData.EndEdit()
        ' 編集中であれば保存確認
        If m_bEdit = True Then
            Dim r As DialogResult
            r = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If r = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf r = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' 印刷
        PrintRootForm = Me
        PrintCustID = m_lngCustID
        PrintPreview(True, "*変更届*表紙*", "*変更届*表紙*", False)
    End Sub

    ''' <summary>
    ''' Same save prompt and shared assignments as printing. Only the first PrintPreview argument
    ''' differs, False here.
    ''' </summary>
    Private Sub mnuFilePreview_Click(sender As Object, e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        dgvHenkoJikoData.EndEdit()
        ' 編集中であれば保存確認
        If m_bEdit = True Then
            Dim r As DialogResult
            r = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If r = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf r = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' 印刷プレビュー
        PrintRootForm = Me
        PrintCustID = m_lngCustID
        PrintPreview(False, "*変更届*表紙*", "*変更届*表紙*", False)
    End Sub

    ''' <summary>
    ''' Icons are looked up by key in frmIcon.imglstMain256, using the same four keys as InitTlb.
    ''' Any exception ends the assignments and is swallowed.
    ''' </summary>
    Private Sub InitMnu()
        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images.Item("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images.Item("IDM_MNUFILEEXIT")
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images.Item("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images.Item("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Docks pnlBase to fill the form before the grid is built, because InitDgvHenkoJikoData
    ''' resizes the form and sizes the grid from pnlBase's height.
    ''' </summary>
    Private Sub InitPnlSheet()

        pnlBase.Dock = DockStyle.Fill

        ' ------------------------------------------------------------------------------------------
        ' dgvHenkoJikoData初期化
        Call InitDgvHenkoJikoData()

        ' Uses the same centring rules and 8- and 10-pixel offsets as the Resize handler, applied
        ' to the form size that InitDgvHenkoJikoData has just set.
        pnlBase.AutoScroll = False
        ' 必要なパネルサイズがbaseパネルよりも小さい場合の位置設定
        With pnlSheet
            ' pnlSheetをpnlBase内に収まるよう中央に設定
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
            ' ちょっとした調整(影の分も考慮）
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            'set shadow
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
        End With

        ' shadow panel
        pnlShadow.Size = pnlSheet.Size
        ' The shadow copies the sheet's size and sits 10 pixels right and down. On later resizes,
        ' AdjustDgvHenkoJikoDataHeight updates only its height.
        pnlShadow.Left = pnlSheet.Left + 10
        pnlShadow.Top = pnlSheet.Top + 10

        ' Title Set
        With lblTitle
            .Text = m_strTitleText
            ' lblTitle is centred in the sheet when it fits, and otherwise placed 20 from the
            ' left. pnlTitleBack is offset 5 pixels right and down from it as its shadow.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            ' ちょっとした調整
            .Top = 25

            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True

    End Sub

    ''' <summary>
    ''' Builds the check and detail columns and twelve rows, then sizes the form twice. First it
    ''' takes the full working-area height, so AdjustDgvHenkoJikoDataHeight can fit as many rows as
    ''' the screen allows. Then it shrinks to the height the sheet actually needs.
    ''' </summary>
    Private Sub InitDgvHenkoJikoData()
        Dim i As Integer
        Dim Column As DataGridViewCheckBoxColumn
        Dim detailCol As DataGridViewTextBoxColumn
        Dim wxRect As Rectangle

        Try
            Cursor.Current = Cursors.WaitCursor

            dgvHenkoJikoData.AutoGenerateColumns = False

            dgvHenkoJikoData.ColumnHeadersHeight = 4
            dgvHenkoJikoData.ColumnHeadersVisible = False
            dgvHenkoJikoData.AllowUserToAddRows = False
            dgvHenkoJikoData.AllowUserToDeleteRows = False
            ' サイズ変更の許可
            dgvHenkoJikoData.AllowUserToResizeRows = False
            dgvHenkoJikoData.RowTemplate.Height = 30

            dgvHenkoJikoData.RowHeadersWidth = 4

            ' 行ヘッダー非表示
            dgvHenkoJikoData.RowHeadersVisible = False
            dgvHenkoJikoData.GridColor = Color.Black
            dgvHenkoJikoData.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            dgvHenkoJikoData.MultiSelect = False


            '　■チェック列
            Column = New DataGridViewCheckBoxColumn
            With Column
                .DataPropertyName = m_cstrColCheckName
                .Name = m_cstrColCheckName
                .HeaderText = ""
                .Width = 30
                ' The check column holds strings: "1" shows as checked and "2" as unchecked,
                ' matching the 1 and 2 integers stored in the table.
                .TrueValue = "1"
                .FalseValue = "2"
            End With
            dgvHenkoJikoData.Columns.Add(Column)
            dgvHenkoJikoData.Columns(dgvHenkoJikoData.Columns.Count - 1).Resizable = DataGridViewTriState.False

            '　■詳細列
            detailCol = New DataGridViewTextBoxColumn
            With detailCol
                .DataPropertyName = m_cstrColDetailName
                .Name = m_cstrColDetailName
                .HeaderText = ""
                .Width = 250
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The detail column is read-only and its selection colours are neutralised, so
                ' clicking it neither edits nor highlights text. CellMouseUp turns such a click
                ' into a toggle of the check cell to its left.
                .ReadOnly = True
                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            End With
            dgvHenkoJikoData.Columns.Add(detailCol)
            dgvHenkoJikoData.Columns(dgvHenkoJikoData.Columns.Count - 1).Resizable = DataGridViewTriState.False

            ' ------------------------------------------------------- 行追加(11項目分）-----
            For i = 0 To m_rNum_Sekininsha
                ' Row 0 matches no Case, so it gets no detail text and is left for CellPainting to
                ' draw as the heading. Every row, including the heading, starts unchecked ("2").
                dgvHenkoJikoData.Rows.Add()
                Select Case i
                    Case m_rNum_Shogo
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "商号又は名称"
                    Case m_rNum_Eigyosho
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "営業所の名称又は所在地"
                    Case m_rNum_ShihonKin
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "資本金額"
                    Case m_rNum_Yakuin
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "役員の氏名"
                    Case m_rNum_KojinGyosha
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "個人業者の氏名"
                    Case m_rNum_Shihainin
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "支配人の氏名"
                    Case m_rNum_OtherEigyo
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "建設業以外に行っている営業の種類"
                    Case m_rNum_ReiSan
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "令第3条に規定する使用人"
                    Case m_rNum_Kessan
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "決算書類等"
                    Case m_rNum_Gijutsusha
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "技術者"
                    Case m_rNum_Sekininsha
                        dgvHenkoJikoData.Item(m_cstrColDetailName, i).Value = "経営業務の管理責任者"
                End Select
                dgvHenkoJikoData.Item(m_cstrColCheckName, i).Value = "2"
            Next i

            ' The heading row's check cell is read-only, so it cannot be toggled.
            dgvHenkoJikoData(0, 0).ReadOnly = True
            dgvHenkoJikoData.Rows(0).DefaultCellStyle.SelectionBackColor = Color.Transparent

            ' 一時的に縦幅をウィンドウ高さに設定または任意の高さに設定（ワークエリア取得）
            wxRect = Screen.PrimaryScreen.WorkingArea

            ' Example: with a 1040-pixel working area the form is first 1040 high with Top 0.
            ' After the grid is fitted, the height becomes 34 plus the menu and toolbar heights
            ' plus pnlSheet.Height plus 40, and Top is half the leftover space.
            Me.Height = wxRect.Height
            Top = (wxRect.Height - Me.Height) \ 2

            ' dgvHenkoJikoDataの縦幅をpnlBaseの縦幅に合わせて調整
            Call AdjustDgvHenkoJikoDataHeight()

            ' 表示に大きく関わるフォーム高さを必要十分値に設定
            Me.Height = 34 + mnuHenkoTodoke.Height + tlbHenkoTodoke.Height + pnlSheet.Height + 40
            Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fits as many 30-pixel rows as pnlBase's height allows while keeping 275 pixels for the
    ''' content below the grid. It then shrinks pnlSheet and its shadow to end 25 pixels below the
    ''' grid, and sets and centres the grid width.
    ''' </summary>
    Private Sub AdjustDgvHenkoJikoDataHeight()
        Dim RowHeight As Integer
        Dim i As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            With dgvHenkoJikoData

                ' 縦幅を最大にして行数を求める
                pnlSheet.Height = pnlBase.Height - 40
                'キャプション等の高さ
                RowHeight = 3 + (.RowTemplate.Height * 4)
                ' Starts from 3 pixels plus four rows (123) and adds one row per pass for rows 4
                ' to 11 while 275 still fits. A sheet 560 high stops at 273, showing nine rows. A
                ' tall enough sheet reaches 363, which is all twelve rows.
                For i = 4 To m_rNum_Sekininsha
                    RowHeight = RowHeight + .RowTemplate.Height
                    ' ラベル(275)を表示可能なら
                    If RowHeight + 275 > pnlSheet.Height Then
                        RowHeight = RowHeight - .RowTemplate.Height
                        Exit For
                    End If
                Next i

                ' dgvHenkoJikoDataの高さ設定
                .Height = RowHeight

                ' pnlSheetのサイズにdgvHenkoJikoData下詳細との位置関係を考慮
                pnlSheet.Height = .Bottom + 25
                ' 基本の影
                pnlShadow.Height = pnlSheet.Height

                'チェック列の幅と詳細列の幅を加味
                .Width = dgvHenkoJikoData.Columns(m_cstrColCheckName).Width
                .Width = .Width + dgvHenkoJikoData.Columns(m_cstrColDetailName).Width
                ' The width is the two column widths (30 + 250 = 280), plus 20 for a vertical
                ' scrollbar when fewer than twelve rows fit, or plus 3 otherwise. A full grid of
                ' 363 is not below 360, so it gets 283.
                If RowHeight < .RowTemplate.Height * 12 Then
                    '20は縦スクロールバーの幅
                    .Width = .Width + 20
                Else
                    .Width = .Width + 3
                End If
                'Widthが変わった位置を調整
                .Left = (pnlSheet.Width - .Width) \ 2

            End With

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every cell. It may first move the current cell off the heading row, then
    ''' custom-draws the heading row and the current detail cell, and finally hands each cell to
    ''' PaintCheckCell.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvHenkoJikoData.CellPainting
        Dim txtString As String

        ' colCheckの一行目が選択不可なため、それに伴うフォーカスの設定を行う
        ' （これをしないと行選択を含む矩形枠が表示されてしまう）
        Try
            ' Once per entry into the grid, a current cell on the heading row moves to the check
            ' cell of row 1. m_bGotFocus stops this from repeating on every paint until Leave
            ' clears it.
            If m_bGotFocus = False Then
                With dgvHenkoJikoData
                    If .CurrentCell IsNot Nothing Then
                        If .CurrentCell.RowIndex = 0 Then
                            .CurrentCell = .Item(m_cstrColCheckName, 1)
                            m_bGotFocus = True
                        End If
                    End If
                End With
            End If
        Catch ex As Exception

        End Try

        ' 一行目の描画
        If e.ColumnIndex >= 0 And e.RowIndex = 0 Then
            ' The heading cell is painted in full first, then overdrawn with an AppWorkspace-grey
            ' rectangle and centred caption text. e.Handled stops the grid from painting it again.
            Dim myRect As New Rectangle
            Dim lngBrush As New SolidBrush(SystemColors.AppWorkspace)
            Try
                ' セル枠や状態に関する描画
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                With e.CellBounds

                    ' それぞれ中央に配置されるようにRECTANGLEを生成
                    If dgvHenkoJikoData.Columns(e.ColumnIndex).Name = m_cstrColCheckName Then
                        myRect = New Rectangle(.X + 1, .Y + 1, .Width - 2, .Height - 2)
                        txtString = "※"
                    ElseIf dgvHenkoJikoData.Columns(e.ColumnIndex).Name = m_cstrColDetailName Then
                        myRect = New Rectangle(.X, .Y + 1, .Width - 1, .Height - 2)
                        txtString = "変　　更　　事　　項"
                    Else
                        txtString = ""
                    End If

                End With

                ' セル背景色グレーの描画
                e.Graphics.FillRectangle(lngBrush, myRect)

                ' 行、列のヘッダーに文字列を描画
                If Len(txtString) > 0 Then
                    TextRenderer.DrawText(e.Graphics, txtString, e.CellStyle.Font, myRect, SystemColors.ActiveCaptionText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If

                e.Handled = True
            Catch ex As Exception

            Finally
                lngBrush.Dispose()
            End Try
        End If

        ' 二行目以降の選択した行のdetail列のみ通常の色で描画(詳細列の場合)
        If dgvHenkoJikoData.CurrentCell IsNot Nothing AndAlso dgvHenkoJikoData.CurrentCell.ColumnIndex = e.ColumnIndex AndAlso dgvHenkoJikoData.CurrentCell.RowIndex = e.RowIndex AndAlso dgvHenkoJikoData.Columns(e.ColumnIndex).Name = m_cstrColDetailName And e.RowIndex > 0 Then
            ' The current detail cell of an item row is repainted with its normal back colour, and
            ' its text is drawn left-aligned, so the selected item shows no selection highlight.
            Dim myRect As New Rectangle
            Dim lngBrush As New SolidBrush(e.CellStyle.BackColor)
            Try

                ' セル枠や状態に関する描画
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                txtString = ""
                With e.CellBounds
                    myRect = New Rectangle(.X + 1, .Y + 1, .Width - 3, .Height - 3)

                    txtString = e.Value
                End With

                ' セル背景色グレーの描画
                e.Graphics.FillRectangle(lngBrush, myRect)

                ' 行、列のヘッダーに文字列を描画
                If Len(txtString) > 0 Then
                    TextRenderer.DrawText(e.Graphics, txtString, e.CellStyle.Font, myRect, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter)
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                lngBrush.Dispose()
            End Try
        End If
        ' チェックボックスのセルは値（"1"/"2"）から描く（Mono は文字列の値を読まない）
        PaintCheckCell(dgvHenkoJikoData, e)
    End Sub

    ''' <summary>
    ''' Disables the IME inside the grid, whose cells only take checkbox input. It also puts pnlBase
    ''' back at the recorded scroll position, so entering a cell does not move the panel.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHenkoJikoData.CellEnter
        Try
            Dim objDGV As DataGridView
            objDGV = CType(sender, DataGridView)
            objDGV.ImeMode = Windows.Forms.ImeMode.Disable

            pnlBase.AutoScrollPosition = New Point(m_pointDisp.X * -1, m_pointDisp.Y * -1)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvHenkoJikoData_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHenkoJikoData.CellLeave
        m_bPressCellCheck = False
    End Sub

    ''' <summary>
    ''' Scrolls the new current cell into view, unless a Tab press has already done so through
    ''' DispCell.
    ''' </summary>
    Private Sub dgvHenkoJikoData_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvHenkoJikoData.SelectionChanged
        Try
            Dim dgvTmp As DataGridView

            dgvTmp = CType(sender, DataGridView)
            If m_bPressTab = False Then
                Call DispCell(dgvTmp)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Brings the current cell into view within pnlBase rather than within the grid. It converts
    ''' the cell rectangle to pnlBase's visible area by adding pnlSheet's and the grid's offsets. It
    ''' then moves pnlBase's scrollbars only as far as needed, clamped between Minimum and Maximum -
    ''' LargeChange - 1, and records the result in m_pointDisp.
    ''' </summary>
    Private Sub DispCell(ByVal dgv As DataGridView, Optional bTab As Boolean = False, Optional bShift As Boolean = False)
        Dim rCurrentCellRect As Rectangle
        Dim bTabDown As Boolean
        Dim i As Integer
        Dim dispPos As Integer
        Dim dispPos2 As Integer
        Dim FCI As Integer
        Dim ii As Integer

        Try
            ' dgvでスクロールバーが表示されている場合にスクロールバー表示を考慮(表示用座標補正）
            ' 現在のセル(カレントセル）の矩形取得
            If dgv.CurrentCell Is Nothing = False Then
                FCI = 0
                With dgv
                    rCurrentCellRect = .GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, False)

                    ' The grid itself is kept scrolled to its first column, the check column.
                    .FirstDisplayedScrollingColumnIndex = .Columns(m_cstrColCheckName).Index

                    ' ----------------------------------------------------------------------------
                    ' (HORIZON) 横スクロールバー表示されていて、カーソルがdgvの一番左にある場合（dispPos < 0）に、スクロール位置をずらす
                    With pnlBase.HorizontalScroll
                        If .Visible Then
                            ' dgvが横スクロールバー表示の状態
                            If bTabDown Then
                                ' tab,shift+down
                                If bShift = False Then
                                    ' 一番左で右へ戻る
                                    .Value = .Minimum
                                    dgv.FirstDisplayedScrollingColumnIndex = FCI
                                Else
                                    ' 一番左で左へ戻るで右へ戻る
                                    .Value = .Maximum - .LargeChange - 1
                                    dgv.FirstDisplayedScrollingColumnIndex = dgv.Columns.Count - 1
                                End If
                            Else
                                ' カーソルキーと設定されている場合は行数確定後処理後方
                                dispPos = rCurrentCellRect.Left + pnlSheet.Left + dgv.Left
                                dispPos2 = dispPos + rCurrentCellRect.Width


                                If dispPos <= 0 Then
                                    ' pnlBase内において左端に位置している場合はスクロール位置調整
                                    ii = .Value + dispPos
                                    If ii > .Maximum - .LargeChange - 1 Then
                                        .Value = .Maximum - .LargeChange - 1
                                    ElseIf ii > .Minimum Then
                                        If dgv.CurrentCell.ColumnIndex = FCI Then
                                            If ii - dgv.RowHeadersWidth > .Minimum Then
                                                ii = ii - dgv.RowHeadersWidth
                                            End If
                                        End If
                                        .Value = ii
                                    Else
                                        .Value = .Minimum
                                    End If

                                End If
                                If dispPos2 > .LargeChange Then
                                    ' pnlBase内において右端に位置している場合はスクロール位置調整
                                    ii = .Value + dispPos2 - .LargeChange
                                    If ii > .Maximum - .LargeChange - 1 Then
                                        .Value = .Maximum - .LargeChange - 1
                                    ElseIf ii > .Minimum Then
                                        .Value = ii
                                    Else
                                        .Value = .Minimum
                                    End If
                                End If

                            End If

                        End If
                    End With

                    ' ----------------------------------------------------------------------------
                    ' (VERTICAL) 縦スクロールバー表示されていて、カーソルがdgvの一番上にある場合（dispPos < 0）に、スクロール位置をずらす
                    With pnlBase.VerticalScroll
                        If .Visible Then
                            ' dgvが縦スクロールバー表示の状態

                            ' カーソルキーと設定されている場合は行数確定後
                            dispPos = rCurrentCellRect.Top + pnlSheet.Top + dgv.Top
                            dispPos2 = dispPos + rCurrentCellRect.Height

                            If dispPos <= 0 Then
                                ' pnlBase内において上端に位置している場合はスクロール位置調整
                                ii = .Value + dispPos
                                If ii > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf ii > .Minimum Then
                                    ' 1行目(項目)にカーソルがある場合はヘッダー考慮
                                    If dgv.CurrentCell.RowIndex = 0 Then
                                        If ii - dgv.ColumnHeadersHeight > .Minimum Then
                                            ii = ii - dgv.RowHeadersWidth
                                        End If
                                    End If
                                    .Value = ii
                                Else
                                    .Value = .Minimum
                                End If
                            End If
                            If dispPos2 > .LargeChange Then
                                ' pnlBase内において下端に位置している場合はスクロール位置調整
                                ii = .Value + dispPos2 - .LargeChange
                                If ii > .Maximum - .LargeChange - 1 Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf ii > .Minimum Then
                                    .Value = ii
                                Else
                                    .Value = .Minimum
                                End If
                            End If

                        End If
                    End With

                End With

                ' Recorded so that CellEnter, CellBeginEdit, the dirty-state handler and Resize
                ' return to this position.
                m_pointDisp = pnlBase.AutoScrollPosition
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvHenkoJikoData_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvHenkoJikoData.CellBeginEdit
        ' スクロール位置の復元
        pnlBase.AutoScrollPosition = New Point(m_pointDisp.X * -1, m_pointDisp.Y * -1)
        ' チェックボックスのセルは今のチェックから編集を始める（押すとこれが切り替わる）
        BeginEditCheckCell(dgvHenkoJikoData, e)
    End Sub

    ''' <summary>
    ''' On leaving the grid, a pending edit is committed and the current cell is cleared. The next
    ''' entry then starts without a current cell, and CellPainting's heading-row redirection can run
    ''' again.
    ''' </summary>
    Private Sub dgvHenkoJikoData_Leave(sender As Object, e As System.EventArgs) Handles dgvHenkoJikoData.Leave
        Try
            Dim dgvTmp As DataGridView

            dgvTmp = CType(sender, DataGridView)
            If dgvTmp.CurrentCell IsNot Nothing Then
                ' dgvHenkoJikoDataの一行目にcurrentCellがあると状態がおかしくなるため初期化

                dgvTmp.EndEdit()
                dgvTmp.CurrentCell = Nothing
                m_bGotFocus = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the grid's navigation so the cursor stays on the check column of item rows. Tab and
    ''' Right step down a row, and Shift+Tab and Left step up. Tab past the last item and Shift+Tab
    ''' before the first leave the grid.
    ''' </summary>
    Private Sub dgvHenkoJikoData_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvHenkoJikoData.KeyDown
        Dim dgvTmp As DataGridView

        Try
            dgvTmp = CType(sender, DataGridView)

            ' カーソルキーとtab,enter,shift+tabのキー処理 ----------------------------------------------------------------------------
            If e.KeyCode = Keys.Return Then
                ' ■エンターキー押下

                ' enterでセルの移動
                Call MoveCellBelow(dgvTmp)
                m_bPressTab = False


            ElseIf e.Shift = False And e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Right Then
                ' ■TABキー押下またはカーソル右押下
                If e.KeyCode = Keys.Tab Then
                    ' And binds before OrElse, so this branch handles Tab without Shift, or Right
                    ' with any modifier. Tab on the last row jumps to the last column and re-sends
                    ' Tab, so focus leaves the grid instead of wrapping.
                    If dgvTmp.CurrentCell.RowIndex = dgvTmp.Rows.Count - 1 Then
                        dgvTmp.CurrentCell = dgvTmp(dgvTmp.Columns.Count - 1, dgvTmp.CurrentCell.RowIndex)
                        SendKeys.Send("{Tab}")
                        Exit Sub
                    End If
                End If

                ' tab,right で右へ移動
                '（右カーソルの場合、標準だと動いてくれないため）
                SendKeys.Send("{Down}")
                e.Handled = True

                ' For Tab, DispCell runs here, and m_bPressTab makes SelectionChanged skip its own
                ' call.
                If e.KeyCode = Keys.Tab Then
                    Call DispCell(dgvTmp, True)
                    m_bPressTab = True
                Else
                    m_bPressTab = False
                End If

                ' 横スクロールバーを移動(カーソルを矢印で移動させた場合に横スクロールが正しく動かないため）
                With pnlBase.HorizontalScroll
                    If .Visible Then
                        .Value = .Minimum + 100
                    End If
                End With

            ElseIf e.Shift = True And e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Left Then
                ' ■shift+TABキー押下またはカーソル左押下
                If e.KeyCode = Keys.Tab Then
                    ' This branch handles Shift+Tab, or Left with any modifier. Shift+Tab on the
                    ' first item's check cell moves to the heading cell and re-sends Shift+Tab, so
                    ' focus leaves the grid backwards.
                    If dgvTmp.Columns(dgvTmp.CurrentCell.ColumnIndex).Name = m_cstrColCheckName Then
                        If dgvTmp.CurrentCell.RowIndex = 1 Then
                            dgvTmp.CurrentCell = dgvTmp(0, 0)
                            SendKeys.Send("+{Tab}")
                            Exit Sub
                        End If
                    End If
                End If

                ' shift+tab で左へ移動
                If dgvTmp.Columns(dgvTmp.CurrentCell.ColumnIndex).Name <> m_cstrColCheckName Then
                    ' From the detail column the cursor returns to the check column of the same
                    ' row. From the check column an Up key is sent instead.
                    Call MoveCellLeft(dgvTmp)
                Else
                    SendKeys.Send("{Up}")
                End If
                e.Handled = True

                If e.KeyCode = Keys.Tab Then
                    dgvTmp.CurrentCell = dgvTmp(m_cstrColCheckName, dgvTmp.CurrentCell.RowIndex)
                    Call DispCell(dgvTmp, True, True)
                    m_bPressTab = True
                Else
                    m_bPressTab = False
                End If

                ' 横スクロールバーを移動(カーソルを矢印で移動させた場合に横スクロールが正しく動かないため）
                With pnlBase.HorizontalScroll
                    If .Visible Then
                        .Value = .Minimum + 100
                    End If
                End With

            ElseIf e.KeyCode = Keys.Up Then
                ' ■カーソル上押下
                If dgvTmp.CurrentCell.RowIndex = 1 Then
                    ' Up on the first item row is swallowed, so the cursor never reaches the
                    ' heading row.
                    e.Handled = True
                    Exit Sub
                End If
                Call MoveCellAbove(dgvTmp)

                m_bPressTab = False

            ElseIf e.KeyCode = Keys.Down Then
                ' ■カーソル下押下
                Call MoveCellBelow(dgvTmp)

                m_bPressTab = False

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Whatever column is current, the current cell moves to the check column of the same row.
    ''' </summary>
    Private Sub MoveCellRight(ByVal dgv As DataGridView, Optional bEditing As Boolean = False)
        Dim StartIndex As Integer
        Try
            If bEditing = True Then
                StartIndex = -1
            Else
                StartIndex = 0
            End If

            With dgv
                If .CurrentCell IsNot Nothing Then
                    ' ColDetailがマージ処理のため選択されるとEditでフォーカス移動が起こるため対策
                    .CurrentCell = dgv(m_cstrColCheckName, .CurrentCell.RowIndex)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MoveCellLeft(ByVal dgv As DataGridView, Optional bEditing As Boolean = False)
        Dim StartIndex As Integer

        Try
            If bEditing = True Then
                StartIndex = 1
            Else
                StartIndex = 0
            End If

            With dgv
                If .CurrentCell IsNot Nothing Then
                    ' ColDetailがマージ処理のため選択されるとEditでフォーカス移動が起こるため対策
                    .CurrentCell = dgv(m_cstrColCheckName, .CurrentCell.RowIndex)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks from the current row upward. At the first row whose upper neighbour's style back
    ''' colour is not AppWorkspace, it places the current cell on that row's check column. From row
    ''' 0 the loop does not run.
    ''' </summary>
    Private Sub MoveCellAbove(ByVal dgv As DataGridView, Optional bEditing As Boolean = False)
        Dim StartIndex As Integer
        Dim i As Integer

        Try
            If bEditing = True Then
                StartIndex = 1
            Else
                StartIndex = 0
            End If

            With dgv
                If .CurrentCell IsNot Nothing Then
                    For i = .CurrentCell.RowIndex + StartIndex To 1 Step -1 ' 縦方向の長さ分
                        ' 背景グレーアウトの項目以外を置く（押されてきた方向）※対象は行単位
                        If dgv(.CurrentCell.ColumnIndex, i - 1).Style.BackColor.Equals(SystemColors.AppWorkspace) = False Then
                            .CurrentCell = dgv(m_cstrColCheckName, i)
                            Exit For
                        End If
                    Next
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks from the current row down to the second-to-last row. At the first row whose lower
    ''' neighbour's style back colour is not AppWorkspace, it places the current cell on that row's
    ''' check column. From the last row the loop does not run.
    ''' </summary>
    Private Sub MoveCellBelow(ByVal dgv As DataGridView, Optional bEditing As Boolean = False)
        Dim StartIndex As Integer
        Dim i As Integer

        Try
            If bEditing = True Then
                StartIndex = -1
            Else
                StartIndex = 0
            End If

            With dgv
                If .CurrentCell IsNot Nothing Then
                    For i = .CurrentCell.RowIndex + StartIndex To .Rows.Count - 2 ' 縦方向の長さ分
                        ' 背景グレーアウトの項目以外を置く（押されてきた方向）※対象は行単位
                        If dgv(.CurrentCell.ColumnIndex, i + 1).Style.BackColor.Equals(SystemColors.AppWorkspace) = False Then
                            .CurrentCell = dgv(m_cstrColCheckName, i)
                            Exit For
                        End If
                    Next
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A press on a check cell while m_bPressCellCheck is set clears the flag and commits the
    ''' pending edit, so the following mouse-up flips a committed value.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvHenkoJikoData.CellMouseDown
        Try
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
                Exit Sub
            End If

            ' チェックボックス列のチェックを外すときに使用
            If m_bPressCellCheck = True Then
                If TypeOf dgvHenkoJikoData(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then
                    m_bPressCellCheck = False
                    dgvHenkoJikoData.EndEdit()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvHenkoJikoData_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvHenkoJikoData.CellMouseMove
        m_bPressCellCheck = True
    End Sub

    ''' <summary>
    ''' Only left clicks on item rows act. The heading row and header cells with negative indexes
    ''' are ignored.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvHenkoJikoData.CellMouseUp
        Dim dgvTmp As DataGridView
        Dim wxCell As DataGridViewCell

        Try
            If e.Button <> Windows.Forms.MouseButtons.Left Then
                Exit Sub
            End If

            dgvTmp = CType(sender, DataGridView)

            If e.ColumnIndex < 0 OrElse e.RowIndex <= 0 Then
                Exit Sub
            End If

            ' チェックボックス列の処理 ----------------------------------------------------------------------------
            If TypeOf dgvTmp(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then

                ' When m_bPressCellCheck is still set, the pending edit is only committed and
                ' editing restarted, without a second flip.
                If m_bPressCellCheck = True Then
                    m_bPressCellCheck = False
                    dgvTmp.EndEdit()
                    dgvTmp.BeginEdit(True)

                    Exit Sub
                End If

                ' Otherwise the value is flipped by hand: "1" becomes "2", and anything else,
                ' Nothing included, becomes "1".
                With dgvTmp(e.ColumnIndex, e.RowIndex)
                    If CStr(.Value) = "1" Then
                        .Value = "2"
                    Else
                        .Value = "1"
                    End If
                End With

                ' EndEdit commits the flipped value, and BeginEdit(True) reopens the cell for
                ' editing.
                dgvTmp.EndEdit()
                dgvTmp.BeginEdit(True)

            ElseIf dgvTmp.Columns(e.ColumnIndex).Name = m_cstrColDetailName Then
                ' A click on an item's text toggles its check cell, the column to its left, with
                ' the same "1"/"2" flip.
                wxCell = dgvTmp(e.ColumnIndex - 1, e.RowIndex)
                With wxCell
                    If CStr(.Value) = "1" Then
                        .Value = "2"
                    Else
                        .Value = "1"
                    End If
                End With
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvHenkoJikoData_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHenkoJikoData.CellContentClick
        m_bPressCellCheck = True
    End Sub

    ''' <summary>
    ''' Any committed value change after loading marks the form as edited, including the flips made
    ''' in CellMouseUp.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHenkoJikoData.CellValueChanged
        If m_bLoad = False Then
            m_bEdit = True
        End If
        ' 確定した True/False は "1"/"2" に戻す
        KeepCellValue(dgvHenkoJikoData, e)
    End Sub

    ''' <summary>
    ''' Marks a checkbox change as an edit as soon as the cell turns dirty, before the value is
    ''' committed. Text cells are excluded here.
    ''' </summary>
    Private Sub dgvHenkoJikoData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvHenkoJikoData.CurrentCellDirtyStateChanged
        ' チェックボックスに１クリックで評価
        With dgvHenkoJikoData
            If m_bLoad = False And TypeOf .CurrentCell IsNot DataGridViewTextBoxCell Then
                m_bEdit = True
            End If
        End With

        pnlBase.AutoScrollPosition = New Point(m_pointDisp.X * -1, m_pointDisp.Y * -1)
    End Sub

#Region "データベース処理"

    ''' <summary>
    ''' Reads the first matching t29_HENKOTODOKE row into the two furigana boxes and the eleven
    ''' check cells. With no row, the controls keep their defaults and the function still returns
    ''' True. It returns False when locking is refused and retry declined, the database does not
    ''' open, UseID is neither 1 nor 2, or an exception occurs.
    ''' </summary>
    Private Function LoadHenkoTodokeData() As Boolean
        Dim rs As ADODB.Recordset
        Dim strSQL As String
        Dim lngDataFileID As Double

        Dim lngResult As Long

        Try
            Cursor.Current = Cursors.WaitCursor

            ' ロック文字列設定
            gstrDataPath = DataFolderPath

            ' データベースオープン(ロック)
            lngResult = LockPrefCustomMDB()
            ' A lock result of zero or below counts as failure. The user may retry any number of
            ' times; Cancel unlocks and returns False.
            If lngResult <= 0 Then
                Do
                    ' 読込失敗
                    If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                       "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        ' 読込失敗(CANCEL)
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' レコードセットオープン
            rs = New ADODB.Recordset
            lngDataFileID = GetDataFileID()

            ' Only UseID 1 or 2 is read. Rows are filtered by MakeWHERESection(DataFileIDStr) plus
            ' disabled = 0, and the recordset is opened read-only.
            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM " _
                        & tblName_HENKOTODOKE _
                        & MakeWHERESection(DataFileIDStr) _
                        & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' 変更届の表紙のデータをロード
            If rs.BOF = False And rs.EOF = False Then

                ' Only the first row is used when several match.
                rs.MoveFirst()

                txtCorpName_Furigana.Text = LoadData(rs, tFld_CorpName_Furigana)
                txtApfName_Furigana.Text = LoadData(rs, tFld_ApfName_Furigana)

                LoadColCheck(rs, tFld_Shogo, m_rNum_Shogo)
                LoadColCheck(rs, tFld_Eigyosho, m_rNum_Eigyosho)
                LoadColCheck(rs, tFld_ShihonKin, m_rNum_ShihonKin)
                LoadColCheck(rs, tFld_Yakuin, m_rNum_Yakuin)
                LoadColCheck(rs, tFld_KojinGyosha, m_rNum_KojinGyosha)
                LoadColCheck(rs, tFld_Shihainin, m_rNum_Shihainin)
                LoadColCheck(rs, tFld_OtherEigyo, m_rNum_OtherEigyo)
                LoadColCheck(rs, tFld_ReiSan, m_rNum_ReiSan)
                LoadColCheck(rs, tFld_Kessan, m_rNum_Kessan)
                LoadColCheck(rs, tFld_Gijutsusha, m_rNum_Gijutsusha)
                LoadColCheck(rs, tFld_Sekininsha, m_rNum_Sekininsha)

            End If

            ' レコードセットクローズ
            rs.Close()
            ' データベースクローズ
            Call CloseDBPrefCustom()

            ' データベースアンロック
            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' On any exception the connection is closed and the lock released before False is
            ' returned.
            Call CloseDBPrefCustom()
            ' データベースアンロック
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps the stored integer to the grid's string value: 1 becomes "1", and any other value or
    ''' Null becomes "2". An exception, such as a missing field or a failed conversion, is swallowed
    ''' and leaves the cell unchanged.
    ''' </summary>
    Private Sub LoadColCheck(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal RowIndex As Integer)

        Try
            If IsDBNull(rs.Fields(tFldName).Value) = False Then
                If CInt(rs.Fields(tFldName).Value) = 1 Then
                    dgvHenkoJikoData.Item(m_cstrColCheckName, RowIndex).Value = "1"
                Else
                    dgvHenkoJikoData.Item(m_cstrColCheckName, RowIndex).Value = "2"
                End If
            Else
                dgvHenkoJikoData.Item(m_cstrColCheckName, RowIndex).Value = "2"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads CorpName0 and ApfName0 from the first matching t99_PRINT_CUSTOMERDATA row into the two
    ''' labels, after the caption text and full-width spaces. An empty value shows the caption
    ''' alone, and no row at all leaves the labels as they were. It locks, opens, checks UseID and
    ''' cleans up in the same way as LoadHenkoTodokeData.
    ''' </summary>
    Private Function LoadPrintShinseishaDataToLabel() As Boolean
        Dim rs As ADODB.Recordset
        Dim strSQL As String
        Dim lngDataFileID As Double
        Dim strTmp As String

        Dim lngResult As Long

        Try
            Cursor.Current = Cursors.WaitCursor

            ' ロック文字列設定
            gstrDataPath = DataFolderPath

            ' データベースオープン(ロック)
            lngResult = LockPrefCustomMDB()
            If lngResult <= 0 Then
                Do
                    ' 読込失敗
                    If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                       "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        ' 読込失敗(CANCEL)
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' レコードセットオープン
            rs = New ADODB.Recordset
            lngDataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM " _
                        & "t99_PRINT_CUSTOMERDATA" _
                        & MakeWHERESection(DataFileIDStr) _
                        & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' 申請者データをロード
            If rs.BOF = False And rs.EOF = False Then

                rs.MoveFirst()

                strTmp = LoadData(rs, "CorpName0")
                If Len(strTmp) > 0 Then
                    lblCorpName.Text = "商号又は名称　　" & strTmp
                Else
                    lblCorpName.Text = "商号又は名称"
                End If

                strTmp = LoadData(rs, "ApfName0")
                If Len(strTmp) > 0 Then
                    lblApfName.Text = "代表者氏名　　 " & strTmp
                Else
                    lblApfName.Text = "代表者氏名"
                End If

            End If

            ' レコードセットクローズ
            rs.Close()
            ' データベースクローズ
            Call CloseDBPrefCustom()

            ' データベースアンロック
            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            Call CloseDBPrefCustom()
            ' データベースアンロック
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the form into the first matching t29_HENKOTODOKE row, or a new row when none matches.
    ''' It stamps customer, data-file and update fields, with the same lock, retry, UseID check and
    ''' cleanup as the loaders.
    ''' </summary>
    Private Function SaveHenkoTodokeData() As Boolean
        Dim rs As ADODB.Recordset
        Dim bAdd As Boolean
        Dim strSQL As String
        Dim lngDataFileID As Double

        Dim lngResult As Long

        Try
            Cursor.Current = Cursors.WaitCursor

            ' ロック文字列設定
            gstrDataPath = DataFolderPath

            ' データベースオープン(ロック)
            lngResult = LockPrefCustomMDB()

            If lngResult <= 0 Then
                Do
                    ' 書込失敗
                    If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                       "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        ' 書込失敗(CANCEL)
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' レコードセットオープン
            rs = New ADODB.Recordset
            lngDataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM " _
                        & tblName_HENKOTODOKE _
                        & MakeWHERESection(DataFileIDStr) _
                        & " AND disabled = 0"
                ' Opened with optimistic locking so the row can be written. An existing row is
                ' edited in place; otherwise a new one is added.
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' 既存レコードの有無を確認
            If rs.BOF = False And rs.EOF = False Then
                bAdd = False
                rs.MoveFirst()
            Else
                bAdd = True
                rs.AddNew()
            End If
            ' Each rs.Update(field, value) assigns the field and saves the current row. A new row
            ' is therefore saved by this first call, and later calls edit it.
            rs.Update("disabled", 0)

            ' 共通情報入力
            rs.Update("CustomerID", m_lngCustID)
            ' UseID 1 writes DataFileID and DataFileIDStr, and UseID 2 writes the _KY pair
            ' instead.
            If UseID = 1 Then
                rs.Update("DataFileID", lngDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", lngDataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' 変更届の表紙のデータを書込み
            UpdateData(rs, tFld_CorpName_Furigana, txtCorpName_Furigana.Text)
            UpdateData(rs, tFld_ApfName_Furigana, txtApfName_Furigana.Text)

            ' 11項目分チェック列値を更新
            SaveColCheck(rs, tFld_Shogo, m_rNum_Shogo)
            SaveColCheck(rs, tFld_Eigyosho, m_rNum_Eigyosho)
            SaveColCheck(rs, tFld_ShihonKin, m_rNum_ShihonKin)
            SaveColCheck(rs, tFld_Yakuin, m_rNum_Yakuin)
            SaveColCheck(rs, tFld_KojinGyosha, m_rNum_KojinGyosha)
            SaveColCheck(rs, tFld_Shihainin, m_rNum_Shihainin)
            SaveColCheck(rs, tFld_OtherEigyo, m_rNum_OtherEigyo)
            SaveColCheck(rs, tFld_ReiSan, m_rNum_ReiSan)
            SaveColCheck(rs, tFld_Kessan, m_rNum_Kessan)
            SaveColCheck(rs, tFld_Gijutsusha, m_rNum_Gijutsusha)
            SaveColCheck(rs, tFld_Sekininsha, m_rNum_Sekininsha)

            ' 最終更新日時
            rs.Update("RecordUpdate", Now)
            ' InetCheckDate is set to Null only on a newly added row; an existing row keeps its
            ' value.
            If bAdd = True Then
                rs.Update("InetCheckDate", DBNull.Value)
            End If

            ' レコードセットクローズ
            rs.Close()
            ' データベースクローズ
            Call CloseDBPrefCustom()

            ' データベースアンロック
            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            Call CloseDBPrefCustom()
            ' データベースアンロック
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes 1 for a "1" cell and 2 for anything else, so an empty or Nothing value saves as
    ''' unchecked. Exceptions are swallowed and leave that field as it was.
    ''' </summary>
    Private Sub SaveColCheck(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal RowIndex As Integer)

        Try
            If CStr(dgvHenkoJikoData.Item(m_cstrColCheckName, RowIndex).Value) = "1" Then
                rs.Update(tFldName, 1)
            Else
                rs.Update(tFldName, 2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Wraps SaveHenkoTodokeData with the failure message, and on success clears m_bEdit and calls
    ''' SaveRegFlag. FormClosing and the print and preview handlers use the Boolean result to stop
    ''' when saving fails.
    ''' </summary>
    Private Function SaveData() As Boolean

        SaveData = True

        If SaveHenkoTodokeData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData Then
            m_bEdit = False
            Call SaveRegFlag()
        End If
    End Function

#End Region

End Class
