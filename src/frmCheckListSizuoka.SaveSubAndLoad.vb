Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every page of CheckListPageData to the sub table and returns True on commit, False on
    ''' cancel or error. All enabled rows are first marked disabled = 1, then reused one per page in
    ''' page, vno order and re-enabled. Pages beyond the existing rows are appended with AddNew, and
    ''' surplus rows stay disabled. A successful save therefore leaves exactly CurrentMaxPage
    ''' enabled rows for this data file, or none when CurrentMaxPage is 0.
    ''' </summary>
    Private Function SaveCheckListDataSub() As Boolean
        Dim i, j, k, iRow As Integer
        Dim bEOF As Boolean
        Dim strTBL As String
        Dim lngRetVal As Long
        Dim dDataFileID As Double
        Dim result As DialogResult
        Dim rsT As ADODB.Recordset
        Dim sqlW As String
        ' Tells the Catch block whether a transaction is open and must be rolled back.
        Dim bTrans As Boolean = False

        Try
            ' The wait cursor is set back to Default on each exit path below, including the error
            ' path.
            Cursor.Current = Cursors.WaitCursor

            'データファイルフォルダー
            gstrDataPath = DataFolderPath

            'データベースロック（Lock）
            lngRetVal = LockPrefCustomMDB()
            ' A non-positive result means the lock was not obtained. The user may retry any number
            ' of times, and Cancel calls UnLockPrefCustomMDB and returns False without touching
            ' the table.
            If lngRetVal <= 0 Then
                Do
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                             "データ保存", _
                                             MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveCheckListDataSub = False
                        Exit Function
                    Else
                        lngRetVal = LockPrefCustomMDB()
                    End If
                Loop While lngRetVal <= 0
            End If

            'データベースオープン
            If OpenDBPrefCustom() = False Then
                ' The lock taken above is released before returning False when the connection
                ' cannot be opened.
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveCheckListDataSub = False
                Exit Function
            End If

            rsT = New ADODB.RecordsetClass

            ' The numeric ID is written into DataFileID or DataFileID_KY for each page, while the
            ' rows themselves are selected by the string DataFileIDStr.
            dDataFileID = GetDataFileID()

            ' Only UseID 1 and 2 have matching ID columns in the write loop, so any other value
            ' closes the connection, unlocks and returns False before reading.
            If UseID = 1 OrElse UseID = 2 Then
                Select Case ViewMode
                    Case enumCheckListViewMode.ViewMode_Shinseisya
                        strTBL = tblName_tKYOKA_CHECKLIST_SHINSEISYA_SUB
                    Case Else
                        strTBL = tblName_tKYOKA_CHECKLIST_TODOKEDESYA_SUB
                End Select
                ' The page, vno ordering fixes which existing row receives which page in the write
                ' loop. Because of the disabled = 0 filter, rows disabled by earlier saves are
                ' never reused. An optimistic lock on a dynamic cursor allows the rows to be
                ' edited in place.
                sqlW = "SELECT * FROM " & strTBL & _
                        MakeWHERESection(DataFileIDStr) & _
                        " AND disabled = 0" & _
                        " ORDER BY page, vno"
                rsT.Open(sqlW, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveCheckListDataSub = False
                Exit Function
            End If

            ' Disabling and rewriting share one transaction, so an error part-way leaves the
            ' previously enabled rows as they were after rollback.
            CNPrefCustom.BeginTrans()
            bTrans = True
            iRow = 0
            bEOF = False
            ' Counts the enabled rows into iRow while marking each one disabled = 1. A row becomes
            ' enabled again only if a page is written into it below.
            If Not rsT.BOF And Not rsT.EOF Then
                rsT.MoveFirst()
                Do Until rsT.EOF
                    iRow += 1
                    rsT.Update("disabled", 1)
                    rsT.MoveNext()
                Loop
                rsT.MoveFirst()
            End If
            ' With no existing rows, bEOF starts True, so every page is appended as a new row.
            If iRow = 0 Then
                bEOF = True
            End If

            If bEOF = True OrElse (Not rsT.BOF And Not rsT.EOF) Then
                If bEOF = False Then
                    rsT.MoveFirst()
                End If
                ' k is the zero-based page index. Example with 2 existing rows and CurrentMaxPage
                ' = 4: pages 1 and 2 overwrite those rows, bEOF is then set, and pages 3 and 4 are
                ' added with AddNew.
                For k = 0 To CurrentMaxPage - 1
                    '追加処理
                    If bEOF = True Then
                        ' Once the reused rows have run out, each further page gets a fresh row.
                        rsT.AddNew()
                    End If
                    rsT.Update("disabled", 0)
                    rsT.Update("CustomerID", CustID)
                    If UseID = 1 Then
                        rsT.Update("DataFileID", dDataFileID)
                        rsT.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        rsT.Update("DataFileID_KY", dDataFileID)
                        rsT.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveCheckListDataSub = False
                        Exit Function
                    End If
                    ' Page numbers in the table are 1-based.
                    rsT.Update("page", k + 1)
                    ' i is not assigned anywhere in this function and keeps its default 0, so
                    ' every page row gets vno = 1 and the rows are told apart by page.
                    rsT.Update("vno", i + 1)
                    With CheckListPageData(k)

                        '経管氏名
                        UpdateData(rsT, tFld_KeikanName, .sKeikanName)
                        '期間（業種）
                        For j = 0 To tFld_Kikan_Gyosyu.Length - 2
                            ' The field-name arrays are read from index 1 (j + 1) while the page
                            ' arrays start at 0. The loop therefore ends at Length - 2 so that j +
                            ' 1 reaches the last field name, and index 0 of the name array is
                            ' never used.
                            UpdateData(rsT, tFld_Kikan_Gyosyu(j + 1), .sKikanGyosyu(j))
                        Next

                        '期間（日付）
                        For j = 0 To tFld_Kikan_Date.Length - 2
                            ' A value that fails IsDate2, or equals the Date default of midnight,
                            ' January 1 of year 1, is stored as NULL, so an unset date never
                            ' reaches the table as a real date.
                            If IsDate2(.dKikanDate(j)) = True AndAlso .dKikanDate(j) <> #12:00:00 AM# Then
                                rsT.Update(tFld_Kikan_Date(j + 1), .dKikanDate(j))
                            Else
                                rsT.Update(tFld_Kikan_Date(j + 1), DBNull.Value)
                            End If
                        Next

                        '期間合計（年・月）
                        For j = 0 To tFld_KikanSUM_Year.Length - 2
                            ' Non-numeric totals, including empty strings, are stored as NULL
                            ' instead of being passed to UpdateData. The year and month columns
                            ' are checked independently.
                            If IsNumeric(.sKikanGokeiY(j)) = True Then
                                UpdateData(rsT, tFld_KikanSUM_Year(j + 1), .sKikanGokeiY(j))
                            Else
                                rsT.Update(tFld_KikanSUM_Year(j + 1), DBNull.Value)
                            End If
                            If IsNumeric(.sKikanGokeiM(j)) = True Then
                                UpdateData(rsT, tFld_KikanSUM_Month(j + 1), .sKikanGokeiM(j))
                            Else
                                rsT.Update(tFld_KikanSUM_Month(j + 1), DBNull.Value)
                            End If
                        Next

                        '専任技術者
                        UpdateData(rsT, tFld_SenninName, .sSenninName)

                        '補佐（財務管理）
                        UpdateData(rsT, tFld_HosaZaiName, .sHosaZaiName)

                        '補佐（労務管理）
                        UpdateData(rsT, tFld_HosaRouName, .sHosaRouName)

                        '補佐（業務運営）
                        UpdateData(rsT, tFld_HosaGyoName, .sHosaGyoName)

                        ' Every written page gets a fresh update time. InetCheckDate is cleared
                        ' only on rows added with AddNew, so reused rows keep their stored value.
                        rsT.Update(tFld_RecordUpdate, Now())
                        If bEOF = True Then
                            rsT.Update(tFld_InetCheckDate, System.DBNull.Value)
                        End If
                        rsT.MoveNext()
                        ' Because i is 0, this fires right after the page that used the last
                        ' existing row (k = iRow - 1), and the following pages are appended.
                        ' Example with iRow = 3: pages k = 0, 1, 2 reuse rows, and k = 3 onward
                        ' use AddNew.
                        If (k * 1 + i) = iRow - 1 Then
                            bEOF = True
                        End If
                    End With
                Next
            End If
            ' bTrans is cleared right after the commit, so an error while closing does not attempt
            ' a rollback of committed work.
            CNPrefCustom.CommitTrans()
            bTrans = False
            rsT.Close()

            CloseDBPrefCustom() 'データベースクローズ

            UnLockPrefCustomMDB()   'データベースロック解除

            Cursor.Current = Cursors.Default

            SaveCheckListDataSub = True

        Catch ex As Exception
            ' Rollback errors are swallowed so that the connection is still closed and the lock
            ' still released. The exception is not rethrown, and the caller only sees False.
            If bTrans Then
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            CloseDBPrefCustom() 'データベースクローズ
            UnLockPrefCustomMDB()   'データベースロック解除
            Cursor.Current = Cursors.Default
            SaveCheckListDataSub = False
        End Try

    End Function

    '**********************************************************************************
    '   処理概要：チェックリストのデータ読込処理（メイン部のデータ）
    '   パラメータ説明：なし
    '   戻り値：True=読込成功、False=読込失敗
    '   備考：
    '**********************************************************************************
    Private Function LoadCheckListDataMain() As Boolean
        ' Copies the first enabled main-table row for this data file into the form controls. The
        ' lock, connection and UseID handling follow the same sequence as SaveCheckListDataSub.
        Dim strTBL As String
        Dim lngRetVal As Long
        Dim dDataFileID As Double
        Dim result As DialogResult
        Dim rsT As ADODB.Recordset
        Dim sqlW As String

        Try
            Cursor.Current = Cursors.WaitCursor

            'データファイルフォルダー
            gstrDataPath = DataFolderPath

            'データベースロック（Lock）
            lngRetVal = LockPrefCustomMDB()
            If lngRetVal <= 0 Then
                Do
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                             "データ読込", _
                                             MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' Cancel returns False before any control is changed.
                    If result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        LoadCheckListDataMain = False
                        Exit Function
                    Else
                        lngRetVal = LockPrefCustomMDB()
                    End If
                Loop While lngRetVal <= 0
            End If

            'データベースオープン
            If OpenDBPrefCustom() = False Then     'データベースオープン
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadCheckListDataMain = False
                Exit Function
            End If

            rsT = New ADODB.RecordsetClass

            dDataFileID = GetDataFileID()

            ' Any UseID other than 1 or 2 returns False without reading, after closing and
            ' unlocking.
            If UseID = 1 OrElse UseID = 2 Then
                Select Case ViewMode
                    Case enumCheckListViewMode.ViewMode_Shinseisya
                        strTBL = tblName_tKYOKA_CHECKLIST_SHINSEISYA_MAIN
                    Case Else
                        strTBL = tblName_tKYOKA_CHECKLIST_TODOKEDESYA_MAIN
                End Select
                sqlW = "SELECT * FROM " & strTBL & _
                        MakeWHERESection(DataFileIDStr) & _
                        " AND disabled = 0" & _
                        " ORDER BY vno"
                ' The values are only copied out, so a read-only cursor is used. Only the first
                ' row is read, so the lowest vno wins when several rows are enabled.
                rsT.Open(sqlW, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadCheckListDataMain = False
                Exit Function
            End If

            ' With no matching row, the controls keep their current values and the function still
            ' returns True.
            If Not rsT.BOF And Not rsT.EOF Then
                rsT.MoveFirst()
                Select Case ViewMode
                    Case enumCheckListViewMode.ViewMode_Shinseisya
                        '建設業の許可
                        chkShinki.Checked = LoadCheckState(rsT, tFld_Shinki)   '新規
                        chkKyokaGaeShinki.Checked = LoadCheckState(rsT, tFld_KyokaGaeShinki)   '許可換新規
                        chkHanTokuShinki.Checked = LoadCheckState(rsT, tFld_HanTokuShinki)   '般特新規
                        chkGyoshuTsuika.Checked = LoadCheckState(rsT, tFld_GyoshuTsuika)   '業種追加
                        chkKoshin.Checked = LoadCheckState(rsT, tFld_Koshin)   '更新
                        chkHanToku_Gyoshu.Checked = LoadCheckState(rsT, tFld_HanToku_Gyoshu)   '般特・業種
                        chkHanToku_Koshin.Checked = LoadCheckState(rsT, tFld_HanToku_Koshin)   '般特・更新
                        chkGyoshu_Koshin.Checked = LoadCheckState(rsT, tFld_Gyoshu_Koshin)   '業種・更新
                        chkHanToku_Gyoshu_Koshin.Checked = LoadCheckState(rsT, tFld_HanToku_Gyoshu_Koshin)   '般特・業種・更新
                        '一般
                        chkDoboku_Han.Checked = LoadCheckState(rsT, tFld_Doboku_Han)    '土木
                        chkKenchiku_Han.Checked = LoadCheckState(rsT, tFld_Kenchiku_Han)    '建築
                        chkDaiku_Han.Checked = LoadCheckState(rsT, tFld_Daiku_Han)    '大工
                        chkSakan_Han.Checked = LoadCheckState(rsT, tFld_Sakan_Han)    '左官
                        chkTobiDoko_Han.Checked = LoadCheckState(rsT, tFld_TobiDoko_Han)    'とび土工
                        chkIshi_Han.Checked = LoadCheckState(rsT, tFld_Ishi_Han)    '石
                        chkYane_Han.Checked = LoadCheckState(rsT, tFld_Yane_Han)    '屋根
                        chkDenki_Han.Checked = LoadCheckState(rsT, tFld_Denki_Han)    '電気
                        chkKan_Han.Checked = LoadCheckState(rsT, tFld_Kan_Han)    '管
                        chkTile_Han.Checked = LoadCheckState(rsT, tFld_Tile_Han)    'タイル
                        chkKoKozobutsu_Han.Checked = LoadCheckState(rsT, tFld_KoKozobutsu_Han)    '鋼構造物
                        chkTekkin_Han.Checked = LoadCheckState(rsT, tFld_Tekkin_Han)    '鉄筋
                        chkHoso_Han.Checked = LoadCheckState(rsT, tFld_Hoso_Han)    '舗装
                        chkShunsetsu_Han.Checked = LoadCheckState(rsT, tFld_Shunsetsu_Han)    'しゅんせつ
                        chkBankin_Han.Checked = LoadCheckState(rsT, tFld_Bankin_Han)    '板金
                        chkGlass_Han.Checked = LoadCheckState(rsT, tFld_Glass_Han)    'ガラス
                        chkToso_Han.Checked = LoadCheckState(rsT, tFld_Toso_Han)    '塗装
                        chkBosui_Han.Checked = LoadCheckState(rsT, tFld_Bosui_Han)    '防水
                        chkNaiso_Han.Checked = LoadCheckState(rsT, tFld_Naiso_Han)    '内装
                        chkKikaiKigu_Han.Checked = LoadCheckState(rsT, tFld_KikaiKigu_Han)    '機械器具設置
                        chkNetsuZetsuen_Han.Checked = LoadCheckState(rsT, tFld_NetsuZetsuen_Han)    '熱絶縁
                        chkDenkiTsushin_Han.Checked = LoadCheckState(rsT, tFld_DenkiTsushin_Han)    '電気通信
                        chkZoen_Han.Checked = LoadCheckState(rsT, tFld_Zoen_Han)    '造園
                        chkSakusei_Han.Checked = LoadCheckState(rsT, tFld_Sakusei_Han)    'さく井
                        chkTategu_Han.Checked = LoadCheckState(rsT, tFld_Tategu_Han)    '建具
                        chkSuido_Han.Checked = LoadCheckState(rsT, tFld_Suido_Han)    '水道
                        chkShobo_Han.Checked = LoadCheckState(rsT, tFld_Shobo_Han)    '消防
                        chkSeiso_Han.Checked = LoadCheckState(rsT, tFld_Seiso_Han)    '清掃
                        chkKaitai_Han.Checked = LoadCheckState(rsT, tFld_Kaitai_Han)    '解体
                        '特定
                        chkDoboku_Toku.Checked = LoadCheckState(rsT, tFld_Doboku_Toku)    '土木
                        chkKenchiku_Toku.Checked = LoadCheckState(rsT, tFld_Kenchiku_Toku)    '建築
                        chkDaiku_Toku.Checked = LoadCheckState(rsT, tFld_Daiku_Toku)    '大工
                        chkSakan_Toku.Checked = LoadCheckState(rsT, tFld_Sakan_Toku)    '左官
                        chkTobiDoko_Toku.Checked = LoadCheckState(rsT, tFld_TobiDoko_Toku)    'とび土工
                        chkIshi_Toku.Checked = LoadCheckState(rsT, tFld_Ishi_Toku)    '石
                        chkYane_Toku.Checked = LoadCheckState(rsT, tFld_Yane_Toku)    '屋根
                        chkDenki_Toku.Checked = LoadCheckState(rsT, tFld_Denki_Toku)    '電気
                        chkKan_Toku.Checked = LoadCheckState(rsT, tFld_Kan_Toku)    '管
                        chkTile_Toku.Checked = LoadCheckState(rsT, tFld_Tile_Toku)    'タイル
                        chkKoKozobutsu_Toku.Checked = LoadCheckState(rsT, tFld_KoKozobutsu_Toku)    '鋼構造物
                        chkTekkin_Toku.Checked = LoadCheckState(rsT, tFld_Tekkin_Toku)    '鉄筋
                        chkHoso_Toku.Checked = LoadCheckState(rsT, tFld_Hoso_Toku)    '舗装
                        chkShunsetsu_Toku.Checked = LoadCheckState(rsT, tFld_Shunsetsu_Toku)    'しゅんせつ
                        chkBankin_Toku.Checked = LoadCheckState(rsT, tFld_Bankin_Toku)    '板金
                        chkGlass_Toku.Checked = LoadCheckState(rsT, tFld_Glass_Toku)    'ガラス
                        chkToso_Toku.Checked = LoadCheckState(rsT, tFld_Toso_Toku)    '塗装
                        chkBosui_Toku.Checked = LoadCheckState(rsT, tFld_Bosui_Toku)    '防水
                        chkNaiso_Toku.Checked = LoadCheckState(rsT, tFld_Naiso_Toku)    '内装
                        chkKikaiKigu_Toku.Checked = LoadCheckState(rsT, tFld_KikaiKigu_Toku)    '機械器具設置
                        chkNetsuZetsuen_Toku.Checked = LoadCheckState(rsT, tFld_NetsuZetsuen_Toku)    '熱絶縁
                        chkDenkiTsushin_Toku.Checked = LoadCheckState(rsT, tFld_DenkiTsushin_Toku)    '電気通信
                        chkZoen_Toku.Checked = LoadCheckState(rsT, tFld_Zoen_Toku)    '造園
                        chkSakusei_Toku.Checked = LoadCheckState(rsT, tFld_Sakusei_Toku)    'さく井
                        chkTategu_Toku.Checked = LoadCheckState(rsT, tFld_Tategu_Toku)    '建具
                        chkSuido_Toku.Checked = LoadCheckState(rsT, tFld_Suido_Toku)    '水道
                        chkShobo_Toku.Checked = LoadCheckState(rsT, tFld_Shobo_Toku)    '消防
                        chkSeiso_Toku.Checked = LoadCheckState(rsT, tFld_Seiso_Toku)    '清掃
                        chkKaitai_Toku.Checked = LoadCheckState(rsT, tFld_Kaitai_Toku)    '解体
                    Case enumCheckListViewMode.ViewMode_Todokedesya
                        ' A NULL office field leaves cboDoboku's current text unchanged.
                        If IsDBNull(rsT.Fields(tFld_DobokuJimusyo).Value) = False Then
                            cboDoboku.Text = rsT.Fields(tFld_DobokuJimusyo).Value   '土木事務所
                        End If
                End Select

                '提出日付
                If IsDBNull(rsT.Fields(tFld_SubmitDate).Value) = False Then
                    ' The stored date is shown after conversion by GetWareki. A NULL or unparsable
                    ' value leaves txtSubmitDate as it was.
                    If IsDate2(rsT.Fields(tFld_SubmitDate).Value) = True Then
                        txtSubmitDate.Text = GetWareki(CDate2(rsT.Fields(tFld_SubmitDate).Value))
                    End If
                End If

            End If
            rsT.Close()



            CloseDBPrefCustom() 'データベースクローズ

            UnLockPrefCustomMDB()   'データベースロック解除

            Cursor.Current = Cursors.Default

            LoadCheckListDataMain = True

        Catch ex As Exception
            ' Controls set before the error keep their new values, and the function returns False
            ' after closing and unlocking.
            CloseDBPrefCustom() 'データベースクローズ
            UnLockPrefCustomMDB()   'データベースロック解除
            Cursor.Current = Cursors.Default
            LoadCheckListDataMain = False
        End Try
    End Function

    '**********************************************************************************
    '   処理概要：チェックリストのデータ読込処理（サブ部のデータ）
    '   パラメータ説明：なし
    '   戻り値：True=読込成功、False=読込失敗
    '   備考：
    '**********************************************************************************
    Private Function LoadCheckListDataSub() As Boolean
        ' Reads the enabled sub-table rows, one per page in page, vno order, into
        ' CheckListPageData. CurrentMaxPage grows when the table holds more rows than there are
        ' pages. Returns False on cancel, open failure, an unsupported UseID or any error.
        Dim i, j, k, iRow As Integer
        Dim strTBL As String
        Dim lngRetVal As Long
        Dim dDataFileID As Double
        Dim result As DialogResult
        Dim rsT As ADODB.Recordset
        Dim sqlW As String

        Try
            Cursor.Current = Cursors.WaitCursor

            'データファイルフォルダー
            gstrDataPath = DataFolderPath

            'データベースロック（Lock）
            lngRetVal = LockPrefCustomMDB()
            If lngRetVal <= 0 Then
                Do
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                             "データ読込", _
                                             MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        LoadCheckListDataSub = False
                        Exit Function
                    Else
                        lngRetVal = LockPrefCustomMDB()
                    End If
                Loop While lngRetVal <= 0
            End If

            'データベースオープン
            If OpenDBPrefCustom() = False Then     'データベースオープン
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadCheckListDataSub = False
                Exit Function
            End If

            rsT = New ADODB.RecordsetClass

            dDataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                Select Case ViewMode
                    Case enumCheckListViewMode.ViewMode_Shinseisya
                        strTBL = tblName_tKYOKA_CHECKLIST_SHINSEISYA_SUB
                    Case Else
                        strTBL = tblName_tKYOKA_CHECKLIST_TODOKEDESYA_SUB
                End Select
                sqlW = "SELECT * FROM " & strTBL & _
                        MakeWHERESection(DataFileIDStr) & _
                        " AND disabled = 0" & _
                        " ORDER BY page, vno"
                ' Uses the same query and ordering as the save, so row n comes back as page n.
                rsT.Open(sqlW, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadCheckListDataSub = False
                Exit Function
            End If

            ' This first pass only counts the rows, so the page array can be sized before it is
            ' filled.
            iRow = 0
            If Not rsT.BOF And Not rsT.EOF Then
                rsT.MoveFirst()
                Do Until rsT.EOF
                    iRow += 1
                    rsT.MoveNext()
                Loop
                rsT.MoveFirst()
            End If

            ' Each page maps to exactly one row, since the multiplier and divisor are both 1.
            ' CurrentMaxPage therefore becomes iRow whenever there are more rows than pages, and
            ' it never shrinks here. Example: with 3 pages and 5 rows, CurrentMaxPage becomes 5.
            If iRow > CurrentMaxPage * 1 Then
                If iRow Mod 1 = 0 Then
                    CurrentMaxPage = iRow \ 1
                Else
                    CurrentMaxPage = (iRow \ 1) + 1
                End If
                ' ReDim takes an upper bound, so the array ends up with CurrentMaxPage + 1
                ' elements. Preserve keeps the data already held in the existing pages.
                ReDim Preserve CheckListPageData(CurrentMaxPage)
            End If

            For i = 0 To CurrentMaxPage - 1
                ' PreserveInitialize is called on every page before filling. Pages beyond the
                ' stored rows, and fields skipped below, end up with whatever that call leaves.
                CheckListPageData(i).PreserveInitialize()
            Next

            If Not rsT.BOF And Not rsT.EOF Then
                rsT.MoveFirst()
                i = 0
                Do Until rsT.EOF
                    ' Stops reading once every page index has been filled. Any rows beyond
                    ' CurrentMaxPage are ignored.
                    If i > CurrentMaxPage - 1 Then
                        Exit Do
                    End If
                    With CheckListPageData(i)
                        '経管氏名
                        .sKeikanName = LoadData(rsT, tFld_KeikanName)
                        '期間（業種）
                        For j = 0 To tFld_Kikan_Gyosyu.Length - 2
                            .sKikanGyosyu(j) = LoadData(rsT, tFld_Kikan_Gyosyu(j + 1))
                        Next

                        '期間（日付）
                        For j = 0 To tFld_Kikan_Date.Length - 2
                            ' Only non-null values that pass IsDate2 overwrite dKikanDate. Other
                            ' dates keep the value left by PreserveInitialize.
                            If IsDBNull(rsT.Fields(tFld_Kikan_Date(j + 1)).Value) = False Then
                                If IsDate2(rsT.Fields(tFld_Kikan_Date(j + 1)).Value) = True Then
                                    .dKikanDate(j) = CDate2(rsT.Fields(tFld_Kikan_Date(j + 1)).Value)
                                End If
                            End If
                        Next

                        '期間合計（年・月）
                        For j = 0 To tFld_KikanSUM_Month.Length - 2
                            ' The loop bound comes from the month field array while both the year
                            ' and month arrays are indexed, so the two must be the same length. A
                            ' shorter year array raises an error, which ends in False.
                            .sKikanGokeiY(j) = LoadData(rsT, tFld_KikanSUM_Year(j + 1))
                            .sKikanGokeiM(j) = LoadData(rsT, tFld_KikanSUM_Month(j + 1))
                        Next

                        '専任技術者
                        .sSenninName = LoadData(rsT, tFld_SenninName)

                        '補佐（財務管理）
                        .sHosaZaiName = LoadData(rsT, tFld_HosaZaiName)

                        '補佐（労務管理）
                        .sHosaRouName = LoadData(rsT, tFld_HosaRouName)

                        '補佐（業務運営）
                        .sHosaGyoName = LoadData(rsT, tFld_HosaGyoName)

                        ' k resets as soon as it reaches 1, so i advances after every row and row
                        ' n fills page n - 1. Example: 3 rows fill pages 0, 1 and 2.
                        k += 1
                        If k >= 1 Then
                            i += 1
                            k = 0
                        End If
                    End With
                    rsT.MoveNext()
                Loop
            End If

            rsT.Close()

            CloseDBPrefCustom() 'データベースクローズ

            UnLockPrefCustomMDB()   'データベースロック解除

            Cursor.Current = Cursors.Default

            LoadCheckListDataSub = True

        Catch ex As Exception
            CloseDBPrefCustom() 'データベースクローズ
            UnLockPrefCustomMDB()   'データベースロック解除
            Cursor.Current = Cursors.Default
            ' An error here can leave CheckListPageData partly filled, and CurrentMaxPage may
            ' already have grown.
            LoadCheckListDataSub = False
        End Try

    End Function

End Class
