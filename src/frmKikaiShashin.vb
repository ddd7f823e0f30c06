Option Strict Off
Option Explicit On

''' <summary>
''' 建設機械の写真。建設機械の保有状況一覧表（t99_KIKAIICHIRAN_SUB）の行ごとに、写真の提出・撮影年月日・
''' 車両番号等を入力する。他の列は一覧表の内容を表示するだけ。
''' </summary>
Public Class frmKikaiShashin

    ''' <summary>
    ''' Customer ID, used only when handing off to printing and to the list-entry screen.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' Selects the column headers and widths and the row filter. Values 100 to 109 also set
    ''' bMinister.
    ''' </summary>
    Private PrefCode As Long
    ' 0 = 建設機械、1 = 大型ダンプ車（PrefCode 33 のみ）
    Private ShowType As Integer
    ''' <summary>
    ''' Column codes in display order, filled by GetColCode. Each code becomes one grid column whose
    ''' Name is the code as text.
    ''' </summary>
    Private ColCode() As Integer
    ''' <summary>
    ''' Number of valid entries in ColCode. The column-building loop stops at this count.
    ''' </summary>
    Private MaxColNum As Integer
    ''' <summary>
    ''' Pixel width the sheet must fit: the row header, all visible columns and a 20-pixel
    ''' allowance.
    ''' </summary>
    Private DgvWidth As Integer
    ''' <summary>
    ''' Last panel scroll position. A date chosen in the picker restores the view from this value.
    ''' </summary>
    Private CurrentPoint As System.Drawing.Point
    ''' <summary>
    ''' True while the form loads rows, so that filling cells is not counted as user editing.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Set by any cell value change after loading. Cleared by a successful save or by choosing not
    ''' to save.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' Passed to PrintPreview. True only when PrefCode is between 100 and 109.
    ''' </summary>
    Private bMinister As Boolean
    ''' <summary>
    ''' Caption before the file info is appended. It is reused as the sheet title and the print
    ''' header.
    ''' </summary>
    Private sDlgTitle As String
    ' 旧撮影年月日
    Private sOldDate As String

    ''' <summary>
    ''' Source table for both reading and writing. Rows are matched on vno and limited to disabled =
    ''' 0.
    ''' </summary>
    Private Const tblName_KIKAIICHIRAN_SUB As String = "t99_KIKAIICHIRAN_SUB"
    Private Const tFld_No As String = "No"
    Private Const tFld_MachineType As String = "MachineType"
    Private Const tFld_MachineTypeStr As String = "MachineTypeStr"
    Private Const tFld_Maker As String = "Maker"
    Private Const tFld_Model As String = "Model"
    Private Const tFld_SerialNum As String = "SerialNum"
    Private Const tFld_Biko As String = "Biko"
    Private Const tFld_MaxLoad As String = "MaxLoad"
    Private Const tFld_CarWeight As String = "CarWeight"
    Private Const tFld_TakePicDate As String = "TakePicDate"
    Private Const tFld_MachineNum As String = "MachineNum"
    Private Const tFld_CheckSubmitPic As String = "CheckSubmitPic"

    ''' <summary>
    ''' SetCustID, SetPrefCode, SetShowType and GetColCode must all be called before the form is
    ''' shown, because Load reads all of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "プロパティー"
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

    Public WriteOnly Property SetShowType() As Integer
        Set(ByVal Value As Integer)
            ShowType = Value
        End Set
    End Property

    '一覧表の列コードを取得
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            ' A count larger than the passed array throws inside the loop. The Catch discards that
            ' error and leaves ColCode partly filled.
            MaxColNum = count
            ' ReDim uses an upper bound, so this holds count + 1 slots. Only indices 0 to count -
            ' 1 are read anywhere.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "フォーム"
    Private Sub frmKikaiShashin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Raised before any cell is filled. Every CellValueChanged during the data load
            ' therefore leaves bEdit False.
            bLoad = True
            bEdit = False
            ' Only the lower and upper limits matter here. For example, 105 gives True and 110
            ' gives False.
            Select Case PrefCode
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            ' Limits the design size to the work area so the form is not larger than the screen
            ' before it is maximized.
            With Screen.PrimaryScreen.WorkingArea
                If Me.Width > .Width Then Me.Width = .Width
                If Me.Height > .Height Then Me.Height = .Height
            End With
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            ' Builds the grid before loading, because LoadKikaiShashinData creates cells from the
            ' grid's columns.
            InitMnu()
            InitPnlSheet()

            ' A failed read only shows a warning. The form stays open with an empty or partial
            ' grid.
            If Not LoadKikaiShashinData() Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", _
                              MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Clears the selection so that no cell starts highlighted or ready to edit.
            dgvKikaiShashinData.CurrentCell = Nothing
            bLoad = False
        Catch ex As Exception
            ' Edit tracking is turned back on even when loading throws part way through.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub frmKikaiShashin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim nRetCode As DialogResult
        ' Commits any cell still being edited first, so its CellValueChanged can set bEdit before
        ' the check below.
        dgvKikaiShashinData.EndEdit()
        If bEdit Then
            nRetCode = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If nRetCode = DialogResult.Yes Then
                ' A failed save cancels the close so the edits are not lost. Cancel also keeps the
                ' form open, and No closes without saving.
                If Not SaveData() Then e.Cancel = True
            ElseIf nRetCode = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        ' AutoScrollPosition reads as negative offsets. They are stored as read and negated when
        ' restored.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub InitMnu()
        Try
            ' Each menu item and its toolbar twin get the same image. A missing image list is
            ' swallowed by the Catch.
            With frmIcon.imglstMain256
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitPnlSheet()
        Dim iSheetWidth As Integer = pnlSheet.Width

        ' Sets DgvWidth, which the sizing below depends on.
        InitDgvKikaiShashinData()

        pnlBase.Dock = DockStyle.Fill
        ' Maximized first, so that the docked pnlBase has its final width before the sheet is
        ' centered against it.
        Me.WindowState = FormWindowState.Maximized
        ' Kept off while the sheet moves and switched on at the end, so the scroll range reflects
        ' the final layout.
        pnlBase.AutoScroll = False

        With pnlSheet
            '表の幅に合わせてシートの幅を調整し、表・ボタン・シートを中央に置く
            If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40
            ' Example: DgvWidth 900 on an 800-wide sheet widens the sheet to 940. The grid then
            ' sits at (940 - 900) \ 2 = 20.
            dgvKikaiShashinData.Width = DgvWidth
            dgvKikaiShashinData.Left = (.Width - DgvWidth) \ 2
            btnMakeKikaiIchiran.Left = (.Width - btnMakeKikaiIchiran.Width) \ 2
            ' Centers only when at least 20 pixels remain on each side. A 1200-wide base with a
            ' 940-wide sheet gives (1200 - 940) \ 2 = 130, and anything 980 or narrower gives 20.
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 20
            ' The shadow copies the sheet size and sits 10 pixels right and below it. It must
            ' follow the sheet's final size and position.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centered within the sheet, or pinned at 20 when it is wider than the
            ' sheet. Its backing panel is offset by 5 pixels.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub

    Private Sub InitDgvKikaiShashinData()
        Try
            With dgvKikaiShashinData
                ' Columns are defined by hand from ColCode. Cells are filled row by row in
                ' LoadKikaiShashinData.
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 50
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 30
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Column index c in Load and Save matches ColCode order, because every code is
                ' added, including hidden ones.
                For i As Integer = 0 To MaxColNum - 1
                    Dim col As DataGridViewColumn
                    If ColCode(i) = KikaiShashinColCode.ColCheckSubmitPic Then
                        '写真を提出する
                        col = New DataGridViewCheckBoxColumn With {.TrueValue = "1", .FalseValue = "2"}
                    Else
                        col = New DataGridViewTextBoxColumn
                        col.SortMode = DataGridViewColumnSortMode.NotSortable
                        col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        '撮影年月日・車両番号等以外は一覧表の内容を表示するだけ
                        col.ReadOnly = Not (ColCode(i) = KikaiShashinColCode.ColTakePicDate OrElse ColCode(i) = KikaiShashinColCode.ColMachineNum)
                    End If
                    ' The code as text. Load and Save use CInt on it to choose which field each
                    ' cell maps to.
                    col.Name = CStr(ColCode(i))
                    col.HeaderText = GetKikaiShashinColName(ColCode(i), PrefCode)
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' A width of 0 or less hides the column but keeps it in the grid, so column
                    ' indices still line up with ColCode.
                    If GetKikaiShashinColWidth(ColCode(i), PrefCode) > 0 Then
                        col.Width = GetKikaiShashinColWidth(ColCode(i), PrefCode)
                    Else
                        col.Visible = False
                    End If
                    .Columns.Add(col)
                Next

                ' Example: visible widths 100 and 200 plus one hidden column give 30 + 300 + 20 =
                ' 350.
                DgvWidth = .RowHeadersWidth
                For i As Integer = 0 To .Columns.Count - 1
                    If .Columns(i).Visible Then DgvWidth = DgvWidth + .Columns(i).Width
                Next
                DgvWidth = DgvWidth + 20
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "データ"
    '一覧表の行を読み込む（PrefCode 33 は大型ダンプ車とそれ以外を分けて表示する）
    Private Function LoadKikaiShashinData() As Boolean
        Dim rs As ADODB.Recordset
        Dim myRow As DataGridViewRow
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            ' Repeats while the lock call returns 0 or less, asking each time. Declining unlocks
            ' and reports failure without opening the database.
            Do While LockPrefCustomMDB() <= 0
                If MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", _
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            Loop
            ' A failed open releases the lock it just took before returning False.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            rs = New ADODB.Recordset
            ' Read-only and ordered by vno, so grid rows appear in vno order.
            rs.Open("SELECT * FROM " & tblName_KIKAIICHIRAN_SUB & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno", _
                    CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Do Until rs.EOF
                ' For PrefCode 33, a row is skipped when "MachineType is 5" differs from "ShowType
                ' is 1". With ShowType 1 only MachineType 5 rows remain, and with ShowType 0 all
                ' others remain. A null type counts as 0.
                If PrefCode = 33 AndAlso ((CInt(FieldText(rs, tFld_MachineType, "0")) = 5) <> (ShowType = 1)) Then
                    rs.MoveNext()
                    Continue Do
                End If
                myRow = New DataGridViewRow
                myRow.CreateCells(dgvKikaiShashinData)
                ' vno is kept in the Tag. SaveKikaiShashinData uses it to find the database record
                ' that belongs to this row.
                myRow.Tag = rs.Fields("vno").Value
                For c As Integer = 0 To dgvKikaiShashinData.Columns.Count - 1
                    With myRow.Cells(c)
                        ' Codes with no Case leave the cell empty.
                        Select Case CInt(dgvKikaiShashinData.Columns(c).Name)
                            Case KikaiShashinColCode.ColNo
                                .Value = CStr(rs.Fields("vno").Value)
                            Case KikaiShashinColCode.ColCheckSubmitPic
                                ' Anything other than "1", including null, shows as unchecked "2".
                                .Value = If(FieldText(rs, tFld_CheckSubmitPic, "") = "1", "1", "2")
                            Case KikaiShashinColCode.ColTakePicDate
                                ' A null date leaves the cell empty, which the save turns back
                                ' into DBNull.
                                If Not IsDBNull(rs.Fields(tFld_TakePicDate).Value) Then
                                    .Value = ConvertToDateFromNumShort(CStr(rs.Fields(tFld_TakePicDate).Value))
                                End If
                            Case KikaiShashinColCode.ColMachineNum
                                .Value = FieldText(rs, tFld_MachineNum, "")
                            Case KikaiShashinColCode.ColMachineType
                                .Value = FieldText(rs, tFld_MachineTypeStr, "")
                            Case KikaiShashinColCode.ColMaker
                                .Value = FieldText(rs, tFld_Maker, "")
                            Case KikaiShashinColCode.ColModel
                                .Value = FieldText(rs, tFld_Model, "")
                            Case KikaiShashinColCode.ColSerialNum
                                .Value = FieldText(rs, tFld_SerialNum, "")
                            Case KikaiShashinColCode.ColBiko
                                .Value = FieldText(rs, tFld_Biko, "")
                            Case KikaiShashinColCode.ColMaxLoad
                                .Value = FieldText(rs, tFld_MaxLoad, "")
                            Case KikaiShashinColCode.ColCarWeight
                                .Value = FieldText(rs, tFld_CarWeight, "")
                        End Select
                        ' Stored text uses LF line breaks. They are widened to CR LF so the
                        ' wrapping cells display them as line breaks.
                        If .Value IsNot Nothing AndAlso .Value.ToString.IndexOf(vbLf) >= 0 Then
                            .Value = Replace(.Value.ToString, vbLf, vbNewLine)
                        End If
                    End With
                Next
                dgvKikaiShashinData.Rows.Add(myRow)
                rs.MoveNext()
            Loop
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

    Private Function FieldText(ByVal rs As ADODB.Recordset, ByVal tFldName As String, ByVal sNull As String) As String
        ' A null field returns the caller's default. Any other value is converted with CStr.
        If IsDBNull(rs.Fields(tFldName).Value) Then Return sNull
        Return CStr(rs.Fields(tFldName).Value)
    End Function

    '写真の提出・撮影年月日・車両番号等を一覧表の同じ行（vno）に書き戻す
    Private Function SaveKikaiShashinData() As Boolean
        Dim rs As ADODB.Recordset
        ' Keyed by vno as text. A duplicate Tag overwrites the earlier row rather than throwing.
        Dim rowByVno As New Dictionary(Of String, DataGridViewRow)
        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath
            Do While LockPrefCustomMDB() <= 0
                If MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ保存", _
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            Loop
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Records whose vno is not in the grid are left untouched. This includes PrefCode 33
            ' rows filtered out by ShowType.
            For Each row As DataGridViewRow In dgvKikaiShashinData.Rows
                rowByVno(CStr(row.Tag)) = row
            Next
            rs = New ADODB.Recordset
            ' Reopens the same filtered query, this time with optimistic locking so that records
            ' can be updated in place.
            rs.Open("SELECT * FROM " & tblName_KIKAIICHIRAN_SUB & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno", _
                    CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Do Until rs.EOF
                If rowByVno.ContainsKey(CStr(rs.Fields("vno").Value)) Then
                    With rowByVno(CStr(rs.Fields("vno").Value))
                        For c As Integer = 0 To dgvKikaiShashinData.Columns.Count - 1
                            ' Trim with CStr turns an empty cell into "", so blank dates and
                            ' numbers are written as empty or null.
                            Dim strText As String = Trim(CStr(.Cells(c).Value))
                            Select Case CInt(dgvKikaiShashinData.Columns(c).Name)
                                Case KikaiShashinColCode.ColCheckSubmitPic
                                    ' Any value other than "1" saves as 2. A cell that was never
                                    ' set therefore saves as unchecked.
                                    rs.Update(tFld_CheckSubmitPic, If(strText = "1", 1, 2))
                                Case KikaiShashinColCode.ColTakePicDate
                                    ' Text that is not a valid date, including "", clears the
                                    ' stored date to DBNull.
                                    If IsDate2(strText) Then
                                        rs.Update(tFld_TakePicDate, CDate2(strText))
                                    Else
                                        rs.Update(tFld_TakePicDate, DBNull.Value)
                                    End If
                                Case KikaiShashinColCode.ColMachineNum
                                    ' Turns the CR LF added at load back into LF before storing.
                                    rs.Update(tFld_MachineNum, Replace(strText, vbCrLf, vbLf))
                            End Select
                        Next
                    End With
                    ' Every matched record gets a fresh timestamp, even when none of its cells
                    ' changed.
                    rs.Update("RecordUpdate", Now)
                End If
                rs.MoveNext()
            Loop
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

    Private Function SaveData() As Boolean
        ' On failure bEdit stays True, so a later close still asks about saving.
        If SaveKikaiShashinData() = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        bEdit = False
        SaveRegFlag()
        Return True
    End Function
#End Region

#Region "メニュー・ボタン"
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' Commits the current cell edit so that it is included in the save.
        dgvKikaiShashinData.EndEdit()
        SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click, _
                                                                                                   mnuFilePreview.Click, tlbBtnPreview.Click
        ' A single handler serves print and preview. The sender alone decides which one runs.
        Dim bPrint As Boolean = (sender Is mnuFilePrint OrElse sender Is tlbBtnPrint)
        dgvKikaiShashinData.EndEdit()
        ' Answering No prints the unsaved grid contents and leaves bEdit True.
        If bEdit Then
            If MessageBox.Show("編集されたデータを保存してから" & If(bPrint, "印刷を行いますか？", "印刷プレビューを表示しますか？"), _
                               If(bPrint, "印刷前データ保存", "印刷プレビュー前データ保存"), _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            End If
        End If

        ' Shared print state must be set before PrintPreview is called.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(bPrint, "*" & sDlgTitle & "*", "*" & sDlgTitle & "*", bMinister)
    End Sub

    Private Sub btnMakeKikaiIchiran_Click(sender As System.Object, e As System.EventArgs) Handles btnMakeKikaiIchiran.Click
        Dim sKikaiIchiran As String = GetPaperName(7)
        dgvKikaiShashinData.EndEdit()
        If bEdit Then
            Dim res As DialogResult = MessageBox.Show("編集されたデータを保存してから" & sKikaiIchiran & "の入力画面を開きますか？　", sKikaiIchiran & "の作成", _
                                                      MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If res = DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            Else
                ' Declining clears bEdit so the Close below does not ask about saving a second
                ' time.
                bEdit = False
            End If
        End If
        ' Close runs FormClosing. With bEdit now False it does not cancel, and the next screen
        ' opens after this form is gone.
        Me.Close()
        Me.Hide()

        MakeKikaiIchiran(CustID, PrefCode, sKikaiIchiran)
    End Sub
#End Region

#Region "データグリッドビュー"
    Private Sub dgvKikaiShashinData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKikaiShashinData.CellBeginEdit
        ' Captured for every column, but used only when a date edit fails to normalize.
        sOldDate = CStr(dgvKikaiShashinData(e.ColumnIndex, e.RowIndex).Value)
        BeginEditCheckCell(dgvKikaiShashinData, e)
    End Sub

    Private Sub dgvKikaiShashinData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiShashinData.CellEndEdit
        With dgvKikaiShashinData(e.ColumnIndex, e.RowIndex)
            ' Only non-empty date text is normalized. Clearing the cell keeps it empty, and that
            ' empty value saves as null.
            If dgvKikaiShashinData.Columns(e.ColumnIndex).Name = CStr(KikaiShashinColCode.ColTakePicDate) AndAlso Len(CStr(.Value)) > 0 Then
                .Value = ChangeJpDateShort(CStr(.Value))
                ' Input that normalizes to an empty string reverts to the value the cell held
                ' before editing.
                If Len(CStr(.Value)) <= 0 Then .Value = sOldDate
            End If
        End With
    End Sub

    Private Sub dgvKikaiShashinData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiShashinData.CellDoubleClick
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        If dgvKikaiShashinData.Columns(e.ColumnIndex).Name = CStr(KikaiShashinColCode.ColTakePicDate) Then
            With dgvKikaiShashinData(e.ColumnIndex, e.RowIndex)
                ' Opens the date picker seeded with the current value. The chosen date is
                ' normalized the same way as typed input.
                .Value = ChangeJpDateShort(SelectDate(CStr(.Value), 0, 0, 0, False))
            End With
            ' Pushes the new value into any open editor and commits it, so CellValueChanged marks
            ' the edit.
            dgvKikaiShashinData.RefreshEdit()
            dgvKikaiShashinData.EndEdit()
            ' Restores the panel scroll, which the picker dialog may have moved.
            pnlBase.AutoScrollPosition = New Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        End If
    End Sub

    Private Sub dgvKikaiShashinData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiShashinData.CellValueChanged
        'チェックボックスは "1"/"2" で持つ（Mono は True/False で確定する）
        KeepCellValue(dgvKikaiShashinData, e)
        ' Changes made while rows are being added during loading are not counted as edits.
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub dgvKikaiShashinData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKikaiShashinData.CurrentCellDirtyStateChanged
        'チェックボックスは押した時に値を確定する
        If TypeOf dgvKikaiShashinData.CurrentCell Is DataGridViewCheckBoxCell Then dgvKikaiShashinData.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvKikaiShashinData_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiShashinData.CellContentClick
        'チェックボックスは押した時に値を確定する（Mono は CurrentCellDirtyStateChanged を起こさない）
        If e.RowIndex >= 0 AndAlso TypeOf dgvKikaiShashinData(e.ColumnIndex, e.RowIndex) Is DataGridViewCheckBoxCell Then dgvKikaiShashinData.EndEdit()
    End Sub

    Private Sub dgvKikaiShashinData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKikaiShashinData.CellPainting
        'チェックボックスは値（"1"/"2"）から描く
        PaintCheckCell(dgvKikaiShashinData, e)
    End Sub
#End Region

End Class
