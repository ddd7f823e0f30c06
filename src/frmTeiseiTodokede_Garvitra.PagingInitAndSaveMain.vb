' Runs a multi-page correction-notice sheet. It moves between pages, enables or disables menu and
' toolbar commands to match page position, page count and grid focus, lays out the sheet, grid and
' icons at startup, and writes the main record to the database. ChangePage saves the page being
' left, clamps CurrentPage into 1..CurrentMaxPage, then refreshes the title and navigation
' controls before redrawing. CurrentPage, CurrentMaxPage, ColCode, MaxColNum and DgvWidth are form
' state shared by these methods and by the page save and display routines. GetColCode has to run
' before InitdgvTeiseiJiko, which builds one grid column per stored code.
Partial Public Class frmTeiseiTodokede_Garvitra
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '   ページ変更
    '
    '   戻り値
    '       なし
    '-------------------------------------------------------------------------------
    Private Sub ChangePage(ByVal iViewMode As Integer)
        ' Saving runs before CurrentPage is touched, so the save sees the page that is being left,
        ' not the one being moved to.
        Try
            'データ保存
            SaveCurrentPageData()

            'ページ設定を行う
            Select Case iViewMode
                ' Any mode other than 0 to 3 leaves CurrentPage as it was, but the page is still
                ' saved, the controls refreshed and the data redrawn.
                Case 0              '先頭ページ表示
                    CurrentPage = 1
                Case 1              '前ページ表示
                    CurrentPage = CurrentPage - 1
                    ' Moving back from page 1 gives 0, which is clamped back to 1, so the first
                    ' page is simply redrawn.
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If
                Case 2              '次ページ表示
                    CurrentPage = CurrentPage + 1
                    ' Example: on page 3 of 3, next gives 4, which is clamped to 3; the last page
                    ' is redrawn and no page past CurrentMaxPage is ever shown.
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If
                Case 3              '最終ページ表示
                    CurrentPage = CurrentMaxPage
            End Select

            '表示業務状態の設定
            SetViewFuncStatus()

            'データ表示
            ShowCurrentPageData()
        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   表示機能状態の設定
    '
    '   戻り値
    '       なし
    '-------------------------------------------------------------------------------
    Private Sub SetViewFuncStatus()

        Try

            'タイトルを設定
            With lblTitle
                ' The "(n ページ/m ページ)" suffix is added only when there are two or more pages; a
                ' single page, or none, shows the bare title.
                If CurrentMaxPage <= 1 Then
                    .Text = sDlgTitle
                Else
                    .Text = sDlgTitle & "（" & CurrentPage & "ページ/" & CurrentMaxPage & "ページ）"
                End If

                ' The label is centered over the sheet. With a sheet 800 wide and a label 300
                ' wide, Left is (800 - 300) \ 2 = 250; a label as wide as the sheet or wider is
                ' pinned at 20.
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25

                ' The backing panel takes the label's size and sits 5 pixels right of it and 5
                ' pixels below it.
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            'ページ移動メニューの使用可否
            mnuView.Enabled = True
            ' The view menu was re-enabled just above on every call, so a menu switched off while
            ' there was one page comes back once more pages exist.
            If CurrentPage <= 1 Then        '1ページの場合　先頭･前を無効
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False

                If CurrentMaxPage > 1 Then  '2ページ以上なら次･最終を有効
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False

                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else                        'データが無い場合
                    ' With one page or none, the whole view menu is disabled instead of its four
                    ' items, so those items keep their earlier state but cannot be reached through
                    ' the disabled parent.
                    mnuView.Enabled = False

                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else                            '先頭･前を有効
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True
                ' From page 2 onward first and previous are on. Next and last depend on
                ' CurrentPage being below CurrentMaxPage: page 2 of 3 enables them, page 3 of 3
                ' disables them.
                If CurrentPage < CurrentMaxPage Then    '最終ページより前なら次･最終を有効
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else                                    '最終ページなら次･最終を無効
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   ページ編集機能状態の設定
    '
    '   戻り値
    '       なし
    '-------------------------------------------------------------------------------
    Private Sub SetPageEditFuncStatus()


        Try
            ' Branches are checked in order, so one page or none always allows insert and add and
            ' never delete. DefMaxPage is compared only once there are two or more pages.
            If CurrentMaxPage <= 1 Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False
            ElseIf CurrentMaxPage < DefMaxPage Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            Else
                mnuPEditInsertPage.Enabled = False
                tlbBtnInsertPage.Enabled = False
                mnuPEditAddPage.Enabled = False
                tlbBtnAddPage.Enabled = False
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   テキスト編集機能状態の設定
    '
    '   戻り値
    '       なし
    '-------------------------------------------------------------------------------
    Private Sub SetTextEditFuncStatus()

        Try
            ' Clipboard commands follow grid focus alone, with each menu item and its toolbar
            ' button switched as a pair. The result reflects focus at the moment of the call and
            ' stays as set until the method runs again.
            If dgvTeiseiJiko.Focused Then
                mnuEditCopy.Enabled = True
                tlbBtnCopy.Enabled = True
                mnuEditCut.Enabled = True
                tlbBtnCut.Enabled = True
                mnuEditPaste.Enabled = True
                tlbBtnPaste.Enabled = True
                mnuEditDelete.Enabled = True
                tlbBtnDelete.Enabled = True
            Else
                mnuEditCopy.Enabled = False
                tlbBtnCopy.Enabled = False
                mnuEditCut.Enabled = False
                tlbBtnCut.Enabled = False
                mnuEditPaste.Enabled = False
                tlbBtnPaste.Enabled = False
                mnuEditDelete.Enabled = False
                tlbBtnDelete.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    '------------------------------------------------------------------------------
    '　共通メニューの初期化
    '------------------------------------------------------------------------------
    Private Sub InitMnu()

        Try
            ' Icons come from the shared image list by key. InitTlb and InitContMnu use the same
            ' keys, so a command shows the same picture in the menu, toolbar and context menu.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")        'ファイル保存
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")         '印刷
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")       '印刷プレビュー
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")           '保存して終了

                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")             '切り取り
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")           'コピー
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")         '貼り付け
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")          '削除

                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
            End With
        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　共通ツールバーの初期化
    '-------------------------------------------------------------------------------
    Private Sub InitTlb()

        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")

                tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")

                tlbBtnViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                tlbBtnViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                tlbBtnViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                tlbBtnViewLastPage.Image = .Images("IDM_MNUVIEWLAST")

                tlbBtnInsertPage.Image = .Images("IDM_MNUINSPAGE")
                tlbBtnAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                tlbBtnDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
            End With
        Catch ex As Exception

        End Try
    End Sub

    '------------------------------------------------------------------------------
    '　共通メニューの初期化
    '------------------------------------------------------------------------------
    Private Sub InitContMnu()

        Try
            With frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")             '切り取り
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")           'コピー
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")         '貼り付け
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")          '削除
            End With

        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　シートパネルを初期化する
    '-------------------------------------------------------------------------------
    Private Sub InitPnlSheet()
        '--------------------------------------------
        '   シートパネル init
        '--------------------------------------------
        pnlBase.Dock = DockStyle.Fill               'ベースパネルをフォームサイズに合わせる
        ' The form is maximized before any measuring, so the base panel, docked to fill, already
        ' has its final size when the sheet is centered.
        Me.WindowState = FormWindowState.Maximized
        ' Auto-scrolling stays off while the sheet is placed. It is turned back on at the end,
        ' once positions are fixed, so the base can scroll to a sheet larger than itself.
        pnlBase.AutoScroll = False

        With pnlSheet
            ' Centering needs a 40-pixel margin. A base 1200 wide with a sheet 800 wide passes
            ' (1200 > 840), giving Left = (1200 - 800) \ 2 = 200; a base only 830 wide pins the
            ' sheet at 20.
            If pnlBase.Width > .Width + 40 Then     'ベースが大きい時水平中央に
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > .Height + 40 Then   '垂直中央に
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            ' When exactly one axis was pinned at 20, the centered axis moves 8 pixels back. When
            ' both axes were pinned, the sheet moves to 10,10 instead.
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
            '位置決定
            pnlShadow.Size = .Size
            ' The shadow panel copies the sheet's size and sits 10 pixels right of it and 10
            ' pixels below it.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With
        'タイトルを設定
        With lblTitle
            ' Same title placement rule as SetViewFuncStatus, but without the page suffix, since
            ' paging has not been set up here.
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True

    End Sub

    '-----------------------------------------------------------------------------------
    '   帳票一覧テーブルを初期化する
    '
    '   戻り値
    '       なし
    '
    '-----------------------------------------------------------------------------------
    Private Sub InitdgvTeiseiJiko()

        Dim i As Integer
        Dim col As DataGridViewTextBoxColumn
        Dim g As Graphics

        Try
            ' Columns are built from ColCode, so GetColCode must already have set ColCode and
            ' MaxColNum. With MaxColNum at 0, the loop adds no columns.
            Cursor.Current = Cursors.WaitCursor
            dgvTeiseiJiko.AutoGenerateColumns = False    '列自動生成を避ける
            dgvTeiseiJiko.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvTeiseiJiko.ColumnHeadersHeight = 30
            dgvTeiseiJiko.AllowUserToResizeColumns = False  '列幅変更を不許可
            dgvTeiseiJiko.AllowUserToDeleteRows = False      '列削除を不許可

            '------  列スタイルの初期化  ------
            dgvTeiseiJiko.RowHeadersVisible = False
            ' Header visual styles are turned off so that the black grid color and the single
            ' header borders set here are actually drawn.
            dgvTeiseiJiko.EnableHeadersVisualStyles = False
            dgvTeiseiJiko.GridColor = Color.Black    'DataGridViewの罫線の色を変更
            dgvTeiseiJiko.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            dgvTeiseiJiko.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

            dgvTeiseiJiko.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            dgvTeiseiJiko.ScrollBars = ScrollBars.None

            '------   各列のスタイル初期化  ------
            For i = 0 To MaxColNum - 1

                col = New DataGridViewTextBoxColumn()
                With col
                    ' The column code, as a string, serves as both the column name and its data
                    ' property name. The header text and the 96-DPI base width come from the
                    ' lookup functions.
                    .DataPropertyName = CStr(ColCode(i))
                    .Name = CStr(ColCode(i))
                    .HeaderText = GetTeiseiTodokedeColName(ColCode(i))
                    .Width = GetTeiseiTodokedeColWidth(ColCode(i))
                    .SortMode = DataGridViewColumnSortMode.NotSortable   'ソート不能
                    ' Only code 1 is centered; every other code is left-aligned.
                    If ColCode(i) = 1 Then                                  '選択
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '中央
                    Else
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft   '左寄り
                    End If
                End With
                dgvTeiseiJiko.Columns.Add(col)
                '列幅の不変モードに設定
                dgvTeiseiJiko.Columns(dgvTeiseiJiko.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
            Next

            ' Five blank rows are added before DPI scaling, so the loop below scales each of them.
            ' The scaled RowTemplate height applies to rows added later.
            dgvTeiseiJiko.Rows.Add(5)

            With dgvTeiseiJiko
                '------   セルのサイズ設定  ------
                g = CreateGraphics()

                ' Sizes are treated as 96-DPI values. At 144 DPI the factor is 1.5, so a 22-pixel
                ' row becomes 33 and a 100-pixel column becomes 150.
                .RowTemplate.Height = CInt(.RowTemplate.Height * (g.DpiY / 96))

                For i = 0 To .Rows.Count - 1
                    .Rows(i).Height = CInt(.Rows(i).Height * (g.DpiY / 96))
                Next
                For i = 0 To .Columns.Count - 1
                    .Columns(i).Width = CInt(.Columns(i).Width * (g.DpiX / 96))
                Next
                g.Dispose()

                '帳票一覧テーブル幅を調べる
                DgvWidth = .RowHeadersWidth                     '行ヘッダ
                ' The width sum runs after scaling, so DgvWidth is in the screen's pixels. Hidden
                ' columns are skipped, and the sum starts from RowHeadersWidth.
                For i = 0 To .Columns.Count - 1                 '表示されて列の幅
                    If .Columns(i).Visible = True Then
                        DgvWidth = DgvWidth + .Columns(i).Width
                    End If
                Next
                DgvWidth = DgvWidth + 20                        'バーの幅
            End With
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    '------------------------------------------------------------------------------
    '　共通役職コンボボックスの初期化
    '------------------------------------------------------------------------------
    Public Sub InitCboPost()

        '   頻用役職コンボボックス init
        On Error Resume Next
        ' Under On Error Resume Next, a failing step is skipped and the rest still runs, so the
        ' combo gets its style and size even if loading fails. Error handling is reset before
        ' leaving.
        cboUsualPost.DropDownStyle = ComboBoxStyle.DropDown
        cboUsualPost.MaxDropDownItems = 16

        ' The list is filled by LoadShokumeiMasterData. The DropDown style set above also lets the
        ' user type a value that is not in the list.
        LoadShokumeiMasterData(cboUsualPost)
        On Error GoTo 0

    End Sub

    '------------------------------------------------------------------------------------
    '   パラメータで渡したカラムコード配列(iColCode)を内部カラムコード配列にコピーする
    '   
    '   引数　iColCode()   ：カラムコード
    '   　　　count        ：コード数
    '   
    '   戻り値　なし
    '   
    '------------------------------------------------------------------------------------
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Dim i As Integer
        Try
            ' MaxColNum is set before copying. If iColCode has fewer than count entries, the copy
            ' stops at the first missing index, the error is swallowed, and MaxColNum still holds
            ' count.
            MaxColNum = count
            ' ReDim takes an upper bound, so ColCode gets count + 1 slots and only indexes 0 to
            ' count - 1 are filled. For example, count 4 copies iColCode(0) through iColCode(3).
            ReDim ColCode(MaxColNum)        '確保する配列数を設定

            For i = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '***************************************************************************************************
    '　機能：訂正届出データ保存実行メインモジュール
    '
    '　戻り値：True：正常終了、False:異常終了
    '***************************************************************************************************
    Private Function SaveTeiseiTodokedeDataMain() As Boolean

        Dim rs As ADODB.Recordset                   'レコードセット

        Dim bAddFlag As Boolean                     '追加フラグ（True:追加 False:更新）

        Dim lngDataFileID As Double
        Dim rcd_SubmitDate As Date                  '提出日

        Dim msgResult As DialogResult               'メッセージボックス選択結果

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The data path is set before the lock and open calls run.
            gstrDataPath = DataFolderPath

            'データベースのロック処理
            If LockPrefCustomMDB() <= 0 Then
                ' If the first lock attempt fails, the user is asked again until a lock succeeds.
                ' Any answer other than OK returns False without opening the database.
                Do
                    msgResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If msgResult <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return (False)
                    End If
                Loop Until LockPrefCustomMDB() > 0
            End If

            'データベースを開く
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコードセット作成
            rs = New ADODB.Recordset

            '挿入・更新する件名データを取得する
            lngDataFileID = GetDataFileID()

            ' Only UseID 1 and 2 are handled; any other value closes the database, releases the
            ' lock and returns False. The query keeps rows with disabled = 0, placed after the
            ' WHERE clause built by MakeWHERESection.
            If (UseID = 1) OrElse (UseID = 2) Then
                '訂正届出データ検索
                Dim SQL As String = "SELECT * FROM t99_TEISEI_TODOKE_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return (False)
            End If

            'データベース挿入・更新準備
            If Not rs.BOF And Not rs.EOF Then
                bAddFlag = False
                rs.MoveFirst()
            Else
                '追加モードでオープン
                bAddFlag = True
                rs.AddNew()
            End If

            '入力データを挿入・更新する
            rs.Update("disabled", 0)

            ' Like the disabled flag just written, each rs.Update(field, value) call assigns one
            ' field on the current record. After AddNew the first such call saves the new row, and
            ' later calls change that same row.
            rs.Update("CustomerID", CustID)
            ' UseID 1 writes the file ID to DataFileID and DataFileIDStr, and UseID 2 writes it to
            ' the _KY pair. The other pair is left as stored.
            If UseID = 1 Then
                rs.Update("DataFileID", lngDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", lngDataFileID)              'ファイルID
                rs.Update("DataFileIDStr_KY", DataFileIDStr)           'ファイルID(文字列)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return (False)
            End If

            'テキストボックスの値を年月日形式で取得
            If (Len(txtSubmitDate.Text) > 0) AndAlso (IsDate2(txtSubmitDate.Text)) Then
                rcd_SubmitDate = CDate2(txtSubmitDate.Text)
                rs.Update(tFld_SubmitDate, rcd_SubmitDate)
            Else
                rs.Update(tFld_SubmitDate, System.DBNull.Value)
            End If

            ' RecordUpdate gets the local time of this save on both inserts and updates.
            rs.Update("RecordUpdate", Now())                           '最終更新日付

            '追加時のみ初期化
            If bAddFlag Then
                ' Only new rows have InetCheckDate nulled; an edited row keeps its stored value.
                rs.Update("InetCheckDate", System.DBNull.Value)         '初期化
            End If

            'レコードセットをクローズ
            rs.Close()

            CloseDBPrefCustom()                                         'ＤＢクローズ

            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            ' Any exception during the save still closes the database and releases the lock before
            ' False is returned, matching the cleanup on the normal path.
            CloseDBPrefCustom()                                         'ＤＢクローズ
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return (False)

        End Try

    End Function


End Class
