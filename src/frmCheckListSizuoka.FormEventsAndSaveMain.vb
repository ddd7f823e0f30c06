' This code runs the check list form for one data file. The load handler builds index arrays over
' the form's check boxes and table field names, reads the stored check list and print settings,
' and then shows the current page. The closing handler asks whether to save pending edits, and the
' resize handler keeps the sheet panel centred. SaveCheckListDataMain locks and opens the customer
' Access database, finds or adds the active row for this data file, and writes the screen state
' through ADODB. bLoad marks a load in progress so layout is skipped, and bEdit marks unsaved
' edits so closing asks the user first.
Imports ADODB
Imports cymefen.mdlExcelApp
Imports cymefen.mdlDBMain
Imports cymefen.mdlKokushiDB
Imports cymefen.commonConst

Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setup runs in a fixed order: controls, menus, toolbar and combo boxes first, then page data
    ''' and the index arrays, then the database reads, and finally the display state. bLoad stays
    ''' True through all of it, so Resize does nothing until the final flag reset.
    ''' </summary>
    Private Sub frmCheckListSizuoka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Any exception skips the remaining setup. The catch clears bLoad, shows the load message
        ' and closes the form without saving, so its defaults never replace the stored record.
        Try
            'フォームロード中にフラグを立てる
            bLoad = True
            ' Clearing bEdit means a form that is closed straight after loading does not ask to
            ' save.
            bEdit = False
            ' This flag is reset so no combo box key handling is treated as already in progress.
            bCboUpDown = False      '自庁用コンボボックスのキーイベント処理中フラグ
            'フォームのタイトルをセット
            sDlgTitle = Me.Text
            ' sDlgTitle keeps the bare caption before the file information string is appended, so
            ' the plain title stays available after Me.Text changes.
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()
            'フォームコントロールの初期化
            InitForm()
            InitContMnu()   'コンテキストメニューの初期化
            InitMnu()       'メニューの初期化
            InitTlb()       'ツールバーの初期化
            'ページ切り替えパネルの初期化
            InitPnlSheet()
            InitDgvKikanKeisan()
            InitCboKeikan()
            InitCboSennin()
            InitCboHosa()
            InitCboDoboku(cboDoboku)
            InitCboPrtSubmitDate(cboPrtShinseiDate)         '申請日印刷指定コンボボックスの初期化

            'ページ関連の初期化
            CurrentPage = 1     'カレントページ番号
            CurrentMaxPage = 1  '最大ページ数
            'ページデータの初期化
            ReDim CheckListPageData(CurrentMaxPage - 1)
            'データの初期化
            For i = 0 To CheckListPageData.Length - 1
                ' ReDim only gives each structure its default field values, so initialize is
                ' called on every element to set its working defaults.
                CheckListPageData(i).initialize()
            Next i

            '申請区分チェックボックス配列
            chkShinseiKubun(1) = chkShinki
            chkShinseiKubun(2) = chkGyoshuTsuika
            chkShinseiKubun(3) = chkHanToku_Koshin
            chkShinseiKubun(4) = chkHanToku_Gyoshu_Koshin
            chkShinseiKubun(5) = chkKyokaGaeShinki
            chkShinseiKubun(6) = chkKoshin
            chkShinseiKubun(7) = chkGyoshu_Koshin
            chkShinseiKubun(8) = chkHanTokuShinki
            chkShinseiKubun(9) = chkHanToku_Gyoshu
            For i = 1 To 9
                chkShinseiKubun(i).Tag = i
            Next
            '業種チェックボックス配列
            chkKyokaGyoshu(1) = chkDoboku_Han
            chkKyokaGyoshu(2) = chkDoboku_Toku
            chkKyokaGyoshu(3) = chkKenchiku_Han
            chkKyokaGyoshu(4) = chkKenchiku_Toku
            chkKyokaGyoshu(5) = chkDaiku_Han
            chkKyokaGyoshu(6) = chkDaiku_Toku
            chkKyokaGyoshu(7) = chkSakan_Han
            chkKyokaGyoshu(8) = chkSakan_Toku
            chkKyokaGyoshu(9) = chkTobiDoko_Han
            chkKyokaGyoshu(10) = chkTobiDoko_Toku
            chkKyokaGyoshu(11) = chkIshi_Han
            chkKyokaGyoshu(12) = chkIshi_Toku
            chkKyokaGyoshu(13) = chkYane_Han
            chkKyokaGyoshu(14) = chkYane_Toku
            chkKyokaGyoshu(15) = chkDenki_Han
            chkKyokaGyoshu(16) = chkDenki_Toku
            chkKyokaGyoshu(17) = chkKan_Han
            chkKyokaGyoshu(18) = chkKan_Toku
            chkKyokaGyoshu(19) = chkTile_Han
            chkKyokaGyoshu(20) = chkTile_Toku
            chkKyokaGyoshu(21) = chkKoKozobutsu_Han
            chkKyokaGyoshu(22) = chkKoKozobutsu_Toku
            chkKyokaGyoshu(23) = chkTekkin_Han
            chkKyokaGyoshu(24) = chkTekkin_Toku
            chkKyokaGyoshu(25) = chkHoso_Han
            chkKyokaGyoshu(26) = chkHoso_Toku
            chkKyokaGyoshu(27) = chkShunsetsu_Han
            chkKyokaGyoshu(28) = chkShunsetsu_Toku
            chkKyokaGyoshu(29) = chkBankin_Han
            chkKyokaGyoshu(30) = chkBankin_Toku
            chkKyokaGyoshu(31) = chkGlass_Han
            chkKyokaGyoshu(32) = chkGlass_Toku
            chkKyokaGyoshu(33) = chkToso_Han
            chkKyokaGyoshu(34) = chkToso_Toku
            chkKyokaGyoshu(35) = chkBosui_Han
            chkKyokaGyoshu(36) = chkBosui_Toku
            chkKyokaGyoshu(37) = chkNaiso_Han
            chkKyokaGyoshu(38) = chkNaiso_Toku
            chkKyokaGyoshu(39) = chkKikaiKigu_Han
            chkKyokaGyoshu(40) = chkKikaiKigu_Toku
            chkKyokaGyoshu(41) = chkNetsuZetsuen_Han
            chkKyokaGyoshu(42) = chkNetsuZetsuen_Toku
            chkKyokaGyoshu(43) = chkDenkiTsushin_Han
            chkKyokaGyoshu(44) = chkDenkiTsushin_Toku
            chkKyokaGyoshu(45) = chkZoen_Han
            chkKyokaGyoshu(46) = chkZoen_Toku
            chkKyokaGyoshu(47) = chkSakusei_Han
            chkKyokaGyoshu(48) = chkSakusei_Toku
            chkKyokaGyoshu(49) = chkTategu_Han
            chkKyokaGyoshu(50) = chkTategu_Toku
            chkKyokaGyoshu(51) = chkSuido_Han
            chkKyokaGyoshu(52) = chkSuido_Toku
            chkKyokaGyoshu(53) = chkShobo_Han
            chkKyokaGyoshu(54) = chkShobo_Toku
            chkKyokaGyoshu(55) = chkSeiso_Han
            chkKyokaGyoshu(56) = chkSeiso_Toku
            chkKyokaGyoshu(57) = chkKaitai_Han
            chkKyokaGyoshu(58) = chkKaitai_Toku
            ' The upper bound 58 must match the last slot filled above. Adding a trade means
            ' extending the assignments, this loop bound and the array size together.
            For i = 1 To 58
                chkKyokaGyoshu(i).Tag = i
            Next
            '経過措置テーブル配列の作成
            tFld_Kikan_Gyosyu(1) = tFld_Kikan_Gyosyu1
            tFld_Kikan_Gyosyu(2) = tFld_Kikan_Gyosyu2
            tFld_Kikan_Gyosyu(3) = tFld_Kikan_Gyosyu3
            tFld_Kikan_Gyosyu(4) = tFld_Kikan_Gyosyu4
            tFld_Kikan_Gyosyu(5) = tFld_Kikan_Gyosyu5
            tFld_Kikan_Gyosyu(6) = tFld_Kikan_Gyosyu6
            tFld_Kikan_Gyosyu(7) = tFld_Kikan_Gyosyu7
            tFld_Kikan_Gyosyu(8) = tFld_Kikan_Gyosyu8
            tFld_Kikan_Gyosyu(9) = tFld_Kikan_Gyosyu9
            tFld_Kikan_Gyosyu(10) = tFld_Kikan_Gyosyu10
            tFld_Kikan_Gyosyu(11) = tFld_Kikan_Gyosyu11
            tFld_Kikan_Gyosyu(12) = tFld_Kikan_Gyosyu12
            tFld_Kikan_Gyosyu(13) = tFld_Kikan_Gyosyu13
            tFld_Kikan_Gyosyu(14) = tFld_Kikan_Gyosyu14
            tFld_Kikan_Gyosyu(15) = tFld_Kikan_Gyosyu15
            tFld_Kikan_Date(1) = tFld_Kikan_Date1
            tFld_Kikan_Date(2) = tFld_Kikan_Date2
            tFld_Kikan_Date(3) = tFld_Kikan_Date3
            tFld_Kikan_Date(4) = tFld_Kikan_Date4
            tFld_Kikan_Date(5) = tFld_Kikan_Date5
            tFld_Kikan_Date(6) = tFld_Kikan_Date6
            tFld_Kikan_Date(7) = tFld_Kikan_Date7
            tFld_Kikan_Date(8) = tFld_Kikan_Date8
            tFld_Kikan_Date(9) = tFld_Kikan_Date9
            tFld_Kikan_Date(10) = tFld_Kikan_Date10
            tFld_Kikan_Date(11) = tFld_Kikan_Date11
            tFld_Kikan_Date(12) = tFld_Kikan_Date12
            tFld_Kikan_Date(13) = tFld_Kikan_Date13
            tFld_Kikan_Date(14) = tFld_Kikan_Date14
            tFld_Kikan_Date(15) = tFld_Kikan_Date15
            '経過措置月数テーブル配列の作成
            tFld_KikanSUM_Year(1) = tFld_KikanSUM_Year1
            tFld_KikanSUM_Year(2) = tFld_KikanSUM_Year2
            tFld_KikanSUM_Year(3) = tFld_KikanSUM_Year3
            tFld_KikanSUM_Month(1) = tFld_KikanSUM_Month1
            tFld_KikanSUM_Month(2) = tFld_KikanSUM_Month2
            tFld_KikanSUM_Month(3) = tFld_KikanSUM_Month3

            'Access DBからデータの読み込み
            If Not LoadCheckListDataMain() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            If Not LoadCheckListDataSub() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '申請書印刷指定データの読み込み
            If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then
                Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, _
                                            cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '許可業種帳票データの読み込み
            If Not CheckInputKyokaGyoshu() Then
                ' The permitted trade data is loaded only when CheckInputKyokaGyoshu returns
                ' False.
                Call LoadKyokaGyoshu()
            End If

            lblShinsei.Visible = False
            lblGyosyu.Visible = False

            'メニュー、ツールバー状態の設定
            Call SetViewFuncStatus()
            Call SetPageEditFuncStatus()
            Call ShowCurrentPageData()

            'フラグを落としてフォームを操作可能にする
            bLoad = False
        Catch exp As Exception
            ' bLoad is cleared so that Resize events work again while the message box is shown.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            ' Close raises FormClosing. Because bEdit was just cleared, the save prompt does not
            ' appear.
            Me.Close()
        End Try

    End Sub

    Private Sub frmCheckListSizuoka_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The prompt appears only when bEdit is True. With no edits, the form closes straight
        ' away.
        If bEdit = True Then
            ' Yes saves then closes (a failed save keeps the form open), No closes without saving,
            ' and Cancel keeps the form open.
            Dim r As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If r = Windows.Forms.DialogResult.Yes Then
                ' SaveData returning False cancels the close, so the user keeps the form and the
                ' unsaved edits.
                If SaveData() = False Then e.Cancel = True
            ElseIf r = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Places pnlSheet inside pnlBase: it is centred on an axis when there is room, and otherwise
    ''' held at a 20 pixel margin. pnlShadow follows it with an offset.
    ''' </summary>
    Private Sub frmCheckListSizuoka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            ' Layout is skipped while the form is minimised and during load, when the controls may
            ' not be ready yet.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            ' Scrolling is turned off while the panel moves and turned back on at the end, so
            ' scroll offsets do not affect the positions set here.
            pnlBase.AutoScroll = False '一旦フォームのスクロールを解除

            '一時的なオブジェクト変数にパネルをセット
            With pnlSheet
                ' The sheet is centred only when there are more than 40 spare pixels. For example,
                ' with pnlBase 1000 wide and the sheet 800 wide, 1000 > 840 gives Left = (1000 -
                ' 800) \ 2 = 100. With pnlBase 830 wide, Left = 20.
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
                ' When only the horizontal axis is centred, Left is moved 8 pixels left; for
                ' example, Left 100 with Top 20 becomes Left 92. The next check does the same for
                ' Top when only the vertical axis is centred.
                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                ' When neither axis has room, both margins shrink from 20 to 10.
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow panel sits 10 pixels right of and 10 pixels below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True

        Catch exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only after the row has been written and the recordset, database and lock have
    ''' all been released. Each failure path closes what it opened, unlocks and returns False.
    ''' </summary>
    Private Function SaveCheckListDataMain() As Boolean
        Dim tblName As String, r As DialogResult, sSQL As String
        Dim myRecordset As Recordset, bNew As Boolean, iData As Double

        Try

            'メインフォームのカーソルを操作中にする
            Cursor.Current = Cursors.WaitCursor
            '自社DBファイルのパスを格納
            gstrDataPath = DataFolderPath
            'Accessデータベースのロック処理
            If LockPrefCustomMDB() <= 0 Then
                ' A lock count of zero or less means the lock was not taken. The user can retry
                ' until the lock succeeds or choose Cancel, which gives up the save.
                Do
                    r = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If r <> Windows.Forms.DialogResult.OK Then
                        ' UnLockPrefCustomMDB is called on this path too, even though no lock was
                        ' taken.
                        Call UnLockPrefCustomMDB()
                        'メインフォームのカーソルを通常に戻す
                        Cursor.Current = Cursors.Default
                        'データの保存は失敗
                        Return False
                    End If
                Loop Until LockPrefCustomMDB() > 0
            End If
            '国土交通省補助金DBをオープン
            If Not OpenDBPrefCustom() Then
                ' If the open fails, the lock is released before returning, so the database is not
                ' left locked.
                Call UnLockPrefCustomMDB()
                'メインフォームのカーソルを通常に戻す
                Cursor.Current = Cursors.Default
                Return False
            End If

            'Recordsetオブジェクトの生成
            myRecordset = New Recordset

            'データファイルIDを取得
            iData = GetDataFileID()

            ' Only UseID 1 and 2 have a table and key columns. Any other value closes the database
            ' and fails the save before any row is touched.
            Select Case UseID
                Case 1, 2
                    Select Case ViewMode
                        Case enumCheckListViewMode.ViewMode_Shinseisya
                            tblName = tblName_tKYOKA_CHECKLIST_SHINSEISYA_MAIN
                        Case Else
                            tblName = tblName_tKYOKA_CHECKLIST_TODOKEDESYA_MAIN
                    End Select
                    ' The query selects only rows with disabled = 0 for this data file. A dynamic
                    ' cursor with optimistic locking allows the found row to be updated or a new
                    ' one to be added.
                    sSQL = "SELECT * FROM " & tblName & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                    myRecordset.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                Case Else
                    '国土交通省補助金DBをクローズ
                    CloseDBPrefCustom()
                    Call UnLockPrefCustomMDB()
                    'メインフォームのカーソルを通常に戻す
                    Cursor.Current = Cursors.Default
                    Return False
            End Select

            '①SELECT：主キー（DataFileID_KY)を検索キーとして対象テーブルへクエリーを掛ける
            If myRecordset.BOF = False And myRecordset.EOF = False Then
                bNew = False
                myRecordset.MoveFirst()
            Else
                '②無い場合はNo.1:NEW　あれば②へ
                bNew = True
                myRecordset.AddNew()
            End If
            ' ②A【ADD】disabledフィールドに0を書き込む
            myRecordset.Update("disabled", 0)
            '②UPDATE：各フィールドへの書き込み
            myRecordset.Update("CustomerID", CustID)   ' 顧客ID
            ' The data file ID goes into different key columns depending on UseID: DataFileID and
            ' DataFileIDStr for 1, or DataFileID_KY and DataFileIDStr_KY for 2.
            If UseID = 1 Then
                'UseID=1の場合はDataFileIDで更新
                myRecordset.Update("DataFileID", iData)
                myRecordset.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                'UseID=2の場合はDataFileID_KYで更新
                myRecordset.Update("DataFileID_KY", iData)
                myRecordset.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                '国土交通省補助金DBをクローズ
                CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                'メインフォームのカーソルを通常に戻す
                Cursor.Current = Cursors.Default
                Return False
            End If

            '画面の基準データは5頁の開始時点の状況
            Select Case ViewMode
                ' In applicant mode this writes 9 application type boxes, then 29 general and 29
                ' special trade boxes. In notifier mode it writes only the office name from
                ' cboDoboku. Any other mode writes none of these fields.
                Case enumCheckListViewMode.ViewMode_Shinseisya                  ' 1枚目　申請者モード
                    Call SaveCheckState(myRecordset, tFld_Shinki, chkShinki.Checked)            ' 新規　
                    Call SaveCheckState(myRecordset, tFld_KyokaGaeShinki, chkKyokaGaeShinki.Checked)            ' 許可替新規　
                    Call SaveCheckState(myRecordset, tFld_HanTokuShinki, chkHanTokuShinki.Checked)              ' 般特新規　
                    Call SaveCheckState(myRecordset, tFld_GyoshuTsuika, chkGyoshuTsuika.Checked)                ' 業種追加　
                    Call SaveCheckState(myRecordset, tFld_Koshin, chkKoshin.Checked)            ' 更新　
                    Call SaveCheckState(myRecordset, tFld_HanToku_Gyoshu, chkHanToku_Gyoshu.Checked)            ' 般特新規　
                    Call SaveCheckState(myRecordset, tFld_HanToku_Koshin, chkHanToku_Koshin.Checked)            ' 更新　
                    Call SaveCheckState(myRecordset, tFld_Gyoshu_Koshin, chkGyoshu_Koshin.Checked)              ' 業種更新　
                    Call SaveCheckState(myRecordset, tFld_HanToku_Gyoshu_Koshin, chkHanToku_Gyoshu_Koshin.Checked)              ' 業種更新　
                    Call SaveCheckState(myRecordset, tFld_Doboku_Han, chkDoboku_Han.Checked)    ' 土木工事一式（般）
                    Call SaveCheckState(myRecordset, tFld_Kenchiku_Han, chkKenchiku_Han.Checked)        ' 建築工事一式（般）
                    Call SaveCheckState(myRecordset, tFld_Daiku_Han, chkDaiku_Han.Checked)              ' 大工工事（般）
                    Call SaveCheckState(myRecordset, tFld_Sakan_Han, chkSakan_Han.Checked)              ' 左官工事（般）
                    Call SaveCheckState(myRecordset, tFld_TobiDoko_Han, chkTobiDoko_Han.Checked)        ' とび・土工工事（般）
                    Call SaveCheckState(myRecordset, tFld_Ishi_Han, chkIshi_Han.Checked)                ' 石工事（般）
                    Call SaveCheckState(myRecordset, tFld_Yane_Han, chkYane_Han.Checked)                ' 屋根工事（般）
                    Call SaveCheckState(myRecordset, tFld_Denki_Han, chkDenki_Han.Checked)              ' 電気工事（般）
                    Call SaveCheckState(myRecordset, tFld_Kan_Han, chkKan_Han.Checked)                  ' 管工事（般）
                    Call SaveCheckState(myRecordset, tFld_Tile_Han, chkTile_Han.Checked)                ' タイル・れんが・ブロック工事（般）
                    Call SaveCheckState(myRecordset, tFld_KoKozobutsu_Han, chkKoKozobutsu_Han.Checked)  ' 鋼構造物工事（般）
                    Call SaveCheckState(myRecordset, tFld_Tekkin_Han, chkTekkin_Han.Checked)            ' 鉄筋工事（般）
                    Call SaveCheckState(myRecordset, tFld_Hoso_Han, chkHoso_Han.Checked)                ' 舗装（般）
                    Call SaveCheckState(myRecordset, tFld_Shunsetsu_Han, chkShunsetsu_Han.Checked)      ' 浚渫（般）
                    Call SaveCheckState(myRecordset, tFld_Bankin_Han, chkBankin_Han.Checked)            ' 板金工事（般）
                    Call SaveCheckState(myRecordset, tFld_Glass_Han, chkGlass_Han.Checked)      ' ガラス工事（般）
                    Call SaveCheckState(myRecordset, tFld_Toso_Han, chkToso_Han.Checked)                ' 塗装工事（般）
                    Call SaveCheckState(myRecordset, tFld_Bosui_Han, chkBosui_Han.Checked)            ' 防水工事（般）
                    Call SaveCheckState(myRecordset, tFld_Naiso_Han, chkNaiso_Han.Checked)      ' 内装仕上（般）
                    Call SaveCheckState(myRecordset, tFld_KikaiKigu_Han, chkKikaiKigu_Han.Checked)      ' 機械器具設置工事（般）
                    Call SaveCheckState(myRecordset, tFld_NetsuZetsuen_Han, chkNetsuZetsuen_Han.Checked)  ' 熱絶縁工事（般）
                    Call SaveCheckState(myRecordset, tFld_DenkiTsushin_Han, chkDenkiTsushin_Han.Checked)  ' 電気通信工事（般）
                    Call SaveCheckState(myRecordset, tFld_Zoen_Han, chkZoen_Han.Checked)            ' 造園工事（般）
                    Call SaveCheckState(myRecordset, tFld_Sakusei_Han, chkSakusei_Han.Checked)      ' さく井工事（般）
                    Call SaveCheckState(myRecordset, tFld_Tategu_Han, chkTategu_Han.Checked)            ' 建具工事（般）
                    Call SaveCheckState(myRecordset, tFld_Suido_Han, chkSuido_Han.Checked)              ' 水道施設工事（般）
                    Call SaveCheckState(myRecordset, tFld_Shobo_Han, chkShobo_Han.Checked)              ' 消防施設工事（般）
                    Call SaveCheckState(myRecordset, tFld_Seiso_Han, chkSeiso_Han.Checked)              ' 清掃施設工事（般）
                    Call SaveCheckState(myRecordset, tFld_Kaitai_Han, chkKaitai_Han.Checked)            ' 解体工事（般）
                    '▽新規欄
                    Call SaveCheckState(myRecordset, tFld_Doboku_Toku, chkDoboku_Toku.Checked)      ' 土木工事一式（特）
                    Call SaveCheckState(myRecordset, tFld_Kenchiku_Toku, chkKenchiku_Toku.Checked)      ' 建築工事一式（特）
                    Call SaveCheckState(myRecordset, tFld_Daiku_Toku, chkDaiku_Toku.Checked)    ' 大工工事（特）
                    Call SaveCheckState(myRecordset, tFld_Sakan_Toku, chkSakan_Toku.Checked)    ' 左官工事（特）
                    Call SaveCheckState(myRecordset, tFld_TobiDoko_Toku, chkTobiDoko_Toku.Checked)      ' とび・土工工事（特）
                    Call SaveCheckState(myRecordset, tFld_Ishi_Toku, chkIshi_Toku.Checked)      ' 石工事（特）
                    Call SaveCheckState(myRecordset, tFld_Yane_Toku, chkYane_Toku.Checked)      ' 屋根工事（特）
                    Call SaveCheckState(myRecordset, tFld_Denki_Toku, chkDenki_Toku.Checked)      ' 電気工事（特）
                    Call SaveCheckState(myRecordset, tFld_Kan_Toku, chkKan_Toku.Checked)        ' 管工事（特）
                    Call SaveCheckState(myRecordset, tFld_Tile_Toku, chkTile_Toku.Checked)      ' タイル・れんが・ブロック工事（特）
                    Call SaveCheckState(myRecordset, tFld_KoKozobutsu_Toku, chkKoKozobutsu_Toku.Checked)        ' 鋼構造物工事（特）
                    Call SaveCheckState(myRecordset, tFld_Tekkin_Toku, chkTekkin_Toku.Checked)  ' 鉄筋工事（特）
                    Call SaveCheckState(myRecordset, tFld_Hoso_Toku, chkHoso_Toku.Checked)      ' 舗装（特）
                    Call SaveCheckState(myRecordset, tFld_Shunsetsu_Toku, chkShunsetsu_Toku.Checked)        ' 浚渫（特）
                    Call SaveCheckState(myRecordset, tFld_Bankin_Toku, chkBankin_Toku.Checked)  ' 板金工事（特）
                    Call SaveCheckState(myRecordset, tFld_Glass_Toku, chkGlass_Toku.Checked)    ' ガラス工事（特）
                    Call SaveCheckState(myRecordset, tFld_Toso_Toku, chkToso_Toku.Checked)      ' 塗装工事（特）
                    Call SaveCheckState(myRecordset, tFld_Bosui_Toku, chkBosui_Toku.Checked)   ' 防水工事（特）
                    Call SaveCheckState(myRecordset, tFld_Naiso_Toku, chkNaiso_Toku.Checked)    ' 内装仕上（特）
                    Call SaveCheckState(myRecordset, tFld_KikaiKigu_Toku, chkKikaiKigu_Toku.Checked)        ' 機械器具設置工事（特）
                    Call SaveCheckState(myRecordset, tFld_NetsuZetsuen_Toku, chkNetsuZetsuen_Toku.Checked)  ' 熱絶縁工事（特）
                    Call SaveCheckState(myRecordset, tFld_DenkiTsushin_Toku, chkDenkiTsushin_Toku.Checked)  ' 電気通信工事（特）
                    Call SaveCheckState(myRecordset, tFld_Zoen_Toku, chkZoen_Toku.Checked)      ' 造園工事（特）
                    Call SaveCheckState(myRecordset, tFld_Sakusei_Toku, chkSakusei_Toku.Checked)        ' さく井工事（特）
                    Call SaveCheckState(myRecordset, tFld_Tategu_Toku, chkTategu_Toku.Checked)  ' 建具工事（特）
                    Call SaveCheckState(myRecordset, tFld_Suido_Toku, chkSuido_Toku.Checked)    ' 水道施設工事（特）
                    Call SaveCheckState(myRecordset, tFld_Shobo_Toku, chkShobo_Toku.Checked)    ' 消防施設工事（特）
                    Call SaveCheckState(myRecordset, tFld_Seiso_Toku, chkSeiso_Toku.Checked)    ' 清掃施設工事（特）
                    Call SaveCheckState(myRecordset, tFld_Kaitai_Toku, chkKaitai_Toku.Checked)  ' 解体工事（特）

                ' The office name is saved as the combo box text, not as a selected index.
                Case enumCheckListViewMode.ViewMode_Todokedesya       '2枚目・3枚目　届出者モード・公用モード
                    Call UpdateData(myRecordset, tFld_DobokuJimusyo, cboDoboku.Text)        ' 土木建築事業者承認印を押した場合（土木事務所名）

            End Select

            'CGIにインポートするために必要な情報
            '申請日
            If Len(txtSubmitDate.Text) > 0 AndAlso IsDate2(txtSubmitDate.Text) Then
                ' The date is stored only when the text is not empty and IsDate2 accepts it. Blank
                ' or unparsable text stores a null, which clears any date saved before.
                myRecordset.Update(tFld_SubmitDate, CDate2(txtSubmitDate.Text)) ' 申請日
            Else
                myRecordset.Update(tFld_SubmitDate, DBNull.Value)                 ' 申請日
            End If
            '最終更新日
            myRecordset.Update(tFld_RecordUpdate, Now)                            ' 最終更新日
            ' チェック日付
            If bNew Then
                ' The check date is set to null only on newly added rows, so an existing row keeps
                ' its stored check date.
                myRecordset.Update(tFld_InetCheckDate, DBNull.Value)                 ' チェック日付
            End If

            ' In ADODB, each Update call with a field and a value saves that change at once, so no
            ' final Update is needed before Close.
            myRecordset.Close()

            '国土交通省補助金DBをクローズ
            CloseDBPrefCustom()
            ' The lock is released only after the database is closed, the same order used on every
            ' other exit.
            Call UnLockPrefCustomMDB()
            'メインフォームのカーソルを通常に戻す
            Cursor.Current = Cursors.Default

            '関数が成功終了した場合の戻り値
            SaveCheckListDataMain = True

        Catch exp As Exception

            '国土交通省補助金DBをクローズ
            CloseDBPrefCustom()
            ' The catch closes the database and releases the lock no matter which step failed, and
            ' the False result tells the caller that nothing can be assumed saved.
            Call UnLockPrefCustomMDB()
            'メインフォームのカーソルを通常に戻す
            Cursor.Current = Cursors.Default

            Return False
        End Try
    End Function

End Class
