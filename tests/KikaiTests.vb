Imports System.IO
Imports System.Drawing
Imports System.Linq

' 建設機械の保有状況一覧表 (+ ISO dialog, lease papers), 建設機械の写真 and the ISO9001/14001 lists, opened
' through their starters as the menu opens them and driven with PaperDriver.
Public Class KikaiTests

    Private Const ListName As String = "建設機械の保有状況一覧表"

    ' The sample company's work file: a paper with no saved header takes it from there (and counts as edited).
    Public Sub New()
        Assert.True(StartTests.LoadSampleWorkFile())
    End Sub

    Private Shared Function PrintLog(ByVal env As TestEnv) As String
        Dim sFile As String = Path.Combine(env.DataFolder, "print.log")
        Return If(File.Exists(sFile), File.ReadAllText(sFile), "")
    End Function

    ' A machine row written as the list saves it.
    Private Shared Sub AddMachine(ByVal MachineType As Integer, ByVal ShoyuLease As Integer, ByVal LeaseStart As Object, ByVal LeaseEnd As Object)
        Dim rs As ADODB.Recordset = NewRow("t99_KIKAIICHIRAN_SUB")
        rs.Update("vno", 1)
        rs.Update("MachineType", MachineType)
        rs.Update("ShoyuLease", ShoyuLease)
        rs.Update("LeaseStart", If(LeaseStart, DBNull.Value))
        rs.Update("LeaseEnd", If(LeaseEnd, DBNull.Value))
        rs.Close()
        CloseDBPrefCustom()
    End Sub

    Private Shared Function NewRow(ByVal sTable As String) As ADODB.Recordset
        OpenDBPrefCustom()
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM " & sTable & MakeWHERESection(DataFileIDStr), CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Update("disabled", 0)
        rs.Update("DataFileIDStr_KY", DataFileIDStr)
        Return rs
    End Function

    ' Picks the n-th entry of a combo cell the way the user does.
    Private Shared Sub Choose(ByVal g As DataGridView, ByVal col As String, ByVal row As Integer, ByVal n As Integer)
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        CType(g.EditingControl, ComboBox).SelectedIndex = n
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
    End Sub

    ' The list takes machines (type, maker, lease/own, dates), saves, reopens with them and greys the
    ' dates the lease/own choice rules out; the list and (for 12) the lease papers reach the print program.
    <Theory>
    <InlineData(27, 1)>
    <InlineData(33, 1)>
    <InlineData(12, 3)>
    Public Sub MachineListKeepsItsMachinesAndPrints(ByVal PrefCode As Integer, ByVal nPrints As Integer)
        Using env As New TestEnv()
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    f.txtCorpName.Text = "機械建設"
                    Choose(g, "1", 0, 1) : Choose(g, "5", 0, 2)
                    g("2", 0).Value = "コマツ" : g("3", 0).Value = "PC200" : g("4", 0).Value = "12345"
                    g("7", 0).Value = "R05/04/01" : g("8", 0).Value = "R08/03/31"
                    Choose(g, "1", 1, 2) : Choose(g, "5", 1, 1)
                    g("6", 1).Value = "R02/01/10"
                    f.tlbBtnSave.PerformClick()
                    For Each btn As Object In {f.tlbBtnPreview, f.btnPreviewMoshidesyo, f.btnPreviewSeiyakusyo}
                        btn.PerformClick()
                        PaperDriver.WaitPrintLog(env, f)
                    Next
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, PrefCode, ListName))

            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    Assert.Equal("機械建設", f.txtCorpName.Text)
                    Assert.Equal({"1", "コマツ", "PC200", "12345", "2", "R05/04/01", "R08/03/31"},
                                 {"1", "2", "3", "4", "5", "7", "8"}.Select(Function(c) CStr(g(c, 0).Value)))
                    Assert.Equal({"2", "1", "R02/01/10"}, {"1", "5", "6"}.Select(Function(c) CStr(g(c, 1).Value)))
                    Assert.Equal(SystemColors.AppWorkspace, g("6", 0).Style.BackColor)
                    Assert.Equal(SystemColors.AppWorkspace, g("7", 1).Style.BackColor)
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, PrefCode, ListName))

            Dim sLog As String = PrintLog(env)
            Assert.Equal(nPrints, sLog.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length)
            Assert.Contains("1#*建設機械*保有状況*#*保有*建設機械*#0#0", sLog)
            If nPrints > 1 Then
                Assert.Contains("#*リース契約に関する申出書*#*リース契約に関する申出書*#0#0", sLog)
                Assert.Contains("#*誓約書*リース*#*リース*誓約書*#0#0", sLog)
            End If
        End Using
    End Sub

    ' The photo sheet opens from the list (saving its edits), keeps a photo mark, date and vehicle number
    ' on the machine's row, prints, and goes back to the list.
    <Fact>
    Public Sub PhotoSheetKeepsDateAndNumberAndGoesBack()
        Using env As New TestEnv()
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    f.dgvKikaiIchiranData("2", 0).Value = "コマツ"
                    f.btnMakeKikaiShashin.PerformClick()
                End Sub).Answer(DialogResult.Yes).On(Of frmKikaiShashin)(
                Sub(s)
                    Dim g = s.dgvKikaiShashinData
                    Assert.Equal("コマツ", g(CStr(KikaiShashinColCode.ColMaker), 0).Value)
                    g(CStr(KikaiShashinColCode.ColCheckSubmitPic), 0).Value = "1"
                    g(CStr(KikaiShashinColCode.ColTakePicDate), 0).Value = "R05/06/01"
                    g(CStr(KikaiShashinColCode.ColMachineNum), 0).Value = "札幌100あ1234"
                    s.tlbBtnSave.PerformClick()
                    s.tlbBtnPreview.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, s)
                    s.btnMakeKikaiIchiran.PerformClick()
                End Sub).On(Of frmKikaiIchiran)(Sub(f) f.Close()).Run(Sub() MakeKikaiIchiran(1, 106, ListName))

            Dim got As IEnumerable(Of String) = Nothing
            Call New PaperDriver().On(Of frmKikaiShashin)(
                Sub(s)
                    got = {KikaiShashinColCode.ColCheckSubmitPic, KikaiShashinColCode.ColTakePicDate, KikaiShashinColCode.ColMachineNum, KikaiShashinColCode.ColMaker}.Select(Function(c) CStr(s.dgvKikaiShashinData(CStr(c), 0).Value)).ToArray()
                    s.Close()
                End Sub).Run(Sub() OpenPaper(10601, 106, 1))
            Assert.Equal({"1", "R05/06/01", "札幌100あ1234", "コマツ"}, got)
            Assert.Equal("1#*建設機械の写真*#*建設機械の写真*#0#1", sPrint)
        End Using
    End Sub

    ' A photo mark saved as 1 is ticked after reopening: a click takes it off (2), the next puts it back
    ' (1), and the sheet saves what the clicks left.
    <Fact>
    Public Sub PhotoSheetClickTogglesTheSavedMark()
        Using env As New TestEnv()
            Dim rs As ADODB.Recordset = NewRow("t99_KIKAIICHIRAN_SUB")
            rs.Update("vno", 1)
            rs.Update("CheckSubmitPic", 1)
            rs.Close()
            CloseDBPrefCustom()
            Dim col As String = CStr(KikaiShashinColCode.ColCheckSubmitPic)
            Dim got As New List(Of String)
            Call New PaperDriver().On(Of frmKikaiShashin)(
                Sub(s)
                    For i As Integer = 1 To 3
                        PaperDriver.ClickCheckCell(s.dgvKikaiShashinData, col, 0)
                        got.Add(CStr(s.dgvKikaiShashinData(col, 0).Value))
                    Next
                    s.tlbBtnSave.PerformClick()
                    s.Close()
                End Sub).Run(Sub() OpenPaper(10601, 106, 1))
            Call New PaperDriver().On(Of frmKikaiShashin)(
                Sub(s)
                    got.Add(CStr(s.dgvKikaiShashinData(col, 0).Value))
                    s.Close()
                End Sub).Run(Sub() OpenPaper(10601, 106, 1))
            Assert.Equal({"2", "1", "2", "2"}, got)
        End Using
    End Sub

    ' The ISO dialog's entries (a start date filling the end three years on, a pasted multi-line cell)
    ' are saved with the list.
    <Fact>
    Public Sub IsoDialogEntriesAreSavedWithTheList()
        Using env As New TestEnv()
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f) f.btnInputISOData.PerformClick()).On(Of frmKikaiIchiranISO)(
                Sub(d)
                    Dim g = d.dgvKikaiIchiranISOData
                    g("ColNinsho", 0).Value = "JQA"
                    PaperDriver.TypeInto(g, "ColValidStart", 0, "R05/04/01")
                    Clipboard.SetText("""本社" & vbLf & "工場""")
                    g.Focus()
                    g.CurrentCell = g("ColOffice", 0)
                    d.contMnuPaste.PerformClick()
                    d.btnOK.PerformClick()
                End Sub).On(Of frmKikaiIchiran)(
                Sub(f)
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, 109, ListName))
            gKikaiIchiranISORec = Nothing

            Call New PaperDriver().On(Of frmKikaiIchiran)(Sub(f) f.Close()).Run(Sub() MakeKikaiIchiran(1, 109, ListName))
            Assert.Equal("JQA", gKikaiIchiranISORec.sISO9001_Ninsho)
            Assert.Equal("本社" & vbCrLf & "工場", gKikaiIchiranISORec.sISO9001_Office)
            Assert.Equal(New Date(2023, 4, 1), gKikaiIchiranISORec.dISO9001_ValidStart)
            Assert.Equal(New Date(2026, 3, 31), gKikaiIchiranISORec.dISO9001_ValidEnd)
        End Using
    End Sub

    ' Each ISO list keeps its own rows (ISO9001 and ISO14001 tables) and prints.
    <Theory>
    <InlineData(10501, 10502)>
    <InlineData(10502, 10501)>
    Public Sub IsoListKeepsItsRows(ByVal PaperNo As Integer, ByVal OtherPaperNo As Integer)
        Using env As New TestEnv()
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmISOIchiran)(
                Sub(f)
                    Dim g = f.dgvISOIchiranData
                    g("1", 0).Value = "本店" : g("2", 0).Value = "本社" : g("3", 0).Value = "土木" : g("4", 0).Value = "JQA-1"
                    g("7", 0).Value = "R05/04/01" : g("8", 0).Value = "R08/03/31" : g("9", 0).Value = "JQA"
                    f.tlbBtnSave.PerformClick()
                    f.tlbBtnPreview.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, f)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 105, 1))

            Dim rows As New Dictionary(Of Integer, String())
            Call New PaperDriver().On(Of frmISOIchiran)(
                Sub(f)
                    rows(PaperNo) = {"1", "2", "3", "4", "7", "8", "9"}.Select(Function(c) CStr(f.dgvISOIchiranData(c, 0).Value) & "").ToArray()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 105, 1))
            Call New PaperDriver().On(Of frmISOIchiran)(
                Sub(f)
                    rows(OtherPaperNo) = {"1", "2", "3", "4", "7", "8", "9"}.Select(Function(c) CStr(f.dgvISOIchiranData(c, 0).Value) & "").ToArray()
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(OtherPaperNo, 105, 1))
            Assert.Equal({"本店", "本社", "土木", "JQA-1", "R05/04/01", "R08/03/31", "JQA"}, rows(PaperNo))
            Assert.Equal({"", "", "", "", "", "", ""}, rows(OtherPaperNo))
            Assert.Equal("1#*取得状況一覧表*#*取得状況一覧表*#0#1", sPrint)
        End Using
    End Sub

    ' Rows whose lease ends less than 1 year 7 months after the review date (or that start after it or
    ' end before it) are listed under the promise; owned machines are not.
    <Theory>
    <InlineData(2, "2022/04/01", "2024/10/30", "（上記の  行目）")>
    <InlineData(2, "2022/04/01", "2024/10/29", "（上記の 1 行目）")>
    <InlineData(2, "2023/04/01", "2026/03/31", "（上記の 1 行目）")>
    <InlineData(2, "2021/04/01", "2023/03/30", "（上記の 1 行目）")>
    <InlineData(1, "2022/04/01", "2023/03/30", "（上記の  行目）")>
    Public Sub LeaseEndingBefore19MonthsIsListed(ByVal ShoyuLease As Integer, ByVal sStart As String, ByVal sEnd As String, ByVal expected As String)
        Using env As New TestEnv()
            Dim rs As ADODB.Recordset = NewRow("t99_KIKAIICHIRAN_MAIN")
            rs.Update("ReviewDate", New Date(2023, 3, 31))
            rs.Close()
            AddMachine(1, ShoyuLease, CDate(sStart), CDate(sEnd))
            Dim sLabel As String = ""
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    sLabel = f.lblIchiranNum.Text
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, 27, ListName))
            Assert.Equal(expected, sLabel)
        End Using
    End Sub

    ' A machine's type and its lease/own choice grey (and lock) the cells that do not apply to it.
    <Theory>
    <InlineData(33, 5, 1, "45", False)>
    <InlineData(33, 5, 1, "4", True)>
    <InlineData(33, 1, 1, "45", True)>
    <InlineData(33, 1, 1, "4", False)>
    <InlineData(27, 1, 2, "6", True)>
    <InlineData(27, 1, 2, "7", False)>
    <InlineData(27, 1, 1, "6", False)>
    <InlineData(27, 1, 1, "8", True)>
    Public Sub TypeAndLeaseGreyTheCellsThatDoNotApply(ByVal PrefCode As Integer, ByVal MachineType As Integer, ByVal ShoyuLease As Integer, ByVal col As String, ByVal bGrey As Boolean)
        Using env As New TestEnv()
            AddMachine(MachineType, ShoyuLease, Nothing, Nothing)
            Dim bGreyed, bEditable As Boolean
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    bGreyed = (g(col, 0).Style.BackColor = SystemColors.AppWorkspace)
                    g.CurrentCell = g(col, 0)
                    bEditable = g.BeginEdit(True)
                    g.CancelEdit()
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() MakeKikaiIchiran(1, PrefCode, ListName))
            Assert.Equal(bGrey, bGreyed)
            Assert.Equal(Not bGrey, bEditable)
        End Using
    End Sub

    ' A machine type and lease/own picked on a row loaded from the file are kept as their values, grey
    ' the cells that do not apply, are saved as the values and can be picked again after reopening.
    <Fact>
    Public Sub ComboPickOnALoadedRowIsKeptAndSaved()
        Using env As New TestEnv()
            AddMachine(1, 1, Nothing, Nothing)
            Dim got As Object() = Nothing
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    PaperDriver.PickCombo(g, "1", 0, "大型ダンプ車")
                    PaperDriver.PickCombo(g, "5", 0, "リース")
                    got = {g("1", 0).Value, g("5", 0).Value, g("45", 0).Style.BackColor = SystemColors.AppWorkspace}
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, 33, ListName))
            Assert.Equal({CObj(5), CObj(2), CObj(False)}, got)
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    got = {g("1", 0).Value, g("5", 0).Value, g("4", 0).Style.BackColor = SystemColors.AppWorkspace}
                    PaperDriver.PickCombo(g, "1", 0, "ブルドーザー")
                    got = got.Concat({g("1", 0).Value}).ToArray()
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() MakeKikaiIchiran(1, 33, ListName))
            Assert.Equal({CObj(5), CObj(2), CObj(True), CObj(2)}, got)
        End Using
    End Sub

    ' A machine type picked on the new row (*) under 33's 14 blank rows is kept as its value, greys the
    ' cells that do not apply, is saved as the value and puts the machine on the 大型ダンプ車 photo sheet.
    <Fact>
    Public Sub ComboPickOnTheNewRowIsKeptAndSaved()
        Using env As New TestEnv()
            Dim got As Object() = Nothing
            Dim sheet As String() = Nothing
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    Dim iNew As Integer = g.NewRowIndex
                    PaperDriver.PickCombo(g, "1", iNew, "大型ダンプ車")
                    got = {iNew, g("1", iNew).Value, g("45", iNew).Style.BackColor = SystemColors.AppWorkspace, g("4", iNew).Style.BackColor = SystemColors.AppWorkspace}
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() MakeKikaiIchiran(1, 33, ListName))
            Call New PaperDriver().On(Of frmKikaiShashin)(
                Sub(s)
                    sheet = s.dgvKikaiShashinData.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(CStr(KikaiShashinColCode.ColNo)).Value) & " " & CStr(r.Cells(CStr(KikaiShashinColCode.ColMachineType)).Value)).ToArray()
                    s.Close()
                End Sub).Run(Sub() OpenPaper(3303, 33, 1))
            Assert.Equal({CObj(14), CObj(5), CObj(False), CObj(True)}, got)
            Assert.Equal({"15 大型ダンプ車"}, sheet)
        End Using
    End Sub

    ' A 新車 mark loaded as 1 is ticked: a click takes it off (2) and opens the inspection period again.
    <Fact>
    Public Sub CheckClickOnALoadedRowTogglesItsMark()
        Using env As New TestEnv()
            Dim rs As ADODB.Recordset = NewRow("t99_KIKAIICHIRAN_SUB")
            rs.Update("vno", 1)
            rs.Update("MachineType", 1)
            rs.Update("Shinsya", 1)
            rs.Close()
            CloseDBPrefCustom()
            Dim got As Object() = Nothing
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    PaperDriver.ClickCheckCell(g, "49", 0)
                    got = {g("49", 0).Value, g("9", 0).Style.BackColor = SystemColors.AppWorkspace}
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() MakeKikaiIchiran(1, 33, ListName))
            Assert.Equal({CObj("2"), CObj(False)}, got)
        End Using
    End Sub

    ' The ISO list for 21 shows each of its seven columns once.
    <Fact>
    Public Sub IsoListFor21ShowsItsSevenColumns()
        Using env As New TestEnv()
            Dim names As String() = Nothing
            Call New PaperDriver().On(Of frmISOIchiran)(
                Sub(f)
                    names = f.dgvISOIchiranData.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray()
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(10501, 21, 1))
            Assert.Equal({"0", "1", "2", "3", "4", "7", "8"}, names)
        End Using
    End Sub

    ' A validity start typed into the ISO list fills the end three years on less a day, an end fills
    ' the start; a filled other end is kept.
    <Theory>
    <InlineData("7", "R05/04/01", "", "8", "R08/03/31")>
    <InlineData("8", "R08/03/31", "", "7", "R05/04/01")>
    <InlineData("7", "R05/04/01", "R06/01/01", "8", "R06/01/01")>
    Public Sub IsoValidityFillsTheOtherEnd(ByVal col As String, ByVal text As String, ByVal other As String, ByVal otherCol As String, ByVal expected As String)
        Using env As New TestEnv()
            Dim sOther As String = ""
            Call New PaperDriver().On(Of frmISOIchiran)(
                Sub(f)
                    Dim g = f.dgvISOIchiranData
                    g(otherCol, 0).Value = other
                    PaperDriver.TypeInto(g, col, 0, text)
                    sOther = CStr(g(otherCol, 0).Value)
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(10501, 21, 1))
            Assert.Equal(expected, sOther)
        End Using
    End Sub

    ' Pasted text becomes the list's codes and dates: machine type and lease/own keywords, era dates,
    ' a quoted multi-line cell.
    <Theory>
    <InlineData("ブルドーザー", "1", "2")>
    <InlineData("油圧ショベル", "1", "1")>
    <InlineData("リース", "5", "2")>
    <InlineData("自社所有", "5", "1")>
    <InlineData("2023/4/1", "9", "R05/04/01")>
    <InlineData("""本社" & vbLf & "倉庫""", "16", "本社" & vbCrLf & "倉庫")>
    <InlineData("本社" & vbLf & "倉庫", "16", "本社" & vbCrLf & "倉庫")>
    Public Sub PasteConvertsToTheListsValues(ByVal text As String, ByVal col As String, ByVal expected As String)
        Using env As New TestEnv()
            Dim sValue As String = ""
            Call New PaperDriver().On(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    Clipboard.SetText(text)
                    g.Focus()
                    g.CurrentCell = g(col, 0)
                    f.mnuEditPaste.PerformClick()
                    sValue = CStr(g(col, 0).Value)
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() MakeKikaiIchiran(1, 27, ListName))
            Assert.Equal(expected, sValue)
        End Using
    End Sub
End Class
