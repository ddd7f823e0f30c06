' Loads the roster rows of the current data file from the list database into the grid
' dgvKanriJukoData, and saves them back through two save routines. It also recalculates each
' person's age from the review date, finds the last row holding any input, and sorts the roster so
' filled rows come first. The grid and the bEdit flag are shared by all of these methods; bEdit is
' raised by the age and sort routines and cleared only after a fully successful save. Every
' database path pairs LockPrefCustomMDB/OpenDBPrefCustom with
' CloseDBPrefCustom/UnLockPrefCustomMDB. Grid column Names hold numeric codes, and Option Strict
' Off lets them be matched against integer Case labels.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form

#Region "フィールド定数"
#End Region
#Region "フィールド変数"
#End Region

#Region "フィールドデータ読込"
    ''' <summary>
    ''' Fills the grid with one row per enabled record, then pads it with blank rows. Returns True
    ''' on success. Returns False if the user cancels the lock retry, the database cannot be opened,
    ''' UseID is neither 1 nor 2, or any exception occurs. Rows already added before a failure stay
    ''' in the grid.
    ''' </summary>
    Private Function LoadKanriJukoSub() As Boolean
        Dim Ret As Boolean
        Dim j As Integer, intMaxRecNo As Integer, intRec As Integer, IsError As Boolean
        Dim lngRet As Long, msgRet As DialogResult
        Dim rs As Recordset, sSQL As String, idata As Double

        Try
            IsError = False
            Ret = True
            'カーソル変更(砂時計)
            Cursor.Current = Cursors.WaitCursor
            'データフォルダパス設定
            gstrDataPath = DataFolderPath
            '□------------□------------□------------□------------□
            '| ロック処理 |
            '□------------□------------□------------□------------□
            '一覧表データベースロック
            lngRet = LockPrefCustomMDB()
            ' A lock result of zero or less means the lock failed. The user is asked to retry
            ' until the lock succeeds or they press Cancel. Cancel releases the lock and sets
            ' IsError, which skips all of the reading below.
            If lngRet <= 0 Then
                Do
                    msgRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If msgRet <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        IsError = True
                        Ret = False
                        Exit Do
                    End If
                    ' Retry the lock; the Loop While condition re-prompts the user as long as this
                    ' still returns zero or less.
                    lngRet = LockPrefCustomMDB()
                Loop While lngRet <= 0
            End If
            '初期設定
            intMaxRecNo = 30
            ' intRec counts one past the number of records read, so the padding loop below knows
            ' how many blank rows are still needed.
            intRec = 1
            '----------------------------------------------------------------------------------
            If Not IsError Then
                '一覧表DB
                If Not OpenDBPrefCustom() Then
                    ' The lock is already held at this point, so it is released before returning
                    ' False; no connection was opened, so none is closed.
                    UnLockPrefCustomMDB()
                    Ret = False
                End If
                If Ret Then
                    rs = New Recordset
                    idata = GetDataFileID()
                    ' Only UseID values 1 and 2 read data. Any other value closes the connection
                    ' and releases the lock, and the method returns False without adding rows.
                    If UseID = 1 Or UseID = 2 Then
                        'DataのX行X列目以降をdgvに表示
                        sSQL = "SELECT * FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        ' MakeWHERESection must return a WHERE clause, because " AND disabled = 0"
                        ' is appended straight after it. Rows come in vno order, which becomes the
                        ' grid order.
                        rs.Open(sSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        Ret = False
                    End If

                    If Ret Then
                        ' When the query returns no records, BOF and EOF are both true and the
                        ' loop is skipped; the grid then gets only the padding rows.
                        If Not rs.BOF And Not rs.EOF Then
                            rs.MoveFirst()
                            '一覧表DB_データ抽出
                            Do Until rs.EOF
                                'dgvに行追加
                                dgvKanriJukoData.Rows.Add()
                                For j = 0 To dgvKanriJukoData.Columns.Count - 1
                                    ' Rows.Add places the new row just above the grid's trailing
                                    ' new-row entry, so the row that was just added is at Count -
                                    ' 2 rather than Count - 1.
                                    With dgvKanriJukoData.Rows(dgvKanriJukoData.Rows.Count - 2).Cells(j)
                                        ' The column Name is a string compared with integer Case
                                        ' labels, so each case matches the column whose Name
                                        ' converts to that number (for example "3" matches Case
                                        ' 3). Columns with other names fall through and stay
                                        ' empty.
                                        Select Case dgvKanriJukoData.Columns(j).Name
                                            ' The check box is ticked only when the stored value
                                            ' is numeric and equals 1. NULL, non-numeric text and
                                            ' any other number all leave it unticked.
                                            Case 0
                                                '新規
                                                If Not IsDBNull(rs.Fields(tFld_Print).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_Print).Value) Then
                                                        If CInt(rs.Fields(tFld_Print).Value) = 1 Then
                                                            .Value = True
                                                        Else
                                                            .Value = False
                                                        End If
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Case 1
                                                ' The number is copied as stored, without converting
                                                ' it to a string; a NULL leaves the cell empty.
                                                If Not IsDBNull(rs.Fields(tFld_No).Value) Then
                                                    .Value = rs.Fields(tFld_No).Value
                                                End If
                                            Case 2
                                                '新規・再
                                                If Not IsDBNull(rs.Fields(tFld_ShinkiKeisai).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_ShinkiKeisai).Value) Then
                                                        If CInt(rs.Fields(tFld_ShinkiKeisai).Value) = 1 Then
                                                            .Value = True
                                                        Else
                                                            .Value = False
                                                        End If
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Case 3
                                                '主任管理者の氏名
                                                If Not IsDBNull(rs.Fields(tFld_Name).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_Name).Value)
                                                End If
                                            Case 4
                                                If Not IsDBNull(rs.Fields(tFld_Birthday).Value) Then
                                                    ' Dates are passed as text to
                                                    ' ConvertToDateFromNumShort, and the converted value
                                                    ' is shown; a NULL leaves the cell empty.
                                                    .Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_Birthday).Value))
                                                End If
                                            Case 5
                                                If Not IsDBNull(rs.Fields(tFld_Age).Value) Then
                                                    ' A non-numeric stored age is dropped, and the cell
                                                    ' stays empty instead of showing the text.
                                                    If IsNumeric(rs.Fields(tFld_Age).Value) Then
                                                        .Value = CStr(rs.Fields(tFld_Age).Value)
                                                    End If
                                                End If
                                            Case 6
                                                '業種
                                                If Not IsDBNull(rs.Fields(tFld_GyoshuCode0).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_GyoshuCode0).Value)
                                                End If
                                            Case 7
                                                '資格
                                                If Not IsDBNull(rs.Fields(tFld_ShikakuCode0).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_ShikakuCode0).Value)
                                                End If
                                            Case 8
                                                '講習
                                                If Not IsDBNull(rs.Fields(tFld_KoshuJuko0).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_KoshuJuko0).Value) Then
                                                        ' Course values are kept only when they are 1 or 2.
                                                        ' For example, 0 or 3 becomes an empty string, as
                                                        ' does NULL or non-numeric text. GetLastInputRow
                                                        ' applies the same two values when it checks for
                                                        ' input.
                                                        If (CInt(rs.Fields(tFld_KoshuJuko0).Value) > 0) AndAlso (CInt(rs.Fields(tFld_KoshuJuko0).Value) <= 2) Then
                                                            .Value = CStr(rs.Fields(tFld_KoshuJuko0).Value)
                                                        Else
                                                            .Value = ""
                                                        End If
                                                    Else
                                                        .Value = ""
                                                    End If
                                                Else
                                                    .Value = ""
                                                End If
                                            Case 9
                                                '業種
                                                If Not IsDBNull(rs.Fields(tFld_GyoshuCode1).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_GyoshuCode1).Value)
                                                End If
                                            Case 10
                                                '資格
                                                If Not IsDBNull(rs.Fields(tFld_ShikakuCode1).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_ShikakuCode1).Value)
                                                End If
                                            Case 11
                                                '講習
                                                If Not IsDBNull(rs.Fields(tFld_KoshuJuko1).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_KoshuJuko1).Value) Then
                                                        ' Same 1-to-2 range rule as the first course column.
                                                        If (CInt(rs.Fields(tFld_KoshuJuko1).Value) > 0) AndAlso (CInt(rs.Fields(tFld_KoshuJuko1).Value) <= 2) Then
                                                            .Value = CStr(rs.Fields(tFld_KoshuJuko1).Value)
                                                        Else
                                                            .Value = ""
                                                        End If
                                                    Else
                                                        .Value = ""
                                                    End If
                                                Else
                                                    .Value = ""
                                                End If
                                            Case 12
                                                '管理者資格（番号）
                                                If Not IsDBNull(rs.Fields(tFld_KanriShikakuNo).Value) Then
                                                    .Value = CStr(rs.Fields(tFld_KanriShikakuNo).Value)
                                                End If
                                            Case 13
                                                '管理者資格の期間
                                                If Not IsDBNull(rs.Fields(tFld_KanriShikakuLimit).Value) Then
                                                    .Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_KanriShikakuLimit).Value))
                                                End If
                                            Case 14
                                                '主任者就任終了日
                                                If Not IsDBNull(rs.Fields(tFld_ShuryoDate).Value) Then
                                                    .Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_ShuryoDate).Value))
                                                End If
                                        End Select
                                        '改行 [LF]をCR-LFに変換する
                                        If Not .Value Is Nothing AndAlso .Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then
                                            ' Stored text that uses bare LF line breaks is turned
                                            ' into CR-LF before it is placed in the cell.
                                            .Value = Replace(.Value.ToString, vbLf, vbNewLine, , , CompareMethod.Binary)
                                        End If
                                    End With
                                Next

                                ' Advance the recordset and count the record; after n records
                                ' intRec equals n + 1.
                                rs.MoveNext()
                                intRec = intRec + 1
                            Loop
                        End If


                        '------------------------------------------------------------
                        rs.Close()
                        ' Reached only after a successful query, so the connection and the lock
                        ' are released exactly once on this path.
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If
                End If
            End If

            ' Guard that keeps the padding loop starting at row 1 or later.
            If intRec < 1 Then intRec = 1

            ' Pads the grid to 29 data rows. For example, 5 records leave intRec at 6, so rows 6
            ' to 29 add 24 blanks, giving 29 rows plus the new-row entry. With 29 or more records,
            ' nothing is added.
            For j = intRec To intMaxRecNo - 1
                dgvKanriJukoData.Rows.Add()
            Next

            'カーソル変更
            Cursor.Current = Cursors.Default

            ' Ret is still True only if the lock, the connection and the UseID check all passed.
            LoadKanriJukoSub = Ret

        Catch ex As Exception
            ' On any exception, both the connection and the lock are released, whichever stage
            ' failed, before returning False.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            'カーソルを元に戻す
            Cursor.Current = Cursors.Default
            LoadKanriJukoSub = False
        End Try
    End Function
#End Region
#Region "フィールドデータ保存"
    ''' <summary>
    ''' Runs both saves even if the first one fails, showing a separate message for each failure.
    ''' Only when both succeed is bEdit cleared and SaveRegFlag called, so a partial failure keeps
    ''' the form marked as edited.
    ''' </summary>
    Private Function SaveData() As Boolean
        SaveData = True

        If Not SaveKanriJukoMain() Then
            MessageBox.Show("審査基準日を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If Not SaveKanriJukoSub() Then
            MessageBox.Show("名簿データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData Then
            bEdit = False
            SaveRegFlag()
        End If
    End Function
#End Region
#Region "満年齢"
    ''' <summary>
    ''' Returns the age in whole years on the day after the review date in txtReviewDate. It returns
    ''' 0 when the birthday is not a valid date or an exception occurs.
    ''' </summary>
    Private Function CalcAge(ByVal ChkBirthday As String) As Long
        Try
            Dim Age As Long = 0
            If IsDate2(ChkBirthday) = False Then
                Exit Function
            End If
            Dim Base As Date = CDate2(GetReviewDate(txtReviewDate.Text))
            ' Using the day after the review date means someone whose birthday falls on that next
            ' day already counts as a year older on the review date.
            Dim NankaiDate As Date = DateAdd("d", 1, Base)
            ' DateDiff with "yyyy" counts only calendar-year boundaries crossed, so it is one too
            ' high when the birthday has not yet come in that year; the checks below correct this.
            Age = DateDiff("yyyy", CDate2(ChkBirthday), NankaiDate)
            ' Example: review date 2020-04-01 gives NankaiDate 2020-04-02. A birthday of
            ' 1980-04-02 has the same month and a day not later, so the age stays 40. A birthday
            ' of 1980-04-03 has a later day, so the age drops to 39.
            If Microsoft.VisualBasic.Month(NankaiDate) = Microsoft.VisualBasic.Month(CDate2(ChkBirthday)) Then
                If Microsoft.VisualBasic.Day(NankaiDate) < Microsoft.VisualBasic.Day(CDate2(ChkBirthday)) Then
                    Age = Age - 1
                End If
            ElseIf Microsoft.VisualBasic.Month(NankaiDate) < Microsoft.VisualBasic.Month(CDate2(ChkBirthday)) Then
                Age = Age - 1
            End If
            Return Age
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the age cell of every row that has both a name and a birthday, and sets bEdit for
    ''' each such row. It returns True when done. It returns False on Cancel or on an exception.
    ''' </summary>
    Private Function CalcAllAge(Optional ByVal ShowMsg As Boolean = False) As Boolean
        Try
            Dim j As Integer
            Dim ColAgeNum As Integer
            Dim ColNameNum As Integer
            Dim ColBirthdayNum As Integer

            Dim msgRet As Long

            If ShowMsg = True Then
                msgRet = MessageBox.Show("満年齢の計算を行いますか？" & vbCrLf & vbCrLf & _
                        "※現在入力されている満年齢は上書きされます。", _
                       "満年齢の再計算", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                ' The DialogResult is kept as a number and compared with MsgBoxResult.Cancel; both
                ' enums use 2 for Cancel. Leaving here returns False and changes nothing.
                If msgRet = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If

            ' Column positions are looked up by their numeric code names. A missing column gives
            ' -1, and the cell access that follows then throws into the Catch.
            ColAgeNum = GetColNum(CStr(KanriJukoMeiboColCode.ColAge))
            ColNameNum = GetColNum(CStr(KanriJukoMeiboColCode.ColName))
            ColBirthdayNum = GetColNum(CStr(KanriJukoMeiboColCode.ColBirthday))
            '最終行を除いて年齢計算
            For j = 0 To dgvKanriJukoData.Rows.Count - 2
                With dgvKanriJukoData.Rows(j)
                    ' Rows missing either a name or a birthday keep their current age unchanged.
                    If Len(.Cells(ColNameNum).Value) > 0 And Len(.Cells(ColBirthdayNum).Value) > 0 Then
                        .Cells(ColAgeNum).Value = CalcAge(.Cells(ColBirthdayNum).Value)
                        bEdit = True
                    End If
                End With
            Next
            CalcAllAge = True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            CalcAllAge = False
        End Try
    End Function
#End Region
#Region "列番号を取得"
    ''' <summary>
    ''' Returns the index of the first column with the given name, or -1 when no column matches.
    ''' </summary>
    Private Function GetColNum(ByVal ColumnsName As String) As Integer
        Dim i As Integer
        Try
            With dgvKanriJukoData
                ' Only the first column whose Name matches is returned. An exception is caught and
                ' the method falls through to -1.
                For i = 0 To .ColumnCount - 1
                    If dgvKanriJukoData.Columns(i).Name = ColumnsName Then
                        GetColNum = i
                        Exit Function
                    End If
                Next
            End With
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
        Return -1
    End Function
#End Region
#Region "最後に画面入力されている行を取得"
    ''' <summary>
    ''' Returns the index of the lowest row with any content, or -1 when none is found. Check-box columns 0 and 2
    ''' count only when checked, and course columns 8 and 11 count only for "1" or "2". Every other
    ''' column counts for any non-empty text. On an exception, the value found so far is returned.
    ''' </summary>
    Private Function GetLastInputRow() As Integer
        Dim Exit_flag As Boolean = False
        Dim ColNum As Integer
        Dim i As Integer
        Dim j As Integer
        Dim LastRec As Integer
        Try
            LastRec = -1
            '1行目までチェック
            For i = dgvKanriJukoData.Rows.Count - 1 To 0 Step -1

                For j = 0 To dgvKanriJukoData.Columns.Count - 1
                    ' ColNum is the first column with this name. When column names are unique, it
                    ' equals j.
                    ColNum = GetColNum(dgvKanriJukoData.Columns(j).Name)
                    Select Case dgvKanriJukoData.Columns(j).Name
                        Case 0
                            '新規再掲のチェックボックス
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse CBool(dgvKanriJukoData(ColNum, i).Value) = False Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 1
                            '番号
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 2
                            '新規再
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse CBool(dgvKanriJukoData(ColNum, i).Value) = False Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 3
                            '氏名
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 4
                            '生年月日
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 5
                            '年齢
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 6
                            '経験 業種
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 7
                            '経験１　資格
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 8
                            '経験１　講習
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse _
                                Not ((CStr(dgvKanriJukoData(ColNum, i).Value) = "1") Or (CStr(dgvKanriJukoData(ColNum, i).Value) = "2")) Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 9
                            '経験 業種
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 10
                            '経験１　資格
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 11
                            '経験１　講習
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse _
                                Not ((CStr(dgvKanriJukoData(ColNum, i).Value) = "1") Or (CStr(dgvKanriJukoData(ColNum, i).Value) = "2")) Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 12
                            '管理者資格
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 13
                            '許可証の期限切れ月日
                            If dgvKanriJukoData(ColNum, i).Value Is Nothing OrElse dgvKanriJukoData(ColNum, i).Value.ToString.Length <= 0 Then
                                Continue For
                            Else
                                Exit_flag = True
                                Exit For
                            End If
                        Case 14
                            '主任者就任終了日
                            If Not dgvKanriJukoData(ColNum, i).Value Is Nothing AndAlso dgvKanriJukoData(ColNum, i).Value.ToString.Length > 0 Then
                                Exit_flag = True
                                Exit For
                            End If
                    End Select

                Next

                ' Exit_flag is set only just before the inner loop ends, so the first row that
                ' sets it ends the whole scan.
                If Exit_flag = True Then
                    LastRec = i
                    Exit For
                End If
            Next
            GetLastInputRow = LastRec
        Catch ex As Exception
            GetLastInputRow = LastRec
        End Try
    End Function
#End Region
#Region "名簿整列"
    ''' <summary>
    ''' Sorts the grid with RowComparer, then moves the blank rows left at the top to the bottom,
    ''' keeping the row count unchanged. It always sets bEdit, even if nothing moved.
    ''' </summary>
    Private Sub SortKanriJukoMeibo()
        Dim delRec As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Try
            'カーソル変更(砂時計)
            Cursor.Current = Cursors.WaitCursor

            dgvKanriJukoData.Sort(New RowComparer())

            delRec = -1
            With dgvKanriJukoData
                ' Finds the first row, excluding the trailing new-row entry, that has non-blank
                ' text in any column other than the two check-box columns 0 and 2. Here the Case
                ' labels test the column index j, not the column Name.
                For i = 0 To .Rows.Count - 2
                    For j = 0 To .Columns.Count - 1
                        Select Case j
                            ' Check-box columns are ignored, so a row with only a ticked box
                            ' counts as blank and is moved to the bottom.
                            Case 0, 2
                                Continue For
                            Case Else
                                If Not .Rows(i).Cells(j).Value Is Nothing Then
                                    If Len(Trim(CStr(.Rows(i).Cells(j).Value))) > 0 Then
                                        delRec = i
                                        Exit For
                                    End If
                                End If
                        End Select
                    Next
                    If delRec >= 0 Then
                        Exit For
                    End If
                Next
            End With

            ' Example: if the first filled row is at index 3, rows 0 to 2 are removed from the top
            ' and three blank rows are appended. If no row has text, delRec stays -1 and nothing
            ' is moved.
            For k = 0 To delRec - 1
                dgvKanriJukoData.Rows.RemoveAt(0)
                dgvKanriJukoData.Rows.Add()
            Next
            bEdit = True

            'カーソル変更
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' An exception shows its message and leaves the grid partly processed; the cursor is
            ' not reset on this path.
            MessageBox.Show(ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
#End Region
End Class
