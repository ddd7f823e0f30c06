' Keeps the form's per-person pages (name, bSennin flag, birthday and history slots) in step with
' a staff candidate list and with the t42_SHIYONIN_RYAKUREKI_MAIN table. LoadGMeiboRecData or
' LoadShokuinRecData fills GijutsuShokuinRec. AddShiyonin passes that list to SelectShokuin and
' merges the chosen people into ShiyoninRyakurekiPageRec. LoadShiyoninData and SaveShiyoninData
' move the page header fields between that array and the database while holding a shared-file
' lock. Arrays are redimensioned with the filled count as upper bound, leaving one spare slot, and
' AddShiyonin reads UBound of the selection as its count.
Option Strict Off
Option Explicit On

Imports adoDB
Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form
    '=========================================================
    '顧客ID
    '現在のページの最大数
    '技術職員リストデータ配列
    '使用人（技術職員）略歴データレコード
    '使用人（技術職員）略歴データレコード（すべての略歴データが設定されていないとき用）
    '編集中かどうかのフラグ

    'データベース

    Private Sub LoadGMeiboRecData()

        ' Rebuilds GijutsuShokuinRec from the name grid in GMeiboRec_RowData(0). It keeps people
        ' with no ShokuinRec match, plus matched people whose Bunrui(9) is not "○" and whose
        ' Bunrui(10) is empty. Any exception ends the scan silently and leaves the entries
        ' gathered so far.
        Dim Born As Date
        Dim index As Integer
        Dim indexRow As Integer
        Dim indexCol As Integer
        Dim sName As String
        Dim iRet As Integer
        ' g counts filled entries in GijutsuShokuinRec, and entry g-1 is the one being written.
        Dim g As Integer

        Try
            '保存データすべてがグローバル変数から取得されているのか調べる
            g = 0

            '職員データをすべて取得する
            ReDim GijutsuShokuinRec(1)
            ' The grid is read as 30 rows per column, so a Row array of 90 cells gives columns 0
            ' to 2; a remainder of fewer than 30 cells is not visited.
            For indexCol = 0 To GMeiboRec_RowData(0).Row.Length \ 30 - 1
                For indexRow = 0 To 30 - 1
                    ' A cell counts as a person if either name part is non-blank after trimming;
                    ' blank cells are skipped without touching g.
                    If Len(Trim(GMeiboRec_RowData(0).Row(indexRow, indexCol).Namae(0))) > 0 OrElse Len(Trim(GMeiboRec_RowData(0).Row(indexRow, indexCol).Namae(1))) > 0 Then
                        ' Parts are joined with a full-width space. AddShiyonin ignores both half-
                        ' and full-width spaces when matching names, so spacing differences do not
                        ' turn one person into two.
                        sName = Trim(GMeiboRec_RowData(0).Row(indexRow, indexCol).Namae(0)) & "　" _
                            & Trim(GMeiboRec_RowData(0).Row(indexRow, indexCol).Namae(1))
                        'スペースを削除
                        sName = Trim(sName)

                        ' A missing or unparseable birthday becomes Date.MinValue, which
                        ' SaveShiyoninData later writes as DBNull.
                        If Len(GMeiboRec_RowData(0).Row(indexRow, indexCol).Born) > 0 Then
                            If IsDate2(GMeiboRec_RowData(0).Row(indexRow, indexCol).Born) Then
                                Born = CDate2(GMeiboRec_RowData(0).Row(indexRow, indexCol).Born)
                            Else
                                Born = Date.MinValue
                            End If
                        Else
                            Born = Date.MinValue
                        End If

                        ' A negative result means no ShokuinRec match for this name and birthday.
                        ' Otherwise it is the matching index, whose Bunrui values decide inclusion
                        ' and are copied into the new entry.
                        iRet = CheckSameNameShokuinMeibo(sName, Born)
                        If iRet < 0 _
                            OrElse (iRet >= 0 _
                            AndAlso ShokuinRec(iRet).Bunrui(9) <> "○" _
                            AndAlso Len(ShokuinRec(iRet).Bunrui(10)) <= 0) Then
                            g = g + 1
                            ' The first entry fits the initial two-slot array. Later entries grow
                            ' it so the upper bound equals g, e.g. the third entry makes indices 0
                            ' to 3 with index 3 spare.
                            If g > 1 Then
                                ReDim Preserve GijutsuShokuinRec(g)
                            End If
                            GijutsuShokuinRec(g - 1).sName = sName
                            GijutsuShokuinRec(g - 1).dBirthday = Born
                            GijutsuShokuinRec(g - 1).Initialize()
                            If iRet >= 0 Then
                                ' Copies every Bunrui element of the matched record, so the target
                                ' Bunrui must be at least as long as the source.
                                For index = 0 To UBound(ShokuinRec(iRet).Bunrui)
                                    GijutsuShokuinRec(g - 1).Bunrui(index) = ShokuinRec(iRet).Bunrui(index)
                                Next
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds GijutsuShokuinRec directly from ShokuinRec. It keeps records whose Bunrui(0) is
    ''' "○", that have a non-blank name part, whose Bunrui(9) is not "○" and whose Bunrui(10) is
    ''' empty. Names and birthdays are normalised as in LoadGMeiboRecData, and exceptions end the
    ''' scan silently.
    ''' </summary>
    Private Sub LoadShokuinRecData()

        Dim Born As Date
        Dim index As Integer
        Dim indexShokuin As Integer
        Dim sName As String
        Dim iRet As Integer
        Dim g As Integer

        Try
            '保存データすべてがグローバル変数から取得されているのか調べる
            g = 0

            '職員データをすべて取得する
            ReDim GijutsuShokuinRec(1)
            For indexShokuin = 0 To UBound(ShokuinRec)
                With ShokuinRec(indexShokuin)
                    If .Bunrui(0) = "○" Then
                        If Len(Trim(.Namae(0))) > 0 OrElse Len(Trim(.Namae(1))) > 0 Then
                            If .Bunrui(9) <> "○" AndAlso Len(.Bunrui(10)) <= 0 Then
                                sName = Trim(.Namae(0)) & "　" _
                                    & Trim(.Namae(1))
                                'スペースを削除
                                sName = Trim(sName)
                                '生年月日
                                If Len(.Born) > 0 Then
                                    If IsDate2(.Born) Then
                                        Born = CDate2(.Born)
                                    Else
                                        Born = Date.MinValue
                                    End If
                                Else
                                    Born = Date.MinValue
                                End If
                                g = g + 1
                                If g > 1 Then
                                    ReDim Preserve GijutsuShokuinRec(g)
                                End If
                                GijutsuShokuinRec(g - 1).sName = sName
                                GijutsuShokuinRec(g - 1).dBirthday = Born
                                GijutsuShokuinRec(g - 1).Initialize()
                                If iRet >= 0 Then
                                    For index = 0 To UBound(.Bunrui)
                                        GijutsuShokuinRec(g - 1).Bunrui(index) = .Bunrui(index)
                                    Next
                                End If
                            End If
                        End If
                    End If
                End With
            Next

        Catch ex As Exception
        End Try

    End Sub
    '===================================================================================================
    '   機能      : 使用人（技術職員）を追加する
    '　　　　　　　　新規の使用人ならば、最後のページに追加する
    '===================================================================================================
    Private Sub AddShiyonin(ByVal bFirstLoad As Boolean)

        ' Opens SelectShokuin over GijutsuShokuinRec, so one of the two loaders must have filled
        ' it first. On OK the chosen list either replaces every page (bFirstLoad) or is merged
        ' into the existing pages by name and birthday.
        Dim index As Integer
        Dim i As Integer
        Dim index2 As Integer
        Dim iMaxPage As Integer
        Dim bFound As Boolean
        Dim s1 As String
        Dim s2 As String
        Dim ret As System.Windows.Forms.DialogResult
        ' Receives the chosen people; its upper bound is taken as the number of chosen entries.
        Dim sGijutsuRec() As ShokuinDataRec

        Try

            ReDim sGijutsuRec(1)
            '使用人対象者リストを取得する
            ret = SelectShokuin(GijutsuShokuinRec, sGijutsuRec, 42, 4200, bFirstLoad)

            ' Any result other than OK leaves the pages, CurrentMaxPage and bEdit as they were.
            If ret = System.Windows.Forms.DialogResult.OK Then
                If bFirstLoad = True Then
                    '使用人（技術職員）情報が存在しなかったとき
                    CurrentMaxPage = UBound(sGijutsuRec)

                    ' ReDim without Preserve discards all earlier pages; the upper bound of
                    ' CurrentMaxPage leaves one spare slot, the same layout LoadShiyoninData
                    ' produces when it grows the array.
                    ReDim ShiyoninRyakurekiPageRec(CurrentMaxPage)

                    'すべての使用人を作成する
                    For index = 0 To CurrentMaxPage - 1
                        With ShiyoninRyakurekiPageRec(index)
                            '使用人姓名
                            .sName = sGijutsuRec(index).sName
                            '専任であるかどうか
                            If sGijutsuRec(index).Bunrui(1) = "○" Then
                                .bSennin = True
                            Else
                                .bSennin = False
                            End If
                            '生年月日
                            .dBirthday = sGijutsuRec(index).dBirthday

                            ' Six history slots are allocated but only indices 0 to 4 are reset.
                            ' CheckPageDataExist likewise inspects only up to Length minus 2.
                            ReDim .ShokurekiData(5)

                            'すべての履歴レコードに初期値(null文字）を設定する
                            For i = 0 To 4
                                .ShokurekiData(i) = DefaultRyakurekiRec
                            Next
                        End With
                    Next index
                Else
                    '使用人（技術職員）情報が存在するとき

                    '存在するすべての使用人を追加する
                    iMaxPage = CurrentMaxPage
                    ' iMaxPage is fixed before this loop, so pages appended during this pass are
                    ' not searched; two chosen entries with the same name and birthday would both
                    ' be appended.
                    For index2 = 0 To UBound(sGijutsuRec) - 1
                        '最初はまだ追加されていない使用人とおもう
                        bFound = False

                        '今まで追加された使用人の最後のページまでをサーチする
                        For index = 0 To iMaxPage - 1
                            With ShiyoninRyakurekiPageRec(index)

                                s1 = Replace(.sName, "　", " ")
                                s1 = Replace(s1, " ", "")
                                s2 = Replace(sGijutsuRec(index2).sName, "　", " ")
                                s2 = Replace(s2, " ", "")
                                '存在すればそれに置き換える
                                If s1 = s2 AndAlso DateDiff(DateInterval.Day, .dBirthday, sGijutsuRec(index2).dBirthday) = 0 Then
                                    ' A match refreshes the name, flag and birthday but keeps the
                                    ' page's history rows. The loop does not stop at the first
                                    ' hit, so every matching page is refreshed.
                                    .sName = sGijutsuRec(index2).sName
                                    '専任であるかどうか
                                    If sGijutsuRec(index2).Bunrui(1) = "○" Then
                                        .bSennin = True
                                    Else
                                        .bSennin = False
                                    End If
                                    '生年月日
                                    .dBirthday = sGijutsuRec(index2).dBirthday
                                    bFound = True
                                End If
                            End With
                        Next index
                        'まだサーチで見つからなければ追加する
                        If bFound = False Then
                            ' New people go to the end. With 3 pages, CurrentMaxPage becomes 4,
                            ' the array gets upper bound 4, and the person is written to index 3.
                            CurrentMaxPage = CurrentMaxPage + 1

                            ReDim Preserve ShiyoninRyakurekiPageRec(CurrentMaxPage)

                            With ShiyoninRyakurekiPageRec(CurrentMaxPage - 1)
                                '使用人（技術職員）姓名を設定する
                                .sName = sGijutsuRec(index2).sName
                                '専任であるか
                                If sGijutsuRec(index2).Bunrui(1) = "○" Then
                                    .bSennin = True
                                Else
                                    .bSennin = False
                                End If
                                '生年月日
                                .dBirthday = sGijutsuRec(index2).dBirthday
                                ReDim .ShokurekiData(5)

                                'とりあえず履歴レコードに初期値(null文字）を設定する
                                For i = 0 To 4
                                    .ShokurekiData(i) = DefaultRyakurekiRec
                                Next
                            End With
                        End If
                    Next index2
                End If

                ' Control states are refreshed and the current page is redrawn after any change,
                ' before bEdit is raised.
                Call SetViewFuncStatus()
                Call SetPageEditFuncStatus()

                Call ShowCurrentPageData()

                '編集中
                bEdit = True
            End If

        Catch ex As Exception
            ' An error only restores the cursor; pages already changed before the failure stay
            ' changed.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    '===================================================================================================
    '   機能      : 使用人（技術職員）略歴データファイルを読み込み
    '
    '   返り値    : True  - 読み込みOK
    '               False - 読み込み失敗
    '===================================================================================================
    Private Function LoadShiyoninData() As Boolean

        ' Overwrites the header fields of pages in page order from rows with disabled = 0; history
        ' data is not read here. Pages past the row count keep their contents, and CurrentMaxPage
        ' can grow here but is never reduced.
        Dim recIndex As Integer
        Dim dataFileID As Double
        Dim lRet As Long
        Dim result As System.Windows.Forms.DialogResult
        Dim objRS As Recordset
        Dim strSQL As String

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            'LANにおけるロック
            lRet = LockPrefCustomMDB
            If lRet <= 0 Then
                ' Retries the lock for as long as the user answers OK. Cancel releases the lock
                ' and returns False without opening the database.
                Do
                    result = MessageBox.Show("使用人（技術職員）のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If result <> System.Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        LoadShiyoninData = False

                        Exit Function
                    End If
                    lRet = LockPrefCustomMDB
                Loop While (lRet <= 0)
            End If

            ' Every exit after this point releases the lock, and exits after a successful open
            ' also close the connection.
            If Not OpenDBPrefCustom Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadShiyoninData = False

                Exit Function
            End If

            objRS = New Recordset

            'データベースの検索
            dataFileID = GetDataFileID
            ' Only UseID 1 and 2 are handled; any other value closes, unlocks and returns False.
            ' MakeWHERESection must yield a WHERE clause, because " AND disabled = 0" is appended
            ' to it.
            If UseID = 1 Or UseID = 2 Then
                strSQL = "SELECT * FROM t42_SHIYONIN_RYAKUREKI_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page"
                objRS.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadShiyoninData = False

                Exit Function
            End If

            If objRS.BOF = False And objRS.EOF = False Then
                Call objRS.MoveFirst()

                recIndex = 0
                Do Until objRS.EOF

                    recIndex = recIndex + 1

                    ' recIndex is 1-based. When a row arrives beyond the existing pages, the array
                    ' grows to upper bound recIndex and CurrentMaxPage becomes recIndex. For
                    ' example, with 2 pages and 3 rows, the third row sets both to 3.
                    If recIndex > CurrentMaxPage Then
                        '現在保持している以上のレコードが来た場合は１つ追加する
                        ReDim Preserve ShiyoninRyakurekiPageRec(recIndex)
                        CurrentMaxPage = CurrentMaxPage + 1
                    End If

                    With ShiyoninRyakurekiPageRec(recIndex - 1)

                        '保存してある使用人（技術職員）姓名を読み込む
                        .sName = LoadData(objRS, tFld_Name)
                        '専任であるか
                        If IsDBNull(objRS.Fields(tFld_Sennin).Value) = False Then
                            ' Only the text "1" sets the flag. SaveShiyoninData writes 1 or 2, and
                            ' null or any other value reads as False.
                            If CStr(objRS.Fields(tFld_Sennin).Value) = "1" Then
                                .bSennin = True
                            Else
                                .bSennin = False
                            End If
                        Else
                            .bSennin = False
                        End If

                        '生年月日
                        If IsDBNull(objRS.Fields(tFld_Birthday).Value) = False Then
                            ' Null or unparseable birthdays become Date.MinValue, the value
                            ' SaveShiyoninData turns back into DBNull.
                            If IsDate2(objRS.Fields(tFld_Birthday).Value) Then
                                .dBirthday = CDate2(CStr(objRS.Fields(tFld_Birthday).Value))
                            Else
                                .dBirthday = Date.MinValue
                            End If
                        Else
                            .dBirthday = Date.MinValue
                        End If
                    End With

                    Call objRS.MoveNext()
                Loop
            End If

            Call objRS.Close()

            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadShiyoninData = True

        Catch ex As Exception

            ' Any exception closes the connection, releases the lock and returns False; pages
            ' already overwritten keep the new values.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadShiyoninData = False

        End Try

    End Function
    '===================================================================================================
    '   機能      : 使用人（技術職員）略歴データを保存
    '
    '   返り値    : True  - 正常終了
    '               False - 異常終了
    '===================================================================================================
    Private Function SaveShiyoninData() As Boolean

        ' Writes one row per page inside a transaction, reusing the data file's existing rows in
        ' page order instead of deleting them.
        Dim recIndex As Integer
        Dim pageIndex As Integer
        Dim dataFileID As Double
        Dim lRet As Long
        Dim result As System.Windows.Forms.DialogResult
        Dim objRS As Recordset
        Dim makeNewData As Boolean
        Dim strSQL As String
        Dim bTrans As Boolean = False

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            'LANにおけるロック
            lRet = LockPrefCustomMDB
            If lRet <= 0 Then
                Do
                    result = MessageBox.Show("使用人（技術職員）のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If result <> System.Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        SaveShiyoninData = False

                        Exit Function
                    End If
                    lRet = LockPrefCustomMDB
                Loop While (lRet <= 0)
            End If

            If Not OpenDBPrefCustom Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveShiyoninData = False

                Exit Function
            End If

            objRS = New Recordset

            'データベースの検索
            dataFileID = GetDataFileID
            If UseID = 1 Or UseID = 2 Then
                ' Unlike the load query, this one has no disabled filter, so rows disabled by an
                ' earlier save are reused too; the cursor is opened for updating.
                strSQL = "SELECT * FROM t42_SHIYONIN_RYAKUREKI_MAIN" & MakeWHERESection(DataFileIDStr) & " ORDER BY page"
                objRS.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveShiyoninData = False

                Exit Function
            End If

            ' bTrans records that a transaction is open, so the Catch block rolls back only after
            ' BeginTrans has succeeded.
            CNPrefCustom.BeginTrans()
            bTrans = True

            recIndex = 0
            makeNewData = False
            ' First pass: every existing row is marked disabled = 1 and counted in recIndex. Rows
            ' the page loop does not reach stay disabled, which hides them from LoadShiyoninData.
            If objRS.BOF = False And objRS.EOF = False Then
                Call objRS.MoveFirst()
                Do Until objRS.EOF
                    recIndex = recIndex + 1
                    Call objRS.Update("disabled", 1)
                    Call objRS.MoveNext()
                Loop
                Call objRS.MoveFirst()
            End If

            If recIndex = 0 Then
                makeNewData = True
            End If

            If makeNewData = True OrElse (objRS.BOF = False And objRS.EOF = False) Then

                If makeNewData = False Then
                    Call objRS.MoveFirst()
                End If

                ' Each page overwrites the next existing row until recIndex rows are used, then
                ' new rows are added. With 3 rows and 5 pages, pages 1 to 3 re-enable and
                ' overwrite rows and pages 4 and 5 are added. With 5 rows and 3 pages, rows 4 and
                ' 5 stay disabled.
                For pageIndex = 0 To CurrentMaxPage - 1

                    If makeNewData = True Then
                        Call objRS.AddNew()
                    End If

                    '顧客番号をセットする
                    Call objRS.Update("disabled", 0)
                    Call objRS.Update("CustomerID", CustID)
                    ' UseID 1 writes DataFileID and DataFileIDStr, and UseID 2 writes the _KY
                    ' columns; any other value rolls back the whole save.
                    If UseID = 1 Then
                        Call objRS.Update("DataFileID", dataFileID)
                        Call objRS.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        Call objRS.Update("DataFileID_KY", dataFileID)
                        Call objRS.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        Call CloseDBPrefCustom()
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        SaveShiyoninData = False

                        Exit Function
                    End If
                    ' page is stored 1-based, matching the ORDER BY page used when loading.
                    Call objRS.Update("page", pageIndex + 1)

                    With ShiyoninRyakurekiPageRec(pageIndex)
                        '使用人（技術職員）姓名を設定する
                        Call UpdateData(objRS, tFld_Name, .sName)
                        '専任であるか
                        If .bSennin = True Then
                            ' The flag is stored as 1 or 2, never null; LoadShiyoninData treats
                            ' only 1 as set.
                            Call objRS.Update(tFld_Sennin, 1)
                        Else
                            Call objRS.Update(tFld_Sennin, 2)
                        End If
                        '生年月日
                        If .dBirthday <> Date.MinValue Then
                            Call objRS.Update(tFld_Birthday, .dBirthday)
                        Else
                            Call objRS.Update(tFld_Birthday, System.DBNull.Value)
                        End If
                    End With

                    '顧客番号の最終更新日時を更新する
                    Call objRS.Update("RecordUpdate", Now)
                    '初めて書き込むときは削除日をインサートする
                    If makeNewData = True Then
                        ' Only newly added rows get InetCheckDate cleared; reused rows keep their
                        ' stored value.
                        Call objRS.Update("InetCheckDate", System.DBNull.Value)
                    End If

                    Call objRS.MoveNext()

                    ' Once the last existing row is written (pageIndex = recIndex - 1), later
                    ' pages switch to AddNew. With recIndex 0 this test never matches, and
                    ' makeNewData is already True.
                    If pageIndex = recIndex - 1 Then
                        makeNewData = True
                    End If
                Next
            End If

            Call objRS.Close()

            ' The commit comes only after every page is written, so an exception mid-loop is
            ' undone by the rollback in Catch.
            CNPrefCustom.CommitTrans()
            bTrans = False

            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveShiyoninData = True

        Catch ex As Exception

            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveShiyoninData = False

        End Try
    End Function

    '===================================================================================================
    '   機能      : ページにデータが存在しているかの確認
    '
    '   返り値    : True  - データあり
    '               False - データなし
    '===================================================================================================
    Private Function CheckPageDataExist() As Boolean
        ' Returns True as soon as any page has a name, a set flag or a birthday. It also returns
        ' True if any field is filled in history slots 0 to Length minus 2, which is 0 to 4 for
        ' the six-slot arrays AddShiyonin allocates. Any exception yields False.
        Dim i As Integer, j As Integer

        Try
            For i = 0 To CurrentMaxPage - 1
                With ShiyoninRyakurekiPageRec(i)
                    If Len(.sName) > 0 Or .bSennin Or .dBirthday <> Date.MinValue Then Return True

                    For j = 0 To .ShokurekiData.Length - 2
                        With .ShokurekiData(j)
                            If .dFromDate <> Date.MinValue Or .dToDate <> Date.MinValue Or _
                                Len(.sOffice) > 0 Or Len(.sPost) > 0 Or .iSyuruiNo <> 0 Or _
                                    Len(.sTotalYear) > 0 Or Len(.sTotalMonth) > 0 Then
                                Return True
                            End If
                        End With
                    Next
                End With
            Next

            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------------
    '   日付列(0:自, 1:至)の入力形式から日なしフラグ列(7, 8)を設定する
    '   （年月形式で入力された場合 "1"、それ以外 "2"）
    '------------------------------------------------------------------------------------
    Private Sub CheckInputYearMonthDate(ByRef dgv As System.Windows.Forms.DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        ' Columns other than those named "0" and "1" are left untouched. Because an empty cell
        ' always gives "2", clearing a date also resets its flag even when YearMonthStyle is on.
        Try
            Dim udtCell As System.Windows.Forms.DataGridViewCell = dgv.Item(ColumnIndex, RowIndex)
            Dim strFlagCol As String

            Select Case dgv.Columns(ColumnIndex).Name
                Case "0"
                    strFlagCol = "7"
                Case "1"
                    strFlagCol = "8"
                Case Else
                    Exit Sub
            End Select

            If YearMonthStyle = True AndAlso Len(Convert.ToString(udtCell.Value)) > 0 Then
                dgv.Item(strFlagCol, RowIndex).Value = "1"
            Else
                dgv.Item(strFlagCol, RowIndex).Value = "2"
            End If
        Catch ex As Exception
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    '   パラメータで渡したカラムコード配列(iColCode)を内部カラムコード配列にコピーする
    '------------------------------------------------------------------------------------
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' ColCode gets upper bound count, leaving one spare slot, and receives the first count
        ' elements. iColCode must hold at least count values; otherwise the copy stops where it
        ' fails and the error is swallowed. With count 0 nothing is copied.
        Dim i As Integer
        Try
            MaxColNum = count
            ReDim ColCode(MaxColNum)        '確保する配列数を設定

            For i = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
