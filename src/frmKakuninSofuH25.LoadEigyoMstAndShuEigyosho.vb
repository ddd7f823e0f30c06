' Loads the data for a confirmation form in two steps. LoadShuEigyoshoData reads the main-office
' rows, one array element per page, from the tKAN_KAKUNINSOFU_MAIN table into
' ShuEigyoshoRec.EigyoshoData. It fills empty stored values with default marker strings.
' LoadEigyoMstData then walks the office master array in mdlKihon, builds header values from the
' shared KihonWisRec2004 record, and merges them in. Main-office values go into ShuEigyoshoRec
' pages; every other office goes into JuEigyoshoRec, with its name added to lstJuEigyosho at the
' same index. ShuEigyoshoRec.EigyoshoData must already be allocated before LoadEigyoMstData runs,
' and LoadShuEigyoshoData ensures this by sizing it to at least one element.
Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    'Save kanri page count

    'DB reading and writing
    'shuEigyoshoデータ格納配列
    'juEigyoshoデータ格納配列
    'juEigyoshoデータ数


    'データ編集フラグ
    '営業所データ読み込み処理
    '　　　　mdlKihon 保管庫データ
    ' 　　　MstEigyoRec()配列に営業所データ
    '　　　　bfirstLoad：初回読込み
    Private Sub LoadEigyoMstData(ByVal bFirstLoad As Boolean)
        ' Shared by both the main-office and branch-office searches. It is reset to False before
        ' each search, so a match from an earlier office never carries over.
        Dim isEigyoExist As Boolean
        Dim iCnt As Integer, iJuMax As Integer, iCnt2 As Integer, iCnt3 As Integer
        Dim tShuEigyoshoRec As EigyoshoDataRec
        Dim juEigyoSName As String, ShuEigyoSName As String

        With Me
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' One scratch record is reused for every office. It is reset to defaults at the
                ' top of each pass, so a field that is not set for one office cannot keep the
                ' previous office's value.
                tShuEigyoshoRec = New EigyoshoDataRec
                ' Captured once before the loop, so a later-load search only scans list entries
                ' that existed when this call began. For example, 3 existing items give iJuMax =
                ' 2, and indexes 0..2 are searched; offices appended during this pass are not
                ' searched against. An empty list gives -1, and the search loop does not run.
                iJuMax = .lstJuEigyosho.Items.Count - 1

                'build a list of all office name
                For iCnt = 0 To mdlKihon.MstEigyoNum - 1
                    'default
                    SetDefaultEigyoshoDataRec(tShuEigyoshoRec)
                    '提出日付
                    If IsDate2(mdlKihon.KihonWisRec2004.Hiduke(4)) Then
                        ' The submit date is taken only when Hiduke(4) passes IsDate2; otherwise
                        ' the default set by SetDefaultEigyoshoDataRec stays.
                        tShuEigyoshoRec.dSubmitDate = CDate2(mdlKihon.KihonWisRec2004.Hiduke(4))
                    End If
                    '申請先
                    If IsNumeric(mdlKihon.KihonWisRec2004.Ban(0)) = True Then
                        ' A numeric Ban(0) of 0 selects the fixed ministerial-permit text. Any
                        ' other number is passed to GetShinseiSaki and suffixed with "許可". A
                        ' non-numeric Ban(0) leaves sMinCode at its default.
                        If CLng(mdlKihon.KihonWisRec2004.Ban(0)) = 0 Then
                            tShuEigyoshoRec.sMinCode = "国土交通大臣許可"
                        Else
                            tShuEigyoshoRec.sMinCode = mdlPrefConst.GetShinseiSaki(CLng(mdlKihon.KihonWisRec2004.Ban(0))) & "許可"
                        End If
                    End If
                    '認可チェック
                    tShuEigyoshoRec.iPmtCheck0 = mdlKihon.KihonWisRec2004.chk(0)
                    tShuEigyoshoRec.iPmtCheck1 = mdlKihon.KihonWisRec2004.chk(1)
                    '免許年月日
                    tShuEigyoshoRec.sPmtYear = mdlKihon.KihonWisRec2004.Ban(1)
                    '免許番号
                    tShuEigyoshoRec.sPmtNo = mdlKihon.KihonWisRec2004.Gou
                    '会社・営業所名
                    tShuEigyoshoRec.sOfficeName = mdlKihon.MstEigyoRec(iCnt).Name
                    '事務所所在地
                    tShuEigyoshoRec.sOfficeAddress = mdlKihon.MstEigyoRec(iCnt).PrefName & mdlKihon.MstEigyoRec(iCnt).CityName & mdlKihon.MstEigyoRec(iCnt).Address

                    ShuEigyoSName = VB.Replace(tShuEigyoshoRec.sOfficeName, "　", " ")
                    ShuEigyoSName = VB.Replace(ShuEigyoSName, " ", "")

                    ' Offices flagged MainEigyo update ShuEigyoshoRec pages. All other offices
                    ' become JuEigyoshoRec entries.
                    If mdlKihon.MstEigyoRec(iCnt).MainEigyo Then
                        If bFirstLoad = True Then
                            ' On first load, the header fields are written into every page loaded
                            ' from the database without checking names. Other fields of each page,
                            ' such as the responsible person and technician data read by
                            ' LoadShuEigyoshoData, are left as loaded.
                            For iCnt3 = 0 To ShuEigyoshoRec.EigyoshoData.Length - 1
                                ShuEigyoshoRec.EigyoshoData(iCnt3).dSubmitDate = tShuEigyoshoRec.dSubmitDate '提出日付 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).sMinCode = tShuEigyoshoRec.sMinCode '申請先 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0 '認可チェック 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1 '認可チェック 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).sPmtYear = tShuEigyoshoRec.sPmtYear '免許年月日 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).sPmtNo = tShuEigyoshoRec.sPmtNo '免許番号 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).sOfficeName = tShuEigyoshoRec.sOfficeName '会社・営業所名 
                                ShuEigyoshoRec.EigyoshoData(iCnt3).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress
                            Next
                        Else
                            ' On later loads, only pages whose normalised name equals this
                            ' office's name are refreshed. The loop does not stop at the first
                            ' match, so every matching page is updated.
                            isEigyoExist = False
                            For iCnt3 = 0 To ShuEigyoshoRec.EigyoshoData.Length - 1
                                juEigyoSName = VB.Replace(ShuEigyoshoRec.EigyoshoData(iCnt3).sOfficeName, "　", " ")
                                juEigyoSName = VB.Replace(juEigyoSName, " ", "")

                                If juEigyoSName = ShuEigyoSName Then
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).dSubmitDate = tShuEigyoshoRec.dSubmitDate '提出日付 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).sMinCode = tShuEigyoshoRec.sMinCode '申請先 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0 '認可チェック 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1 '認可チェック 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).sPmtYear = tShuEigyoshoRec.sPmtYear '免許年月日 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).sPmtNo = tShuEigyoshoRec.sPmtNo '免許番号 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).sOfficeName = tShuEigyoshoRec.sOfficeName '会社・営業所名 
                                    ShuEigyoshoRec.EigyoshoData(iCnt3).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress

                                    isEigyoExist = True
                                End If
                            Next

                            If isEigyoExist = False Then
                                ' With no matching page, the array grows by one: a Length of 2
                                ' becomes (0 To 2), and the new page is index 2. ReDim Preserve
                                ' keeps the existing pages. The new page is defaulted first, so
                                ' only the header fields differ from a blank page.
                                ReDim Preserve ShuEigyoshoRec.EigyoshoData(0 To ShuEigyoshoRec.EigyoshoData.Length)
                                'default
                                SetDefaultEigyoshoDataRec(ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1))

                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).dSubmitDate = tShuEigyoshoRec.dSubmitDate '提出日付 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).sMinCode = tShuEigyoshoRec.sMinCode '申請先 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0 '認可チェック 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1 '認可チェック 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).sPmtYear = tShuEigyoshoRec.sPmtYear '免許年月日 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).sPmtNo = tShuEigyoshoRec.sPmtNo '免許番号 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).sOfficeName = tShuEigyoshoRec.sOfficeName '会社・営業所名 
                                ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress
                            End If
                        End If
                    Else
                        ' On first load, every non-main office is appended without a duplicate
                        ' check, so two master entries with the same name produce two list items.
                        If bFirstLoad Then
                            JuEigyoshoNum = JuEigyoshoNum + 1

                            ' ReDim Preserve grows the outer array and keeps earlier offices. The
                            ' plain ReDim on the next line gives the new office a fresh
                            ' single-page array at index 0, which is then defaulted.
                            ReDim Preserve JuEigyoshoRec(0 To JuEigyoshoNum - 1)
                            ReDim JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0)
                            SetDefaultEigyoshoDataRec(JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0))

                            ' The name is added to the list in the same step that adds the record.
                            ' This keeps list index i and JuEigyoshoRec(i) aligned, and the
                            ' later-load search relies on that alignment when it uses the list
                            ' index to address JuEigyoshoRec.
                            .lstJuEigyosho.Items.Add(tShuEigyoshoRec.sOfficeName)

                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).dSubmitDate = tShuEigyoshoRec.dSubmitDate
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sMinCode = tShuEigyoshoRec.sMinCode
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sPmtYear = tShuEigyoshoRec.sPmtYear
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sPmtNo = tShuEigyoshoRec.sPmtNo
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sOfficeName = tShuEigyoshoRec.sOfficeName
                            JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress
                        Else
                            isEigyoExist = False
                            'check if office already exist in the JuEigyoshos list
                            For iCnt2 = 0 To iJuMax
                                ' Matching uses the displayed list text, not the stored record
                                ' name, after the same space normalisation.
                                juEigyoSName = VB.Replace(CStr(.lstJuEigyosho.Items(iCnt2)), "　", " ")
                                juEigyoSName = VB.Replace(juEigyoSName, " ", "")
                                'yes. update the list of datanew data
                                If juEigyoSName = ShuEigyoSName Then
                                    ' Page 0 of the matched office is overwritten unconditionally,
                                    ' because the list text that matched is taken to represent
                                    ' page 0.
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).dSubmitDate = tShuEigyoshoRec.dSubmitDate
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).sMinCode = tShuEigyoshoRec.sMinCode
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).sPmtYear = tShuEigyoshoRec.sPmtYear
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).sPmtNo = tShuEigyoshoRec.sPmtNo
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).sOfficeName = tShuEigyoshoRec.sOfficeName
                                    JuEigyoshoRec(iCnt2).EigyoshoData(0).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress

                                    ' Extra pages, starting at index 1, are refreshed only when
                                    ' their own normalised name also matches. Pages that were
                                    ' renamed keep their values.
                                    For iCnt3 = 1 To JuEigyoshoRec(iCnt2).EigyoshoData.Length - 1
                                        juEigyoSName = VB.Replace(JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sOfficeName, "　", " ")
                                        juEigyoSName = VB.Replace(juEigyoSName, " ", "")

                                        If juEigyoSName = ShuEigyoSName Then
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).dSubmitDate = tShuEigyoshoRec.dSubmitDate
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sMinCode = tShuEigyoshoRec.sMinCode
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sPmtYear = tShuEigyoshoRec.sPmtYear
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sPmtNo = tShuEigyoshoRec.sPmtNo
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sOfficeName = tShuEigyoshoRec.sOfficeName
                                            JuEigyoshoRec(iCnt2).EigyoshoData(iCnt3).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress
                                        End If
                                    Next

                                    isEigyoExist = True

                                    ' Only the first list entry with a matching name is updated.
                                    ' Later duplicates with the same name are left unchanged.
                                    Exit For
                                End If
                            Next

                            'if not data doesn't exist then add it
                            If isEigyoExist = False Then
                                ' An office not found in the existing list is appended exactly as
                                ' on first load, extending both the record array and the list
                                ' together.
                                JuEigyoshoNum = JuEigyoshoNum + 1

                                ReDim Preserve JuEigyoshoRec(0 To JuEigyoshoNum - 1)
                                ReDim JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0)
                                SetDefaultEigyoshoDataRec(JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0))

                                .lstJuEigyosho.Items.Add(tShuEigyoshoRec.sOfficeName)

                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).dSubmitDate = tShuEigyoshoRec.dSubmitDate
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sMinCode = tShuEigyoshoRec.sMinCode
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).iPmtCheck0 = tShuEigyoshoRec.iPmtCheck0
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).iPmtCheck1 = tShuEigyoshoRec.iPmtCheck1
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sPmtYear = tShuEigyoshoRec.sPmtYear
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sPmtNo = tShuEigyoshoRec.sPmtNo
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sOfficeName = tShuEigyoshoRec.sOfficeName
                                JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0).sOfficeAddress = tShuEigyoshoRec.sOfficeAddress
                            End If
                        End If
                    End If
                Next

                ' The info label is hidden only when at least one branch office is listed. With an
                ' empty list it keeps its current visibility and no selection is made.
                If .lstJuEigyosho.Items.Count > 0 Then
                    .lblInfo.Visible = False
                    If bFirstLoad Then
                        ' First load only records index 0 as the editing position without
                        ' selecting anything in the list.
                        iEditingIndex = 0
                    Else
                        ' On reload, the previous selection is restored with the
                        ' SelectedIndexChanged handler detached, so restoring it does not run that
                        ' handler's logic. The handler is attached again immediately afterwards.
                        RemoveHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged

                        .lstJuEigyosho.SelectedIndex = iEditingIndex

                        AddHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
                    End If
                End If

                Windows.Forms.Cursor.Current = Cursors.Default

                ' bEdit is set only when the whole load succeeds. Any exception skips this line,
                ' is swallowed by the Catch, and only resets the cursor.
                bEdit = True
            Catch ex As Exception
                Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        End With
    End Sub

    '専任技術者

    Private Function LoadShuEigyoshoData() As Boolean
        ' Serves both as the count of rows read and as the index of the page being filled.
        Dim iPage As Integer
        Dim iCnt As Integer
        Dim lret As Long
        Dim dMaxDataFileID As Double
        Dim udtAns As DialogResult

        Dim tmpADORecordset As ADODB.Recordset
        Dim SQL As String

        Try
            ' Resets the main-office data to a single default page before anything else. Even with
            ' no rows, a refused connection or an exception, the array holds exactly one element
            ' for LoadEigyoMstData to use.
            ReDim ShuEigyoshoRec.EigyoshoData(0)
            SetDefaultEigyoshoDataRec(ShuEigyoshoRec.EigyoshoData(0))

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' A positive result means the lock was obtained. Otherwise the user is asked in a loop
            ' to retry until the lock succeeds or they cancel; cancelling unlocks and returns
            ' False.
            lret = LockPrefCustomMDB()
            If lret <= 0 Then
                Do
                    udtAns = MessageBox.Show("主たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

                    If udtAns <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()

                        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        LoadShuEigyoshoData = False
                        Exit Function
                    Else
                        lret = LockPrefCustomMDB()
                    End If
                Loop Until lret > 0
            End If

            ' If the connection cannot be opened, the lock is released before returning False, so
            ' the lock is never left held.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()

                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadShuEigyoshoData = False
                Exit Function
            End If

            tmpADORecordset = New Recordset

            dMaxDataFileID = GetDataFileID()

            ' A query is built only for UseID 1 or 2. Any other value closes the connection,
            ' unlocks and returns False with the single default page. The appended " AND disabled
            ' = 0" requires the section from MakeWHERESection to already contain a WHERE
            ' condition, and rows come back ordered by page.
            If UseID = 1 Or UseID = 2 Then
                SQL = "SELECT * FROM tKAN_KAKUNINSOFU_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page"
            Else
                CloseDBPrefCustom()

                UnLockPrefCustomMDB()

                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadShuEigyoshoData = False
                Exit Function
            End If

            ' The rows are only read, never written back through this recordset.
            tmpADORecordset.Open(SQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

            ' An empty result skips the loop, leaving the single default page, and the function
            ' still returns True.
            If tmpADORecordset.BOF = False And tmpADORecordset.EOF = False Then
                Call tmpADORecordset.MoveFirst()

                ' The first row fills the preallocated page 0, and each later row first appends
                ' one more page. With 3 rows, pages 0, 1 and 2 are produced.
                iPage = 0
                Do Until tmpADORecordset.EOF = True
                    '添加ページ数
                    If iPage > 0 Then
                        ' Grows the array by exactly one, so index iPage is always the newly added
                        ' last element when it is filled below.
                        ReDim Preserve ShuEigyoshoRec.EigyoshoData(0 To ShuEigyoshoRec.EigyoshoData.Length)
                        SetDefaultEigyoshoDataRec(ShuEigyoshoRec.EigyoshoData(ShuEigyoshoRec.EigyoshoData.Length - 1))
                    End If

                    '提出日付
                    If (IsDBNull(tmpADORecordset.Fields(tFld_SubmitDate).Value) = False) AndAlso (IsDate2(tmpADORecordset.Fields(tFld_SubmitDate).Value) = True) Then
                        ' A date is stored only when the field is non-null and passes IsDate2;
                        ' otherwise the page date is cleared to Nothing.
                        ShuEigyoshoRec.EigyoshoData(iPage).dSubmitDate = CDate2(CStr(tmpADORecordset.Fields(tFld_SubmitDate).Value))
                    Else
                        ShuEigyoshoRec.EigyoshoData(iPage).dSubmitDate = Nothing
                    End If
                    '申請先
                    ShuEigyoshoRec.EigyoshoData(iPage).sMinCode = LoadData(tmpADORecordset, tFld_MinCode)
                    '認可チェック
                    If IsDBNull(tmpADORecordset.Fields(tFld_PmtCheck0).Value) = False Then
                        ' Only the text "1" maps to 1, and any other non-null value maps to 0. A
                        ' null field leaves the default from SetDefaultEigyoshoDataRec.
                        If CStr(tmpADORecordset.Fields(tFld_PmtCheck0).Value) = "1" Then
                            ShuEigyoshoRec.EigyoshoData(iPage).iPmtCheck0 = 1
                        Else
                            ShuEigyoshoRec.EigyoshoData(iPage).iPmtCheck0 = 0
                        End If
                    End If
                    '認可チェック
                    If IsDBNull(tmpADORecordset.Fields(tFld_PmtCheck1).Value) = False Then
                        If CStr(tmpADORecordset.Fields(tFld_PmtCheck1).Value) = "1" Then
                            ShuEigyoshoRec.EigyoshoData(iPage).iPmtCheck1 = 1
                        Else
                            ShuEigyoshoRec.EigyoshoData(iPage).iPmtCheck1 = 0
                        End If
                    End If
                    '免許年月日
                    ShuEigyoshoRec.EigyoshoData(iPage).sPmtYear = LoadData(tmpADORecordset, tFld_PmtYear)
                    '免許番号
                    ShuEigyoshoRec.EigyoshoData(iPage).sPmtNo = LoadData(tmpADORecordset, tFld_PmtNo)
                    '会社・営業所名
                    ShuEigyoshoRec.EigyoshoData(iPage).sOfficeName = LoadData(tmpADORecordset, tFld_OfficeName)
                    '事務所所在地
                    ShuEigyoshoRec.EigyoshoData(iPage).sOfficeAddress = LoadData(tmpADORecordset, tFld_OfficeAddress)
                    '責任者
                    ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoName = LoadData(tmpADORecordset, tFld_SekininshaName)
                    '常勤の役員又は管理者
                    ShuEigyoshoRec.EigyoshoData(iPage).sSenninName(0) = LoadData(tmpADORecordset, tFld_SenninName(0))
                    '常勤の役員又は管理者
                    ShuEigyoshoRec.EigyoshoData(iPage).sSenninName(1) = LoadData(tmpADORecordset, tFld_SenninName(1))
                    '常勤の役員又は管理者
                    ShuEigyoshoRec.EigyoshoData(iPage).sSenninName(2) = LoadData(tmpADORecordset, tFld_SenninName(2))

                    '責任者生年月日
                    If (IsDBNull(tmpADORecordset.Fields(tFld_SekininshaBirthday).Value) = False) AndAlso (IsDate2(tmpADORecordset.Fields(tFld_SekininshaBirthday).Value) = True) Then
                        ShuEigyoshoRec.EigyoshoData(iPage).dKeiShiyoBirthday = CDate2(CStr(tmpADORecordset.Fields(tFld_SekininshaBirthday).Value))
                    Else
                        ShuEigyoshoRec.EigyoshoData(iPage).dKeiShiyoBirthday = Nothing
                    End If
                    '責任者住民票他
                    ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoJuminhyo = LoadData(tmpADORecordset, tFld_SekininshaJuminhyo)
                    ' An empty stored value is replaced with the "0#" marker, so later code always
                    ' receives a '#'-separated value rather than an empty string. The same rule
                    ' applies to the other marker fields below.
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoJuminhyo) <= 0 Then
                        ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoJuminhyo = "0#"
                    End If
                    '責任者雇用保険他加入
                    ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoHoken = LoadData(tmpADORecordset, tFld_SekininshaHoken)
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoHoken) <= 0 Then
                        ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoHoken = "0#"
                    End If
                    '確認9 法人の登記されていないことの証明書の添付
                    ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoToki = LoadData(tmpADORecordset, tFld_SekininshaToki)
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoToki) <= 0 Then
                        ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoToki = "0#"
                    End If
                    '確認10 役員等が許可免許登録等を受けられないことに該当しない旨の誓約書の添付
                    ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoKyoka = LoadData(tmpADORecordset, tFld_SekininshaKyoka)
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoKyoka) <= 0 Then
                        ShuEigyoshoRec.EigyoshoData(iPage).sKeiShiyoKyoka = "0#"
                    End If

                    ' Technician names 0 to 2 were already read above, so this loop reads only
                    ' names from index 3 upward. Birthdays and the other per-technician fields are
                    ' read for every index. For example, with SenninPageNum = 5, names 3 and 4 are
                    ' read here, and birthdays 0 to 4 are read.
                    For iCnt = 0 To SenninPageNum - 1
                        '専任技術者
                        If iCnt > 2 Then
                            ShuEigyoshoRec.EigyoshoData(iPage).sSenninName(iCnt) = LoadData(tmpADORecordset, tFld_SenninName(iCnt))
                        End If
                        '専任技術者生年月日
                        If (IsDBNull(tmpADORecordset.Fields(tFld_SenninBirthday(iCnt)).Value) = False) AndAlso (IsDate2(tmpADORecordset.Fields(tFld_SenninBirthday(iCnt)).Value) = True) Then
                            ' Same null and IsDate2 rule as the other dates; an invalid value
                            ' becomes Nothing.
                            ShuEigyoshoRec.EigyoshoData(iPage).dSenninBirthday(iCnt) = CDate2(CStr(tmpADORecordset.Fields(tFld_SenninBirthday(iCnt)).Value))
                        Else
                            ShuEigyoshoRec.EigyoshoData(iPage).dSenninBirthday(iCnt) = Nothing
                        End If
                        '専任技術者住民票他
                        ShuEigyoshoRec.EigyoshoData(iPage).sSenninJuminhyo(iCnt) = LoadData(tmpADORecordset, tFld_SenninJuminhyo(iCnt))
                        If Len(ShuEigyoshoRec.EigyoshoData(iPage).sSenninJuminhyo(iCnt)) <= 0 Then
                            ShuEigyoshoRec.EigyoshoData(iPage).sSenninJuminhyo(iCnt) = "0#"
                        End If
                        '専任技術者雇用保険他加入
                        ShuEigyoshoRec.EigyoshoData(iPage).sSenninHoken(iCnt) = LoadData(tmpADORecordset, tFld_SenninHoken(iCnt))
                        If Len(ShuEigyoshoRec.EigyoshoData(iPage).sSenninHoken(iCnt)) <= 0 Then
                            ShuEigyoshoRec.EigyoshoData(iPage).sSenninHoken(iCnt) = "0#"
                        End If
                        '専任技術者実務の経験
                        ShuEigyoshoRec.EigyoshoData(iPage).sSenninKeiken(iCnt) = LoadData(tmpADORecordset, tFld_SenninKeiken(iCnt))
                        If Len(ShuEigyoshoRec.EigyoshoData(iPage).sSenninKeiken(iCnt)) <= 0 Then
                            ' The experience field's empty-value marker has four '#'-separated
                            ' parts, unlike the two-part "0#" used for the other per-technician
                            ' fields.
                            ShuEigyoshoRec.EigyoshoData(iPage).sSenninKeiken(iCnt) = "0#0#0#0"
                        End If
                    Next
                    '確認8
                    ShuEigyoshoRec.EigyoshoData(iPage).sHokenKanyu = LoadData(tmpADORecordset, tFld_HokenKanyu)
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sHokenKanyu) <= 0 Then
                        ' The empty-value marker for this field has two '#'-separated parts.
                        ShuEigyoshoRec.EigyoshoData(iPage).sHokenKanyu = "0#0"
                    End If
                    '委任
                    ShuEigyoshoRec.EigyoshoData(iPage).sOfficeDocument = LoadData(tmpADORecordset, tFld_OfficeDocument)
                    If Len(ShuEigyoshoRec.EigyoshoData(iPage).sOfficeDocument) <= 0 Then
                        ' The empty-value marker for the office document field has four
                        ' '#'-separated parts.
                        ShuEigyoshoRec.EigyoshoData(iPage).sOfficeDocument = "0#0#0#0"
                    End If

                    ' The cursor advances before iPage increments, so the next pass appends a page
                    ' and fills it from the next row.
                    tmpADORecordset.MoveNext()

                    iPage = iPage + 1
                Loop
            End If

            ' Resources are released in reverse order: the recordset, then the connection, then
            ' the lock.
            tmpADORecordset.Close()

            CloseDBPrefCustom()

            UnLockPrefCustomMDB()


            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadShuEigyoshoData = True
        Catch ex As Exception
            ' Any exception during the read closes the connection and releases the lock, then
            ' returns False. Pages already filled before the failure stay in ShuEigyoshoRec.
            CloseDBPrefCustom()

            UnLockPrefCustomMDB()

            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            LoadShuEigyoshoData = False
        End Try
    End Function

End Class
