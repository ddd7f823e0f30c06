' Saves the main office records held in ShuEigyoshoRec into tKAN_KAKUNINSOFU_MAIN, and loads the
' secondary office records from tKAN_KAKUNINSOFU_SUB into JuEigyoshoRec and the lstJuEigyosho
' list. Both methods follow the same steps: show the busy cursor, take the lock with
' LockPrefCustomMDB (asking the user to retry on failure), open CNPrefCustom, and pick the ID
' columns by UseID. Each way out of either method releases the lock and restores the cursor. The
' save runs inside one transaction and overwrites existing rows in page order before appending new
' ones. The load groups rows by page into one JuEigyoshoRec entry per page.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    ''営業所データ

    Private Function SaveShuEigyoshoData() As Boolean
        '主たる営業所データ保存

        Dim I As Integer, X As Integer, J As Integer '' ループカウンタ
        ' Holds the LockPrefCustomMDB result. A value of zero or less means the lock was not
        ' taken, which starts the retry prompt loop.
        Dim lret As Long

        Dim dMaxDataFileID As Double '' DataFileIDテーブルより得た最大DataFileID+1
        Dim rsAdo As ADODB.Recordset
        Dim strsql As String

        ' True while no existing row is left to overwrite, so each pass of the write loop calls
        ' AddNew. It starts True only for an empty result and becomes True after the last existing
        ' row is used.
        Dim iEmptyData As Boolean
        ' Tracks whether BeginTrans has run, so the Catch block rolls back only an open
        ' transaction.
        Dim bInTrans As Boolean

        Dim ret As System.Windows.Forms.DialogResult

        Try

            'マウスカーソルをビジー状態に変更
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            '排他制御
            lret = LockPrefCustomMDB()
            ' Each OK retries the lock. Cancel returns False without opening the database.
            ' UnLockPrefCustomMDB is still called on this path.
            If lret <= 0 Then
                Do
                    ret = MessageBox.Show("主たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If ret <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        'マウスカーソルをビジー状態から元へ復帰
                        Cursor.Current = Cursors.Default
                        SaveShuEigyoshoData = False
                        Exit Function
                    End If
                    lret = LockPrefCustomMDB()
                Loop While lret <= 0
            End If

            ' If the connection cannot be opened, the lock is released and False is returned. No
            ' transaction has started at this point.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                'マウスカーソルをビジー状態から元へ復帰
                Cursor.Current = Cursors.Default
                SaveShuEigyoshoData = False
                Exit Function
            End If

            rsAdo = New ADODB.Recordset
            dMaxDataFileID = GetDataFileID()

            ' UseID 1 writes the DataFileID/DataFileIDStr columns and UseID 2 writes the _KY
            ' columns. Any other value returns False before a transaction begins.
            If UseID = 1 OrElse UseID = 2 Then
                ' Disabled rows are included here, unlike in the load. Ordering by page lets the
                ' existing rows line up by position with the EigyoshoData indexes.
                strsql = "SELECT * FROM tKAN_KAKUNINSOFU_MAIN" & MakeWHERESection(DataFileIDStr) & " ORDER BY page"
                ' The transaction starts before the disable pass, so the disabled flags and all
                ' later writes commit or roll back together.
                CNPrefCustom.BeginTrans()
                bInTrans = True
                rsAdo.Open(strsql, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                'マウスカーソルをビジー状態から元へ復帰
                Cursor.Current = Cursors.Default
                SaveShuEigyoshoData = False
                Exit Function
            End If

            I = 0
            iEmptyData = False
            If rsAdo.BOF = False And rsAdo.EOF = False Then
                rsAdo.MoveFirst()
                Do Until rsAdo.EOF()
                    I = I + 1
                    rsAdo.Update("disabled", 1)
                    rsAdo.MoveNext()
                Loop
                rsAdo.MoveFirst()
            End If
            If I = 0 Then iEmptyData = True

            ' And binds tighter than Or, so this reads as iEmptyData Or (not BOF and not EOF).
            If iEmptyData = True Or rsAdo.BOF = False And rsAdo.EOF = False Then

                If iEmptyData = False Then rsAdo.MoveFirst()

                ' Each array element becomes one row, and its page is X + 1.
                For X = 0 To ShuEigyoshoRec.EigyoshoData.Length - 1

                    ' データセル（営)を 1件だけ更新（または１件だけ新規追加）
                    If iEmptyData = True Then
                        rsAdo.AddNew()
                    End If
                    ' Each Update call with a field and value writes that field at once. A
                    ' transaction wraps these calls, so an exception rolls back every change.
                    rsAdo.Update("disabled", 0)

                    rsAdo.Update("CustomerID", CustID)

                    If UseID = 1 Then '' @DataFileID
                        rsAdo.Update("DataFileID", dMaxDataFileID)
                        rsAdo.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then '' @DataFileIDStr
                        rsAdo.Update("DataFileID_KY", dMaxDataFileID)
                        rsAdo.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        rsAdo.Close()
                        CNPrefCustom.RollbackTrans()
                        bInTrans = False
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        'マウスカーソルをビジー状態から元へ復帰
                        Cursor.Current = Cursors.Default
                        SaveShuEigyoshoData = False
                        Exit Function
                    End If

                    With ShuEigyoshoRec.EigyoshoData(X)

                        ' The submit date comes from the form and is the same for every row. Text
                        ' that is not a valid date, or that converts to the zero date, is stored
                        ' as DBNull.
                        If IsDate2(Trim(txtSubmitDate.Text)) = True AndAlso CDate2(Trim(txtSubmitDate.Text)) <> #12:00:00 AM# Then
                            rsAdo.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))
                        Else
                            rsAdo.Update(tFld_SubmitDate, System.DBNull.Value)
                        End If

                        UpdateData(rsAdo, tFld_MinCode, .sMinCode)
                        rsAdo.Update(tFld_PmtCheck0, .iPmtCheck0)
                        rsAdo.Update(tFld_PmtCheck1, .iPmtCheck1)
                        UpdateData(rsAdo, tFld_PmtYear, .sPmtYear)
                        UpdateData(rsAdo, tFld_PmtNo, .sPmtNo)
                        UpdateData(rsAdo, tFld_OfficeName, .sOfficeName)
                        UpdateData(rsAdo, tFld_OfficeAddress, .sOfficeAddress)
                        UpdateData(rsAdo, tFld_SekininshaName, .sKeiShiyoName)
                        UpdateData(rsAdo, tFld_SenninName(0), .sSenninName(0))
                        UpdateData(rsAdo, tFld_SenninName(1), .sSenninName(1))
                        UpdateData(rsAdo, tFld_SenninName(2), .sSenninName(2))
                        ' Stamps every written row with the current time.
                        rsAdo.Update("RecordUpdate", Now)
                        ' InetCheckDate is cleared only on rows added through AddNew. Overwritten
                        ' rows keep their stored value.
                        If iEmptyData = True Then
                            '初めてデータ入力している場合
                            rsAdo.Update("InetCheckDate", System.DBNull.Value)
                        End If
                        rsAdo.Update("page", X + 1)

                        ' The zero Date value marks a missing birthday and is stored as DBNull.
                        ' The load converts it back the same way.
                        If .dKeiShiyoBirthday <> #12:00:00 AM# Then
                            rsAdo.Update(tFld_SekininshaBirthday, .dKeiShiyoBirthday)
                        Else
                            rsAdo.Update(tFld_SekininshaBirthday, System.DBNull.Value)
                        End If
                        UpdateData(rsAdo, tFld_SekininshaJuminhyo, .sKeiShiyoJuminhyo)
                        UpdateData(rsAdo, tFld_SekininshaHoken, .sKeiShiyoHoken)
                        UpdateData(rsAdo, tFld_SekininshaToki, .sKeiShiyoToki)
                        UpdateData(rsAdo, tFld_SekininshaKyoka, .sKeiShiyoKyoka)
                        ' Names for indexes 0 to 2 are written above, so this loop writes names
                        ' only for J > 2. Birthday and the other Sennin fields are written for
                        ' every J.
                        For J = 0 To SenninPageNum - 1
                            If J > 2 Then UpdateData(rsAdo, tFld_SenninName(J), .sSenninName(J))

                            If .dSenninBirthday(J) <> #12:00:00 AM# Then
                                rsAdo.Update(tFld_SenninBirthday(J), .dSenninBirthday(J))
                            Else
                                rsAdo.Update(tFld_SenninBirthday(J), System.DBNull.Value)
                            End If

                            UpdateData(rsAdo, tFld_SenninJuminhyo(J), .sSenninJuminhyo(J))
                            UpdateData(rsAdo, tFld_SenninHoken(J), .sSenninHoken(J))
                            UpdateData(rsAdo, tFld_SenninKeiken(J), .sSenninKeiken(J))
                        Next J
                        UpdateData(rsAdo, tFld_HokenKanyu, .sHokenKanyu)
                        UpdateData(rsAdo, tFld_OfficeDocument, .sOfficeDocument)

                    End With

                    ' Moves to the next existing row to overwrite. After AddNew, it steps past the
                    ' newly added record.
                    rsAdo.MoveNext()

                    ' Switches to appending once the last existing row is used. Example: I = 2 and
                    ' 4 entries means X = 0 and 1 overwrite, the flag is set at X = 1, and X = 2
                    ' and 3 call AddNew. When I = 0, X never equals -1, and the flag is already
                    ' True.
                    If X = I - 1 Then
                        'レコード数が存在していた場合で、最後のレコードの場合
                        iEmptyData = True 'データ追加処理に切り替える
                    End If
                Next X
            End If

            ' The recordset is closed before CommitTrans, and bInTrans is cleared so later code
            ' does not roll back a committed transaction.
            rsAdo.Close()
            CNPrefCustom.CommitTrans()
            bInTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'マウスカーソルをビジー状態から元へ復帰
            Cursor.Current = Cursors.Default

            SaveShuEigyoshoData = True

        Catch ex As Exception
            ' CancelUpdate discards any pending row edit before the rollback. Each call has its
            ' own Try, so a failure in one still lets the connection close and the lock be
            ' released.
            If bInTrans Then
                Try
                    If rsAdo IsNot Nothing AndAlso rsAdo.State <> ObjectStateEnum.adStateClosed Then rsAdo.CancelUpdate()
                Catch
                End Try
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            'マウスカーソルをビジー状態から元へ復帰
            Cursor.Current = Cursors.Default
            SaveShuEigyoshoData = False
        End Try

    End Function

    ''' <summary>
    ''' Reads the secondary office rows into JuEigyoshoRec as an array of pages, each holding one
    ''' EigyoshoData record per row of that page, and adds one list entry per page. It returns False
    ''' on cancel, unusable UseID or exception, keeping whatever pages were built.
    ''' </summary>
    Private Function LoadJuEigyoshoData() As Boolean
        '従たる営業所データ読込

        Dim X As Integer, J As Integer '' ループカウンタ
        Dim lret As Long

        Dim dMaxDataFileID As Double '' DataFileIDテーブルより得た最大DataFileID+1
        Dim rsAdo As ADODB.Recordset
        Dim strsql As String

        Dim ret As System.Windows.Forms.DialogResult

        Try

            ' Resets to a single default page with a single default record, so the arrays are
            ' never empty even when no rows are found.
            JuEigyoshoNum = 0
            ReDim JuEigyoshoRec(0)  ''従たる営業所のレコード数の初期化
            ReDim JuEigyoshoRec(0).EigyoshoData(0)
            SetDefaultEigyoshoDataRec(JuEigyoshoRec(0).EigyoshoData(0))

            ' The list is cleared so that its item indexes match the rebuilt JuEigyoshoRec
            ' indexes.
            With lstJuEigyosho
                .DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
                .ItemHeight = 24
                .Items.Clear()
            End With

            'マウスカーソルをビジー状態に変更
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            '排他制御
            lret = LockPrefCustomMDB()
            ' Same lock retry loop as the save. Cancel returns False before anything is read.
            If lret <= 0 Then
                Do
                    ret = MessageBox.Show("従たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If ret <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        'マウスカーソルをビジー状態から元へ復帰
                        Cursor.Current = Cursors.Default
                        LoadJuEigyoshoData = False
                        Exit Function
                    End If
                    lret = LockPrefCustomMDB()
                Loop While lret <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                'マウスカーソルをビジー状態から元へ復帰
                Cursor.Current = Cursors.Default
                LoadJuEigyoshoData = False
                Exit Function
            End If

            rsAdo = New ADODB.Recordset
            dMaxDataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                ' Excludes disabled rows, which are the ones the save pattern leaves hidden.
                ' Ordering by page, then vno, keeps rows of one page adjacent, which the grouping
                ' below depends on.
                strsql = "SELECT * FROM tKAN_KAKUNINSOFU_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"
                rsAdo.Open(strsql, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else '' else if fileid or judgment,  no data thus let's return immediately.
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                'マウスカーソルをビジー状態から元へ復帰
                Cursor.Current = Cursors.Default
                LoadJuEigyoshoData = False
                Exit Function
            End If
            If rsAdo.BOF = False And rsAdo.EOF = False Then
                rsAdo.MoveFirst()
                ' The sentinel makes the first row always start a new page. A row joins the
                ' current page only when its page value equals the running page count. Example:
                ' pages 1, 1, 2 give counts 1 (J=0), 1 (J=1), 2 (J=0). A null or non-numeric page
                ' always starts a new page.
                JuEigyoshoNum = -999999
                J = 0
                Do Until rsAdo.EOF()
                    If IsDBNull(rsAdo.Fields("page").Value) = False AndAlso IsNumeric(rsAdo.Fields("page").Value) = True AndAlso CInt(rsAdo.Fields("page").Value) = JuEigyoshoNum Then
                        '* 同一ページ内である場合

                    Else
                        '* 異なるページになる場合

                        If JuEigyoshoNum <= -999999 Then JuEigyoshoNum = 0

                        JuEigyoshoNum = JuEigyoshoNum + 1

                        ''UPGRADE_NOTE: 配列 JuEigyoshoRec の下限は 0 ではなく 1 として扱われます。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
                        ReDim Preserve JuEigyoshoRec(JuEigyoshoNum - 1)

                        J = 0
                    End If

                    ''UPGRADE_NOTE: 配列 JuEigyoshoRec() の下限は 0 ではなく 1 として扱われます。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
                    ReDim Preserve JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(J)

                    ' Defaults are set first, so fields skipped below, such as a null PmtCheck,
                    ' keep their default values.
                    SetDefaultEigyoshoDataRec(JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(J))

                    With JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(J)


                        .sOfficeName = LoadData(rsAdo, tFld_OfficeName)
                        .sOfficeAddress = LoadData(rsAdo, tFld_OfficeAddress)

                        ' The KeiShiyo fields are filled from the Shiyonin columns of the sub
                        ' table.
                        .sKeiShiyoName = LoadData(rsAdo, tFld_ShiyoninName)
                        .sSenninName(0) = LoadData(rsAdo, tFld_SenninName(0))
                        .sSenninName(1) = LoadData(rsAdo, tFld_SenninName(1))
                        .sSenninName(2) = LoadData(rsAdo, tFld_SenninName(2))
                        .sMinCode = LoadData(rsAdo, tFld_MinCode)

                        ' "1" maps to 1 and any other non-null value maps to 0. A null value
                        ' leaves the default.
                        If IsDBNull(rsAdo.Fields(tFld_PmtCheck0).Value) = False Then
                            If CStr(rsAdo.Fields(tFld_PmtCheck0).Value) = "1" Then
                                .iPmtCheck0 = 1
                            Else
                                .iPmtCheck0 = 0
                            End If
                        End If
                        If IsDBNull(rsAdo.Fields(tFld_PmtCheck1).Value) = False Then
                            If CStr(rsAdo.Fields(tFld_PmtCheck1).Value) = "1" Then
                                .iPmtCheck1 = 1
                            Else
                                .iPmtCheck1 = 0
                            End If
                        End If
                        .sPmtYear = LoadData(rsAdo, tFld_PmtYear)
                        .sPmtNo = LoadData(rsAdo, tFld_PmtNo)


                        ' A null or invalid birthday becomes the zero Date value, the same marker
                        ' for "no date" that the save uses.
                        If IsDBNull(rsAdo.Fields(tFld_ShiyoninBirthday).Value) = False AndAlso IsDate2(rsAdo.Fields(tFld_ShiyoninBirthday).Value) = True Then
                            .dKeiShiyoBirthday = CDate2(rsAdo.Fields(tFld_ShiyoninBirthday).Value)
                        Else
                            .dKeiShiyoBirthday = #12:00:00 AM#
                        End If
                        .sKeiShiyoJuminhyo = LoadData(rsAdo, tFld_ShiyoninJuminhyo)
                        ' Empty text fields are replaced with fixed default strings of the same
                        ' form for each field.
                        If VB.Len(.sKeiShiyoJuminhyo) <= 0 Then .sKeiShiyoJuminhyo = "0#"
                        .sKeiShiyoHoken = LoadData(rsAdo, tFld_ShiyoninHoken)
                        If VB.Len(.sKeiShiyoHoken) <= 0 Then .sKeiShiyoHoken = "0#"
                        .sKeiShiyoIninjo = LoadData(rsAdo, tFld_ShiyoninIninjo)
                        If VB.Len(.sKeiShiyoIninjo) <= 0 Then .sKeiShiyoIninjo = "0"

                        ' Names for indexes 0 to 2 are read above, so names are read here only for
                        ' X > 2.
                        For X = 0 To SenninPageNum - 1
                            If X > 2 Then .sSenninName(X) = LoadData(rsAdo, tFld_SenninName(X))
                            If IsDBNull(rsAdo.Fields(tFld_SenninBirthday(X)).Value) = False AndAlso IsDate2(rsAdo.Fields(tFld_SenninBirthday(X)).Value) = True Then
                                .dSenninBirthday(X) = CDate2(rsAdo.Fields(tFld_SenninBirthday(X)).Value)
                            Else
                                .dSenninBirthday(X) = #12:00:00 AM#
                            End If
                            .sSenninJuminhyo(X) = LoadData(rsAdo, tFld_SenninJuminhyo(X))
                            If VB.Len(.sSenninJuminhyo(X)) <= 0 Then .sSenninJuminhyo(X) = "0#"
                            .sSenninHoken(X) = LoadData(rsAdo, tFld_SenninHoken(X))
                            If VB.Len(.sSenninHoken(X)) <= 0 Then .sSenninHoken(X) = "0#"
                            .sSenninKeiken(X) = LoadData(rsAdo, tFld_SenninKeiken(X))
                            If VB.Len(.sSenninKeiken(X)) <= 0 Then .sSenninKeiken(X) = "0#0#0#0"

                        Next X

                        .sHokenKanyu = LoadData(rsAdo, tFld_HokenKanyu)
                        If VB.Len(.sHokenKanyu) <= 0 Then .sHokenKanyu = "0#0"
                        .sOfficeDocument = LoadData(rsAdo, tFld_OfficeDocument)
                        If VB.Len(.sOfficeDocument) <= 0 Then .sOfficeDocument = "0#0#0#0"

                        ' Only the first record of each page adds a list item, so each list index
                        ' equals its page index. A blank office name shows a placeholder instead.
                        If J = 0 Then
                            If VB.Len(.sOfficeName) <= 0 Then
                                Call lstJuEigyosho.Items.Add("（営業所名未入力）")
                            Else
                                Call lstJuEigyosho.Items.Add(.sOfficeName)
                            End If
                        End If

                    End With

                    rsAdo.MoveNext()
                    J = J + 1

                Loop

            End If

            rsAdo.Close()

            ' Keeps the page count from going below zero.
            If JuEigyoshoNum <= 0 Then JuEigyoshoNum = 0

            ' With an empty list, the info label is shown and iEditingIndex is set to -1, meaning
            ' nothing is selected. Otherwise editing starts at page 0.
            If lstJuEigyosho.Items.Count <= 0 Then
                lblInfo.Visible = True
                iEditingIndex = -1
            Else
                iEditingIndex = 0
            End If

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            'マウスカーソルをビジー状態から元へ復帰
            Cursor.Current = Cursors.Default

            LoadJuEigyoshoData = True

        Catch ex As Exception

            ' The recordset is read-only with no transaction, so cleanup only closes the
            ' connection and releases the lock. Pages loaded before the error stay in
            ' JuEigyoshoRec and the list.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            'マウスカーソルをビジー状態から元へ復帰
            Cursor.Current = Cursors.Default

            If JuEigyoshoNum <= 0 Then JuEigyoshoNum = 0

            If lstJuEigyosho.Items.Count <= 0 Then
                lblInfo.Visible = True
                iEditingIndex = -1
            Else
                iEditingIndex = 0
            End If

            LoadJuEigyoshoData = False

        End Try

    End Function

End Class
