' Loads and saves the career-history and award/penalty rows that back the form's page array, and
' saves the whole form in one step. Each of the four table methods sets the shared data path,
' takes the database lock (offering a retry while it fails), opens the connection, queries the
' rows for the current data file in page and vno order, and on every exit releases the lock and
' restores the cursor. The loads count the active rows, grow the shared CurrentMaxPage so they
' fit, and copy them slot by slot into SenninRyakurekiPageData. The saves first mark every stored
' row disabled inside a transaction, then rewrite rows in order and append new ones as needed.
' SaveData runs the technician save and both table saves, and clears the edit flag only if all of
' them succeed.
Imports ADODB
Imports cymefen.mdlLanShare
Imports cymefen.mdlDBMain
Imports cymefen.mdlRegConst
Imports cymefen.mdlInputDate
Partial Public Class frmSenninRyakureki
    Inherits System.Windows.Forms.Form

    '   現在開かれている顧客ID

    '   職歴の一ページあたりの行数

    '   賞罰の一ページあたりの行数

    '   現在読み込んでいる最大ページ数

    '   専任技術者・職歴のページ毎データを格納

    '   職歴
    Private Structure ShokurekiDataRec
        '   職歴開始
        Dim dWorkStart As Date
        '   職歴終了
        Dim dWorkEnd As Date
        '   職務内容
        Dim sWorkDetail As String
    End Structure

    '   賞罰
    Private Structure ShobatsuDataRec
        '   賞罰日付
        Dim dShobatsuDate As Date
        '   賞罰内容
        Dim sShobatsuDetail As String
    End Structure

    '   専任技術者・職歴ページ
    Private Structure SenninRyakurekiPageDataRec
        '   氏名
        Dim sName As String
        '   生年月日
        Dim dBirthday As Date
        '   住所
        Dim sAddress As String
        '   役職
        Dim sPost As String
        '   職歴データ
        Dim ShokurekiData() As ShokurekiDataRec
        '   賞罰データ
        Dim ShobatsuData() As ShobatsuDataRec
        '   確認日付
        Dim dCheckDate As Date
        '   確認者
        Dim sShomeisha As String
    End Structure

    ''' <summary>
    ''' Column names in t12_SENNINRYAKUREKI_SHOKUREKI; the load and the save both use them, so
    ''' renaming a column means changing only these.
    ''' </summary>
    Private Const tFld_WorkStart As String = "WorkStart"            '   職歴開始
    Private Const tFld_WorkEnd As String = "WorkEnd"                '   職歴終了
    Private Const tFld_WorkDetail As String = "WorkDetail"          '   職歴内容

    ''' <summary>
    ''' Column names in t12_SENNINRYAKUREKI_SHOBATSU, used by LoadShobatsuData and SaveShobatsuData.
    ''' </summary>
    Private Const tFld_ShobatsuDate As String = "ShobatsuDate"      '   賞罰日付
    Private Const tFld_ShobatsuDetail As String = "ShobatsuDetail"  '   賞罰内容

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   テーブルから職歴情報を読み込む
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function LoadShokurekiData() As Boolean
        ' Reads the active career rows into the ShokurekiData slots of each page and may raise
        ' CurrentMaxPage; returns False if the lock is refused, the connection fails, UseID is not
        ' 1 or 2, or any exception occurs.
        Dim rs As Recordset
        Dim sSQL As String

        Dim RecCnt As Integer
        Dim i, j As Integer

        ' Every exit path below restores the cursor and releases the lock, so a failed load never
        ' leaves the shared database locked.
        Try
            '   マウスカーソル＝砂時計
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '   DBが使う共有フォルダのパスを設定
            gstrDataPath = DataFolderPath

            '   DBをロック
            Dim retv As Long = LockPrefCustomMDB()
            ' A result of zero or less from LockPrefCustomMDB is treated as failure; the user may
            ' retry as often as they like, and the loop ends only on a successful lock or on
            ' Cancel.
            If retv <= 0 Then
                Do
                    Dim dr As DialogResult
                    dr = MessageBox.Show( _
                            "職歴のデータベースに接続できません。再接続を行いますか？　", _
                            "データ読込", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation)
                    ' Cancel returns False. No connection has been opened yet, so only the lock
                    ' release is needed here.
                    If dr <> DialogResult.OK Then
                        UnLockPrefCustomMDB()

                        '   マウスカーソルを戻す
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Return False
                    End If
                    ' Try the lock again after the user confirms; the loop condition checks this
                    ' new result.
                    retv = LockPrefCustomMDB()
                Loop While retv <= 0
            End If

            ' Once the lock is held, a failed open must still release it before returning.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()

                '   マウスカーソルを戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                Return False
            End If

            rs = New Recordset

            '   職歴レコード検索
            Dim CustGetDataID As Double
            CustGetDataID = GetDataFileID()
            ' UseID 1 and 2 run the same query, and any other value aborts. The WHERE text from
            ' MakeWHERESection is followed directly by AND, so it has to end in a condition. Rows
            ' with disabled = 1 are left out, which hides rows a save no longer uses.
            Select Case UseID
                Case 1
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOKUREKI" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " AND disabled = 0 ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                Case 2
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOKUREKI" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " AND disabled = 0 ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                Case Else
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()

                    '   マウスカーソルを戻す
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Return False
            End Select

            '   レコード数を数える
            RecCnt = 0
            ' Counts the rows by walking to EOF, then rewinds, because the page count must be
            ' known before the arrays are sized.
            If Not rs.BOF And Not rs.EOF Then
                '   先頭レコードに移動
                rs.MoveFirst()
                While rs.EOF = False
                    RecCnt = RecCnt + 1
                    rs.MoveNext()
                End While
                '   先頭レコードに移動	
                rs.MoveFirst()
            End If

            '   表示するページを決める
            If RecCnt > CurrentMaxPage * ShokurekiPageRow Then
                ' Ceiling division by rows per page, applied only when the rows outgrow the
                ' current capacity, so CurrentMaxPage never shrinks here. If ShokurekiPageRow were
                ' 10, CurrentMaxPage 1 and RecCnt 23: 23 > 10, 23 Mod 10 = 3, so CurrentMaxPage =
                ' 23 \ 10 + 1 = 3.
                If RecCnt Mod ShokurekiPageRow = 0 Then
                    CurrentMaxPage = RecCnt \ ShokurekiPageRow
                Else
                    CurrentMaxPage = RecCnt \ ShokurekiPageRow + 1
                End If

                '   配列add
                ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)
            End If

            '   配列用意、初期化
            For i = 0 To CurrentMaxPage - 1
                ' Sizes every page's career array to upper bound ShokurekiPageRow; Preserve keeps
                ' what a page already holds. Since CurrentMaxPage is shared with the award load,
                ' pages added by either load are covered.
                ReDim Preserve SenninRyakurekiPageData(i).ShokurekiData(ShokurekiPageRow)
            Next 'i

            '   テーブルのデータを配列に代入
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()

                ' i is the page and j the row within it. Rows fill page 0 first, in the query's
                ' page and vno order; the stored page and vno values are not read back.
                i = 0  '   処理ページ
                j = 0  '   行数

                While rs.EOF = False
                    ' Stops once every page slot is full, so any extra rows are ignored instead of
                    ' indexing past the array.
                    If (i > CurrentMaxPage - 1) Then
                        Exit While
                    End If

                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                    '   職歴データ

                    '   職歴開始
                    With SenninRyakurekiPageData(i).ShokurekiData(j)
                        ' A null or unparseable start date becomes Nothing, the default Date
                        ' value, which SaveShokurekiData treats as empty and writes back as
                        ' DBNull.
                        If (IsDBNull(rs.Fields(tFld_WorkStart).Value) = False) Then
                            If IsDate2(rs.Fields(tFld_WorkStart).Value) Then
                                .dWorkStart = CDate2(CStr(rs.Fields(tFld_WorkStart).Value))
                            Else
                                .dWorkStart = Nothing
                            End If
                        Else
                            .dWorkStart = Nothing
                        End If
                        '   職歴終了
                        If (IsDBNull(rs.Fields(tFld_WorkEnd).Value) = False) Then
                            If IsDate2(rs.Fields(tFld_WorkEnd).Value) Then
                                .dWorkEnd = CDate2(CStr(rs.Fields(tFld_WorkEnd).Value))
                            Else
                                .dWorkEnd = Nothing
                            End If
                        Else
                            .dWorkEnd = Nothing
                        End If
                        '   職務内容
                        .sWorkDetail = LoadData(rs, tFld_WorkDetail)
                    End With

                    ' Moves to the next slot and wraps to the next page after ShokurekiPageRow
                    ' rows. With 10 rows per page, the 23rd row (index 22) lands at i = 2, j = 2.
                    j = j + 1
                    If j >= ShokurekiPageRow Then
                        i = i + 1
                        j = 0
                    End If
                    rs.MoveNext()
                End While
            End If

            '   Recordsetを閉じる
            rs.Close()

            ' The connection is closed before the lock is released, the reverse of the acquisition
            ' order.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Any error drops the partly filled data and reports failure. The arrays keep whatever
            ' was copied before the exception.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return False
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   テーブルに職歴情報を書き込む
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function SaveShokurekiData() As Boolean
        ' Writes every career slot of pages 0 to CurrentMaxPage-1 back to the table in one
        ' transaction. Existing rows are reused in page and vno order, and rows are appended once
        ' they run out.
        Dim rs As Recordset
        Dim sSQL As String
        Dim RecCnt As Integer

        Dim i, j As Integer

        Dim NewFlag As Boolean
        Dim bTrans As Boolean = False

        ' bTrans tracks whether a transaction is open, so the Catch block rolls back only when
        ' BeginTrans has actually run.
        Try
            '   マウスカーソル＝砂時計
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '   DBが使う共有フォルダのパスを設定
            gstrDataPath = DataFolderPath

            '   DBをロック
            Dim retv As Long = LockPrefCustomMDB()
            ' Same lock-and-retry handshake as the load, differing only in the dialog title.
            If retv <= 0 Then
                Do
                    Dim dr As DialogResult
                    dr = MessageBox.Show( _
                            "職歴のデータベースに接続できません。再接続を行いますか？　", _
                            "データ保存", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation)
                    If dr <> DialogResult.OK Then
                        '   ロックを解除
                        UnLockPrefCustomMDB()

                        '   マウスカーソルを戻す
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Return False
                    End If
                    retv = LockPrefCustomMDB()
                Loop While retv <= 0
            End If

            If OpenDBPrefCustom() = False Then
                '   ロックを解除
                UnLockPrefCustomMDB()

                '   マウスカーソルを戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                Return False
            End If

            rs = New Recordset

            '   レコードセットを開く
            Dim CustGetDataID As Double = GetDataFileID()
            ' Unlike the load, this query has no disabled filter, so rows disabled by earlier
            ' saves are counted and can be reused. An optimistic lock is needed because the rows
            ' are updated in place.
            Select Case UseID
                Case 1
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOKUREKI" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                Case 2
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOKUREKI" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                Case Else
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()

                    '   マウスカーソルを戻す
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Return False
            End Select

            ' The transaction starts before the first write, so the disable pass and the rewrite
            ' commit or roll back together.
            CNPrefCustom.BeginTrans()
            bTrans = True

            '   現在のページ内容をテーブルに書き込む
            RecCnt = 0
            ' Each existing row is marked disabled and saved immediately by the field-and-value
            ' form of Update. Rows the rewrite never reaches stay disabled, and the loads'
            ' disabled = 0 filter then hides them. For example, 35 stored rows and 30 slots leave
            ' the last 5 hidden.
            NewFlag = False
            If Not rs.BOF And Not rs.EOF Then
                '   先頭レコードに移動
                rs.MoveFirst()
                '   現状のレコードを数える
                While rs.EOF = False
                    RecCnt = RecCnt + 1
                    '   無効フラグを立てる
                    rs.Update("disabled", 1)

                    rs.MoveNext()
                End While
                '   先頭レコードに移動	
                rs.MoveFirst()
            End If
            '   一件もない
            If RecCnt = 0 Then
                ' With no stored rows, every slot is appended with AddNew from the start.
                NewFlag = True
            End If

            '   ループしてデータセット
            If NewFlag OrElse Not rs.BOF And Not rs.EOF Then
                If NewFlag = False Then
                    rs.MoveFirst()  '   先頭レコードに移動	
                End If

                ' Every slot is written, including empty ones. The table therefore ends with
                ' exactly CurrentMaxPage × ShokurekiPageRow active rows, and a blank slot keeps
                ' its page and vno position.
                For i = 0 To CurrentMaxPage - 1
                    For j = 0 To ShokurekiPageRow - 1
                        ' AddNew creates a fresh record that the following Update calls fill.
                        ' Otherwise the calls overwrite the existing row at the cursor, switching
                        ' it back to disabled = 0.
                        If NewFlag Then
                            rs.AddNew()
                        End If

                        '   有効フラグ
                        rs.Update("disabled", 0)

                        '   会社DBから
                        rs.Update("CustomerID", CustID)

                        ' UseID decides which pair of ID columns gets the numeric and string
                        ' data-file IDs, so rows saved in one mode keep the other pair.
                        Select Case UseID
                            Case 1
                                '   作成メニューで更新
                                rs.Update("DataFileID", CustGetDataID)
                                '   文字列化したID番号
                                rs.Update("DataFileIDStr", DataFileIDStr)
                            Case 2
                                '   確認メニューで更新
                                rs.Update("DataFileID_KY", CustGetDataID)
                                '   文字列化したID番号
                                rs.Update("DataFileIDStr_KY", DataFileIDStr)
                            Case Else
                                ' Unreachable after the Select earlier in the method, which
                                ' already rejected other UseID values. It still rolls back the
                                ' transaction, because writes may have been made.
                                CNPrefCustom.RollbackTrans()
                                CloseDBPrefCustom()
                                UnLockPrefCustomMDB()

                                '   マウスカーソルを戻す
                                System.Windows.Forms.Cursor.Current = Cursors.Default

                                Return False
                        End Select

                        '   ページ
                        rs.Update("page", i + 1)
                        '   番号
                        rs.Update("vno", j + 1)

                        '''''''''''''''''''''''''''''''''''''''''
                        '   職歴情報の書き込み
                        With SenninRyakurekiPageData(i).ShokurekiData(j)
                            '   職歴開始
                            If .dWorkStart <> Nothing Then
                                ' The Nothing sentinel set by the load or the form maps back to
                                ' DBNull, so empty dates round-trip as NULL.
                                rs.Update(tFld_WorkStart, .dWorkStart)
                            Else
                                rs.Update(tFld_WorkStart, System.DBNull.Value)
                            End If
                            '   職歴終了
                            If .dWorkEnd <> Nothing Then
                                rs.Update(tFld_WorkEnd, .dWorkEnd)
                            Else
                                rs.Update(tFld_WorkEnd, System.DBNull.Value)
                            End If
                            '   内容
                            UpdateData(rs, tFld_WorkDetail, .sWorkDetail)
                        End With

                        '   更新日付
                        rs.Update("RecordUpdate", Now)
                        ' Only appended rows get InetCheckDate cleared; reused rows keep theirs.
                        ' Because NewFlag switches just after the last stored row, the first
                        ' appended row is cleared too.
                        If NewFlag Then
                            '   当該データのチェック日属性を消す
                            rs.Update("InetCheckDate", System.DBNull.Value)
                        End If

                        '   次のレコードに移動
                        rs.MoveNext()

                        ' After the cursor passes the last stored row (index RecCnt-1), later
                        ' slots are appended. With RecCnt 23 and 10 rows per page this happens at
                        ' i = 2, j = 2, so slots 23–29 become new rows. When RecCnt is 0 this test
                        ' never matches, and NewFlag is already True.
                        If (i * ShokurekiPageRow + j) = (RecCnt - 1) Then
                            NewFlag = True
                        End If
                    Next 'j
                Next 'i
            End If

            '   Recordsetを閉じる
            rs.Close()

            ' Commits only after every slot is written. An exception before this point rolls back
            ' the whole save, including the disable marks.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Rolls back only if BeginTrans ran, so failures during locking or opening don't call
            ' RollbackTrans on a connection with no transaction.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return False
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   テーブルから賞罰情報を読み込む
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function LoadShobatsuData() As Boolean
        ' Award counterpart of LoadShokurekiData, filling ShobatsuData with ShobatsuPageRow rows
        ' per page. It can raise the same shared CurrentMaxPage.
        Dim rs As Recordset
        Dim sSQL As String

        Dim RecCnt As Integer
        Dim i, j As Integer

        Try
            '   マウスカーソル＝砂時計
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '   DBが使う共有フォルダのパスを設定
            gstrDataPath = DataFolderPath

            '   DBをロック
            Dim retv As Long = LockPrefCustomMDB()
            ' Same retry loop as the career load; only the dialog text names the awards table.
            If retv <= 0 Then
                Do
                    Dim dr As DialogResult
                    dr = MessageBox.Show( _
                            "賞罰のデータベースに接続できません。再接続を行いますか？　", _
                            "データ読込", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation)
                    If dr <> DialogResult.OK Then
                        UnLockPrefCustomMDB()

                        '   マウスカーソルを戻す
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Return False
                    End If
                    retv = LockPrefCustomMDB()
                Loop While retv <= 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()

                '   マウスカーソルを戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                Return False
            End If

            rs = New Recordset

            '   賞罰レコード検索
            Dim CustGetDataID As Double
            CustGetDataID = GetDataFileID()
            ' Both UseID values issue the same filtered query on t12_SENNINRYAKUREKI_SHOBATSU, and
            ' any other value aborts after closing the connection and unlocking.
            Select Case UseID
                Case 1
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOBATSU" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " AND disabled = 0 ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                Case 2
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOBATSU" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " AND disabled = 0 ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                Case Else
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()

                    '   マウスカーソルを戻す
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Return False
            End Select

            '   レコード数を数える
            RecCnt = 0
            ' Counts first and rewinds, so the page count is known before sizing.
            If Not rs.BOF And Not rs.EOF Then
                '   先頭レコードに移動
                rs.MoveFirst()
                While rs.EOF = False
                    RecCnt = RecCnt + 1
                    rs.MoveNext()
                End While
                '   先頭レコードに移動	
                rs.MoveFirst()
            End If

            '   表示するページを決める
            If RecCnt > CurrentMaxPage * ShobatsuPageRow Then
                ' Ceiling division on ShobatsuPageRow. For example, 7 rows with 5 per page and
                ' CurrentMaxPage 1 gives 7 Mod 5 = 2, so CurrentMaxPage = 7 \ 5 + 1 = 2.
                If RecCnt Mod ShobatsuPageRow = 0 Then
                    CurrentMaxPage = RecCnt \ ShobatsuPageRow
                Else
                    CurrentMaxPage = RecCnt \ ShobatsuPageRow + 1
                End If

                '   配列add
                ReDim Preserve SenninRyakurekiPageData(CurrentMaxPage)
            End If

            '   配列用意、初期化
            For i = 0 To CurrentMaxPage - 1
                ' Sizes the award array of every page up to CurrentMaxPage, including pages the
                ' career load may have added.
                ReDim Preserve SenninRyakurekiPageData(i).ShobatsuData(ShobatsuPageRow)
            Next 'i

            '   テーブルのデータを配列に代入
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()

                i = 0  '   処理ページ
                j = 0  '   行数

                While rs.EOF = False
                    ' Stops once the last page is filled, so rows beyond the slots are never read.
                    If (i > CurrentMaxPage - 1) Then
                        Exit While
                    End If

                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                    '   賞罰データ

                    With SenninRyakurekiPageData(i).ShobatsuData(j)
                        '   賞罰日付
                        If (IsDBNull(rs.Fields(tFld_ShobatsuDate).Value) = False) Then
                            ' A null or unparseable date becomes Nothing, the empty marker that
                            ' SaveShobatsuData writes as DBNull.
                            If IsDate2(rs.Fields(tFld_ShobatsuDate).Value) Then
                                .dShobatsuDate = CDate2(CStr(rs.Fields(tFld_ShobatsuDate).Value))
                            Else
                                .dShobatsuDate = Nothing
                            End If
                        Else
                            .dShobatsuDate = Nothing
                        End If
                        '   賞罰内容
                        .sShobatsuDetail = LoadData(rs, tFld_ShobatsuDetail)
                    End With

                    ' Wraps to the next page after ShobatsuPageRow rows.
                    j = j + 1
                    If j >= ShobatsuPageRow Then
                        i = i + 1
                        j = 0
                    End If
                    rs.MoveNext()
                End While
            End If

            '   Recordsetを閉じる
            rs.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Releases the connection and the lock on any error and reports failure.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return False
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   テーブルに賞罰情報を書き込む
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function SaveShobatsuData() As Boolean
        ' Writes every award slot of pages 0 to CurrentMaxPage-1 in one transaction, reusing
        ' stored rows in order and then appending. Unlike the career save, it writes no
        ' RecordUpdate or InetCheckDate column.
        Dim rs As Recordset
        Dim sSQL As String
        Dim RecCnt As Integer

        Dim i, j As Integer

        Dim NewFlag As Boolean
        Dim bTrans As Boolean = False

        Try
            '   マウスカーソル＝砂時計
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '   DBが使う共有フォルダのパスを設定
            gstrDataPath = DataFolderPath

            '   DBをロック
            Dim retv As Long = LockPrefCustomMDB()
            If retv <= 0 Then
                Do
                    Dim dr As DialogResult
                    dr = MessageBox.Show( _
                            "賞罰のデータベースに接続できません。再接続を行いますか？　", _
                            "データ保存", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation)
                    If dr <> DialogResult.OK Then
                        '   ロックを解除
                        UnLockPrefCustomMDB()

                        '   マウスカーソルを戻す
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Return False
                    End If
                    retv = LockPrefCustomMDB()
                Loop While retv <= 0
            End If

            If OpenDBPrefCustom() = False Then
                '   ロックを解除
                UnLockPrefCustomMDB()

                '   マウスカーソルを戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

                Return False
            End If

            rs = New Recordset

            '   レコードセットを開く
            Dim CustGetDataID As Double
            CustGetDataID = GetDataFileID()
            Select Case UseID
                Case 1
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOBATSU" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                Case 2
                    sSQL = "SELECT * FROM t12_SENNINRYAKUREKI_SHOBATSU" _
                            & MakeWHERESection(DataFileIDStr) _
                            & " ORDER BY page, vno"
                    rs.Open(sSQL, CNPrefCustom, _
                            CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                Case Else
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()

                    '   マウスカーソルを戻す
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Return False
            End Select

            ' All writes from here on belong to one transaction, so a failure part-way leaves the
            ' stored rows as they were.
            CNPrefCustom.BeginTrans()
            bTrans = True

            '   現在のページ内容をテーブルに書き込む
            RecCnt = 0
            NewFlag = False
            ' Disables every stored award row, including ones disabled before, and counts them;
            ' the rewrite below re-enables the ones it reaches.
            If Not rs.BOF And Not rs.EOF Then
                '   先頭レコードに移動
                rs.MoveFirst()
                '   現状のレコードを数える
                While rs.EOF = False
                    RecCnt = RecCnt + 1
                    '   無効フラグを立てる
                    rs.Update("disabled", 1)

                    rs.MoveNext()
                End While
                '   先頭レコードに移動	
                rs.MoveFirst()
            End If
            '   一件もない
            If RecCnt = 0 Then
                NewFlag = True
            End If

            '   ループしてデータセット
            If NewFlag OrElse Not rs.BOF And Not rs.EOF Then
                If NewFlag = False Then
                    rs.MoveFirst()  '   先頭レコードに移動	
                End If

                ' Writes CurrentMaxPage × ShobatsuPageRow slots, empty ones included, so page and
                ' vno stay aligned with the in-memory layout.
                For i = 0 To CurrentMaxPage - 1
                    For j = 0 To ShobatsuPageRow - 1
                        If NewFlag Then
                            rs.AddNew()
                        End If

                        '   有効フラグ
                        rs.Update("disabled", 0)

                        '   会社DBから
                        rs.Update("CustomerID", CustID)

                        Select Case UseID
                            Case 1
                                '   作成メニューで更新
                                rs.Update("DataFileID", CustGetDataID)
                                '   文字列化したID番号
                                rs.Update("DataFileIDStr", DataFileIDStr)
                            Case 2
                                '   確認メニューで更新
                                rs.Update("DataFileID_KY", CustGetDataID)
                                '   文字列化したID番号
                                rs.Update("DataFileIDStr_KY", DataFileIDStr)
                            Case Else
                                ' Unreachable after the earlier UseID check, but it rolls back the
                                ' open transaction before returning.
                                CNPrefCustom.RollbackTrans()
                                CloseDBPrefCustom()
                                UnLockPrefCustomMDB()

                                '   マウスカーソルを戻す
                                System.Windows.Forms.Cursor.Current = Cursors.Default

                                Return False
                        End Select

                        '   ページ
                        rs.Update("page", i + 1)
                        '   番号
                        rs.Update("vno", j + 1)

                        '''''''''''''''''''''''''''''''''''''''''
                        '   賞罰情報の書き込み
                        With SenninRyakurekiPageData(i).ShobatsuData(j)
                            '   賞罰日付
                            If .dShobatsuDate <> Nothing Then
                                ' The default Date value means no date and is stored as NULL.
                                rs.Update(tFld_ShobatsuDate, .dShobatsuDate)
                            Else
                                rs.Update(tFld_ShobatsuDate, System.DBNull.Value)
                            End If
                            '   内容
                            UpdateData(rs, tFld_ShobatsuDetail, .sShobatsuDetail)
                        End With

                        '   次のレコードに移動
                        rs.MoveNext()

                        ' Once the last stored row (index RecCnt-1) is written, the remaining
                        ' slots are appended with AddNew.
                        If (i * ShobatsuPageRow + j) = (RecCnt - 1) Then
                            NewFlag = True
                        End If
                    Next 'j
                Next 'i
            End If

            '   Recordsetを閉じる
            rs.Close()

            ' Commit comes after the recordset is closed, and the connection closes after the
            ' commit.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Rolls back only when the transaction was opened in this call.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            '   マウスカーソルを戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return False
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   現在の情報を書き込む
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function SaveData() As Boolean
        ' Starts at True and is set to False by any failing step. Each save still runs after an
        ' earlier one fails, so one bad table doesn't block the others.
        SaveData = True

        ' Runs before any table is written, so anything it does comes ahead of the three saves.
        SaveCurrentPageData()

        ' Each failure shows its own message, so the user can see which part was not stored.
        If SaveSenninGijutsushaData() = False Then
            MessageBox.Show( _
                "専任技術者のデータを保存できませんでした。　", _
                "データ保存", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        '   職歴情報を書き込む処理
        If SaveShokurekiData() = False Then
            MessageBox.Show( _
                "職歴のデータを保存できませんでした。　", _
                "データ保存", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        '   賞罰情報を書き込む処理
        If SaveShobatsuData() = False Then
            MessageBox.Show( _
                "賞罰のデータを保存できませんでした。　", _
                "データ保存", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        ' The edit flag and the registry flag are touched only when all three saves succeed. After
        ' a partial failure the form still counts as edited.
        If SaveData Then
            bEdit = False
            SaveRegFlag()  '   レジストリ保存
        End If
    End Function

End Class
