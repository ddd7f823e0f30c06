Option Strict Off
Option Explicit On

''' <summary>
''' 技術職員名簿確認：技術職員ごとの雇用開始年月日と、監理技術者資格者証・講習修了証の有効期間の一覧。
''' 行は t99_GMEIBO_KAKUNIN_SUB に 1 行 1 レコードで保存する。
''' </summary>
Partial Public Class frmGmeiboKakunin
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Customer ID set through SetCustID before the form loads. It is used for date conversion,
    ''' saving, the applicant input and printing.
    ''' </summary>
    Private CustID As Long              '顧客ID
    ''' <summary>
    ''' Column codes in display order, copied in by GetColCode. Each code becomes a grid column
    ''' whose Name is the code as text.
    ''' </summary>
    Private ColCode() As Integer        '列コード
    ''' <summary>
    ''' Count of valid ColCode entries; it is zero if GetColCode was never called, and the grid then
    ''' gets no columns.
    ''' </summary>
    Private MaxColNum As Integer        '列数
    Private DgvWidth As Integer         '一覧表の幅
    ''' <summary>
    ''' True while the sheet is being filled. While it is True, cell changes do not set bEdit and
    ''' Resize skips layout.
    ''' </summary>
    Private bLoad As Boolean            '読込中
    ''' <summary>
    ''' Set by cell changes and row operations, cleared only by a successful SaveData, and checked
    ''' before closing or printing.
    ''' </summary>
    Private bEdit As Boolean            '編集されたか
    Private sDlgTitle As String         'タイトル
    ''' <summary>
    ''' Value the cell held when editing began. CellEndEdit puts it back when the typed text cannot
    ''' be turned into a date.
    ''' </summary>
    Private sOldDate As String          '編集前の日付
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' Same table name for date conversion, loading and saving.
    ''' </summary>
    Private Const tblName_GMEIBO_KAKUNIN_SUB As String = "t99_GMEIBO_KAKUNIN_SUB"
    '列コードごとのフィールド名
    Private ReadOnly tFlds() As String = {"Name", "Saiyo", "KanriShikaku_Start", "KanriShikaku_End", "KanriKoshu_Start", "KanriKoshu_End"}

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be called before the form loads. It copies the first count entries; if iColCode is
    ''' shorter, the error is swallowed and MaxColNum keeps count.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            MaxColNum = count
            ' The upper bound is count, so there are count + 1 slots and the last one stays 0.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#Region " フォーム "
    ''' <summary>
    ''' Columns are built before loading, stored dates are converted before the rows are read, and
    ''' bLoad keeps loading from counting as an edit.
    ''' </summary>
    Private Sub frmGmeiboKakunin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bLoad = True
            bEdit = False
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()
            SetListImages(mnuGmeiboKakunin, tlbGmeiboKakunin, contMnuGmeiboKakunin)
            lblTitle.Text = sDlgTitle
            InitDgvGmeiboKakuninData()
            Me.WindowState = FormWindowState.Maximized

            ' Dates stored in this customer's table rows are converted before LoadListTable reads
            ' them.
            Using ced As New ConvertErrorDate
                ced.CustID = CustID
                ced.ConvertDate(tblName_GMEIBO_KAKUNIN_SUB)
            End Using

            If LoadListTable(tblName_GMEIBO_KAKUNIN_SUB, dgvGmeiboKakuninData, tFlds, 10) = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Cleared before AddShokuin, so roster-filled rows count as edits and are offered for
            ' saving.
            bLoad = False

            'まだ入力がなければ技術職員名簿から作成する
            If GetListLastInputRow(dgvGmeiboKakuninData) = 0 Then AddShokuin()

            ' Layout is done here because Resize skipped it during loading.
            LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvGmeiboKakuninData, lblTitle, pnlTitleBack, DgvWidth)
            dgvGmeiboKakuninData.CurrentCell = Nothing
        Catch ex As Exception
            ' Reset so that Close does not ask to save data that never loaded.
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmGmeiboKakunin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' No layout while the form is minimized or while Load is still running.
        If Me.WindowState = FormWindowState.Minimized OrElse bLoad Then Exit Sub
        LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvGmeiboKakuninData, lblTitle, pnlTitleBack, DgvWidth)
    End Sub

    Private Sub frmGmeiboKakunin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commit the pending cell first. A failed save on Yes cancels closing, as does Cancel.
        dgvGmeiboKakuninData.EndEdit()
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    If SaveData() = False Then e.Cancel = True
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    '一覧表の列を作る
    Private Sub InitDgvGmeiboKakuninData()
        ' Every column is a text column. CellDoubleClick turns a column's Name back into its code
        ' with CInt, so the Name must stay the code. The name column is left-aligned and the date
        ' columns are centred.
        InitListGrid(dgvGmeiboKakuninData)
        For i As Integer = 0 To MaxColNum - 1
            Dim col As New DataGridViewTextBoxColumn
            With col
                .Name = CStr(ColCode(i))
                .DataPropertyName = CStr(ColCode(i))
                .HeaderText = GetGmeiboKakuninColName(ColCode(i))
                .Width = GetGmeiboKakuninColWidth(ColCode(i))
                .SortMode = DataGridViewColumnSortMode.NotSortable
                If ColCode(i) = GmeiboKakuninColCode.ColName Then
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Else
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            End With
            dgvGmeiboKakuninData.Columns.Add(col)
        Next
        ' Width used by LayoutListSheet.
        DgvWidth = GetListGridWidth(dgvGmeiboKakuninData)
    End Sub
#End Region

#Region " ボタン "
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, "", 0)
    End Sub

    Private Sub btnGetShokuin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetShokuin.Click
        AddShokuin()
    End Sub

    ''' <summary>
    ''' 技術職員名簿の技術者を一覧表に入れる（入力済みの技術者は雇用開始年月日を更新する）。
    ''' 雇用開始年月日は職員データの採用日。
    ''' </summary>
    Private Sub AddShokuin()
        ' For each named roster entry, the row for that name gets the name. It also gets the
        ' employment start date, but only when the staff record is found and IsDate2 accepts its
        ' Saiyo value; the period columns are never touched. Errors end the loop silently.
        Dim rec() As ShokuinDataRec
        Dim i As Integer
        Dim iRow As Integer
        Dim iRet As Integer

        Try
            rec = GetGMeiboShokuinRec(Nothing, False)
            ' Stops at Length - 2, so the last element is never read.
            For i = 0 To rec.Length - 2
                If Len(rec(i).sName) <= 0 Then Continue For
                iRow = FindListRow(dgvGmeiboKakuninData, GmeiboKakuninColCode.ColName, rec(i).sName)
                dgvGmeiboKakuninData(CStr(GmeiboKakuninColCode.ColName), iRow).Value = rec(i).sName
                iRet = CheckSameNameShokuinMeibo(rec(i).sName, rec(i).dBirthday)
                ' AndAlso keeps ShokuinRec from being indexed with a negative result.
                If iRet >= 0 AndAlso IsDate2(ShokuinRec(iRet).Saiyo) Then
                    dgvGmeiboKakuninData(CStr(GmeiboKakuninColCode.ColSaiyo), iRow).Value = ConvertToDateFromNumShort(ShokuinRec(iRet).Saiyo)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " メニュー "
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        ' Closing goes through the unsaved-edits prompt in FormClosing.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click
        ' Commit the pending edit so that it is saved; failures are reported inside SaveData.
        dgvGmeiboKakuninData.EndEdit()
        SaveData()
    End Sub

    ''' <summary>
    ''' bEdit is cleared only on success; the result lets closing and printing stop when saving
    ''' fails.
    ''' </summary>
    Private Function SaveData() As Boolean
        If SaveListTable(tblName_GMEIBO_KAKUNIN_SUB, dgvGmeiboKakuninData, tFlds, CustID) = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        bEdit = False
        SaveRegFlag()
        Return True
    End Function

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click, tlbBtnPreview.Click, mnuFilePreview.Click
        ' The print button and the print menu item print; the other two senders show a preview.
        Dim bPrint As Boolean = (sender Is tlbBtnPrint OrElse sender Is mnuFilePrint)

        dgvGmeiboKakuninData.EndEdit()
        ' Yes saves before printing and aborts if saving fails; No prints without saving.
        If bEdit Then
            If MessageBox.Show(IIf(bPrint, "編集されたデータを保存してから印刷を行いますか？", "編集されたデータを保存してから印刷プレビューを表示しますか？"), _
                               IIf(bPrint, "印刷前データ保存", "印刷プレビュー前データ保存"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            End If
        End If
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(bPrint, "*技術職員名簿確認*", "*技術職員名簿確認*", False)
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click
        ' Cut copies the cells and then clears them.
        CopyListCells(dgvGmeiboKakuninData)
        ClearListCells(dgvGmeiboKakuninData)
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        CopyListCells(dgvGmeiboKakuninData)
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        PasteListCells(dgvGmeiboKakuninData)
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click
        ClearListCells(dgvGmeiboKakuninData)
    End Sub

    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click
        ' Row operations set bEdit only when the helper reports a change.
        If InsertListRows(dgvGmeiboKakuninData) Then bEdit = True
    End Sub

    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click
        If AddListRows(dgvGmeiboKakuninData) Then bEdit = True
    End Sub

    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click
        If DeleteListRows(dgvGmeiboKakuninData) Then bEdit = True
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        dgvGmeiboKakuninData.SelectAll()
    End Sub
#End Region

#Region " 一覧表 "
    Private Sub dgvGmeiboKakuninData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvGmeiboKakuninData.CellBeginEdit
        ' Remember the value before editing so that a bad date can be undone.
        sOldDate = CStr(dgvGmeiboKakuninData(e.ColumnIndex, e.RowIndex).Value)
    End Sub

    Private Sub dgvGmeiboKakuninData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGmeiboKakuninData.CellEndEdit
        '日付の列は和暦の日付に直す（直せなければ元に戻す）
        With dgvGmeiboKakuninData(e.ColumnIndex, e.RowIndex)
            ' The name column and blank text are left as typed, so clearing a date keeps it empty.
            ' Other text is converted to a Japanese-era date.
            If dgvGmeiboKakuninData.Columns(e.ColumnIndex).Name <> CStr(GmeiboKakuninColCode.ColName) AndAlso Len(Trim(CStr(.Value))) > 0 Then
                .Value = ChangeJpDateShort(CStr(.Value))
                ' An empty conversion result means the text was not a date, so the value from
                ' CellBeginEdit is restored.
                If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
            End If
        End With
    End Sub

    Private Sub dgvGmeiboKakuninData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGmeiboKakuninData.CellDoubleClick
        Dim sDate1 As String = ""
        Dim sDate2 As String = ""
        Dim iStart As Integer

        Try
            ' Header double-clicks have index -1 and are ignored.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Select Case CInt(dgvGmeiboKakuninData.Columns(e.ColumnIndex).Name)
                Case GmeiboKakuninColCode.ColSaiyo
                    With dgvGmeiboKakuninData(e.ColumnIndex, e.RowIndex)
                        ' The date picker starts from the current value, and its result is stored
                        ' in the same Japanese-era form as typed dates.
                        .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                    End With
                Case GmeiboKakuninColCode.ColKanriShikaku_Start, GmeiboKakuninColCode.ColKanriShikaku_End, _
                     GmeiboKakuninColCode.ColKanriKoshu_Start, GmeiboKakuninColCode.ColKanriKoshu_End
                    '有効期間は（自）（至）の組で入力する
                    iStart = CInt(dgvGmeiboKakuninData.Columns(e.ColumnIndex).Name)
                    ' An End code is taken as its Start code plus one, so either column of a pair
                    ' edits both. Double-clicking KanriKoshu_End works on KanriKoshu_Start and
                    ' KanriKoshu_End.
                    If iStart = GmeiboKakuninColCode.ColKanriShikaku_End OrElse iStart = GmeiboKakuninColCode.ColKanriKoshu_End Then iStart -= 1
                    '取り消されたときは今の値のまま
                    sDate1 = CStr(dgvGmeiboKakuninData(CStr(iStart), e.RowIndex).Value)
                    sDate2 = CStr(dgvGmeiboKakuninData(CStr(iStart + 1), e.RowIndex).Value)
                    ' The pair is passed as "start～end". sDate1 and sDate2 come back holding the
                    ' chosen period, and both are written back converted.
                    SelectDatePeriod(sDate1 & "～" & sDate2, sDate1, sDate2)
                    dgvGmeiboKakuninData(CStr(iStart), e.RowIndex).Value = ChangeJpDateShort(sDate1)
                    dgvGmeiboKakuninData(CStr(iStart + 1), e.RowIndex).Value = ChangeJpDateShort(sDate2)
            End Select
            ' RefreshEdit shows the values written while a cell was in edit mode, and EndEdit
            ' commits them.
            dgvGmeiboKakuninData.RefreshEdit()
            dgvGmeiboKakuninData.EndEdit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Changes made during loading do not count as edits.
    ''' </summary>
    Private Sub dgvGmeiboKakuninData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGmeiboKakuninData.CellValueChanged
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub dgvGmeiboKakuninData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGmeiboKakuninData.KeyDown
        ' The Delete key clears cells the same way as the Delete menu item.
        If e.KeyCode = Keys.Delete Then ClearListCells(dgvGmeiboKakuninData)
    End Sub

    Private Sub dgvGmeiboKakuninData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGmeiboKakuninData.Leave
        EndEditAndLeave(dgvGmeiboKakuninData)
    End Sub
#End Region

End Class
