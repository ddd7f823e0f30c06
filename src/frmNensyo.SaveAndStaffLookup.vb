' Saves the form's submission data and its per-role staffing table, and fills that table from the
' staff register. SaveData runs two save routines in turn. Only when both succeed does it clear
' the edit flag bEdit and call SaveRegFlag. The staff-reference button asks for confirmation,
' calls NensyoSansyo and then sets bEdit. NensyoSansyo walks ShokuinRec, keeps the people flagged
' for the role chosen by PaperType, and writes them into dgvNensyoData. Each goes over a row whose
' name already matches, or else into the rows after the last filled one, which GetLastInputRow
' finds by scanning the grid from the bottom up.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmNensyo
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    ' データ保存
    '-------------------------------------------------------------------------------
    Private Function SaveData() As Boolean
        Dim SaveDataRet As Boolean
        Dim strPerName As String

        ' 初期化
        SaveDataRet = True
        strPerName = ""

        '提出先情報の保存
        If SaveNensyoDataMain() = False Then
            MessageBox.Show("提出先情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveDataRet = False
        End If

        '各々の年少人編成表の保存
        Select Case PaperType
            ' The label is used only in the failure message below; for a PaperType outside these
            ' three cases it stays empty and the message starts with the bare suffix.
            Case NensyoTypeCode.typeKeikan
                strPerName = "経営業務管理責任者"
            Case NensyoTypeCode.typeRei3
                strPerName = "令3条使用人"
            Case NensyoTypeCode.typeSennin
                strPerName = "専任技術者"
        End Select

        '選択している人編成表の保存
        If SaveNensyoDataSub() = False Then
            MessageBox.Show(strPerName & "情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveDataRet = False
        End If

        ' Only a fully successful save clears the unsaved-changes flag and calls SaveRegFlag;
        ' after any failure bEdit keeps whatever value it had.
        If SaveDataRet = True Then
            bEdit = False
            Call SaveRegFlag()
        End If

        Return SaveDataRet

    End Function

    '*********************************************
    '申請者データ入力
    '*********************************************
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Hands the current customer ID, this form's name and the prefecture code to
        ' InputShinseishaData.
        Call InputShinseishaData(CustID, Me.Name, PrefCode)

    End Sub

    '*********************************************
    '職員名簿参照
    '*********************************************
    Private Sub btnSyokuinSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyokuinSansyo.Click
        Dim strPersonName As String
        Dim strMessage As String

        ' Both strings start empty, so for a PaperType outside the three cases the confirmation
        ' dialog shows an empty message and a title of just the suffix.
        strPersonName = ""
        strMessage = ""

        Try
            Select Case PaperType
                ' For this type the warning names only the address column, while the other two
                ' types also warn that the branch column will be overwritten.
                Case NensyoTypeCode.typeKeikan
                    strPersonName = "経営業務の管理責任者"
                    strMessage = "職員名簿に登録されている" & strPersonName & "の参照を行います。" & vbCrLf & vbCrLf & _
                                 "※住所欄は職員名簿のデータで上書きされます。　"
                Case NensyoTypeCode.typeRei3
                    strPersonName = "令3条使用人"
                    strMessage = "職員名簿に登録されている" & strPersonName & "の参照を行います。" & vbCrLf & vbCrLf & _
                                 "※住所、営業所欄は職員名簿のデータで上書きされます。　"
                Case NensyoTypeCode.typeSennin
                    strPersonName = "専任技術者"
                    strMessage = "職員名簿に登録されている" & strPersonName & "の参照を行います。" & vbCrLf & vbCrLf & _
                                 "※住所、営業所欄は職員名簿のデータで上書きされます。　"
            End Select

            ' The import and the edit flag happen only on OK, and Cancel leaves the grid and bEdit
            ' untouched; any exception raised in this handler is caught and dropped, while
            ' NensyoSansyo reports its own errors.
            If MessageBox.Show(strMessage, strPersonName & "参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                '職員名簿参照
                Call NensyoSansyo()

                '書き込み中フラグセット
                bEdit = True
            End If
        Catch ex As Exception

        End Try

    End Sub
    '-------------------------------------------------------------------------------
    ' 職員名簿参照
    '-------------------------------------------------------------------------------
    Private Sub NensyoSansyo()
        Dim intRow As Integer
        Dim ShokuinGyoRow As Integer
        Dim lngSeqNo As Integer

        Dim bNameFind As Boolean    '同一人がいるかいないか　いたらTRUE
        Dim bWriteData As Boolean    '書込する時TRUE
        Dim strName As String

        Dim intmax As Integer
        Dim intcnt As Integer

        Try
            ' A grid counts as untouched when it has one row whose COL_NO cell is empty (Len of
            ' Nothing is 0), and then new people start at row 0; otherwise they start just below
            ' the row GetLastInputRow reports, e.g. rows 0 to 1 filled gives a start of 2.
            If dgvNensyoData.RowCount = 1 And Len(dgvNensyoData.Item(COL_NO, 0).Value) <= 0 Then
                ShokuinGyoRow = 0
                intcnt = 1
            Else
                ShokuinGyoRow = GetLastInputRow() + 1
                intcnt = dgvNensyoData.RowCount
            End If

            ' Every register entry is checked, in register order; with a PaperType outside the
            ' three cases, no entry qualifies and nothing is written.
            For lngSeqNo = 0 To ShokuinRec.Length - 1
                bWriteData = False
                bNameFind = False
                Select Case PaperType
                    ' A person qualifies when the role's flag is ○, the surname or given name is
                    ' non-blank, and the person has neither the closure (廃業) flag nor a closure
                    ' date; all three cases read the same name fields and closure checks and
                    ' differ only in the flag column.
                    Case NensyoTypeCode.typeKeikan
                        If ShokuinRec(lngSeqNo).Bunrui(EIGYO_KEIEI_FLAG) = "○" AndAlso _
                           (Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_SEI))) > 0 OrElse _
                            Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_MEI))) > 0) Then
                            '廃業で外れるのはNG
                            If ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_FLAG) <> "○" AndAlso _
                               Len(ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_DATE)) <= 0 Then
                                bWriteData = True
                            End If
                        End If
                    Case NensyoTypeCode.typeRei3
                        If ShokuinRec(lngSeqNo).Bunrui(EIGYO_REISANJYO_FLAG) = "○" AndAlso _
                           (Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_SEI))) > 0 OrElse _
                            Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_MEI))) > 0) Then
                            '廃業で外れるのはNG
                            If ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_FLAG) <> "○" AndAlso _
                               Len(ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_DATE)) <= 0 Then
                                bWriteData = True
                            End If
                        End If
                    Case NensyoTypeCode.typeSennin
                        If ShokuinRec(lngSeqNo).Bunrui(EIGYO_SENNIN_FLAG) = "○" AndAlso _
                           (Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_SEI))) > 0 OrElse _
                            Len(Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_MEI))) > 0) Then
                            '廃業で外れるのはNG
                            If ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_FLAG) <> "○" AndAlso _
                               Len(ShokuinRec(lngSeqNo).Bunrui(EIGYO_HAIGYO_DATE)) <= 0 Then
                                bWriteData = True
                            End If
                        End If
                    Case Else
                End Select

                ' For a qualifying person the grid row is found or allocated first, then the name,
                ' address and branch are written into it.
                If bWriteData = True Then

                    ''すでに社員リストがあるかのチェック
                    intmax = -1

                    '氏名の比較
                    strName = Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_SEI)) & "　" & Trim$(ShokuinRec(lngSeqNo).Namae(EIGYO_KEIEI_MEI))
                    ' The surname and given name, each trimmed, are joined with a full-width
                    ' space; this exact string is both written to COL_NAME and compared with
                    ' existing rows, so a row typed with different spacing is not matched.
                    strName = Trim$(strName)

                    For intRow = 0 To dgvNensyoData.RowCount - 1
                        ' The trimmed register name is compared with the COL_NAME cell of each
                        ' existing row. Only the first match is used.
                        If strName = CStr(dgvNensyoData.Item(COL_NAME, intRow).Value) Then
                            intmax = intRow
                            Exit For
                        End If
                    Next

                    ' A match reuses that row: its name, address and branch are overwritten, and
                    ' COL_PRINT is left as it is. Without a match, the person takes the next free
                    ' row.
                    If intmax <> -1 Then
                        bNameFind = True
                    Else
                        ' ShokuinGyoRow advances only for people without a matching row, so
                        ' consecutive new people fill consecutive rows.
                        intmax = ShokuinGyoRow
                        ShokuinGyoRow = ShokuinGyoRow + 1

                        '行が最終行の時の予備追加
                        If dgvNensyoData.RowCount = ShokuinGyoRow Then
                            ' When the row just taken was the grid's last one, a blank row is
                            ' appended for the next person; e.g. with 3 rows and a start of 2, the
                            ' first new person fills row 2, ShokuinGyoRow becomes 3 and a fourth
                            ' row is added.
                            dgvNensyoData.Rows.Add()
                        End If
                    End If

                    '連番を入れる
                    If bNameFind = False Then
                        ' A new row gets COL_PRINT = 1. That value by itself makes GetLastInputRow
                        ' treat the row as filled.
                        dgvNensyoData.Item(COL_PRINT, intmax).Value = "1"
                    End If

                    '名前を転記
                    dgvNensyoData.Item(COL_NAME, intmax).Value = strName

                    '住所、営業所をコピー
                    If Len(Trim$(ShokuinRec(lngSeqNo).Jusyo)) > 0 Then dgvNensyoData.Item(COL_JUSHO, intmax).Value = Trim$(ShokuinRec(lngSeqNo).Jusyo)
                    ' Blank register values never clear a cell: the address and branch are written
                    ' only when non-blank, and the branch only when the grid has a COL_EIGYO
                    ' column, so the routine also works for grids without it.
                    If Len(Trim$(ShokuinRec(lngSeqNo).Eigyo)) > 0 And dgvNensyoData.Columns.Contains(COL_EIGYO) = True Then dgvNensyoData.Item(COL_EIGYO, intmax).Value = Trim$(ShokuinRec(lngSeqNo).Eigyo)

                End If
            Next lngSeqNo


        Catch ex As Exception
            ' An exception ends the whole loop, and rows written before it stay in the grid;
            ' because the error is caught here, the caller still sets bEdit afterwards.
            MessageBox.Show("職員名簿の参照中にエラーが発生しました。　" & vbCrLf & ex.Message, "職員名簿参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' 最終の入力行を求める
    '-------------------------------------------------------------------------------
    Private Function GetLastInputRow() As Integer
        ' Returns the index of the lowest row that holds input, or -1 when no row does, including
        ' for a grid with no rows.
        Dim bInputData As Boolean
        Dim i As Integer
        Dim c As Integer
        bInputData = False
        Try
            ' The function's own name holds the result; if the scan throws, the empty Catch falls
            ' through and the function returns that value, which is still -1 because it changes
            ' only right before the loop exits.
            GetLastInputRow = -1
            ' Rows are scanned from the bottom, so the first row found with input is the answer;
            ' within a row, each Exit For leaves only the column loop, at the first filled cell.
            For i = dgvNensyoData.Rows.Count - 1 To 0 Step -1
                For c = 0 To dgvNensyoData.Columns.Count - 1
                    ' Columns are matched by their Name, and each cell is then read through
                    ' GetColNum with that same name.
                    Select Case dgvNensyoData.Columns(c).Name
                        ' In COL_PRINT, only a value of 1 counts as input. In every other listed
                        ' column, any non-empty text counts. Columns not listed are ignored.
                        Case COL_PRINT
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_PRINT, dgvNensyoData), i).Value Is Nothing Then
                                ' For example, a COL_PRINT value of 1 or "1" marks the row as
                                ' filled, while 0, 2, or text that isn't numeric does not.
                                If IsNumeric(dgvNensyoData.Item(GetColNum(COL_PRINT, dgvNensyoData), i).Value) AndAlso CInt(dgvNensyoData.Item(GetColNum(COL_PRINT, dgvNensyoData), i).Value) = 1 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_NO
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_NO, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_NO, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_SEIYAKU
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_SEIYAKU, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_SEIYAKU, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_JYOKIN
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_JYOKIN, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_JYOKIN, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_YAKU_TYPE
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_YAKU_TYPE, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_YAKU_TYPE, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_EIGYO
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_EIGYO, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_EIGYO, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_YAKU_SEIYAKU
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_YAKU_SEIYAKU, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_YAKU_SEIYAKU, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_YAKU_ADDR
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_YAKU_ADDR, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_YAKU_ADDR, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_JUSHO
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_JUSHO, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_JUSHO, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_NAME
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_NAME, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_NAME, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If
                        Case COL_YAKU_NAME
                            ' 行がある? なし?
                            If Not dgvNensyoData.Item(GetColNum(COL_YAKU_NAME, dgvNensyoData), i).Value Is Nothing Then
                                If dgvNensyoData.Item(GetColNum(COL_YAKU_NAME, dgvNensyoData), i).Value.ToString.Length > 0 Then
                                    bInputData = True
                                    Exit For
                                End If
                            End If

                    End Select
                Next c
                ' bInputData is never reset between rows, which holds because the row loop exits
                ' as soon as it becomes True.
                If bInputData Then
                    GetLastInputRow = i
                    Exit For
                End If
            Next i
            Return GetLastInputRow
        Catch ex As Exception

        End Try
    End Function

End Class
