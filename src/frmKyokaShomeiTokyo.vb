''' <summary>
''' Edits one customer's application record for a construction-permit certificate, stored in table
''' t99_KYOKA_KAKUNINSHOMEI_MAIN. The form loads the record when it opens, tracks unsaved edits, and
''' writes the record back as an insert or an update. During Load, bLoad is held True so the change
''' handlers do not mark the form edited. Load then converts the stored dates, reads the record,
''' reads the submit-date print setting, and fills the applicant fields from company info if they
''' are empty. CustID must be set through SetCustID before the form loads, because Load and the
''' print handlers read it. Closing, printing and previewing all ask to save first while bEdit is
''' set. Every database routine locks, opens, closes and unlocks the database as a pair.
''' </summary>
Public Class frmKyokaShomeiTokyo

    ''' <summary>
    ''' Customer key passed to ConvertErrorDate and LoadPrtSubmitDate during Load, and copied into
    ''' PrintCustID before printing or previewing.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' True only while Load fills the controls, so TextChanged and CheckedChanged do not set bEdit.
    ''' Resize also does nothing while it is True.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Dirty flag. TextChanged, CheckedChanged and LoadWsKihonData set it; only a successful
    ''' SaveData clears it. FormClosing, print and preview test it.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' Text a date box held when it got focus. textBox_Leave puts it back when ChangeJpDate turns
    ''' the typed text into an empty string.
    ''' </summary>
    Private sOldDate As String
    ''' <summary>
    ''' Form caption before the file info is appended in Load. InitPnlSheet shows it in lblTitle, so
    ''' it must be captured before InitPnlSheet runs.
    ''' </summary>
    Private sDlgTitle As String

    '***** DB定数(建設業者台帳) *****
    Private Const tblName_KYOKA_KAKUNINSHOMEI_MAIN As String = "t99_KYOKA_KAKUNINSHOMEI_MAIN"
    ''' <summary>
    ''' These field-name constants are used both to read the recordset in LoadKyokaShomeiData and as
    ''' the ColName entries in SaveKyokaShomeiData, so one constant changes both paths.
    ''' </summary>
    Private Const tFld_SubmitDate As String = "SubmitDate"
    Private Const tFld_ShinseishaAddress As String = "ShinseishaAddress"
    Private Const tFld_ShinseishaName As String = "ShinseishaName"
    Private Const tFld_ShinseishaFrigana As String = "ShinseishaFrigana"
    Private Const tFld_ShinseiTanto As String = "ShinseiTanto"
    Private Const tFld_PrintRyakugo As String = "PrintRyakugo"
    Private Const tFld_ShiyoMokuteki As String = "ShiyoMokuteki"
    Private Const tFld_TeishutsuSaki As String = "TeishutsuSaki"
    Private Const tFld_NeedNum As String = "NeedNum"
    Private Const tFld_GetHopeDate As String = "GetHopeDate"

    '***** DB定数(印刷設定DB) *****
    '     使用モジュール: mdlPrtSubmitDate.vb

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal lngA As Long)
            ' Write-only; the value must be assigned before Show, since Load reads CustID at once.
            CustID = lngA
        End Set
    End Property

#Region "フォームメソッド"
    ''' <summary>
    ''' The order matters: the layout needs sDlgTitle, dates are converted before the record is
    ''' read, and the print example needs txtSubmitDate already filled.
    ''' </summary>
    Private Sub frmKyokaShomeiTokyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'ロード開始
            bLoad = True
            bEdit = False
            ' Captured before GetFileInfoString is appended, so lblTitle shows the plain caption.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()
            'それぞれのパーツの初期化
            Call InitMnu()
            Call InitTlb()
            ' Runs after sDlgTitle is assigned, because InitPnlSheet copies it into lblTitle.
            Call InitPnlSheet()
            'コンボボックスの初期化
            Call InitCboPrtSubmitDate(cboPrtShinseiDate)
            'データベースに格納されている日付データを変換
            Using ConvDate As New ConvertErrorDate
                ' Converts the stored date values for this customer's rows before
                ' LoadKyokaShomeiData reads them. Using disposes the converter afterwards.
                With ConvDate
                    .CustID = CustID
                    Call .ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_MAIN)
                End With
            End Using
            'データの読み込み
            '***** DB定数(許可証明書発行申込書メインDB) *****
            If LoadKyokaShomeiData() = False Then
                ' A failed read only warns. The form stays open with whatever the controls already
                ' hold.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '***** DB定数(申請日印刷設定格納DB) *****
            If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) = True Then
                ' Placed after LoadKyokaShomeiData so the example label uses the loaded submit
                ' date and the combo index that was just read.
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '申請者データがなければの読み込み
            '***** DB定数(ウィザードメインDB) *****
            If CheckShinseishaData() = False Then
                ' Runs only when address, name and kana are all empty. LoadWsKihonData sets bEdit
                ' True, so such a form opens already marked edited.
                Call LoadWsKihonData()
            End If

            ' Focus starts in the submit-date box, which also fires textBox_Enter and records
            ' sOldDate.
            txtSubmitDate.Select()

            'ロード終了
            bLoad = False

            ' Runs after bLoad is cleared, so a correction here raises TextChanged and marks the
            ' form edited. For example, "0" or "abc" becomes "1" with bEdit True, while "3" is
            ' kept unchanged.
            If IsNumeric(txtNeedNum.Text) Then
                If CInt(txtNeedNum.Text) <= 0 Then
                    txtNeedNum.Text = "1"
                End If
            Else
                txtNeedNum.Text = "1"
            End If
        Catch ex As Exception
            ' Cleared before Close so the FormClosing path sees normal state. bEdit is still False
            ' here unless the failure came after LoadWsKihonData.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    '***** 終了処理 *****
    Private Sub frmKyokaShomeiTokyo_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Yes saves and keeps the form open if the save fails. No closes without saving. Cancel
        ' keeps the form open.
        If bEdit Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    '***** フォームサイズが変わったとき *****
    Private Sub frmKyokaShomeiTokyo_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            'ウィンドウが最小化されている状態なら何もしない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then
                Exit Sub
            End If
            ' Scrolling is switched off while the sheet and shadow are moved, then switched back
            ' on at the end.
            Me.pnlBase.AutoScroll = False
            With Me.pnlSheet
                'pnlSheetの中央表示
                If Me.pnlBase.Width > (.Width + 40) Then
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.pnlBase.Height > (.Height + 40) Then
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis fell back to 20, the centered axis is pulled back 8 pixels.
                ' When both fell back, the sheet goes to 10,10. This same rule is repeated in
                ' InitPnlSheet, and the two copies must stay alike.
                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                ' 影の大きさの設定
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With
            Me.pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "コントロールメソッド"
#Region "テキストボックス"
    '***** フォーカスが取得されたとき *****
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As EventArgs) _
            Handles txtSubmitDate.Enter, txtGetHopeDate.Enter, _
            txtNeedNum.Enter, txtShinseishaAddress.Enter, txtShinseishaName.Enter, _
            txtShinseishaFrigana.Enter, txtShinseiTanto.Enter, txtShiyoMokuteki.Enter, _
            txtTeishutsuSaki.Enter
        Try
            ' Any failure, such as a non-TextBox sender, is swallowed by the empty Catch.
            Dim txtBox As TextBox = sender
            With txtBox
                ' The IME mode is picked per box by comparing control names: disabled for the
                ' count, off for the two dates, katakana for the reading, and hiragana for the
                ' others.
                If .Name = Me.txtNeedNum.Name Then
                    .ImeMode = ImeMode.Disable
                ElseIf .Name = Me.txtSubmitDate.Name Or .Name = Me.txtGetHopeDate.Name Then
                    '入力欄が日付欄ならIMEオフ
                    .ImeMode = ImeMode.Off
                    ' Saved only for the date boxes, because only their Leave handler can need the
                    ' old value back.
                    sOldDate = .Text
                ElseIf .Name = Me.txtShinseishaFrigana.Name Then
                    .ImeMode = ImeMode.Katakana
                Else
                    .ImeMode = ImeMode.Hiragana
                End If
                txtBox.SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub
    '***** フォーカスが失われたとき *****
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As EventArgs) _
            Handles txtSubmitDate.Leave, txtGetHopeDate.Leave, txtNeedNum.Leave
        Try
            Dim txtDate As TextBox = sender
            With txtDate
                ' The count box is normalized on Leave. Non-numeric text is cleared. Numeric text
                ' goes through CInt, so "007" becomes "7" and "2.5" becomes "2", since CInt rounds
                ' half to even.
                If .Name = Me.txtNeedNum.Name Then
                    If IsNumeric(.Text) = False Then
                        .Text = ""
                    Else
                        .Text = CInt(.Text).ToString
                    End If
                ElseIf .Name = Me.txtSubmitDate.Name Or .Name = Me.txtGetHopeDate.Name Then
                    ' An empty date box is left empty and returns early, so the submit-date
                    ' example label is not refreshed for a cleared date.
                    If Len(.Text) > 0 Then
                        ' An input ChangeJpDate cannot turn into a date comes back empty, and the
                        ' text from when the box got focus is restored.
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then
                            .Text = sOldDate
                        End If
                    Else
                        Exit Sub
                    End If
                    ' Only the submit date feeds the print example label. The desired-receipt date
                    ' does not.
                    If txtDate.Name = Me.txtSubmitDate.Name Then
                        Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                    End If
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    '***** クリックされたとき(全選択) *****
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles txtSubmitDate.Click, txtGetHopeDate.Click, _
            txtNeedNum.Click, txtShinseishaAddress.Click, txtShinseishaName.Click, _
            txtShinseishaFrigana.Click, txtShinseiTanto.Click, txtShiyoMokuteki.Click, _
            txtTeishutsuSaki.Click
        ' Static, so the value survives across calls and is shared by all the boxes. Only the
        ' first click after moving to a different box selects everything, and a later click in the
        ' same box places the caret normally.
        Static sLastClickName As String
        Try
            Dim txtBox As TextBox = sender
            With txtBox
                If .Name <> sLastClickName Then
                    sLastClickName = .Name
                    txtBox.SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '***** ダブルクリックされたとき *****
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGetHopeDate.DoubleClick, txtSubmitDate.DoubleClick
        Try
            Dim txtDate As TextBox = sender
            With txtDate
                ' SelectDate starts from the box's current text, and its result replaces the text.
                ' This raises TextChanged and so marks the form edited.
                .Text = SelectDate(.Text, 0, 0, 0, False)
                If txtDate.Name = Me.txtSubmitDate.Name Then
                    Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '***** キーが押し下げられたとき *****
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
            Handles txtSubmitDate.KeyDown, txtGetHopeDate.KeyDown, _
            txtNeedNum.KeyDown, txtShinseishaAddress.KeyDown, txtShinseishaName.KeyDown, _
            txtShinseishaFrigana.KeyDown, txtShinseiTanto.KeyDown, txtShiyoMokuteki.KeyDown, _
            txtTeishutsuSaki.KeyDown
        ' Key navigation is shared with the combo. True is passed for text boxes and False for
        ' cboPrtShinseiDate.
        Call ControlKeyDown(e, True)
    End Sub
    '***** キーが押されたとき *****
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
            Handles txtSubmitDate.KeyPress, txtGetHopeDate.KeyPress, _
            txtShinseishaAddress.KeyPress, txtShinseishaName.KeyPress, _
            txtShinseishaFrigana.KeyPress, txtShinseiTanto.KeyPress, txtShiyoMokuteki.KeyPress, _
            txtTeishutsuSaki.KeyPress
        ' Enter and Escape are marked handled so they do not reach the box as typed characters.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    '***** キーが押されたとき(必要枚数テキストボックス) *****
    Private Sub txtNeedNum_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNeedNum.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            'Enter,Escapeキーが押されたときは、Trueにする。
            e.Handled = True
            Exit Sub
        End If
        Dim MojiCode As Integer
        ' Digits pass. Any other character is blocked except "." and backspace. So "1.5" can be
        ' typed, and textBox_Leave later reduces it with CInt.
        If Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9") Then
            MojiCode = 0
        Else
            MojiCode = 1
        End If
        If (MojiCode = 1) And (Not e.KeyChar = ".") And (Not e.KeyChar = vbBack) Then
            e.Handled = True
        End If
    End Sub

    '***** 入力されたとき *****
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles txtSubmitDate.TextChanged, txtGetHopeDate.TextChanged, _
            txtNeedNum.TextChanged, txtShinseishaAddress.TextChanged, txtShinseishaName.TextChanged, _
            txtShinseishaFrigana.TextChanged, txtShinseiTanto.TextChanged, txtShiyoMokuteki.TextChanged, _
            txtTeishutsuSaki.TextChanged
        ' Every listed text box marks the form edited, except while Load is filling them.
        If bLoad = False Then bEdit = True
    End Sub

    '***** チェックボックスが選択された *****
    Private Sub chkPrintRyakugo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPrintRyakugo.CheckedChanged
        If bLoad = False Then bEdit = True
    End Sub

    '***** チェックボックスのキーが押されたとき *****
    Private Sub chkPrintRyakugo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles chkPrintRyakugo.KeyDown
        Call EnterKeyDown(e)
    End Sub

    '***** 申請日の印刷設定コンボが選択されたとき *****
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        'コンボボックスの値とテキストボックスの値から、申請日の印刷出力の表示例を設定する。
        Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        'コンボボックスの値をデータベースに保存する。
        Call SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub
    '***** 申請日の印刷設定コンボのキーボードが押されたとき *****
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        ' False tells ControlKeyDown this is the combo rather than a text box.
        Call ControlKeyDown(e, False)
    End Sub
    '***** 申請日の印刷設定コンボの文字列が入力されたとき *****
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        ' Swallows Enter and Escape as characters, the same way the text boxes do.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "ボタン"
    '***** 申請者の会社情報参照ボタンが押されたとき *****
    Private Sub btnKihonSansho_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKihonSansho.Click
        Try
            Dim ret As DialogResult
            Dim msg As String

            ' The same Kubun(2) = 1 test as in LoadWsKihonData picks the company-name wording or
            ' the representative-name wording, so the prompt matches what will be pasted.
            If Kyo_Rec.Kubun(2) = 1 Then
                msg = "会社情報から住所・会社名・フリガナを貼り付けます。よろしいですか？　"
            Else
                msg = "会社情報から住所・代表者名・フリガナを貼り付けます。よろしいですか？　"
            End If
            ret = MessageBox.Show(msg, "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.OK Then
                ' Overwrites the address, name and kana boxes even when they already hold text,
                ' which is why the user is asked first.
                Call LoadWsKihonData()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region
#End Region

#Region "メニューメソッド"
#Region "ファイルメニュー"
    '***** 閉じる *****
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Close goes through FormClosing, which handles the save prompt.
        Me.Close()
    End Sub

    '***** 上書き保存 *****
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The result is ignored here, because SaveData already shows its own failure message.
        Call SaveData()
    End Sub

    '***** 印刷 *****
    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' Same three-way prompt as FormClosing. Cancel, or a failed save, aborts the print.
        If bEdit = True Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Shared values read by the print routine. They must be assigned before PrintPreview is
        ' called.
        PrintRootForm = Me
        PrintCustID = CustID
        ' The print command passes True as the first argument; the preview command passes False.
        PrintPreview(True, "建設業許可証明書発行申込書", "建設業許可証明書発行申込書", False)
    End Sub

    '***** 印刷プレビュー *****
    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        If bEdit = True Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        ' Identical to the print handler except that False is passed as the first argument.
        PrintPreview(False, "建設業許可証明書発行申込書", "建設業許可証明書発行申込書", False)
    End Sub

#End Region
#End Region

#Region "プロシージャ"
#Region "初期化関係"
    '***** メニューの初期化 *****
    Private Sub InitMnu()
        Try
            ' Menu icons are looked up by key in the shared image list. Any exception is
            ' swallowed, so a load problem leaves the menu without icons.
            With frmIcon.imglstMain256
                '上書き保存(&S)
                Me.mnuFileSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                '印刷(&P)
                Me.mnuFilePrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                '印刷プレビュー(&V)
                Me.mnuFilePreview.Image = .Images.Item("IDM_MNUFILEPREV")
                '閉じる(&X)
                Me.mnuFileExit.Image = .Images.Item("IDM_MNUFILEEXIT")
            End With
        Catch ex As Exception
        End Try
    End Sub
    '***** ツールバーの初期化 *****
    Private Sub InitTlb()
        Try
            ' The toolbar uses the same image keys as the matching menu items.
            With frmIcon.imglstMain256
                '閉じる
                Me.tlbBtnExit.Image = .Images.Item("IDM_MNUFILEEXIT")
                '上書き保存
                Me.tlbBtnSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                '印刷
                Me.tlbBtnPrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                'プレビュー
                Me.tlbBtnPreview.Image = .Images.Item("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception
        End Try
    End Sub

    '***** 本体の初期化 *****
    Private Sub InitPnlSheet()
        ' Docking fills the form first, so pnlBase.Width and Height reflect the client area before
        ' the sheet is centered.
        With Me.pnlBase
            .Dock = DockStyle.Fill
            .AutoScroll = False
        End With
        ' Same centering rule as the Resize handler; keep the two copies in step.
        With Me.pnlSheet
            '大きさ，場所調節 
            If Me.pnlBase.Width > (.Width + 40) Then
                .Left = (Me.pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If Me.pnlBase.Height > (.Height + 40) Then
                .Top = (Me.pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            ' 影の大きさの設定
            Me.pnlShadow.Size = .Size
            Me.pnlShadow.Left = .Left + 10
            Me.pnlShadow.Top = .Top + 10
        End With
        With Me.lblTitle
            .Text = sDlgTitle
            ' Centers the title inside the sheet. For example, sheet width 800 and label width 200
            ' gives Left 300. pnlTitleBack sits 5 pixels right and down from it, at the label's
            ' size.
            If Me.pnlSheet.Width > .Width Then
                .Left = (Me.pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        Me.pnlBase.AutoScroll = True
    End Sub

    'データを読み込む
    'True:正常終了 False:エラー終了
    Private Function LoadKyokaShomeiData() As Boolean
        ' Returns True even when no matching row exists; the controls are then left as they were.
        ' False means the lock, open, UseID check or read failed.
        Try
            Dim rs As New ADODB.Recordset
            Dim dataFileID As Double
            Dim strSql As String

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            Dim lockRet As Long
            ' A result of zero or less counts as failure. The user can retry until the lock
            ' succeeds, and UnLockPrefCustomMDB is still called when the user gives up.
            lockRet = LockPrefCustomMDB()
            If lockRet <= 0 Then
                Do
                    Dim ret As DialogResult
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lockRet = LockPrefCustomMDB()
                Loop While lockRet <= 0
            End If

            ' After the lock succeeds, each exit path closes the database if it was opened and
            ' then unlocks it.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            '***** DB定数(許可証明書発行申込書メインDB) *****
            'データベースを開く
            dataFileID = GetDataFileID()
            ' Only UseID 1 or 2 selects rows. Any other value returns False without reading.
            If UseID = 1 OrElse UseID = 2 Then
                ' The query is read-only, and rows marked disabled are excluded.
                strSql = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSql, CNPrefCustom, _
                    ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                'それ以外はエラー
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the first row is used.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()

                ' Dates are stored as numbers and converted for display. A NULL date leaves the
                ' box unchanged.
                If Not IsDBNull(rs.Fields(tFld_SubmitDate).Value) Then
                    txtSubmitDate.Text = ConvertToDateFromNum(rs.Fields(tFld_SubmitDate).Value, False, False, False)
                End If

                txtShinseishaAddress.Text = LoadData(rs, tFld_ShinseishaAddress)
                txtShinseishaName.Text = LoadData(rs, tFld_ShinseishaName)
                txtShinseishaFrigana.Text = LoadData(rs, tFld_ShinseishaFrigana)
                txtShinseiTanto.Text = LoadData(rs, tFld_ShinseiTanto)
                ' The stored value for the abbreviation-print option is read by LoadCheckState and
                ' set as the checkbox state.
                chkPrintRyakugo.Checked = LoadCheckState(rs, tFld_PrintRyakugo)
                txtShiyoMokuteki.Text = LoadData(rs, tFld_ShiyoMokuteki)
                txtTeishutsuSaki.Text = LoadData(rs, tFld_TeishutsuSaki)

                ' A count is shown only when it is non-NULL and numeric. Otherwise the box keeps
                ' its prior text, and Load later forces it to "1".
                If Not IsDBNull(rs.Fields(tFld_NeedNum).Value) Then
                    If IsNumeric(rs.Fields(tFld_NeedNum).Value) = True Then
                        txtNeedNum.Text = rs.Fields(tFld_NeedNum).Value
                    End If
                End If

                If Not IsDBNull(rs.Fields(tFld_GetHopeDate).Value) Then
                    txtGetHopeDate.Text = ConvertToDateFromNum(rs.Fields(tFld_GetHopeDate).Value, False, False, False)
                End If

            End If

            'テーブルを閉じる
            rs.Close()

            'データベースを閉じる
            CloseDBPrefCustom()

            ' Cleanup order: close the recordset, close the database, then unlock, matching the
            ' lock taken at the top.
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' Closes and unlocks even when the failure came before those were opened.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function
#End Region

#Region "データ小物"

    ''' <summary>
    ''' True when any of address, name or kana is non-empty. The contact-person box is not checked.
    ''' An exception returns the default False.
    ''' </summary>
    Private Function CheckShinseishaData() As Boolean
        Try
            If Len(txtShinseishaAddress.Text) > 0 Then
                Return True
            End If
            If Len(txtShinseishaName.Text) > 0 Then
                Return True
            End If
            If Len(txtShinseishaFrigana.Text) > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
        End Try
    End Function

    '***** 会社情報を生成 *****
    Private Sub LoadWsKihonData()
        Try
            '住所
            If PrefCustomFlags(0) = 1 Then
                txtShinseishaAddress.Text = KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
            Else
                txtShinseishaAddress.Text = KihonWisRec2004.Jusho(0) & _
                        KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
            End If
            '会社名・氏名
            '氏名フリガナ
            If Kyo_Rec.Kubun(2) = 1 Then
                ' Kubun(2) = 1 takes the company name and company kana. Any other value takes the
                ' representative name and that person's kana.
                txtShinseishaName.Text = KihonWisRec2004.Kaisha(0)
                If Len(KihonWisRec2004.Kana(0)) > 0 Then
                    ' StrConv turns the stored kana into katakana. An empty kana leaves the
                    ' current reading unchanged.
                    txtShinseishaFrigana.Text = StrConv(KihonWisRec2004.Kana(0), VbStrConv.Katakana)
                End If
            Else
                txtShinseishaName.Text = KihonWisRec2004.Shin_name(0)
                If Len(KihonWisRec2004.Shin_nameKana(0)) > 0 Then
                    txtShinseishaFrigana.Text = StrConv(KihonWisRec2004.Shin_nameKana(0), VbStrConv.Katakana)
                End If
            End If
            ' Marked edited so the pasted values are offered for saving when the form closes.
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub

    '***** データを更新 *****
    Private Function SaveKyokaShomeiData() As Boolean
        ' Writes every field back into the customer's single row. It inserts when no enabled row
        ' exists and otherwise updates that row by ID. Returns True only when the statement ran
        ' and was committed.
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            Dim lockRet As Long
            lockRet = LockPrefCustomMDB()
            If lockRet <= 0 Then
                Do
                    Dim ret As DialogResult
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lockRet = LockPrefCustomMDB()
                Loop While lockRet <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            '***** DB定数(許可証明書発行申込書メインDB) *****
            'データベースを開く
            Dim rs As New ADODB.Recordset
            Dim dataFileID As Double
            Dim strSql As String
            dataFileID = GetDataFileID()
            ' Opened only to learn whether a row exists and what its ID is. The write itself is a
            ' separate SQL statement.
            If UseID = 1 OrElse UseID = 2 Then
                strSql = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSql, CNPrefCustom, _
                    ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'それ以外はエラー
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim strWhere As String
            Dim NewFlg As Boolean
            Dim ID As String = ""
            NewFlg = True
            ' NewFlg stays True on an empty result, which selects the INSERT path below.
            If Not rs.BOF And Not rs.EOF Then
                NewFlg = False
                ID = rs.Fields("ID").Value
            End If
            rs.Close()

            Dim ColName() As String
            Dim ColData() As String
            Dim ColWrite() As Boolean
            ' There are 14 columns, indexes 0 to 13. ColData and ColWrite are sized from
            ' UBound(ColName), so adding a column means raising this bound and filling all three
            ' arrays at the new index.
            ReDim ColName(13)
            ReDim ColData(UBound(ColName))
            ReDim ColWrite(UBound(ColName))

            ' Each index ties ColName, ColData and ColWrite together and is passed in that form to
            ' the SQL builders.
            ColName(0) = "page"
            ColName(1) = "vno"
            ColName(2) = tFld_SubmitDate
            ColName(3) = tFld_ShinseishaAddress
            ColName(4) = tFld_ShinseishaName
            ColName(5) = tFld_ShinseishaFrigana
            ColName(6) = tFld_ShinseiTanto
            ColName(7) = tFld_PrintRyakugo
            ColName(8) = tFld_ShiyoMokuteki
            ColName(9) = tFld_TeishutsuSaki
            ColName(10) = tFld_NeedNum
            ColName(11) = tFld_GetHopeDate
            ColName(12) = "RecordUpdate"
            ColName(13) = "InetCheckDate"

            ' page is always "1" and vno is always "0" for this record.
            ColData(0) = "1"
            ColWrite(0) = False
            ColData(1) = "0"
            ColWrite(1) = False

            ' A valid date is stored through CDate2. Any other text, including an empty box,
            ' becomes the literal "NULL" with its ColWrite set to False.
            If IsDate2(Trim(Me.txtSubmitDate.Text)) = True Then
                ColData(2) = CDate2(Trim(Me.txtSubmitDate.Text))
                ColWrite(2) = True
            Else
                ColData(2) = "NULL"
                ColWrite(2) = False
            End If

            ' Line breaks are converted by ConvertVbCrLfToChr10 before each text is stored.
            ColData(3) = ConvertVbCrLfToChr10(txtShinseishaAddress.Text, True)
            ColWrite(3) = True
            ColData(4) = ConvertVbCrLfToChr10(txtShinseishaName.Text, True)
            ColWrite(4) = True
            ColData(5) = ConvertVbCrLfToChr10(txtShinseishaFrigana.Text, True)
            ColWrite(5) = True
            ColData(6) = ConvertVbCrLfToChr10(txtShinseiTanto.Text, True)
            ColWrite(6) = True
            ' The checkbox is stored in the form GetCheckState returns, the counterpart of
            ' LoadCheckState on read.
            ColData(7) = GetCheckState(chkPrintRyakugo.Checked)
            ColWrite(7) = False
            ColData(8) = ConvertVbCrLfToChr10(txtShiyoMokuteki.Text, True)
            ColWrite(8) = True
            ColData(9) = ConvertVbCrLfToChr10(txtTeishutsuSaki.Text, True)
            ColWrite(9) = True

            ' A count of zero or more is stored as an integer. For example, "3" gives 3, while
            ' "-1", "" or "x" give "NULL".
            If IsNumeric(Trim(Me.txtNeedNum.Text)) AndAlso CInt(Trim(Me.txtNeedNum.Text)) >= 0 Then
                ColData(10) = CInt(Trim(Me.txtNeedNum.Text))
            Else
                ColData(10) = "NULL"
            End If
            ColWrite(10) = False

            If IsDate2(Trim(Me.txtGetHopeDate.Text)) = True Then
                ColData(11) = CDate2(Trim(Me.txtGetHopeDate.Text))
                ColWrite(11) = True
            Else
                ColData(11) = "NULL"
                ColWrite(11) = False
            End If

            ' The update time is written as Now formatted by ToString in the current culture.
            ColData(12) = Now.ToString
            ColWrite(12) = True
            ' InetCheckDate is always written as "NULL".
            ColData(13) = "NULL"
            ColWrite(13) = False

            '追加クエリーを作成
            If NewFlg = True Then
                ' The INSERT uses DataFileIDStr to identify the customer's data. The UPDATE
                ' instead limits itself to the enabled row with the ID read above.
                strSql = MakeStrSQL_Insert(tblName_KYOKA_KAKUNINSHOMEI_MAIN, _
                            ColName, ColData, ColWrite, DataFileIDStr)
            Else
                strWhere = MakeWHERESection(DataFileIDStr) & " AND disabled = 0 AND ID = " & ID
                strSql = MakeStrSQL_Update(tblName_KYOKA_KAKUNINSHOMEI_MAIN, _
                            ColName, ColData, ColWrite, strWhere)
            End If

            Dim SaveFlg As Boolean
            ' The single statement runs inside a transaction. It is committed when Err.Number is
            ' 0; otherwise Error_Trap is called and the transaction is rolled back.
            CNPrefCustom.BeginTrans()
            CNPrefCustom.Execute(strSql)
            If Err.Number = 0 Then
                CNPrefCustom.CommitTrans()
                SaveFlg = True
            Else
                Error_Trap()
                CNPrefCustom.RollbackTrans()
                SaveFlg = False
            End If

            'データベースを閉じる
            CloseDBPrefCustom()

            ' The unlock follows the close on both the success and the failure path.
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return SaveFlg

        Catch ex As Exception
            ' Error_Trap is called, and the database is closed and unlocked before False is
            ' returned.
            Error_Trap()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '***** データを保存 *****
    Private Function SaveData() As Boolean
        ' Wraps SaveKyokaShomeiData and shows the failure message, so callers only need the
        ' Boolean result.
        Dim retval As Boolean = True
        If Not SaveKyokaShomeiData() Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            retval = False
        End If

        If retval = True Then
            ' Cleared only after a successful save, so a failed save keeps the close and print
            ' prompts active.
            bEdit = False
            Call SaveRegFlag()
        End If
        Return retval
    End Function
#End Region
#End Region

End Class
