' Edits, stores and prints, for one customer, nineteen on/off flags, one per document listed on
' the permit application cover sheet printed under the 閲覧不可 title. Load converts dates in the
' table, reads the saved row into the check boxes, and lays out the sheet panel. After loading,
' any check box change sets an edit flag, which save, close, print and preview consult before
' offering to save. Reading and saving follow one pattern: wait for the database lock, open the
' connection, select the non-disabled row for the current data file ID string, then close the
' connection and release the lock on each exit path. The customer ID is expected to be set through
' SetCustID before the form loads, because the Load handler already passes it on.
Option Strict Off
Option Explicit On
''' <summary>
''' Two flags steer most handlers. bLoad is True only while the Load handler runs, which stops
''' Resize from centering and keeps programmatic check changes from counting as edits. bEdit is
''' cleared by Load and by a successful save, and becomes True on the first change made after
''' loading.
''' </summary>
Public Class frmKyokaHyoshi_Etsuranhuka

    '顧客ID
    Private CustID As Long
    'Form Loadの判定フラグ
    Private bLoad As Boolean
    'データ編集フラグ
    Private bEdit As Boolean
    'Form Load時のタイトル保持用
    Private sDlgTitle As String

    ''' <summary>
    ''' The date conversion at load and both queries run against this one table. The field constants
    ''' below are its column names, each paired with the check box of the same stem.
    ''' </summary>
    Private Const tblName_tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA As String = "tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA"     '建設業許可申請書の表紙（閲覧不能）

    ''' <summary>
    ''' Each of these nineteen document columns backs one check box. Adding a document takes a
    ''' constant, a check box, a load line, a save line, and entries in both event handler lists,
    ''' because nothing ties them together automatically.
    ''' </summary>
    Private Const tFld_Keikan As String = "Keikan"                              '経管
    Private Const tFld_Keikan_Betsu As String = "Keikan_Betsu"                  '経管一覧表
    Private Const tFld_Sennin As String = "Sennin"                              '専任
    Private Const tFld_Sennin_Syosyo As String = "Sennin_Syosyo"                '専任一覧表
    Private Const tFld_Jitsumu As String = "Jitsumu"                            '実務経験
    Private Const tFld_Shido As String = "Shido"                                '指導監督的実務経験証明書
    Private Const tFld_Kokka As String = "Kokka"                                '国家資格者
    Private Const tFld_Shinseisya As String = "Shinseisya"                      '許可申請者の調書
    Private Const tFld_Shiyonin As String = "Shiyonin"                          '使用人の略歴書
    Private Const tFld_Tokijiko_Koken As String = "Tokijiko_Koken"              '登事項証明書(後見人)
    Private Const tFld_ShityosonSyomei As String = "ShityosonSyomei"            '市町村問い合わせ
    Private Const tFld_Kabunushi As String = "Kabunushi"                        '株主
    Private Const tFld_SyogyoTokibo As String = "SyogyoTokibo"                  '商業登記
    Private Const tFld_Tokijiko_Dairi As String = "Tokijiko_Dairi"              '登記事項証明書(法定代理人)
    Private Const tFld_Nozei As String = "Nozei"                                '納税証明書
    Private Const tFld_OfficeMap As String = "OfficeMap"                        '営業所マップ
    Private Const tFld_OfficePhoto As String = "OfficePhoto"                    '営業所写真
    Private Const tFld_Ininjyo As String = "Ininjyo"                            '委任状
    Private Const tFld_RecordUpdate As String = "RecordUpdate"                  '更新日
    Private Const tFld_InetCheckDate As String = "InetCheckDate"                'インターネットチェック日付
    Private Const tFld_Doc7no3 As String = "Doc7no3"                '社会保険の加入状況確認資料(様式第７号の３確認資料)

    '2023.07.20 追加（Doc7No3の社保様式7-3をcheckBoxに表示し、印刷を可能にるようにDBの列追加）

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            ' The property is write-only, so the form keeps whatever value was last set; load,
            ' save, print, preview and the applicant button all reuse it.
            CustID = Value
        End Set
    End Property

#Region " ロード・リサイズ処理 "

    '-----------------------------------------------------------------------
    'フォームのロード処理
    '-----------------------------------------------------------------------
    Private Sub frmKyokaHyoshi_Etsuranhuka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Form Loadフラグを設定
        bLoad = True

        'データ編集フラグを初期化
        bEdit = False

        ' Order matters inside the Try. The raw title is kept before the file info is appended so
        ' the sheet label can show it, the panels are laid out before data is read, and bLoad is
        ' cleared only after the check boxes are filled, so filling them does not set bEdit.
        Try
            'フォームタイトルを退避
            sDlgTitle = Me.Text
            'フォームタイトルに工事名を表示
            Me.Text = Me.Text & GetFileInfoString()

            'メニュー画像の設定
            InitMnu()

            'ツールバー画像の設定
            InitTlb()

            'シート用パネルの設定
            InitPnlSheet()

            'コンバート日付データをDBへ書き込む
            Using ConvertDB As New ConvertErrorDate
                ' The converter receives the customer ID before it is asked to convert this table,
                ' and the Using block disposes of it before the table is read below.
                ConvertDB.CustID = CustID
                ConvertDB.ConvertDate(tblName_tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA)
            End Using

            '保存されている申請区分をコントロールに表示
            If LoadKyokaHyoshiEtsuranHukaData() = False Then
                ' A failed read is reported but does not close the form. The check boxes then keep
                ' their designer state, and the form stays editable and can still be saved.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '最初のオプションをフォーカスを当てる
            chkKeikan.Select()

            'Form Loadフラグをクリア 
            bLoad = False

        Catch ex As Exception
            ' Any exception ends loading with a message and closes the form. Clearing bLoad here
            ' keeps later clicks counting as edits and lets Resize center the sheet.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Closing here raises FormClosing, which does not prompt, because bEdit cannot have
            ' become True while bLoad was set.
            Me.Close()
            Exit Sub
        End Try

    End Sub

    '-----------------------------------------------------------------------
    'フォームのリサイズ処理 
    '-----------------------------------------------------------------------
    Private Sub frmKyokaHyoshi_Etsuranhuka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Runs on every size change after load, including restore from maximized. Only positions
        ' are recomputed here; the sheet and shadow sizes set by InitPnlSheet are left as they
        ' are.
        Try

            'アイコン化されている場合は中央寄せは行わない  
            If Me.WindowState = FormWindowState.Minimized Then Exit Sub
            'Form Load中の場合は中央寄せは行わない 
            If bLoad = True Then Exit Sub

            'スクロールバーを非表示にする 
            pnlBase.AutoScroll = False

            '操作パネルを中央に移動する（移動のみ、リサイズによる大きさの変更は行わない） 
            With pnlSheet

                ' Each axis is centered only when the base has more than 40 pixels to spare, and
                ' otherwise it is pinned at 20. Example: a base of 1000 by 600 with a sheet of 800
                ' by 700 gives Left = (1000 - 800) \ 2 = 100, and because 600 is not above 740,
                ' Top = 20.
                If pnlBase.Width > .Width + 40 Then
                    ' The backslash is integer division, so an odd remainder rounds down: a base
                    ' width of 1001 with a sheet of 800 also gives 100.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' When exactly one axis is pinned at 20, the centered axis is moved 8 pixels
                ' toward the origin, and when both are pinned the sheet goes to 10,10. Continuing
                ' the example, Left 100 with Top 20 becomes Left 92.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

                ' The shadow panel follows at a fixed offset of 10 right and 10 down, so in the
                ' example it lands at 102,30.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With

            'スクロールバーを表示する 
            pnlBase.AutoScroll = True

        Catch ex As Exception
            ' Any layout exception is dropped, so a resize never shows an error to the user.
            Exit Sub
        End Try

    End Sub

    '-----------------------------------------------------------------------
    'フォームを閉じる時の処理
    '-----------------------------------------------------------------------
    Private Sub frmKyokaHyoshi_Etsuranhuka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '編集されている時は保存するか調べる
        If bEdit = True Then

            Dim Ret As System.Windows.Forms.DialogResult
            ' Yes saves and then closes, No closes and discards the edits, and Cancel or a failed
            ' save keeps the form open.
            Ret = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ret = System.Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveData() = False Then e.Cancel = True
            ElseIf Ret = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If

        End If

    End Sub

#End Region


#Region " データベース操作処理 "

    '-----------------------------------------------------------------------
    '工事関連データを保存する
    '-----------------------------------------------------------------------
    Private Function SaveKyokaHyoshiEtsuranHukaData() As Boolean

        ' Returns True only after the row is written and the connection and lock are released.
        ' Every failure path releases the lock and restores the cursor before returning False, and
        ' SaveData shows the message.
        Try

            ' Records whether a new row was started, which decides below whether InetCheckDate is
            ' written.
            Dim bNewRec As Boolean

            'カーソルを砂時計にする 
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '処理するDBへのパスを現在のフォルダに設定する 
            gstrDataPath = DataFolderPath

            'DB更新の許可が出るまで待つ
            Dim WaitCnt As Long = LockPrefCustomMDB()
            ' A lock result of zero or less counts as not granted. The user may retry as often as
            ' wanted, and Cancel still calls the unlock routine before returning False.
            If WaitCnt <= 0 Then
                Dim Ret As System.Windows.Forms.DialogResult
                Do
                    Ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Ret <> System.Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        SaveKyokaHyoshiEtsuranHukaData = False
                        Exit Function
                    End If
                    WaitCnt = LockPrefCustomMDB()
                Loop While WaitCnt <= 0
            End If

            '現在のデータベースを開く 
            If OpenDBPrefCustom() = False Then
                ' The lock taken above is released here too, as on every exit after the lock call.
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveKyokaHyoshiEtsuranHukaData = False
                Exit Function
            End If

            '工事情報を保存するレコードセットを取得する 
            Dim rs As New ADODB.Recordset

            'データファイルIDを取得する
            Dim lngDataFileID As Double = GetDataFileID()

            '許可ID・データファイルIDもしくは受付ID・データファイルIDが取得されている場合
            If UseID = 1 Or UseID = 2 Then
                'データを調べる
                rs.Open("SELECT * FROM " & tblName_tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA & _
                        MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                        CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'DBを閉じる  
                CloseDBPrefCustom()
                ' Only UseID values 1 and 2 lead to a query. Any other value ends the save with
                ' False without touching the table.
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveKyokaHyoshiEtsuranHukaData = False
                Exit Function
            End If
            '既にデータがあるか調べる 
            If (rs.BOF = False And rs.EOF = False) Then
                '既に登録データが存在する時はフラグをFalseに 
                bNewRec = False
                ' The query appends AND disabled = 0 to the WHERE section built from the data file
                ' ID string, so only active rows match. It is opened with an optimistic lock so
                ' the row can be changed, and when a row exists it is overwritten in place rather
                ' than duplicated.
                rs.MoveFirst()
            Else
                '登録データが存在しない時はフラグをTrueに 
                bNewRec = True
                ' With no active row, a new record is started, and every field set below goes into
                ' it.
                rs.AddNew()
            End If

            '各項目をセット
            rs.Update("disabled", 0)
            ' The customer ID is also rewritten on each save, so a reused row takes whatever ID
            ' the form currently holds.
            rs.Update("CustomerID", CustID)
            'データファイルIDをセットする
            If UseID = 1 Then
                ' UseID 1 stores the numeric and string data file IDs in the plain columns, and
                ' UseID 2 stores them in the _KY columns. The other pair of columns is not
                ' written.
                rs.Update("DataFileID", lngDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", lngDataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                'DBを閉じる 
                CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveKyokaHyoshiEtsuranHukaData = False
                Exit Function
            End If

            '各項目をセット
            SaveCheckState(rs, tFld_Keikan, chkKeikan.Checked)                       '経管
            ' One SaveCheckState call per document column, nineteen in all, matching the load list
            ' field for field; a column missing here keeps its old value.
            SaveCheckState(rs, tFld_Keikan_Betsu, chkKeikan_Betsu.Checked)           '経管一覧表
            SaveCheckState(rs, tFld_Sennin, chkSennin.Checked)                       '専任
            SaveCheckState(rs, tFld_Sennin_Syosyo, chkSennin_Syosyo.Checked)         '専任一覧表
            SaveCheckState(rs, tFld_Jitsumu, chkJitsumu.Checked)                     '実務経験
            SaveCheckState(rs, tFld_Shido, chkShido.Checked)                         '指導監督的実務経験証明書
            SaveCheckState(rs, tFld_Kokka, chkKokka.Checked)                         '国家資格者
            SaveCheckState(rs, tFld_Shinseisya, chkShinseisya.Checked)               '許可申請者の調書
            SaveCheckState(rs, tFld_Shiyonin, chkShiyonin.Checked)                   '使用人の略歴書
            SaveCheckState(rs, tFld_Tokijiko_Koken, chkTokijiko_Koken.Checked)       '登事項証明書(後見人)
            SaveCheckState(rs, tFld_ShityosonSyomei, chkShityosonSyomei.Checked)     '市町村問い合わせ
            SaveCheckState(rs, tFld_Kabunushi, chkKabunushi.Checked)                 '株主
            SaveCheckState(rs, tFld_SyogyoTokibo, chkSyogyoTokibo.Checked)           '商業登記
            SaveCheckState(rs, tFld_Tokijiko_Dairi, chkTokijiko_Dairi.Checked)       '登記事項証明書(法定代理人)
            SaveCheckState(rs, tFld_Nozei, chkNozei.Checked)                         '納税証明書
            SaveCheckState(rs, tFld_OfficeMap, chkOfficeMap.Checked)                 '営業所マップ
            SaveCheckState(rs, tFld_OfficePhoto, chkOfficePhoto.Checked)             '営業所写真
            SaveCheckState(rs, tFld_Ininjyo, chkIninjyo.Checked)                     '委任状
            SaveCheckState(rs, tFld_Doc7no3, chkDoc7no3.Checked)                     '社会保険の加入状況確認資料(様式第７号の３確認資料)


            ' The update timestamp comes from the local clock and is written on every successful
            ' save, whether the row is new or existing.
            rs.Update(tFld_RecordUpdate, Now())

            ' InetCheckDate is set to a database null only for a newly created row, so saving an
            ' existing row never clears the date already stored there.
            If bNewRec = True Then
                rs.Update(tFld_InetCheckDate, DBNull.Value)
            End If

            'Recordsetを閉じる 
            rs.Close()

            'DBを閉じる 
            CloseDBPrefCustom()
            ' The lock is released only after the connection is closed, in the same order as in
            ' the read and in both exception paths.
            Call UnLockPrefCustomMDB()
            '処理が終了したらカーソルを元に戻す
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' This point is reached only if every step above ran without an exception.
            SaveKyokaHyoshiEtsuranHukaData = True

        Catch ex As Exception
            ' Any exception closes the connection and releases the lock before returning False, so
            ' the database is not left locked after a failed save.
            CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaHyoshiEtsuranHukaData = False
            Exit Function
        End Try

    End Function

    '-----------------------------------------------------------------------
    '工事関連データを読む 
    '-----------------------------------------------------------------------
    Private Function LoadKyokaHyoshiEtsuranHukaData() As Boolean

        ' Mirrors the save routine step for step, but opens the recordset read-only and writes
        ' nothing. It returns True even when no row exists, and in that case the check boxes are
        ' left unchanged.
        Try

            'カーソルを待機状態にする
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '処理するDBへのパスを現在のフォルダに設定する 
            gstrDataPath = DataFolderPath

            'DBへのアクセス許可が出るまで待つ 
            Dim WaitCnt As Long = LockPrefCustomMDB()
            ' Same lock wait and retry dialog as the save, titled for reading; Cancel makes the
            ' Load handler show its read warning.
            If WaitCnt <= 0 Then
                Dim Ret As System.Windows.Forms.DialogResult
                Do
                    Ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Ret <> System.Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        LoadKyokaHyoshiEtsuranHukaData = False
                        Exit Function
                    End If
                    WaitCnt = LockPrefCustomMDB()
                Loop While WaitCnt <= 0
            End If

            'データベースを開く 
            If OpenDBPrefCustom() = False Then
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadKyokaHyoshiEtsuranHukaData = False
                Exit Function
            End If

            '工事情報を保存しているレコードセットを取得する 
            Dim rs As New ADODB.Recordset

            'データファイルIDを取得する
            Dim lngDataFileID As Double = GetDataFileID()

            '許可ID・データファイルIDもしくは受付ID・データファイルIDが取得されている場合
            If UseID = 1 Or UseID = 2 Then
                'データを調べる
                rs.Open("SELECT * FROM " & tblName_tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA & _
                        MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                        CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                'DBを閉じる 
                CloseDBPrefCustom()
                ' With a UseID other than 1 or 2, nothing is queried and the read returns False,
                ' which makes the Load handler show its warning.
                Call UnLockPrefCustomMDB()
                '処理が終了したらカーソルを元に戻す 
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadKyokaHyoshiEtsuranHukaData = False
                Exit Function
            End If

            ''DBがある時だけ読込処理を行う 
            If (rs.BOF = False And rs.EOF = False) Then

                ' Each check box takes its value from LoadCheckState for the column of the same
                ' stem. Because bLoad is still True during Load, these assignments raise
                ' CheckedChanged without setting bEdit.
                rs.MoveFirst()
                chkKeikan.Checked = LoadCheckState(rs, tFld_Keikan)   '経管
                chkKeikan_Betsu.Checked = LoadCheckState(rs, tFld_Keikan_Betsu) '経管一覧表
                chkSennin.Checked = LoadCheckState(rs, tFld_Sennin)   '専任
                chkSennin_Syosyo.Checked = LoadCheckState(rs, tFld_Sennin_Syosyo) '専任一覧表
                chkJitsumu.Checked = LoadCheckState(rs, tFld_Jitsumu)   '実務経験
                chkShido.Checked = LoadCheckState(rs, tFld_Shido)   '指導監督的実務経験証明書
                chkKokka.Checked = LoadCheckState(rs, tFld_Kokka)   '国家資格者
                chkShinseisya.Checked = LoadCheckState(rs, tFld_Shinseisya)   '許可申請者の調書
                chkShiyonin.Checked = LoadCheckState(rs, tFld_Shiyonin)   '使用人の略歴書
                chkTokijiko_Koken.Checked = LoadCheckState(rs, tFld_Tokijiko_Koken)   '登事項証明書(後見人)
                chkShityosonSyomei.Checked = LoadCheckState(rs, tFld_ShityosonSyomei)   '市町村問い合わせ
                chkKabunushi.Checked = LoadCheckState(rs, tFld_Kabunushi)   '株主
                chkSyogyoTokibo.Checked = LoadCheckState(rs, tFld_SyogyoTokibo)   '商業登記
                chkTokijiko_Dairi.Checked = LoadCheckState(rs, tFld_Tokijiko_Dairi)   '登記事項証明書(法定代理人)
                chkNozei.Checked = LoadCheckState(rs, tFld_Nozei)   '納税証明書
                chkOfficeMap.Checked = LoadCheckState(rs, tFld_OfficeMap)   '営業所マップ 
                chkOfficePhoto.Checked = LoadCheckState(rs, tFld_OfficePhoto)   '営業所写真
                chkIninjyo.Checked = LoadCheckState(rs, tFld_Ininjyo)   '委任状
                chkDoc7no3.Checked = LoadCheckState(rs, tFld_Doc7no3)   '社会保険の加入状況確認資料(様式第７号の３確認資料)

            End If

            'Recordsetを閉じる  
            rs.Close()

            'DBを閉じる 
            CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            '処理が終了したらカーソルを元に戻す 
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadKyokaHyoshiEtsuranHukaData = True

        Catch ex As Exception
            ' A read exception is caught here and never reaches the Load handler's Catch, so it
            ' appears as the read warning while the form stays open.
            CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadKyokaHyoshiEtsuranHukaData = False
            Exit Function
        End Try

    End Function


    '-----------------------------------------------------------------------
    '工事関連データを保存する 
    '-----------------------------------------------------------------------
    Private Function SaveData() As Boolean

        ' Defaults to True and becomes False only if the database write fails; the result of
        ' SaveRegFlag is not checked.
        SaveData = True

        '工事データを保存 
        If SaveKyokaHyoshiEtsuranHukaData() = False Then
            ' bEdit stays True on failure, so closing, printing or previewing will offer to save
            ' again.
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
            Exit Function
        End If

        'データ編集フラグをクリア
        bEdit = False

        '申請書関連の全てのレジストリ値を保存する
        Call SaveRegFlag()

    End Function

#End Region

#Region " メニュー・ツールバー関係の処理 "

    ''' <summary>
    ''' Passes the customer ID, this form's name and the fixed value 27 to the applicant input
    ''' routine. The check boxes on this form are not reloaded afterwards.
    ''' </summary>
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        Call mdlInputShinseisha.InputShinseishaData(CustID, Me.Name, 27)
    End Sub

    '閉じるメニューの選択
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, _
                                                                                                tlbBtnExit.Click
        'フォームを閉じる
        Me.Close()
        Exit Sub
    End Sub

    '上書き保存メニューの選択
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, _
                                                                                                tlbBtnSave.Click
        'データ保存 
        SaveData()

    End Sub

    '印刷メニューの処理
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, _
                                                                                                    tlbBtnPrint.Click
        '編集されている時は保存するか調べる
        If bEdit = True Then

            ' Yes saves first and abandons printing if the save fails. No goes on to print without
            ' saving. Cancel returns without printing, and the edits stay pending.
            Dim Ret As DialogResult
            Ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ret = System.Windows.Forms.DialogResult.Yes Then
                'データ保存 
                If SaveData() = False Then Exit Sub
            ElseIf Ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        '印刷
        PrintRootForm = Me
        ' PrintRootForm and PrintCustID are set before PrintPreview is called. Printing and
        ' previewing pass the same title strings and differ only in the first argument, True here
        ' and False for preview.
        PrintCustID = CustID
        Call PrintPreview(True, "*建設業許可申請書　表紙*閲覧不可*", "*建設業許可申請書 表紙*閲覧不可*", False)

    End Sub

    '印刷プレビューメニューの処理
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, _
                                                                                                            tlbBtnPreview.Click
        '編集されている時は保存するか調べる 
        If bEdit = True Then

            Dim Ret As System.Windows.Forms.DialogResult
            Ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ret = System.Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveData() = False Then Exit Sub
            ElseIf Ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        '印刷プレビューを表示 
        PrintRootForm = Me
        PrintCustID = CustID
        ' Same globals and titles as printing, with False as the first argument; the save prompt
        ' above follows the same Yes, No and Cancel rules.
        Call PrintPreview(False, "*建設業許可申請書　表紙*閲覧不可*", "*建設業許可申請書 表紙*閲覧不可*", False)

    End Sub

    'メニュー画像の設定
    Private Sub InitMnu()

        ' Images are looked up by key in frmIcon.imglstMain256. Any exception is swallowed, so
        ' icon setup cannot stop the form from loading.
        Try
            'ファイルメニュー
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")       '上書き保存
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")        '印刷
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")       '印刷プレビュー
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")          '終了
            End With

        Catch ex As Exception
        End Try

    End Sub

    'ツールバー画像の設定
    Private Sub InitTlb()

        ' The toolbar reuses the four image keys of the menu, so each button shows the same icon
        ' as its menu item.
        Try

            With frmIcon.imglstMain256
                'ツールバー
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")           '閉じる
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")        '上書き保存
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")         '印刷 
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")        '印刷プレビュー
            End With

        Catch ex As Exception
        End Try

    End Sub

    'シート用パネルの設定
    Private Sub InitPnlSheet()

        ' Called once from Load while bLoad is True. Maximizing raises Resize, which returns early
        ' during load, so this routine does the first centering itself and also sizes the shadow
        ' panel, which Resize never does.
        pnlBase.Dock = System.Windows.Forms.DockStyle.Fill

        '最大化して表示(位置の修正は、「リサイズ処理」で行う)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        'スクロールバーを非表示にする 
        pnlBase.AutoScroll = False

        '操作パネルを中央に移動する(移動のみ、リサイズによる大きさの変更は行わない)
        With pnlSheet

            ' Same centering rule as the Resize handler, including the 40 pixel margin and the 8
            ' pixel nudge. A change to one should be made in the other, or the sheet will jump on
            ' the first resize.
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
            If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

            ' The shadow takes the sheet's size only here, so it matches the sheet as long as the
            ' sheet is not resized later.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

        End With

        'シートタイトルパネルの設定
        With lblTitle
            ' sDlgTitle was captured before the file info was appended, so the label shows the
            ' form's own caption without it.
            .Text = sDlgTitle 'Form Load時のタイトルを"フォームタイトル"に設定

            '表題を適切な位置へ移動する
            If pnlSheet.Width > .Width Then
                ' The label is centered in the sheet when narrower than it, otherwise placed at
                ' 20. Example: a sheet 800 wide and a label 300 wide give Left = (800 - 300) \ 2 =
                ' 250.
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            ' The vertical position is fixed at 25, and the title backing panel then gets the
            ' label's size, shifted 5 pixels right and 5 down.
            .Top = 25

            '表題背景パネルの設定
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)

        End With

        'スクロールバーを表示する 
        pnlBase.AutoScroll = True

    End Sub

#End Region

#Region " コントロールの入力チェック "

    ''' <summary>
    ''' KeyDown from all nineteen check boxes goes to EnterKeyDown with its event arguments
    ''' unchanged.
    ''' </summary>
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkKeikan.KeyDown, _
                                                                                                                chkKeikan_Betsu.KeyDown, _
                                                                                                                chkSennin.KeyDown, _
                                                                                                                chkSennin_Syosyo.KeyDown, _
                                                                                                                chkJitsumu.KeyDown, _
                                                                                                                chkShido.KeyDown, _
                                                                                                                chkKokka.KeyDown, _
                                                                                                                chkShinseisya.KeyDown, _
                                                                                                                chkShiyonin.KeyDown, _
                                                                                                                chkTokijiko_Koken.KeyDown, _
                                                                                                                chkShityosonSyomei.KeyDown, _
                                                                                                                chkKabunushi.KeyDown, _
                                                                                                                chkSyogyoTokibo.KeyDown, _
                                                                                                                chkTokijiko_Dairi.KeyDown, _
                                                                                                                chkNozei.KeyDown, _
                                                                                                                chkOfficeMap.KeyDown, _
                                                                                                                chkOfficePhoto.KeyDown, _
                                                                                                                chkIninjyo.KeyDown, _
                                                                                                                chkDoc7no3.KeyDown

        'チェックボックスのキー入力チェック
        EnterKeyDown(e)

    End Sub

    ''' <summary>
    ''' One handler covers all nineteen check boxes. A change sets bEdit only when bLoad is False,
    ''' so values filled in during Load are not edits, while any later change, by the user or by
    ''' code, is.
    ''' </summary>
    Private Sub chkShinseiKubun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                                                                                        chkKeikan.CheckedChanged, _
                                                                                                        chkKeikan_Betsu.CheckedChanged, _
                                                                                                        chkSennin.CheckedChanged, _
                                                                                                        chkSennin_Syosyo.CheckedChanged, _
                                                                                                        chkJitsumu.CheckedChanged, _
                                                                                                        chkShido.CheckedChanged, _
                                                                                                        chkKokka.CheckedChanged, _
                                                                                                        chkShinseisya.CheckedChanged, _
                                                                                                        chkShiyonin.CheckedChanged, _
                                                                                                        chkTokijiko_Koken.CheckedChanged, _
                                                                                                        chkShityosonSyomei.CheckedChanged, _
                                                                                                        chkKabunushi.CheckedChanged, _
                                                                                                        chkSyogyoTokibo.CheckedChanged, _
                                                                                                        chkTokijiko_Dairi.CheckedChanged, _
                                                                                                        chkNozei.CheckedChanged, _
                                                                                                        chkOfficeMap.CheckedChanged, _
                                                                                                        chkOfficePhoto.CheckedChanged, _
                                                                                                        chkIninjyo.CheckedChanged, _
                                                                                                        chkDoc7no3.CheckedChanged

        If bLoad = False Then
            '編集されているフラグを設定
            bEdit = True
        End If

    End Sub

#End Region


End Class
