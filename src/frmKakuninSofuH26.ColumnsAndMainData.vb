' Loads and saves the office confirmation data kept in the custom database: one main record per
' data file in tKAN_KAKUNINSOFULIGHT_MAIN and a list of office rows in tKAN_KAKUNINSOFULIGHT_SUB.
' Each load or save method takes the exclusive lock with LockPrefCustomMDB and asks the user
' whether to retry while the lock fails. It then opens the connection and runs one query filtered
' by MakeWHERESection(DataFileIDStr), and it releases the lock before returning. Main data moves
' between the table and the form-level MainEigyoshoRec and EigyoshoNum. Sub data moves from the
' table into SubEigyoshoRec, indexed by read order. The field-name constants below are shared by
' these methods, and UseID must be 1 or 2, otherwise each load and save method returns False
' without reading or writing rows.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frmKakuninSofuH26
    Inherits System.Windows.Forms.Form

    '-----------（営業所　メインEigyosyoData）-------------------
    '///提出日
    Private Const tFld_SubmitDate As String = "SubmitDate"
    '///受理日
    Private Const tFld_AccepteDate As String = "AccepteDate"
    '///速報最小回答日発生
    Private Const tFld_MinCode As String = "MinCode"
    '///速報回答有無_終了１回目
    Private Const tFld_PmtCheck0 As String = "PmtCheck0"
    '///速報回答有無_終了２回目
    Private Const tFld_PmtCheck1 As String = "PmtCheck1"
    ''///速報回答年_終了１回目
    Private Const tFld_PmtYear As String = "PmtYear"
    ''///速報回答月_終了１回目
    Private Const tFld_PmtNo As String = "PmtNo"
    ''///修正有無_終了１回目
    Private Const tFld_ShuCheck0 As String = "ShuCheck0"
    ''///修正有無_終了２回目
    Private Const tFld_ShuCheck1 As String = "ShuCheck1"

    '-----------（営業所　サブEigyosyoData）-------------------
    ''///印刷
    Private Const tFld_Print As String = "Print"
    ''///事業所名称

    Private Const tFld_OfficeName As String = "OfficeName"
    ''///事務所管理責任者
    Private Const tFld_Kanrisekininsya As String = "Kanrisekininsya"


    ''///事務所令(事591)３号使用人
    Private Const tFld_Rei3shiyounin As String = "Rei3shiyounin"

    ''///第１種外交員
    Private Const tFld_Sennin As String = "Sennin"

    ''///営業所支配人
    Private Const tFld_Eigyousyo As String = "Eigyousyo"

    ''///保険勧誘従事員
    Private Const tFld_HokenKanyu As String = "HokenKanyu"

    ''///営業所数
    Private Const tFld_EigyouNum As String = "EigyouNum"


    ''' <summary>
    ''' Resets one office row to its defaults: printing switched on (1), an empty office name and
    ''' each of the five role flags at 0. Other fields of the record keep their values. Any
    ''' exception is swallowed, so the call never fails toward the caller.
    ''' </summary>
    Private Sub SetDefaultEigyoshoDataRec(ByRef rec As SubEigyoshoDataRec)
        Try
            rec.print = 1
            rec.sOfficeName = ""

            rec.Kanrisekininsya = 0
            rec.Rei3shiyounin = 0
            rec.Sennin = 0
            rec.Eigyousyo = 0
            rec.HokenKanyu = 0

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills MainEigyoshoRec and EigyoshoNum from the enabled main rows of the current data file
    ''' and returns True on success. It returns False when the user cancels the lock retry, the
    ''' database cannot be opened, UseID is neither 1 nor 2, or any step throws.
    ''' </summary>
    Private Function LoadMainEigyoshoData() As Boolean

        ' Set only when a row carries MinCode, PmtYear or PmtNo, or a PmtCheck flag equal to "1".
        ' Dates, ShuCheck flags and a PmtCheck of 0 do not count, so a row holding only those
        ' still leads to the LoadWsKihonData fallback.
        Dim dataFindFlg As Boolean = False
        Dim cmdTmp As String
        Dim dataFileID As Double
        Dim resDialogResult As DialogResult
        Dim rs As Recordset
        Dim resLockPrefCustom As Long
        '営業所データメインレコードを読込む

        Try

            ' The wait cursor is reset to Default on each return path below, including the catch
            ' block.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            'DBを排他モードで開く
            resLockPrefCustom = LockPrefCustomMDB()

            '同時に1ユーザーのみ接続、
            If resLockPrefCustom <= 0 Then
                ' Retry loop: a lock result of zero or less means the lock was not taken. OK tries
                ' again, and the loop repeats until the lock succeeds. Cancel leaves the function
                ' with False.
                Do
                    resDialogResult = MessageBox.Show("営業所のデータベース（表外部分）に接続できません。再接続を行いますか？　", "データ読込",
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If resDialogResult <> System.Windows.Forms.DialogResult.OK Then


                        '排他を解除して閉じる
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        LoadMainEigyoshoData = False
                        Exit Function
                    End If
                    resLockPrefCustom = LockPrefCustomMDB()

                Loop While resLockPrefCustom <= 0

            End If
            '営業所テーブルを開く
            If OpenDBPrefCustom() = False Then
                '排他を解除して閉じる
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                LoadMainEigyoshoData = False
                Exit Function
            End If
            rs = New ADODB.Recordset

            'データファイルIDを持っておく
            dataFileID = GetDataFileID()
            ' Only UseID 1 and 2 have a data file key to query by. Any other value closes the
            ' connection, releases the lock and returns False before a recordset is opened.
            If UseID = 1 Or UseID = 2 Then
                '営業所管理のメインデータは「マスターデータの一部」
                'レコードから各営業所のデータを読込む
                cmdTmp = "SELECT * FROM tKAN_KAKUNINSOFULIGHT_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' A read-only cursor is enough because this method never writes. The disabled = 0
                ' filter skips rows that SaveMainEigyoshoData has marked as superseded.
                rs.Open(cmdTmp, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                '名称未設定の場合
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                LoadMainEigyoshoData = False
                Exit Function
            End If

            ' With no matching rows the loop is skipped, MainEigyoshoRec keeps its previous
            ' contents and dataFindFlg stays False.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()


                ' Each row overwrites the same MainEigyoshoRec fields, so when more than one
                ' enabled row matches, the last row read wins. A NULL column leaves its field as
                ' it was, except the two dates, which become Nothing.
                While Not rs.EOF()
                    '提出日
                    If IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False AndAlso IsDate2(rs.Fields(tFld_SubmitDate).Value) = True Then
                        ' A date is taken only when IsDate2 accepts it. A value that is present
                        ' but rejected by IsDate2 is treated like NULL and gives Nothing.
                        MainEigyoshoRec.dSubmitDate = CDate2(CStr(rs.Fields(tFld_SubmitDate).Value))
                    Else
                        MainEigyoshoRec.dSubmitDate = Nothing
                    End If
                    '受理日

                    If IsDBNull(rs.Fields(tFld_AccepteDate).Value) = False AndAlso IsDate2(rs.Fields(tFld_AccepteDate).Value) = True Then
                        MainEigyoshoRec.dAccepteDate = CDate2(CStr(rs.Fields(tFld_AccepteDate).Value))
                    Else
                        MainEigyoshoRec.dAccepteDate = Nothing
                    End If

                    '最小回答日発生フラグ

                    If IsDBNull(rs.Fields(tFld_MinCode).Value) = False Then
                        MainEigyoshoRec.sMinCode = CType(LoadData(rs, tFld_MinCode), Integer)

                        dataFindFlg = True
                    End If

                    '速報回答有無_終了１回目
                    If IsDBNull(rs.Fields(tFld_PmtCheck0).Value) = False Then
                        ' Any non-null value other than "1" stores 0, so "0" or "2" both give 0.
                        ' Only a stored 1 marks the data as found.
                        If CStr(rs.Fields(tFld_PmtCheck0).Value) = "1" Then
                            MainEigyoshoRec.iPmtCheck0 = 1
                            dataFindFlg = True
                        Else
                            MainEigyoshoRec.iPmtCheck0 = 0
                        End If
                    End If

                    '速報回答有無_終了２回目
                    If IsDBNull(rs.Fields(tFld_PmtCheck1).Value) = False Then
                        If CStr(rs.Fields(tFld_PmtCheck1).Value) = "1" Then
                            MainEigyoshoRec.iPmtCheck1 = 1
                            dataFindFlg = True
                        Else
                            MainEigyoshoRec.iPmtCheck1 = 0
                        End If
                    End If

                    '速報回答年_終了１回目
                    If IsDBNull(rs.Fields(tFld_PmtYear).Value) = False Then
                        MainEigyoshoRec.sPmtYear = LoadData(rs, tFld_PmtYear)
                        dataFindFlg = True
                    End If

                    '速報回答月_終了１回目
                    If IsDBNull(rs.Fields(tFld_PmtNo).Value) = False Then
                        MainEigyoshoRec.sPmtNo = LoadData(rs, tFld_PmtNo)
                        dataFindFlg = True
                    End If

                    '修正有無_終了１回目
                    If IsDBNull(rs.Fields(tFld_ShuCheck0).Value) = False Then

                        ' The ShuCheck flags are copied by the same "1"-or-0 rule but never set
                        ' dataFindFlg.
                        If CStr(rs.Fields(tFld_ShuCheck0).Value) = "1" Then
                            MainEigyoshoRec.ShuCheck0 = 1
                        Else
                            MainEigyoshoRec.ShuCheck0 = 0
                        End If

                    End If

                    '修正有無_終了２回目
                    If IsDBNull(rs.Fields(tFld_ShuCheck1).Value) = False Then

                        If CStr(rs.Fields(tFld_ShuCheck1).Value) = "1" Then
                            MainEigyoshoRec.ShuCheck1 = 1
                        Else
                            MainEigyoshoRec.ShuCheck1 = 0
                        End If

                    End If

                    ' EigyouNum is compared as text. An empty string gives 0; any other text is
                    ' assigned to EigyoshoNum through the implicit conversion that Option Strict
                    ' Off allows, so "3" gives 3.
                    If CStr(rs.Fields(tFld_EigyouNum).Value) = "" Then
                        EigyoshoNum = 0
                    Else
                        EigyoshoNum = CStr(rs.Fields(tFld_EigyouNum).Value)
                    End If
                    rs.MoveNext()
                End While
            End If

            ' When no row supplied any field that sets dataFindFlg, LoadWsKihonData is called as
            ' the fallback source, while the database is still open and locked.
            If dataFindFlg = False Then

                LoadWsKihonData()

            End If


            'レコードを閉じる
            rs.Close()
            'DBを閉じる
            CloseDBPrefCustom()
            '排他を解除して閉じる
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadMainEigyoshoData = True
        Catch ex As Exception
            'DBを閉じる
            CloseDBPrefCustom()
            '排他を解除して閉じる
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            LoadMainEigyoshoData = False
        End Try



    End Function

    ''' <summary>
    ''' Writes MainEigyoshoRec and the grid's office count to the main table for the current data
    ''' file inside one transaction. It reuses the first existing row or adds a row when none
    ''' exists. Returns True after the commit. Returns False on cancel, open failure, an unsupported
    ''' UseID or any exception; on an exception a started transaction is rolled back.
    ''' </summary>
    Private Function SaveMainEigyoshoData() As Boolean

        ' True here means no row exists yet and a new one must be added. False means the first
        ' existing row is reused.
        Dim flgFind As Boolean
        Dim cmdTmp As String
        Dim dataFileID As Double
        Dim resDialogResult As DialogResult
        Dim rs As Recordset
        Dim tmpcount As Integer
        Dim readCount As Integer
        Dim resLockPrefCustom As Long
        ' Tracks whether BeginTrans has run, so the catch block rolls back only a transaction that
        ' was actually started.
        Dim bInTrans As Boolean
        'メインレコード(データファイルID)で検索して、存在する場合は上書き、無い場合は新規追加

        Try

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            'DBを排他モードで開く
            resLockPrefCustom = LockPrefCustomMDB()

            '同時に1ユーザーのみ接続、
            If resLockPrefCustom <= 0 Then
                Do
                    resDialogResult = MessageBox.Show("営業所のデータベース（表外部分）に接続できません。再接続を行いますか？　", "データ保存",
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If resDialogResult <> System.Windows.Forms.DialogResult.OK Then


                        '排他を解除して閉じる
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        SaveMainEigyoshoData = False
                        Exit Function
                    End If
                    resLockPrefCustom = LockPrefCustomMDB()

                Loop While resLockPrefCustom <= 0

            End If

            '営業所テーブルを開く
            If OpenDBPrefCustom() = False Then
                '排他を解除して閉じる
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                SaveMainEigyoshoData = False
                Exit Function
            End If
            rs = New ADODB.Recordset

            'データファイルIDを持っておく
            dataFileID = GetDataFileID()
            If UseID = 1 Or UseID = 2 Then
                '営業所管理のメインデータは「マスターデータの一部」
                'レコードから各営業所のデータを読込む
                cmdTmp = "SELECT * FROM tKAN_KAKUNINSOFULIGHT_MAIN" & MakeWHERESection(DataFileIDStr)
                ' The transaction starts before any row is touched. Marking every row disabled and
                ' rewriting the first row are therefore committed or rolled back together.
                CNPrefCustom.BeginTrans()
                bInTrans = True
                ' Unlike the load, this query has no disabled filter, so rows already disabled are
                ' also found and can be reused.
                rs.Open(cmdTmp, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                '名称未設定の場合
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                SaveMainEigyoshoData = False
                Exit Function
            End If

            tmpcount = 0
            flgFind = False


            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()

                ' Every row for this data file is counted and marked disabled = 1. Calling
                ' rs.Update with a field name and a value writes that field to the current row at
                ' once.
                While Not rs.EOF()
                    tmpcount = tmpcount + 1

                    rs.Update("disabled", 1)


                    rs.MoveNext()
                End While
                ' Moves back to the first row, which is re-enabled and overwritten below; the
                ' others stay disabled. Example: three rows found give tmpcount 3 and all three
                ' are set to 1. The first is then set back to 0, so LoadMainEigyoshoData sees only
                ' that one.
                rs.MoveFirst()

            End If

            ' No row found, so a new row is appended with AddNew instead.
            If tmpcount = 0 Then

                flgFind = True

            End If


            If flgFind = True Or (rs.BOF = False And rs.EOF = False) Then

                If flgFind = False Then
                    '見つかった
                    rs.MoveFirst()
                End If
                If flgFind = True Then
                    rs.AddNew()
                End If
                '営業所オブジェクトに保存されていたデータを代入
                rs.Update("disabled", 0)
                ' disabled = 0 is written first, which re-enables the reused row or sets the
                ' column on the new one.
                rs.Update("CustomerID", CustID)

                '        ''//旧システムコードをデータファイルコード IDに切換え--------------------------------------------------
                If UseID = 1 Then
                    ' UseID 1 writes the plain DataFileID columns and UseID 2 writes the _KY
                    ' columns, so a row gets the key only in the pair for the mode that saved it.
                    rs.Update("DataFileID", dataFileID)

                    rs.Update("DataFileIDStr", DataFileIDStr)
                ElseIf UseID = 2 Then
                    rs.Update("DataFileID_KY", dataFileID)

                    rs.Update("DataFileIDStr_KY", DataFileIDStr)
                Else

                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    SaveMainEigyoshoData = False
                    Exit Function
                End If
                'レコードを登録して閉じる
                '提出日
                If MainEigyoshoRec.dSubmitDate <> Nothing Then
                    ' A date equal to Nothing, the value the load assigns for NULL or invalid
                    ' input, is stored back as NULL.
                    rs.Update(tFld_SubmitDate, MainEigyoshoRec.dSubmitDate)
                Else
                    rs.Update(tFld_SubmitDate, DBNull.Value)
                End If

                '受理日
                If MainEigyoshoRec.dAccepteDate <> Nothing Then
                    rs.Update(tFld_AccepteDate, MainEigyoshoRec.dAccepteDate)
                Else
                    rs.Update(tFld_AccepteDate, DBNull.Value)
                End If


                '最小回答日発生フラグ
                rs.Update(tFld_MinCode, MainEigyoshoRec.sMinCode)

                '速報回答有無_終了１回目
                rs.Update(tFld_PmtCheck0, MainEigyoshoRec.iPmtCheck0)

                '速報回答有無_終了２回目
                rs.Update(tFld_PmtCheck1, MainEigyoshoRec.iPmtCheck1)
                '速報回答年_終了１回目

                UpdateData(rs, tFld_PmtYear, MainEigyoshoRec.sPmtYear)

                '速報回答月_終了１回目
                UpdateData(rs, tFld_PmtNo, MainEigyoshoRec.sPmtNo)
                '修正有無_終了１回目

                rs.Update(tFld_ShuCheck0, MainEigyoshoRec.ShuCheck0)

                '修正有無_終了２回目

                rs.Update(tFld_ShuCheck1, MainEigyoshoRec.ShuCheck1)

                ' Stores the grid's row count minus one, so a grid with 5 rows stores 4. The
                ' EigyoshoNum that the load reads back therefore comes from the grid, not from
                ' MainEigyoshoRec.
                rs.Update(tFld_EigyouNum, dgvEigyousyoData.Rows.Count - 1)

                ' RecordUpdate is stamped with the local time of every save.
                rs.Update("RecordUpdate", Now())

                '新規追加の場合、ネット関連の日付フィールドはNullにする
                '更新の場合は既存データを残す
                If flgFind = True Then
                    ' Only a new row gets InetCheckDate set to NULL. A reused row keeps its
                    ' existing value.
                    rs.Update("InetCheckDate", DBNull.Value)
                End If

                rs.MoveNext()

                If readCount = tmpcount - 1 Then
                    flgFind = True
                End If

            End If

            'レコードを閉じる
            rs.Close()
            ' The commit happens after the recordset is closed and before the connection is closed
            ' and the lock released.
            CNPrefCustom.CommitTrans()
            bInTrans = False
            'DBを閉じる
            CloseDBPrefCustom()
            '排他を解除して閉じる
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            SaveMainEigyoshoData = True
        Catch ex As Exception
            ' The rollback also undoes the disable marks, so a failed save leaves the earlier rows
            ' as they were. A rollback error is swallowed so that the close and unlock still run.
            If bInTrans Then
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            'DBを閉じる
            CloseDBPrefCustom()
            '排他を解除して閉じる
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            SaveMainEigyoshoData = False
        End Try

    End Function

    ''' <summary>
    ''' Reads each enabled office row into SubEigyoshoRec in vno order. bResult carries the result and
    ''' bCanceled marks a user cancel at the lock prompt.
    ''' </summary>
    Private Function LoadSubEigyoshoData() As Boolean

        Dim cmdtmp As String
        Dim bResult As Boolean
        Dim bCanceled As Boolean
        ' Index into SubEigyoshoRec: the n-th row in vno order goes to element n, counting from 0.
        Dim readCount As Integer = 0
        Dim col As Integer
        Dim resDialogResult As DialogResult
        Dim resLockPrefCustom As Long
        Dim rs As Recordset
        Dim dataFileID As Double

        Try
            bCanceled = False
            bResult = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            'DBを排他モードで開く
            resLockPrefCustom = LockPrefCustomMDB()

            '同時に1ユーザーのみ接続、
            If resLockPrefCustom <= 0 Then
                Do
                    resDialogResult = MessageBox.Show("営業所のデータベース（表部分）に接続できません。再接続を行いますか？　", "データ読込",
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If resDialogResult <> System.Windows.Forms.DialogResult.OK Then


                        '排他を解除して閉じる
                        UnLockPrefCustomMDB()
                        ' Cancel skips the open and the read entirely. The function then returns
                        ' False through bResult.
                        bCanceled = True
                        bResult = False
                        Exit Do
                    End If
                    resLockPrefCustom = LockPrefCustomMDB()

                Loop While resLockPrefCustom <= 0

            End If
            If bCanceled = False Then
                '営業所テーブルを開く

                If OpenDBPrefCustom() = False Then
                    '排他を解除して閉じる
                    UnLockPrefCustomMDB()

                    bResult = False
                End If
                ' bResult is False here only when the database could not be opened. The lock has
                ' already been released in that case.
                If bResult = True Then
                    rs = New ADODB.Recordset

                    dataFileID = GetDataFileID()

                    ' Any UseID other than 1 or 2 closes the connection and releases the lock
                    ' here. The bResult check below then skips the second close and unlock.
                    If UseID = 1 Or UseID = 2 Then

                        'レコードから各営業所のデータを読込む
                        cmdtmp = "SELECT * FROM tKAN_KAKUNINSOFULIGHT_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        ' Ordering by vno puts each office at the same SubEigyoshoRec index on
                        ' every load.
                        rs.Open(cmdtmp, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                    Else

                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()

                        bResult = False
                    End If
                    If bResult = True Then
                        If rs.BOF = False And rs.EOF = False Then
                            rs.MoveFirst()
                            While Not rs.EOF()

                                ' Fields are read per grid column: each of the first MaxColNum
                                ' columns is matched by its Name, and only fields whose column is
                                ' present are copied. A field whose column is absent, or whose
                                ' value is NULL, leaves whatever the record held before.
                                For col = 0 To MaxColNum - 1

                                    Select Case dgvEigyousyoData.Columns(col).Name
                                        Case EigyousyoIchiranColCode.colPrint
                                            '印刷
                                            If IsDBNull(rs.Fields(tFld_Print).Value) = False Then

                                                ' Flags follow the same rule as the main data: "1"
                                                ' gives 1, any other non-null value gives 0, and
                                                ' NULL leaves the field unchanged.
                                                If CStr(rs.Fields(tFld_Print).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).print = 1
                                                Else
                                                    SubEigyoshoRec(readCount).print = 0
                                                End If

                                            End If
                                        Case EigyousyoIchiranColCode.colName
                                            '事業所名称

                                            If IsDBNull(rs.Fields(tFld_OfficeName).Value) = False Then
                                                SubEigyoshoRec(readCount).sOfficeName = CStr(rs.Fields(tFld_OfficeName).Value)
                                            End If

                                        Case EigyousyoIchiranColCode.colKeiei
                                            '事務所管理責任者
                                            If IsDBNull(rs.Fields(tFld_Kanrisekininsya).Value) = False Then

                                                If CStr(rs.Fields(tFld_Kanrisekininsya).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).Kanrisekininsya = 1
                                                Else
                                                    SubEigyoshoRec(readCount).Kanrisekininsya = 0
                                                End If

                                            End If

                                        Case EigyousyoIchiranColCode.colRei3
                                            '事務所令(事591)３号使用人
                                            If IsDBNull(rs.Fields(tFld_Rei3shiyounin).Value) = False Then

                                                If CStr(rs.Fields(tFld_Rei3shiyounin).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).Rei3shiyounin = 1
                                                Else
                                                    SubEigyoshoRec(readCount).Rei3shiyounin = 0
                                                End If

                                            End If

                                        Case EigyousyoIchiranColCode.colSennin
                                            '第１種外交員
                                            If IsDBNull(rs.Fields(tFld_Sennin).Value) = False Then

                                                If CStr(rs.Fields(tFld_Sennin).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).Sennin = 1
                                                Else
                                                    SubEigyoshoRec(readCount).Sennin = 0
                                                End If

                                            End If

                                        Case EigyousyoIchiranColCode.colEigyousyo
                                            '営業所支配人
                                            If IsDBNull(rs.Fields(tFld_Eigyousyo).Value) = False Then

                                                If CStr(rs.Fields(tFld_Eigyousyo).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).Eigyousyo = 1
                                                Else
                                                    SubEigyoshoRec(readCount).Eigyousyo = 0
                                                End If

                                            End If

                                        Case EigyousyoIchiranColCode.colHoken
                                            '保険勧誘従事員
                                            If IsDBNull(rs.Fields(tFld_HokenKanyu).Value) = False Then

                                                If CStr(rs.Fields(tFld_HokenKanyu).Value) = "1" Then
                                                    SubEigyoshoRec(readCount).HokenKanyu = 1
                                                Else
                                                    SubEigyoshoRec(readCount).HokenKanyu = 0

                                                End If

                                            End If

                                    End Select
                                Next
                                rs.MoveNext()
                                ' The index advances once per row, after every column for that row
                                ' has been handled.
                                readCount = readCount + 1

                            End While

                        End If
                        'レコードを閉じる
                        rs.Close()
                        ' EigyoshoNum is not read from the sub table; it is only clamped here so
                        ' that a negative value becomes 0. For example, -1 becomes 0 and 4 stays
                        ' 4.
                        If EigyoshoNum <= 0 Then
                            EigyoshoNum = 0
                        End If

                        'DBを閉じる
                        CloseDBPrefCustom()
                        '排他を解除して閉じる
                        UnLockPrefCustomMDB()

                    End If
                End If
            End If
            ' False after a cancel, an open failure or an unsupported UseID, otherwise True. An
            ' empty result set still returns True.
            LoadSubEigyoshoData = bResult

        Catch ex As Exception
            'DBを閉じる
            CloseDBPrefCustom()
            '排他を解除して閉じる
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' The catch block applies the same clamp, so this path also leaves EigyoshoNum no
            ' lower than 0.
            If EigyoshoNum <= 0 Then
                EigyoshoNum = 0
            End If

            LoadSubEigyoshoData = False
        End Try

    End Function


End Class
