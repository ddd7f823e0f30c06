Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

#Region "列・入力モードのコード"
    '工事経歴書参照で使う列コード
    Private Enum COLUMN_INDEX
        ''' <summary>
        ''' Each member takes its value from IchiranColumnCode, so a member converted with CStr
        ''' gives the same text as the grid column names that the event handlers compare against.
        ''' NENDO5 and NENDO6 have the same codes as NENDO3 and NENDO4, so a value alone cannot tell
        ''' those pairs apart.
        ''' </summary>
        NO = IchiranColumnCode.koujiNichiji         '基準
        GYOUSYU = IchiranColumnCode.gskClass        '業種
        TYUMON = IchiranColumnCode.RosenNo          '注文者
        KOUJI_MEI = IchiranColumnCode.shobunhiName  '工事名
        DAIKIN1 = IchiranColumnCode.depthActual     '代金
        DAIKIN_K1 = IchiranColumnCode.depthSinkou
        NENDO1 = IchiranColumnCode.kumiageActual    '前々期代金
        NENDO2 = IchiranColumnCode.kumiageSinkou
        NENDO3 = IchiranColumnCode.kassetsuActual   '前期代金
        NENDO4 = IchiranColumnCode.kassetsuSinkou
        NENDO5 = IchiranColumnCode.kassetsuActual   '107 の前期代金（一覧の5・6列目）
        NENDO6 = IchiranColumnCode.kassetsuSinkou
        DAIKIN3 = IchiranColumnCode.teihiActual     '旧期代金
        DAIKIN_K3 = IchiranColumnCode.teihiSinkou
        NENDO12 = IchiranColumnCode.mizuheikiActual '当期代金
        NENDO13 = IchiranColumnCode.mizuheikiSinkou
        HOUKOKU_YMD = IchiranColumnCode.syokunohyoukaKoutei '着工年月
        KARIUKE_YMD = IchiranColumnCode.syokunohyoukaKouji  '完成予定年月
    End Enum

    '入力/表示金額
    Private Enum CbValKey
        ''' <summary>
        ''' These members alias the input-mode constants. InputMode holds one of these values, and
        ''' CellEndEdit checks it against YEN_ZEINUKI and YEN_ZEIKOMI to decide whether typed
        ''' amounts are divided by 1000.
        ''' </summary>
        INPUTMODE_SEN_BUKKEN = SENYEN_ZEINUKI   '千円入力（税抜き）
        INPUTMODE_EN_BUKKEN = YEN_ZEINUKI       '円入力（税抜き）
        INPUTMODE_SEN_KOUKAN = SENYEN_ZEIKOMI   '千円入力（税込み）
        INPUTMODE_EN_KOUKAN = YEN_ZEIKOMI       '円入力（税込み）
    End Enum
#End Region

    '列コードの設定
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' ReDim creates MaxColNum + 1 slots, but only indexes 0 to count - 1 are filled. If
        ' iColCode has fewer than count entries, the exception is swallowed. MaxColNum and ColCode
        ' then keep whatever was set before the failure.
        Try
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#Region "金額"
    '金額の列名か（代金～未計上代金）
    Private Function IsDaikinCol(ByVal ColName As String) As Boolean
        ' AndAlso makes sure CInt only runs on a numeric name, so text column names return False
        ' instead of throwing. The range from depthActual to tankahiSinkou is inclusive and covers
        ' every amount column in the field mapping below.
        Return IsNumeric(ColName) AndAlso CInt(ColName) >= IchiranColumnCode.depthActual AndAlso CInt(ColName) <= IchiranColumnCode.tankahiSinkou
    End Function

    '入力した金額の対になる列（税抜き⇔税込み）を消費税で換算して入れる
    Private Sub SetDaikin(ByVal dgv As DataGridView, ByVal RowIndex As Integer, ByVal ColName As String)
        Try
            ' Xor 1 flips the lowest bit of the column code, so each amount column pairs with its
            ' neighbour. For example, code 10 pairs with 11, and 11 pairs back with 10. This works
            ' only while each pair sits on an even code and the next odd code.
            Dim sPair As String = CStr(CInt(ColName) Xor 1)
            Dim v As Object = dgv(ColName, RowIndex).Value

            ' If the grid has no partner column, nothing is converted, but the form is still
            ' marked as edited.
            If dgv.Columns.Contains(sPair) Then
                If v IsNot Nothing AndAlso IsNumeric(v) Then
                    ' The partner value is computed by ConvGakuCalc from the current InputMode. A
                    ' blank or non-numeric entry clears the partner instead (the else branch).
                    dgv(sPair, RowIndex).Value = ConvGakuCalc(CDec(v), InputMode)
                Else
                    dgv(sPair, RowIndex).Value = ""
                End If
            End If
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "データ読込・保存"
    '審査基準日と入力/表示金額の読込（t99_SHINKOTEKIYO_MAIN）
    Private Function LoadDateAndSettingData() As Boolean
        Dim rs As Recordset

        ' Every exit path, including the Catch, releases the lock and the connection in the same
        ' order: close, then unlock. It also restores the default cursor.
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' If the lock fails, the user is asked to retry until the lock succeeds. If the user
            ' chooses Cancel, the method unlocks and returns False.
            If LockPrefCustomMDB() <= 0 Then
                Do
                    If MessageBox.Show("審査基準日、入力金額の設定のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop While LockPrefCustomMDB() <= 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            GetDataFileID()
            ' Only UseID values 1 and 2 have a key to filter by. Any other value ends the load
            ' with False before anything is read.
            If UseID = 1 OrElse UseID = 2 Then
                ' The query is read-only and skips rows marked disabled, so a settings row that
                ' was turned off is not shown.
                rs.Open("SELECT * FROM " & tblName_SHINKOTEKIYO_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                ' Only the first matching record is used. A null or unparsable date leaves
                ' txtReviewDate as it was.
                If Not IsDBNull(rs.Fields(tFld_ReviewDate).Value) AndAlso IsDate2(rs.Fields(tFld_ReviewDate).Value) Then
                    txtReviewDate.Text = GetWareki(CDate2(rs.Fields(tFld_ReviewDate).Value))
                End If
                If Not IsDBNull(rs.Fields(tFld_InputMode).Value) AndAlso IsNumeric(rs.Fields(tFld_InputMode).Value) Then
                    ' The stored mode is matched against each combo item's DictionaryEntry value.
                    ' InputMode changes only when a matching item exists; otherwise both the combo
                    ' and InputMode keep their current values.
                    For i As Integer = 0 To cboInputMode.Items.Count - 1
                        If CInt(DirectCast(cboInputMode.Items(i), DictionaryEntry).Value) = CInt(rs.Fields(tFld_InputMode).Value) Then
                            cboInputMode.SelectedIndex = i
                            InputMode = CInt(rs.Fields(tFld_InputMode).Value)
                        End If
                    Next
                End If
            End If

            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '審査基準日と入力/表示金額の保存
    Private Function SaveDateAndSettingData() As Boolean
        Dim rs As Recordset
        Dim dblFileID As Double
        Dim IsAddNew As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            If LockPrefCustomMDB() <= 0 Then
                Do
                    If MessageBox.Show("審査基準日、入力金額の設定のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop While LockPrefCustomMDB() <= 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            dblFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Unlike the load query, this one does not filter on disabled. A disabled row for
                ' the same file is therefore reused and turned back on, instead of adding a second
                ' row.
                rs.Open("SELECT * FROM " & tblName_SHINKOTEKIYO_MAIN & MakeWHERESection(DataFileIDStr), CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                IsAddNew = False
                rs.MoveFirst()
            Else
                IsAddNew = True
                rs.AddNew()
            End If

            ' Each Update(field, value) call sets one field and saves the current record, whether
            ' it already existed or was just added with AddNew.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            ' UseID 1 writes the DataFileID columns. Any other value that got past the earlier
            ' check (which means 2) writes the _KY columns instead.
            If UseID = 1 Then
                rs.Update("DataFileID", dblFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            Else
                rs.Update("DataFileID_KY", dblFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            End If

            ' A blank or unreadable review date is saved as null rather than rejected.
            If IsDate2(Trim(txtReviewDate.Text)) Then
                rs.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
            Else
                rs.Update(tFld_ReviewDate, DBNull.Value)
            End If
            rs.Update(tFld_InputMode, InputMode)

            rs.Update("RecordUpdate", Now)
            ' InetCheckDate is cleared only on a new row, so an existing row keeps its value.
            If IsAddNew Then
                rs.Update("InetCheckDate", DBNull.Value)
            End If

            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '一覧表の保存（t99_SHINKOTEKIYO_SUB：以前の行を無効にしてから vno 順に上書き、足りない分は追加）
    Private Function SaveKojiIchiranData() As Boolean
        Dim rs As Recordset
        Dim dblFileID As Double
        Dim PrevCount As Integer
        Dim bAddNew As Boolean
        Dim s As String
        Dim sField As String
        Dim bTrans As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            If LockPrefCustomMDB() <= 0 Then
                Do
                    If MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                Loop While LockPrefCustomMDB() <= 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New Recordset
            dblFileID = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then
                ' Ordering by vno lets grid row n overwrite the existing record in position n.
                rs.Open("SELECT * FROM " & tblName_SHINKOTEKIYO_SUB & MakeWHERESection(DataFileIDStr) & " ORDER BY vno", CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' The transaction starts only after the recordset is open. That is why the Catch rolls
            ' back only when bTrans is set.
            CNPrefCustom.BeginTrans()
            bTrans = True
            PrevCount = 0
            ' Every existing row is first marked disabled and counted. Rows that the grid no
            ' longer fills stay disabled. For example, with 5 stored rows and 3 grid rows, records
            ' 4 and 5 end up disabled.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                Do Until rs.EOF
                    PrevCount += 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If

            With dgvKojiIchiranData
                ' The loop stops at Rows.Count - 2, so the grid's last row is never saved.
                For row As Integer = 0 To .Rows.Count - 2
                    ' Grid rows beyond the number of stored records get new records. For example,
                    ' with 2 stored rows, grid rows 0 and 1 overwrite them and row 2 onward uses
                    ' AddNew.
                    bAddNew = (row >= PrevCount)
                    If bAddNew Then rs.AddNew()

                    rs.Update("disabled", 0)
                    rs.Update("CustomerID", CustID)
                    If UseID = 1 Then
                        rs.Update("DataFileID", dblFileID)
                        rs.Update("DataFileIDStr", DataFileIDStr)
                    Else
                        rs.Update("DataFileID_KY", dblFileID)
                        rs.Update("DataFileIDStr_KY", DataFileIDStr)
                    End If
                    ' vno is rewritten from the grid order, numbered from 1, so the saved order
                    ' always matches the screen.
                    rs.Update("vno", row + 1)

                    For col As Integer = 0 To .Columns.Count - 1
                        ' Values are trimmed, and CR-LF line breaks are stored as bare LF.
                        s = Trim(CStr(.Rows(row).Cells(col).Value))
                        s = Replace(s, vbCrLf, vbLf)
                        ' Every column name must be a numeric code. If it is not, CInt throws and
                        ' the whole save is rolled back. The base column and the trade column get
                        ' "" here, so the cases below write their own fields for them.
                        sField = GetKojiIchiranField(CInt(.Columns(col).Name))
                        Select Case .Columns(col).Name
                            Case CStr(IchiranColumnCode.koujiNichiji)
                                ' A base value that is not numeric is stored as 0, and
                                ' CInt(Val(s)) rounds fractional input.
                                rs.Update(tFld_Kijun, If(IsNumeric(s), CInt(Val(s)), 0))
                            Case CStr(IchiranColumnCode.gskClass)
                                ' The trade is stored as the code from GetGyoshuCode, not as the
                                ' abbreviation shown in the grid.
                                rs.Update(tFld_SyuruiNo, GetGyoshuCode(s))
                            Case CStr(IchiranColumnCode.RosenNo), CStr(IchiranColumnCode.shobunhiName), _
                                 CStr(IchiranColumnCode.syokunohyoukaKoutei), CStr(IchiranColumnCode.syokunohyoukaKouji)
                                ' The orderer, the work name and both year-month columns are
                                ' stored as the trimmed text exactly as shown.
                                rs.Update(sField, s)
                            Case Else
                                ' Amount columns keep their decimal value. Blank or non-numeric
                                ' cells become null.
                                If IsNumeric(s) Then
                                    rs.Update(sField, CDec(s))
                                Else
                                    rs.Update(sField, DBNull.Value)
                                End If
                        End Select
                    Next

                    rs.Update("RecordUpdate", Now)
                    If bAddNew Then rs.Update("InetCheckDate", DBNull.Value)
                    rs.MoveNext()
                Next
            End With

            ' The recordset is closed before CommitTrans. Everything written since BeginTrans,
            ' including the disable pass, becomes permanent together.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' Only a started transaction is rolled back. Failures during locking or opening have
            ' no transaction to undo.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '列コードに対応する t99_SHINKOTEKIYO_SUB の項目名
    Private Function GetKojiIchiranField(ByVal code As Integer) As String
        ' Maps grid column codes to SUB table field names. Any code not listed, such as the base
        ' or trade column, returns "", and callers must handle those columns separately.
        Select Case code
            Case IchiranColumnCode.RosenNo : Return tFld_Tyumon
            Case IchiranColumnCode.shobunhiName : Return tFld_KojiName
            Case IchiranColumnCode.depthActual : Return tFld_Daikin
            Case IchiranColumnCode.depthSinkou : Return tFld_DaikinK
            Case IchiranColumnCode.kumiageActual : Return tFld_ZenZenkiDaikin
            Case IchiranColumnCode.kumiageSinkou : Return tFld_ZenZenkiDaikinK
            Case IchiranColumnCode.kassetsuActual : Return tFld_ZenkiDaikin
            Case IchiranColumnCode.kassetsuSinkou : Return tFld_ZenkiDaikinK
            Case IchiranColumnCode.teihiActual : Return tFld_OldPeriodDaikin
            Case IchiranColumnCode.teihiSinkou : Return tFld_OldPeriodDaikinK
            Case IchiranColumnCode.mizuheikiActual : Return tFld_TokiDaikin
            Case IchiranColumnCode.mizuheikiSinkou : Return tFld_TokiDaikinK
            Case IchiranColumnCode.tankahiActual : Return tFld_MiKeijoDaikin
            Case IchiranColumnCode.tankahiSinkou : Return tFld_MiKeijoDaikinK
            Case IchiranColumnCode.syokunohyoukaKoutei : Return tFld_ChakkoDate
            Case IchiranColumnCode.syokunohyoukaKouji : Return tFld_FinishDate
            Case Else : Return ""
        End Select
    End Function
#End Region

#Region "編集コントロールのキー"
    '編集中の Enter は右のセルへ
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        ' Apart from a pending Shift, the grid's own Enter handling moves down a row. Sending {Up}
        ' returns to the edited row before {Tab} moves right. On the last row no {Up} is sent.
        If e.KeyCode = Keys.Enter And Not e.Shift Then
            With dgvKojiIchiranData
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then System.Windows.Forms.SendKeys.Send("{Up}")
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End With
        End If
    End Sub

    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        ' While the drop-down list is open, Enter is left to the combo box to pick an item, so the
        ' cell does not move.
        If Not DirectCast(sender, ComboBox).DroppedDown Then dgvTextBoxEditingControl_PreviewKeyDown(sender, e)
    End Sub

    '金額の列は数字・小数点・BackSpace だけを受け付ける
    Private Sub dgvTextBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only digits, "." and Backspace (ChrW(8)) get through in amount columns, so minus signs
        ' and commas cannot be typed.
        If IsDaikinCol(dgvKojiIchiranData.CurrentCell.OwningColumn.Name) Then
            If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c AndAlso e.KeyChar <> ChrW(8) Then e.Handled = True
        End If
    End Sub
#End Region

#Region "表のイベント"
    Private Sub dgvKojiIchiranData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvKojiIchiranData.CellBeginEdit
        With dgvKojiIchiranData
            ' The value before editing is saved so that CellEndEdit can restore a date or compare
            ' an amount.
            Select Case .Columns(e.ColumnIndex).Name
                Case CStr(IchiranColumnCode.syokunohyoukaKoutei), CStr(IchiranColumnCode.syokunohyoukaKouji)
                    sOldDate = CStr(.Item(e.ColumnIndex, e.RowIndex).Value)
                Case Else
                    If IsDaikinCol(.Columns(e.ColumnIndex).Name) Then
                        '編集中は桁区切りなしで表示する
                        bEditPrice = True
                        ' A blank or non-numeric amount is recorded as 0 for the comparison at the
                        ' end of editing.
                        dOldPrice = If(IsNumeric(.Item(e.ColumnIndex, e.RowIndex).Value), CDec(.Item(e.ColumnIndex, e.RowIndex).Value), 0)
                    End If
            End Select
        End With
        ' AutoScrollPosition is set with positive offsets, so CurrentPoint is negated before the
        ' panel's scroll position is restored.
        pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
    End Sub

    Private Sub dgvKojiIchiranData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKojiIchiranData.CellEndEdit
        Try
            With dgvKojiIchiranData.Item(e.ColumnIndex, e.RowIndex)
                Select Case .OwningColumn.Name
                    Case CStr(IchiranColumnCode.syokunohyoukaKoutei), CStr(IchiranColumnCode.syokunohyoukaKouji)
                        ' Conversion runs only when the text changed and is not empty. If
                        ' ChangeJpDateYearMonthShort returns an empty string, the earlier text
                        ' comes back.
                        If CStr(.Value) <> sOldDate AndAlso Len(CStr(.Value)) > 0 Then
                            .Value = ChangeJpDateYearMonthShort(CStr(.Value))
                            If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
                        End If
                    Case CStr(IchiranColumnCode.gskClass)
                        '業種は番号や名前で入力されたものを一覧の略称にそろえる（確定した後で：Mono は入力した文字で確定する）
                        If IsNumeric(.Value) Then
                            ' A number typed into the trade column is treated as a trade code and
                            ' shown as its abbreviation. Text is normalized by
                            ' ConvertGyoshuNameShort, and blank input stays blank.
                            .Value = GetGyoshuNameShort(CInt(.Value))
                        ElseIf Len(CStr(.Value)) > 0 Then
                            .Value = ConvertGyoshuNameShort(CStr(.Value))
                        End If
                    Case Else
                        If IsDaikinCol(.OwningColumn.Name) Then
                            bEditPrice = False
                            '入力された文字だけを千円単位の数値にする（円入力は1000で割る）
                            If TypeOf .Value Is String Then
                                Dim s As String = Replace(Trim(.Value), ",", "")
                                If IsNumeric(s) AndAlso CDec(s) >= 0 Then
                                    .Value = If(InputMode = YEN_ZEINUKI OrElse InputMode = YEN_ZEIKOMI, CDec(s) / 1000, CDec(s))
                                Else
                                    .Value = ""
                                End If
                            End If
                            ' The partner column is recalculated only when the amount was cleared
                            ' or differs from dOldPrice. For example, re-entering 12 over 12
                            ' leaves the partner as it is.
                            If Not IsNumeric(.Value) OrElse CDec(.Value) <> dOldPrice Then SetDaikin(dgvKojiIchiranData, e.RowIndex, .OwningColumn.Name)
                        End If
                End Select
            End With
            ' bUsedF4 is reset after each edit, in the same way as on a selection change.
            bUsedF4 = False
        Catch ex As Exception
        End Try
    End Sub

    '着工・完成予定年月はダブルクリックで年月入力画面
    Private Sub dgvKojiIchiranData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKojiIchiranData.CellDoubleClick
        Dim bCancel As Boolean
        Dim sDate As String
        Try
            ' Double-clicks on header cells (index -1) are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Select Case dgvKojiIchiranData.Columns(e.ColumnIndex).Name
                Case CStr(IchiranColumnCode.syokunohyoukaKoutei), CStr(IchiranColumnCode.syokunohyoukaKouji)
                    ' Any open editor is committed first, so SelectDate receives the current cell
                    ' text.
                    dgvKojiIchiranData.EndEdit()
                    With dgvKojiIchiranData.Item(e.ColumnIndex, e.RowIndex)
                        sDate = SelectDate(CStr(.Value), 0, 2, 0, bCancel)
                        ' If the dialog reports a cancel, the cell keeps its value. Otherwise the
                        ' picked date is stored in the same short year-month form that typed input
                        ' gets.
                        If Not bCancel Then .Value = ChangeJpDateYearMonthShort(sDate)
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvKojiIchiranData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKojiIchiranData.CellClick
        ' A click on the column header row (RowIndex -1) commits any open edit.
        If e.RowIndex < 0 Then dgvKojiIchiranData.EndEdit()
    End Sub

    Private Sub dgvKojiIchiranData_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvKojiIchiranData.CellMouseDown
        ' The drag flag stays True from CellMouseDown until CellMouseUp, along with the cell where
        ' the press started.
        bDrag = True
        iClickedRow = e.RowIndex
        iClickedColumn = e.ColumnIndex
    End Sub

    Private Sub dgvKojiIchiranData_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvKojiIchiranData.CellMouseUp
        bDrag = False
    End Sub

    Private Sub dgvKojiIchiranData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKojiIchiranData.CellValueChanged
        ' bLoad prevents values written while the grid is being filled from marking the form as
        ' edited.
        If Not bLoad Then bEdit = True
        KeepCellValue(dgvKojiIchiranData, e) '基準で選んだ表示名（Mono）は選択リストの値で持つ
    End Sub

    '基準で選んだ表示名が値（Int32）として確定できないとき（Mono）、選択リストの値で確定する
    Private Sub dgvKojiIchiranData_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvKojiIchiranData.DataError
        ComboCellDataError(dgvKojiIchiranData, e)
    End Sub

    Private Sub dgvKojiIchiranData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKojiIchiranData.CurrentCellDirtyStateChanged
        With dgvKojiIchiranData
            ' Base combo cells are committed as soon as a choice is made, so CellValueChanged
            ' fires right away instead of waiting for the cell to be left.
            If .IsCurrentCellDirty AndAlso TypeOf .CurrentCell Is DataGridViewComboBoxCell AndAlso .CurrentCell.OwningColumn.Name = CStr(IchiranColumnCode.koujiNichiji) Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
                bEdit = True
            End If
        End With
    End Sub

    Private Sub dgvKojiIchiranData_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKojiIchiranData.SelectionChanged
        bUsedF4 = False
        ' bUsedF4 is reset on every move, and DispCell refreshes the display for the new current
        ' cell.
        DispCell(dgvKojiIchiranData)
    End Sub

    Private Sub dgvKojiIchiranData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvKojiIchiranData.KeyDown
        Select Case e.KeyCode
            ' Delete clears the cells through dgvDelete and stops the grid's default handling.
            Case Keys.Delete
                dgvDelete()
                e.Handled = True
            Case Keys.Back
                dgvDelete()
                ' Backspace clears the cells and then opens the editor with its text selected, so
                ' typing can continue.
                If dgvKojiIchiranData.CurrentCell IsNot Nothing Then dgvKojiIchiranData.BeginEdit(True)
                e.Handled = True
            Case Keys.Enter
                If Not e.Shift Then
                    ' Outside of editing, Enter moves right through MoveCellRight. Shift+Enter is
                    ' left to the grid's default.
                    MoveCellRight(dgvKojiIchiranData)
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub dgvKojiIchiranData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvKojiIchiranData.Leave
        ' When focus leaves the grid, any open edit is committed and the current cell is cleared,
        ' so no cell remains active.
        dgvKojiIchiranData.EndEdit()
        dgvKojiIchiranData.CurrentCell = Nothing
    End Sub
#End Region

End Class
