Imports ADODB

Public Class frmHenkoTodokeOsaka

#Region "フォーム変数"

    Private bLoad As Boolean    'データ読込中フラグ（読込中はTrue）
    Private bEdit As Boolean    '編集フラグ（編集されていればTrue）
    Private sDlgTitle As String

#End Region

#Region "届出事項のチェックボックス配列"

    '届出事項のチェックボックスの配列
    Private chkTodokedeJiko(13) As CheckBox

#End Region

#Region "DBフィールド名"

    Private Const tblName_HENKOTODOKE As String = "t27_HENKOTODOKE"

    Private Const tFld_Shogo As String = "Shogo"
    Private Const tFld_Eigyosho As String = "Eigyosho"
    Private Const tFld_Shihonkin As String = "Shihonkin"
    Private Const tFld_HojinYakuin As String = "HojinYakuin"
    Private Const tFld_HojinDaihyosha As String = "HojinDaihyosha"
    Private Const tFld_KojinName As String = "KojinName"
    Private Const tFld_Shihainin As String = "Shihainin"
    Private Const tFld_ReiSan As String = "ReiSan"
    Private Const tFld_SenninGijutusha As String = "SenninGijutusha"
    Private Const tFld_Keiei As String = "Keiei"
    Private Const tFld_KokuKan As String = "KokuKan"
    Private Const tFld_HaigyoAll As String = "HaigyoAll"
    Private Const tFld_Haigyo As String = "Haigyo"
    Private Const tFld_ShakaiHoken As String = "ShakaiHoken"

#End Region

    Private CustID As Long  '対象顧客レコードのオートナンバー値（NULL時：-1）
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    '
    ' フォームのロード
    '
    Private Sub frmHenkoTodokeOsaka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception thrown during loading, layout or the read itself lands in the Catch below,
        ' which reports it and closes the form.
        Try
            'フォーム変数の初期化
            bLoad = True    '読込中
            bEdit = False   '編集中ではない
            ' The title is captured before the file info suffix is appended, because InitPnlSheet
            ' copies sDlgTitle onto lblTitle and must show the bare title.
            sDlgTitle = Me.Text     'ウィンドウタイトル

            'ウィンドウタイトルの最後にファイル名を付ける
            Me.Text = Me.Text + GetFileInfoString()

            '初期化処理
            InitMnu()               'メニュー
            InitTlb()               'ツールバー
            ' InitPnlSheet reads sDlgTitle, so it has to run after the capture above; it also does
            ' the first sheet layout, which Resize skips while bLoad is True.
            InitPnlSheet()          'シート

            '変更届の表紙データ読込
            Using objDateConverter As New ConvertErrorDate
                ' ConvertErrorDate gets the same customer and table and runs before
                ' LoadHenkoTodokeData, so the read sees whatever it changed; Using disposes it
                ' right after the call.
                objDateConverter.CustID = Me.CustID
                objDateConverter.ConvertDate(tblName_HENKOTODOKE)
            End Using

            ' A False result only shows a message; the form stays open with the boxes in their
            ' designer state, unlike an exception, which closes the form.
            Dim ret As Boolean = LoadHenkoTodokeData()
            If ret = False Then
                MessageBox.Show("データを読み込めませんでした。" + "　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '届出事項のチェックボックス配列
            chkTodokedeJiko(1) = chkShogo
            chkTodokedeJiko(2) = chkHojinYakuin
            chkTodokedeJiko(3) = chkShihainin
            chkTodokedeJiko(4) = chkKeiei
            chkTodokedeJiko(5) = chkHaigyo
            chkTodokedeJiko(6) = chkEigyosho
            chkTodokedeJiko(7) = chkHojinDaihyosha
            chkTodokedeJiko(8) = chkReiSan
            chkTodokedeJiko(9) = chkShakaiHoken
            chkTodokedeJiko(10) = chkShihonkin
            chkTodokedeJiko(11) = chkKojinName
            chkTodokedeJiko(12) = chkSenninGijutusha
            chkTodokedeJiko(13) = chkHaigyoAll

            'チェックボックスTagプロパティ（枝番号）の設定
            Dim i As Integer
            For i = 1 To 13
                ' Tag holds the array index so GetChkTag can map a sender back to its slot; slot 0
                ' is left empty because the loop starts at 1.
                chkTodokedeJiko(i).Tag = i
            Next i

            '商号のチェックボックスにフォーカスを設定
            Me.chkShogo.Select()

            'フォーム変数の設定
            bLoad = False   '読込終了
        Catch ex As Exception
            'フォーム変数の設定
            bLoad = False   '読込終了
            MessageBox.Show("データを読み込めませんでした。" + "　" + ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is cleared so that FormClosing, raised by the Close call below, does not offer
            ' to save a form that never loaded.
            bEdit = False
            Me.Close()
        End Try
    End Sub

    '
    ' フォームを閉じようとした場合（セーブを実行）
    '
    Private Sub frmHenkoTodokeOsaka_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' After Yes, a failed save has already shown its own message, and the form stays open.
        ' Cancel keeps it open too.
        If bEdit = True Then
            ' Yes saves and closes only if the save succeeds, No closes without saving, and Cancel
            ' keeps the form open.
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存しますか？" + "　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then e.Cancel = True
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    '
    ' フォームのサイズ変更時（シートのセンタリングと影の位置補正）
    '
    Private Sub frmHenkoTodokeOsaka_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        'メインワーク領域のオートスクロール
        Try
            ' While loading, InitPnlSheet does the layout; while minimized, the sheet keeps the
            ' position from the last normal size.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub
            ' AutoScroll is off while the sheet moves and is switched back on at the end, so
            ' scrolling does not shift the coordinates being set.
            pnlBase.AutoScroll = False
            With pnlSheet
                ' The 40 is two 20-pixel margins; for example, a base width of 1000 and a sheet
                ' width of 800 give 1000 > 840, so Left = 100, while a base width of 820 gives
                ' Left = 20.
                If pnlBase.Width > (.Width + 40) Then
                    '画面幅がシートより広い場合：左右センタリング
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    '画面幅がシートより狭い場合：左詰め
                    .Left = 20
                End If
                ' Example: a base height of 600 and a sheet height of 700 fail 600 > 740, so Top =
                ' 20, and with Left = 100 the next line shifts Left to 92.
                If pnlBase.Height > (.Height + 40) Then
                    '画面高がシートより広い場合：上下センタリング
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    '画面幅がシートより狭い場合：上詰め
                    .Top = 20
                End If

                'オートスクロール状態の変化によるサイズ変更の中断を防ぐため上下左右位置補正
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                ' If both axes are too small, the sheet and shadow sit at 10,10 and the shadow at
                ' 20,20.
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

                '影の位置合わせ
                pnlShadow.Left = .Left + 10
                ' The shadow always trails the sheet by 10 pixels on each axis, so it must be
                ' moved after every sheet move; its size is set only in InitPnlSheet.
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
        Catch ex As Exception
            'エラー処理は行わない
        End Try
    End Sub

    '
    ' チェックボックスのクリック時（編集フラグON）
    '
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShogo.CheckedChanged, chkReiSan.CheckedChanged, chkSenninGijutusha.CheckedChanged, chkHojinYakuin.CheckedChanged, chkShihonkin.CheckedChanged, chkShihainin.CheckedChanged, chkKojinName.CheckedChanged, chkKokuKan.CheckedChanged, chkKeiei.CheckedChanged, chkHojinDaihyosha.CheckedChanged, chkHaigyoAll.CheckedChanged, chkEigyosho.CheckedChanged, chkShakaiHoken.CheckedChanged, chkHaigyo.CheckedChanged
        ' This also fires when LoadHenkoTodokeData sets Checked; the bLoad test keeps those
        ' programmatic changes from marking the form as edited.
        If bLoad = False Then bEdit = True
    End Sub

    '
    ' チェックボックスの上下キー入力時
    '
    Private Sub checkBox_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles chkShogo.PreviewKeyDown, chkReiSan.PreviewKeyDown, chkSenninGijutusha.PreviewKeyDown, chkHojinYakuin.PreviewKeyDown, chkShihonkin.PreviewKeyDown, chkShihainin.PreviewKeyDown, chkKojinName.PreviewKeyDown, chkKokuKan.PreviewKeyDown, chkKeiei.PreviewKeyDown, chkHojinDaihyosha.PreviewKeyDown, chkHaigyoAll.PreviewKeyDown, chkEigyosho.PreviewKeyDown, chkShakaiHoken.PreviewKeyDown, chkHaigyo.PreviewKeyDown
        Dim itemTag As Integer

        ' Setting IsInputKey marks Up/Down as input keys for the checkbox, so this handler moves
        ' focus through chkTodokedeJiko in index order.
        If e.KeyCode = Keys.Up Then
            '上キー入力時（隣に移動）
            e.IsInputKey = True
            itemTag = GetChkTag(sender)
            ' Up from index 1 wraps to 13; a tag of 0 (no usable Tag) matches neither branch, so
            ' focus stays put.
            If itemTag >= 2 And itemTag <= 13 Then
                chkTodokedeJiko(itemTag - 1).Select()
            ElseIf itemTag = 1 Then
                chkTodokedeJiko(13).Select()
            End If
        ElseIf e.KeyCode = Keys.Down Then
            '下キー入力時（隣に移動）
            e.IsInputKey = True
            itemTag = GetChkTag(sender)
            ' Down from 13 wraps to 1, mirroring the Up case, and a tag of 0 again leaves focus
            ' unchanged.
            If itemTag >= 1 And itemTag <= 12 Then
                chkTodokedeJiko(itemTag + 1).Select()
            ElseIf itemTag = 13 Then
                chkTodokedeJiko(1).Select()
            End If
        End If
    End Sub
    '
    ' チェックボックスのタグを取得
    '
    Private Function GetChkTag(ByVal sender As Object) As Integer
        Dim chkBox As CheckBox
        Dim itemTag As Integer
        Try
            ' Any failure, whether the sender is not a CheckBox or the Tag cannot be converted by
            ' CInt, yields 0, which the key handler treats as "no slot".
            chkBox = CType(sender, CheckBox)
            itemTag = CInt(chkBox.Tag)
        Catch ex As Exception
            itemTag = 0
        End Try
        Return itemTag
    End Function

    '
    ' チェックボックスのキー入力時（フォーカス移動）
    '
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkShogo.KeyDown, chkReiSan.KeyDown, chkSenninGijutusha.KeyDown, chkHojinYakuin.KeyDown, chkShihonkin.KeyDown, chkShihainin.KeyDown, chkKojinName.KeyDown, chkKokuKan.KeyDown, chkKeiei.KeyDown, chkHojinDaihyosha.KeyDown, chkHaigyoAll.KeyDown, chkEigyosho.KeyDown, chkShakaiHoken.KeyDown, chkHaigyo.KeyDown
        EnterKeyDown(e)
    End Sub

    '
    ' 申請者情報入力ボタンのクリック時
    '
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, 27)
    End Sub

    '
    ' メニューの終了クリック時（フォームを閉じる）
    '
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    '
    ' メニューの上書き保存クリック時（データを保存）
    '
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The result is ignored here because SaveData already reports a failed save and keeps
        ' bEdit set.
        SaveData()
    End Sub

    '
    ' メニューの印刷クリック時（印刷プレビューを閉じて印刷を実行）
    '
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        '変更データの保存
        If bEdit = True Then
            ' Yes saves first and aborts printing if the save fails, No prints the last saved data
            ' with bEdit still True, and Cancel aborts.
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷の実行
        PrintRootForm = Me
        ' These shared values are assigned before PrintPreview is called, so they must be set on
        ' every call, not just the first.
        PrintCustID = CustID
        PrintPreview(True, "変更届　表紙*", "変更届 表紙*", False)
    End Sub

    '
    ' メニューの印刷プレビュークリック時（印刷プレビューを表示）
    '
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        '変更データの保存
        If bEdit = True Then
            Dim ret As DialogResult
            ' Same three-way choice as printing: Yes must save successfully before the preview, No
            ' previews unsaved, and Cancel stops.
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        'プレビューの実行
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "変更届　表紙*", "変更届 表紙*", False)
    End Sub

    '
    ' メニューを初期化する
    '
    Private Sub InitMnu()
        Try
            Dim imgList As ImageList
            ' A key missing from the ImageList indexer returns Nothing, so that item simply has no
            ' image; any other exception is swallowed and the menu keeps its designer images.
            imgList = My.Forms.frmIcon.imglstMain256

            'メニュー-ファイル
            mnuFileSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgList.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgList.Images("IDM_MNUFILEEXIT")

            imgList = Nothing
        Catch ex As Exception
            'エラー処理は行わない
        End Try
    End Sub

    '
    ' ツールバーを初期化する
    '
    Private Sub InitTlb()
        Try
            Dim imgList As ImageList
            ' Same lookup and silent fallback as InitMnu, using the same keys, so menu and toolbar
            ' buttons show matching icons.
            imgList = My.Forms.frmIcon.imglstMain256

            '閉じる/上書き保存/印刷/プレビュー
            tlbBtnExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgList.Images("IDM_MNUFILEPREV")

            imgList = Nothing
        Catch ex As Exception
            'エラー処理は行わない
        End Try
    End Sub

    '
    ' シートを初期化する
    '
    Private Sub InitPnlSheet()
        'ベースフレームの設定
        pnlBase.Dock = DockStyle.Fill   'パネルのサイズをベースフレームに合わせる
        pnlBase.AutoScroll = False      'オートスクロールをオフにしサイズ変更時のサイズ調整を行わない

        '中央フレームの設定
        With pnlSheet
            '中央配置（シートの左上座標の算出）
            If pnlBase.Width > (.Width + 40) Then
                '画面幅がシートより広い場合：左右センタリング
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                '画面幅がシートより狭い場合：左詰め
                .Left = 20
            End If
            ' This is the same centering rule as in the Resize handler; both copies must change
            ' together or the first layout and later resizes will disagree.
            If pnlBase.Height > (.Height + 40) Then
                '画面高がシートより広い場合：上下センタリング
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                '画面幅がシートより狭い場合：上詰め
                .Top = 20
            End If

            'オートスクロール状態の変化によるサイズ変更の中断を防ぐため上下左右位置補正
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

            '影の設定
            pnlShadow.Size = .Size
            ' The shadow takes the sheet's size once here; later resizes only move it, so a sheet
            ' size change at runtime would need this repeated.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            '表題ラベルの設定
            .Text = sDlgTitle
            ' Example: a sheet width of 800 and a label width of 300 give Left = 250; a label
            ' wider than the sheet starts at 20.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' pnlTitleBack sits 5 pixels right of and below the label with the same size, drawing
            ' an offset backing behind the title.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        'メインワーク領域のオートスクロール
        pnlBase.AutoScroll = True
    End Sub

    '
    ' 変更届の表紙データを読み込み
    '
    Private Function LoadHenkoTodokeData() As Boolean
        ' Every exit path closes the DB where it was opened, calls UnLockPrefCustomMDB and
        ' restores the cursor; any new early Return must do the same.
        Try
            'カーソル砂時計
            Cursor.Current = Cursors.WaitCursor

            'データベース接続
            gstrDataPath = DataFolderPath   '顧客管理DB共通フォルダパスを取得 

            '顧客管理DBのロック（ロックされるまでここでループ）
            If LockPrefCustomMDB() <= 0 Then
                ' The loop repeats until LockPrefCustomMDB returns a positive value or the user
                ' chooses anything but OK; there is no retry limit.
                Dim ret As DialogResult
                Do
                    'ロックの失敗理由（データベース破損？）

                    ret = MessageBox.Show( _
                                "データベースに接続できません。再接続を行いますか？" + "　", _
                                "データ読込", _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        ' UnLockPrefCustomMDB is called even though no lock was obtained, matching
                        ' the other failure paths.
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    If LockPrefCustomMDB() > 0 Then Exit Do
                Loop
            End If

            '顧客管理DBのオープン
            If OpenDBPrefCustom() = False Then
                ' The lock is taken before the open, so an open failure releases the lock only,
                ' with no close call.
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコードセットの定義
            Dim rs As New ADODB.Recordset
            Dim fileID As Double
            Dim sql As String
            fileID = GetDataFileID()    '各種ファイルID取得

            'データベース検索（該当レコードなし：nothing、該当レコードあり：recordset）
            If UseID = 1 OrElse UseID = 2 Then
                ' The row is selected by the WHERE text built from DataFileIDStr plus disabled =
                ' 0; any UseID other than 1 or 2 makes the read fail with False.
                sql = "SELECT * FROM " & tblName_HENKOTODOKE & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(sql, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' An empty result leaves every checkbox unchanged and still returns True; with several
            ' matching rows only the first is read.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                chkShogo.Checked = LoadCheckState(rs, tFld_Shogo)
                chkEigyosho.Checked = LoadCheckState(rs, tFld_Eigyosho)
                chkShihonkin.Checked = LoadCheckState(rs, tFld_Shihonkin)
                chkHojinYakuin.Checked = LoadCheckState(rs, tFld_HojinYakuin)
                chkHojinDaihyosha.Checked = LoadCheckState(rs, tFld_HojinDaihyosha)
                chkKojinName.Checked = LoadCheckState(rs, tFld_KojinName)
                chkShihainin.Checked = LoadCheckState(rs, tFld_Shihainin)
                chkReiSan.Checked = LoadCheckState(rs, tFld_ReiSan)
                chkSenninGijutusha.Checked = LoadCheckState(rs, tFld_SenninGijutusha)
                chkKeiei.Checked = LoadCheckState(rs, tFld_Keiei)
                chkKokuKan.Checked = LoadCheckState(rs, tFld_KokuKan)
                chkHaigyoAll.Checked = LoadCheckState(rs, tFld_HaigyoAll)
                chkHaigyo.Checked = LoadCheckState(rs, tFld_Haigyo)
                chkShakaiHoken.Checked = LoadCheckState(rs, tFld_ShakaiHoken)
            End If
            ' The recordset is closed before CloseDBPrefCustom so the connection is not closed
            ' under an open cursor.
            rs.Close()

            'データベースのクローズ 
            CloseDBPrefCustom()             ' 顧客管理DBのクローズ 
            UnLockPrefCustomMDB()           ' 顧客管理DBのアンロック

            'カーソル砂時計終了
            Cursor.Current = Cursors.Default

            Return True  '戻り値を返す
        Catch ex As Exception
            ' The Catch path runs the cleanup even if the connection never opened, since an
            ' exception can come from any step above.
            CloseDBPrefCustom()             ' 顧客管理DBのクローズ 
            UnLockPrefCustomMDB()           ' 顧客管理DBのアンロック
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '
    ' 変更届の表紙データを保存
    '
    Private Function SaveHenkoTodokeData() As Boolean
        ' This mirrors LoadHenkoTodokeData's lock, open and query steps, but opens the recordset
        ' for writing and creates the row if none matches.
        Try
            'カーソル砂時計
            Cursor.Current = Cursors.WaitCursor

            'データベース接続
            gstrDataPath = DataFolderPath   '顧客管理DB共通フォルダパスを取得 

            'データベースのオープン 
            If LockPrefCustomMDB() <= 0 Then
                Dim ret As DialogResult
                Do
                    'ロックの失敗理由（データベース破損？）

                    ret = MessageBox.Show( _
                                "データベースに接続できません。再接続を行いますか？" + "　", _
                                "データ保存", _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    If LockPrefCustomMDB() > 0 Then Exit Do
                Loop
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコードセットの定義
            Dim rs As New ADODB.Recordset
            Dim fileID As Double
            Dim sql As String
            Dim addFlg As Boolean
            fileID = GetDataFileID()    '各種ファイルID取得

            'データベース検索（該当レコードなし：nothing、該当レコードあり：recordset）
            If UseID = 1 OrElse UseID = 2 Then
                sql = "SELECT * FROM " & tblName_HENKOTODOKE & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Optimistic locking is used here instead of the read-only lock used in loading,
                ' so the recordset can take AddNew and Update.
                rs.Open(sql, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' If a matching row exists it is overwritten in place; otherwise a new row is started,
            ' and addFlg records which case applied for the InetCheckDate rule below.
            If rs.BOF = False And rs.EOF = False Then
                '該当レコードあり
                addFlg = False
                rs.MoveFirst()
            Else
                '該当レコードなし
                addFlg = True
                rs.AddNew()
            End If

            'レコード更新
            With rs
                ' Each two-argument ADODB Update writes that one field and commits it, so a new
                ' row is written by the first call and later calls update the same row.
                .Update("disabled", 0)       '削除フラグ"0" 
                .Update("CustomerID", CustID)
                ' UseID 1 stores the file ID in DataFileID/DataFileIDStr and UseID 2 in the _KY
                ' columns.
                If UseID = 1 Then
                    .Update("DataFileID", fileID)
                    .Update("DataFileIDStr", DataFileIDStr)
                ElseIf UseID = 2 Then
                    .Update("DataFileID_KY", fileID)
                    .Update("DataFileIDStr_KY", DataFileIDStr)
                Else
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()
                    Cursor.Current = Cursors.Default
                    Return False
                End If

                SaveCheckState(rs, tFld_Shogo, chkShogo.Checked)
                SaveCheckState(rs, tFld_Eigyosho, chkEigyosho.Checked)
                SaveCheckState(rs, tFld_Shihonkin, chkShihonkin.Checked)
                SaveCheckState(rs, tFld_HojinYakuin, chkHojinYakuin.Checked)
                SaveCheckState(rs, tFld_HojinDaihyosha, chkHojinDaihyosha.Checked)
                SaveCheckState(rs, tFld_KojinName, chkKojinName.Checked)
                SaveCheckState(rs, tFld_Shihainin, chkShihainin.Checked)
                SaveCheckState(rs, tFld_ReiSan, chkReiSan.Checked)
                SaveCheckState(rs, tFld_SenninGijutusha, chkSenninGijutusha.Checked)
                SaveCheckState(rs, tFld_Keiei, chkKeiei.Checked)
                SaveCheckState(rs, tFld_KokuKan, chkKokuKan.Checked)
                SaveCheckState(rs, tFld_HaigyoAll, chkHaigyoAll.Checked)
                SaveCheckState(rs, tFld_Haigyo, chkHaigyo.Checked)
                SaveCheckState(rs, tFld_ShakaiHoken, chkShakaiHoken.Checked)

                ' RecordUpdate is stamped on every save, including saves where only the keys
                ' changed.
                .Update("RecordUpdate", Now)     '更新時刻登録

                '作成時のみ「未チェック」に設定
                If addFlg = True Then .Update("InetCheckDate", System.DBNull.Value)
            End With
            ' Closing after the last Update needs no separate commit, because each Update call
            ' above has already written its field.
            rs.Close()

            'データベースのクローズ 
            CloseDBPrefCustom()     ' 顧客管理DBのクローズ 
            UnLockPrefCustomMDB()       ' 顧客管理DBのアンロック

            'カーソル砂時計終了
            Cursor.Current = Cursors.Default

            Return True     '戻り値を返す
        Catch ex As Exception
            CloseDBPrefCustom()     ' 顧客管理DBのクローズ 
            UnLockPrefCustomMDB()       ' 顧客管理DBのアンロック
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '
    ' データ保存処理（保存成功時のみ、編集フラグをクリア）
    '
    Private Function SaveData() As Boolean
        ' SaveHenkoTodokeData does not show a message on failure, so the single failure message
        ' for every caller comes from here.
        Dim ret As Boolean
        ret = SaveHenkoTodokeData()
        ' bEdit is cleared only on success, so after a failed save the close, print and preview
        ' prompts still appear.
        If ret = True Then bEdit = False    '保存正常終了時のみフラグを初期化

        'その他の保存処理
        If ret = False Then
            MessageBox.Show("データを保存できませんでした。" + "　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If ret = True Then
            ' SaveRegFlag runs only after a successful write, never after a failed one.
            Call SaveRegFlag()
        End If
        Return ret
    End Function

End Class
