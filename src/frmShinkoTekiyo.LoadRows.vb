' Fills the grid dgvKojiIchiranData from table t99_SHINKOTEKIYO_SUB and then pads it with blank
' rows up to a fixed height. LoadKojiIchiranData takes a lock with LockPrefCustomMDB and opens the
' database with OpenDBPrefCustom. It then reads the enabled rows for the current data file in vno
' order and copies each record's fields into numbered grid columns. The success path closes the
' recordset, then the connection, then releases the lock, and the failure paths also call
' UnLockPrefCustomMDB. The result is True only when rows were read; a cancelled reconnect, an open
' failure, an unsupported UseID or an exception all give False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

#Region "表示一覧の取得"

    '----------------------------------------------------------------------------------------------
    ' [機能]  一覧表表示
    '----------------------------------------------------------------------------------------------
    Private Function LoadKojiIchiranData() As Boolean
        ' ErrCode carries success through the steps: it starts True, each failed step sets it
        ' False, and it is the value the normal exit returns.
        Dim ErrCode As Boolean
        Dim strSQL As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim RsHyoshiKojiTbl As ADODB.Recordset
        Dim intRet As System.Windows.Forms.DialogResult
        ' Key from LockPrefCustomMDB; zero or a negative value means the lock was not taken.
        Dim CNADOKEY As Long
        Dim HeaderDivOrder As Double ' ﾃﾞｰﾀﾌｧｲﾙ参照順(基本情報)
        ' Height the grid should reach, counting the new-row entry at the bottom; it is used only
        ' by the padding loop at the end.
        Dim iTargetRowCount As Integer

        Try
            '初期化
            LoadKojiIchiranData = False
            ErrCode = True

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            'ＡＤＯでロックファイルの作成（キーを返す）
            CNADOKEY = LockPrefCustomMDB()      'データベースをロックする
            ' Retries the lock for as long as the user answers OK, calling LockPrefCustomMDB again
            ' on each pass, so the loop ends with a positive key or a cancel.
            If CNADOKEY <= 0 Then
                Do
                    With Me
                        intRet = MessageBox.Show("一覧表のデータベースに接続できません。" & _
                                                    "再接続を行いますか？　", "データ読込", _
                                                    MessageBoxButtons.OKCancel, _
                                                    MessageBoxIcon.Exclamation)
                        ' Any answer but OK, including closing the box, gives up the load;
                        ' UnLockPrefCustomMDB is still called even though no key was obtained.
                        If intRet <> System.Windows.Forms.DialogResult.OK Then
                            UnLockPrefCustomMDB()
                            LoadKojiIchiranData = True
                            ErrCode = False
                            Exit Do
                        End If
                    End With
                    CNADOKEY = LockPrefCustomMDB()
                Loop While CNADOKEY <= 0
            End If

            ' PrefCode 107 gets a 13-row grid, and every other code gets 8.
            If PrefCode = 107 Then
                iTargetRowCount = 13
            Else
                iTargetRowCount = 8
            End If

            ' k starts at 1 and rises once per record read, so after n records it is n + 1, the
            ' first position left for padding.
            k = 1
            'RSの初期設定
            If Not LoadKojiIchiranData Then
                ' On an open failure the lock is released, but CloseDBPrefCustom is not called on
                ' this path.
                If OpenDBPrefCustom() = False Then
                    '初期化処理
                    UnLockPrefCustomMDB()
                    ErrCode = False
                End If

                If ErrCode Then
                    '新規にレコードセットを作成する
                    RsHyoshiKojiTbl = New ADODB.RecordsetClass
                    HeaderDivOrder = GetDataFileID()
                    ' Only UseID 1 and 2 read data; any other value closes the connection,
                    ' releases the lock and leaves the grid with padding rows only.
                    If UseID = 1 OrElse UseID = 2 Then
                        ' Disabled rows are left out, and grid order follows vno. MakeWHERESection
                        ' must return text that already starts a WHERE clause, because " AND
                        ' disabled = 0" is appended straight after it.
                        strSQL = "SELECT * FROM t99_SHINKOTEKIYO_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        RsHyoshiKojiTbl.Open(strSQL, CNPrefCustom, _
                                ADODB.CursorTypeEnum.adOpenDynamic, _
                                ADODB.LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        ErrCode = False
                    End If

                    If ErrCode Then
                        ' An empty result skips the loop, so k stays 1 and the grid gets only
                        ' padding rows, yet the function still returns True.
                        If Not RsHyoshiKojiTbl.BOF And Not RsHyoshiKojiTbl.EOF Then
                            RsHyoshiKojiTbl.MoveFirst()
                            Do Until RsHyoshiKojiTbl.EOF
                                'レコードセットの入力

                                With Me.dgvKojiIchiranData
                                    'データグリッドにレコードの値設定
                                    '一行追加
                                    .Rows.Add()
                                    ' Rows.Add() inserts the row above the grid's new-row entry,
                                    ' so the row just added sits at Rows.Count - 2; every cell
                                    ' write below targets that index.
                                    For j = 0 To .Columns.Count - 1

                                        ' Each column's Name holds its number as text, and Option
                                        ' Strict Off lets that string be compared numerically with
                                        ' the integer cases. A column named "4", for example,
                                        ' receives tFld_Daikin. A name that matches no case leaves
                                        ' the cell empty, and a non-numeric name raises a
                                        ' conversion error that the Catch turns into False.
                                        Select Case .Columns(j).Name
                                            Case 0 '基準
                                                ' A Null or non-numeric value leaves the cell unset;
                                                ' the numeric columns below use the same pair of
                                                ' checks.
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_Kijun).Value) AndAlso _
                                                        IsNumeric(RsHyoshiKojiTbl.Fields(tFld_Kijun).Value) Then
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_Kijun).Value, Integer)
                                                End If
                                            Case 1 '種類
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_SyuruiNo).Value) AndAlso _
                                                        IsNumeric(RsHyoshiKojiTbl.Fields(tFld_SyuruiNo).Value) Then
                                                    ' The stored number is shown as the short name
                                                    ' GetGyoshuNameShort returns for it, not as the
                                                    ' number itself.
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = GetGyoshuNameShort(CType(RsHyoshiKojiTbl.Fields(tFld_SyuruiNo).Value, Integer))
                                                End If
                                            Case 2 '注文
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_Tyumon).Value) Then
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_Tyumon).Value, String)
                                                End If
                                            Case 3 '工事名
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_KojiName).Value) Then
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_KojiName).Value, String)
                                                End If
                                            Case 4 '代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_Daikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_Daikin).Value) Then
                                                        ' Amounts are stored as Decimal, so the cell holds a
                                                        ' numeric value rather than text.
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_Daikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 5 '代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_DaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_DaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_DaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 6 '前々期代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikin).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 7 '前々期代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_ZenZenkiDaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 8 '前期代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikin).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 9 '前期代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_ZenkiDaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 10 '旧期代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikin).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 11 '旧期代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_OldPeriodDaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 12 '当期代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_TokiDaikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_TokiDaikin).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_TokiDaikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 13 '当期代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_TokiDaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_TokiDaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_TokiDaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 14 '未計上代金
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikin).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikin).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikin).Value, Decimal)
                                                    End If
                                                End If
                                            Case 15 '未計上代金（工事）
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikinK).Value) Then
                                                    If IsNumeric(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikinK).Value) Then
                                                        CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_MiKeijoDaikinK).Value, Decimal)
                                                    End If
                                                End If
                                            Case 16 '着工年月日
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_ChakkoDate).Value) Then
                                                    ' Dates go into the cell as text, in whatever form
                                                    ' the String conversion of the field value produces.
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_ChakkoDate).Value, String)
                                                End If
                                            Case 17 '完成予定年月日
                                                If Not IsDBNull(RsHyoshiKojiTbl.Fields(tFld_FinishDate).Value) Then
                                                    CType(.Rows(.Rows.Count - 2).Cells(j), System.Windows.Forms.DataGridViewCell).Value = CType(RsHyoshiKojiTbl.Fields(tFld_FinishDate).Value, String)
                                                End If
                                        End Select

                                        ' After each column, any line feed in the cell's text is
                                        ' replaced with CR LF; cells that the case left as Nothing
                                        ' are skipped.
                                        If Not .Rows(.Rows.Count - 2).Cells(j).Value Is Nothing AndAlso _
                                                .Rows(.Rows.Count - 2).Cells(j).Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then
                                            .Rows(.Rows.Count - 2).Cells(j).Value = Replace(.Rows(.Rows.Count - 2).Cells(j).Value.ToString, vbLf, vbCrLf)
                                        End If
                                    Next j
                                End With

                                ' Advances the recordset and counts the record just placed; k ends
                                ' at n + 1 after n records.
                                RsHyoshiKojiTbl.MoveNext()
                                k = k + 1
                            Loop
                        End If
                        ' Releases resources in reverse order of acquisition: the recordset, then
                        ' the connection, then the lock.
                        RsHyoshiKojiTbl.Close()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If
                End If
            End If

            '不足行の作成
            If k < 1 Then
                k = 1
            End If

            ' Adds iTargetRowCount - k rows. After n records k is n + 1, so with 3 records
            ' and a maximum of 13 this adds 9 empty rows, and 3 + 9 plus the new-row entry make
            ' 13. Once n reaches the maximum - 1 nothing is added.
            For i = k To iTargetRowCount - 1
                ' With the 8-row grid and 2 records, k is 3, so passes 3 to 7 add 5 blanks: 2 + 5
                ' plus the new-row entry make 8. When loading was skipped or failed, k is still 1,
                ' so 7 or 12 blanks are added. Nothing here clears the grid, so records and blanks
                ' are appended to any rows already present.
                With Me
                    'データグリッドにレコードの値設定
                    '一行追加
                    .dgvKojiIchiranData.Rows.Add()
                End With
            Next i

            ' The normal exit returns ErrCode, so a cancelled or failed load reports False even
            ' though blank rows were added.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return ErrCode

        Catch ex As Exception
            ' Any exception, such as a failed field conversion or column-name comparison, closes
            ' the connection and releases the lock whatever step had been reached. The function
            ' then returns False, and rows already added stay in the grid.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function
#End Region

End Class
