' Drives an input form for one customer's certificate request. Load reads the stored record for
' the CustID given through SetCustID. The user edits two date boxes and twenty-eight trade boxes
' on a sheet panel centred inside a scrolling base panel, and the menu and toolbar save, print or
' preview the request. Two flags are shared by all handlers: bLoad is set for the span of Load and
' stops TextChanged from setting bEdit, and bEdit makes closing, printing and previewing ask to
' save first. sOldDate carries a date box's text from Enter to Leave, so a failed conversion can
' be undone. When every trade box is empty after loading, the trades and permit date are filled
' from the PermitDate arrays, and if that fills nothing, from LoadKyo_RecGyoshu.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form

    '**---------------------------------------------------------------
    '**  機能      :許可証明書交付願_長崎 フォームクラス
    '**
    '**  修正履歴  :2008/07/02
    '**---------------------------------------------------------------

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' CustID has to be set before the form loads, because Load passes it to the date
            ' conversion and to the submit-date print setting it reads.
            CustID = Value
        End Set
    End Property

    Private Sub frmKyokaShomeiNagasaki_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try

            ' bLoad is raised first, so the many TextChanged events fired while boxes are filled
            ' below leave bEdit False. It also makes Resize skip layout until InitPnlSheet has
            ' run.
            bLoad = True
            bEdit = False

            ' The plain title is captured before the file information is appended. InitPnlSheet
            ' writes sDlgTitle onto the sheet's title label, so that label shows the title without
            ' the suffix.
            sDlgTitle = Me.Text

            Me.Text = Me.Text & GetFileInfoString()  'タイトルバーにファイル名称を表示する

            'メニューとツールバーのイメージ設定
            InitMnu()
            InitTlb()

            InitPnlSheet()      '位置調整（許可証明書交付願の枠表示部用）
            '申請日の印刷設定のコンボボックスの初期化
            Call InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            '読み込んだデータの日付変換を行う
            Using ConvDate As New ConvertErrorDate
                '読み込んだ日付を変換する
                ConvDate.CustID = CustID
                ' The stored dates are converted before LoadShomeiKofuNegaiData runs, so the
                ' record is read with its dates already converted.
                ConvDate.ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_MAIN)
            End Using

            ' A failed read only warns. Setup continues with whatever the boxes hold, and the
            ' trade fallbacks below can still fill them.
            If LoadShomeiKofuNegaiData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '申請日の印刷設定を読み込む
            If LoadPrtSubmitDate(Me.cboPrtShinseiDate, CustID) Then
                '申請日（前・後）の整形された文字列を求める（画面表示用）
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' The history fallback runs only when no trade box has text. LoadPermitDateRec clears
            ' every trade box first, so without this check a loaded record's trades would be
            ' overwritten.
            If CheckInputKyokaGyoshu() = False Then
                LoadPermitDateRec()
            End If

            ' This is checked again after the history attempt: LoadKyo_RecGyoshu runs only if the
            ' history also left every trade box empty.
            If CheckInputKyokaGyoshu() = False Then
                LoadKyo_RecGyoshu()
            End If

            '優先順位の最初にフォーカスをセット
            txtSubmitDate.Select()

            ' bLoad is cleared last, so from here on any typing in a box marks the form as edited.
            bLoad = False

        Catch ex As Exception
            ' Any exception during setup is reported and the form closes, so the remaining steps
            ' are skipped but nothing half-loaded can be saved. bLoad is reset as well.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub


    ''' <summary>
    ''' If the answer is Yes and SaveData fails, the close is cancelled. No closes without saving.
    ''' </summary>
    Private Sub frmKyokaShomeiNagasaki_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Result As System.Windows.Forms.DialogResult

        ' With no edits the form closes without a prompt. A No answer closes it and drops the
        ' changes.
        If bEdit Then
            Result = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If Result = System.Windows.Forms.DialogResult.Yes Then  'データを保存する
                If SaveData() = False Then eventArgs.Cancel = True

            ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then  'フォームのクローズをキャンセル
                eventArgs.Cancel = True

            End If
        End If

    End Sub

    Private Sub frmKyokaShomeiNagasaki_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Try

            ' Layout is skipped while the form is minimized and during Load, before InitPnlSheet
            ' has positioned the sheet.
            If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or bLoad Then Exit Sub

            pnlBase.AutoScroll = False   'ちらつき回避に一度オートスクロールを無効にする

            With pnlSheet  '印刷枠部
                '変形は無しとする
                '申請書用紙（枠）表示位置
                If pnlBase.Width > .Width + 40 Then
                    ' The sheet is centred only when at least 20 px of margin fits on each side.
                    ' For example, a base 1000 wide and a sheet 800 wide gives 1000 > 840, so Left
                    ' = 100. A base 830 wide fails the test, so Left is pinned at 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' When only one axis is pinned at 20, the centred one is pulled back 8 px. For
                ' example, Left 100 with Top 20 becomes Left 92. When both are pinned, the next
                ' line moves the sheet to 10,10.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10 '最小サイズにした時に影が半分消えるバグの対策

                '申請書用紙（影）表示位置
                pnlShadow.Left = .Left + 10
                ' The shadow panel trails the sheet by 10 px right and down. Its size is set only
                ' in InitPnlSheet, so here it is only moved.
                pnlShadow.Top = .Top + 10
            End With

            pnlBase.AutoScroll = True

        Catch ex As Exception

        End Try

    End Sub


    Private Sub textBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPmtDate.Enter, txtSubmitDate.Enter
        Dim textBox As System.Windows.Forms.TextBox

        Try
            textBox = eventSender
            ' The text saved here is what textBox_Leave puts back if conversion empties the box.
            ' Both date boxes share sOldDate, which works because Enter always precedes Leave on
            ' the same box.
            With textBox
                '- IME モードの設定
                .ImeMode = System.Windows.Forms.ImeMode.Off

                '値の退避
                sOldDate = .Text

                '- テキスト選択
                .SelectAll()
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub textBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPmtDate.Leave, txtSubmitDate.Leave

        Dim textBox As System.Windows.Forms.TextBox

        Try

            textBox = eventSender
            With textBox
                '- テキストが表示されていない場合

                'テキストレングスチェック
                If VB.Len(.Text) <= 0 Then Exit Sub

                ' An empty box is left empty and skips conversion. Any other text goes through
                ' ChangeJpDate, and if that returns an empty string the value saved on Enter is
                ' restored. Bad input therefore reverts instead of clearing the box.
                .Text = ChangeJpDate(.Text)

                'テキストの月日変換
                If VB.Len(.Text) <= 0 Then
                    .Text = sOldDate
                End If

                '申請日のテキストボックス用
                If textBox.Name = txtSubmitDate.Name Then
                    '申請日（前・後）の整形された文字列を求める（画面表示用）
                    Call SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Name of the last box whose click caused select-all, shared by the date and trade boxes. It
    ''' starts as Nothing, so the first click on any box selects all.
    ''' </summary>
    Private sLastClickName As String
    Private Sub textBox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPmtDate.Click, txtSubmitDate.Click, txtSeiso.Click, txtShobo.Click, txtSuido.Click, txtTategu.Click, txtSakusei.Click, txtZoen.Click, txtDenkiTsushin.Click, txtNetsuZetsuen.Click, txtKikaiKigu.Click, txtNaiso.Click, txtBosui.Click, txtToso.Click, txtGlass.Click, txtBankin.Click, txtShunsetsu.Click, txtHoso.Click, txtTekkin.Click, txtKoKozobutsu.Click, txtTile.Click, txtKan.Click, txtDenki.Click, txtYane.Click, txtIshi.Click, txtTobiDoko.Click, txtSakan.Click, txtDaiku.Click, txtKenchiku.Click, txtDoboku.Click

        Dim textBox As System.Windows.Forms.TextBox

        Try
            textBox = eventSender

            With textBox
                ' Select-all happens only when this box's name differs from sLastClickName, which then
                ' takes this name, so a second click in the same box places the caret normally.
                If .Name <> sLastClickName Then
                    sLastClickName = .Name
                    .SelectAll()
                End If

            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub textBox_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPmtDate.DoubleClick, txtSubmitDate.DoubleClick
        Dim textBox As System.Windows.Forms.TextBox
        Dim noMenuFlag As Boolean


        Try
            textBox = eventSender
            With textBox

                ' The box's text is replaced by whatever SelectDate returns. For the submit date
                ' the example label is then refreshed, as textBox_Leave also does.
                .Text = SelectDate(.Text, 0, 0, 0, noMenuFlag)

                '申請日のテキストボックス用
                If textBox.Name = txtSubmitDate.Name Then
                    '申請日（前・後）の整形された文字列を求める（画面表示用）
                    Call SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPmtDate.KeyDown, txtSubmitDate.KeyDown
        ' Date boxes always pass True. The trade boxes pass False for Left and Right only, so
        ' these arguments are what separate the two behaviours.
        ControlKeyDown(eventArgs, True)
    End Sub

    Private Sub textBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPmtDate.KeyPress, txtSubmitDate.KeyPress

        ' Enter and Escape are marked handled so the box does not take them as typed characters.
        ' Their key handling is left to the KeyDown path.
        If eventArgs.KeyChar = Chr(13) OrElse eventArgs.KeyChar = Chr(27) Then eventArgs.Handled = True

    End Sub

    Private Sub textBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPmtDate.TextChanged, txtSubmitDate.TextChanged
        ' Only changes made after Load count as edits.
        If bLoad = False Then bEdit = True
    End Sub

    '許可業種のテキストボックス用
    Private Sub txtGyoshu_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeiso.Enter, txtShobo.Enter, txtSuido.Enter, txtTategu.Enter, txtSakusei.Enter, txtZoen.Enter, txtDenkiTsushin.Enter, txtNetsuZetsuen.Enter, txtKikaiKigu.Enter, txtNaiso.Enter, txtBosui.Enter, txtToso.Enter, txtGlass.Enter, txtBankin.Enter, txtShunsetsu.Enter, txtHoso.Enter, txtTekkin.Enter, txtKoKozobutsu.Enter, txtTile.Enter, txtKan.Enter, txtDenki.Enter, txtYane.Enter, txtIshi.Enter, txtTobiDoko.Enter, txtSakan.Enter, txtDaiku.Enter, txtKenchiku.Enter, txtDoboku.Enter
        Dim textBox As System.Windows.Forms.TextBox

        Try
            textBox = eventSender

            With textBox
                ' Disable, rather than Off as the date boxes use, keeps the user from switching
                ' the IME on in these one-character boxes.
                .ImeMode = System.Windows.Forms.ImeMode.Disable
                .SelectAll()
            End With

        Catch ex As Exception

        End Try
    End Sub

    '許可業種のテキストボックス用
    Private Sub txtGyoshu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeiso.Leave, txtShobo.Leave, txtSuido.Leave, txtTategu.Leave, txtSakusei.Leave, txtZoen.Leave, txtDenkiTsushin.Leave, txtNetsuZetsuen.Leave, txtKikaiKigu.Leave, txtNaiso.Leave, txtBosui.Leave, txtToso.Leave, txtGlass.Leave, txtBankin.Leave, txtShunsetsu.Leave, txtHoso.Leave, txtTekkin.Leave, txtKoKozobutsu.Leave, txtTile.Leave, txtKan.Leave, txtDenki.Leave, txtYane.Leave, txtIshi.Leave, txtTobiDoko.Leave, txtSakan.Leave, txtDaiku.Leave, txtKenchiku.Leave, txtDoboku.Leave
        Dim textBox As System.Windows.Forms.TextBox

        Try
            textBox = eventSender

            With textBox

                'テキストレングスチェック
                If VB.Len(.Text) <= 0 Then Exit Sub

                ' Anything other than exactly "1" or "2" is cleared on leaving. For example "." or
                ' "12" become empty, while an empty box is kept as is.
                If .Text <> "1" AndAlso .Text <> "2" Then
                    .Text = ""
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    '許可業種のテキストボックス用
    Private Sub txtGyoshu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSeiso.KeyDown, txtShobo.KeyDown, txtSuido.KeyDown, txtTategu.KeyDown, txtSakusei.KeyDown, txtZoen.KeyDown, txtDenkiTsushin.KeyDown, txtNetsuZetsuen.KeyDown, txtKikaiKigu.KeyDown, txtNaiso.KeyDown, txtBosui.KeyDown, txtToso.KeyDown, txtGlass.KeyDown, txtBankin.KeyDown, txtShunsetsu.KeyDown, txtHoso.KeyDown, txtTekkin.KeyDown, txtKoKozobutsu.KeyDown, txtTile.KeyDown, txtKan.KeyDown, txtDenki.KeyDown, txtYane.KeyDown, txtIshi.KeyDown, txtTobiDoko.KeyDown, txtSakan.KeyDown, txtDaiku.KeyDown, txtKenchiku.KeyDown, txtDoboku.KeyDown
        '左右キーの時はテキストボックス内でのキャレット移動を優先する
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            'コントロールキーダウン
            ControlKeyDown(eventArgs, False)
            ' Left and Right are sent with False and return early, so the True call below never
            ' sees them. Every other key gets True, as in the date boxes.
            Exit Sub
        End If
        'コントロールキーダウン
        ControlKeyDown(eventArgs, True)
    End Sub

    '許可業種のテキストボックス用
    Private Sub txtGyoshu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSeiso.KeyPress, txtShobo.KeyPress, txtSuido.KeyPress, txtTategu.KeyPress, txtSakusei.KeyPress, txtZoen.KeyPress, txtDenkiTsushin.KeyPress, txtNetsuZetsuen.KeyPress, txtKikaiKigu.KeyPress, txtNaiso.KeyPress, txtBosui.KeyPress, txtToso.KeyPress, txtGlass.KeyPress, txtBankin.KeyPress, txtShunsetsu.KeyPress, txtHoso.KeyPress, txtTekkin.KeyPress, txtKoKozobutsu.KeyPress, txtTile.KeyPress, txtKan.KeyPress, txtDenki.KeyPress, txtYane.KeyPress, txtIshi.KeyPress, txtTobiDoko.KeyPress, txtSakan.KeyPress, txtDaiku.KeyPress, txtKenchiku.KeyPress, txtDoboku.KeyPress

        ' A key is swallowed only when KeyMatch is 1 and the key is neither "." nor Backspace. For
        ' example "a" gives 1 And 1 And 1 = 1, so it is handled and dropped. "." gives 1 And 0 =
        ' 0, so it reaches the box, and txtGyoshu_Leave clears it later. "1" gives KeyMatch 0, so
        ' it passes.
        Dim KeyMatch As Integer

        'キー判断（入力キーが許可する（1,2,BS以外）キーなら1）
        If Asc(eventArgs.KeyChar) >= 49 AndAlso Asc(eventArgs.KeyChar) <= 50 Then
            KeyMatch = 0
        Else
            KeyMatch = 1
        End If

        '入力キーが許可する（1,2,BS以外）キーならトラップする
        If (KeyMatch And If(eventArgs.KeyChar = "."c Xor True, 1, 0) And If(eventArgs.KeyChar = Chr(Keys.Back) Xor True, 1, 0)) <> 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtGyoshu_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeiso.TextChanged, txtShobo.TextChanged, txtSuido.TextChanged, txtTategu.TextChanged, txtSakusei.TextChanged, txtZoen.TextChanged, txtDenkiTsushin.TextChanged, txtNetsuZetsuen.TextChanged, txtKikaiKigu.TextChanged, txtNaiso.TextChanged, txtBosui.TextChanged, txtToso.TextChanged, txtGlass.TextChanged, txtBankin.TextChanged, txtShunsetsu.TextChanged, txtHoso.TextChanged, txtTekkin.TextChanged, txtKoKozobutsu.TextChanged, txtTile.TextChanged, txtKan.TextChanged, txtDenki.TextChanged, txtYane.TextChanged, txtIshi.TextChanged, txtTobiDoko.TextChanged, txtSakan.TextChanged, txtDaiku.TextChanged, txtKenchiku.TextChanged, txtDoboku.TextChanged
        If bLoad = False Then bEdit = True
    End Sub

    '申請日のコンボボックス用
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        '申請日（前・後）の整形された文字列を求める（画面表示用）
        Call SetInputSubmitExample(Me.lblPrtShinseiDate, txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)

        '申請日の設定を保存する
        Call SavePrtSubmitDate(Me.cboPrtShinseiDate)
    End Sub

    '申請日のコンボボックス用
    Private Sub cboPrtShinseiDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        'コントロールキーダウン
        ControlKeyDown(eventArgs, False)
    End Sub

    '申請日のコンボボックス用
    Private Sub cboPrtShinseiDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        ' Same rule as textBox_KeyPress, written with the Keys constants: Enter and Escape are not
        ' passed on to the combo box.
        If eventArgs.KeyChar = ChrW(Keys.Enter) OrElse eventArgs.KeyChar = ChrW(Keys.Escape) Then eventArgs.Handled = True
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInputShinseisha.Click
        Call InputShinseishaData(CustID, "", 0)
    End Sub

    Private Sub btnGyoshuSansho_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGyoshuSansho.Click
        Dim msg As String

        msg = "申請先・許可業種に入力されている業種を参照します。よろしいですか？" & vbCrLf & vbCrLf & _
        "※申請先・許可業種が未入力の場合は建設業許可申請書の申請時において既に許可を　" & vbCrLf & _
        "　 受けている業種を参照します。"

        ' On OK the history fill runs without the empty-box check that Load uses. Any entered
        ' trades are cleared and replaced, and the form is marked edited. LoadKyo_RecGyoshu runs
        ' only if the history still left every trade box empty. Cancel changes nothing.
        If MessageBox.Show(msg, "許可業種参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then

            LoadPermitDateRec()

            If CheckInputKyokaGyoshu() = False Then
                LoadKyo_RecGyoshu()
            End If
        End If

    End Sub

    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing goes through FormClosing, so unsaved edits still get the save prompt.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim Result As System.Windows.Forms.DialogResult

        ' Yes saves first and abandons printing if the save fails. No prints without saving.
        ' Cancel stops here.
        If bEdit = True Then
            Result = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Result = System.Windows.Forms.DialogResult.Yes Then  'データを保存する
                If SaveData() = False Then Exit Sub
            ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The form and customer are assigned to these shared variables before every PrintPreview
        ' call, in this handler and in mnuFilePreview_Click alike.
        PrintRootForm = Me  '現在のフォームインスタンスをセットする
        PrintCustID = CustID
        '印刷プレビュー画面を表示しない
        Call PrintPreview(True, "*建設業許可証明書交付願*", "*建設業許可証明書交付願*", False)

    End Sub

    ''' <summary>
    ''' Works like mnuFilePrint_Click, except for the prompt wording and the False passed as
    ''' PrintPreview's first argument instead of True.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim Result As System.Windows.Forms.DialogResult

        If bEdit = True Then
            Result = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Result = System.Windows.Forms.DialogResult.Yes Then  'データを保存する
                If SaveData() = False Then Exit Sub
            ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me  '現在のフォームインスタンスをセットする
        PrintCustID = CustID
        '印刷プレビュー画面を表示する
        Call PrintPreview(False, "*建設業許可証明書交付願*", "*建設業許可証明書交付願*", False)

    End Sub

    '**********************************************************
    '区切り文字
    '**********************************************************

    'メニューの初期設定
    Private Sub InitMnu()
        Dim imgList As System.Windows.Forms.ImageList

        Try
            ' Images are looked up by key in frmIcon's shared image list. A key that is not found
            ' yields Nothing and leaves the item without an icon. Any exception is swallowed, so
            ' the form still loads without images.
            imgList = My.Forms.frmIcon.imglstMain256

            mnuFileSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgList.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgList.Images("IDM_MNUFILEEXIT")

            imgList = Nothing

        Catch ex As Exception

        End Try
    End Sub

    'ツールバーの初期設定
    Private Sub InitTlb()
        Dim imgList As System.Windows.Forms.ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256

            ' Uses the same keys as InitMnu, so each toolbar button shows the same image as its
            ' matching menu item.
            tlbBtnExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgList.Images("IDM_MNUFILEPREV")

            imgList = Nothing

        Catch ex As Exception

        End Try
    End Sub

    '原紙（用紙部分）の初期化
    Private Sub InitPnlSheet()
        Dim Sheetlbl As System.Windows.Forms.Label

        '基本パネルの設定
        pnlBase.Dock = DockStyle.Fill   '基本パネル
        ' pnlBase is docked to Fill before anything is measured, so the Width and Height used
        ' below are the filled client size. Auto-scroll stays off until the layout is final.
        pnlBase.AutoScroll = False      'ちらつき予防（一時的に原紙の表示位置を決定するため無効にする）

        ' Same centring and 8 px and 10 px adjustments as the Resize handler. Only this copy also
        ' sizes the shadow to match the sheet.
        With pnlSheet  '印刷枠部
            '変形は無しとする
            '申請書用紙（枠）表示位置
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

            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10 '最小サイズにした時に影が半分消えるバグの対策

            '影
            pnlShadow.Size = .Size

            '申請書用紙（影）表示位置
            pnlShadow.Left = .Left + 10
            ' The shadow is offset by 10 px right and down, so it shows as an edge behind the
            ' sheet.
            pnlShadow.Top = .Top + 10
        End With

        Sheetlbl = lblTitle

        '画面入力部分の移動
        Sheetlbl.Text = sDlgTitle

        If pnlSheet.Width > Sheetlbl.Width Then
            ' The title is centred across the sheet's width. For example, a sheet 800 wide and a
            ' label 300 wide give Left = 250. A label at least as wide as the sheet is pinned at
            ' 20. Top is always 25.
            Sheetlbl.Left = (pnlSheet.Width - Sheetlbl.Width) \ 2
        Else
            Sheetlbl.Left = 20
        End If

        Sheetlbl.Top = 25

        ' The backing panel matches the label's size and sits 5 px right and below it, giving the
        ' title its own small shadow.
        pnlTitleBack.SetBounds((Sheetlbl.Left) + 5, (Sheetlbl.Top) + 5, Sheetlbl.Width, Sheetlbl.Height)

        Sheetlbl = Nothing

        pnlBase.AutoScroll = True 'ちらつき予防（一時的に無効にしていたオートスクロールを再度有効にする）

    End Sub

    ''' <summary>
    ''' Returns True as soon as any of the twenty-eight trade boxes holds text, and False only when
    ''' all are empty. If an exception occurs the function value stays at its default False, which
    ''' callers read as "nothing entered".
    ''' </summary>
    Private Function CheckInputKyokaGyoshu() As Boolean

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            '- 値の取得（許可業種が既に入力されているかチェック）
            If (Len(txtDoboku.Text) > 0 OrElse _
               Len(txtKenchiku.Text) > 0 OrElse _
               Len(txtDaiku.Text) > 0 OrElse _
               Len(txtSakan.Text) > 0 OrElse _
               Len(txtTobiDoko.Text) > 0 OrElse _
               Len(txtIshi.Text) > 0 OrElse _
               Len(txtYane.Text) > 0 OrElse _
               Len(txtDenki.Text) > 0 OrElse _
               Len(txtKan.Text) > 0 OrElse _
               Len(txtTile.Text) > 0 OrElse _
               Len(txtKoKozobutsu.Text) > 0 OrElse _
               Len(txtTekkin.Text) > 0 OrElse _
               Len(txtHoso.Text) > 0 OrElse _
               Len(txtShunsetsu.Text) > 0 OrElse _
               Len(txtBankin.Text) > 0 OrElse _
               Len(txtGlass.Text) > 0 OrElse _
               Len(txtToso.Text) > 0 OrElse _
               Len(txtBosui.Text) > 0 OrElse _
               Len(txtNaiso.Text) > 0 OrElse _
               Len(txtKikaiKigu.Text) > 0 OrElse _
               Len(txtNetsuZetsuen.Text) > 0 OrElse _
               Len(txtDenkiTsushin.Text) > 0 OrElse _
               Len(txtZoen.Text) > 0 OrElse _
               Len(txtSakusei.Text) > 0 OrElse _
               Len(txtTategu.Text) > 0 OrElse _
               Len(txtSuido.Text) > 0 OrElse _
               Len(txtShobo.Text) > 0 OrElse _
               Len(txtSeiso.Text) > 0) Then
                CheckInputKyokaGyoshu = True
                Exit Function
            End If
            CheckInputKyokaGyoshu = False

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    '申請先・許可業種の情報が手入力されていない場合に
    '建設業許可申請書の申請時における許可業種を履歴情報の中から取得する
    Private Sub LoadPermitDateRec()
        ' Clears all twenty-eight trade boxes and the permit date, keeping the old date in
        ' sPmtDate. It then walks indices 0 to 27 of PermitDate.EPmtCheck and EPmtDate, each index
        ' mapped to one fixed trade box. Each marked trade gets "1" or "2", and the earliest valid
        ' date among marked entries becomes the permit date.
        Dim I As Integer
        Dim MinDate As Date
        Dim sPmtDate As String

        Try

            '参照を押すたびにリセット
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            txtDoboku.Text = ""
            txtKenchiku.Text = ""
            txtDaiku.Text = ""
            txtSakan.Text = ""
            txtTobiDoko.Text = ""
            txtIshi.Text = ""
            txtYane.Text = ""
            txtDenki.Text = ""
            txtKan.Text = ""
            txtTile.Text = ""
            txtKoKozobutsu.Text = ""
            txtTekkin.Text = ""
            txtHoso.Text = ""
            txtShunsetsu.Text = ""
            txtBankin.Text = ""
            txtGlass.Text = ""
            txtToso.Text = ""
            txtBosui.Text = ""
            txtNaiso.Text = ""
            txtKikaiKigu.Text = ""
            txtNetsuZetsuen.Text = ""
            txtDenkiTsushin.Text = ""
            txtZoen.Text = ""
            txtSakusei.Text = ""
            txtTategu.Text = ""
            txtSuido.Text = ""
            txtShobo.Text = ""
            txtSeiso.Text = ""
            sPmtDate = txtPmtDate.Text
            txtPmtDate.Text = ""

            ' MaxValue is a sentinel that any real date replaces. If it survives the loop, no
            ' valid date was found and txtPmtDate is left empty.
            MinDate = Date.MaxValue

            For I = 0 To 27
                ' A trade gets "1" when its check is 1, or when its check is anything but 2 and a
                ' date string is present. A check of 2 gives "2" in the branch below. For example,
                ' check 0 with a date gives "1", check 2 gives "2", and check 0 with no date
                ' leaves the box empty.
                If (PermitDate.EPmtCheck(I) = 1) OrElse _
                    (PermitDate.EPmtCheck(I) <> 2 AndAlso Len(PermitDate.EPmtDate(I)) > 0) Then
                    Select Case I
                        Case 0
                            txtDoboku.Text = "1"
                        Case 1
                            txtKenchiku.Text = "1"
                        Case 2
                            txtDaiku.Text = "1"
                        Case 3
                            txtSakan.Text = "1"
                        Case 4
                            txtTobiDoko.Text = "1"
                        Case 5
                            txtIshi.Text = "1"
                        Case 6
                            txtYane.Text = "1"
                        Case 7
                            txtDenki.Text = "1"
                        Case 8
                            txtKan.Text = "1"
                        Case 9
                            txtTile.Text = "1"
                        Case 10
                            txtKoKozobutsu.Text = "1"
                        Case 11
                            txtTekkin.Text = "1"
                        Case 12
                            txtHoso.Text = "1"
                        Case 13
                            txtShunsetsu.Text = "1"
                        Case 14
                            txtBankin.Text = "1"
                        Case 15
                            txtGlass.Text = "1"
                        Case 16
                            txtToso.Text = "1"
                        Case 17
                            txtBosui.Text = "1"
                        Case 18
                            txtNaiso.Text = "1"
                        Case 19
                            txtKikaiKigu.Text = "1"
                        Case 20
                            txtNetsuZetsuen.Text = "1"
                        Case 21
                            txtDenkiTsushin.Text = "1"
                        Case 22
                            txtZoen.Text = "1"
                        Case 23
                            txtSakusei.Text = "1"
                        Case 24
                            txtTategu.Text = "1"
                        Case 25
                            txtSuido.Text = "1"
                        Case 26
                            txtShobo.Text = "1"
                        Case 27
                            txtSeiso.Text = "1"
                    End Select
                    '最も古い日付を許可日としてセットする
                    If Len(PermitDate.EPmtDate(I)) > 0 Then
                        ' Only strings that IsDate2 accepts take part. Unparseable dates still
                        ' mark the trade but never affect MinDate.
                        If IsDate2(PermitDate.EPmtDate(I)) Then
                            ' DateDiff is positive only when this entry's day falls before
                            ' MinDate, so MinDate keeps the earliest date seen. An entry on the
                            ' same day as MinDate leaves it unchanged.
                            If DateDiff(DateInterval.Day, CDate2(PermitDate.EPmtDate(I)), MinDate) > 0 Then
                                MinDate = CDate2(PermitDate.EPmtDate(I))
                            End If
                        End If
                    End If
                ElseIf (PermitDate.EPmtCheck(I) = 2) Then
                    Select Case I
                        Case 0
                            txtDoboku.Text = "2"
                        Case 1
                            txtKenchiku.Text = "2"
                        Case 2
                            txtDaiku.Text = "2"
                        Case 3
                            txtSakan.Text = "2"
                        Case 4
                            txtTobiDoko.Text = "2"
                        Case 5
                            txtIshi.Text = "2"
                        Case 6
                            txtYane.Text = "2"
                        Case 7
                            txtDenki.Text = "2"
                        Case 8
                            txtKan.Text = "2"
                        Case 9
                            txtTile.Text = "2"
                        Case 10
                            txtKoKozobutsu.Text = "2"
                        Case 11
                            txtTekkin.Text = "2"
                        Case 12
                            txtHoso.Text = "2"
                        Case 13
                            txtShunsetsu.Text = "2"
                        Case 14
                            txtBankin.Text = "2"
                        Case 15
                            txtGlass.Text = "2"
                        Case 16
                            txtToso.Text = "2"
                        Case 17
                            txtBosui.Text = "2"
                        Case 18
                            txtNaiso.Text = "2"
                        Case 19
                            txtKikaiKigu.Text = "2"
                        Case 20
                            txtNetsuZetsuen.Text = "2"
                        Case 21
                            txtDenkiTsushin.Text = "2"
                        Case 22
                            txtZoen.Text = "2"
                        Case 23
                            txtSakusei.Text = "2"
                        Case 24
                            txtTategu.Text = "2"
                        Case 25
                            txtSuido.Text = "2"
                        Case 26
                            txtShobo.Text = "2"
                        Case 27
                            txtSeiso.Text = "2"
                    End Select
                    '最も古い日付を許可日としてセットする
                    If Len(PermitDate.EPmtDate(I)) > 0 Then
                        ' Entries whose check is 2 compete for the earliest date in the same way
                        ' as those marked "1".
                        If IsDate2(PermitDate.EPmtDate(I)) Then
                            If DateDiff(DateInterval.Day, CDate2(PermitDate.EPmtDate(I)), MinDate) > 0 Then
                                MinDate = CDate2(PermitDate.EPmtDate(I))
                            End If
                        End If
                    End If
                End If
            Next I
            ' During load, if history filled no trade, restore txtPmtDate and leave before bEdit is
            ' touched. Load can then fall back to LoadKyo_RecGyoshu without the form counting as
            ' edited.
            If bLoad = True Then
                ' The permit date is restored only in this early-exit case. When history does fill
                ' a trade during Load, execution continues to the bEdit line below, so the freshly
                ' loaded form already counts as edited.
                If CheckInputKyokaGyoshu() = False Then
                    txtPmtDate.Text = sPmtDate
                    Exit Sub
                End If
            End If


            If MinDate <> Date.MaxValue Then
                ' The earliest date is turned into text with CStr and then formatted by
                ' ConvertToDateFromNum before being shown.
                txtPmtDate.Text = ConvertToDateFromNum(CStr(MinDate), False, False, False)
            End If

            ' Set directly because TextChanged leaves bEdit alone while bLoad is raised. Any fill
            ' that reaches this point therefore triggers the save prompts.
            bEdit = True
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
