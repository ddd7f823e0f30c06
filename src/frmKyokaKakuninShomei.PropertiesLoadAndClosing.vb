' Sets up, loads and closes the permit confirmation form, which receives a customer ID and a
' prefecture code through write-only properties and column codes through GetColCode, all before it
' loads. The Load handler resets the input-state flags, picks minister-permit mode from the
' prefecture code and builds the menus and panels. It then seeds a one-page record array with
' default industry rows, converts stored dates, reads the saved data and shows the first page.
' bLoad stays True for the whole load and is cleared on success or failure. Closing offers to save
' pending edits, and ResizeBegin records the base panel's scroll position.
Option Strict Off
Option Explicit On

Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    '顧客ID/都道府県コード設定
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

    '列コードの取得（フォームロード前に呼ぶ）
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' ReDim ColCode(count) makes count+1 slots because VB array bounds are inclusive, and only
        ' indices 0 to count-1 are filled. If iColCode holds fewer than count items, the exception
        ' is swallowed and ColCode stays partly filled.
        Try
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub


    ' フォームロード処理
    Private Sub frmKyokaKakuninShomei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim formGraphics As Graphics

        Try
            bLoad = True

            bEdit = False       'データ更新フラグOFF
            PressKey = 0        'キー押下状態解除
            bPressTab = False   'Tabキー押下解除
            bPressCellCheck = False     'セルチェックボックス未押下
            bDrag = False       'ドラッグ開始フラグ未設定
            bUsedF4 = False     'F4キー未使用

            '大臣許可の場合
            Select Case PrefCode
                ' The range is inclusive, so a code of 105 sets minister mode and a code of 12
                ' does not.
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            ' フォームの高さがディスプレイの高さを超えていれば、調整する
            '================================================
            Dim desktopRect As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' This only shrinks a form taller than the primary screen's working area and never
            ' makes it taller.
            If Me.Height > desktopRect.Height Then Me.Height = desktopRect.Height

            ' The plain title is kept in sDlgTitle before the file information is appended, so the
            ' base title stays available.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            '各種パネル・メニューの初期化
            '=============================
            Call InitMnu()
            Call InitTlb()
            Call InitContMnu()
            Call InitCboKakuninShomei()
            Call InitPnlSheet()

            Call InitCboPrtSubmitDate(cboPrtShinseiDate)
            chkPrintRyakugo.Checked = False      ' 印刷略号）　チェックOFF
            chkWithRound.Checked = False        ' 印刷丸数字）　チェックOFF
            chkWithRound.Enabled = False        ' 印刷丸数字）　無効

            CurrentPage = 1 'ページ番号「1」

            PageRow = 4                                 '１ページの行数

            '初期設定マスクタ格納
            With DefaultKyokaGyoshuRec
                ' Every industry field starts at 2. This record is the template copied into each
                ' row of each page.
                .iMinCode = 0
                .dPmtDate = Nothing
                .sPmtType = ""
                .sPmtYear = ""
                .sPmtNo = ""
                .iDoboku = 2
                .iKenchiku = 2
                .iDaiku = 2
                .iSakan = 2
                .iTobiDoko = 2
                .iIshi = 2
                .iYane = 2
                .iDenki = 2
                .iKan = 2
                .iTile = 2
                .iKoKozobutsu = 2
                .iTekkin = 2
                .iHoso = 2
                .iShunsetsu = 2
                .iBankin = 2
                .iGlass = 2
                .iToso = 2
                .iBosui = 2
                .iNaiso = 2
                .iKikaiKigu = 2
                .iNetsuZetsuen = 2
                .iDenkiTsushin = 2
                .iZoen = 2
                .iSakusei = 2
                .iTategu = 2
                .iSuido = 2
                .iShobo = 2
                .iSeiso = 2
                .iKaitai = 2
            End With

            '許可業種グリッドの行を追加
            '***************
            For i = 1 To PageRow
                ' One grid row is added for each record on a page, so PageRow (4) rows are shown.
                dgvKyokaGyoshuData.Rows.Add()
            Next

            '申請書類マスタ初期化（1ページ目からスタート）
            CurrentMaxPage = 1
            ' With CurrentMaxPage = 1 this makes indices 0 and 1, and page 1 lives at index
            ' CurrentMaxPage - 1 = 0.
            ReDim KyokaKakuninShomeiPageRec(CurrentMaxPage)
            With KyokaKakuninShomeiPageRec(CurrentMaxPage - 1)
                .dSubmitDate = Nothing  '申請日初期化

                ' As above, PageRow = 4 gives slots 0 to 4, and only 0 to 3 are filled with the
                ' default record.
                ReDim .KyokaGyoshuData(PageRow)
                '業種ボード配列初期化
                For i = 0 To PageRow - 1
                    .KyokaGyoshuData(i) = DefaultKyokaGyoshuRec
                Next

            End With

            '許可日付データ取得
            bExistGyoshu = LoadPermitDateRec()

            formGraphics = Me.CreateGraphics

            ' Above 96 DPI, txtNeedNum moves 20 pixels right for prefecture code 12 and 10 pixels
            ' left for every other code.
            If formGraphics.DpiY > 96 Then
                Select Case PrefCode
                    Case Is = 12
                        txtNeedNum.Left = txtNeedNum.Left + 20
                    Case Else
                        txtNeedNum.Left = txtNeedNum.Left - 10
                End Select
            End If
            formGraphics.Dispose()

            '旧システムのデータを暫定変換
            '----------------------------
            Using convDate As New ConvertErrorDate()
                ' CustID must be set before converting, because both tables are converted for that
                ' customer, and Using disposes the converter afterwards.
                convDate.CustID = CustID
                convDate.ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_MAIN)
                convDate.ConvertDate(tblName_KYOKA_KAKUNINSHOMEI_SUB)
            End Using

            '作成書類項目のデータ読込
            If Not LoadMakePaperData() Then
                ' A failed read only shows a warning, and loading carries on with whatever data is
                ' present.
                MessageBox.Show("作成書類のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '許可業種データ読込
            If Not LoadKyokaGyoshuData() Then
                MessageBox.Show("許可業種のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            dgvKyokaGyoshuData.CurrentCell = Nothing

            '許可業種データチェック
            '----------------------
            If Not CheckInputKyokaGyoshuData() Then
                ' The scheduled application date is registered only when the industry data fails
                ' the check and permit-date records were found earlier.
                If bExistGyoshu Then
                    '申請予定日の設定
                    Call RegistPermitDateRecData(True)
                End If
            End If

            '操作ボタンの状態設定
            SetViewFuncStatus()

            'ページ編集項目の状態設定
            SetPageEditFuncStatus()

            '現在ページのデータ表示
            Call ShowCurrentPageData()

            ' The submit-date example label is filled only after the print settings load, since it
            ' uses the combo box's selected index.
            If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) = True Then
                Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            txtSubmitDate.Select()
            ' bLoad is cleared only after every step, so handlers that check it can skip work
            ' caused by the initial setup.
            bLoad = False

        Catch ex As Exception
            ' bLoad is cleared here too, because the form closes after the error message.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & vbCrLf & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

    ' フォームクローズ処理
    Private Sub frmKyokaKakuninShomei_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Ending the edit commits a value still being typed in the grid before the save prompt is
        ' decided.
        dgvKyokaGyoshuData.EndEdit()    '編集状態解除

        If bEdit Then
            ' Yes saves and closes, No closes without saving, Cancel or a failed save keeps the
            ' form open.
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    'データ保存処理
                    If SaveData() = False Then e.Cancel = True
                ' No lets the close go ahead without saving.
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub

    ' リサイズ
    Private Sub frmKyokaKakuninShomei_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' The scroll position is saved when resizing begins, so the view can be put back after the
        ' panel changes size.
        CurrentPoint = pnlBase.AutoScrollPosition   ' 最も左上に表示されている座標を取得
    End Sub

End Class
