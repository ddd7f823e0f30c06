''' <summary>
''' Shows and edits one row of t13_HENKOTODOKE_TEISEI: a submission date, three check boxes, three
''' text entries and three page counts. The caller sets SetCustID before the form loads. Load then
''' lays out the sheet, converts stored dates, reads the row through LoadHenkoTeiseiData and fills
''' the print-date combo. While bLoad is True, control events raised by that fill do not set bEdit;
''' bEdit then decides whether closing, printing or previewing first asks to save. SaveData calls
''' SaveHenkoTeiseiData, which deletes the data file's rows and inserts a new one inside a single
''' transaction, then clears bEdit.
''' </summary>
Public Class frmHenkoTeisei


#Region "テーブル名・フィールド名定数"

    '********************************************************************************
    '変更届出書（別紙8）の訂正についての　テーブル名・フィールド名定数
    '********************************************************************************
    Const tblName_HENKOTODOKE_TEISEI As String = "t13_HENKOTODOKE_TEISEI"
    ''' <summary>
    ''' These column names are used both when reading in LoadHenkoTeiseiData and in the insert field
    ''' array of SaveHenkoTeiseiData, so renaming one constant changes both the read and the write.
    ''' </summary>
    Const tFld_SubmitDate As String = "SubmitDate"
    Const tFld_KojiKeireki As String = "KojiKeireki"
    Const tFld_Choku3 As String = "Choku3"
    Const tFld_Zaimu As String = "Zaimu"
    Const tFld_TaishakuTeisei As String = "TaishakuTeisei"
    Const tFld_TaishakuNum As String = "TaishakuNum"
    Const tFld_SonekiTeisei As String = "SonekiTeisei"
    Const tFld_SonekiNum As String = "SonekiNum"
    Const tFld_KabuChukiTeisei As String = "KabuChukiTeisei"
    Const tFld_KabuChukiNum As String = "KabuChukiNum"

#End Region

#Region "変数・クラス・列挙体定義"
    '********************************************************************************
    '変数・クラス・列挙体定義
    '********************************************************************************

    Private CustID As Long

    'ロード中フラグ
    Private bLoad As Boolean
    '編集フラグ
    Private bEdit As Boolean
    'ダイアログタイトル
    Private sDlgTitle As String

#End Region


#Region "初期処理"

    '********************************************************************************
    '機能      : CustIDプロパティ（Write)
    '
    '返り値    : なし
    '
    '機能説明  : 各フォームのCustIDに値を代入する
    '
    '備考      :
    '********************************************************************************
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' Set this before the form loads. Load passes CustID to ConvertErrorDate and
            ' LoadPrtSubmitDate, and the print menus hand it to mdlPrintPreview. The row itself is
            ' selected by DataFileIDStr, not by CustID.
            CustID = Value
        End Set
    End Property

#End Region


#Region "起動処理"

    '********************************************************************************
    '機能      : 起動処理
    '
    '返り値    : なし
    '
    '機能説明  : ロード　Formload時
    '
    '備考      :
    '********************************************************************************
    Private Sub frmHenkoTeisei_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' bLoad stays True while controls are filled, so the TextChanged, CheckedChanged and
            ' ValueChanged handlers leave bEdit False; it is reset after the fill and in the Catch
            ' path.
            bLoad = True
            bEdit = False

            ' The bare caption is kept before the file-info suffix is appended, and InitPnlSheet
            ' later copies it into lblTitle. This assignment must therefore run before
            ' InitPnlSheet.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            'メニューバー・ツールバーの初期化
            Me.InitMnu()
            Me.InitTlb()

            'シート基本情報設定
            Call InitPnlSheet()

            '申請日の印刷設定をコンボボックスに追加する
            Call InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            '訂正前の入力項目をクリア
            Me.numTaishakuTeisei.Text = ""
            ' Text is blanked before Value is set to 0. LoadHenkoTeiseiData overwrites a count
            ' only when the stored value is non-null, numeric and not negative, so any other
            ' stored value leaves these defaults in place.
            Me.numTaishakuTeisei.Value = 0
            Me.numSonekiTeisei.Text = ""
            Me.numSonekiTeisei.Value = 0
            Me.numKabuChukiTeisei.Text = ""
            Me.numKabuChukiTeisei.Value = 0

            'データベースの日付を変換
            Using clsConvDate As New ConvertErrorDate
                ' The date conversion runs on the table before LoadHenkoTeiseiData reads
                ' SubmitDate. The Using block disposes the converter straight after.
                clsConvDate.CustID = Me.CustID
                Call clsConvDate.ConvertDate(tblName_HENKOTODOKE_TEISEI)
            End Using

            '変更届出書（別紙8）の訂正についてのデータを読み込む
            If Me.LoadHenkoTeiseiData() = False Then
                ' A failed read only warns. The form stays open with the cleared defaults, and
                ' because bEdit is still False, closing it without edits does not prompt to save.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '申請日のデータを読み込む
            If LoadPrtSubmitDate(Me.cboPrtShinseiDate, Me.CustID) = True Then
                '申請日の印刷例をセットする
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            Else
                ' The print-example label is set only when the print settings load. On failure it
                ' is left as designed.
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Puts the initial focus on the submission date box.
            Me.txtSubmitDate.Select()

            ' Cleared only after every control is filled, so from here on any change to a control
            ' counts as an edit.
            bLoad = False

        Catch ex As Exception
            ' An exception during start-up shows the load message and closes the form without
            ' saving, so its defaults never replace the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' FormClosing prompts only when bEdit is True, so clearing it here lets Close proceed
            ' without asking.
            Me.bEdit = False
            Me.Close()
        End Try

    End Sub

#End Region

#Region "終了処理"

    '********************************************************************************
    '機能      : 終了処理（FormClosingイベント）
    '
    '返り値    : True：キャンセル　False：閉じる
    '
    '機能説明  : 閉じるボタンをクリックする時　FormClosingイベント
    '
    '備考      :
    '********************************************************************************
    Private Sub frmHenkoTeisei_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim myDialogReturn As DialogResult

        ' Yes saves and then lets the form close (a failed save keeps it open), No closes without
        ' saving, and Cancel keeps the form open.
        If Me.bEdit = True Then
            myDialogReturn = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            Select Case myDialogReturn
                Case Windows.Forms.DialogResult.Yes
                    If Not Me.SaveData() Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub

#End Region

#Region "シートの大きさを関数業に設定"

    '***************************************
    '機能：
    '   シートの大きさを関数業に設定
    '戻り値：
    '備考：
    '   なし
    '***************************************
    Private Sub frmHenkoTeisei_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Try

            ' Layout is skipped while minimized and during load. InitPnlSheet does the first
            ' layout, including Dock and the shadow's size.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            With Me.pnlBase

                ' Scrolling is off while the sheet is moved and turned back on once its position
                ' is final.
                .AutoScroll = False

                With Me.pnlSheet

                    ' The sheet is centred only when there is more than 40 px to spare; integer
                    ' division drops any odd pixel. Example: base width 1000 and sheet width 800
                    ' give 1000 > 840, so Left = 100. A base width of 820 pins Left at 20.
                    If Me.pnlBase.Width > .Width + 40 Then
                        .Left = (Me.pnlBase.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If

                    If Me.pnlBase.Height > .Height + 40 Then
                        .Top = (Me.pnlBase.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If

                    ' When only one axis is pinned at 20, the centred axis is pulled back by 8.
                    ' The checks run in sequence on updated values. Example: Left 28 and Top 20
                    ' give Left 20 here, the next check fails, then both become 10.
                    If (.Left > 20 And .Top = 20) Then .Left = .Left - 8
                    If (.Left = 20 And .Top > 20) Then .Top = .Top - 8
                    If (.Left = 20 And .Top = 20) Then
                        .Left = 10
                        .Top = 10
                    End If
                    ' The shadow panel trails the sheet by 10 px right and down. Its size is set
                    ' only in InitPnlSheet.
                    Me.pnlShadow.Left = .Left + 10
                    Me.pnlShadow.Top = .Top + 10

                End With

                .AutoScroll = True

            End With

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "コントロールのイベント"

#Region "textBox關連"

    '***************************************
    '機能：
    '   textBoxが操作を得た時（Enterイベント）
    '戻り値：
    '備考：
    '   なし
    '***************************************
    Private sOldDate As String
    ''' <summary>
    ''' Shared by all four text boxes through an implicit cast from sender. A non-TextBox sender
    ''' would throw, and the empty Catch would swallow the error.
    ''' </summary>
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Enter, _
                     txtTaishakuTeisei.Enter, _
                     txtSonekiTeisei.Enter, _
                     txtKabuChukiTeisei.Enter

        Try

            '操作を得たコントロールをテキストボックスとして扱う
            Dim myTextBox As System.Windows.Forms.TextBox = sender
            With myTextBox

                '申請日の場合はIME起動なし
                Select Case .Name

                    ' Matching is by control Name. Only the submission date switches the IME off
                    ' and records its value.
                    Case txtSubmitDate.Name
                        '半角英数
                        .ImeMode = ImeMode.Off
                        ' This snapshot is what txtSubmitDate_Leave restores when ChangeJpDate
                        ' rejects the typed text.
                        sOldDate = .Text

                    Case Else
                        '全角ひらがな
                        .ImeMode = ImeMode.Hiragana

                End Select

                'データを全選択状態にする
                .SelectAll()

            End With

        Catch ex As Exception
        End Try

    End Sub

    '********************************************************************************
    '機能      : txtSubmitDate_Leave(Leaveイベント)
    '
    '返り値    : なし
    '
    '機能説明  : 入力チェック
    '
    '備考      :
    '********************************************************************************
    Private Sub txtSubmitDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave

        Try
            With Me.txtSubmitDate

                '未入力の場合は日付チェックをしない
                If Len(.Text) <= 0 Then Exit Sub

                '日付をチェック
                .Text = ChangeJpDate(.Text)

                ' An empty result from ChangeJpDate means the input was rejected. The text on
                ' entry is put back, and that change still raises TextChanged.
                If Len(.Text) <= 0 Then
                    .Text = sOldDate
                End If

                '申請日の印刷例をセットする
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)

            End With

        Catch ex As Exception
        End Try

    End Sub

    '***************************************
    '機能：
    '   クリック時
    '戻り値：
    '備考：
    '   なし
    '***************************************
    Private sLastTextControl As String

    ''' <summary>
    ''' sLastTextControl is never cleared on leave. Example: click A, then B, then A again, and each
    ''' click selects all. Click A, tab to B, then click A: the click does not select, although
    ''' Enter already selected the text.
    ''' </summary>
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Click, _
                     txtTaishakuTeisei.Click, _
                     txtSonekiTeisei.Click, _
                     txtKabuChukiTeisei.Click

        Try

            Dim myTextBox As TextBox = sender

            With myTextBox

                '前にクリックされた時点から移動している場合
                If .Name <> sLastTextControl Then

                    sLastTextControl = .Name

                    '全選択
                    .SelectAll()

                End If

            End With

        Catch ex As Exception
        End Try

    End Sub
    '***************************************
    '機能：
    '   DoubleClickイベント・Keypress
    '戻り値：
    '備考：
    '   なし
    '***************************************
    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick

        Try

            ' The picker starts from the current text, and its result replaces the box text. Any
            ' change raises TextChanged and so sets bEdit. The print example is then refreshed to
            ' match.
            Me.txtSubmitDate.Text = SelectDate(Me.txtSubmitDate.Text, 0, 0, 0, False)
            '申請日の印刷例をセットする
            Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub txtSubmitDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown
        ' Uses the same key helper as the combo box, which passes False instead of True.
        Call ControlKeyDown(e, True)
    End Sub
    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress

        ' Enter and Escape are marked handled so the text box does not process them as typed
        ' characters. Navigation is left to the KeyDown helper.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) OrElse _
           e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then _
        e.Handled = True

    End Sub

    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.TextChanged, txtTaishakuTeisei.TextChanged, txtSonekiTeisei.TextChanged, txtKabuChukiTeisei.TextChanged
        ' bEdit is one-way here. Typing the original text back still leaves it True, and only a
        ' successful SaveData or the load-failure path clears it.
        If Me.bLoad = False Then Me.bEdit = True
    End Sub

#End Region

#Region "checkBox關連"

    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkKojiKeireki.CheckedChanged, _
                    chkChoku3.CheckedChanged, _
                    chkZaimu.CheckedChanged
        ' Check box changes mark the form edited, on the same terms as the text boxes.
        If Me.bLoad = False Then Me.bEdit = True
    End Sub
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkKojiKeireki.KeyDown, chkChoku3.KeyDown, chkZaimu.KeyDown
        ' Key navigation for check boxes goes through EnterKeyDown, like the numeric controls.
        Call EnterKeyDown(e)
    End Sub
#End Region

#Region "ComboBox關連"

    '*********************************************************************************
    '処 理 名：コンボボックスのイベント
    '関 数 名：
    '引    数：
    '機能説明：選択されている値が変わりました
    '　　　　：
    '備    考：
    '*********************************************************************************
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        '申請日の印刷例をセットする
        Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        '申請日の印刷設定を保存
        Call SavePrtSubmitDate(Me.cboPrtShinseiDate)
    End Sub
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        ' The combo box passes False to the shared key helper, where the date box passes True.
        Call ControlKeyDown(e, False)
    End Sub
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        ' Swallows Enter and Escape characters, as txtSubmitDate_KeyPress does.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) OrElse _
           e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then _
        e.Handled = True
    End Sub
#End Region

#Region "数値UpDown關連"

    '********************************************************************************
    '機能      : numericUpDown_Enter(Enterイベント)
    '
    '返り値    : なし
    '
    '機能説明  : テキスト部分を全選択状態にする
    '
    '備考      : 対象          numSonekiTeisei,numKabuChukiTeisei,numTaishakuTeisei
    '********************************************************************************
    Private Sub numericUpDown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles numSonekiTeisei.Enter, _
                    numKabuChukiTeisei.Enter, _
                    numTaishakuTeisei.Enter
        ' The child at index 1 is cast to TextBox to reach the edit area. If the index or cast
        ' fails, the empty Catch leaves nothing selected.
        Try
            'NumericUpDownコントロールの取得
            Dim myNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)

            'NumericUpDownの書かれているテキスト部分を全選択状態にする
            CType(myNumericUpDown.Controls(1), TextBox).SelectAll()

        Catch ex As Exception
        End Try

    End Sub

    '********************************************************************************
    '機能      : numericUpDown_Click(クリックイベント)
    '
    '返り値    : なし
    '
    '機能説明  : テキスト部分を全選択状態にする
    '
    '備考      : 対象          numSonekiTeisei,numKabuChukiTeisei,numTaishakuTeisei
    '********************************************************************************
    Dim sLastNumericUpDown As String
    ''' <summary>
    ''' sLastNumericUpDown is tracked apart from sLastTextControl. Clicking numTaishakuTeisei, then
    ''' a text box, then numTaishakuTeisei again gives no select-all on the last click, although
    ''' Enter already selected the text.
    ''' </summary>
    Private Sub numericUpDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles numSonekiTeisei.Click, _
                numKabuChukiTeisei.Click, _
                numTaishakuTeisei.Click

        Try
            'NumericUpDownコントロールの取得
            Dim myNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)

            With myNumericUpDown

                '前にクリックされた時点から移動している場合
                If .Name <> sLastNumericUpDown Then

                    sLastNumericUpDown = .Name

                    'NumericUpDownの書かれているテキスト部分を全選択状態にする
                    CType(myNumericUpDown.Controls(1), TextBox).SelectAll()

                End If

            End With
        Catch ex As Exception
        End Try

    End Sub
    Private Sub numericUpDown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numSonekiTeisei.KeyDown, numKabuChukiTeisei.KeyDown, numTaishakuTeisei.KeyDown

        ' Key navigation uses EnterKeyDown, as the check boxes do.
        Call EnterKeyDown(e)

    End Sub
    Private Sub numericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles numSonekiTeisei.KeyPress, numKabuChukiTeisei.KeyPress, numTaishakuTeisei.KeyPress
        ' Typed text reaches Value only when the control commits it, so every keystroke other than
        ' Enter or Escape sets bEdit directly.
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Enter) AndAlso _
           e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Escape) AndAlso _
           Me.bLoad = False Then Me.bEdit = True
    End Sub
    Private Sub numericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles numSonekiTeisei.ValueChanged, _
                    numKabuChukiTeisei.ValueChanged, _
                    numTaishakuTeisei.ValueChanged
        ' Covers changes made with the arrow buttons and committed typed text.
        If Me.bLoad = False Then Me.bEdit = True
    End Sub

#End Region

#End Region

#Region "SubMenuのイベント"

    '********************************************************************************
    'メニュー
    '********************************************************************************
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing goes through FormClosing, which handles the unsaved-data prompt.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The Boolean result is ignored here. SaveData itself shows the failure message and keeps
        ' bEdit set.
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim myDialogReturn As DialogResult

        '編集している場合は保存するか問い合わせます
        If Me.bEdit = True Then
            ' Yes saves and stops if the save fails. Cancel returns to the form. No prints without
            ' saving and leaves bEdit True.
            myDialogReturn = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            Select Case myDialogReturn
                Case Windows.Forms.DialogResult.Yes
                    '保存を選択　保存できなかった時点で中断
                    If Not SaveData() Then Exit Sub

                Case Windows.Forms.DialogResult.Cancel
                    '中止が選択された場合、元の画面に戻る
                    Exit Sub
            End Select
        End If

        '印刷関数呼び出し
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = Me.CustID
        ' The first argument is True here and False in mnuFilePreview_Click; otherwise the two
        ' calls pass the same form, CustID and strings.
        mdlPrintPreview.PrintPreview(True, "*変更届出書*の訂正について*", "*変更届出書*の訂正について*", False)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim myDialogReturn As DialogResult

        '編集している場合は保存するか問い合わせます
        If Me.bEdit = True Then
            myDialogReturn = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            Select Case myDialogReturn
                Case Windows.Forms.DialogResult.Yes
                    '保存を選択　保存できなかった時点で中断
                    If Not SaveData() Then Exit Sub

                Case Windows.Forms.DialogResult.Cancel
                    '中止が選択された場合、元の画面に戻る
                    Exit Sub
            End Select
        End If

        '印刷関数呼び出し
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = Me.CustID
        ' Same save prompt and save-failure abort as printing; only the first argument differs.
        mdlPrintPreview.PrintPreview(False, "*変更届出書*の訂正について*", "*変更届出書*の訂正について*", False)

    End Sub
#End Region

#Region "cls関数"

#Region "ツールバー・クイックバーの設定"
    Private Sub InitMnu()
        Try

            With My.Forms.frmIcon.imglstMain256

                ' Images are looked up by key in the image list of frmIcon. An exception stops the
                ' remaining assignments, and the empty Catch hides it.
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")

            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub InitTlb()
        Try

            With My.Forms.frmIcon.imglstMain256

                ' The toolbar uses the same keys as the menu, so matching commands share an icon.
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")

                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")

            End With

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "シートの大きさを関数業に設定"

    '***************************************
    '機能：
    '   シートの大きさを関数業に設定
    '戻り値：
    '備考：
    '   なし
    '***************************************
    Private Sub InitPnlSheet()

        ' Runs once from Load. It docks pnlBase to fill the form and applies the same centring
        ' rule as frmHenkoTeisei_Resize.
        With Me.pnlBase

            .Dock = DockStyle.Fill
            .AutoScroll = False
            With Me.pnlSheet
                If Me.pnlBase.Width > .Width + 40 Then
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.pnlBase.Height > .Height + 40 Then
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                If (.Left > 20 And .Top = 20) Then .Left = .Left - 8
                If (.Left = 20 And .Top > 20) Then .Top = .Top - 8
                If (.Left = 20 And .Top = 20) Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow's size is copied only here. Resize moves the shadow but never resizes
                ' it.
                Me.pnlShadow.Size = .Size
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With

            With Me.lblTitle

                ' The title shows the caption saved before the file-info suffix was added.
                .Text = sDlgTitle

                ' The label is centred horizontally within the sheet using its current width.
                ' Example: sheet 800 and label 300 give Left 250, and a label at least as wide as
                ' the sheet sits at 20.
                If Me.pnlSheet.Width > .Width Then
                    .Left = (Me.pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                .Top = 25

                ' pnlTitleBack takes the label's size, offset 5 px right and down.
                Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)

            End With

            .AutoScroll = True

        End With

    End Sub

#End Region

#Region "変更届出書（別紙8）の訂正についてのデータを読み込む"
    '********************************************************************************
    '機能      : 変更届出書（別紙8）の訂正についてのデータを読み込む
    '
    '返り値    : True/False
    '
    '機能説明  : 
    '
    '備考      : 
    '********************************************************************************
    Private Function LoadHenkoTeiseiData() As Boolean

        ' A result above zero from LockPrefCustomMDB is treated as holding the lock.
        Dim lngResult As Long
        Dim dWorkNo As Double
        Dim msgResult As DialogResult
        Dim rs As New ADODB.Recordset

        Try

            '砂時計開始
            Cursor.Current = Cursors.WaitCursor

            'LANの時に使用するデータファイルのパスをセット
            gstrDataPath = DataFolderPath

            'データベースをロック
            lngResult = LockPrefCustomMDB()
            ' Each OK retries the lock; any other answer unlocks and returns False. Example: the
            ' first attempt returns 0, the user presses OK, the second returns 1, and the loop
            ' ends.
            If lngResult <= 0 Then
                Do
                    msgResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msgResult <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        '砂時計終了
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If

            'データベースを開く
            If OpenDBPrefCustom() = False Then
                ' If opening fails, the lock is released before returning False, so the database
                ' is not left locked.
                Call UnLockPrefCustomMDB()
                '砂時計終了
                Cursor.Current = Cursors.Default
                Return False
            End If

            '管理番号取得
            dWorkNo = GetDataFileID()
            ' Reading goes ahead only when UseID is 1 or 2 after GetDataFileID. Otherwise the
            ' database is closed and unlocked, and the load reports failure.
            If UseID = 1 OrElse UseID = 2 Then

                'データセットの作成
                rs.Open("SELECT * FROM " & tblName_HENKOTODOKE_TEISEI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, 2, 1) '2:adOpenDynamic, 1:adLockReadOnly
            Else
                'データベースを閉じる
                Call CloseDBPrefCustom()
                'データベースのアンロック
                Call UnLockPrefCustomMDB()
                '砂時計終了
                Cursor.Current = Cursors.Default
                Return False
            End If

            '読込むデータがあるとき
            If Not rs.BOF And Not rs.EOF Then

                ' Only the first row matching the data file with disabled = 0 is read. With no
                ' match the cleared defaults stay, and the function still returns True.
                rs.MoveFirst()

                '申請日
                If IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False Then
                    ' The stored value is turned into text with CStr and passed to
                    ' ConvertToDateFromNum. A NULL leaves the box empty.
                    Me.txtSubmitDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_SubmitDate).Value), False, False, False)
                End If

                '工事経歴書
                Me.chkKojiKeireki.Checked = LoadCheckState(rs, tFld_KojiKeireki)
                '直前3年の各事業年度における工事施工金額
                Me.chkChoku3.Checked = LoadCheckState(rs, tFld_Choku3)
                '添付書類（3）財務諸表
                Me.chkZaimu.Checked = LoadCheckState(rs, tFld_Zaimu)

                '訂正後記載内容
                '貸借対照表
                Me.txtTaishakuTeisei.Text = LoadData(rs, tFld_TaishakuTeisei)
                '損益計算書
                Me.txtSonekiTeisei.Text = LoadData(rs, tFld_SonekiTeisei)
                '株主資本等変動計算書及び注記表（法人のみ）
                Me.txtKabuChukiTeisei.Text = LoadData(rs, tFld_KabuChukiTeisei)

                '貸借対照表の枚数
                If IsDBNull(rs.Fields(tFld_TaishakuNum).Value) = False AndAlso _
                                               IsNumeric(rs.Fields(tFld_TaishakuNum).Value) = True AndAlso _
                                               CDec(rs.Fields(tFld_TaishakuNum).Value) >= 0 Then

                    ' Text is set before Value. Example: stored 3 gives Text "3" and Value 3,
                    ' while stored -1 is skipped and stays 0. A value outside the control's
                    ' Minimum to Maximum range makes the Value assignment throw, which sends the
                    ' load to the Catch path.
                    Me.numTaishakuTeisei.Text = CStr(rs.Fields(tFld_TaishakuNum).Value)
                    Me.numTaishakuTeisei.Value = rs.Fields(tFld_TaishakuNum).Value
                End If

                '損益計算書の枚数
                If IsDBNull(rs.Fields(tFld_SonekiNum).Value) = False AndAlso _
                                               IsNumeric(rs.Fields(tFld_SonekiNum).Value) = True AndAlso _
                                               CDec(rs.Fields(tFld_SonekiNum).Value) >= 0 Then

                    Me.numSonekiTeisei.Text = CStr(rs.Fields(tFld_SonekiNum).Value)
                    Me.numSonekiTeisei.Value = rs.Fields(tFld_SonekiNum).Value

                End If

                '株主資本等変動計算書及び注記表（法人のみ）の枚数
                If IsDBNull(rs.Fields(tFld_KabuChukiNum).Value) = False AndAlso _
                                               IsNumeric(rs.Fields(tFld_KabuChukiNum).Value) = True AndAlso _
                                               CDec(rs.Fields(tFld_KabuChukiNum).Value) >= 0 Then

                    Me.numKabuChukiTeisei.Text = CStr(rs.Fields(tFld_KabuChukiNum).Value)
                    Me.numKabuChukiTeisei.Value = rs.Fields(tFld_KabuChukiNum).Value
                End If

            End If

            ' The recordset is closed before the database is closed and unlocked.
            rs.Close()

            'データベースを閉じる
            Call CloseDBPrefCustom()
            'データベースのアンロック
            Call UnLockPrefCustomMDB()

            '砂時計終了
            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            'エラー処理
            Call Error_Trap()
            'データベースを閉じる
            Call CloseDBPrefCustom()
            'データベースのアンロック
            Call UnLockPrefCustomMDB()
            '砂時計終了
            Cursor.Current = Cursors.Default
            ' Any exception leaves the controls partly filled. Load then shows the read-failure
            ' message.
            Return False

        End Try

    End Function
#End Region

#Region "変更届出書（別紙8）の訂正についてのデータを保存する"
    '********************************************************************************
    '機能      : 変更届出書（別紙8）の訂正についてのデータを保存する
    '
    '返り値    : True/False
    '
    '機能説明  : 
    '
    '備考      : 
    '********************************************************************************
    '■変更届出書（別紙8）の訂正についてのデータを保存する関数
    Private Function SaveHenkoTeiseiData() As Boolean

        Dim lngResult As Long
        Dim dWorkNo As Double
        Dim msgResult As DialogResult
        Dim sSql As String = ""
        ' Starts True and is set on each path that reaches SAVE_END, where it becomes the return
        ' value.
        Dim bRet As Boolean = True
        ' Marks whether BeginTrans has run, so the Catch path rolls back only a transaction that
        ' was started.
        Dim bTrans As Boolean = False

        Try

            '砂時計開始
            Cursor.Current = Cursors.WaitCursor

            'LANの時に使用するデータファイルのパスをセット
            gstrDataPath = DataFolderPath

            'データベースをロック
            lngResult = LockPrefCustomMDB()
            ' Same retry loop as in LoadHenkoTeiseiData, with the save title on the prompt.
            If lngResult <= 0 Then
                Do
                    msgResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msgResult <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If

            'データベースを開く
            If OpenDBPrefCustom() = False Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            '管理番号取得
            dWorkNo = GetDataFileID()
            ' Nothing is written unless UseID is 1 or 2; the early return happens before the
            ' transaction starts.
            If UseID <> 1 AndAlso UseID <> 2 Then
                'データベースを閉じる
                Call CloseDBPrefCustom()
                'データベースのアンロック
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'トランザクション開始
            CNPrefCustom.BeginTrans()
            ' From here on, every failure path must roll back before closing and unlocking.
            bTrans = True

            '既存のデータを削除する
            sSql = "DELETE FROM " & tblName_HENKOTODOKE_TEISEI & MakeWHERESection(DataFileIDStr)
            ' Every row for the data file is deleted, whatever its disabled value, and one new row
            ' is inserted in the same transaction. A failed insert therefore restores the old rows
            ' through rollback.
            CNPrefCustom.Execute(sSql)

            'エラーが発生した時点で中断
            If Err.Number <> 0 Then
                ' A nonzero Err.Number after the delete rolls back and jumps to SAVE_END with bRet
                ' False, which still closes and unlocks the database.
                Call Error_Trap()
                Call CNPrefCustom.RollbackTrans()
                bRet = False
                GoTo SAVE_END
            End If

            ' A new ID above zero is needed before inserting. The ID is fetched again for the
            ' value itself, and zero or less rolls back with bRet False.
            If GetNewID(tblName_HENKOTODOKE_TEISEI, CNPrefCustom) > 0 Then

                '挿入SQL文で使用するフィールド名の配列
                Dim arySaveFieldsName() As String = { _
                    "ID", "vno", _
                    tFld_SubmitDate, tFld_KojiKeireki, tFld_Choku3, _
                    tFld_Zaimu, tFld_TaishakuTeisei, tFld_SonekiTeisei, _
                    tFld_KabuChukiTeisei, tFld_TaishakuNum, tFld_SonekiNum, _
                    tFld_KabuChukiNum, _
                    "RecordUpdate", "InetCheckDate"}

                '挿入するデータの配列
                Dim aryMainSaveData(UBound(arySaveFieldsName)) As String
                ' The three arrays line up by index: 0 ID, 1 vno, 2 SubmitDate, 3 to 5 the check
                ' boxes, 6 to 8 the texts, 9 to 11 the counts, 12 RecordUpdate, 13 InetCheckDate.
                ' A new column must be added to all three at the same index.
                Dim aryMainSaveDataDoReplace(UBound(arySaveFieldsName)) As Boolean

                'ID
                aryMainSaveData(0) = GetNewID(tblName_HENKOTODOKE_TEISEI, CNPrefCustom)
                aryMainSaveDataDoReplace(0) = False
                'vno
                aryMainSaveData(1) = "0"
                aryMainSaveDataDoReplace(1) = False
                '申請日
                If IsDate2(Trim(Me.txtSubmitDate.Text)) Then
                    ' A valid date is stored as CDate2's result with the flag True.
                    aryMainSaveData(2) = CDate2(Trim(Me.txtSubmitDate.Text))
                    aryMainSaveDataDoReplace(2) = True
                Else
                    ' A blank or invalid date becomes the literal text NULL with the flag False.
                    ' The empty counts and InetCheckDate use the same pairing.
                    aryMainSaveData(2) = "NULL"
                    aryMainSaveDataDoReplace(2) = False
                End If

                '工事経歴書
                aryMainSaveData(3) = GetCheckState(Me.chkKojiKeireki.Checked)
                aryMainSaveDataDoReplace(3) = False
                '直前3年の各事業年度における工事施工金額
                aryMainSaveData(4) = GetCheckState(Me.chkChoku3.Checked)
                aryMainSaveDataDoReplace(4) = False
                '添付書類（3）財務諸表
                aryMainSaveData(5) = GetCheckState(Me.chkZaimu.Checked)
                aryMainSaveDataDoReplace(5) = False

                '貸借対照表
                aryMainSaveData(6) = ConvertVbCrLfToChr10(Me.txtTaishakuTeisei.Text, True)
                ' Line breaks in the multi-line text are converted by ConvertVbCrLfToChr10 before
                ' insertion, and the flag is True for all three texts.
                aryMainSaveDataDoReplace(6) = True
                '損益計算書
                aryMainSaveData(7) = ConvertVbCrLfToChr10(Me.txtSonekiTeisei.Text, True)
                aryMainSaveDataDoReplace(7) = True
                '株主資本等変動計算書及び注記表（法人のみ）
                aryMainSaveData(8) = ConvertVbCrLfToChr10(Me.txtKabuChukiTeisei.Text, True)
                aryMainSaveDataDoReplace(8) = True

                '貸借対照表
                '枚数
                If IsNumeric(Trim(Me.numTaishakuTeisei.Text)) AndAlso CInt(Trim(Me.numTaishakuTeisei.Text)) >= 0 Then

                    ' The count comes from the control's Text, not its Value. AndAlso stops CInt
                    ' from seeing non-numeric text. Example: "3" is stored as 3, "-1" as NULL, and
                    ' "2.6" is rounded by CInt to 3.
                    aryMainSaveData(9) = CInt(Trim(Me.numTaishakuTeisei.Text))
                Else

                    aryMainSaveData(9) = "NULL"
                End If

                aryMainSaveDataDoReplace(9) = False

                '損益計算書
                '枚数
                If IsNumeric(Trim(Me.numSonekiTeisei.Text)) AndAlso CInt(Trim(Me.numSonekiTeisei.Text)) >= 0 Then

                    aryMainSaveData(10) = CInt(Trim(Me.numSonekiTeisei.Text))
                Else

                    aryMainSaveData(10) = "NULL"
                End If

                aryMainSaveDataDoReplace(10) = False

                '株主資本等変動計算書及び注記表（法人のみ）
                '枚数
                If IsNumeric(Trim(Me.numKabuChukiTeisei.Text)) AndAlso CInt(Trim(Me.numKabuChukiTeisei.Text)) >= 0 Then

                    aryMainSaveData(11) = CInt(Trim(Me.numKabuChukiTeisei.Text))
                Else

                    aryMainSaveData(11) = "NULL"
                End If

                aryMainSaveDataDoReplace(11) = False

                ' The update time is the current local time, formatted by Now.ToString for the
                ' current culture.
                aryMainSaveData(12) = Now.ToString
                aryMainSaveDataDoReplace(12) = True

                ' InetCheckDate is written as NULL on every save.
                aryMainSaveData(13) = "NULL"
                aryMainSaveDataDoReplace(13) = False

                ' The SQL is built from the field, value and flag arrays together with
                ' DataFileIDStr.
                sSql = MakeStrSQL_Insert(tblName_HENKOTODOKE_TEISEI, arySaveFieldsName, aryMainSaveData, aryMainSaveDataDoReplace, DataFileIDStr)

                CNPrefCustom.Execute(sSql)

                ' The transaction is committed only when Err reports no error after the insert.
                ' Otherwise it is rolled back and False is returned.
                If Err.Number = 0 Then
                    CNPrefCustom.CommitTrans()
                    bRet = True
                Else
                    Call Error_Trap()
                    Call CNPrefCustom.RollbackTrans()
                    bRet = False
                End If

            Else

                Call Error_Trap()
                Call CNPrefCustom.RollbackTrans()
                bRet = False

            End If

' Reached both after a failed delete and after the insert step. The database is always closed and
' unlocked here before returning bRet.
SAVE_END:

            'データベースを閉じる
            Call CloseDBPrefCustom()
            'データベースのアンロック
            Call UnLockPrefCustomMDB()

            '砂時計終了
            Cursor.Current = Cursors.Default

            Return bRet

        Catch ex As Exception

            'エラー処理
            Call Error_Trap()
            ' The rollback has its own Try with an empty Catch, so a failing rollback cannot skip
            ' the close and unlock that follow.
            If bTrans Then
                Try
                    ' Undoes the delete, so the stored row is left as it was before the save.
                    Call CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            'データベースを閉じる
            Call CloseDBPrefCustom()
            'データベースのアンロック
            Call UnLockPrefCustomMDB()
            '砂時計終了
            Cursor.Current = Cursors.Default

            Return False

        End Try

    End Function

#End Region

#Region "データの保存（一括処理）"
    ''' <summary>
    ''' Shared by the Save menu and toolbar, by FormClosing, and by the print and preview prompts.
    ''' All of them rely on its Boolean result or on bEdit.
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim bRet As Boolean = True

        '変更届出書（別紙8）の訂正についてのデータを保存する
        If SaveHenkoTeiseiData() = False Then
            ' This is the only save-failure message. SaveHenkoTeiseiData returns False without its
            ' own message on the lock, open and UseID paths.
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        End If

        If bRet = True Then
            ' bEdit is cleared only after a successful save, so a failed save leaves the close,
            ' print and preview prompts active. SaveRegFlag runs only on success.
            Me.bEdit = False
            Call SaveRegFlag()
        End If

        Return bRet

    End Function
#End Region

#End Region

#Region "第一面イベント"

    '申請日(出力例)
    Private Sub lblPrtShinseiDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrtShinseiDate.Click

    End Sub

    '申請日ラベル
    Private Sub lblSubmitDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSubmitDate.Click

    End Sub

#End Region

End Class
