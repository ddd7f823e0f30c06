Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is always either a string that IsDate2 accepted or an empty string, so callers
    ''' can test it with IsDate2 or Len alone. GetKanriJukoTarget passes the review-date text box
    ''' here, so a blank box falls back to the stored date parts.
    ''' </summary>
    Private Function GetReviewDate(Optional ByVal s As String = "") As String
        '----------------------------------------------------------------------------
        ' 機能      : 評価実施日を返す
        '
        ' 返り値    : String  評価実施日
        '
        '----------------------------------------------------------------------------
        Dim work As String

        work = ""
        ' With no argument, the date is built from Bun(0).Hi. Each of the three parts must be
        ' numeric and above zero before they are joined as prefix & part0/part1/part2 and
        ' checked with IsDate2.
        If Len(s) <= 0 Then
            With Bun(0)
                If IsNumeric(.Hi(0)) = True AndAlso .Hi(0) > 0 Then
                    If IsNumeric(.Hi(1)) = True AndAlso .Hi(1) > 0 Then
                        If IsNumeric(.Hi(2)) = True AndAlso .Hi(2) > 0 Then
                            If IsDate2(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)) = True Then
                                work = Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)
                            End If
                        End If
                    End If
                End If
            End With
            ' Falls back to KessanDate.DateTo(0) only when no date was built above. If that
            ' also fails, an empty string is returned.
            If Len(work) <= 0 Then
                If IsDate2(KessanDate.DateTo(0)) = True Then
                    work = KessanDate.DateTo(0)
                End If
            End If
        Else
            ' A passed string is returned only if IsDate2 accepts it. There is no fallback
            ' here, so an invalid argument yields an empty string.
            If IsDate2(s) = True Then
                work = s
            End If
        End If
        ' An empty result makes GetKanriJukoTarget skip its three-month tenure check for every
        ' engineer.
        Return work
    End Function

    ' 行の並べ替え
    Private Class RowComparer
        Implements System.Collections.IComparer

        Private sortOrderModifier1 As Integer = 1
        Private sortOrderModifier2 As Integer = 1
        Private keyColNumber1 As Integer = 0
        Private keyColNumber2 As Integer = 0

        ''' <summary>
        ''' These values override the field initializers. The first key is the column at index 1 and
        ''' the second key is the column at index 3, and both sort ascending.
        ''' </summary>
        Public Sub New()
            sortOrderModifier1 = 1
            sortOrderModifier2 = 1
            keyColNumber1 = 1
            keyColNumber2 = 3
        End Sub

        ''' <summary>
        ''' Rows are read through their cells by index. A non-row argument makes CType throw, so the
        ''' comparer only suits DataGridView row sorting.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim compareResult As Integer
            Dim row1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim row2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' 第1キー
            Dim value1 As String
            If row1.Cells(keyColNumber1).Value IsNot Nothing Then
                value1 = row1.Cells(keyColNumber1).Value.ToString()
            Else
                value1 = ""
            End If
            Dim value2 As String
            If row2.Cells(keyColNumber1).Value IsNot Nothing Then
                value2 = row2.Cells(keyColNumber1).Value.ToString()
            Else
                value2 = ""
            End If

            ' Empty cells sort after filled ones in both keys, because both modifiers are 1.
            If Len(value1) <= 0 Then
                If Len(value2) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = 1
                End If
            ElseIf Len(value2) <= 0 Then
                If Len(value1) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = -1
                End If
            ElseIf IsNumeric(value1) AndAlso IsNumeric(value2) Then
                ' Numeric first keys compare by value. For example "9" against "10" gives 9 < 10,
                ' so the result is -1, where a text comparison would put "10" first.
                If CInt(value1) > CInt(value2) Then
                    compareResult = 1
                ElseIf CInt(value1) = CInt(value2) Then
                    compareResult = 0
                Else
                    compareResult = -1
                End If
            Else
                ' When either value is not numeric, the comparison falls back to String.Compare
                ' with the current culture.
                compareResult = String.Compare(value1, value2)
            End If

            ' A negative second key column would end the comparison here. The constructor sets
            ' column 3, so ties on column 1 always go on to it.
            If Not (compareResult = 0) Or keyColNumber2 < 0 Then
                Return compareResult * sortOrderModifier1
            End If

            ' 第2キー
            If row1.Cells(keyColNumber2).Value IsNot Nothing Then
                value1 = row1.Cells(keyColNumber2).Value.ToString()
            Else
                value1 = ""
            End If
            If row2.Cells(keyColNumber2).Value IsNot Nothing Then
                value2 = row2.Cells(keyColNumber2).Value.ToString()
            Else
                value2 = ""
            End If

            ' The second key always compares as text, so "10" sorts before "9".
            If Len(value1) <= 0 Then
                If Len(value2) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = 1
                End If
            ElseIf Len(value2) <= 0 Then
                compareResult = -1
            Else
                compareResult = String.Compare(value1, value2)
            End If
            Return compareResult * sortOrderModifier2
        End Function
    End Class


    '列の名前（KanriJukoMeiboColCode と同じ値。列名は CStr(列コード)）
    Private Enum eKanriJukoMeiboColNames
        sds = KanriJukoMeiboColCode.ColPrint                    '印刷
        kjunbango = KanriJukoMeiboColCode.ColNo                 '通番
        ksex = KanriJukoMeiboColCode.ColShinkiKeisai            '新規掲載者
        sname = KanriJukoMeiboColCode.ColName                   '氏名
        khokenjo = KanriJukoMeiboColCode.ColBirthday            '生年月日
        sageta = KanriJukoMeiboColCode.ColAge                   '年齢
        syear = KanriJukoMeiboColCode.ColGyoshuCode0            '業種コード
        shns = KanriJukoMeiboColCode.ColShikakuCode0            '有資格区分コード
        syakugun = KanriJukoMeiboColCode.ColKoshuJuko0          '講習受講
        shouki = KanriJukoMeiboColCode.ColGyoshuCode1           '業種コード２
        shjn = KanriJukoMeiboColCode.ColShikakuCode1            '有資格区分コード２
        sdate = KanriJukoMeiboColCode.ColKoshuJuko1             '講習受講２
        smemo = KanriJukoMeiboColCode.ColKanriShikakuNo         '監理技術者資格者証交付番号
        stel = KanriJukoMeiboColCode.ColKanriShikakuLimit       '監理技術者資格者証有効期限
        saitfm = KanriJukoMeiboColCode.ColShuryoDate            '講習修了年月日
    End Enum

    '貼り付け・削除・コピーで使う列コード
    Private Const colDgvPrint As Integer = KanriJukoMeiboColCode.ColPrint                '印刷（チェック）
    Private Const colDgvNumber As Integer = KanriJukoMeiboColCode.ColNo                     '通番
    Private Const colDgvShinkiKeisai As Integer = KanriJukoMeiboColCode.ColShinkiKeisai           '新規掲載者（チェック）
    Private Const colDgvBirth As Integer = KanriJukoMeiboColCode.ColBirthday               '生年月日
    Private Const colDgvGyoshuCode0 As Integer = KanriJukoMeiboColCode.ColGyoshuCode0    '業種コード
    Private Const colDgvShikakuCode0 As Integer = KanriJukoMeiboColCode.ColShikakuCode0  '有資格区分コード
    Private Const colDgvKoshuJuko0 As Integer = KanriJukoMeiboColCode.ColKoshuJuko0      '講習受講
    Private Const colDgvGyoshuCode1 As Integer = KanriJukoMeiboColCode.ColGyoshuCode1    '業種コード２
    Private Const colDgvShikakuCode1 As Integer = KanriJukoMeiboColCode.ColShikakuCode1  '有資格区分コード２
    Private Const colDgvKoshuJuko1 As Integer = KanriJukoMeiboColCode.ColKoshuJuko1      '講習受講２
    Private Const colDgvKanriShikakuLimit As Integer = KanriJukoMeiboColCode.ColKanriShikakuLimit '監理技術者資格者証有効期限
    Private Const colDgvJukoDate As Integer = KanriJukoMeiboColCode.ColShuryoDate          '講習修了年月日

    'ユーザー操作（F4キー）によりドロップダウンを開いたときのフラグ
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' ColCode ends up with count + 1 slots because ReDim takes an upper bound, and only indexes 0
    ''' to count - 1 are filled. If iColCode is shorter than count, the exception is swallowed and
    ''' later slots keep their default of zero.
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
    ''' 名簿のデータが保存されているか
    ''' </summary>
    Private Function CheckDataExist() As Boolean
        Return mdlKanrijukoMeibo.CheckDataExist(CustID)
    End Function

    ''' <summary>
    ''' 技術職員名簿から、講習受講が「1」の業種がある技術者で、審査基準日に３か月以上在籍している者を取得する
    ''' （在籍は職員データの採用日から。採用日が分からない者は対象とする）
    ''' </summary>
    Private Function GetKanriJukoTarget() As List(Of GIJYUTUMEIBO_ROW_RECORD_G7)
        Dim ret As New List(Of GIJYUTUMEIBO_ROW_RECORD_G7)
        Dim sReviewDate As String = GetReviewDate(txtReviewDate.Text)
        Dim indexRow As Integer
        Dim indexCol As Integer
        Dim iRet As Integer
        Dim Born As Date

        Try
            ' Row is read as blocks of 30 rows, so a Length of 90 gives columns 0 to 2. The scan
            ' runs down each column before moving to the next, and that order becomes the row
            ' order of the rebuilt list.
            For indexCol = 0 To GMeiboRec_RowData(0).Row.Length \ 30 - 1
                For indexRow = 0 To 30 - 1
                    With GMeiboRec_RowData(0).Row(indexRow, indexCol)
                        '削除された技術者は対象外
                        If DataSpliterRead(.Other(6), 7, "#") = "1" Then Continue For
                        If Len(Trim(.Namae(0))) <= 0 AndAlso Len(Trim(.Namae(1))) <= 0 Then Continue For
                        ' Only records with at least one Jyukou entry exactly equal to "1" go on;
                        ' a "2" alone does not qualify.
                        If Array.IndexOf(.Jyukou, "1") < 0 Then Continue For

                        '審査基準日に３か月以上在籍
                        If IsDate2(.Born) Then Born = CDate2(.Born) Else Born = Date.MinValue
                        iRet = CheckSameNameShokuinMeibo(Trim(.Namae(0)) & "　" & Trim(.Namae(1)), Born)
                        ' If no staff record matches (iRet < 0), or either date is invalid, the
                        ' tenure check is skipped and the engineer is kept. For example, someone
                        ' hired on the 15th of a month is kept only from the 15th three months
                        ' later.
                        If iRet >= 0 AndAlso IsDate2(sReviewDate) AndAlso IsDate2(ShokuinRec(iRet).Saiyo) Then
                            If DateAdd(DateInterval.Month, 3, CDate2(ShokuinRec(iRet).Saiyo)) > CDate2(sReviewDate) Then Continue For
                        End If

                        ret.Add(GMeiboRec_RowData(0).Row(indexRow, indexCol))
                    End With
                Next
            Next
        Catch ex As Exception
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 技術職員名簿に名簿の対象となる技術者がいるか
    ''' </summary>
    Private Function CheckTargetGijutsuShokuinExist() As Boolean
        ' This runs the full scan, staff lookups included, each time it is called.
        Return GetKanriJukoTarget().Count > 0
    End Function

    ''' <summary>
    ''' 技術職員名簿から名簿を作り直す
    ''' </summary>
    ''' <param name="bFirstLoad">初回の読込（対象者がいなくてもメッセージを出さない）</param>
    ''' <param name="bConfirm">入力済みのデータがあれば置き換えてよいか確認する</param>
    Private Sub LoadGMeiboRecData(ByVal bFirstLoad As Boolean, ByVal bConfirm As Boolean)
        Dim Target As List(Of GIJYUTUMEIBO_ROW_RECORD_G7)
        Dim i As Integer
        Dim k As Integer
        Dim iSlot As Integer
        Dim Born As String

        Try
            Target = GetKanriJukoTarget()
            ' The grid is left untouched when there are no targets. The message is suppressed on
            ' the first load so an empty name list opens silently.
            If Target.Count <= 0 Then
                If Not bFirstLoad Then
                    MessageBox.Show("技術職員名簿に講習受講が「1」の技術者が登録されていません。　", "技術職員名簿参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If

            ' EndEdit commits a pending cell edit first, so GetLastInputRow sees it. The
            ' confirmation appears only when some row already holds input.
            dgvKanriJukoData.EndEdit()
            If bConfirm AndAlso GetLastInputRow() >= 0 Then
                If MessageBox.Show("入力されている名簿を技術職員名簿のデータで置き換えます。よろしいですか？　", "技術職員名簿参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            Cursor.Current = Cursors.WaitCursor
            With dgvKanriJukoData
                ' The current cell is cleared before Rows.Clear so that no edit or selection stays
                ' on a row being removed.
                .CurrentCell = Nothing
                .Rows.Clear()
                For i = 0 To Target.Count - 1
                    .Rows.Add()
                    ' Count - 2 skips the grid's trailing new row and reaches the row just added.
                    ' The cell names are the column codes as text, as the enum comment describes.
                    With .Rows(.Rows.Count - 2)
                        .Cells(CStr(colDgvPrint)).Value = True
                        .Cells(CStr(colDgvNumber)).Value = i + 1
                        .Cells(CStr(colDgvShinkiKeisai)).Value = False
                        .Cells(CStr(KanriJukoMeiboColCode.ColName)).Value = Trim(Trim(Target(i).Namae(0)) & "　" & Trim(Target(i).Namae(1)))
                        ' The birth date and age are filled only when the stored birth value
                        ' parses. Otherwise both cells stay blank for this engineer.
                        If IsDate2(Target(i).Born) Then
                            Born = ConvertToDateFromNumShort(Target(i).Born)
                            .Cells(CStr(colDgvBirth)).Value = Born
                            .Cells(CStr(KanriJukoMeiboColCode.ColAge)).Value = CalcAge(Born)
                        End If

                        '業種（２つまで）の業種コード・有資格区分コード・講習受講
                        iSlot = 0
                        ' The slot counter moves on only for numeric industry codes, so a
                        ' non-numeric entry does not use up one of the two slots. For example "5"
                        ' becomes "05" in the first slot, and its qualification "12" becomes
                        ' "012".
                        For k = 0 To UBound(Target(i).SelGyosyu)
                            If iSlot > 1 Then Exit For
                            If Not IsNumeric(Target(i).SelGyosyu(k)) Then Continue For
                            .Cells(CStr(IIf(iSlot = 0, colDgvGyoshuCode0, colDgvGyoshuCode1))).Value = CInt(Target(i).SelGyosyu(k)).ToString("00")
                            If IsNumeric(Target(i).SelSikaku(k)) Then
                                .Cells(CStr(IIf(iSlot = 0, colDgvShikakuCode0, colDgvShikakuCode1))).Value = CInt(Target(i).SelSikaku(k)).ToString("000")
                            End If
                            ' Only "1" or "2" is copied to the course-attendance cell. Any other
                            ' value leaves that cell empty even though the slot is used.
                            If Target(i).Jyukou(k) = "1" OrElse Target(i).Jyukou(k) = "2" Then
                                .Cells(CStr(IIf(iSlot = 0, colDgvKoshuJuko0, colDgvKoshuJuko1))).Value = Target(i).Jyukou(k)
                            End If
                            iSlot = iSlot + 1
                        Next

                        '監理技術者資格者証交付番号
                        .Cells(CStr(KanriJukoMeiboColCode.ColKanriShikakuNo)).Value = Trim(Target(i).Bango)
                    End With
                Next
                '読込と同じく30行まで空行を入れる
                For i = .Rows.Count To 30 - 1
                    .Rows.Add()
                Next
            End With

            '技術職員名簿から読み込んだ（保存時に年度更新を済みにする）
            bLoadGijutsu = True
            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' A failure part-way leaves the grid partly filled, and the flags are not set.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub dgvKanriJukoData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvKanriJukoData.CellBeginEdit
        '変更前の値を保持
        sOldDate = CStr(dgvKanriJukoData(e.ColumnIndex, e.RowIndex).Value)
        sOldGyoshuCode = sOldDate
        ' The stored panel scroll position is re-applied with its sign flipped, because
        ' AutoScrollPosition is set with positive offsets.
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    Private Sub dgvKanriJukoData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKanriJukoData.CellClick
        'ヘッダーがクリックされたら編集終了
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then dgvKanriJukoData.EndEdit()
    End Sub

    Private Sub dgvKanriJukoData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKanriJukoData.CellDoubleClick
        Try
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Select Case dgvKanriJukoData.Columns(e.ColumnIndex).Name
                Case CStr(colDgvBirth), CStr(colDgvKanriShikakuLimit), CStr(colDgvJukoDate)
                    With dgvKanriJukoData(e.ColumnIndex, e.RowIndex)
                        ' The current value seeds the date picker, and its result is normalized by
                        ' ChangeJpDateShort.
                        .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                    End With
                    ' RefreshEdit makes an open editing control show the new value before EndEdit
                    ' commits it.
                    dgvKanriJukoData.RefreshEdit()
                    dgvKanriJukoData.EndEdit()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKanriJukoData_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvKanriJukoData.CellValidating
        Try
            ' Only typed input is checked; values set by code, such as the date picker result, do
            ' not pass through here.
            If Not dgvKanriJukoData.IsCurrentCellInEditMode Then Exit Sub
            Dim s As String = Trim(CStr(e.FormattedValue))
            ' A blank entry is allowed and clears the cell.
            If Len(s) <= 0 Then Exit Sub
            '日付に変換できない入力は元に戻す
            Select Case dgvKanriJukoData.Columns(e.ColumnIndex).Name
                Case CStr(colDgvBirth), CStr(colDgvKanriShikakuLimit), CStr(colDgvJukoDate)
                    ' CancelEdit brings back the value the cell had before editing, so a bad date
                    ' never reaches CellEndEdit.
                    If Len(ChangeJpDateShort(s)) <= 0 Then dgvKanriJukoData.CancelEdit()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKanriJukoData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKanriJukoData.CellEndEdit
        Dim sValue As String

        Try
            bUsedF4 = False
            With dgvKanriJukoData(e.ColumnIndex, e.RowIndex)
                sValue = Trim(CStr(.Value))
                ' Clearing a cell skips every rule below, including the duplicate-industry check.
                If Len(sValue) <= 0 Then Exit Sub
                Select Case dgvKanriJukoData.Columns(e.ColumnIndex).Name
                    Case CStr(colDgvBirth), CStr(colDgvKanriShikakuLimit), CStr(colDgvJukoDate)
                        .Value = ChangeJpDateShort(sValue)
                        ' If the date cannot be normalized, the value saved in CellBeginEdit is
                        ' put back.
                        If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                    Case CStr(colDgvNumber)
                        '1～99 の数値
                        If IsNumeric(sValue) AndAlso CInt(sValue) > 0 AndAlso CInt(sValue) < 100 Then
                            .Value = CInt(sValue)
                        Else
                            .Value = ""
                        End If
                    Case CStr(colDgvShikakuCode0), CStr(colDgvShikakuCode1)
                        If IsNumeric(sValue) Then
                            ' Numeric entries are zero-padded to three digits, so "7" becomes
                            ' "007".
                            .Value = CInt(sValue).ToString("000")
                        Else
                            .Value = ""
                        End If
                    Case CStr(colDgvGyoshuCode0), CStr(colDgvGyoshuCode1)
                        '同じ業種コードは重複して設定できない
                        If CStr(dgvKanriJukoData(CStr(colDgvGyoshuCode0), e.RowIndex).Value) = CStr(dgvKanriJukoData(CStr(colDgvGyoshuCode1), e.RowIndex).Value) Then
                            MessageBox.Show(CStr(e.RowIndex + 1) & "行目に同じ業種コードが入力されました。　同じ業種コードは重複して設定できません。　", _
                                            "業種コード重複", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            .Value = sOldGyoshuCode
                        End If
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKanriJukoData_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvKanriJukoData.CellMouseDown
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            bDrag = True
            ' The pressed cell is kept so that CellMouseUp can pass it to DropDownClickedCombo.
            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub

    Private Sub dgvKanriJukoData_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvKanriJukoData.CellMouseUp
        bDrag = False
        'コンボボックスのセルをクリックしたらドロップダウンを開く
        DropDownClickedCombo(dgvKanriJukoData, e, iClickedRow, iClickedColumn, bUsedF4)
    End Sub

    Private Sub dgvKanriJukoData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKanriJukoData.CellValueChanged
        Try
            ' Changes made while bLoad is set do not mark the form as edited and do not
            ' recalculate age.
            If bLoad OrElse e.RowIndex < 0 Then Exit Sub
            bEdit = True
            '生年月日が変わったらその行の満年齢を計算し直す
            If dgvKanriJukoData.Columns(e.ColumnIndex).Name = CStr(colDgvBirth) Then
                Dim sBirth As String = CStr(dgvKanriJukoData(e.ColumnIndex, e.RowIndex).Value)
                ' An invalid birth date leaves the previous age in place.
                If IsDate2(sBirth) Then
                    dgvKanriJukoData(CStr(KanriJukoMeiboColCode.ColAge), e.RowIndex).Value = CalcAge(sBirth)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKanriJukoData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvKanriJukoData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                ' The grid reuses its editing controls. Removing each handler before adding it
                ' keeps one subscription, so key events do not fire twice.
                RemoveHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                AddHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                RemoveHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
                AddHandler tb.KeyPress, AddressOf dgvTextBoxEditingControl_KeyPress
            ElseIf TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim cb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                RemoveHandler cb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                AddHandler cb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        ' The key is only recorded here. SelectionChanged reads it after the grid has moved, then
        ' clears it.
        PressKey = GetTabPressKey(e)
    End Sub

    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        '数値の列は数字のみ
        Select Case dgvKanriJukoData.CurrentCell.OwningColumn.Name
            ' These text columns accept digits only. Other text columns take any typed characters.
            Case CStr(colDgvNumber), CStr(KanriJukoMeiboColCode.ColAge), CStr(colDgvShikakuCode0), CStr(colDgvShikakuCode1)
                AcceptDigitsOnly(e)
        End Select
    End Sub

    Private Sub dgvKanriJukoData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvKanriJukoData.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                ' After clearing, Backspace opens the cell for editing with its text selected, so
                ' typing goes on at once.
                dgvDelete()
                dgvKanriJukoData.BeginEdit(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKanriJukoData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKanriJukoData.Leave
        'フォーカスの解除
        EndEditAndLeave(dgvKanriJukoData)
    End Sub

    Private Sub dgvKanriJukoData_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKanriJukoData.SelectionChanged
        Try
            bUsedF4 = False
            'キー入力による移動はグリッドが済ませているので、選択セルが見えるようにする
            bPressTab = (PressKey = pKeyTab OrElse PressKey = pKeyShiftTab)
            DispCell(dgvKanriJukoData, bPressTab, PressKey = pKeyShiftTab)
            ' Resetting the key keeps a later mouse-driven selection change from being taken for a
            ' Tab move.
            PressKey = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
