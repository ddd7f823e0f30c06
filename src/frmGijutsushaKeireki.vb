Option Strict Off
Option Explicit On

''' <summary>
''' 技術者経歴書：技術者ごとの年齢、最終学校、法令による免許、実務経歴、経験年数の一覧。
''' 行は t99_GIJUTSUSHA_KEIREKI_SUB に 1 行 1 レコードで保存する（「法令による免許」の列は入力画面を開くボタン）。
''' </summary>
Partial Public Class frmGijutsushaKeireki
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Customer ID, set through SetCustID before the form loads. It picks the rows that
    ''' ConvertErrorDate converts and SaveListTable writes, and it is passed to the applicant input
    ''' and to printing.
    ''' </summary>
    Private CustID As Long              '顧客ID
    ''' <summary>
    ''' Column codes in display order, copied in by GetColCode. InitDgvGijutsushaKeirekiData turns
    ''' each code into one grid column whose Name is the code as text.
    ''' </summary>
    Private ColCode() As Integer        '列コード
    ''' <summary>
    ''' Number of valid entries in ColCode. If GetColCode was never called this is zero, and the
    ''' grid gets no columns.
    ''' </summary>
    Private MaxColNum As Integer        '列数
    Private DgvWidth As Integer         '一覧表の幅
    ''' <summary>
    ''' True while columns and saved rows are being put in. While it is True, CellValueChanged does
    ''' not mark the sheet as edited and Resize does not lay out a sheet that is only half built.
    ''' </summary>
    Private bLoad As Boolean            '読込中
    ''' <summary>
    ''' Unsaved-changes flag. Cell value changes and row insert, add or delete set it; only a
    ''' successful SaveData clears it. It is checked before closing and before printing.
    ''' </summary>
    Private bEdit As Boolean            '編集されたか
    ''' <summary>
    ''' Form caption before Load appends the file information; shown in lblTitle.
    ''' </summary>
    Private sDlgTitle As String         'タイトル
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' One table name is used for date conversion, loading and saving, so all three act on the same
    ''' rows.
    ''' </summary>
    Private Const tblName_GIJUTSUSHA_KEIREKI_SUB As String = "t99_GIJUTSUSHA_KEIREKI_SUB"
    '列コードごとのフィールド名
    Private ReadOnly tFlds() As String = {"Name", "Age", "School", "Senko", "", "Keireki", "JitsumuNen", "LicenseName", "LicenseDate"}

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

    ''' <summary>
    ''' Must be set before the form is shown, because Load uses CustID straight away.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Must run before the form loads, since Load builds the columns from ColCode. Only the first
    ''' count entries of iColCode are copied. If iColCode holds fewer, the index error is swallowed
    ''' and MaxColNum still equals count.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            MaxColNum = count
            ' ReDim takes an upper bound, so the array gets count + 1 slots. With count 9 the
            ' slots are 0 to 9, and slot 9 stays 0.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#Region " フォーム "
    ''' <summary>
    ''' The order matters. Columns are built before LoadListTable fills them, and stored dates are
    ''' converted before the rows are read. bLoad stays True until the saved rows are in, so loading
    ''' does not count as an edit.
    ''' </summary>
    Private Sub frmGijutsushaKeireki_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bLoad = True
            bEdit = False
            ' Keep the bare caption for the title label before the file information is appended.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()
            SetListImages(mnuGijutsushaKeireki, tlbGijutsushaKeireki, contMnuGijutsushaKeireki)
            lblTitle.Text = sDlgTitle
            InitDgvGijutsushaKeirekiData()
            Me.WindowState = FormWindowState.Maximized

            ' Dates stored in the table for this customer are converted before the rows are read
            ' into the grid.
            Using ced As New ConvertErrorDate
                ced.CustID = CustID
                ced.ConvertDate(tblName_GIJUTSUSHA_KEIREKI_SUB)
            End Using

            ' A failed read only shows a warning; the form stays open with whatever rows were put
            ' in.
            If LoadListTable(tblName_GIJUTSUSHA_KEIREKI_SUB, dgvGijutsushaKeirekiData, tFlds, 10) = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Cleared before AddShokuin, so rows filled from the staff roster count as edits and
            ' are offered for saving on close.
            bLoad = False

            'まだ入力がなければ技術職員名簿から作成する
            If GetListLastInputRow(dgvGijutsushaKeirekiData) = 0 Then AddShokuin()

            ' Layout is done here because the Resize handler skipped it while bLoad was True,
            ' including the resize caused by maximizing.
            LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvGijutsushaKeirekiData, lblTitle, pnlTitleBack, DgvWidth)
            ' No cell is selected when the sheet first appears.
            dgvGijutsushaKeirekiData.CurrentCell = Nothing
        Catch ex As Exception
            ' The flags are reset so that Close does not ask to save a sheet that never loaded.
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmGijutsushaKeireki_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped when the form is minimized and during Load, which lays out once by
        ' itself.
        If Me.WindowState = FormWindowState.Minimized OrElse bLoad Then Exit Sub
        LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvGijutsushaKeirekiData, lblTitle, pnlTitleBack, DgvWidth)
    End Sub

    Private Sub frmGijutsushaKeireki_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commit the cell being edited so its change reaches the grid and bEdit before the check.
        ' Yes closes only if the save succeeds, No closes without saving, and Cancel keeps the
        ' form open.
        dgvGijutsushaKeirekiData.EndEdit()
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
    Private Sub InitDgvGijutsushaKeirekiData()
        ' Each column's Name and DataPropertyName are its column code as text, and every later
        ' lookup such as Cells(CStr(code)) depends on this.
        Dim col As DataGridViewColumn

        InitListGrid(dgvGijutsushaKeirekiData)
        '免許等は複数行なので行の高さを内容に合わせる
        dgvGijutsushaKeirekiData.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        For i As Integer = 0 To MaxColNum - 1
            If ColCode(i) = GijutsushaKeirekiColCode.ColLicenseInput Then
                '法令による免許：押すと免許の入力画面を開く
                Dim btn As New DataGridViewButtonColumn
                btn.Text = "入力"
                ' The button shows the column's Text in every row, whatever value the cell holds.
                btn.UseColumnTextForButtonValue = True
                col = btn
            Else
                col = New DataGridViewTextBoxColumn
                col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End If
            With col
                .Name = CStr(ColCode(i))
                .DataPropertyName = CStr(ColCode(i))
                .HeaderText = GetGijutsushaKeirekiColName(ColCode(i))
                .Width = GetGijutsushaKeirekiColWidth(ColCode(i))
                .SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case ColCode(i)
                    ' The age column and the license button column are centred; all other columns
                    ' are left-aligned.
                    Case GijutsushaKeirekiColCode.ColAge, GijutsushaKeirekiColCode.ColLicenseInput
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select
            End With
            dgvGijutsushaKeirekiData.Columns.Add(col)
        Next
        ' Measured only after all columns are added; LayoutListSheet uses it to size the sheet
        ' panels.
        DgvWidth = GetListGridWidth(dgvGijutsushaKeirekiData)
    End Sub
#End Region

#Region " ボタン "
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Opens the applicant data input for this customer.
        InputShinseishaData(CustID, "", 0)
    End Sub

    Private Sub btnGetShokuin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetShokuin.Click
        AddShokuin()
    End Sub

    ''' <summary>
    ''' 技術職員名簿の技術者を一覧表に入れる（入力済みの技術者はその行を書き直す）。
    ''' 学校・専攻学科・実務経歴・経験年数・法令による免許は職員データから、年齢は今日の満年齢。
    ''' </summary>
    Private Sub AddShokuin()
        ' For each named staff member in the roster, FindListRow gives the row for that name. That
        ' row's name and age are written, and when the staff record is found its school, major,
        ' career, years and license cells are overwritten too. Any error ends the loop silently
        ' and keeps the rows written so far.
        Dim rec() As ShokuinDataRec
        Dim i As Integer
        Dim iRow As Integer
        Dim iRet As Integer

        Try
            rec = GetGMeiboShokuinRec(Nothing, False)
            ' The loop ends at Length - 2, so the last element of rec is never read. An array with
            ' zero or one element gives no passes.
            For i = 0 To rec.Length - 2
                If Len(rec(i).sName) <= 0 Then Continue For
                iRow = FindListRow(dgvGijutsushaKeirekiData, GijutsushaKeirekiColCode.ColName, rec(i).sName)
                With dgvGijutsushaKeirekiData.Rows(iRow)
                    .Cells(CStr(GijutsushaKeirekiColCode.ColName)).Value = rec(i).sName
                    ' Date.MinValue marks an unknown birthday; the age cell then keeps its present
                    ' value.
                    If rec(i).dBirthday <> Date.MinValue Then
                        .Cells(CStr(GijutsushaKeirekiColCode.ColAge)).Value = GetAge(rec(i).dBirthday, Today)
                    End If
                    ' Index into ShokuinRec of the staff member matched by name and birthday. A
                    ' negative result leaves only the name and age written in this row.
                    iRet = CheckSameNameShokuinMeibo(rec(i).sName, rec(i).dBirthday)
                    If iRet < 0 Then Continue For
                    .Cells(CStr(GijutsushaKeirekiColCode.ColSchool)).Value = Trim(ShokuinRec(iRet).School)
                    .Cells(CStr(GijutsushaKeirekiColCode.ColSenko)).Value = Trim(ShokuinRec(iRet).Senkou)
                    .Cells(CStr(GijutsushaKeirekiColCode.ColKeireki)).Value = Trim(ShokuinRec(iRet).Keireki)
                    ' Multi-item fields are joined one item per line, the same form that CellClick
                    ' passes from these cells to the license input.
                    .Cells(CStr(GijutsushaKeirekiColCode.ColJitsumuNen)).Value = JoinLines(ShokuinRec(iRet).JitsumuNen)
                    .Cells(CStr(GijutsushaKeirekiColCode.ColLicenseName)).Value = JoinLines(ShokuinRec(iRet).LicenceName)
                    .Cells(CStr(GijutsushaKeirekiColCode.ColLicenseDate)).Value = JoinLines(ShokuinRec(iRet).LicenceDate)
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub

    '空でない項目を改行でつなぐ（免許の入力画面と同じ形）
    Private Function JoinLines(ByVal sItems() As String) As String
        ' Blank and whitespace-only items are dropped and the rest are trimmed, with vbCrLf only
        ' between kept items. {" A ", "", "B"} gives "A", vbCrLf, "B", and all-blank input gives
        ' "".
        Dim ret As String = ""
        For Each s As String In sItems
            If Len(Trim(s)) > 0 Then
                If Len(ret) > 0 Then ret &= vbCrLf
                ret &= Trim(s)
            End If
        Next
        Return ret
    End Function

    '基準日の満年齢
    Private Function GetAge(ByVal dBirthday As Date, ByVal dBase As Date) As Integer
        ' DateDiff by year counts only the year boundaries crossed, so one is taken off when the
        ' birthday has not yet come in the base year. Born in October with a base date in April 34
        ' years on, DateDiff gives 34 and the result is 33. For a 29 February birthday, AddYears
        ' gives 28 February in other years, so the age rises on that day.
        Dim iAge As Integer = DateDiff(DateInterval.Year, dBirthday, dBase)
        If dBirthday.AddYears(iAge) > dBase Then iAge -= 1
        Return iAge
    End Function
#End Region

#Region " メニュー "
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        ' Close goes through FormClosing, which asks about unsaved edits.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click
        ' Commit the cell being edited so that it is saved; SaveData reports any failure itself.
        dgvGijutsushaKeirekiData.EndEdit()
        SaveData()
    End Sub

    ''' <summary>
    ''' On failure bEdit stays True, so closing still asks about saving. Callers use the result to
    ''' cancel closing or printing.
    ''' </summary>
    Private Function SaveData() As Boolean
        If SaveListTable(tblName_GIJUTSUSHA_KEIREKI_SUB, dgvGijutsushaKeirekiData, tFlds, CustID) = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        bEdit = False
        SaveRegFlag()
        Return True
    End Function

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click, tlbBtnPreview.Click, mnuFilePreview.Click
        ' One handler serves both print and preview; only the print toolbar button and the print
        ' menu item count as printing.
        Dim bPrint As Boolean = (sender Is tlbBtnPrint OrElse sender Is mnuFilePrint)

        dgvGijutsushaKeirekiData.EndEdit()
        ' Yes saves first and stops if saving fails; No goes on without saving.
        If bEdit Then
            If MessageBox.Show(IIf(bPrint, "編集されたデータを保存してから印刷を行いますか？", "編集されたデータを保存してから印刷プレビューを表示しますか？"), _
                               IIf(bPrint, "印刷前データ保存", "印刷プレビュー前データ保存"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                If SaveData() = False Then Exit Sub
            End If
        End If
        ' The root form and the customer are set before PrintPreview is called.
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(bPrint, "*技術者経歴書*", "*技術者経歴書*", False)
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click
        ' Cut is a copy followed by clearing the same cells.
        CopyListCells(dgvGijutsushaKeirekiData)
        ClearListCells(dgvGijutsushaKeirekiData)
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        CopyListCells(dgvGijutsushaKeirekiData)
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        PasteListCells(dgvGijutsushaKeirekiData)
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click
        ClearListCells(dgvGijutsushaKeirekiData)
    End Sub

    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click
        ' bEdit is set only when the helper reports that rows changed.
        If InsertListRows(dgvGijutsushaKeirekiData) Then bEdit = True
    End Sub

    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click
        If AddListRows(dgvGijutsushaKeirekiData) Then bEdit = True
    End Sub

    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click
        If DeleteListRows(dgvGijutsushaKeirekiData) Then bEdit = True
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        dgvGijutsushaKeirekiData.SelectAll()
    End Sub
#End Region

#Region " 一覧表 "
    Private Sub dgvGijutsushaKeirekiData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsushaKeirekiData.CellClick
        Dim sName As String = ""
        Dim sDate As String = ""

        Try
            ' Header clicks have index -1 and are ignored, and only the license button column
            ' opens the input.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            If dgvGijutsushaKeirekiData.Columns(e.ColumnIndex).Name <> CStr(GijutsushaKeirekiColCode.ColLicenseInput) Then Exit Sub
            '法令による免許の名称と取得年月日を入力する
            With dgvGijutsushaKeirekiData.Rows(e.RowIndex)
                ' The current license names and dates are passed to the input. On OK the results
                ' replace both cells, which sets bEdit through CellValueChanged; on cancel nothing
                ' changes.
                If InputLicense(CStr(.Cells(CStr(GijutsushaKeirekiColCode.ColLicenseName)).Value), CStr(.Cells(CStr(GijutsushaKeirekiColCode.ColLicenseDate)).Value), sName, sDate) = DialogResult.OK Then
                    ' When the clicked row is the grid's last row, a row is added first so that
                    ' another row stays below it.
                    If e.RowIndex = dgvGijutsushaKeirekiData.Rows.Count - 1 Then dgvGijutsushaKeirekiData.Rows.Add()
                    dgvGijutsushaKeirekiData(CStr(GijutsushaKeirekiColCode.ColLicenseName), e.RowIndex).Value = sName
                    dgvGijutsushaKeirekiData(CStr(GijutsushaKeirekiColCode.ColLicenseDate), e.RowIndex).Value = sDate
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvGijutsushaKeirekiData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsushaKeirekiData.CellEndEdit
        '年齢は数値だけ
        With dgvGijutsushaKeirekiData(e.ColumnIndex, e.RowIndex)
            ' Any non-numeric age, including an empty cell, becomes "", so the age column holds
            ' only numbers or nothing.
            If dgvGijutsushaKeirekiData.Columns(e.ColumnIndex).Name = CStr(GijutsushaKeirekiColCode.ColAge) AndAlso Not IsNumeric(.Value) Then .Value = ""
        End With
    End Sub

    Private Sub dgvGijutsushaKeirekiData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGijutsushaKeirekiData.CellValueChanged
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub dgvGijutsushaKeirekiData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGijutsushaKeirekiData.KeyDown
        ' The Delete key clears cells the same way as the Delete menu item.
        If e.KeyCode = Keys.Delete Then ClearListCells(dgvGijutsushaKeirekiData)
    End Sub

    Private Sub dgvGijutsushaKeirekiData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGijutsushaKeirekiData.Leave
        EndEditAndLeave(dgvGijutsushaKeirekiData)
    End Sub
#End Region

End Class
