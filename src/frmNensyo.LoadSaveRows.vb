' Moves rows of an inspection-status table between the grid dgvNensyoData and the database reached
' through CNPrefCustom, and saves one header row. Each of the three routines follows the same
' order: set gstrDataPath, take the lock with LockPrefCustomMDB (asking the user to retry while it
' returns zero or less), open the connection with OpenDBPrefCustom, query by
' MakeWHERESection(DataFileIDStr) and PaperType, then close the connection and release the lock on
' both success and error paths. LoadNensyoDataSub fills the grid from enabled t12_NENSYO_SUB rows
' and pads it with blank rows. SaveNensyoDataMain writes the submit date to one t12_NENSYO_MAIN
' row. SaveNensyoDataSub rewrites the sub rows from the grid inside a transaction. Integer codes
' and display text are mapped in both directions, and line breaks are LF in the database and CRLF
' in the grid.
Partial Public Class frmNensyo
    Inherits System.Windows.Forms.Form

    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '機能：年鑑確認状況データを取り込む
    '   画面に表示
    '   テーブルはロックする
    '引数：
    '   なし
    '戻値：
    'True:取込成功

    '備考：

    '作成：2009/01/16
    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Function LoadNensyoDataSub() As Boolean
        ' Starts False by default and is set True once loading begins; only a cancelled lock, a
        ' failed open or a UseID other than 1 or 2 turns it back to False.
        Dim ret As Boolean

        ' i counts the records copied into the grid and is reused below to decide how many blank
        ' rows to append.
        Dim lCancel As Boolean, i As Integer, lRecords As Long, j As Integer
        Dim DataFileID As Double

        Dim Msg As String

        Dim ds As ADODB.Recordset

        Dim col As Integer

        Dim MaxRow As Integer

        Try

            i = 0
            ' MaxRow is the row count the padding loop fills up to.
            MaxRow = 8

            Try

                lCancel = False
                ret = True
                Cursor.Current = Cursors.WaitCursor

                ' The shared data path is refreshed from DataFolderPath ahead of the lock and open
                ' calls; the two save routines do the same.
                gstrDataPath = DataFolderPath

                ' A result of zero or less is treated as no lock. The user is asked again until
                ' the lock succeeds or they press Cancel.
                lRecords = LockPrefCustomMDB()
                If lRecords <= 0 Then
                    Dim rst As DialogResult

                    Do
                        rst = MessageBox.Show("営業所のデータベース（表部分）に接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

                        If rst <> Windows.Forms.DialogResult.OK Then
                            ' Cancel releases the lock and sets lCancel, which skips all database
                            ' work. The grid padding below still runs and the function returns
                            ' False.
                            Call UnLockPrefCustomMDB()
                            lCancel = True
                            ret = False
                            Exit Do
                        End If

                        lRecords = LockPrefCustomMDB()

                    Loop While lRecords <= 0

                End If

                If Not lCancel Then

                    ' If the connection cannot be opened, the lock is released and ret becomes
                    ' False, so no recordset is opened.
                    If Not OpenDBPrefCustom() Then
                        Call UnLockPrefCustomMDB()
                        ret = False
                    End If

                    If ret Then

                        'レコードセットのインスタンス作成
                        ds = New ADODB.Recordset

                        DataFileID = GetDataFileID()

                        'DBの基本DataFileIDを取得
                        If UseID = 1 OrElse UseID = 2 Then
                            ' Only enabled rows (disabled = 0) of the current PaperType are read,
                            ' sorted by vno. SaveNensyoDataSub numbers vno 1, 2, 3… in grid order,
                            ' so the rows come back in the order they were saved.
                            Msg = "SELECT * FROM t12_NENSYO_SUB" & MakeWHERESection(DataFileIDStr) & _
                                    " AND disabled = 0  And PaperType = " & PaperType & " ORDER BY vno"
                            ' The recordset is opened read-only because this routine only copies
                            ' values out.
                            ds.Open(Msg, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                        Else
                            'ベースデータがない
                            Call CloseDBPrefCustom()
                            Call UnLockPrefCustomMDB()
                            ret = False
                        End If

                        If ret Then
                            ' An empty result adds no rows and leaves i at 0.
                            If Not ds.BOF And Not ds.EOF Then
                                'レコードあり


                                ds.MoveFirst()
                                While Not ds.EOF



                                    ' One grid row is added per record before its cells are
                                    ' filled.
                                    dgvNensyoData.Rows.Add()

                                    For col = 0 To dgvNensyoData.Columns.Count - 1
                                        ' Rows.Count - 2 addresses the row just added, one above
                                        ' the grid's trailing new-row placeholder. For example, a
                                        ' grid with only the placeholder has Count 1; after the
                                        ' add, Count is 2 and index 0 is the new row.
                                        With dgvNensyoData.Rows(dgvNensyoData.Rows.Count - 2).Cells(col)
                                            ' Cells are matched by column Name "0" to "11". A
                                            ' column with any other name is left empty.
                                            Select Case dgvNensyoData.Columns(col).Name
                                                Case "0"

                                                    ' A print flag of 1 shows as "1" and any other
                                                    ' non-null value shows as "2". Null leaves the cell
                                                    ' empty. This column is hidden after loading.
                                                    If Not IsDBNull(ds.Fields(tFld_Print).Value) Then
                                                        If CType(ds.Fields(tFld_Print).Value, Integer) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"

                                                        End If
                                                    End If

                                                Case "1"
                                                    If Not IsDBNull(ds.Fields(tFld_Name).Value) Then
                                                        .Value = CStr(ds.Fields(tFld_Name).Value)
                                                    End If

                                                Case "2"
                                                    If Not IsDBNull(ds.Fields(tFld_Address).Value) Then
                                                        .Value = CStr(ds.Fields(tFld_Address).Value)
                                                    End If

                                                Case "3"
                                                    If Not IsDBNull(ds.Fields(tFld_Seiyaku).Value) Then
                                                        ' Dates are read as text and turned into display
                                                        ' form by ConvertToDateFromNumShort. Null leaves the
                                                        ' cell empty.
                                                        .Value = ConvertToDateFromNumShort(CStr(ds.Fields(tFld_Seiyaku).Value))
                                                    End If

                                                Case "4"
                                                    If Not IsDBNull(ds.Fields(tFld_Jyokin).Value) Then
                                                        .Value = ConvertToDateFromNumShort(CStr(ds.Fields(tFld_Jyokin).Value))
                                                    End If

                                                Case "5"
                                                    If Not IsDBNull(ds.Fields(tFld_Eigyosyo).Value) Then
                                                        .Value = CStr(ds.Fields(tFld_Eigyosyo).Value)
                                                    End If
                                                Case "6"
                                                    If Not IsDBNull(ds.Fields(tFld_PaperType).Value) Then
                                                        ' The paper type is shown only when it is numeric.
                                                        ' Other values leave the cell empty.
                                                        If IsNumeric(ds.Fields(tFld_PaperType).Value) Then


                                                            .Value = CType(ds.Fields(tFld_PaperType).Value, Integer)
                                                        End If
                                                    End If
                                                Case "7"
                                                    If Not IsDBNull(ds.Fields(tFld_YakuType).Value) Then
                                                        ' Officer type 1 and 2 become the two title strings,
                                                        ' and any other number becomes an empty string.
                                                        ' SaveNensyoDataSub maps the same two strings back
                                                        ' to 1 and 2, and anything else to 0.
                                                        If CType(ds.Fields(tFld_YakuType).Value, Integer) = 1 Then
                                                            .Value = ("常勤役員等")
                                                        ElseIf CType(ds.Fields(tFld_YakuType).Value, Integer) = 2 Then
                                                            .Value = ("常勤役員等を直接に補佐する者")
                                                        Else
                                                            .Value = ("")
                                                        End If
                                                    End If
                                                Case "8"
                                                    If Not IsDBNull(ds.Fields(tFld_YakuSeiyaku).Value) Then
                                                        .Value = ConvertToDateFromNumShort(CStr(ds.Fields(tFld_YakuSeiyaku).Value))
                                                    End If
                                                Case "9"
                                                    If Not IsDBNull(ds.Fields(tFld_YakuAddr).Value) Then
                                                        .Value = CStr(ds.Fields(tFld_YakuAddr).Value)
                                                    End If
                                                Case "10"
                                                    If Not IsDBNull(ds.Fields(tFld_YakuName).Value) Then
                                                        .Value = CStr(ds.Fields(tFld_YakuName).Value)
                                                    End If

                                                Case "11"
                                                    If Not IsDBNull(ds.Fields(tFld_ShinType).Value) Then


                                                        ' Applicant type follows the same scheme: 1 and 2
                                                        ' become the two role strings and other numbers
                                                        ' become empty. The save routine reverses this
                                                        ' mapping.
                                                        If CType(ds.Fields(tFld_ShinType).Value, Integer) = 1 Then
                                                            .Value = ("申請者")
                                                        ElseIf CType(ds.Fields(tFld_ShinType).Value, Integer) = 2 Then
                                                            .Value = ("届出者")
                                                        Else
                                                            .Value = ("")
                                                        End If
                                                    End If


                                            End Select
                                            ' Stored line breaks are bare LF and are widened to
                                            ' CRLF for the grid. For example, "A" LF "B" becomes
                                            ' "A" CRLF "B". SaveNensyoDataSub narrows them back
                                            ' before writing.
                                            If Not (.Value Is Nothing) AndAlso .Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then

                                                .Value = Replace(.Value.ToString, vbLf, vbCrLf)
                                            End If
                                        End With
                                    Next

                                    ' The cursor moves to the next record and the loaded-row count
                                    ' goes up by one.
                                    ds.MoveNext()

                                    i = i + 1

                                End While
                            End If

                            'recset close
                            ds.Close()

                            '変更行は作成しないため、何もしない

                            dgvNensyoData.Columns(0).Visible = False


                            ' After reading, the connection is closed and the lock released, so
                            ' the grid holds no link to the database.
                            Call CloseDBPrefCustom()
                            Call UnLockPrefCustomMDB()

                        End If
                    End If
                End If

                ' Padding starts at row i, with at least 1, and stops below MaxRow. Three loaded
                ' records add rows 3 to 7, five blanks. Zero records add rows 1 to 7, seven
                ' blanks. Eight or more add none.
                If i < 1 Then
                    i = 1
                End If

                For j = i To MaxRow - 1
                    dgvNensyoData.Rows.Add()

                Next


                ' The wait cursor is cleared on every path that reaches here, including a
                ' cancelled or failed load.
                Cursor.Current = Cursors.Default
                LoadNensyoDataSub = ret
                Exit Function

            Catch ex As Exception

                ' Any exception while loading closes the connection, releases the lock and returns
                ' False. Rows already added stay in the grid.
                Call CloseDBPrefCustom()

                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadNensyoDataSub = False

                Exit Function
            End Try

        Catch ex As Exception

        End Try
    End Function

    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '機能：日付をDBに保存
    '引数：
    '戻り値：

    '備考：

    '作成：2009/01/16
    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Function SaveNensyoDataMain() As Boolean
        ' lRecords holds the result of the lock attempt. As in the load, zero or less means the
        ' lock was not obtained.
        Dim lRecords As Long
        Dim DataFileID As Double

        Dim Msg As String

        Dim ds As ADODB.Recordset

        ' UpdateNew is True when no header row matched and a new one is appended. It decides
        ' whether InetCheckDate is cleared.
        Dim UpdateNew As Boolean    'データ追加


        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            ' Same lock-and-retry loop as the load. Cancel here releases the lock, restores the
            ' cursor and returns False at once.
            lRecords = LockPrefCustomMDB()
            If lRecords <= 0 Then
                Dim rst As DialogResult

                Do
                    rst = MessageBox.Show("提出先情報に接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

                    If rst <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveNensyoDataMain = False
                        Exit Function
                    End If

                    lRecords = LockPrefCustomMDB()

                Loop While lRecords <= 0

            End If

            ' A failed open releases the lock and returns False before any recordset exists.
            If Not OpenDBPrefCustom() Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveNensyoDataMain = False
                Exit Function
            End If


            'レコードセットのインスタンス作成
            ds = New ADODB.Recordset


            ' The value from GetDataFileID is written into either DataFileID or DataFileID_KY,
            ' depending on UseID.
            DataFileID = GetDataFileID()

            'DBの基本DataFileIDを取得
            If UseID = 1 OrElse UseID = 2 Then
                ' The header query matches by DataFileIDStr and PaperType with no disabled filter,
                ' so an existing row is reused whether it is enabled or not.
                Msg = "SELECT * FROM t12_NENSYO_MAIN" & MakeWHERESection(DataFileIDStr) & " And PaperType = " & PaperType

                ' The optimistic lock type lets the fields below be written through the recordset.
                ds.Open(Msg, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'ベースデータがない
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveNensyoDataMain = False
                Exit Function
            End If

            'データがあるかの確認
            If Not ds.BOF And Not ds.EOF Then
                'データがある


                UpdateNew = False
                ' With existing data, only the first matching row is edited. Any further matches
                ' are left untouched.
                ds.MoveFirst()

            Else
                'データがない
                UpdateNew = True
                ' With no match, a new row is started and the field writes below fill it.
                ds.AddNew()

            End If



            ' Each Update call with a field and a value sets that one field on the current row and
            ' saves it. The row is therefore written field by field, and disabled is always reset
            ' to 0.
            ds.Update("disabled", 0)
            ds.Update("CustomerID", CustID)
            ' UseID 1 writes the plain key fields and UseID 2 writes the _KY pair. Any other value
            ' closes, unlocks and returns False.
            If UseID = 1 Then
                ds.Update("DataFileID", DataFileID)
                ds.Update("DataFileIDStr", DataFileIDStr)

            ElseIf UseID = 2 Then

                ds.Update("DataFileID_KY", DataFileID)
                ds.Update("DataFileIDStr_KY", DataFileIDStr)

            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveNensyoDataMain = False
                Exit Function

            End If


            ' The submit date is stored only when the text box is non-empty and IsDate2 accepts
            ' it. Empty or unparseable text stores null, clearing any earlier date.
            If Len(txtSubmitDate.Text) > 0 AndAlso IsDate2(txtSubmitDate.Text) Then

                ds.Update(tFld_SubmitDate, CDate2(txtSubmitDate.Text))
            Else
                ds.Update(tFld_SubmitDate, DBNull.Value)
            End If


            ' PaperType and the RecordUpdate timestamp are written on every save. InetCheckDate is
            ' cleared only on a newly added row, so existing rows keep theirs.
            ds.Update(tFld_PaperType, PaperType)

            ds.Update("RecordUpdate", Now)
            If UpdateNew Then
                ds.Update("InetCheckDate", DBNull.Value)
            End If
            ' The recordset is closed before the connection, and the lock is released last.
            ds.Close()

            Call CloseDBPrefCustom()

            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            SaveNensyoDataMain = True
            Exit Function

        Catch ex As Exception

            ' Any exception closes the connection, releases the lock and returns False. Fields
            ' already saved by earlier Update calls are not undone, because no transaction is used
            ' here.
            Call CloseDBPrefCustom()

            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            SaveNensyoDataMain = False
            Exit Function
        End Try


    End Function


    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    '機能：日付をDBに保存
    '引数：
    '戻り値：

    '備考：

    '作成：
    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
    Private Function SaveNensyoDataSub() As Boolean
        Dim i As Integer
        Dim lRecords As Long
        Dim DataFileID As Double

        Dim Msg As String
        Dim wkStr As String

        Dim ds As ADODB.Recordset


        Dim lastIndex As Integer
        Dim lastUpdate As Boolean
        Dim j As Integer
        ' bTrans records whether BeginTrans has run, so the error handler rolls back only a
        ' transaction that is actually open.
        Dim bTrans As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            lRecords = LockPrefCustomMDB()
            If lRecords <= 0 Then
                Dim rst As DialogResult

                Do
                    rst = MessageBox.Show("役員情報に接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

                    If rst <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveNensyoDataSub = False
                        Exit Function
                    End If

                    lRecords = LockPrefCustomMDB()

                Loop While lRecords <= 0

            End If

            If Not OpenDBPrefCustom() Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveNensyoDataSub = False
                Exit Function
            End If


            'レコードセットのインスタンス作成
            ds = New ADODB.Recordset


            DataFileID = GetDataFileID()

            'DBの基本DataFileIDを取得
            If UseID = 1 OrElse UseID = 2 Then
                ' Unlike the load, this query has no disabled filter. Rows disabled by earlier
                ' saves are reused as slots, in vno order.
                Msg = "SELECT * FROM t12_NENSYO_SUB" & MakeWHERESection(DataFileIDStr) & " And PaperType = " & PaperType & " ORDER BY vno"

                ds.Open(Msg, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'ベースデータがない
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveNensyoDataSub = False
                Exit Function
            End If

            'データがあるかの確認
            CNPrefCustom.BeginTrans()
            bTrans = True
            lastIndex = 0
            lastUpdate = False
            ' Every existing row is marked disabled = 1 and counted into lastIndex, then the
            ' cursor returns to the first row for rewriting.
            If Not ds.BOF And Not ds.EOF Then
                'データがある
                ds.MoveFirst()
                While Not ds.EOF
                    lastIndex = lastIndex + 1
                    ds.Update("disabled", 1)
                    ds.MoveNext()

                End While
                ds.MoveFirst()

            End If
            ' With no existing rows, lastUpdate is set at once, meaning each grid row is appended.
            If lastIndex = 0 Then
                lastUpdate = True
            End If
            ' And binds tighter than OrElse. Rows are written either in append mode or when the
            ' recordset has at least one row.
            If lastUpdate OrElse Not ds.BOF And Not ds.EOF Then
                If Not lastUpdate Then
                    ds.MoveFirst()
                End If


                With dgvNensyoData
                    ' Rows 0 to Count - 2 are saved, skipping the trailing new-row placeholder.
                    ' Blank padding rows from the load are saved too, with empty text, null dates
                    ' and zero codes.
                    For j = 0 To .Rows.Count - 2
                        If lastUpdate Then
                            ' In append mode each grid row starts a new database row. Otherwise
                            ' the current existing row is overwritten.
                            ds.AddNew()

                        End If


                        ds.Update("disabled", 0)
                        ds.Update("CustomerID", CustID)
                        If UseID = 1 Then
                            ds.Update("DataFileID", DataFileID)
                            ds.Update("DataFileIDStr", DataFileIDStr)

                        ElseIf UseID = 2 Then

                            ds.Update("DataFileID_KY", DataFileID)
                            ds.Update("DataFileIDStr_KY", DataFileIDStr)

                        Else
                            CNPrefCustom.RollbackTrans()
                            Call CloseDBPrefCustom()
                            Call UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            SaveNensyoDataSub = False
                            Exit Function

                        End If

                        ' vno is renumbered 1 to n in grid order, which is the order
                        ' LoadNensyoDataSub reads back.
                        ds.Update("vno", j + 1)

                        For i = 0 To .Columns.Count - 1

                            If Not (.Rows(j).Cells(i).Value Is Nothing) Then
                                ' Cell text is trimmed and CRLF narrowed to LF. An empty cell
                                ' gives an empty string.
                                wkStr = Trim(CStr(.Rows(j).Cells(i).Value))
                                If wkStr.IndexOf(vbCrLf) >= 0 Then
                                    wkStr = Replace(wkStr, vbCrLf, vbLf)
                                End If

                            Else
                                wkStr = ""
                            End If
                            Select Case .Columns(i).Name
                                Case "0"
                                    ' Only a numeric "1" stores print flag 1. Empty or any other
                                    ' text stores 2.
                                    If IsNumeric(wkStr) AndAlso CType(wkStr, Integer) = 1 Then
                                        ds.Update(tFld_Print, 1)
                                    Else
                                        ds.Update(tFld_Print, 2)
                                    End If

                                Case "1"
                                    ds.Update(tFld_Name, wkStr)
                                Case "2"
                                    ds.Update(tFld_Address, wkStr)
                                Case "3"
                                    ' A date that IsDate2 rejects, including an empty cell, is
                                    ' stored as null.
                                    If IsDate2(wkStr) Then
                                        ds.Update(tFld_Seiyaku, CDate2(wkStr))
                                    Else
                                        ds.Update(tFld_Seiyaku, DBNull.Value)
                                    End If
                                Case "4"
                                    If IsDate2(wkStr) Then
                                        ds.Update(tFld_Jyokin, CDate2(wkStr))
                                    Else
                                        ds.Update(tFld_Jyokin, DBNull.Value)
                                    End If
                                Case "5"
                                    ds.Update(tFld_Eigyosyo, wkStr)
                                Case "6"
                                    ' The paper-type cell is ignored. The form's PaperType is
                                    ' written so the rows match the query filter used on load.
                                    ds.Update(tFld_PaperType, PaperType)

                                Case "7"
                                    ' Only the two exact title strings map to 1 and 2. Other text,
                                    ' including an empty cell, stores 0.
                                    If wkStr = "常勤役員等" Then
                                        ds.Update(tFld_YakuType, 1)
                                    ElseIf wkStr = "常勤役員等を直接に補佐する者" Then
                                        ds.Update(tFld_YakuType, 2)
                                    Else
                                        ds.Update(tFld_YakuType, 0)
                                    End If

                                Case "8"
                                    If IsDate2(wkStr) Then
                                        ds.Update(tFld_YakuSeiyaku, CDate2(wkStr))
                                    Else
                                        ds.Update(tFld_YakuSeiyaku, DBNull.Value)
                                    End If
                                Case "9"
                                    ds.Update(tFld_YakuAddr, wkStr)
                                Case "10"
                                    ds.Update(tFld_YakuName, wkStr)

                                Case "11"

                                    ' Only the two exact role strings map to 1 and 2. Anything
                                    ' else stores 0.
                                    If wkStr = "申請者" Then
                                        ds.Update(tFld_ShinType, 1)
                                    ElseIf wkStr = "届出者" Then
                                        ds.Update(tFld_ShinType, 2)
                                    Else
                                        ds.Update(tFld_ShinType, 0)
                                    End If

                            End Select

                        Next

                        ' Each written row gets a fresh RecordUpdate timestamp. InetCheckDate is
                        ' cleared only on appended rows.
                        ds.Update("RecordUpdate", Now)
                        If lastUpdate Then
                            ds.Update("InetCheckDate", DBNull.Value)
                        End If

                        ' When the last existing row has been rewritten, append mode starts. With
                        ' 3 existing rows and 5 grid rows, rows 0 to 2 overwrite the existing rows
                        ' and rows 3 and 4 are appended. With 5 existing rows and 2 grid rows,
                        ' database rows 3 to 5 stay disabled.
                        ds.MoveNext()
                        If j = lastIndex - 1 Then
                            lastUpdate = True
                        End If

                    Next
                End With
            End If
            ' The recordset is closed and the transaction committed before bTrans is cleared, so
            ' an error in either step still rolls back in the handler.
            ds.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False

            Call CloseDBPrefCustom()

            Call UnLockPrefCustomMDB()


            Cursor.Current = Cursors.Default
            SaveNensyoDataSub = True
            Exit Function

        Catch ex As Exception

            ' A rollback happens only when the transaction was started. Either way the connection
            ' is closed, the lock released and False returned.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            Call CloseDBPrefCustom()

            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            SaveNensyoDataSub = False
            Exit Function
        End Try
    End Function
End Class
