' Moves a person's career rows (職歴) between the t42_SHIYONIN_RYAKUREKI_SUB table and the form's
' per-page arrays of ShokurekiDataRec. Loading and saving follow the same sequence. Each shows a
' wait cursor and retries LockPrefCustomMDB until it succeeds or the user cancels. It then opens
' the connection, queries rows matched by MakeWHERESection(DataFileIDStr) in page and vno order,
' and finally closes the connection and releases the lock on every exit path. Saving never deletes
' rows: it flags every old row disabled, reuses them in order for the current entries and appends
' new rows once they run out, while loading reads only rows with disabled = 0. SaveData runs the
' page capture, the staff save and this career save in that order.
Imports ADODB

Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "
#End Region

#Region " データベース関連 "
#End Region
#Region " メンバー変数定義 "

#End Region
#Region " 定数定義 "

    ' 職歴テーブル

#End Region
#Region " 内部変数定義 "

#End Region
#Region " 列挙型定義 "
#End Region
#Region " 構造体定義 "
    '証明書レコード
    Private Structure ShiyoninRyakurekiPageDataRec
        ''' <summary>
        ''' One page of the form, holding the person's details and that page's career rows.
        ''' </summary>
        Dim sName As String '現通称名
        Dim bSennin As Boolean '専任
        Dim dBirthday As Date '生年月日
        ''' <summary>
        ''' After LoadShokurekiData, a page with n stored rows holds n + 1 elements, the last one
        ''' blank. A page with no stored rows keeps the six blank elements from ReDim (5).
        ''' SaveShokurekiData writes every element except the last.
        ''' </summary>
        Dim ShokurekiData() As ShokurekiDataRec ' 職歴データ
    End Structure

    ''' <summary>
    ''' One career row as kept in one table record. A date equal to Date.MinValue means no date:
    ''' loading sets it for NULL or unparsable values, and saving writes NULL for it.
    ''' </summary>
    Private Structure ShokurekiDataRec
        Dim dFromDate As Date '職歴（自）
        Dim dToDate As Date '職歴（至）
        Dim sOffice As String '勤務先等
        Dim sPost As String '職名
        Dim iSyuruiNo As Integer '実務経験のある建設工事種類
        ''' <summary>
        ''' Year and month counts stay as text and pass through LoadData and UpdateData without
        ''' conversion.
        ''' </summary>
        Dim sTotalYear As String '実務経験年数（満）・年
        Dim sTotalMonth As String '実務経験年数（満）・月

        ''' <summary>
        ''' Both flags are copied to and from their own columns unchanged. A NULL or non-numeric
        ''' column leaves the current value, which is 0 for a freshly sized element.
        ''' </summary>
        Dim iFromDateNoDayFlag As Integer
        Dim iToDateNoDayFlag As Integer
    End Structure

#End Region
#Region " 関数(Funcion)定義 "
#Region " 読込関数群 "
    ''' <summary>
    ''' データベースより職歴データを読み込む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LoadShokurekiData() As Boolean
        ' Returns True once the rows are copied into ShiyoninRyakurekiPageRec. Returns False when
        ' the user cancels the lock retry, the connection fails to open, UseID is neither 1 nor 2,
        ' or an exception occurs; each of these paths releases the lock and restores the cursor.
        Try

            Dim page As Integer

            Dim i As Integer
            Dim j As Integer

            Dim lngRC As Long
            Dim dID As Double
            Dim ans As DialogResult
            Dim sSQL As String

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            ' Keeps retrying the lock while the user answers OK; a result greater than zero counts
            ' as success.
            Do

                lngRC = LockPrefCustomMDB()
                If lngRC > 0 Then Exit Do
                ans = MessageBox.Show("職歴のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If ans <> Windows.Forms.DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Return False
                End If

            Loop

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim ShokurekiRS As New ADODB.Recordset

            dID = GetDataFileID()

            ' SaveShokurekiData writes the key to different columns for UseID 1 and 2, and any
            ' other value aborts here before reading. The disabled = 0 filter skips rows retired
            ' by an earlier save.
            If (UseID = 1) OrElse (UseID = 2) Then
                sSQL = "SELECT * FROM t42_SHIYONIN_RYAKUREKI_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0" & " ORDER BY page, vno"
                ShokurekiRS.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If


            ' Every page starts with six blank elements, so pages without stored rows still have
            ' an array. Pages that receive rows are resized by ReDim Preserve below.
            For i = 0 To CurrentMaxPage - 1
                ReDim ShiyoninRyakurekiPageRec(i).ShokurekiData(5)
            Next i

            If ShokurekiRS.BOF = False And ShokurekiRS.EOF = False Then
                ShokurekiRS.MoveFirst()
                i = 0
                j = 0
                ' The first row's page number seeds the page tracker; a NULL or non-numeric value
                ' there is treated as page 1.
                If IsDBNull(ShokurekiRS.Fields("page").Value) = False AndAlso IsNumeric(ShokurekiRS.Fields("page").Value) = True Then
                    page = ShokurekiRS.Fields("page").Value
                Else
                    page = 1
                End If
                Do While ShokurekiRS.EOF = False
                    ' Reading stops at the first row that would fall on index CurrentMaxPage, so
                    ' rows past that many distinct page values are not loaded.
                    If i <= CurrentMaxPage - 1 Then
                        With ShiyoninRyakurekiPageRec(i).ShokurekiData(j)
                            '==================================================
                            '= 職歴データの読み込み
                            '==================================================
                            If IsDBNull(ShokurekiRS.Fields(tFld_FromDate).Value) = False Then
                                If IsDate2(ShokurekiRS.Fields(tFld_FromDate).Value) Then
                                    .dFromDate = CDate2(ShokurekiRS.Fields(tFld_FromDate).Value)
                                Else
                                    .dFromDate = Date.MinValue
                                End If
                            Else
                                .dFromDate = Date.MinValue
                            End If

                            If IsDBNull(ShokurekiRS.Fields(tFld_ToDate).Value) = False Then
                                If IsDate2(ShokurekiRS.Fields(tFld_ToDate).Value) Then
                                    .dToDate = CDate2(ShokurekiRS.Fields(tFld_ToDate).Value)
                                Else
                                    .dToDate = Date.MinValue
                                End If
                            Else
                                .dToDate = Date.MinValue
                            End If

                            .sOffice = LoadData(ShokurekiRS, tFld_Office)
                            .sPost = LoadData(ShokurekiRS, tFld_Post)

                            If IsDBNull(ShokurekiRS.Fields(tFld_SyuruiNo).Value) = False Then
                                If IsNumeric(ShokurekiRS.Fields(tFld_SyuruiNo).Value) Then
                                    .iSyuruiNo = ShokurekiRS.Fields(tFld_SyuruiNo).Value
                                End If
                            End If

                            .sTotalYear = LoadData(ShokurekiRS, tFld_TotalYear)
                            .sTotalMonth = LoadData(ShokurekiRS, tFld_TotalMonth)

                            If IsDBNull(ShokurekiRS.Fields(tFld_FromDateNoDayFlag).Value) = False Then
                                If IsNumeric(ShokurekiRS.Fields(tFld_FromDateNoDayFlag).Value) = True Then
                                    .iFromDateNoDayFlag = ShokurekiRS.Fields(tFld_FromDateNoDayFlag).Value
                                End If
                            End If

                            If IsDBNull(ShokurekiRS.Fields(tFld_ToDateNoDayFlag).Value) = False Then
                                If IsNumeric(ShokurekiRS.Fields(tFld_ToDateNoDayFlag).Value) Then
                                    .iToDateNoDayFlag = ShokurekiRS.Fields(tFld_ToDateNoDayFlag).Value
                                End If
                            End If

                        End With
                        ShokurekiRS.MoveNext()
                        ' Growing the array to index j after each row keeps exactly one blank slot
                        ' past the last row read. For example, after three rows on a page the
                        ' upper bound is 3 with four elements, and the first row on a page shrinks
                        ' its six-element array to two.
                        j += 1
                        ReDim Preserve ShiyoninRyakurekiPageRec(i).ShokurekiData(j)
                        If ShokurekiRS.EOF = False Then
                            If IsDBNull(ShokurekiRS.Fields("page").Value) = False Then
                                If IsNumeric(ShokurekiRS.Fields("page").Value) = True Then
                                    ' Any change of page value moves to the next array index, so
                                    ' pages are packed by order, not by number: stored pages 1 and
                                    ' 3 land in indices 0 and 1. A row whose page is NULL or
                                    ' non-numeric stays on the current page.
                                    If page <> CInt(ShokurekiRS.Fields("page").Value) Then
                                        i += 1
                                        page = ShokurekiRS.Fields("page").Value
                                        j = 0
                                    End If
                                End If
                            End If
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            End If
            ShokurekiRS.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function
#End Region
#Region " 書込関数群 "
    ''' <summary>
    ''' 職歴データをデータベースに書き込む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveShokurekiData() As Boolean
        ' Tracks whether a transaction is open, so the Catch block rolls back only after
        ' BeginTrans has run.
        Dim bTrans As Boolean = False

        Try

            Dim VNo As Integer

            Dim i As Integer
            Dim j As Integer
            Dim Count As Integer

            Dim lngRC As Long
            Dim dID As Double
            Dim ans As DialogResult
            Dim sSQL As String

            Dim AddFlag As Boolean

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Do

                lngRC = LockPrefCustomMDB()
                If lngRC > 0 Then Exit Do
                ans = MessageBox.Show("職歴のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If ans <> Windows.Forms.DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Return False
                End If

            Loop

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim ShokurekiRS As New ADODB.Recordset

            dID = GetDataFileID()

            If (UseID = 1) OrElse (UseID = 2) Then
                ' Unlike loading, this query has no disabled filter, so rows retired by earlier
                ' saves are reused before any row is appended. The recordset is opened updatable
                ' with optimistic locking.
                sSQL = "SELECT * FROM t42_SHIYONIN_RYAKUREKI_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY page, vno"
                ShokurekiRS.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            CNPrefCustom.BeginTrans()
            bTrans = True

            Count = 0
            AddFlag = False
            ' First pass flags every matched row disabled and counts it. Rows not overwritten in
            ' the second pass keep this flag, which hides them from LoadShokurekiData.
            If ShokurekiRS.BOF = False And ShokurekiRS.EOF = False Then
                ShokurekiRS.MoveFirst()
                Do While ShokurekiRS.EOF = False
                    Count += 1
                    ShokurekiRS.Update("disabled", 1)
                    ShokurekiRS.MoveNext()
                Loop
                ShokurekiRS.MoveFirst()
            End If
            If Count = 0 Then AddFlag = True
            If (AddFlag = True) OrElse (ShokurekiRS.BOF = False And ShokurekiRS.EOF = False) Then
                If (AddFlag = False) Then ShokurekiRS.MoveFirst()
                VNo = 0
                For i = 0 To CurrentMaxPage - 1
                    ' Length - 2 skips the trailing blank slot that loading leaves at the end of
                    ' each page.
                    For j = 0 To ShiyoninRyakurekiPageRec(i).ShokurekiData.Length - 2
                        ' While old rows remain, the current row is overwritten in place instead
                        ' of a new one being added.
                        If AddFlag = True Then ShokurekiRS.AddNew()
                        ShokurekiRS.Update("disabled", 0)
                        ShokurekiRS.Update("CustomerID", CustID)   ' ここで抜けた分を新規に作成
                        ' UseID 1 and 2 store the key in different column pairs; any other value
                        ' rolls back the whole save.
                        If UseID = 1 Then
                            ShokurekiRS.Update("DataFileID", dID)
                            ShokurekiRS.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            ShokurekiRS.Update("DataFileID_KY", dID)
                            ShokurekiRS.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CNPrefCustom.RollbackTrans()
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = Cursors.Default
                            Return False
                        End If
                        ' page and vno are renumbered from 1 in array order, so the stored order
                        ' follows the form's order.
                        ShokurekiRS.Update("page", i + 1)
                        ShokurekiRS.Update("vno", j + 1)    'ここでも抜けた分を新規に作成

                        With ShiyoninRyakurekiPageRec(i).ShokurekiData(j)
                            ' Date.MinValue is written as NULL, matching how loading turns NULL
                            ' back into Date.MinValue.
                            If .dFromDate <> Date.MinValue Then
                                ShokurekiRS.Update(tFld_FromDate, .dFromDate)
                            Else
                                ShokurekiRS.Update(tFld_FromDate, System.DBNull.Value)
                            End If

                            If .dToDate <> Date.MinValue Then
                                ShokurekiRS.Update(tFld_ToDate, .dToDate)
                            Else
                                ShokurekiRS.Update(tFld_ToDate, System.DBNull.Value)
                            End If

                            UpdateData(ShokurekiRS, tFld_Office, .sOffice)
                            UpdateData(ShokurekiRS, tFld_Post, .sPost)


                            ShokurekiRS.Update(tFld_SyuruiNo, .iSyuruiNo)

                            UpdateData(ShokurekiRS, tFld_TotalYear, .sTotalYear)
                            UpdateData(ShokurekiRS, tFld_TotalMonth, .sTotalMonth)

                            ShokurekiRS.Update(tFld_FromDateNoDayFlag, .iFromDateNoDayFlag)
                            ShokurekiRS.Update(tFld_ToDateNoDayFlag, .iToDateNoDayFlag)

                        End With

                        ShokurekiRS.Update("RecordUpdate", Now)
                        ' Only appended rows get a NULL InetCheckDate; reused rows keep their
                        ' stored value.
                        If AddFlag = True Then ShokurekiRS.Update("InetCheckDate", System.DBNull.Value)
                        ShokurekiRS.MoveNext()
                        VNo += 1
                        ' Switches to appending once every old row has been reused. With 3 stored
                        ' rows and 5 entries, 3 rows are overwritten, VNo reaches 3 and the last 2
                        ' entries are added. With 5 stored rows and 3 entries, rows 4 and 5 stay
                        ' disabled.
                        If VNo = Count Then AddFlag = True  '以前のデータを使い切ったら新規に作成
                    Next j
                Next i
            End If
            ShokurekiRS.Close()
            ' The disabling and the rewrite are committed together; an exception before this point
            ' rolls both back.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 現在のデータをデータベースに書き込む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveData() As Boolean

        ' Starts as True and is cleared by each failed step. The staff and career saves both run
        ' even if the first fails, so the user sees a message for each.
        SaveData = True

        '現在のページデータを保存
        Try
            ' Runs before the database saves so they see the current page. A failure here returns
            ' before anything is written.
            Call SaveCurrentPageData()
        Catch ex As Exception
            MessageBox.Show("現在のページのデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

        If SaveShiyoninData() = False Then
            MessageBox.Show("使用人（技術職員）のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveShokurekiData() = False Then
            MessageBox.Show("職歴のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        ' The edit flag is cleared and SaveRegFlag is called only when both saves succeeded.
        If SaveData = True Then
            bEdit = False
            SaveRegFlag()
        End If

        Return SaveData

    End Function
#End Region
#End Region

End Class
