' Edits one free-text field ("申請内容" or "変更届内容") for a customer and stores it in one of two tables
' chosen by ViewMode. The caller sets SetCustID and SetViewMode before showing the form, because
' Load reads both to pick the table, labels and title. Load then runs ConvertErrorDate on that
' table, loads the text, and clears bLoad. While bLoad is True, TextChanged and Resize do nothing.
' bEdit drives the save prompts on close, print and preview. Every database access follows the
' same order: lock, open, recordset work, close, then unlock.
Imports cymefen.mdlDBMain
Imports cymefen.mdlRegConst
Imports cymefen.basKeyBoardEvents
Imports cymefen.mdlInputShinseisha

Public Class frmEtsurantaisyogai

    Private CustID As Long '現在の顧客ID
    Private ViewMode As Long '起動モード 0=申請用  1=変更届用
    Private bLoad As Boolean '表示処理が済んで操作可能なら<True>
    ''' <summary>
    ''' TextChanged sets this only when bLoad is False, and only a successful SaveData clears it, so
    ''' text loaded during Load never counts as an edit.
    ''' </summary>
    Private bEdit As Boolean '編集が行われていれば<True>
    Private sDlgTitle As String 'フォームタイトルに表示する文字列
    Private bTxtPrevClick As Boolean 'テキストボックス入力中にクリックされた時<True>に設定
    'Viewmode が0の時
    Private Const tblName_KYOKA_SHINSEI_HYOSHI_ETSURANTAISHOGAI As String = "t14_KYOKA_SHINSEI_HYOSHI_ETSURANTAISHOGAI"
    'ViewMode が1の時
    Private Const tblName_KYOKA_HENKO_HYOSHI_ETSURANTAISHOGAI As String = "t14_KYOKA_HENKO_HYOSHI_ETSURANTAISHOGAI"
    '読み書きに使うテーブル名
    Private UseTBLName As String
    '申請内容フィールド
    Private Const tFld_ShinseiTitle As String = "ShinseiTitle"             '申請内容（デフォルトタイトル）
    Private Const tFld_HenkotodokeTitle As String = "HenkotodokeTitle"    '変更届内容（デフォルトタイトル）


    'プロパティ定義。上位の起動元フォームが変数をセットする
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Load reads ViewMode only once, so setting it after the form has loaded changes only which
    ''' text the print and preview handlers pass.
    ''' </summary>
    Public WriteOnly Property SetViewMode() As Long
        Set(ByVal Value As Long)
            ViewMode = Value
        End Set
    End Property

#Region "フォームイベントプロシージャ"
    '___________________________________________________________________________________
    '　フォームロード
    '___________________________________________________________________________________
    Private Sub frmKessanHenkoOsaka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ConvDate As ConvertErrorDate
        Try
            ' Stays True until the end of Load, so the TextChanged fired by filling txtNaiyou does
            ' not set bEdit.
            bLoad = True
            bEdit = False
            '起動モードごとの書き換え
            Select Case ViewMode
                Case 0
                    'Ⅲ-1 閲覧対象書類についての特例承認を必要とする旨の許可申請書
                    UseTBLName = tblName_KYOKA_SHINSEI_HYOSHI_ETSURANTAISHOGAI
                    lblNaiyou.Text = "申請"
                    lblNaiyoTitle.Text = "申請内容"
                    sDlgTitle = "閲覧対象外法定書類（申請用）"
                Case 1
                    '閲覧対象外書類の変更
                    UseTBLName = tblName_KYOKA_HENKO_HYOSHI_ETSURANTAISHOGAI
                    lblNaiyou.Text = "変更届"
                    lblNaiyoTitle.Text = "変更届内容"
                    sDlgTitle = "閲覧対象外法定書類（変更届用）"
            End Select
            ' With a ViewMode other than 0 or 1, the Select sets nothing, so UseTBLName, both
            ' labels and sDlgTitle keep their defaults and the caption is only the file info
            ' string.
            Me.Text = sDlgTitle
            Me.Text = Me.Text & GetFileInfoString()

            '必要な情報をセットしてコントロールを初期化する
            Call InitMnu()
            Call InitTlb()
            ' Must run after the Select, because InitPnlSheet copies sDlgTitle into lblTitle and
            ' centres the label from its width.
            Call InitPnlSheet()

            '申請日、変更届の日付処理　形式の変換
            ConvDate = New ConvertErrorDate
            ' Using disposes ConvDate right after the conversion, and the conversion finishes
            ' before LoadEtsurantaisyogaiData reads the same table.
            Using ConvDate
                ConvDate.CustID = CustID  '顧客IDを得る
                'データベースと比較し誤った値EmptyDateなら空白にする
                '読み込み前に一度変換テーブルに書き込まれたデータを変換しなおす
                Call ConvDate.ConvertDate(UseTBLName)
            End Using
            ' On a failed load the form stays open with an empty text box after the message.
            If LoadEtsurantaisyogaiData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '申請内容タイトルにフォーカスをセット
            txtNaiyou.Select()

            bLoad = False  'フォーム操作が可能になった
        Catch ex As Exception
            ' Clears bLoad before Close, so the FormClosing handler sees bEdit still False and
            ' closes without asking to save.
            bLoad = False  'フォーム操作が可能になった
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub
    '___________________________________________________________________________________
    '　フォームのCloseイベントクロージャ
    '___________________________________________________________________________________
    Private Sub frmKessanHenkoOsaka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ret As DialogResult
        'テキストボックスに入力中にCloseした時も、正しくデータが保存されるかチェック
        If bEdit = True Then
            ' Yes saves, No closes without saving, and Cancel keeps the form open.
            ret = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                ' SaveData reports its own failure, and the form stays open after a failed
                ' save.
                If SaveData() = False Then e.Cancel = True
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    '___________________________________________________________________________________
    'フォームリサイズイベントクロージャ
    '___________________________________________________________________________________
    Private Sub frmKessanHenkoOsaka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            '最小化時と初期表示中は何もしない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub
            ' AutoScroll is off while pnlSheet moves and back on afterwards, so scroll offsets do
            ' not shift the computed positions.
            pnlBase.AutoScroll = False
            With pnlSheet
                'Leftを変更
                If pnlBase.Width > .Width + 40 Then
                    ' Centres the sheet only when at least 20 px of margin remains on each side.
                    ' For example, a base 800 wide and a sheet 600 wide give Left=(800-600)\2=100;
                    ' a base 500 high and a sheet 480 high fail 500>520, so Top=20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                'Topを設定
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                '左上Closeボタンが見えるように工夫する
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8 'Left だけ
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8 'Top だけ
                '一応以下を挿入
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                '影背景も同時に移動
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "共通コントロールイベントプロシージャ"
    '______________________________________________________
    'テキストボックスのClickイベントプロシージャ
    '______________________________________________________
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaiyou.Click
        Try
            Dim ctlTxtBox As TextBox

            ' Only txtNaiyou is wired to this handler, so the sender is always that TextBox.
            ctlTxtBox = sender
            With ctlTxtBox
                ' Enter sets the flag and KeyDown or Leave clears it, so a mouse click selects all
                ' the text again only after a key press or after focus has left.
                If bTxtPrevClick = False Then
                    '未入力状態でテキストボックスに最初にフォーカスがセットされるとき
                    '一度だけテキストボックス内のデータをすべて選択する
                    bTxtPrevClick = True
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    '______________________________________________________
    'テキストボックスのEnterイベントプロシージャ
    '______________________________________________________
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaiyou.Enter
        Try
            Dim ctlTxtBox As TextBox
            ctlTxtBox = sender
            With ctlTxtBox
                ' Switches the IME to hiragana each time the box gains focus.
                .ImeMode = ImeMode.Hiragana
                '一度だけテキストボックス内のデータをすべて選択する
                .SelectAll()
                bTxtPrevClick = True
            End With
        Catch ex As Exception
        End Try
    End Sub
    '______________________________________________________
    'テキストボックスのKeyDownイベントプロシージャ
    '______________________________________________________
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaiyou.KeyDown
        '改行コード、タブ、Escキーイベント，Ctrl+Aイベントは親フォームを呼ぶよう無効化する
        ControlKeyDown(e, True)
        'マウスのeventを使わないキーボードの入力を知らせる
        bTxtPrevClick = False
    End Sub
    '______________________________________________________
    'テキストボックス入力中のイベントプロシージャ
    ' EnterキーとEscキーを使用不能にする
    '______________________________________________________
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNaiyou.KeyPress
        Try
            Dim ctlTxtBox As TextBox

            ctlTxtBox = sender
            ' Swallows Return and Escape as characters, so neither one inserts text or beeps in
            ' the box.
            If e.KeyChar = ChrW(Keys.Return) OrElse e.KeyChar = ChrW(Keys.Escape) Then
                'Enterキーを無効
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    '_____________________________________________________________________________
    'テキストボックスのTextChangedイベントプロシージャ
    '_____________________________________________________________________________
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaiyou.TextChanged
        ' Any text change after Load, including a paste, marks the form as edited.
        If bLoad = False Then  '初期表示中でない
            bEdit = True
        End If
    End Sub
    '_____________________________________________________________________________
    'テキストボックスのLeaveイベントプロシージャ
    '_____________________________________________________________________________
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaiyou.Leave
        ' Resets the flag so that the next Click after re-entry follows the same select-all rule.
        bTxtPrevClick = False
    End Sub
    '_____________________________________________________________________________
    '　申請者情報入力ボタンのClickイベントプロシージャ
    '_____________________________________________________________________________
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        'mdlInputShinseisha がRegDataをセットする
        InputShinseishaData(CustID, Me.Name, 14)
    End Sub
#End Region

#Region "メニューイベントプロシージャ"
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing from the menu or the toolbar still goes through the FormClosing save prompt.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The result is ignored because SaveData already shows its own failure message.
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim ret As DialogResult
        If bEdit = True Then
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                ' If the save fails, printing is abandoned and bEdit stays True.
                If SaveData() = False Then Exit Sub
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' These module-level values must be set before PrintPreview is called, because the call
        ' receives only flags and caption strings.
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        ' The first argument is True here and False in the preview handler, and the two handlers
        ' differ in nothing else. A ViewMode outside 0 and 1 falls back to the generic caption.
        If ViewMode = 0 Then
            Call mdlPrintPreview.PrintPreview(True, "*閲覧対象外法定書類(申請用)*", "*閲覧対象外法定書類（申請用）*", False)
        ElseIf ViewMode = 1 Then
            Call mdlPrintPreview.PrintPreview(True, "*閲覧対象外法定書類(変更届用)*", "*閲覧対象外法定書類（変更届用）*", False)
        Else
            Call mdlPrintPreview.PrintPreview(True, "*閲覧対象外法定書類*", "*閲覧対象外法定書類*", False)
        End If
    End Sub

    ''' <summary>
    ''' Same save prompt and module setup as the print handler, then PrintPreview with False as the
    ''' first argument.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim ret As DialogResult
        If bEdit = True Then
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        If ViewMode = 0 Then
            Call mdlPrintPreview.PrintPreview(False, "*閲覧対象外法定書類(申請用)*", "*閲覧対象外法定書類（申請用）*", False)
        ElseIf ViewMode = 1 Then
            Call mdlPrintPreview.PrintPreview(False, "*閲覧対象外法定書類(変更届用)*", "*閲覧対象外法定書類（変更届用）*", False)
        Else
            Call mdlPrintPreview.PrintPreview(False, "*閲覧対象外法定書類*", "*閲覧対象外法定書類*", False)
        End If
    End Sub
#End Region

#Region "フォーム内　初期化"

    '------------------------------------------------------------------------------------
    ' メニューの初期化
    '------------------------------------------------------------------------------------
    Private Sub InitMnu()
        Try
            ' Takes the icons from the shared image list on frmIcon by key, and the Try ignores
            ' any failure so the menu simply stays without images.
            With My.Forms.frmIcon.imglstMain256
                'イメージリストのキーが"IDM_MNUFILEOVWRITE"のアイコンをセット
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
            End With
        Catch ex As Exception
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    ' ツールバーの初期化
    '------------------------------------------------------------------------------------
    Private Sub InitTlb()
        Try
            With My.Forms.frmIcon.imglstMain256
                'イメージリストのキーが"IDM_MNUFILEEXIT"のアイコンをセット
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    ' 白パネルの初期化
    '------------------------------------------------------------------------------------
    Private Sub InitPnlSheet()
        ' Docking first gives pnlBase its final size before the centring maths below reads its
        ' width and height.
        pnlBase.Dock = DockStyle.Fill    'フォーム全体
        pnlBase.AutoScroll = False       'スクロールバー自動表示Off
        'pnlSheetは位置が決定しているはず（デザイン時定数位置の場合もあり)
        With pnlSheet
            'Leftを変更
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            'Topを設定
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If

            '左上Closeボタンが見えるように工夫する
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8 'Left だけ
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8 'Top だけ
            '一応以下を挿入
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            '影背景も同時に移動
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        'Titleラベル使わず白パネル上面にTitle表示
        With lblTitle
            .Text = sDlgTitle
            ' 中央表示
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' pnlTitleBack gets the label's size, offset 5 px right and down, so it shows as a
            ' backing behind the title.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub
#End Region

#Region "データ保存・読み込み"
    '_____________________________________________________________________________
    'RegDataにファイル読み込み
    'Ⅲ−１ファイルに読み込み
    '_____________________________________________________________________________
    Private Function LoadEtsurantaisyogaiData() As Boolean
        ' Reads the one enabled row for the current data file from UseTBLName into txtNaiyou. It
        ' returns True even when no row exists, and returns False on a lock refusal, open failure,
        ' unsupported UseID or any exception.
        Dim id_pref_custom As Long
        Dim Answer As DialogResult
        Dim RSc As ADODB.Recordset
        Dim RegDataID As Double
        Dim strSQL As String
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath 'データパス文字列をセット
            id_pref_custom = LockPrefCustomMDB() 'ロックオブジェクトId取得
            ' A non-positive id means the lock was not obtained. OK retries as many times as the
            ' user chooses, and Cancel releases and returns False.
            If id_pref_custom <= 0 Then
                Do
                    Answer = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Answer <> DialogResult.OK Then
                        UnLockPrefCustomMDB() 'ロックオブジェクト解放
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    id_pref_custom = LockPrefCustomMDB() 'ロックオブジェクトId取得
                Loop While id_pref_custom <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB() 'ロックオブジェクト解放
                Cursor.Current = Cursors.Default
                Return False
            End If

            RSc = New ADODB.Recordset
            RegDataID = GetDataFileID()
            ' Only UseID 1 or 2 is handled, and any other value closes the connection and reports
            ' failure.
            If UseID = 1 Or UseID = 2 Then
                ' The filter also requires disabled = 0, so rows marked disabled are never loaded
                ' or updated here.
                strSQL = "SELECT * FROM " & UseTBLName & _
                MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                RSc.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()  'データベースをクローズ
                UnLockPrefCustomMDB() 'ロックオブジェクト解放
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' With no matching row the text box keeps its default text and the load still counts
            ' as a success.
            If RSc.BOF = False And RSc.EOF = False Then
                'テーブルが見つかった
                RSc.MoveFirst()
                ' ViewMode chooses which column fills the one text box, so each mode reads only
                ' its own title field.
                Select Case ViewMode
                    Case 0
                        '申請内容
                        txtNaiyou.Text = LoadData(RSc, tFld_ShinseiTitle)
                    Case 1
                        '閲覧対象外法定書類の変更届
                        txtNaiyou.Text = LoadData(RSc, tFld_HenkotodokeTitle)
                End Select
            End If

            ' Cleanup runs in reverse order of setup: recordset, connection, then lock. The Catch
            ' repeats the last two steps.
            RSc.Close()
            CloseDBPrefCustom()  'データベースをクローズ
            UnLockPrefCustomMDB() 'ロックオブジェクト解放
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            CloseDBPrefCustom()  'データベースをクローズ
            UnLockPrefCustomMDB() 'ロックオブジェクト解放
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '_____________________________________________________________________________
    'RegDataをファイルに書き込み
    '戻り値 　　　　　｜True　：成功
    '                ｜False：失敗
    'Ⅲ−１ファイルに書き込み
    '_____________________________________________________________________________
    Private Function SaveEtsurantaisyogaiData() As Boolean
        ' Uses the same lock, open and query sequence as the load, then updates the matching row
        ' or adds one when none exists. It returns True only if every step succeeds.
        Dim id_pref_custom As Long
        Dim ans As DialogResult
        Dim RSc As ADODB.Recordset
        Dim RegDataID As Double
        Dim blnflgAddnew As Boolean
        Dim strSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath 'データパス文字列をセット
            id_pref_custom = LockPrefCustomMDB() 'ロックオブジェクトId取得
            If id_pref_custom <= 0 Then
                Do
                    ans = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ans <> DialogResult.OK Then
                        UnLockPrefCustomMDB() 'ロックオブジェクト解放
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    id_pref_custom = LockPrefCustomMDB() 'ロックオブジェクトId取得
                Loop While id_pref_custom <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB() 'ロックオブジェクト解放
                Cursor.Current = Cursors.Default
                Return False
            End If

            RSc = New ADODB.Recordset
            RegDataID = GetDataFileID()
            If UseID = 1 Or UseID = 2 Then
                strSQL = "SELECT * FROM " & UseTBLName & _
                MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' The lock type is optimistic here, unlike the read-only cursor used by the load,
                ' so the recordset can be written.
                RSc.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()  'データベースをクローズ
                UnLockPrefCustomMDB() 'ロックオブジェクト解放
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' A missing row gets AddNew. Such a row later gets a null InetCheckDate, while an
            ' existing row keeps its own.
            If RSc.BOF = False And RSc.EOF = False Then
                '対象となるレコードが存在した
                blnflgAddnew = False
                RSc.MoveFirst()
            Else
                '対象となるレコードが存在しない　データファイルが追加された時などに発生
                blnflgAddnew = True
                RSc.AddNew()
            End If

            ' ADO Recordset.Update with a field and a value assigns that field and commits it in
            ' one call, so each line below writes straight to the row.
            RSc.Update("disabled", 0)
            RSc.Update("CustomerID", CustID)
            ' Each UseID writes the ID pair to its own columns: the plain DataFileID pair for 1
            ' and the _KY pair for 2.
            If UseID = 1 Then
                'データIDの登録
                RSc.Update("DataFileID", RegDataID)
                RSc.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                RSc.Update("DataFileID_KY", RegDataID)
                RSc.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()  'データベースをクローズ
                UnLockPrefCustomMDB() 'ロックオブジェクト解放
                Return False
            End If

            Select Case ViewMode
                Case 0
                    '申請書表題
                    UpdateData(RSc, tFld_ShinseiTitle, txtNaiyou.Text)
                Case 1
                    '閲覧対象外書類の変更届
                    UpdateData(RSc, tFld_HenkotodokeTitle, txtNaiyou.Text)
            End Select

            ' Stamps every successful save with the local time from Now.
            RSc.Update("RecordUpdate", Now)

            If blnflgAddnew = True Then
                RSc.Update("InetCheckDate", DBNull.Value)
            End If
            RSc.Close()

            CloseDBPrefCustom()  'データベースをクローズ
            UnLockPrefCustomMDB() 'ロックオブジェクト解放
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            CloseDBPrefCustom()  'データベースをクローズ
            UnLockPrefCustomMDB() 'ロックオブジェクト解放
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '______________________________________________________________________________
    'RegDataをファイルに書き込み
    'TRUE  ： 書き込み成功
    'FALSE： 書き込み失敗
    '_____________________________________________________________________________
    Private Function SaveData() As Boolean
        ' The result builds up in the function name: it starts True and a failed write sets it to
        ' False after showing the message.
        SaveData = True
        If SaveEtsurantaisyogaiData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If
        If SaveData = True Then
            bEdit = False     '保存したので編集済みのデータ無し
            ' Only a successful write clears bEdit and calls SaveRegFlag, so a failed save leaves
            ' the close, print and preview prompts active.
            Call SaveRegFlag()
        End If
    End Function
#End Region

End Class
