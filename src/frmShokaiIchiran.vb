Option Strict Off
Option Explicit On

''' <summary>
''' 役員等の氏名一覧（申請先コード 10）：役員等の氏名、フリガナ、生年月日、性別の一覧。
''' 行は t10_SHOKAI_ICHIRAN_SUB に 1 行 1 レコードで保存する。frmYakuNameIchiran（役員等氏名一覧表）にならう。
''' </summary>
Partial Public Class frmShokaiIchiran
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Set through SetCustID before the form is shown; Load passes it to the date conversion,
    ''' SaveData stores the rows under it, and printing and the applicant button also receive it.
    ''' </summary>
    Private CustID As Long              '顧客ID
    ''' <summary>
    ''' AddShokuin uses it to decide whether Bunrui(8) also marks an officer: when it is 22 only
    ''' Bunrui(2) and Bunrui(12) count.
    ''' </summary>
    Private PrefCode As Long            '申請先コード
    ''' <summary>
    ''' Filled by GetColCode; each code becomes a column whose Name is the code as text, which every
    ''' cell lookup such as CStr(ShokaiIchiranColCode.ColName) depends on.
    ''' </summary>
    Private ColCode() As Integer        '列コード
    Private MaxColNum As Integer        '列数
    Private DgvWidth As Integer         '一覧表の幅
    ''' <summary>
    ''' True while the grid is being built and filled, so CellValueChanged does not mark the data as
    ''' edited and Resize skips the layout.
    ''' </summary>
    Private bLoad As Boolean            '読込中
    ''' <summary>
    ''' Set by cell changes and successful row operations, cleared only by a successful SaveData;
    ''' closing and printing ask to save while it is set.
    ''' </summary>
    Private bEdit As Boolean            '編集されたか
    Private sDlgTitle As String         'タイトル
    ''' <summary>
    ''' Captured for every cell at the start of an edit, but only read back for the birth date
    ''' column.
    ''' </summary>
    Private sOldDate As String          '編集前の日付
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' The same table name is used for the date conversion, loading and saving, so all three work
    ''' on one table.
    ''' </summary>
    Private Const tblName_SHOKAI_ICHIRAN_SUB As String = "t10_SHOKAI_ICHIRAN_SUB"
    '列コードごとのフィールド名
    Private ReadOnly tFlds() As String = {"Name", "Kana", "Birthday", "Seibetu"}

    ''' <summary>
    ''' Only the designer controls are created here; GetColCode must run before Load, otherwise
    ''' MaxColNum stays 0 and the grid gets no columns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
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

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the first count codes. The array gets count + 1 slots, so with count 4 ColCode(0) to
    ''' ColCode(3) are used and ColCode(4) stays unused.
    ''' </summary>
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            ' MaxColNum is set before copying because InitDgvShokaiIchiranData loops up to it.
            MaxColNum = count
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

#Region " フォーム "
    Private Sub frmShokaiIchiran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bLoad = True
            bEdit = False
            ' The bare title is kept before the file information is appended, so the sheet label
            ' shows it without that suffix.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()
            SetListImages(mnuShokaiIchiran, tlbShokaiIchiran, contMnuShokaiIchiran)
            lblTitle.Text = sDlgTitle
            ' フォームの BindingContext はここで作る（Mono は性別のセルの最初の編集中に作り、一覧表を結び直して
            ' その編集を終えてしまう：一覧は開かず、空の値が確定していた）
            Me.BindingContext = New BindingContext()
            ' Columns must exist before LoadListTable fills them by column name.
            InitDgvShokaiIchiranData()
            Me.WindowState = FormWindowState.Maximized

            ' Runs on the table before it is read, so the grid loads the table as this pass leaves
            ' it.
            Using ced As New ConvertErrorDate
                ced.CustID = CustID
                ced.ConvertDate(tblName_SHOKAI_ICHIRAN_SUB)
            End Using

            ' A failed read only shows a message; the form still opens with an empty grid.
            If LoadListTable(tblName_SHOKAI_ICHIRAN_SUB, dgvShokaiIchiranData, tFlds, 10) = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Cleared before AddShokuin, so officers copied from the staff roster count as an edit
            ' and the user is asked to save them.
            bLoad = False

            'まだ入力がなければ技術職員名簿から作成する
            If GetListLastInputRow(dgvShokaiIchiranData) = 0 Then AddShokuin()

            ' Layout runs after the data is in, using the width computed from the columns.
            LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvShokaiIchiranData, lblTitle, pnlTitleBack, DgvWidth)
            dgvShokaiIchiranData.CurrentCell = Nothing
        Catch ex As Exception
            ' bEdit is cleared before Close so FormClosing does not offer to save a half-loaded
            ' grid.
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmShokaiIchiran_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized form has no useful size, and during loading the layout is done once at the
        ' end of Load.
        If Me.WindowState = FormWindowState.Minimized OrElse bLoad Then Exit Sub
        LayoutListSheet(pnlBase, pnlSheet, pnlShadow, dgvShokaiIchiranData, lblTitle, pnlTitleBack, DgvWidth)
    End Sub

    Private Sub frmShokaiIchiran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Committing the open cell first lets its CellValueChanged set bEdit before the check
        ' below.
        dgvShokaiIchiranData.EndEdit()
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    ' A failed save cancels closing so the edits are not lost; No closes without
                    ' saving.
                    If SaveData() = False Then e.Cancel = True
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    '一覧表の列を作る
    Private Sub InitDgvShokaiIchiranData()
        Dim col As DataGridViewColumn

        InitListGrid(dgvShokaiIchiranData)
        ' One column per code, in ColCode order.
        For i As Integer = 0 To MaxColNum - 1
            If ColCode(i) = ShokaiIchiranColCode.ColSeibetu Then
                '性別
                Dim cmb As New DataGridViewComboBoxColumn
                ' The empty item lets a cell be set back to no value; AddShokuin only writes
                ' values that match the other two items.
                cmb.Items.AddRange("", "男", "女")
                cmb.DisplayStyleForCurrentCellOnly = True
                col = cmb
            Else
                col = New DataGridViewTextBoxColumn
            End If
            With col
                .Name = CStr(ColCode(i))
                .DataPropertyName = CStr(ColCode(i))
                .HeaderText = GetShokaiIchiranColName(ColCode(i))
                .Width = GetShokaiIchiranColWidth(ColCode(i))
                .SortMode = DataGridViewColumnSortMode.NotSortable
                If ColCode(i) = ShokaiIchiranColCode.ColName OrElse ColCode(i) = ShokaiIchiranColCode.ColKana Then
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Else
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            End With
            dgvShokaiIchiranData.Columns.Add(col)
        Next
        ' Computed after all columns are added; LayoutListSheet uses it to size the sheet.
        DgvWidth = GetListGridWidth(dgvShokaiIchiranData)
    End Sub
#End Region

#Region " ボタン "
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    Private Sub btnYakuinSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYakuinSansyo.Click
        ' The user confirms first because AddShokuin overwrites the cells of officers already in
        ' the list.
        If MessageBox.Show("職員名簿に登録されている役員の参照を行います。", "役員参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            AddShokuin()
        End If
    End Sub

    ''' <summary>
    ''' 職員名簿の役員を一覧表に入れる（入力済みの役員はその行を書き直す）。
    ''' 役員は frmYakuNameIchiran と同じく Bunrui(2)・Bunrui(12)（申請先22以外は Bunrui(8)も）に「○」がある職員で、省略した役員は除く。
    ''' </summary>
    Private Sub AddShokuin()
        Dim i As Integer
        Dim iRow As Integer
        Dim sName As String

        Try
            ' Each staff record passes three filters: officer marks, a non-empty name, and no "○"
            ' in Bunrui(9) with an empty Bunrui(10).
            For i = 0 To UBound(ShokuinRec)
                With ShokuinRec(i)
                    If Not (.Bunrui(2) = "○" OrElse .Bunrui(12) = "○" OrElse (PrefCode <> 22 AndAlso .Bunrui(8) = "○")) Then Continue For
                    If Len(Trim(.Namae(0))) <= 0 AndAlso Len(Trim(.Namae(1))) <= 0 Then Continue For
                    If .Bunrui(9) = "○" OrElse Len(.Bunrui(10)) > 0 Then Continue For

                    sName = Trim(Trim(.Namae(0)) & "　" & Trim(.Namae(1)))
                    ' The row is found by the joined name, so the four cells written below replace
                    ' whatever that row held.
                    iRow = FindListRow(dgvShokaiIchiranData, ShokaiIchiranColCode.ColName, sName)
                    dgvShokaiIchiranData(CStr(ShokaiIchiranColCode.ColName), iRow).Value = sName
                    ' Reading is joined with a half-width space, unlike the full-width space in
                    ' the name.
                    dgvShokaiIchiranData(CStr(ShokaiIchiranColCode.ColKana), iRow).Value = Trim(Trim(.Namae(2)) & " " & Trim(.Namae(3)))
                    ' An unreadable birth date leaves the cell as it was instead of clearing it.
                    If IsDate2(.Born) Then
                        dgvShokaiIchiranData(CStr(ShokaiIchiranColCode.ColBirthDay), iRow).Value = ConvertToDateFromNumShort(.Born)
                    End If
                    If .Seibetu = "男" OrElse .Seibetu = "女" Then
                        dgvShokaiIchiranData(CStr(ShokaiIchiranColCode.ColSeibetu), iRow).Value = .Seibetu
                    End If
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " メニュー "
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click
        ' Commits the cell being edited so its value is part of the save.
        dgvShokaiIchiranData.EndEdit()
        SaveData()
    End Sub

    ''' <summary>
    ''' Returns False and leaves bEdit set when the table cannot be written, which lets closing and
    ''' printing stop.
    ''' </summary>
    Private Function SaveData() As Boolean
        If SaveListTable(tblName_SHOKAI_ICHIRAN_SUB, dgvShokaiIchiranData, tFlds, CustID) = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        bEdit = False
        SaveRegFlag()
        Return True
    End Function

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click, tlbBtnPreview.Click, mnuFilePreview.Click
        ' One handler serves both; only the print button and menu print, the preview ones preview.
        Dim bPrint As Boolean = (sender Is tlbBtnPrint OrElse sender Is mnuFilePrint)

        dgvShokaiIchiranData.EndEdit()
        If bEdit Then
            If MessageBox.Show(IIf(bPrint, "編集されたデータを保存してから印刷を行いますか？", "編集されたデータを保存してから印刷プレビューを表示しますか？"), _
                               IIf(bPrint, "印刷前データ保存", "印刷プレビュー前データ保存"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                ' Answering No still prints or previews; only a failed save stops it.
                If SaveData() = False Then Exit Sub
            End If
        End If
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(bPrint, "*役員等の氏名一覧*", "*役員等の氏名一覧*", False)
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click
        ' Cut is a copy followed by clearing the same cells.
        CopyListCells(dgvShokaiIchiranData)
        ClearListCells(dgvShokaiIchiranData)
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        CopyListCells(dgvShokaiIchiranData)
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        PasteListCells(dgvShokaiIchiranData)
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click
        ClearListCells(dgvShokaiIchiranData)
    End Sub

    Private Sub mnuEditInsertRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnInsertRow.Click, mnuEditInsertRow.Click, contMnuInsertRow.Click
        ' bEdit is set only when the helper reports that rows actually changed.
        If InsertListRows(dgvShokaiIchiranData) Then bEdit = True
    End Sub

    Private Sub mnuEditAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnAddRow.Click, mnuEditAddRow.Click, contMnuAddRow.Click
        If AddListRows(dgvShokaiIchiranData) Then bEdit = True
    End Sub

    Private Sub mnuEditDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDeleteRow.Click, mnuEditDeleteRow.Click, contMnuDeleteRow.Click
        If DeleteListRows(dgvShokaiIchiranData) Then bEdit = True
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        dgvShokaiIchiranData.SelectAll()
    End Sub
#End Region

#Region " 一覧表 "
    Private Sub dgvShokaiIchiranData_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvShokaiIchiranData.CellBeginEdit
        ' Remembered so CellEndEdit can put back the previous birth date when the typed one cannot
        ' be converted.
        sOldDate = CStr(dgvShokaiIchiranData(e.ColumnIndex, e.RowIndex).Value)
    End Sub

    Private Sub dgvShokaiIchiranData_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvShokaiIchiranData.CellEndEdit
        '生年月日は和暦の日付に直す（直せなければ元に戻す）
        With dgvShokaiIchiranData(e.ColumnIndex, e.RowIndex)
            ' Only a non-blank birth date is converted; a blank one stays blank.
            If dgvShokaiIchiranData.Columns(e.ColumnIndex).Name = CStr(ShokaiIchiranColCode.ColBirthDay) AndAlso Len(Trim(CStr(.Value))) > 0 Then
                .Value = ChangeJpDateShort(CStr(.Value))
                ' Conversion gives an empty string for input it cannot read, so the value from
                ' before the edit is restored.
                If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
            End If
        End With
    End Sub

    Private Sub dgvShokaiIchiranData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvShokaiIchiranData.CellDoubleClick
        Try
            ' Header clicks have index -1 and are ignored.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            If dgvShokaiIchiranData.Columns(e.ColumnIndex).Name = CStr(ShokaiIchiranColCode.ColBirthDay) Then
                With dgvShokaiIchiranData(e.ColumnIndex, e.RowIndex)
                    .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
                End With
                ' RefreshEdit shows the picked date in the editing control and EndEdit commits it,
                ' which fires CellValueChanged.
                dgvShokaiIchiranData.RefreshEdit()
                dgvShokaiIchiranData.EndEdit()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvShokaiIchiranData_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvShokaiIchiranData.CellValueChanged
        ' Changes made while loading are not edits by the user.
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub dgvShokaiIchiranData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvShokaiIchiranData.KeyDown
        ' Delete clears the selected cells, as the Delete menu item does.
        If e.KeyCode = Keys.Delete Then ClearListCells(dgvShokaiIchiranData)
    End Sub

    Private Sub dgvShokaiIchiranData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvShokaiIchiranData.Leave
        EndEditAndLeave(dgvShokaiIchiranData)
    End Sub
#End Region

End Class
