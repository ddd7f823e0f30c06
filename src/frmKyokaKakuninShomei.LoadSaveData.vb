Imports ADODB

Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    '//Add  Start 2009/01/16  コード内で使用していたフィールドが定数化されていなかったため。
    '//Add End

    Private Function CheckInputKyokaGyoshaData(ByVal pData As KyokaKakuninShomeiPageDataRec) As Boolean
        ' Returns True as soon as one of the three licensee fields shown on the form holds text in
        ' pData. Hidden fields are ignored even when they hold text. An error jumps to the empty
        ' handler, so the function then returns its default, False.
        On Error GoTo CheckInputKyokaGyoshaData_Error

        If txtKyokaCorpName.Visible Then
            If Len(pData.sKyokaCorpName) > 0 Then
                CheckInputKyokaGyoshaData = True
                Exit Function
            End If
        End If
        If txtKyokaApfName.Visible Then
            If Len(pData.sKyokaApfName) > 0 Then
                CheckInputKyokaGyoshaData = True
                Exit Function
            End If
        End If
        If txtKyokaAddress.Visible Then
            If Len(pData.sKyokaAddress) > 0 Then
                CheckInputKyokaGyoshaData = True
                Exit Function
            End If
        End If
        CheckInputKyokaGyoshaData = False
        Exit Function

CheckInputKyokaGyoshaData_Error:

    End Function

    ''' <summary>
    ''' Copies the basic company record into pData, which is passed ByRef, so the caller's copy
    ''' changes. Only fields whose text box is visible are copied, and hidden fields keep what pData
    ''' already held.
    ''' </summary>
    Private Sub LoadWsKihonData(ByRef pData As KyokaKakuninShomeiPageDataRec)

        On Error GoTo LoadWsKihonData_Error

        If txtKyokaCorpName.Visible Then
            pData.sKyokaCorpName = KihonWisRec2004.Kaisha(0)
        End If
        If txtKyokaApfName.Visible Then
            pData.sKyokaApfName = KihonWisRec2004.Shin_name(0)
        End If
        If txtKyokaAddress.Visible Then
            ' When PrefCustomFlags(0) is 1, address part 0 is dropped and parts 1 and 2 are
            ' joined. Otherwise parts 0, 1 and 2 are joined. In both cases the parts are joined
            ' with no separator.
            If PrefCustomFlags(0) = 1 Then
                pData.sKyokaAddress = KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
            Else
                pData.sKyokaAddress = KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
            End If
        End If
        ' bEdit is set only after every copy succeeds. An error skips it and leaves pData partly
        ' filled, with nothing reported to the caller.
        bEdit = True
        Exit Sub

LoadWsKihonData_Error:

    End Sub

    ''' <summary>
    ''' Loads the row-level records for the current data file into the per-page row arrays and grows
    ''' the page count to fit them. Returns False when the lock, the connection or the UseID check
    ''' fails.
    ''' </summary>
    Private Function LoadKyokaGyoshuData() As Boolean
        Dim i, ii As Integer
        Dim ret As Long
        Dim wID As Integer
        Dim BaseID As Double
        Dim wMsg As System.Windows.Forms.DialogResult
        Dim oRs As ADODB.Recordset
        Dim wstrSQL As String

        On Error GoTo LoadKyokaGyoshuData_Error

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gstrDataPath = DataFolderPath

TRYNEXT1:
        ' A result of zero or less counts as a failed lock. Each OK on the dialog retries with no
        ' limit. Cancel releases the lock and returns False.
        ret = LockPrefCustomMDB()
        If ret <= 0 Then
            wMsg = MessageBox.Show("許可業種のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If wMsg = System.Windows.Forms.DialogResult.OK Then
                GoTo TRYNEXT1
            Else
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadKyokaGyoshuData = False
                Exit Function
            End If
        End If
TRYNEXT2:
        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadKyokaGyoshuData = False
            Exit Function
        End If

        oRs = New ADODB.Recordset
        BaseID = GetDataFileID()

        ' Only UseID 1 or 2 is handled. Any other value closes the connection, releases the lock
        ' and returns False before a query runs.
        If UseID = 1 OrElse UseID = 2 Then
            ' The disabled = 0 filter hides rows retired by an earlier save. The ordering by page
            ' and vno gives the sequence the fill loop depends on, because the loop ignores the
            ' stored page and vno values.
            wstrSQL = "SELECT * FROM t99_KYOKA_KAKUNINSHOMEI_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"
            oRs.Open(wstrSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
        Else
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadKyokaGyoshuData = False
            Exit Function
        End If

        wID = 0

        ' The rows are counted in a full pass first, then the cursor returns to the first row for
        ' the fill loop.
        If oRs.BOF = False And oRs.EOF = False Then
            oRs.MoveFirst()
            Do While oRs.EOF = False
                wID = wID + 1
                oRs.MoveNext()
            Loop
            oRs.MoveFirst()
        End If

        ' Pages grow only when the rows exceed the current capacity, using ceiling division. With
        ' PageRow 5, 12 rows give 12 Mod 5 = 2, which is nonzero, so 12 \ 5 + 1 = 3 pages; 10 rows
        ' give exactly 2 pages. The page count never shrinks here.
        If wID > (CurrentMaxPage * PageRow) Then
            If wID Mod PageRow Then
                CurrentMaxPage = wID \ PageRow + 1
            Else
                CurrentMaxPage = wID \ PageRow
            End If
            ' Preserve keeps the page-level fields of existing pages. ReDim to CurrentMaxPage
            ' gives indexes 0 to CurrentMaxPage, which is one slot more than the pages used.
            ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
        End If

        ' Every page's row array is rebuilt without Preserve and filled with
        ' DefaultKyokaGyoshuRec, so rows from any earlier load are discarded. Each array has
        ' PageRow + 1 slots, of which only 0 to PageRow - 1 are used.
        For ii = 0 To CurrentMaxPage - 1
            With KyokaKakuninShomeiPageRec(ii)
                ReDim .KyokaGyoshuData(PageRow)
                For i = 0 To PageRow - 1
                    .KyokaGyoshuData(i) = DefaultKyokaGyoshuRec
                Next i
            End With
        Next ii

        ' Rows are placed by position: i counts rows within a page and ii counts pages. With
        ' PageRow 5, the sixth row read lands at page index 1, row index 0.
        If oRs.BOF = False And oRs.EOF = False Then
            oRs.MoveFirst()
            ii = 0 : i = 0
            Do While oRs.EOF = False
                ' Filling stops once every used page slot is taken, so extra rows cannot index
                ' past the last page.
                If ii > CurrentMaxPage - 1 Then
                    Exit Do
                End If
                With KyokaKakuninShomeiPageRec(ii).KyokaGyoshuData(i)
                    ' A Null or non-numeric code leaves the value from DefaultKyokaGyoshuRec in
                    ' place.
                    If IsDBNull(oRs.Fields(tFld_MinCode).Value) = False Then
                        If IsNumeric(oRs.Fields(tFld_MinCode).Value) = True Then
                            .iMinCode = oRs.Fields(tFld_MinCode).Value
                        End If
                    End If
                    ' #12:00:00 AM# serves as the empty-date marker. Both save methods write it
                    ' back as Null.
                    If IsDBNull(oRs.Fields(tFld_PmtDate).Value) = False AndAlso IsDate2(oRs.Fields(tFld_PmtDate).Value) = True Then
                        .dPmtDate = CDate2(oRs.Fields(tFld_PmtDate).Value)
                    Else
                        .dPmtDate = #12:00:00 AM#
                    End If
                    .sPmtType = LoadData(oRs, tFld_PmtType)
                    .sPmtYear = LoadData(oRs, tFld_PmtYear)
                    ' The year is normalized to two digits, so 5 becomes 05, and the number to six
                    ' digits, so 123 becomes 000123. Non-numeric text becomes empty.
                    If IsNumeric(.sPmtYear) = True Then
                        .sPmtYear = CInt(.sPmtYear).ToString("00")
                    Else
                        .sPmtYear = ""
                    End If
                    .sPmtNo = LoadData(oRs, tFld_PmtNo)
                    If IsNumeric(.sPmtNo) = True Then
                        .sPmtNo = CInt(.sPmtNo).ToString("000000")
                    Else
                        .sPmtNo = ""
                    End If
                    ' LoadCheckStateKyoka normalizes each trade flag to 1 or 2, so Null or any
                    ' other stored value loads as 2.
                    .iDoboku = LoadCheckStateKyoka(oRs, tFld_Doboku)
                    .iKenchiku = LoadCheckStateKyoka(oRs, tFld_Kenchiku)
                    .iDaiku = LoadCheckStateKyoka(oRs, tFld_Daiku)
                    .iSakan = LoadCheckStateKyoka(oRs, tFld_Sakan)
                    .iTobiDoko = LoadCheckStateKyoka(oRs, tFld_TobiDoko)
                    .iIshi = LoadCheckStateKyoka(oRs, tFld_Ishi)
                    .iYane = LoadCheckStateKyoka(oRs, tFld_Yane)
                    .iDenki = LoadCheckStateKyoka(oRs, tFld_Denki)
                    .iKan = LoadCheckStateKyoka(oRs, tFld_Kan)
                    .iTile = LoadCheckStateKyoka(oRs, tFld_Tile)
                    .iKoKozobutsu = LoadCheckStateKyoka(oRs, tFld_KoKozobutsu)
                    .iTekkin = LoadCheckStateKyoka(oRs, tFld_Tekkin)
                    .iHoso = LoadCheckStateKyoka(oRs, tFld_Hoso)
                    .iShunsetsu = LoadCheckStateKyoka(oRs, tFld_Shunsetsu)
                    .iBankin = LoadCheckStateKyoka(oRs, tFld_Bankin)
                    .iGlass = LoadCheckStateKyoka(oRs, tFld_Glass)
                    .iToso = LoadCheckStateKyoka(oRs, tFld_Toso)
                    .iBosui = LoadCheckStateKyoka(oRs, tFld_Bosui)
                    .iNaiso = LoadCheckStateKyoka(oRs, tFld_Naiso)
                    .iKikaiKigu = LoadCheckStateKyoka(oRs, tFld_KikaiKigu)
                    .iNetsuZetsuen = LoadCheckStateKyoka(oRs, tFld_NetsuZetsuen)
                    .iDenkiTsushin = LoadCheckStateKyoka(oRs, tFld_DenkiTsushin)
                    .iZoen = LoadCheckStateKyoka(oRs, tFld_Zoen)
                    .iSakusei = LoadCheckStateKyoka(oRs, tFld_Sakusei)
                    .iTategu = LoadCheckStateKyoka(oRs, tFld_Tategu)
                    .iSuido = LoadCheckStateKyoka(oRs, tFld_Suido)
                    .iShobo = LoadCheckStateKyoka(oRs, tFld_Shobo)
                    .iSeiso = LoadCheckStateKyoka(oRs, tFld_Seiso)
                    .iKaitai = LoadCheckStateKyoka(oRs, tFld_Kaitai)
                End With

                i = i + 1
                If i >= PageRow Then
                    ii = ii + 1
                    i = 0
                End If
                oRs.MoveNext()
            Loop
        End If
        ' The recordset is closed first, then the connection, then the lock, which is the reverse
        ' of the order they were acquired.
        oRs.Close()
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        LoadKyokaGyoshuData = True
        Exit Function

' On error the connection and lock are still released and False is returned. By this point the
' page arrays may already be resized or partly filled.
LoadKyokaGyoshuData_Error:
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        LoadKyokaGyoshuData = False
    End Function

    ''' <summary>
    ''' Loads page-level values from the main table, one record per page in page order, along with
    ''' the two print options.
    ''' </summary>
    Private Function LoadMakePaperData() As Boolean
        Dim ii As Integer
        Dim ret As Long
        Dim wMsg As System.Windows.Forms.DialogResult
        Dim oRs As ADODB.Recordset
        Dim wstrSQL As String

        On Error GoTo LoadMakePaperData_Error

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gstrDataPath = DataFolderPath

TRYNEXT1:
        ret = LockPrefCustomMDB()
        If ret <= 0 Then
            wMsg = MessageBox.Show("作成書類のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If wMsg = System.Windows.Forms.DialogResult.OK Then
                GoTo TRYNEXT1
            Else
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadMakePaperData = False
                Exit Function
            End If
        End If
        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadMakePaperData = False
            Exit Function
        End If

        oRs = New ADODB.Recordset

        If UseID = 1 OrElse UseID = 2 Then
            ' As in the row-level load, rows retired by a save (disabled = 1) are skipped.
            wstrSQL = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page"
            oRs.Open(wstrSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
        Else
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadMakePaperData = False
            Exit Function
        End If

        '１レコード１ページ
        If oRs.BOF = False And oRs.EOF = False Then
            oRs.MoveFirst()
            ii = 0
            Do While oRs.EOF = False
                ' A record beyond the current page count adds one page. Its row array gets PageRow
                ' + 1 default-valued entries rather than DefaultKyokaGyoshuRec. Existing pages
                ' keep their row data, because only page-level fields are written here.
                If ii > CurrentMaxPage - 1 Then
                    CurrentMaxPage = ii + 1
                    ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
                    ReDim KyokaKakuninShomeiPageRec(ii).KyokaGyoshuData(PageRow)
                End If
                With KyokaKakuninShomeiPageRec(ii)
                    ' A Null count or flag leaves the page's previous value. A missing or invalid
                    ' submit date becomes Nothing, which for a Date equals the #12:00:00 AM#
                    ' marker that the save writes as Null.
                    If IsDBNull(oRs.Fields(tFld_KakuninShomei).Value) = False Then
                        .iKakuninShomei = CInt(oRs.Fields(tFld_KakuninShomei).Value)
                    End If
                    If IsDBNull(oRs.Fields(tFld_NeedNum).Value) = False Then
                        .iNeedNum = CInt(oRs.Fields(tFld_NeedNum).Value)
                    End If
                    If IsDBNull(oRs.Fields(tFld_SubmitDate).Value) = False AndAlso IsDate2(oRs.Fields(tFld_SubmitDate).Value) = True Then
                        .dSubmitDate = CDate2(oRs.Fields(tFld_SubmitDate).Value)
                    Else
                        .dSubmitDate = Nothing
                    End If
                    .sKyokaCorpName = LoadData(oRs, tFld_KyokaCorpName)
                    .sKyokaApfName = LoadData(oRs, tFld_KyokaApfName)
                    .sKyokaAddress = LoadData(oRs, tFld_KyokaAddress)
                End With
                '印刷設定は先頭ページに保存されたもの
                If ii = 0 Then
                    ' The print options are read from the first record only, even though the save
                    ' writes the same values to every page record.
                    chkPrintRyakugo.Checked = (LoadCheckStateKyoka(oRs, tFld_PrintRyakugo) = 1)
                    chkWithRound.Checked = (LoadCheckStateKyoka(oRs, tFld_WithRound) = 1)
                End If
                ' Pages past the last record are not touched, so their page-level fields keep
                ' whatever they held before.
                ii = ii + 1
                oRs.MoveNext()
            Loop
        End If
        oRs.Close()
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        LoadMakePaperData = True
        Exit Function

LoadMakePaperData_Error:
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        LoadMakePaperData = False
    End Function

    ''' <summary>
    ''' Saves the page-level values of pages 0 to CurrentMaxPage - 1 to the main table in one
    ''' transaction. Stored records are reused in page order before any new records are added.
    ''' </summary>
    Private Function SaveMakePaperData() As Boolean
        Dim ii As Integer
        Dim ret As Long
        Dim wID As Integer
        Dim BaseID As Double
        Dim wMsg As System.Windows.Forms.DialogResult
        Dim oRs As ADODB.Recordset
        Dim wstrSQL As String
        Dim bAddNew As Boolean
        Dim bInTrans As Boolean

        On Error GoTo SaveMakePaperData_Error

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gstrDataPath = DataFolderPath

SaveTRYNEXT1:
        ret = LockPrefCustomMDB()
        If ret <= 0 Then
            wMsg = MessageBox.Show("作成書類のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If wMsg = System.Windows.Forms.DialogResult.OK Then
                GoTo SaveTRYNEXT1
            Else
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveMakePaperData = False
                Exit Function
            End If
        End If
        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveMakePaperData = False
            Exit Function
        End If

        oRs = New ADODB.Recordset
        BaseID = GetDataFileID()

        If UseID = 1 OrElse UseID = 2 Then
            ' This query has no disabled filter, so rows retired earlier are reused too. The
            ' transaction starts before the recordset opens, so the retire pass and the rewrite
            ' commit or roll back together.
            wstrSQL = "SELECT * FROM " & tblName_KYOKA_KAKUNINSHOMEI_MAIN & MakeWHERESection(DataFileIDStr) & " ORDER BY page"
            CNPrefCustom.BeginTrans()
            bInTrans = True
            oRs.Open(wstrSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        Else
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveMakePaperData = False
            Exit Function
        End If

        '既存レコードを一旦無効にし、先頭から上書き、足りなければ追加
        wID = 0
        ' Every stored row is first marked disabled = 1 and counted. Rows the page loop does not
        ' overwrite stay disabled, which is how surplus pages drop out of the disabled = 0 load
        ' queries.
        If oRs.BOF = False And oRs.EOF = False Then
            oRs.MoveFirst()
            Do While oRs.EOF = False
                wID = wID + 1
                oRs.Update("disabled", 1)
                oRs.MoveNext()
            Loop
            oRs.MoveFirst()
        End If
        ' With no stored rows, every page is added as a new record.
        bAddNew = (wID = 0)

        For ii = 0 To CurrentMaxPage - 1
            If bAddNew = True Then
                ' InetCheckDate is set to Null only on new rows. Reused rows keep their existing
                ' value.
                oRs.AddNew()
                oRs.Update("InetCheckDate", System.DBNull.Value)
            End If
            oRs.Update("disabled", 0)
            oRs.Update("CustomerID", CustID)
            ' UseID 1 writes the DataFileID pair. UseID 2, the only other value that passes the
            ' earlier check, writes the _KY pair.
            If UseID = 1 Then
                oRs.Update("DataFileID", BaseID)
                oRs.Update("DataFileIDStr", DataFileIDStr)
            Else
                oRs.Update("DataFileID_KY", BaseID)
                oRs.Update("DataFileIDStr_KY", DataFileIDStr)
            End If
            oRs.Update("page", ii + 1)
            With KyokaKakuninShomeiPageRec(ii)
                oRs.Update(tFld_KakuninShomei, .iKakuninShomei)
                oRs.Update(tFld_NeedNum, .iNeedNum)
                ' The #12:00:00 AM# empty marker is stored as Null, matching how both loads read
                ' Null back as empty.
                If .dSubmitDate <> #12:00:00 AM# Then
                    oRs.Update(tFld_SubmitDate, .dSubmitDate)
                Else
                    oRs.Update(tFld_SubmitDate, System.DBNull.Value)
                End If
                UpdateData(oRs, tFld_KyokaCorpName, .sKyokaCorpName)
                UpdateData(oRs, tFld_KyokaApfName, .sKyokaApfName)
                UpdateData(oRs, tFld_KyokaAddress, .sKyokaAddress)
            End With
            ' IIf maps a checked box to 1 and an unchecked box to 2. The same pair is written to
            ' every page record.
            SaveCheckStateKyoka(oRs, tFld_PrintRyakugo, IIf(chkPrintRyakugo.Checked, 1, 2))
            SaveCheckStateKyoka(oRs, tFld_WithRound, IIf(chkWithRound.Checked, 1, 2))
            oRs.Update("RecordUpdate", Now)
            ' Once the last stored row (ii = wID - 1) is written, the cursor sits at EOF and later
            ' pages switch to AddNew. With 2 stored rows and 4 pages, pages 1 and 2 overwrite
            ' those rows and pages 3 and 4 are added.
            oRs.MoveNext()
            If ii = wID - 1 Then
                bAddNew = True
            End If
        Next ii
        oRs.Close()
        CNPrefCustom.CommitTrans()
        ' bInTrans is cleared after the commit, so an error in the close or unlock calls does not
        ' attempt a rollback with no open transaction.
        bInTrans = False
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveMakePaperData = True
        Exit Function

SaveMakePaperData_Error:
        ' The rollback undoes both the retire pass and any rows already rewritten or added.
        If bInTrans Then CNPrefCustom.RollbackTrans()
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveMakePaperData = False
    End Function

    ''' <summary>
    ''' Returns 1 only for a non-Null value that converts to the integer 1. Null, any other number
    ''' such as 0, or a value CInt cannot convert all give 2; the handler catches the conversion
    ''' error.
    ''' </summary>
    Private Function LoadCheckStateKyoka(ByRef rs As ADODB.Recordset, ByVal tFldName As String) As Integer

        On Error GoTo LoadCheckStateKyoka_Error

        If IsDBNull(rs.Fields(tFldName).Value) = False Then
            If CInt(rs.Fields(tFldName).Value) = 1 Then
                LoadCheckStateKyoka = 1
            Else
                LoadCheckStateKyoka = 2
            End If
        Else
            LoadCheckStateKyoka = 2
        End If
        Exit Function

LoadCheckStateKyoka_Error:
        LoadCheckStateKyoka = 2
    End Function

    ''' <summary>
    ''' Saves every row slot of every page, CurrentMaxPage * PageRow in all and blank ones included,
    ''' to the sub table in one transaction. It reuses stored rows in page and vno order before
    ''' adding new ones.
    ''' </summary>
    Private Function SaveKyokaGyoshuData() As Boolean
        Dim i, ii As Integer
        Dim ret As Long
        Dim wID As Integer
        Dim BaseID As Double
        Dim wMsg As System.Windows.Forms.DialogResult
        Dim oRs As ADODB.Recordset
        Dim wstrSQL As String
        Dim bAddNew As Boolean
        Dim bInTrans As Boolean

        On Error GoTo SaveKyokaGyoshuData_Error

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gstrDataPath = DataFolderPath

SaveTRYNEXT1:
        ret = LockPrefCustomMDB()
        If ret <= 0 Then
            wMsg = MessageBox.Show("許可業種のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If wMsg = System.Windows.Forms.DialogResult.OK Then
                GoTo SaveTRYNEXT1
            Else
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveKyokaGyoshuData = False
                Exit Function
            End If
        End If
SaveTRYNEXT2:
        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaGyoshuData = False
            Exit Function
        End If

        oRs = New ADODB.Recordset
        BaseID = GetDataFileID()

        If UseID = 1 OrElse UseID = 2 Then
            ' There is no disabled filter here, so retired rows are reused as well. Ordering by
            ' page and vno keeps the reuse in stored position order.
            wstrSQL = "SELECT * FROM t99_KYOKA_KAKUNINSHOMEI_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY page, vno"
            CNPrefCustom.BeginTrans()
            bInTrans = True
            oRs.Open(wstrSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        Else
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaGyoshuData = False
            Exit Function
        End If

        wID = 0
        bAddNew = False

        If oRs.BOF = False And oRs.EOF = False Then
            oRs.MoveFirst()
            Do While oRs.EOF = False
                wID = wID + 1
                oRs.Update("disabled", 1)
                oRs.MoveNext()
            Loop
            oRs.MoveFirst()
        End If

        If wID = 0 Then
            bAddNew = True
        End If

        ' And binds tighter than OrElse, so this reads as bAddNew OrElse (not BOF And not EOF).
        ' After the counting pass one side holds: wID = 0 sets bAddNew, and wID > 0 means the
        ' recordset has rows.
        If bAddNew = True OrElse oRs.BOF = False And oRs.EOF = False Then
            If bAddNew = True Then

            Else
                oRs.MoveFirst()
            End If
            For ii = 0 To CurrentMaxPage - 1
                ' After a successful save the table holds exactly CurrentMaxPage * PageRow enabled
                ' rows, numbered page ii + 1 and vno i + 1. Stored rows beyond that count stay
                ' disabled.
                For i = 0 To PageRow - 1
                    If bAddNew = True Then
                        oRs.AddNew()
                    End If
                    oRs.Update("disabled", 0)
                    oRs.Update("CustomerID", CustID)
                    ' The DataFileID columns are chosen by UseID as in SaveMakePaperData. Any
                    ' other value rolls back the transaction, releases the connection and lock,
                    ' and returns False.
                    If UseID = 1 Then
                        oRs.Update("DataFileID", BaseID)
                        oRs.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        oRs.Update("DataFileID_KY", BaseID)
                        oRs.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        SaveKyokaGyoshuData = False
                        Exit Function
                    End If
                    oRs.Update("page", ii + 1)
                    oRs.Update("vno", i + 1)
                    With KyokaKakuninShomeiPageRec(ii).KyokaGyoshuData(i)
                        oRs.Update(tFld_MinCode, .iMinCode)
                        ' The #12:00:00 AM# empty-date marker is written as Null, which the load
                        ' turns back into the marker.
                        If .dPmtDate <> #12:00:00 AM# Then
                            oRs.Update(tFld_PmtDate, .dPmtDate)
                        Else
                            oRs.Update(tFld_PmtDate, System.DBNull.Value)
                        End If
                        UpdateData(oRs, tFld_PmtType, .sPmtType)
                        UpdateData(oRs, tFld_PmtYear, .sPmtYear)
                        UpdateData(oRs, tFld_PmtNo, .sPmtNo)
                        SaveCheckStateKyoka(oRs, tFld_Doboku, .iDoboku)
                        SaveCheckStateKyoka(oRs, tFld_Kenchiku, .iKenchiku)
                        SaveCheckStateKyoka(oRs, tFld_Daiku, .iDaiku)
                        SaveCheckStateKyoka(oRs, tFld_Sakan, .iSakan)
                        SaveCheckStateKyoka(oRs, tFld_TobiDoko, .iTobiDoko)
                        SaveCheckStateKyoka(oRs, tFld_Ishi, .iIshi)
                        SaveCheckStateKyoka(oRs, tFld_Yane, .iYane)
                        SaveCheckStateKyoka(oRs, tFld_Denki, .iDenki)
                        SaveCheckStateKyoka(oRs, tFld_Kan, .iKan)
                        SaveCheckStateKyoka(oRs, tFld_Tile, .iTile)
                        SaveCheckStateKyoka(oRs, tFld_KoKozobutsu, .iKoKozobutsu)
                        SaveCheckStateKyoka(oRs, tFld_Tekkin, .iTekkin)
                        SaveCheckStateKyoka(oRs, tFld_Hoso, .iHoso)
                        SaveCheckStateKyoka(oRs, tFld_Shunsetsu, .iShunsetsu)
                        SaveCheckStateKyoka(oRs, tFld_Bankin, .iBankin)
                        SaveCheckStateKyoka(oRs, tFld_Glass, .iGlass)
                        SaveCheckStateKyoka(oRs, tFld_Toso, .iToso)
                        SaveCheckStateKyoka(oRs, tFld_Bosui, .iBosui)
                        SaveCheckStateKyoka(oRs, tFld_Naiso, .iNaiso)
                        SaveCheckStateKyoka(oRs, tFld_KikaiKigu, .iKikaiKigu)
                        SaveCheckStateKyoka(oRs, tFld_NetsuZetsuen, .iNetsuZetsuen)
                        SaveCheckStateKyoka(oRs, tFld_DenkiTsushin, .iDenkiTsushin)
                        SaveCheckStateKyoka(oRs, tFld_Zoen, .iZoen)
                        SaveCheckStateKyoka(oRs, tFld_Sakusei, .iSakusei)
                        SaveCheckStateKyoka(oRs, tFld_Tategu, .iTategu)
                        SaveCheckStateKyoka(oRs, tFld_Suido, .iSuido)
                        SaveCheckStateKyoka(oRs, tFld_Shobo, .iShobo)
                        SaveCheckStateKyoka(oRs, tFld_Seiso, .iSeiso)
                        SaveCheckStateKyoka(oRs, tFld_Kaitai, .iKaitai)
                        oRs.Update("RecordUpdate", Now)
                        oRs.MoveNext()
                        ' ii * PageRow + i is the row's position across all pages. When it reaches
                        ' wID - 1, the last stored row has been used and later rows are added.
                        ' With PageRow 5 and 7 stored rows, page index 1 row index 1 gives 6, and
                        ' the next row switches to AddNew.
                        If ((ii * PageRow) + i) = wID - 1 Then
                            bAddNew = True
                        End If
                    End With
                Next i
            Next ii
        End If
        oRs.Close()
        CNPrefCustom.CommitTrans()
        bInTrans = False
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveKyokaGyoshuData = True
        Exit Function

SaveKyokaGyoshuData_Error:
        If bInTrans Then CNPrefCustom.RollbackTrans()
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveKyokaGyoshuData = False
    End Function

    ''' <summary>
    ''' Writes 1 for a state of 1 and 2 for any other value, including 0. An error while writing is
    ''' swallowed, leaving the field as it was, and the caller carries on.
    ''' </summary>
    Private Sub SaveCheckStateKyoka(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal iCheckState As Integer)

        On Error GoTo SaveCheckStateKyoka_Error

        If iCheckState = 1 Then
            rs.Update(tFldName, 1)
        Else
            rs.Update(tFldName, 2)
        End If
        Exit Sub

SaveCheckStateKyoka_Error:
    End Sub

    ''' <summary>
    ''' Scans the rows of each page and returns True if at least one row holds any entered value.
    ''' </summary>
    Private Function CheckInputKyokaGyoshuData() As Boolean
        Dim pChkFlag As Boolean
        Dim i, j As Integer

        On Error GoTo CheckInputKyokaGyoshuData_Error

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        pChkFlag = False
        ' The page loop stops at UBound - 1 because the page array is sized with ReDim (n), whose
        ' last index n is an extra unused slot. The row loop likewise stops at PageRow - 1.
        For i = 0 To UBound(KyokaKakuninShomeiPageRec) - 1
            For j = 0 To PageRow - 1
                With KyokaKakuninShomeiPageRec(i).KyokaGyoshuData(j)
                    ' The field-by-field test runs only when PrefCode is 42 or iMinCode is neither
                    ' 1 nor 2. Otherwise the If is skipped and the row falls through to
                    ' CheckState, so a row whose code is 1 or 2 counts as entered even with
                    ' nothing else filled.
                    If PrefCode = 42 OrElse (.iMinCode <> 1 AndAlso .iMinCode <> 2) Then
                        If .dPmtDate <> #12:00:00 AM# Then
                            GoTo CheckState
                        End If
                        If Len(.sPmtType) > 0 Then
                            GoTo CheckState
                        End If
                        If Len(.sPmtYear) > 0 Then
                            GoTo CheckState
                        End If
                        If Len(.sPmtNo) > 0 Then
                            GoTo CheckState
                        End If
                        If .iDoboku = 1 Then
                            GoTo CheckState
                        End If
                        If .iKenchiku = 1 Then
                            GoTo CheckState
                        End If
                        If .iDaiku = 1 Then
                            GoTo CheckState
                        End If
                        If .iSakan = 1 Then
                            GoTo CheckState
                        End If
                        If .iTobiDoko = 1 Then
                            GoTo CheckState
                        End If
                        If .iIshi = 1 Then
                            GoTo CheckState
                        End If
                        If .iYane = 1 Then
                            GoTo CheckState
                        End If
                        If .iDenki = 1 Then
                            GoTo CheckState
                        End If
                        If .iKan = 1 Then
                            GoTo CheckState
                        End If
                        If .iTile = 1 Then
                            GoTo CheckState
                        End If
                        If .iKoKozobutsu = 1 Then
                            GoTo CheckState
                        End If
                        If .iTekkin = 1 Then
                            GoTo CheckState
                        End If
                        If .iHoso = 1 Then
                            GoTo CheckState
                        End If
                        If .iShunsetsu = 1 Then
                            GoTo CheckState
                        End If
                        If .iBankin = 1 Then
                            GoTo CheckState
                        End If
                        If .iGlass = 1 Then
                            GoTo CheckState
                        End If
                        If .iToso = 1 Then
                            GoTo CheckState
                        End If
                        If .iBosui = 1 Then
                            GoTo CheckState
                        End If
                        If .iNaiso = 1 Then
                            GoTo CheckState
                        End If
                        If .iKikaiKigu = 1 Then
                            GoTo CheckState
                        End If
                        If .iNetsuZetsuen = 1 Then
                            GoTo CheckState
                        End If
                        If .iDenkiTsushin = 1 Then
                            GoTo CheckState
                        End If
                        If .iZoen = 1 Then
                            GoTo CheckState
                        End If
                        If .iSakusei = 1 Then
                            GoTo CheckState
                        End If
                        If .iTategu = 1 Then
                            GoTo CheckState
                        End If
                        If .iSuido = 1 Then
                            GoTo CheckState
                        End If
                        If .iShobo = 1 Then
                            GoTo CheckState
                        End If
                        If .iSeiso = 1 Then
                            GoTo CheckState
                        End If
                        If .iKaitai = 1 Then
                            GoTo CheckState
                        End If
                        ' When none of the fields is set, Continue For moves on to the next row of
                        ' the same page.
                        Continue For
                    End If
CheckState:
                    ' Exit For leaves only the row loop, so later pages are still scanned.
                    ' pChkFlag is never reset, so the result stays True.
                    pChkFlag = True
                    Exit For
                End With
            Next j
        Next i
        Cursor.Current = System.Windows.Forms.Cursors.Default
        CheckInputKyokaGyoshuData = pChkFlag
        Exit Function

' Any error, such as reading a page whose row array was never allocated, restores the cursor and
' returns False.
CheckInputKyokaGyoshuData_Error:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        CheckInputKyokaGyoshuData = False
    End Function

End Class
