' Merges staff chosen in a selection dialog into the practical-experience roster grid, and saves
' the roster's options. Each chosen person is matched to grid rows by name with all spaces removed
' and by birth date. A matching row whose short industry name is the same or blank is updated;
' industry is ignored when the person has no positive experience code. Otherwise a new row goes
' just below that person's last row, or after the last filled row when the person is absent. The
' class mark イ or ロ comes from the qualification codes, and イ also pulls school and department
' text through GetSchoolAndSenkou. SaveData runs both save steps and clears the edit flag only
' when both succeed, while CalcZaisekiMonth derives an inclusive month count from the period
' columns.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class frmJitsumuMeibo
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"

#End Region

#Region "メンバー変数"
#End Region

    ''' <summary>
    ''' Cells are addressed by position here: 0 name, 1 birth date, 2 short industry name, 3 class
    ''' mark. Each person goes through two kinds of pass. First, each of the two selected
    ''' qualification slots that holds 001 or 002 gets a pass. Then each positive experience code
    ''' gets a pass, or, when none is positive, one pass matches on name and birthday only. Each
    ''' pass either updates one row or places a new one, so one person can end up on several rows.
    ''' </summary>
    Private Sub AddShokuin()
        Try
            Dim bMatched As Boolean
            Dim i As Integer
            Dim InsertRow As Integer
            Dim dialogRes As DialogResult
            Dim ShokuinName As String
            Dim CheckName As String
            Dim MatchRow As Integer
            Dim ShokuinCnt As Integer
            Dim ReturnRec() As ShokuinDataRec
            Dim WorkStr2 As String
            Dim WorkInt5 As Integer
            Dim WorkInt6 As Integer
            Dim SikakuCnt As Integer
            Dim Sikaku1 As Boolean
            Dim GyoshuName As String
            Dim WorkInt9 As Integer
            Dim SikakuNum2 As Integer
            Dim WorkInt10 As Integer
            Dim SikakuCnt2 As Integer

            ' Two elements are allocated before SelectShokuin fills the array; the loop below
            ' stops at Length - 2, so the final element is never processed.
            ReDim ReturnRec(1)
            ' Only an OK result does anything; any other dialog result leaves the grid untouched.
            dialogRes = SelectShokuin(JitsumuMeiboRec, ReturnRec, PrefCode, 4500, False)
            If dialogRes = Windows.Forms.DialogResult.OK Then
                For ShokuinCnt = 0 To ReturnRec.Length - 2
                    ' Full-width spaces are first turned into half-width ones and then all spaces
                    ' are removed, so spellings that differ only in spacing compare equal; each
                    ' grid search normalizes the cell the same way.
                    CheckName = Replace(ReturnRec(ShokuinCnt).sName, "　", " ")
                    CheckName = Replace(CheckName, " ", "")

                    ' SelSikaku and SelGyosyu are read as parallel two-slot arrays: slot n's
                    ' qualification code picks the class mark and slot n's industry code the
                    ' column 2 text. Slots holding any other code are skipped.
                    For SikakuCnt = 0 To 1
                        If ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "001" OrElse ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "002" Then
                            bMatched = False
                            GyoshuName = ""
                            ' An empty industry code leaves GyoshuName empty, so only rows whose
                            ' column 2 is also blank can match, and the blank value is written
                            ' back.
                            If Len(ReturnRec(ShokuinCnt).SelGyosyu(SikakuCnt)) > 0 Then
                                GyoshuName = GetGyoshuNameShort(CInt(ReturnRec(ShokuinCnt).SelGyosyu(SikakuCnt)))
                                ' Industry code 29 is shown with the short name of code 30; the
                                ' experience-code pass applies the same substitution, so both
                                ' passes produce the same text and match each other's rows.
                                If CInt(ReturnRec(ShokuinCnt).SelGyosyu(SikakuCnt)) = 29 Then
                                    GyoshuName = GetGyoshuNameShort(30)
                                End If
                            End If
                            '上から順に同一レコードがあるか検索
                            For i = 0 To dgvJitsumuMeiboData.RowCount - 1
                                ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                                ShokuinName = Replace(ShokuinName, " ", "")
                                If ShokuinName = CheckName Then
                                    ' A day difference of 0 means the grid's birth date and the
                                    ' picked birthday fall on the same day.
                                    If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                        '氏名＆生年月日一致
                                        If CStr(dgvJitsumuMeiboData.Item(2, i).Value) = GyoshuName OrElse Len(CStr(dgvJitsumuMeiboData.Item(2, i).Value)) <= 0 Then
                                            ' A row qualifies when its industry equals this slot's
                                            ' industry or is still blank, so a blank row for the
                                            ' same person is filled rather than a new row being
                                            ' created. The name is rewritten with the picker's
                                            ' spelling, restoring its spacing.
                                            dgvJitsumuMeiboData.Item(0, i).Value = ReturnRec(ShokuinCnt).sName
                                            '生年月日
                                            If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                                ' A birthday equal to the default Date value counts
                                                ' as unset, so the existing birth date cell is kept
                                                ' as it was.
                                                dgvJitsumuMeiboData.Item(1, i).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                                            End If
                                            dgvJitsumuMeiboData.Item(2, i).Value = GyoshuName
                                            If ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "001" Then
                                                ' GetSchoolAndSenkou reads the name and birth date
                                                ' back from this row, which is why both are written
                                                ' before this call.
                                                dgvJitsumuMeiboData.Item(3, i).Value = "イ"
                                                '学校・専攻科情報取得
                                                GetSchoolAndSenkou(i)
                                            ElseIf ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "002" Then
                                                dgvJitsumuMeiboData.Item(3, i).Value = "ロ"
                                            End If
                                            ' Stopping here means only the first qualifying row
                                            ' from the top is updated for this slot.
                                            bMatched = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                            ' No row qualified, so a new row is placed. The bottom-up scan finds
                            ' the last row of the same person whatever its industry, keeping that
                            ' person's rows together.
                            If bMatched = False Then
                                '一致する氏名が無い場合
                                InsertRow = -1
                                For i = dgvJitsumuMeiboData.RowCount - 1 To 0 Step -1
                                    ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                                    ShokuinName = Replace(ShokuinName, " ", "")
                                    '同じ姓名が在るか？
                                    If ShokuinName = CheckName Then
                                        If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                            ' One past the matching row, so Rows.Insert puts the
                                            ' new row directly beneath it.
                                            InsertRow = i + 1
                                            Exit For
                                        End If
                                    End If
                                Next
                                If InsertRow <> -1 Then
                                    '既に在る同じ姓名レコードの下側に新規レコードを挿入する。
                                    dgvJitsumuMeiboData.Rows.Insert(InsertRow)
                                    MatchRow = InsertRow
                                Else
                                    ' GetLastInputRow is the 1-based number of the last filled
                                    ' row, used here as a 0-based index of the next row. Example:
                                    ' RowCount 5 with rows 0 to 3 filled gives MatchRow 4; 4 > 5 -
                                    ' 2 = 3, so one more row is appended before writing.
                                    MatchRow = GetLastInputRow()
                                    If MatchRow > dgvJitsumuMeiboData.RowCount - 2 Then
                                        dgvJitsumuMeiboData.Rows.Add()
                                    End If
                                End If
                                dgvJitsumuMeiboData.Item(0, MatchRow).Value = ReturnRec(ShokuinCnt).sName
                                '生年月日
                                If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                    dgvJitsumuMeiboData.Item(1, MatchRow).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                                End If
                                dgvJitsumuMeiboData.Item(2, MatchRow).Value = GyoshuName
                                If ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "001" Then
                                    dgvJitsumuMeiboData.Item(3, MatchRow).Value = "イ"
                                    '学校・専攻科情報取得
                                    GetSchoolAndSenkou(MatchRow)
                                ElseIf ReturnRec(ShokuinCnt).SelSikaku(SikakuCnt) = "002" Then
                                    dgvJitsumuMeiboData.Item(3, MatchRow).Value = "ロ"
                                End If
                            End If
                        End If
                    Next


                    ' Sikaku1 records whether any experience code is positive. If so, each
                    ' positive code gets its own pass; if not, the single pass without an industry
                    ' runs instead.
                    Sikaku1 = False
                    For WorkInt5 = 0 To ReturnRec(ShokuinCnt).KeikenCode.Length - 1
                        If ReturnRec(ShokuinCnt).KeikenCode(WorkInt5) > 0 Then
                            Sikaku1 = True
                            Exit For
                        End If
                    Next

                    If Sikaku1 = True Then
                        For WorkInt6 = 0 To ReturnRec(ShokuinCnt).KeikenCode.Length - 1
                            If ReturnRec(ShokuinCnt).KeikenCode(WorkInt6) > 0 Then
                                ' Each positive experience code is used as an industry code for
                                ' GetGyoshuNameShort, with the same 29-to-30 substitution as the
                                ' slot pass.
                                WorkStr2 = GetGyoshuNameShort(ReturnRec(ShokuinCnt).KeikenCode(WorkInt6))
                                If ReturnRec(ShokuinCnt).KeikenCode(WorkInt6) = 29 Then
                                    WorkStr2 = GetGyoshuNameShort(30)
                                End If
                                '新しい職名を追加
                                bMatched = False
                                '上から順に同一レコードがあるか検索
                                For i = 0 To dgvJitsumuMeiboData.RowCount - 1
                                    ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                                    ShokuinName = Replace(ShokuinName, " ", "")
                                    If ShokuinName = CheckName Then
                                        If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                            '氏名＆生年月日一致
                                            If WorkStr2 = CStr(dgvJitsumuMeiboData.Item(2, i).Value) OrElse Len(CStr(dgvJitsumuMeiboData.Item(2, i).Value)) <= 0 Then
                                                dgvJitsumuMeiboData.Item(0, i).Value = ReturnRec(ShokuinCnt).sName
                                                '生年月日
                                                If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                                    dgvJitsumuMeiboData.Item(1, i).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                                                End If

                                                dgvJitsumuMeiboData.Item(2, i).Value = WorkStr2
                                                ' Only positive SikakuCode entries are summed, and
                                                ' the total is kept only when exactly one is set, so
                                                ' a total of 1 writes イ and 2 writes ロ.
                                                ' Any other total leaves column 3 as it was.
                                                SikakuNum2 = 0
                                                SikakuCnt2 = 0
                                                For WorkInt9 = 0 To ReturnRec(ShokuinCnt).SikakuCode.Length - 1
                                                    If ReturnRec(ShokuinCnt).SikakuCode(WorkInt9) > 0 Then
                                                        SikakuNum2 = SikakuNum2 + ReturnRec(ShokuinCnt).SikakuCode(WorkInt9)
                                                        SikakuCnt2 = ReturnRec(ShokuinCnt).SikakuCode(WorkInt9)
                                                    End If
                                                Next
                                                ' Example: SikakuCode {0, 2, 0} gives sum 2 and last
                                                ' 2, so ロ is written; {1, 2} gives sum 3 but last 2,
                                                ' so SikakuNum2 becomes 0.
                                                If SikakuNum2 <> SikakuCnt2 Then
                                                    SikakuNum2 = 0
                                                End If

                                                If SikakuNum2 = 1 Then
                                                    dgvJitsumuMeiboData.Item(3, i).Value = "イ"
                                                    '学校・専攻科情報取得
                                                    GetSchoolAndSenkou(i)
                                                ElseIf SikakuNum2 = 2 Then
                                                    dgvJitsumuMeiboData.Item(3, i).Value = "ロ"
                                                End If
                                                bMatched = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next

                                ' Placement follows the same steps as the slot pass. A new row is
                                ' inserted under the person's last row; otherwise it goes at the
                                ' first free row, and a row is appended when that index is the
                                ' grid's last row or beyond.
                                If bMatched = False Then
                                    '一致する氏名が無い場合
                                    InsertRow = -1
                                    For i = dgvJitsumuMeiboData.RowCount - 1 To 0 Step -1
                                        ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                                        ShokuinName = Replace(ShokuinName, " ", "")
                                        '同じ姓名が在るか？
                                        If ShokuinName = CheckName Then
                                            If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                                InsertRow = i + 1
                                                Exit For
                                            End If
                                        End If
                                    Next
                                    If InsertRow <> -1 Then
                                        '既に在る同じ姓名レコードの下側に新規レコードを挿入する。
                                        dgvJitsumuMeiboData.Rows.Insert(InsertRow)
                                        MatchRow = InsertRow
                                    Else
                                        MatchRow = GetLastInputRow()
                                        If MatchRow > dgvJitsumuMeiboData.RowCount - 2 Then
                                            dgvJitsumuMeiboData.Rows.Add()
                                        End If
                                    End If
                                    dgvJitsumuMeiboData.Item(0, MatchRow).Value = ReturnRec(ShokuinCnt).sName
                                    '生年月日
                                    If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                        dgvJitsumuMeiboData.Item(1, MatchRow).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                                    End If

                                    dgvJitsumuMeiboData.Item(2, MatchRow).Value = WorkStr2
                                    SikakuNum2 = 0
                                    SikakuCnt2 = 0
                                    For WorkInt10 = 0 To ReturnRec(ShokuinCnt).SikakuCode.Length - 1
                                        If ReturnRec(ShokuinCnt).SikakuCode(WorkInt10) > 0 Then
                                            SikakuNum2 = SikakuNum2 + ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                            SikakuCnt2 = ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                        End If
                                    Next
                                    If SikakuNum2 <> SikakuCnt2 Then
                                        SikakuNum2 = 0
                                    End If
                                    If SikakuNum2 = 1 Then
                                        dgvJitsumuMeiboData.Item(3, MatchRow).Value = "イ"
                                        '学校・専攻科情報取得
                                        GetSchoolAndSenkou(MatchRow)
                                    ElseIf SikakuNum2 = 2 Then
                                        dgvJitsumuMeiboData.Item(3, MatchRow).Value = "ロ"
                                    End If
                                End If
                            End If
                        Next
                    Else
                        '職名未入力の場合
                        bMatched = False
                        '上から順に同一レコードがあるか検索
                        For i = 0 To dgvJitsumuMeiboData.RowCount - 1
                            ' Without experience codes, the first row with the same name and birth
                            ' date is taken whatever its industry. Column 2 is neither checked nor
                            ' written, so an industry already in that row survives.
                            ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                            ShokuinName = Replace(ShokuinName, " ", "")
                            If ShokuinName = CheckName Then
                                If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                    '氏名＆生年月日一致
                                    dgvJitsumuMeiboData.Item(0, i).Value = ReturnRec(ShokuinCnt).sName
                                    '生年月日
                                    If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                        dgvJitsumuMeiboData.Item(1, i).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                                    End If

                                    SikakuNum2 = 0
                                    SikakuCnt2 = 0
                                    For WorkInt10 = 0 To ReturnRec(ShokuinCnt).SikakuCode.Length - 1
                                        If ReturnRec(ShokuinCnt).SikakuCode(WorkInt10) > 0 Then
                                            SikakuNum2 = SikakuNum2 + ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                            SikakuCnt2 = ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                        End If
                                    Next
                                    If SikakuNum2 <> SikakuCnt2 Then
                                        SikakuNum2 = 0
                                    End If
                                    If SikakuNum2 = 1 Then
                                        dgvJitsumuMeiboData.Item(3, i).Value = "イ"
                                        '学校・専攻科情報取得
                                        GetSchoolAndSenkou(i)
                                    ElseIf SikakuNum2 = 2 Then
                                        dgvJitsumuMeiboData.Item(3, i).Value = "ロ"
                                    End If
                                    bMatched = True
                                    Exit For
                                End If
                            End If
                        Next

                        ' A row created here gets name, birth date and class only, and its
                        ' industry cell is not written.
                        If bMatched = False Then
                            '一致する氏名が無い場合
                            InsertRow = -1
                            For i = dgvJitsumuMeiboData.RowCount - 1 To 0 Step -1
                                ShokuinName = Replace(dgvJitsumuMeiboData.Item(0, i).Value, "　", " ")
                                ShokuinName = Replace(ShokuinName, " ", "")
                                '同じ姓名が在るか？
                                If ShokuinName = CheckName Then
                                    If DateDiff(DateInterval.Day, CDate2(dgvJitsumuMeiboData.Item(1, i).Value), ReturnRec(ShokuinCnt).dBirthday) = 0 Then
                                        InsertRow = i + 1
                                        Exit For
                                    End If
                                End If
                            Next
                            If InsertRow <> -1 Then
                                '既に在る同じ姓名レコードの下側に新規レコードを挿入する。
                                dgvJitsumuMeiboData.Rows.Insert(InsertRow)
                                MatchRow = InsertRow
                            Else
                                MatchRow = GetLastInputRow()
                                If MatchRow > dgvJitsumuMeiboData.RowCount - 2 Then
                                    dgvJitsumuMeiboData.Rows.Add()
                                End If
                            End If
                            dgvJitsumuMeiboData.Item(0, MatchRow).Value = ReturnRec(ShokuinCnt).sName
                            '生年月日
                            If ReturnRec(ShokuinCnt).dBirthday <> #12:00:00 AM# Then
                                dgvJitsumuMeiboData.Item(1, MatchRow).Value = ConvertToDateFromNumShort(ReturnRec(ShokuinCnt).dBirthday)
                            End If

                            ' The sum here uses the same check, so the class is set only when
                            ' exactly one positive SikakuCode entry is set.
                            SikakuNum2 = 0
                            SikakuCnt2 = 0
                            For WorkInt10 = 0 To ReturnRec(ShokuinCnt).SikakuCode.Length - 1
                                If ReturnRec(ShokuinCnt).SikakuCode(WorkInt10) > 0 Then
                                    SikakuNum2 = SikakuNum2 + ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                    SikakuCnt2 = ReturnRec(ShokuinCnt).SikakuCode(WorkInt10)
                                End If
                            Next
                            If SikakuNum2 <> SikakuCnt2 Then
                                SikakuNum2 = 0
                            End If

                            If SikakuNum2 = 1 Then
                                dgvJitsumuMeiboData.Item(3, MatchRow).Value = "イ"
                                '学校・専攻科情報取得
                                GetSchoolAndSenkou(MatchRow)
                            ElseIf SikakuNum2 = 2 Then
                                dgvJitsumuMeiboData.Item(3, MatchRow).Value = "ロ"
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception ends the whole batch and a message is shown. Rows written before the failure
            ' stay in the grid.
            Cursor.Current = Cursors.Default
            MessageBox.Show("職員を取り込めませんでした。　", "職員追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' データを保存する関数
    ''' </summary>
    ''' <returns>関数が成功した時は True が返ります</returns>
    ''' <remarks></remarks>
    Private Function SaveData() As Boolean
        Dim Ret As Boolean

        Ret = True

        '基本情報
        If SaveJitsumuMeiboMainData() = False Then
            MessageBox.Show("実務経験者名簿を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Ret = False
        End If

        ' This runs even when the main save failed. A double failure therefore shows the message
        ' twice, and Ret only records that at least one step failed.
        If SaveJitsumuMeiboSubData() = False Then
            MessageBox.Show("実務経験者名簿を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Ret = False
        End If

        ' On any failure bEdit is left unchanged and SaveRegFlag is not called.
        If Ret = True Then
            bEdit = False
            SaveRegFlag()
        End If

        Return Ret
    End Function

    ''' <summary>
    ''' 実務者一覧データを保存するための関数
    ''' </summary>
    ''' <returns>関数が成功した時は True が返ります</returns>
    ''' <remarks></remarks>
    Private Function SaveJitsumuMeiboMainData() As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            ' The value goes under HKEY_CURRENT_USER in the design options section; CStr of the
            ' checkbox state stores the text "True" or "False".
            Dim KeyName As String = DEFAULT_REG_KEYNAME & REGCATEGORY_DESIGN & "\" & REGSECTION_OPTIONS

            '印刷時省略表示
            SetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, KeyName, "JitsumuMeiboPrintEllipsis", CStr(chkPrintEllipsis.Checked), RegistryValueKind.String)

            Cursor.Current = Cursors.Default

            Return True
        Catch ex As Exception
            ' Any exception while building the key or writing the value restores the cursor and
            ' returns False, which SaveData turns into a message.
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '列コード（JitumuMeiboColCode と同じ値。列名は CStr(列コード)）
    Private Const tdgBirthday As Integer = JitumuMeiboColCode.ColBirthday          '生年月日
    Private Const tdgGyoshu As Integer = JitumuMeiboColCode.ColGyoshu                  '業種
    Private Const tdgKubun As Integer = JitumuMeiboColCode.ColKubun                 '区分（イ・ロ・ハ）
    Private Const tdgSchoolName As Integer = JitumuMeiboColCode.ColSchool_Shikaku      '学校名及び学科名又は資格・免許の名称
    Private Const tdgZaisekiStart As Integer = JitumuMeiboColCode.ColZaiseki_Start  '在籍期間(自)
    Private Const tdgZaisekiEnd As Integer = JitumuMeiboColCode.ColZaiseki_End    '在籍期間(至)
    Private Const tdgZaisekiMonth As Integer = JitumuMeiboColCode.ColZaiseki_Month     '在籍期間(月数)
    Private Const tdgJitsumuMonth As Integer = JitumuMeiboColCode.ColJitsumu_Month     '実務経験月数

    'ユーザー操作（F4キー）によりドロップダウンを開いたときのフラグ
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' Copies the caller's column indices into ColCode and records count in MaxColNum. ReDim
    ''' ColCode(MaxColNum) gives count + 1 elements, so the extra one stays 0. For example, count 3
    ''' copies indices 0 to 2 and leaves ColCode(3) at 0. If iColCode is shorter than count, the
    ''' exception is swallowed after MaxColNum and the partial copy are already set.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            'DataGridViewColumnのIndex値をセット
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 一覧表にデータが入力されているか（読み込んだデータがあるか）
    ''' </summary>
    Private Function CheckDataExist() As Boolean
        ' GetLastInputRow gives 0 when no row has input, so any positive result means data is
        ' present.
        Return GetLastInputRow() > 0
    End Function

    ''' <summary>
    ''' DataGridView用 最終入力行の取得
    ''' </summary>
    ''' <returns>最終行(1スタート)、入力がなければ 0</returns>
    Private Function GetLastInputRow() As Integer
        Return GetListLastInputRow(dgvJitsumuMeiboData)
    End Function

    ''' <summary>
    ''' 技術職員名簿から実務経験者（有資格区分001・002）及び実務経験を要する有資格者を取得する
    ''' （最後の要素は予備）
    ''' </summary>
    ''' <returns>対象者が１人以上いれば True</returns>
    Private Function LoadGMeiboRecData() As Boolean
        ' JitsumuMeiboRec becomes the candidate list that AddShokuin passes to SelectShokuin. Only
        ' the first element's name is tested, and an empty name there is read as no matching
        ' staff.
        JitsumuMeiboRec = GetGMeiboShokuinRec(New String() {"001", "002"}, True)
        Return Len(JitsumuMeiboRec(0).sName) > 0
    End Function

    ''' <summary>
    ''' 職員データから学校名と学科名を取得して、指定行の「学校名及び学科名又は資格・免許の名称」に設定する
    ''' </summary>
    Private Sub GetSchoolAndSenkou(ByVal iRow As Integer)
        Dim iRet As Integer
        Dim sBirthday As String

        Try
            ' The birth date is read back by column name. If it does not parse as a date nothing
            ' is looked up, so a row with no valid birthday gets no school text.
            sBirthday = CStr(dgvJitsumuMeiboData(CStr(tdgBirthday), iRow).Value)
            If IsDate2(sBirthday) = False Then Exit Sub

            ' The result is used as an index into ShokuinRec; any value below 0 is treated as no
            ' match, and the cell is then left unchanged.
            iRet = CheckSameNameShokuinMeibo(CStr(dgvJitsumuMeiboData(CStr(JitumuMeiboColCode.ColName), iRow).Value), CDate2(sBirthday))
            If iRet >= 0 Then
                ' Trim drops the joining space when either part is empty; for example, a school
                ' "X" with an empty department gives "X", not "X ".
                dgvJitsumuMeiboData(CStr(tdgSchoolName), iRow).Value = Trim(ShokuinRec(iRet).School & " " & ShokuinRec(iRet).Senkou)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 在籍期間(自)・(至)の年月から在籍月数を計算する（両端の月を含む。どちらかが空欄なら空欄）
    ''' </summary>
    Private Sub CalcZaisekiMonth(ByVal iRow As Integer)
        Dim sStart As String
        Dim sEnd As String
        Dim lMonth As Long

        Try
            ' The period cells hold year/month text. Appending "/01" turns each into the first day
            ' of its month, so IsDate2 and CDate2 can parse it.
            sStart = CStr(dgvJitsumuMeiboData(CStr(tdgZaisekiStart), iRow).Value)
            sEnd = CStr(dgvJitsumuMeiboData(CStr(tdgZaisekiEnd), iRow).Value)

            If Len(sStart) > 0 AndAlso Len(sEnd) > 0 AndAlso IsDate2(sStart & "/01") AndAlso IsDate2(sEnd & "/01") Then
                ' A month DateDiff plus 1 counts both end months. Starting in April and ending in
                ' March of the following year gives 11 + 1 = 12, and the same month on both sides
                ' gives 1.
                lMonth = DateDiff(DateInterval.Month, CDate2(sStart & "/01"), CDate2(sEnd & "/01")) + 1
                ' An end month earlier than the start gives 0 or less, for example one month
                ' earlier gives -1 + 1 = 0, and the cell is then blanked rather than showing a
                ' non-positive count.
                If lMonth > 0 Then
                    dgvJitsumuMeiboData(CStr(tdgZaisekiMonth), iRow).Value = CInt(lMonth)
                Else
                    dgvJitsumuMeiboData(CStr(tdgZaisekiMonth), iRow).Value = ""
                End If
            Else
                ' A blank or unparseable start or end also blanks the month count, so an old value
                ' is cleared when a period is erased.
                dgvJitsumuMeiboData(CStr(tdgZaisekiMonth), iRow).Value = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
