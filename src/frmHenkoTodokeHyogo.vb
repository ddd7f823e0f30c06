''' <summary>
''' Edits and prints the cover sheet of a change notification for one customer, made of a submission
''' date and six check boxes, one for each notification form, all held in one t28_HENKOTODOKE row.
''' The caller sets CustID through SetCustID before the form loads. Load then lays out the
''' paper-style panels, runs the date check on the table, reads the row and restores the print
''' setting for the date. Values filled in while bLoad is True are not counted as edits. User edits
''' set bEdit, which makes closing, printing and previewing offer to save first. SaveData wraps
''' SaveHenkoTodokeData, and both database routines lock and open the database, use it, then close
''' it and release the lock.
''' </summary>
Public Class frmHenkoTodokeHyogo

    ''' <summary>
    ''' Identifies the customer row that is read, saved and printed. It must be set before Load
    ''' runs, because Load and both database routines use it.
    ''' </summary>
    Private CustID As Long 'レコードID

    ''' <summary>
    ''' True from the start of Load until loading finishes, so the TextChanged and CheckedChanged
    ''' handlers ignore values filled in from the database, and Resize skips layout.
    ''' </summary>
    Private bLoad As Boolean '読込処理中機構
    ''' <summary>
    ''' Unsaved-change marker, set by user edits to the date or to any check box. It is cleared only
    ''' by a successful SaveData or by the load failure path, and it drives the save prompts in
    ''' FormClosing, print and preview.
    ''' </summary>
    Private bEdit As Boolean '編集処理中機構

    Private sDlgTitle As String 'タイトル
    Private sOldDate As String '(カスタマイズ)日付入力テキストの編集前のデータ
    ''' <summary>
    ''' Holds the Name of the text box clicked last, so only the first click after focus arrives
    ''' selects all the text. Leave resets it.
    ''' </summary>
    Private sTxtPrevClick As String 'テキストボックスの前回クリック機構

    'Table: t28_HENKOTODOKE(届出事項)
    Private Const tblName_HENKOTODOKE As String = "t28_HENKOTODOKE"
    Private Const tFld_SubmitDate As String = "SubmitDate" '申請日
    Private Const tFld_Format7 As String = "Format7" '様式7による届出
    Private Const tFld_Format8_1 As String = "Format8_1" '様式8による届出
    Private Const tFld_Format11_2 As String = "Format11_2" '様式11の2による届出
    Private Const tFld_Format22_2 As String = "Format22_2" '様式22の2による届出
    Private Const tFld_Format22_3 As String = "Format22_3" '様式22の3による届出
    Private Const tFld_Format22_4 As String = "Format22_4" '様式22の4による届出

    'レコードIDの設定
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal CustomerID As Long)
            CustID = CustomerID
        End Set
    End Property

    'オブジェクトのロード
    Private Sub frmHenkoTodokeHyogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            bLoad = True '読込処理中
            bEdit = False
            sTxtPrevClick = ""

            'ダイアログのタイトル取得
            sDlgTitle = Me.Text
            ' The window caption gets the applicant string appended, while sDlgTitle keeps the
            ' caption without it.
            Me.Text = sDlgTitle & mdlInputShinseisha.GetFileInfoString() '申請者名表示

            InitMnu() 'メニュー初期化
            InitTlb() 'ツールバー初期化
            ' Must follow the capture of sDlgTitle, because it copies that value into the heading
            ' on the sheet.
            InitPnlSheet() '表紙用パネル初期化

            'コンボボックスの設定
            mdlPrtSubmitDate.InitCboPrtSubmitDate(cboPrtShinseiDate)

            '戻ってくる日付がエラーでないかを確認
            Using CnvDate As New ConvertErrorDate
                ' The date check runs on this customer's table before the row is read, so the load
                ' below sees its result.
                CnvDate.CustID = CustID
                CnvDate.ConvertDate(tblName_HENKOTODOKE)
            End Using

            'データベースから対象を読み込み
            If LoadHenkoTodokeData() = False Then
                ' A failed read is reported but the form stays open with its default values. Only
                ' an exception closes the form.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '印刷設定データロード
            If mdlPrtSubmitDate.LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then
                ' Runs after the data load so the example label shows the stored date in the
                ' selected print format.
                mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '初期位置は申請日にする
            txtSubmitDate.Select()

            ' Cleared last, so every control change made above, including the loaded record,
            ' leaves bEdit False.
            bLoad = False

        Catch exp As Exception
            ' bLoad is cleared here too. The load message is shown and the form closes without
            ' saving, so its defaults never replace the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try

    End Sub

    'オブジェクトの終了処理
    Private Sub frmHenkoTodokeHyogo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bEdit Then '編集中の場合メッセージを表示
            ' Yes saves, and the form stays open if that save fails. No closes and drops the
            ' edits. Cancel keeps the form open.
            Dim Msgbox As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Msgbox = DialogResult.Yes Then '保存
                If SaveData() = False Then e.Cancel = True
            Else
                If Msgbox = DialogResult.Cancel Then e.Cancel = True 'キャンセル
            End If
        End If

    End Sub

    'フォームリサイズ
    Private Sub frmHenkoTodokeHyogo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try

            ' Layout is skipped while the form is minimized and during Load, where InitPnlSheet
            ' places the sheet instead.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub 'フォームの最小化時または読込処理中は処理を抜ける

            pnlBase.AutoScroll = False 'オートスクロールオフ

            With pnlSheet

                '用紙の中央寄せ
                If pnlBase.Width > (.Width + 40) Then
                    ' The sheet is centred only when more than 20 pixels of margin remain on each
                    ' side. For example, an 800-wide base and a 600-wide sheet give Left = (800 -
                    ' 600) \ 2 = 100, while a 630-wide base is not above 640 and falls back to 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > (.Height + 40) Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                '用紙の角の影を調整
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                '用紙の影の移動
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With

            pnlBase.AutoScroll = True 'オートスクロールオン

        Catch exp As Exception
        End Try

    End Sub

    '----- 各種イベント処理 -----start

    '日付テキスト　カスタマイズ部分
    'フォーカス取得時
    Private Sub txtSubmitDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter

        Try

            With txtSubmitDate
                .ImeMode = ImeMode.Off '英数入力
                ' Remembered here so Leave can put it back when the new text does not convert.
                sOldDate = .Text '日付を記憶
                .SelectAll() '選択状態にする
            End With

        Catch exp As Exception
        End Try

    End Sub

    '日付テキスト　カスタマイズ部分
    'フォーカスが離れた時
    Private Sub txtSubmitDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave

        Try

            With txtSubmitDate
                ' Empty text is accepted as it is. The method exits before sTxtPrevClick is reset
                ' and before the example label is refreshed below.
                If Len(.Text) <= 0 Then Exit Sub '日付が未入力の場合は処理を抜ける
                ' The typed text is replaced by ChangeJpDate's result, so the converted form is
                ' what stays in the box and is later saved.
                .Text = ChangeJpDate(.Text) '和暦に変換
                If Len(.Text) <= 0 Then .Text = sOldDate '変換できない場合、編集前に戻す
            End With
            sTxtPrevClick = "" '前回クリックを初期化する

            ' The print example is refreshed after conversion so it shows the date as it now
            ' stands in the box.
            mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)

        Catch exp As Exception
        End Try

    End Sub

    '日付テキスト　カスタマイズ部分
    'クリック時
    Private Sub txtSubmitDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click

        Try

            With txtSubmitDate
                ' Only the first click after entering selects everything. Later clicks act
                ' normally until Leave clears sTxtPrevClick.
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    .SelectAll() '選択状態にする
                End If
            End With

        Catch exp As Exception
        End Try

    End Sub

    '日付テキスト　カスタマイズ部分
    'ダブルクリック時
    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick

        Try

            ' The picker's return value replaces the text outright. If the text changes,
            ' TextChanged fires and sets bEdit.
            txtSubmitDate.Text = SelectDate(txtSubmitDate.Text, 0, 0, 0, False)

            mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)

        Catch exp As Exception
        End Try

    End Sub

    '日付テキスト　カスタマイズ部分
    'キーダウン処理
    Private Sub txtSubmitDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown

        ControlKeyDown(e, True)

    End Sub

    '日付テキスト　カスタマイズ部分
    'キープレス処理
    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress

        ' Enter and Escape characters are marked handled so the text box does not beep. KeyDown
        ' still receives these keys, since only KeyPress is suppressed.
        If e.KeyChar = CChar(ChrW(Keys.Enter)) OrElse e.KeyChar = CChar(ChrW(Keys.Escape)) Then
            e.Handled = True 'ビープ音消去
        End If

    End Sub

    '日付テキスト
    'テキスト変更時
    Private Sub txtSubmitDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged
        ' Text set during Load, including the stored date, leaves bEdit False because bLoad is
        ' still True.
        If bLoad = False Then '読込処理中ではない場合
            bEdit = True
        End If
    End Sub

    'チェックボックス　カスタマイズ部分
    'チェック変更時
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                        chkFormat7.CheckedChanged, _
                                        chkFormat8_1.CheckedChanged, _
                                        chkFormat11_2.CheckedChanged, _
                                        chkFormat22_2.CheckedChanged, _
                                        chkFormat22_3.CheckedChanged, _
                                        chkFormat22_4.CheckedChanged

        ' Shared by all six check boxes. Checking or unchecking any of them after load marks the
        ' record as edited.
        If bLoad = False Then '読込処理中ではない場合
            bEdit = True
        End If

    End Sub

    'チェックボックス　カスタマイズ部分
    'キーダウン処理
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
                                        chkFormat7.KeyDown, _
                                        chkFormat8_1.KeyDown, _
                                        chkFormat11_2.KeyDown, _
                                        chkFormat22_2.KeyDown, _
                                        chkFormat22_3.KeyDown, _
                                        chkFormat22_4.KeyDown

        EnterKeyDown(e)

    End Sub

    '申請日出力用コンボボックス　カスタマイズ部分
    '選択変更時
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged

        ' The print format choice is saved at once through SavePrtSubmitDate, apart from SaveData.
        ' It does not set bEdit, so it raises no save prompt.
        mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        mdlPrtSubmitDate.SavePrtSubmitDate(cboPrtShinseiDate)

    End Sub

    '申請日出力用コンボボックス　カスタマイズ部分
    'キーダウン処理
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown

        ControlKeyDown(e, False)

    End Sub

    '申請日出力用コンボボックス　カスタマイズ部分
    'キープレス処理
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress

        If e.KeyChar = CChar(ChrW(Keys.Enter)) OrElse e.KeyChar = CChar(ChrW(Keys.Escape)) Then
            e.Handled = True 'ビープ音消去
        End If

    End Sub

    '申請者情報入力　カスタマイズ部分
    'クリック時
    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Opens applicant entry for the same customer. The window caption set in Load is not
        ' refreshed here.
        mdlInputShinseisha.InputShinseishaData(CustID, "", 0)
    End Sub

    '閉じるメニュー
    'クリック時
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing goes through FormClosing, which offers to save pending edits.
        Me.Close()
    End Sub

    '上書き保存メニュー
    'クリック時
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' SaveData shows its own failure message, so its result is not checked here.
        SaveData()
    End Sub

    '印刷メニュー
    'クリック時
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click

        If bEdit Then
            ' Yes saves first and stops printing if the save fails. No prints without saving and
            ' leaves bEdit set. Cancel stops.
            Dim Msgbox As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Msgbox = DialogResult.Yes Then 'データを保存してから印刷処理を行う
                If SaveData() = False Then Exit Sub
            ElseIf Msgbox = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The shared print variables are pointed at this form and record just before PrintPreview
        ' runs. Its first argument is True here and False in the preview handler; the other
        ' arguments match.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(True, "*変更届*表紙*", "*変更届*表紙*", False)

    End Sub

    '印刷プレビューメニュー
    'クリック時
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        If bEdit Then
            ' Same choices as the print handler: Yes saves and stops on failure, No continues
            ' without saving, Cancel stops.
            Dim Msgbox As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Msgbox = DialogResult.Yes Then 'データを保存してから次のオブジェクトへ
                If SaveData() = False Then Exit Sub
            ElseIf Msgbox = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*変更届*表紙*", "*変更届*表紙*", False)

    End Sub

    '----- 各種イベント処理 -----end

    'メニュー項目初期化
    Private Sub InitMnu()

        Try

            ' Images are looked up by key in frmIcon's image list. Any exception is swallowed, so
            ' the form still opens without icons.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
            End With

        Catch exp As Exception
        End Try

    End Sub

    'ツールバー項目初期化
    Private Sub InitTlb()

        Try

            With frmIcon.imglstMain256
                ' Uses the same keys as InitMnu, so each toolbar button shows the same image as
                ' its menu item.
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With

        Catch exp As Exception
        End Try

    End Sub

    '表紙用紙パネル初期化
    Private Sub InitPnlSheet()

        ' The base panel fills the form, and its size decides where the sheet is placed below,
        ' using the same rules as Resize.
        pnlBase.Dock = DockStyle.Fill '変更届の基本パネル
        pnlBase.AutoScroll = False '変更届の基本パネルオートスクロールオフ
        With pnlSheet

            '用紙の中央寄せ
            If pnlBase.Width > (.Width + 40) Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > (.Height + 40) Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If

            '用紙の角の影を調整
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If

            '用紙の影の設定
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

        End With

        '表紙のタイトルの設定
        With lblTitle
            ' sDlgTitle must already hold the caption without the applicant text, which Load
            ' ensures by setting it before calling this.
            .Text = sDlgTitle
            '表の枠の幅が縮小されないようにパネルの幅と比較してタイトルの位置を設定
            If pnlSheet.Width > .Width Then
                ' Centres the heading on the sheet. For example, a 600-wide sheet and a 200-wide
                ' label give Left 200; a label at least as wide as the sheet starts at 20.
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backing panel matches the label's size and sits 5 pixels right of and below it,
            ' behind the heading.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height) '枠パネルのサイズ設定
        End With

        pnlBase.AutoScroll = True '変更届の基本パネルオートスクロールオン

    End Sub

    'データ読込
    Private Function LoadHenkoTodokeData() As Boolean

        Try

            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            ' A lock result of zero or less means the lock was not obtained. OK retries until a
            ' lock succeeds; any other answer releases the lock and returns False.
            If LockPrefCustomMDB() <= 0 Then
                Do
                    Dim Msgbox As DialogResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                                                 "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Msgbox <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop Until LockPrefCustomMDB() > 0
            End If
            ' Each failure exit releases what has been taken so far: the connection once it is
            ' open, the lock, and the wait cursor.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False '開けない場合抜ける
            End If

            Dim recData As New ADODB.Recordset
            Dim dDataFileID As Double = GetDataFileID()
            ' Only UseID values 1 and 2 select a row, matched by DataFileIDStr and disabled = 0.
            ' Any other value returns False without reading.
            If UseID = 1 Or UseID = 2 Then
                recData.Open("SELECT * FROM t28_HENKOTODOKE" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                             CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the first matching row is read. With no row, the controls keep their defaults
            ' and the function still returns True.
            If recData.BOF = False And recData.EOF = False Then

                recData.MoveFirst()

                ' A null date leaves the text box unchanged; otherwise the stored value is
                ' formatted by ConvertToDateFromNum for display.
                If IsDBNull(recData.Fields(tFld_SubmitDate).Value) = False Then '申請日
                    txtSubmitDate.Text = ConvertToDateFromNum(CStr(recData.Fields(tFld_SubmitDate).Value), False, False, False)
                End If

                ' LoadCheckState supplies each box's value from its own field of the same row.
                chkFormat7.Checked = LoadCheckState(recData, tFld_Format7) '届出事項　様式7による届出
                chkFormat8_1.Checked = LoadCheckState(recData, tFld_Format8_1) '届出事項　様式8による届出
                chkFormat11_2.Checked = LoadCheckState(recData, tFld_Format11_2) '届出事項　様式11の2による届出
                chkFormat22_2.Checked = LoadCheckState(recData, tFld_Format22_2) '届出事項　様式22の2による届出
                chkFormat22_3.Checked = LoadCheckState(recData, tFld_Format22_3) '届出事項　様式22の3による届出
                chkFormat22_4.Checked = LoadCheckState(recData, tFld_Format22_4) '届出事項　様式22の4による届出

            End If

            ' Cleanup runs in the reverse order of setup: recordset, connection, lock, then
            ' cursor.
            recData.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True

        Catch exp As Exception
            ' On an exception the connection and lock are released before returning False, which
            ' Load reports to the user.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    'データ保存
    Private Function SaveHenkoTodokeData() As Boolean

        Try

            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            If LockPrefCustomMDB() <= 0 Then
                Do
                    Dim Msgbox As DialogResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                                                 "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Msgbox <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop Until LockPrefCustomMDB() > 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False '開けない場合抜ける
            End If

            Dim bAdd As Boolean
            Dim recData As New ADODB.Recordset
            Dim dDataFileID As Double = GetDataFileID()
            ' Opened with optimistic locking so the matched row can be edited in place.
            If UseID = 1 Or UseID = 2 Then
                recData.Open("SELECT * FROM t28_HENKOTODOKE" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                             CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' An existing active row is overwritten; otherwise a new row is added. bAdd records
            ' which case applied, for use with InetCheckDate below.
            If recData.BOF = False And recData.EOF = False Then
                bAdd = False
                recData.MoveFirst()
            Else
                bAdd = True
                recData.AddNew()
            End If
            ' ADO's Update with a field name and a value writes that change to the current row at
            ' once, so the row is stored one field at a time.
            recData.Update("disabled", 0)
            recData.Update("CustomerID", CustID)

            ' UseID 1 fills the DataFileID columns and UseID 2 fills the _KY columns. The other
            ' pair keeps whatever it already holds.
            If UseID = 1 Then
                recData.Update("DataFileID", dDataFileID)
                recData.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                recData.Update("DataFileID_KY", dDataFileID)
                recData.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Any text that IsDate2 rejects is stored as null, so the stored date can be cleared
            ' from the screen.
            If IsDate2(Trim(txtSubmitDate.Text)) Then '申請日
                recData.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))
            Else
                recData.Update(tFld_SubmitDate, DBNull.Value)
            End If
            SaveCheckState(recData, tFld_Format7, chkFormat7.Checked) '届出事項　様式7による届出
            SaveCheckState(recData, tFld_Format8_1, chkFormat8_1.Checked) '届出事項　様式8による届出
            SaveCheckState(recData, tFld_Format11_2, chkFormat11_2.Checked) '届出事項　様式11の2による届出
            SaveCheckState(recData, tFld_Format22_2, chkFormat22_2.Checked) '届出事項　様式22の2による届出
            SaveCheckState(recData, tFld_Format22_3, chkFormat22_3.Checked) '届出事項　様式22の3による届出
            SaveCheckState(recData, tFld_Format22_4, chkFormat22_4.Checked) '届出事項　様式22の4による届出
            ' RecordUpdate stamps every save with the current time.
            recData.Update("RecordUpdate", Now())

            ' InetCheckDate is set to null only for a newly added row; an existing row keeps its
            ' value.
            If bAdd Then recData.Update("InetCheckDate", DBNull.Value)

            recData.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True

        Catch exp As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    'データ保存
    Private Function SaveData() As Boolean

        ' Starts True and becomes False only when SaveHenkoTodokeData fails, after the failure
        ' message is shown.
        SaveData = True

        If SaveHenkoTodokeData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        ' Only a successful save clears bEdit, so after a failed save the prompts in FormClosing,
        ' print and preview still appear.
        If SaveData Then
            bEdit = False
            SaveRegFlag() '社員コードによるID管理の設定フラグを保存
        End If

    End Function

End Class
