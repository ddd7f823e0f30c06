''' <summary>
''' Edits one record of t99_KYOKA_KAKUNINSHOMEI_MAIN for one customer: the chosen document, the
''' submission date and the number of certificates, shown on a sheet panel centred in a scrolling
''' base panel. On load it lays out the sheet, converts the table's dates, reads the first matching
''' record into the controls and restores the submission-date print option. After that, change
''' handlers raise bEdit, which closing, printing and previewing check before offering a save
''' through SaveData. Both the load and the save lock the database file, open the connection and
''' select the record by DataFileIDStr. On every exit after opening they close the connection and
''' release the lock. CustID must be set through SetCustID before the form is shown.
''' </summary>
Public Class frmKyokaShomeiNara

    ''' <summary>
    ''' Customer ID written into every saved record and passed to the date conversion, the
    ''' print-setting load, applicant input and printing; it is set only through SetCustID.
    ''' </summary>
    Private CustID As Long

    ''' <summary>
    ''' Stays True while Load runs, so control changes made by initialisation and data reading do
    ''' not set bEdit and Resize skips its layout; it is cleared in both the normal and the error
    ''' path.
    ''' </summary>
    Private bLoad As Boolean          '読込時はTrue
    ''' <summary>
    ''' Cleared only by a successful SaveData; FormClosing, print and preview check it to decide
    ''' whether to ask about saving.
    ''' </summary>
    Private bEdit As Boolean          '編集されたらTrue
    ''' <summary>
    ''' Captured before GetFileInfoString is appended to the caption, so InitPnlSheet can show the
    ''' bare form name as the sheet title.
    ''' </summary>
    Private sDlgTitle As String       'フォーム名
    ''' <summary>
    ''' Date text held when txtSubmitDate gained focus; textBox_Leave restores it when ChangeJpDate
    ''' returns an empty string.
    ''' </summary>
    Private sOldDate As String        '直前のデータ（オブジェクトの状態遷移用変数）

    '******************************************************************************
    ' tblName_KYOKA_KAKUNINSHOMEI_MAIN に対する定数
    Private Const tblName_KYOKA_KAKUNINSHOMEI_MAIN As String = "t99_KYOKA_KAKUNINSHOMEI_MAIN"
    ''' <summary>
    ''' Holds the Value (1 or 2) of the chosen cboKakuninShomei entry; the load matches it back to a
    ''' list index.
    ''' </summary>
    Private Const tFld_KakuninShomei As String = "KakuninShomei"
    Private Const tFld_NeedNum As String = "NeedNum"
    Private Const tFld_SubmitDate As String = "SubmitDate"

    ''' <summary>
    ''' Write-only; Load reads CustID, so it has to be assigned before the form is shown.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: menus, toolbar and list items come first, then the sheet layout, then the
    ''' date conversion, the record load and the print-setting load, and only then is bLoad cleared.
    ''' </summary>
    Private Sub frmKyokaShomeiNara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '******************************************************************************
        Try
            bLoad = True                                ' フォーム・ロード
            bEdit = False                               ' 編集状態ではない
            sDlgTitle = Me.Text                         ' フォーム名を取得
            Me.Text = sDlgTitle & GetFileInfoString()   ' タイトル（事業者名）を設定

            ' メニューバーの初期化
            InitMnu()
            ' ツールバーの初期化
            InitTlb()
            ' 作成する書類選択コンボボックスアイテムの設定
            InitCboKakuninShomei()
            ' 書類設定パネルの初期化およびフォームのリサイズ
            InitPnlSheet()

            ' 申請日印刷設定コンボボックスの初期化
            InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            ' DB内の日付を西暦に全て変換
            Using cvrtDate As New ConvertErrorDate
                ' Runs before LoadShomeiKakuninShinseishoData, so the record is read from the
                ' table after conversion.
                With cvrtDate
                    .CustID = CustID
                    .ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_MAIN)
                End With
            End Using

            ' 登録データがある場合はデータの読み込み
            If LoadShomeiKakuninShinseishoData() = False Then
                ' A read failure is reported but does not stop loading; the form stays open with
                ' whatever the controls hold.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' 登録データがある場合の申請日印刷設定の読み込み
            If LoadPrtSubmitDate(Me.cboPrtShinseiDate, CustID) Then
                ' The example label is built from the date text just loaded and the restored print
                ' option, so this has to follow the data load.
                SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, _
                                      Me.cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            cboKakuninShomei.Select()
            ' bLoad is cleared before the NeedNum default below, so writing "1" there fires
            ' TextChanged with bLoad False and marks the form as edited.
            bLoad = False

            ' 証明書数のデフォルトは1
            If IsNumeric(txtNeedNum.Text) Then
                ' Example: a stored count of 0 or -2 becomes "1", and blank or non-numeric text
                ' also becomes "1".
                If CInt(txtNeedNum.Text) <= 0 Then txtNeedNum.Text = "1"
            Else
                txtNeedNum.Text = "1"
            End If

        Catch ex As Exception
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Any exception during initialisation is reported with its message and the form is
            ' closed.
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Asks only when bEdit is set; otherwise the form closes without saving.
    ''' </summary>
    Private Sub frmKyokaShomeiNara_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' 編集フラグが立っていればデータ保存するかどうか
        If bEdit Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                               MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Yes saves and keeps the form open if the save fails; No closes without saving;
            ' Cancel keeps the form open.
            If ret = DialogResult.Yes Then
                If SaveData() = False Then e.Cancel = True
            ElseIf ret = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub frmKyokaShomeiNara_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Try
            ' Skipped while minimised and during Load, since InitPnlSheet performs the first
            ' layout.
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub

            ' AutoScroll is off while the sheet is moved and is turned back on at the end.
            pnlBase.AutoScroll = False
            With pnlSheet
                '書類サイズ幅が基部パネル幅より小さい場合、中央移動
                If pnlBase.Width > .Width + 40 Then
                    ' Example: a base 800 wide and a sheet 600 wide gives 800 > 640, so Left =
                    ' (800 - 600) \ 2 = 100; a 700-wide sheet would give Left = 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                '書類サイズ高さが基部パネル高さより小さい場合、中央移動
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                'スクロールバー表示解除
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                ' Together with the previous statement, when only one axis is centred the centred
                ' coordinate is pulled back by 8; continuing the example with a 700-high sheet in
                ' a 500-high base, Top stays 20 and Left becomes 92.
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                'ここまでしないと正確な座標が出ない（なぜか座標が8ずれている）
                If .Left = 20 And .Top = 20 Then
                    ' When neither axis fits, the sheet goes to 10,10 instead of 20,20.
                    .Left = 10
                    .Top = 10
                End If
                '影パネル移動
                pnlShadow.Left = .Left + 10
                ' The shadow stays 10 right and 10 down from the sheet, for example at 102,30 for
                ' a sheet at 92,20.
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs for both text boxes on focus; selecting all lets typed input replace the current value.
    ''' </summary>
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtSubmitDate.Enter, txtNeedNum.Enter

        Try
            ' This handler serves both boxes, and the box is identified by comparing Name.
            Dim txt As TextBox = DirectCast(sender, TextBox)

            With txt
                If .Name = txtNeedNum.Name Then
                    ' The count box disables the IME completely, while the date box only turns it
                    ' off and leaves it switchable.
                    .ImeMode = System.Windows.Forms.ImeMode.Disable
                ElseIf .Name = txtSubmitDate.Name Then
                    .ImeMode = System.Windows.Forms.ImeMode.Off
                    sOldDate = .Text
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Normalises the box's text when focus leaves; any exception is swallowed.
    ''' </summary>
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtSubmitDate.Leave, txtNeedNum.Leave

        Try
            Dim txt As TextBox = DirectCast(sender, TextBox)

            With txt
                If .Name = txtNeedNum.Name Then
                    ' Non-numeric count text is cleared, and numeric text is normalised through
                    ' CInt, so "007" becomes "7" and "2.6" becomes "3".
                    If Not IsNumeric(.Text) Then .Text = "" Else .Text = CInt(.Text).ToString
                ElseIf .Name = txtSubmitDate.Name Then
                    ' An empty date is left empty and the print example is not refreshed.
                    If Len(.Text) > 0 Then
                        .Text = ChangeJpDate(.Text)                    '全角で入力された和暦を半角和暦に変換
                        If Len(.Text) <= 0 Then .Text = sOldDate       '変換でエラー→元に戻す
                        ' 申請日印刷設定での表示を書き換え
                        SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, _
                                              Me.cboPrtShinseiDate.SelectedIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Name of the text box clicked last, so a click selects all only when it moves to a different
    ''' box; further clicks in the same box place the caret normally.
    ''' </summary>
    Private sLastClickName As String
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSubmitDate.Click, txtNeedNum.Click

        Try
            Dim txt As TextBox = DirectCast(sender, TextBox)

            With txt
                If .Name <> sLastClickName Then
                    sLastClickName = .Name
                    .SelectAll()
                End If
            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens SelectDate seeded with the current text, writes back what it returns and refreshes the
    ''' print example; this path does not pass through the Leave conversion.
    ''' </summary>
    Private Sub txtSubmitDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick


        '******************************************************************************
        Try
            ' 和暦日付う入力
            Me.txtSubmitDate.Text = SelectDate(Me.txtSubmitDate.Text, 0, 0, 0, False)

            ' 申請日印刷設定での表示を書き換え
            SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, _
                                  Me.cboPrtShinseiDate.SelectedIndex)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtNeedNum.KeyDown, txtSubmitDate.KeyDown

        ControlKeyDown(e, True)

    End Sub

    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress

        ' Enter (13) and Escape (27) are swallowed so the box does not process them; KeyDown has
        ' already passed them to ControlKeyDown.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub

    Private Sub txtNeedNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNeedNum.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            ' Only digits, '.' and backspace pass through; pasted text bypasses KeyPress, and
            ' Leave clears any text that is not numeric.
            If Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9") Then
                ' 入力可能
            Else
                '入力制限
                If e.KeyChar <> "." And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub textBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, txtNeedNum.TextChanged

        ' Any text change in either box marks the form edited once loading is over, even if the
        ' text returns to its loaded value.
        If Not bLoad Then bEdit = True

    End Sub

    Private Sub cboKakuninShomei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKakuninShomei.SelectedIndexChanged

        If Not bLoad Then bEdit = True

    End Sub

    Private Sub cboKakuninShomei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKakuninShomei.TextChanged

        If Not bLoad Then bEdit = True

    End Sub

    Private Sub cboKakuninShomei_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKakuninShomei.KeyDown

        EnterKeyDown(e)

    End Sub

    Private Sub cboKakuninShomei_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboKakuninShomei.KeyPress, cboPrtShinseiDate.KeyPress

        ' Shared by both combo boxes.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub

    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged

        ' 申請日印刷設定での表示を書き換え＆保存
        SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        ' The print option is saved immediately and does not set bEdit, so it is never part of the
        ' save prompt.
        SavePrtSubmitDate(Me.cboPrtShinseiDate)

    End Sub

    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown

        ControlKeyDown(e, False)

    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click

        ' Applicant data is handled by InputShinseishaData with this form's CustID and does not
        ' touch bEdit.
        InputShinseishaData(CustID, "", 0L)

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click

        Me.Close()

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click

        ' SaveData reports a failure itself; the result is ignored here and bEdit stays set.
        SaveData()

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click

        '******************************************************************************
        If bEdit Then
            Dim ret As DialogResult

            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                  "印刷前データ保存", MessageBoxButtons.YesNoCancel, _
                                  MessageBoxIcon.Exclamation)

            ' Yes prints only if the save succeeds; No prints without saving; Cancel stops.
            If ret = Windows.Forms.DialogResult.Yes Then
                ' データの保存
                If SaveData() = False Then Exit Sub
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' 印刷
        PrintRootForm = Me
        ' PrintPreview receives no form or customer argument, so these shared values are set
        ' first.
        PrintCustID = CustID

        ' The first argument is True here to print and False in the preview handler; the two name
        ' patterns are the same in both.
        PrintPreview(True, "*証明*確認*申請書*", "*確認*証明*申請書*", False)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        '******************************************************************************
        If bEdit Then
            Dim ret As DialogResult

            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                  "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, _
                                  MessageBoxIcon.Exclamation)

            ' Same prompt as printing: Yes previews only after a successful save, No previews
            ' without saving, Cancel stops.
            If ret = Windows.Forms.DialogResult.Yes Then
                ' データの保存
                If SaveData() = False Then Exit Sub
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' 印刷プレビュー
        PrintRootForm = Me
        PrintCustID = CustID

        PrintPreview(False, "*証明*確認*申請書*", "*確認*証明*申請書*", False)

    End Sub

    Private Sub InitMnu()


        '******************************************************************************
        Try
            ' Images come by key from the shared frmIcon image list; an exception leaves the menu
            ' without images and does not stop Load.
            With My.Forms.frmIcon.imglstMain256
                ' メニュー
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub InitTlb()

        '******************************************************************************
        Try
            ' The toolbar buttons reuse the image keys of the matching menu items.
            With My.Forms.frmIcon.imglstMain256
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Errors in this setup are ignored, so the list may be left partly filled.
    ''' </summary>
    Public Sub InitCboKakuninShomei()


        '******************************************************************************
        On Error Resume Next

        ' Styleプロパティの設定
        cboKakuninShomei.DropDownStyle = ComboBoxStyle.DropDownList
        ' DisplayMemberの設定（表示）
        cboKakuninShomei.DisplayMember = "Key"
        ' DictionaryEntryを追加する
        With cboKakuninShomei.Items
            .Clear()
            ' Each entry shows its Key text and carries Value 2 or 1, the number written to
            ' KakuninShomei and matched on load; the list order is the reverse of the value order.
            .Add(New DictionaryEntry("証明申請書", 2))
            .Add(New DictionaryEntry("確認申請書", 1))
        End With
        ' Starts with no selection, so a record without a matching KakuninShomei value leaves the
        ' box blank.
        cboKakuninShomei.SelectedIndex = -1

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Places the sheet the same way as Resize, and also sizes the shadow and positions the title;
    ''' it is called from Load while bLoad is True.
    ''' </summary>
    Private Sub InitPnlSheet()

        ' Docking fills the client area first, so pnlBase has its final size before the centring
        ' below.
        pnlBase.Dock = DockStyle.Fill  ' パネルのサイズ指定
        pnlBase.AutoScroll = False
        With pnlSheet
            '書類サイズ幅が基部パネル幅より小さい場合、中央移動
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            '書類サイズ高さが基部パネル高さより小さい場合、中央移動
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            'スクロールバー表示解除
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            'ここまでしないと正確な座標が出ない（なぜか座標が8ずれている）
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            '影パネルをシート内容と同じに
            pnlShadow.Size = .Size
            '影パネル移動
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        'どこに配置してもシート中央にタイトルを表示
        With lblTitle
            ' Uses sDlgTitle, so Load must capture it before calling this method.
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                ' Example: a sheet 700 wide and a label 200 wide give Left 250, and pnlTitleBack
                ' then sits at 255,30 with the label's size.
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            'LabelタイトルよりちょっとずらしてTitleBack作成
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        pnlBase.AutoScroll = True

    End Sub

    Private Function LoadShomeiKakuninShinseishoData() As Boolean

        '******************************************************************************
        Dim i As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            ' MDBパスを渡す
            gstrDataPath = DataFolderPath

            '*** mdbをロック
            Dim lockID As Long = LockPrefCustomMDB()
            ' A lock ID of zero or less counts as not locked; the user may retry until a positive
            ' ID comes back, or cancel, which returns False.
            If lockID <= 0 Then
                Dim ret As DialogResult

                Do
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                          "データ読込", _
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                    lockID = LockPrefCustomMDB()
                Loop Until lockID > 0
            End If

            '*** DB接続
            If OpenDBPrefCustom() = False Then
                ' A connection failure releases the lock and returns False with no message here;
                ' Load shows one.
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If


            '*** メインデータレコードセット
            Dim rs As New ADODB.Recordset

            '＊データファイルＩＤバックアップ用
            Dim curID As Double = GetDataFileID()
            Dim sql As String

            ' Only UseID 1 or 2 is accepted; any other value returns False without reading.
            If UseID = 1 Or UseID = 2 Then
                ' The WHERE text comes from MakeWHERESection for the current DataFileIDStr, and
                ' rows with a nonzero disabled value are excluded.
                sql = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & _
                      MakeWHERESection(DataFileIDStr) & _
                      " AND disabled = 0"
                ' The cursor is read-only here; the save opens the same query with optimistic
                ' locking.
                rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, _
                        ADODB.LockTypeEnum.adLockReadOnly)
            Else
                'Ｖ4時以外はデータファイルＩＤを必須とする
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' With no record the controls keep their current values, and the function still
            ' returns True.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()

                If Not IsDBNull(rs.Fields(tFld_KakuninShomei).Value) Then
                    If IsNumeric(rs.Fields(tFld_KakuninShomei).Value) Then
                        ' The stored number is compared with each entry's Value, and no match
                        ' leaves the selection as it was.
                        For i = 0 To cboKakuninShomei.Items.Count - 1
                            Dim tmp As Object = cboKakuninShomei.Items(i)
                            If TypeOf (tmp) Is DictionaryEntry Then
                                If CInt(CType(tmp, DictionaryEntry).Value) = CInt(rs.Fields(tFld_KakuninShomei).Value) Then
                                    cboKakuninShomei.SelectedIndex = i
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If

                If Not IsDBNull(rs.Fields(tFld_SubmitDate).Value) Then
                    ' The stored value is turned into display text by ConvertToDateFromNum.
                    txtSubmitDate.Text = ConvertToDateFromNum( _
                                         CStr(rs.Fields(tFld_SubmitDate).Value), False, False, False)
                End If

                If Not IsDBNull(rs.Fields(tFld_NeedNum).Value) Then
                    If IsNumeric(rs.Fields(tFld_NeedNum).Value) Then
                        ' Non-numeric counts are ignored, and the Load default then supplies "1".
                        txtNeedNum.Text = CStr(rs.Fields(tFld_NeedNum).Value)
                    End If
                End If
            End If

            rs.Close()

            CloseDBPrefCustom()    ' DB切断
            UnLockPrefCustomMDB()  'ロック解除

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' Any exception closes the connection and releases the lock before returning False.
            CloseDBPrefCustom()    ' DB切断
            UnLockPrefCustomMDB()  'ロック解除

            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the form's values into the first matching record, or into a new one when none exists,
    ''' using the same lock, connection and query as the load.
    ''' </summary>
    Private Function SaveShomeiKakuninShinseishoData() As Boolean

        Dim bNewData As Boolean

        '*******************************************************************************
        Try
            Cursor.Current = Cursors.WaitCursor

            ' MDBパスを渡す
            gstrDataPath = DataFolderPath

            '*** mdbをロック
            Dim lockID As Long = LockPrefCustomMDB()
            If lockID <= 0 Then
                Dim ret As DialogResult

                Do
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                          "データ保存", _
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                    lockID = LockPrefCustomMDB()
                Loop Until lockID > 0
            End If

            ' DB接続
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' データレコードセットを開く
            Dim rs As New ADODB.Recordset
            Dim curID As Double = GetDataFileID()
            Dim sql As String

            If UseID = 1 Or UseID = 2 Then
                sql = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & _
                      MakeWHERESection(DataFileIDStr) & _
                      " AND disabled = 0"
                ' Optimistic locking lets the recordset be edited.
                rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, _
                        ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'Ｖ4時以外はデータファイルＩＤを必須とする
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' bNewData records whether AddNew was used, which decides the InetCheckDate write
            ' below.
            If rs.BOF = False And rs.EOF = False Then
                bNewData = False
                rs.MoveFirst()
            Else
                bNewData = True
                rs.AddNew()
            End If
            ' Each Update(field, value) call assigns that field and saves the current record, so
            ' the fields are written one at a time.
            rs.Update("disabled", 0)

            ' 事業者ＩＤ
            rs.Update("CustomerID", CustID)

            ' UseID 1 writes DataFileID and DataFileIDStr, and UseID 2 writes the _KY fields; both
            ' store the ID read from GetDataFileID.
            If UseID = 1 Then
                rs.Update("DataFileID", curID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", curID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                'Ｖ4時以外はデータファイルＩＤを必須とする
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'ページ番号
            rs.Update("page", 1)

            ' When no document is selected, SelectedItem is Nothing, which converts to an empty
            ' DictionaryEntry, and CInt of its Nothing value writes 0.
            Dim tmp As DictionaryEntry = cboKakuninShomei.SelectedItem
            rs.Update(tFld_KakuninShomei, CInt(tmp.Value))

            ' Dates that fail IsDate2, including empty text, are stored as null.
            If IsDate2(Trim(txtSubmitDate.Text)) Then
                rs.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))
            Else
                rs.Update(tFld_SubmitDate, DBNull.Value)
            End If

            ' Example: " 3 " is trimmed and stored as 3, while empty text is stored as null.
            If IsNumeric(Trim(txtNeedNum.Text)) Then
                rs.Update(tFld_NeedNum, CInt(Trim(txtNeedNum.Text)))
            Else
                rs.Update(tFld_NeedNum, DBNull.Value)
            End If

            ' RecordUpdate is stamped on every save, and InetCheckDate is set to null only on a
            ' newly added record.
            rs.Update("RecordUpdate", Now)
            If bNewData Then
                'データの入力が無い時nullを追加
                rs.Update("InetCheckDate", DBNull.Value)
            End If

            rs.Close()

            CloseDBPrefCustom()    ' DB切断
            UnLockPrefCustomMDB()  'ロック解除

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()    ' DB切断
            UnLockPrefCustomMDB()  'ロック解除

            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Wraps the record save for every caller: it reports a failure itself and returns False, so
    ''' FormClosing and the print paths can cancel.
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim success As Boolean

        '*******************************************************************************
        success = True

        If SaveShomeiKakuninShinseishoData() = False Then
            MessageBox.Show("データを保存できませんでした。　", _
                            "データ保存", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            success = False
        End If

        If success Then
            bEdit = False                           '編集フラグのクリア
            ' Runs only after a successful save, together with clearing bEdit.
            SaveRegFlag()                           ' 登録フラグを保存
        End If

        Return success

    End Function


End Class
