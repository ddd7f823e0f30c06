' Japanese work-experience statement form: loading, closing, resize layout and the handlers for
' its date and reading text boxes. Load sets the shared flags, sizes the ten-row grid and the page
' array, converts stored dates, and loads and shows the data. While bLoad is True, Resize does no
' layout and TextChanged marks nothing edited. bEdit, set by edits, decides whether FormClosing
' asks to save. CurrentPoint carries the panel's scroll offset from ResizeBegin, Scroll and
' MouseWheel into Resize, which puts the view back after moving the panels.
Option Strict On
Option Explicit On

Imports ADODB


Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

#Region "部品"

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' ※現在は使用されていない。
    ''' </summary>
    WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' Load reads CustID for the date conversion and the print-date settings, so a value
            ' set after Load does not reach those steps.
            CustID = Value
        End Set
    End Property
#End Region

#Region "フォームのイベント"

    Private Sub frmJitsumuMoshitate_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'Ｆ３１０　実務申立書を加筆修正
            '----------------------------------------------------------
            bLoad = True                'ロード中
            ' bLoad stays True until the data is loaded, so Resize skips layout and TextChanged
            ' does not set bEdit while the form is being filled.
            bEdit = False               'データ未更新
            PressKey = 0                'キーを初期化
            bPressTab = False           'タブキー初期化
            bDrag = False               'ドラッグ初期化
            bUsedF4 = False             'F4キー
            '------------------------------------------------------------------------------
            Dim dispRect As Rectangle = Screen.PrimaryScreen.WorkingArea    'WorkingArea
            ' The form is clamped to the primary screen's working area, e.g. a width of 1200 on a
            ' 1024-wide work area becomes 1024; a smaller form keeps its size.
            If Me.Width > dispRect.Width Then Me.Width = dispRect.Width
            If Me.Height > dispRect.Height Then Me.Height = dispRect.Height
            '------------------------------------------------------------------------------
            Dim i As Integer
            sDlgTitle = Text                       'タイトルバータイトル取得
            ' sDlgTitle keeps the bare title before the file-info string is appended here.
            Me.Text = Me.Text + GetFileInfoString() 'タイトル表示設定
            InitMnu()                               'メニューバー初期化
            InitTlb()                               'ツールバー初期化
            InitContMnu()                           'ポップアップメニュー設定初期化
            InitCboGijutsuShokuin()                 '技術職員コンボボックス初期化
            InitCboGyoshuCode()                     '業種コードコンボボックス初期化
            InitPnlSheet()                          '申請書用パネル場初期化
            InitCboPrtSubmitDate(cboPrtShinseiDate) '申請日印刷コンボボックスの初期化
            '------------------------------------------------------------------------------
            CurrentPage = 1                 '現在のページを初期化
            PageRow = 10                    '１ページの行の数を格納
            '-------- 実務経験証明用のダイアグラムミドルの行の設定 -----------------------------
            For i = 1 To PageRow            '表示領域の行の設定
                ' The grid always gets exactly PageRow (10) blank rows of height 40; pages reuse
                ' these rows rather than adding more.
                dgvJitsumuKeikenData.Rows.Add()                     '行の追加
                dgvJitsumuKeikenData.Rows(dgvJitsumuKeikenData.Rows.Count - 1).Height = 40      '高さは40？
            Next
            '---- 最大ページ数の設定とデータ格納用変数の領域設定とデータ格納用変数の初期化 -------
            CurrentMaxPage = 1              '現在の最大ページ
            ' ReDim takes an upper bound, so this creates elements 0 and 1; page 1 is stored at
            ' index CurrentMaxPage - 1 = 0.
            ReDim JitsumuMoushitatePageRec(CurrentMaxPage)  'データ格納用変数の領域設定を現在の最大ページで
            With JitsumuMoushitatePageRec(CurrentMaxPage - 1) '現在の最大ページで初期化
                .dBirthday = Nothing            '生年月日
                .dSubmitDate = Nothing          '申請年月日
                ' Likewise gives 11 slots, 0 to 10, for the ten rows of the page.
                ReDim .JitsumuKeikenData(PageRow) '実務経験データ
            End With
            '------------------------------------------------------------------------------
            '２００７（平19）年５月追加
            Using ConvertErrorDate As New ConvertErrorDate
                ' The Using block disposes the converter once both tables are converted, and this
                ' runs before either table is loaded below.
                ConvertErrorDate.CustID = CustID
                ConvertErrorDate.ConvertDate(tblName_JITSUMU_MOSHITATE_MAIN) '実務申請
                ConvertErrorDate.ConvertDate(tblName_JITSUMU_MOSHITATE_SUB)  '実務申請
            End Using

            '-------------------------------------------------------------------------------
            If LoadGijutsuShokuinData() = False Then
                ' A failed loader only warns; loading goes on with whatever data is present.
                MessageBox.Show("技術職員のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            If LoadJitsumuKeikenData() = False Then
                MessageBox.Show("実務経験のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Clearing CurrentCell leaves no grid cell selected after the rows are filled.
            dgvJitsumuKeikenData.CurrentCell = Nothing
            ' bLoad is cleared before AddShokuin and ShowCurrentPageData, so text changes they
            ' make count as edits unless bShow is set at that time.
            bLoad = False 'ロードが終了
            '申請者数が１以上の場合
            If cboName.Items.Count > 0 Then
                '申請者のデータがまだ存在しない場合
                If CheckPageDataExist() = False Then
                    ' With at least one name in cboName and no page data yet, a first applicant
                    ' page is added.
                    Call AddShokuin(True)        '申請者データを追加
                End If
            End If
            Call SetViewFuncStatus()        '表示メニューボタン初期化
            Call SetPageEditFuncStatus()    '表示メニューボタン初期化
            Call ShowCurrentPageData()      'データの表示

            ' On success the example label is refreshed from the loaded print setting and the
            ' current submit date; on failure only a warning is shown.
            If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then '申請日印刷設定
                '申請蘭の例も更新
                SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Leaves the submit date selected so typing replaces it.
            txtSubmitDate.SelectAll()   'すべて選択

        Catch ex As Exception
            ' Any load error is shown and closes the form without saving, so half-loaded pages
            ' never replace the stored ones.
            bLoad = False   '失敗
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmJitsumuMoshitate_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles Me.FormClosing
        'Ｆ３１０　実務申立書を加筆修正
        '----------------------------------------------------------------------------
        dgvJitsumuKeikenData.EndEdit()  '編集を確定

        ' Closing is asked about only when bEdit is set: Yes saves and cancels the close if
        ' SaveData returns False, No closes without saving, Cancel keeps the form open.
        Dim Ret As DialogResult
        If bEdit Then
            Ret = MessageBox.Show("編集されたデータを保存しますか？　", _
                "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If Ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then e.Cancel = True
            ElseIf Ret = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    '''サイズ変更開始
    ''' </summary>
    Private Sub frmJitsumuMoshitate_ResizeBegin(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' Saves the scroll offset so Resize can restore it after repositioning the panels.
        CurrentPoint = pnlBase.AutoScrollPosition   '現在の座標を保持

    End Sub

    ''' <summary>
    ''' サイズ変更中
    ''' </summary>
    Private Sub frmJitsumuMoshitate_Resize(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) Handles Me.Resize

        ' Layout here is skipped while minimized or loading, since the panel sizes would not be
        ' meaningful then.
        Try
            'ウィンドウが最小化になった、またはロード中の場合は、処理を抜ける
            If (WindowState = FormWindowState.Minimized) Or bLoad Then Exit Sub

            ' AutoScroll is off while the panels move and turned back on afterwards, then the
            ' saved offset is reapplied.
            pnlBase.AutoScroll = False                  '自動スクロールを一時的に無効にする
            With pnlSheet

                ' OrgHeight lets the grid grow or shrink by the same amount as the sheet panel.
                Dim OrgHeight As Integer = .Height

                '---------------------------------------
                If WindowState = FormWindowState.Maximized Then 'ウィンドウサイズが最大
                    ' Maximized: height is MaxPnlSheetHeight, cut down to pnlBase.Height - 40 if
                    ' that is smaller.
                    .Height = MaxPnlSheetHeight 'パネルの高さを元に戻す
                    If .Height > pnlBase.Height - 40 Then    'ウィンドウが大きい場合
                        .Height = pnlBase.Height - 40 'パネルの高さ設定
                    End If
                Else
                    ' Normal window: height follows pnlBase minus 40, never below 370 and, when
                    ' MaxPnlSheetHeight is positive, never above it; e.g. pnlBase 600 high with
                    ' MaxPnlSheetHeight 500 gives 560, then 500.
                    .Height = pnlBase.Height - 40           'ダイアグラム下部から余白を設定
                    If .Height < 370 Then
                        .Height = 370
                    ElseIf MaxPnlSheetHeight > 0 Then       '元の高さは？
                        If .Height > MaxPnlSheetHeight Then .Height = MaxPnlSheetHeight
                    End If
                End If
                pnlShadow.Height = .Height                                      'センタリング用パネルの高さ設定
                '----------------------------------------------------------------
                dgvJitsumuKeikenData.Height += (.Height - OrgHeight)
                '------------------------------------------------------------
                If pnlBase.Width > (.Width + 40) Then
                    ' Centers the sheet when pnlBase has 40 px to spare, else pins it at 20; e.g.
                    ' pnlBase 800 wide and sheet 700 wide gives (800 - 700) \ 2 = 50.
                    .Left = ((pnlBase.Width - .Width) \ 2)                      'ダイアグラムの左マージン？
                Else
                    .Left = 20
                End If
                If pnlBase.Height > (.Height + 40) Then
                    .Top = ((pnlBase.Height - .Height) \ 2)
                Else
                    .Top = 20
                End If
                ' When only one axis is pinned at 20, the centered axis is moved 8 px back, e.g.
                ' Left 50 with Top 20 becomes Left 42; when both are pinned the sheet sits at
                ' 10,10.
                If (.Left > 20) And (.Top = 20) Then
                    .Left -= 8
                End If
                If (.Left = 20) And (.Top > 20) Then
                    .Top -= 8
                End If
                If (.Left = 20) And (.Top = 20) Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow panel always sits 10 px right of and below the sheet.
                pnlShadow.Left = (.Left + 10)
                pnlShadow.Top = (.Top + 10)

            End With

            pnlBase.AutoScroll = True                               '自動スクロールをを再び有効にする
            '------------------------------------------------------
            '位置の設定
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' AutoScrollPosition reads back negative offsets, which Resize negates before setting,
        ' e.g. (-30,-120) is restored as (30,120).
        CurrentPoint = pnlBase.AutoScrollPosition   '現在の座標を保持
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition   '現在の座標を保持
    End Sub


#End Region

#Region "テキストボックスイベント"

    Private Sub textBox_Enter(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles txtFurigana.Enter, txtBirthday.Enter, _
                                txtSubmitDate.Enter
        Dim Txt As TextBox

        Try
            Txt = CType(sender, TextBox)
            With Txt
                If .Name = txtFurigana.Name Then
                    ' Reading box uses katakana input; the date boxes turn the IME off and keep
                    ' the current text in sOldDate for Leave to fall back on.
                    .ImeMode = ImeMode.Katakana
                ElseIf .Name = txtBirthday.Name Or .Name = txtSubmitDate.Name Then
                    .ImeMode = ImeMode.Off
                    sOldDate = .Text
                Else
                    .ImeMode = ImeMode.Hiragana
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Leave(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles txtBirthday.Leave, txtSubmitDate.Leave
        Dim Txt As TextBox

        Try
            Txt = CType(sender, TextBox)
            With Txt
                ' An empty box is left empty; otherwise the text is normalized by ChangeJpDate,
                ' and an empty result restores the value saved on Enter.
                If Len(.Text) <= 0 Then Exit Sub
                .Text = ChangeJpDate(.Text)
                If Len(.Text) <= 0 Then .Text = sOldDate     '変換できない場合
                ' The submit-date example label is refreshed whenever that box's value may have
                ' changed.
                If Txt.Name = txtSubmitDate.Name Then
                    SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles txtBirthday.Click, txtFurigana.Click, _
                              txtSubmitDate.Click
        Dim Txt As TextBox

        Try
            Txt = CType(sender, TextBox)
            With Txt
                ' SelectAll runs only when the clicked box's name differs from ad, which is then
                ' overwritten, so clicking the same box again leaves the caret where the user put
                ' it.
                If .Name = ad Then
                    Exit Sub
                Else
                    ad = .Name
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                Handles txtBirthday.DoubleClick, txtSubmitDate.DoubleClick
        Dim Txt As TextBox

        Try
            Txt = CType(sender, TextBox)
            With Txt
                ' The box's current text is passed to SelectDate and its result replaces the text,
                ' which fires TextChanged and so marks the data edited.
                .Text = SelectDate(.Text, 0, 0, 0, False)
                If Txt.Name = txtSubmitDate.Name Then
                    SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles txtBirthday.KeyDown, txtFurigana.KeyDown, txtSubmitDate.KeyDown
        ' All three boxes share ControlKeyDown; KeyDown is raised before KeyPress below.
        ControlKeyDown(e, True)   'コントロール共通処理
    End Sub

    Private Sub textBox_KeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles txtBirthday.KeyPress, txtFurigana.KeyPress, txtSubmitDate.KeyPress
        ' Enter and Escape are marked handled so the text box does nothing with them itself.
        If e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(27) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles txtBirthday.TextChanged, _
                                    txtFurigana.TextChanged, txtSubmitDate.TextChanged
        ' bEdit is what FormClosing checks before offering to save.
        If Not bLoad And Not bShow Then bEdit = True 'データに変更あり（True)
    End Sub

#End Region

#Region "コンボボックスイベント"

    Private Sub cboName_Enter(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cboName.Enter
        ' Names are typed in hiragana when the name combo gets focus.
        cboName.ImeMode = ImeMode.Hiragana
    End Sub

#End Region
End Class
