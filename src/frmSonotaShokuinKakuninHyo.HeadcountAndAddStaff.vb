' Counts and fills two staff-list grids on the form: the accounting-qualification list
' (dgvAccMeibo) and the other-staff list (dgvOthersMeibo), chosen by a DataRecNum value of 1 or 2.
' AddShokuin takes the people picked through SelectShokuin. For each one it updates every row with
' the same space-stripped name and the same birthday, or writes a new entry into the row just
' after the last filled row, as found by GetLastInputRow. CalcNinzu turns grid contents into the
' count text boxes. For list 2 it also derives a grand total from the four count boxes, so the
' list-1 counts must already be current. CheckNinzu compares those boxes with figures held
' elsewhere and lets the user cancel. All four methods swallow exceptions.
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one array of staff records. AddShokuin reads SonotaSyokuinRec(btnNum -
    ''' 1).LoadSyokuinRec, so the entry at index 0 serves list 1 and the entry at index 1 serves
    ''' list 2, and each is passed to SelectShokuin as the pool to pick from.
    ''' </summary>
    Private Structure LoadShokuinDataRec
        Dim LoadSyokuinRec() As ShokuinDataRec
    End Structure

    ''' <summary>
    ''' These values are the dgvNum/btnNum arguments used below: 1 selects dgvAccMeibo and 2 selects
    ''' dgvOthersMeibo. Any other value matches no Case, so nothing happens.
    ''' </summary>
    Private Enum DataRecNum As Integer
        KeiriShikakuSyaMeibo = 1
        SonotaShokuinMeibo = 2
    End Enum

    ''' <summary>
    ''' 人数の取得
    ''' </summary>
    Private Function GetLastInputRow(ByVal dgvNum As Integer) As Integer
        ' This flag is never reset between rows. That does no harm, because the first True ends
        ' the outer row loop at once.
        Dim row As Boolean = False
        Dim LastRow As Integer
        Dim i As Integer
        Dim i2 As Integer

        Dim ColNum As Integer

        ' On any exception the Catch does nothing and the function falls through to its default
        ' result of 0.
        Try
            ' -1 marks "no filled row found yet". The result is the index just past the last
            ' filled row, which AddShokuin uses as the row to write a new person into.
            LastRow = -1

            'データグリッドビューで調べる
            Select Case dgvNum
                Case DataRecNum.KeiriShikakuSyaMeibo       '　技術職員名簿,経理に関する資格を有する者

                    ' Scanning runs from the bottom row upward, so the first row with content ends
                    ' the search. Empty rows between filled ones are never detected; only the
                    ' trailing empty rows are skipped.
                    For i = dgvAccMeibo.Rows.Count - 1 To 0 Step -1
                        '１列目から
                        For i2 = 0 To dgvAccMeibo.Columns.Count - 1
                            ' GetColNum resolves the cell index from the column name. A column
                            ' whose name matches none of the Case codes can never mark a row as
                            ' filled.
                            ColNum = GetColNum(dgvAccMeibo.Columns(i2).Name, dgvAccMeibo)
                            Select Case dgvAccMeibo.Columns(i2).Name()
                                Case CStr(KeiriShikakuHoyuuMeiboColCode.ColName)      '名前
                                    ' A text column counts as filled when its value is non-Nothing
                                    ' and its string form is non-empty.
                                    If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                                        If dgvAccMeibo(ColNum, i).Value.ToString.Length > 0 Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday)    '生年月日
                                    If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                                        If dgvAccMeibo(ColNum, i).Value.ToString.Length > 0 Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification)       '認定
                                    If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                                        If dgvAccMeibo(ColNum, i).Value.ToString.Length > 0 Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                ' A check column counts only when its value converts to True. A
                                ' present but unticked box does not make the row filled.
                                Case CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya)
                                    If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvAccMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                            End Select
                        Next

                        If row Then
                            LastRow = i
                            Exit For
                        End If
                    Next

                Case DataRecNum.SonotaShokuinMeibo     '　その他の技術者

                    ' This is the same bottom-up scan for list 2. Here name and birthday are the
                    ' text tests and five check columns are the boolean tests.
                    For i = dgvOthersMeibo.Rows.Count - 1 To 0 Step -1
                        '１列目から
                        For i2 = 0 To dgvOthersMeibo.Columns.Count - 1
                            ColNum = GetColNum(dgvOthersMeibo.Columns(i2).Name, dgvOthersMeibo)
                            Select Case dgvOthersMeibo.Columns(i2).Name()
                                Case CStr(SonotaSyokuinMeiboColCode.ColName)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If dgvOthersMeibo(ColNum, i).Value.ToString.Length > 0 Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColBirthday)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If dgvOthersMeibo(ColNum, i).Value.ToString.Length > 0 Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColYakuinCheck)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvOthersMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColSyomuCheck)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvOthersMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColKeiriCheck)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvOthersMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColEigyoCheck)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvOthersMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                                Case CStr(SonotaSyokuinMeiboColCode.ColOthersCheck)
                                    If Not dgvOthersMeibo(ColNum, i).Value Is Nothing Then
                                        If CBool(dgvOthersMeibo(ColNum, i).Value) Then
                                            row = True
                                            Exit For
                                        End If
                                    End If
                            End Select
                        Next

                        If row Then
                            LastRow = i
                            Exit For
                        End If
                    Next
            End Select

            ' Example: rows 0 and 2 hold names and rows 3 and 4 are blank. The scan passes 4 and
            ' 3, stops at 2, and returns 3. An all-blank grid returns 0.
            If LastRow < 0 Then Return 0

            Return LastRow + 1


        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 人数の計算
    ''' </summary>
    Private Sub CalcNinzu(ByVal btnNum As Integer)
        Dim NumZu As Integer
        Dim i As Integer
        Dim i2 As Integer
        Dim ColNum As Integer
        Dim ColNum2 As Integer
        Dim ColNum3 As Integer
        Dim ColNum4 As Integer

        ' Fills the count boxes for one list. An exception at any point leaves the boxes not yet
        ' written at their previous text, with no message.
        Try

            ' Column indexes are looked up once by name. ColNum is the qualification column,
            ' ColNum2 the list-2 name column, ColNum3 the list-1 name column and ColNum4 the
            ' list-1 technical-staff flag.
            ColNum = GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification), dgvAccMeibo)
            ColNum2 = GetColNum(CStr(SonotaSyokuinMeiboColCode.ColName), dgvOthersMeibo)
            ColNum3 = GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColName), dgvAccMeibo)
            ColNum4 = GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya), dgvAccMeibo)

            Select Case btnNum
                Case DataRecNum.KeiriShikakuSyaMeibo

                    NumZu = 0
                    ' A list-1 row counts toward txtCPANum only when its qualification text equals
                    ' sCPA exactly and its name cell is non-empty. A qualification with no name is
                    ' not counted.
                    For i = 0 To dgvAccMeibo.RowCount - 1
                        If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                            If CStr(dgvAccMeibo(ColNum, i).Value) = sCPA Then
                                If Not dgvAccMeibo(ColNum3, i).Value Is Nothing Then
                                    If dgvAccMeibo(ColNum3, i).Value.ToString.Length > 0 Then
                                        NumZu = NumZu + 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The integer count is assigned to Text and converted to its string form.
                    Me.txtCPANum.Text = NumZu

                    NumZu = 0
                    ' This is the same pass for rows whose qualification equals s2ndAcc, giving
                    ' txtAccNum.
                    For i = 0 To dgvAccMeibo.RowCount - 1
                        If Not dgvAccMeibo(ColNum, i).Value Is Nothing Then
                            If CStr(dgvAccMeibo(ColNum, i).Value) = s2ndAcc Then
                                If Not dgvAccMeibo(ColNum3, i).Value Is Nothing Then
                                    If dgvAccMeibo(ColNum3, i).Value.ToString.Length > 0 Then
                                        NumZu = NumZu + 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    Me.txtAccNum.Text = NumZu

                Case DataRecNum.SonotaShokuinMeibo

                    NumZu = 0
                    ' Each named row adds one. The inner column loop keeps re-testing the same
                    ' name cell, and the Exit For leaves it after the first hit. Rows holding only
                    ' ticks and no name are not counted.
                    For i = 0 To dgvOthersMeibo.RowCount - 1
                        For i2 = 0 To dgvOthersMeibo.ColumnCount - 1
                            If Not dgvOthersMeibo(ColNum2, i).Value Is Nothing Then
                                If dgvOthersMeibo(ColNum2, i).Value.ToString.Length > 0 Then
                                    NumZu = NumZu + 1
                                    Exit For
                                End If
                            End If
                        Next

                    Next
                    Me.txtOthersNum.Text = NumZu

                    NumZu = 0
                    ' Counts the list-1 rows whose technical-staff flag is True and whose name is
                    ' filled. These people also appear in the technical staff roster counted in
                    ' txtGmeiboNum.
                    For i = 0 To dgvAccMeibo.RowCount - 1
                        If Not dgvAccMeibo(ColNum4, i).Value Is Nothing Then
                            If CBool(dgvAccMeibo(ColNum4, i).Value) Then
                                '技術職員が決まっているなら
                                If Not dgvAccMeibo(ColNum3, i).Value Is Nothing Then
                                    If dgvAccMeibo(ColNum3, i).Value.ToString.Length > 0 Then
                                        NumZu = NumZu + 1
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' The total subtracts those flagged rows so the same person is not counted
                    ' twice. Example: 10 + 2 + 3 + 4 - 1 = 18. The list-1 boxes are read as they
                    ' stand, so they reflect the grid only if case 1 has run. Non-numeric box text
                    ' makes CInt throw, and txtAllNum is then left unchanged.
                    Me.txtAllNum.Text = CInt(txtGmeiboNum.Text) + CInt(txtCPANum.Text) + CInt(txtAccNum.Text) + CInt(txtOthersNum.Text) - NumZu
            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' 人数の確認
    ''' </summary>
    Private Sub AddShokuin(ByVal btnNum As Integer)
        Dim row As Boolean
        Dim i2 As Integer
        Dim LastRow As Integer
        Dim NumZu As Integer
        Dim rtn As DialogResult
        Dim SonotaShokuinName As String
        Dim ShokuinName As String
        Dim Shokuin() As ShokuinDataRec


        Try
            ' This sizes the array before passing it to SelectShokuin, which receives the
            ' selection in Shokuin.
            ReDim Shokuin(1)

            ' 200 & btnNum is string concatenation, giving "2001" or "2002". Only a DialogResult
            ' of OK leads to grid changes; any other result leaves both grids untouched.
            rtn = SelectShokuin(SonotaSyokuinRec(btnNum - 1).LoadSyokuinRec, Shokuin, PrefCode, 200 & btnNum, False)
            If rtn = Windows.Forms.DialogResult.OK Then

                Select Case btnNum

                    Case DataRecNum.KeiriShikakuSyaMeibo

                        ' The loop stops at Length - 2, so the final array element is never
                        ' processed.
                        For NumZu = 0 To (Shokuin.Length - 2)
                            row = False
                            SonotaShokuinName = Replace(Shokuin(NumZu).sName, "　", " ")
                            SonotaShokuinName = Replace(SonotaShokuinName, " ", "")
                            ' The loop has no Exit For, so every row with a matching name and
                            ' birthday is updated, not just the first one.
                            For i2 = 0 To dgvAccMeibo.RowCount - 1

                                ShokuinName = Replace(dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColName), dgvAccMeibo), i2).Value, "　", " ")
                                ShokuinName = Replace(ShokuinName, " ", "")

                                If ShokuinName = SonotaShokuinName Then
                                    ' A DateDiff of 0 days means the grid birthday and the
                                    ' selected birthday fall on the same calendar day. A name
                                    ' match alone is not enough.
                                    If DateDiff(DateInterval.Day, CDate2(dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday), dgvAccMeibo), i2).Value), Shokuin(NumZu).dBirthday) = 0 Then

                                        ' The name is rewritten with the selected record's own
                                        ' spelling and spacing.
                                        dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColName), dgvAccMeibo), i2).Value = Shokuin(NumZu).sName
                                        ' An empty birthday leaves the grid's birthday cell as it
                                        ' was.
                                        If Shokuin(NumZu).dBirthday <> Nothing Then
                                            dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday), dgvAccMeibo), i2).Value = ConvertToDateFromNumShort(CStr(Shokuin(NumZu).dBirthday))
                                        End If
                                        ' AndAlso binds tighter than OrElse. Either circle mark in
                                        ' Other(0) gives sCPA; otherwise either mark in Other(1)
                                        ' gives s2ndAcc. If neither has a mark, the existing
                                        ' qualification is kept.
                                        If Len(Shokuin(NumZu).Other(0)) > 0 AndAlso Shokuin(NumZu).Other(0) = "○" OrElse Shokuin(NumZu).Other(0) = "〇" Then
                                            dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification), dgvAccMeibo), i2).Value = sCPA
                                        ElseIf Len(Shokuin(NumZu).Other(1)) > 0 AndAlso Shokuin(NumZu).Other(1) = "○" OrElse Shokuin(NumZu).Other(1) = "〇" Then
                                            dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification), dgvAccMeibo), i2).Value = s2ndAcc
                                        End If

                                        If CheckSameNameGmeibo(Shokuin(NumZu).sName, Shokuin(NumZu).dBirthday) Then
                                            ' Column "3" is written as True or False on every
                                            ' update, because CalcNinzu subtracts the rows ticked
                                            ' there from the total.
                                            dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya), dgvAccMeibo), i2).Value = True
                                        Else
                                            dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya), dgvAccMeibo), i2).Value = False
                                        End If

                                        row = True
                                    End If
                                End If
                            Next

                            ' No row matched, so the person is written as a new entry.
                            If Not row Then
                                ' The target row is recomputed for every unmatched person. Each
                                ' new entry therefore lands on the row just after the one written
                                ' before it.
                                LastRow = GetLastInputRow(btnNum)
                                ' Example: RowCount is 5 and the last filled index is 3, so
                                ' LastRow is 4. Since 4 > 3, a row is appended first, leaving a
                                ' row below the one written.
                                If LastRow > dgvAccMeibo.RowCount - 2 Then
                                    dgvAccMeibo.Rows.Add()
                                End If

                                ' A new row receives the same name, birthday, qualification and
                                ' flag rules as a matched row.
                                dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColName), dgvAccMeibo), LastRow).Value = Shokuin(NumZu).sName
                                If Shokuin(NumZu).dBirthday <> Nothing Then
                                    dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday), dgvAccMeibo), LastRow).Value = ConvertToDateFromNumShort(CStr(Shokuin(NumZu).dBirthday))
                                End If
                                If Len(Shokuin(NumZu).Other(0)) > 0 AndAlso Shokuin(NumZu).Other(0) = "○" OrElse Shokuin(NumZu).Other(0) = "〇" Then
                                    dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification), dgvAccMeibo), LastRow).Value = sCPA
                                ElseIf Len(Shokuin(NumZu).Other(1)) > 0 AndAlso Shokuin(NumZu).Other(1) = "○" OrElse Shokuin(NumZu).Other(1) = "〇" Then
                                    dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification), dgvAccMeibo), LastRow).Value = s2ndAcc
                                End If

                                ' CheckSameNameGmeibo, given this name and birthday, decides
                                ' whether the new row's technical-staff flag is True or False.
                                If CheckSameNameGmeibo(Shokuin(NumZu).sName, Shokuin(NumZu).dBirthday) Then
                                    dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya), dgvAccMeibo), LastRow).Value = True
                                Else
                                    dgvAccMeibo(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya), dgvAccMeibo), LastRow).Value = False
                                End If
                            End If
                        Next

                    ' For list 2, the same match-or-append logic writes a name, a birthday and
                    ' five check boxes.
                    Case DataRecNum.SonotaShokuinMeibo

                        For NumZu = 0 To (Shokuin.Length - 2)
                            row = False
                            SonotaShokuinName = Replace(Shokuin(NumZu).sName, "　", " ")
                            SonotaShokuinName = Replace(SonotaShokuinName, " ", "")
                            For i2 = 0 To dgvOthersMeibo.RowCount - 1

                                ShokuinName = Replace(dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColName), dgvOthersMeibo), i2).Value, "　", " ")
                                ShokuinName = Replace(ShokuinName, " ", "")

                                If ShokuinName = SonotaShokuinName Then
                                    If DateDiff(DateInterval.Day, CDate2(dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColBirthday), dgvOthersMeibo), i2).Value), Shokuin(NumZu).dBirthday) = 0 Then

                                        dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColName), dgvOthersMeibo), i2).Value = Shokuin(NumZu).sName
                                        If Shokuin(NumZu).dBirthday <> Nothing Then
                                            dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColBirthday), dgvOthersMeibo), i2).Value = ConvertToDateFromNumShort(CStr(Shokuin(NumZu).dBirthday))
                                        End If
                                        ' Bunrui(2) is tested against "○" only, while the Other
                                        ' checks below accept either circle mark.
                                        If Shokuin(NumZu).Bunrui(2) = "○" Then
                                            dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColYakuinCheck), dgvOthersMeibo), i2).Value = True
                                        End If
                                        ' These checks are only ever set to True. A tick already
                                        ' present on a matched row stays, even if the new record
                                        ' has no mark.
                                        If Len(Shokuin(NumZu).Other(2)) > 0 Then
                                            If Shokuin(NumZu).Other(2) = "○" OrElse Shokuin(NumZu).Other(2) = "〇" Then
                                                dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColSyomuCheck), dgvOthersMeibo), i2).Value = True
                                            End If
                                        End If

                                        If Len(Shokuin(NumZu).Other(3)) > 0 Then
                                            If Shokuin(NumZu).Other(3) = "○" OrElse Shokuin(NumZu).Other(3) = "〇" Then
                                                dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColKeiriCheck), dgvOthersMeibo), i2).Value = True
                                            End If
                                        End If

                                        If Len(Shokuin(NumZu).Other(4)) > 0 Then
                                            If Shokuin(NumZu).Other(4) = "○" OrElse Shokuin(NumZu).Other(4) = "〇" Then
                                                dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColEigyoCheck), dgvOthersMeibo), i2).Value = True
                                            End If
                                        End If

                                        If Len(Shokuin(NumZu).Other(5)) > 0 Then
                                            If Shokuin(NumZu).Other(5) = "○" OrElse Shokuin(NumZu).Other(5) = "〇" Then
                                                dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColOthersCheck), dgvOthersMeibo), i2).Value = True
                                            End If
                                        End If

                                        row = True
                                    End If
                                End If
                            Next

                            ' This is the same append path as list 1, targeting dgvOthersMeibo.
                            If Not row Then
                                LastRow = GetLastInputRow(btnNum)
                                If LastRow > dgvOthersMeibo.RowCount - 2 Then
                                    dgvOthersMeibo.Rows.Add()
                                End If

                                ' The new row gets the selected name with its own spacing, as in
                                ' the update path.
                                dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColName), dgvOthersMeibo), LastRow).Value = Shokuin(NumZu).sName
                                If Shokuin(NumZu).dBirthday <> Nothing Then
                                    dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColBirthday), dgvOthersMeibo), LastRow).Value = ConvertToDateFromNumShort(CStr(Shokuin(NumZu).dBirthday))
                                End If
                                If Shokuin(NumZu).Bunrui(2) = "○" Then
                                    dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColYakuinCheck), dgvOthersMeibo), LastRow).Value = True
                                End If
                                If Len(Shokuin(NumZu).Other(2)) > 0 Then
                                    If Shokuin(NumZu).Other(2) = "○" OrElse Shokuin(NumZu).Other(2) = "〇" Then
                                        dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColSyomuCheck), dgvOthersMeibo), LastRow).Value = True
                                    End If
                                End If

                                If Len(Shokuin(NumZu).Other(3)) > 0 Then
                                    If Shokuin(NumZu).Other(3) = "○" OrElse Shokuin(NumZu).Other(3) = "〇" Then
                                        dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColKeiriCheck), dgvOthersMeibo), LastRow).Value = True
                                    End If
                                End If

                                If Len(Shokuin(NumZu).Other(4)) > 0 Then
                                    If Shokuin(NumZu).Other(4) = "○" OrElse Shokuin(NumZu).Other(4) = "〇" Then
                                        dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColEigyoCheck), dgvOthersMeibo), LastRow).Value = True
                                    End If
                                End If

                                If Len(Shokuin(NumZu).Other(5)) > 0 Then
                                    If Shokuin(NumZu).Other(5) = "○" OrElse Shokuin(NumZu).Other(5) = "〇" Then
                                        dgvOthersMeibo(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColOthersCheck), dgvOthersMeibo), LastRow).Value = True
                                    End If
                                End If
                            End If
                        Next
                End Select
            End If

        Catch ex As Exception
            ' Any exception resets the cursor and shows nothing. Rows written before the failure
            ' stay in the grid.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 人数が表在するかチェックする
    ''' </summary>
    Private Function CheckNinzu(ByVal PrintModeName As String) As Boolean

        Dim ErrFlg As Boolean
        Dim msg As String
        Dim ans As Windows.Forms.DialogResult

        ' Returns False only when a mismatch is found and the user presses Cancel. Every other
        ' outcome returns True.
        Try
            ErrFlg = False

            msg = ""

            ' The comparison is done as text, so "05" in the box would differ from a count of 5.
            ' CountGmeiboNum is called again to put the figure in the message.
            If CStr(CountGmeiboNum()) <> Me.txtGmeiboNum.Text Then
                ErrFlg = True
                msg = msg & vbCrLf & _
                    "・A 技術職員名簿（技術職員名簿記載人数：" & CountGmeiboNum() & "人)"
            End If

            ' Ken(0) of ss(0).Sot is the reference figure for the CPA count box.
            If CStr(ss(0).Sot.Ken(0)) <> Me.txtCPANum.Text Then
                ErrFlg = True
                msg = msg & vbCrLf & _
                    "・B 公認会計士等の数（その他の審査項目：" & ss(0).Sot.Ken(0) & "人)"
            End If

            ' Ken(1) is the reference figure for the s2ndAcc count box. The other-staff and total
            ' boxes are not checked.
            If CStr(ss(0).Sot.Ken(1)) <> Me.txtAccNum.Text Then
                ErrFlg = True
                msg = msg & vbCrLf & _
                    "・C 二級登録経理試験合格者の数（その他の審査項目：" & ss(0).Sot.Ken(1) & "人)"
            End If

            ' The mismatch lines collected above are appended under a header that names the
            ' operation passed in PrintModeName.
            If ErrFlg Then
                msg = "「経営規模等評価申請書」「その他の審査項目」に入力されている人数と下記の項目が一致していません。" & vbCrLf & vbCrLf & _
                    "このまま" & PrintModeName & "を続行しますか？" & vbCrLf & vbCrLf & msg

                ' OK falls through to Return True, so the user may proceed despite a mismatch.
                ans = MessageBox.Show(msg, "人数の不一致", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If ans = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            ' An exception during the check also returns True, so the operation continues
            ' unchecked.
            Return True
        End Try

    End Function

End Class
