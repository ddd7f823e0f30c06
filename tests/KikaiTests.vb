Imports System.IO
Imports System.Drawing
Imports System.Linq

' 建設機械の保有状況一覧表 (+ ISO dialog, lease papers), 建設機械の写真 and the ISO9001/14001 lists, opened
' through their starters as the menu opens them; the modal forms are driven from a timer.
Public Class KikaiTests
    Implements IDisposable

    ' A failed assertion inside a driven form would be swallowed by the starter's Catch: kept here and
    ' reported when the test ends.
    Private ReadOnly mActErrors As New List(Of Exception)

    ' The print stand-in sits beside the program; under the test runner the program's own folder is this one.
    Public Sub New()
        GetType(mdlPathFunction).GetField("mstrAppPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If mActErrors.Count > 0 Then Throw New AggregateException(mActErrors)
    End Sub

    ' Runs act on the open form of type T once its starter has shown it, then closes it. A message box
    ' that opens meanwhile (also inside act) is answered with its default button and its text kept in
    ' the returned list.
    Private Function WhenShown(Of T As Form)(ByVal act As Action(Of T)) As List(Of String)
        Dim boxes As New List(Of String)
        Dim tmr As New Timer With {.Interval = 100}
        Dim tmrBox As New Timer With {.Interval = 100}
        Dim done As Boolean = False
        Dim finished As Boolean = False
        AddHandler tmrBox.Tick, Sub()
                                    Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name.Contains("MessageBox"))
                                    If box IsNot Nothing Then
                                        boxes.Add(String.Join("|", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                        box.AcceptButton.PerformClick()
                                    ElseIf finished Then
                                        tmrBox.Stop()
                                    End If
                                End Sub
        AddHandler tmr.Tick, Sub()
                                 Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                 If f IsNot Nothing AndAlso Not done Then
                                     done = True
                                     tmr.Stop()
                                     Try
                                         act(f)
                                     Catch ex As Exception
                                         mActErrors.Add(ex)
                                     End Try
                                     If Not f.IsDisposed Then f.Close()
                                     finished = True
                                 End If
                             End Sub
        tmr.Start()
        tmrBox.Start()
        Return boxes
    End Function

    ' Lets the print stand-in started by a preview end (the form is disabled until it has).
    Private Shared Sub WaitPrinted(ByVal f As Form)
        Dim t As Date = Now.AddSeconds(20)
        Do While Not f.Enabled AndAlso Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function PrintLog(ByVal env As TestEnv) As String
        Dim sFile As String = Path.Combine(env.DataFolder, "print.log")
        Return If(File.Exists(sFile), File.ReadAllText(sFile), "")
    End Function

    ' A machine row written as the list saves it.
    Private Shared Sub AddMachine(ByVal vno As Integer, ByVal MachineType As Integer, ByVal ShoyuLease As Integer, _
                                  ByVal LeaseStart As Object, ByVal LeaseEnd As Object)
        OpenDBPrefCustom()
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM t99_KIKAIICHIRAN_SUB" & MakeWHERESection(DataFileIDStr), CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Update("disabled", 0)
        rs.Update("DataFileIDStr_KY", DataFileIDStr)
        rs.Update("vno", vno)
        rs.Update("MachineType", MachineType)
        rs.Update("ShoyuLease", ShoyuLease)
        rs.Update("LeaseStart", If(LeaseStart, DBNull.Value))
        rs.Update("LeaseEnd", If(LeaseEnd, DBNull.Value))
        rs.Close()
        CloseDBPrefCustom()
    End Sub

    Private Shared Sub SetReviewDate(ByVal d As Date)
        OpenDBPrefCustom()
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM t99_KIKAIICHIRAN_MAIN" & MakeWHERESection(DataFileIDStr), CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Update("disabled", 0)
        rs.Update("DataFileIDStr_KY", DataFileIDStr)
        rs.Update("ReviewDate", d)
        rs.Close()
        CloseDBPrefCustom()
    End Sub

    ' Types a value into a cell the way the user does, so the grid's edit events run.
    Private Shared Sub TypeInto(ByVal g As DataGridView, ByVal col As String, ByVal row As Integer, ByVal text As String)
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
    End Sub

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
            Dim boxes = WhenShown(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    f.txtCorpName.Text = "機械建設"
                    Choose(g, "1", 0, 1) : Choose(g, "5", 0, 2)
                    g("2", 0).Value = "コマツ" : g("3", 0).Value = "PC200" : g("4", 0).Value = "12345"
                    g("7", 0).Value = "R05/04/01" : g("8", 0).Value = "R08/03/31"
                    Choose(g, "1", 1, 2) : Choose(g, "5", 1, 1)
                    g("6", 1).Value = "R02/01/10"
                    f.tlbBtnSave.PerformClick()
                    f.tlbBtnPreview.PerformClick() : WaitPrinted(f)
                    f.btnPreviewMoshidesyo.PerformClick() : WaitPrinted(f)
                    f.btnPreviewSeiyakusyo.PerformClick() : WaitPrinted(f)
                End Sub)
            MakeKikaiIchiran(1, PrefCode, "建設機械の保有状況一覧表")
            Assert.Empty(boxes)

            WhenShown(Of frmKikaiIchiran)(
                Sub(f)
                    Dim g = f.dgvKikaiIchiranData
                    Assert.Equal("機械建設", f.txtCorpName.Text)
                    Assert.Equal({"1", "コマツ", "PC200", "12345", "2", "R05/04/01", "R08/03/31"},
                                 {"1", "2", "3", "4", "5", "7", "8"}.Select(Function(c) CStr(g(c, 0).Value)))
                    Assert.Equal({"2", "1", "R02/01/10"}, {"1", "5", "6"}.Select(Function(c) CStr(g(c, 1).Value)))
                    Assert.Equal(SystemColors.AppWorkspace, g("6", 0).Style.BackColor)
                    Assert.Equal(SystemColors.AppWorkspace, g("7", 1).Style.BackColor)
                End Sub)
            MakeKikaiIchiran(1, PrefCode, "建設機械の保有状況一覧表")

            Dim sLog As String = PrintLog(env)
            Assert.Equal(nPrints, sLog.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length)
            Assert.Contains("1#*建設機械*保有状況*#*保有*建設機械*#0#0", sLog)
            If nPrints > 1 Then
                Assert.Contains("#*リース契約に関する申出書*#*リース契約に関する申出書*#0#0", sLog)
                Assert.Contains("#*誓約書*リース*#*リース*誓約書*#0#0", sLog)
            End If
        End Using
    End Sub

    ' The photo sheet opens from the list (saving its edits), keeps a photo date and number on the
    ' machine's row, prints, and goes back to the list.
    <Fact>
    Public Sub PhotoSheetKeepsDateAndNumberAndGoesBack()
        Using env As New TestEnv()
            Dim bBack As Boolean = False
            Dim boxes = WhenShown(Of frmKikaiIchiran)(
                Sub(f)
                    f.dgvKikaiIchiranData("2", 0).Value = "コマツ"
                    WhenShown(Of frmKikaiShashin)(
                        Sub(s)
                            Dim g = s.dgvKikaiShashinData
                            Assert.Equal("コマツ", g(CStr(KikaiShashinColCode.ColMaker), 0).Value)
                            g(CStr(KikaiShashinColCode.ColCheckSubmitPic), 0).Value = "1"
                            g(CStr(KikaiShashinColCode.ColTakePicDate), 0).Value = "R05/06/01"
                            g(CStr(KikaiShashinColCode.ColMachineNum), 0).Value = "札幌100あ1234"
                            s.tlbBtnSave.PerformClick()
                            s.tlbBtnPreview.PerformClick() : WaitPrinted(s)
                            WhenShown(Of frmKikaiIchiran)(Sub(l) bBack = True)
                            s.btnMakeKikaiIchiran.PerformClick()
                        End Sub)
                    f.btnMakeKikaiShashin.PerformClick()
                End Sub)
            MakeKikaiIchiran(1, 106, "建設機械の保有状況一覧表")
            Assert.True(bBack)
            Assert.Single(boxes)    '「保存してから写真の入力画面を開きますか」: Yes

            WhenShown(Of frmKikaiShashin)(
                Sub(s)
                    Dim g = s.dgvKikaiShashinData
                    Assert.Equal({"1", "R05/06/01", "札幌100あ1234", "コマツ"}, {KikaiShashinColCode.ColCheckSubmitPic, KikaiShashinColCode.ColTakePicDate, KikaiShashinColCode.ColMachineNum, KikaiShashinColCode.ColMaker}.Select(Function(c) CStr(g(CStr(c), 0).Value)))
                End Sub)
            OpenPaper(10601, 106, 1)
            Assert.Contains("1#*建設機械の写真*#*建設機械の写真*#0#1", PrintLog(env))
        End Using
    End Sub

    ' The ISO dialog's entries (a start date filling the end three years on, a pasted multi-line cell)
    ' are saved with the list.
    <Fact>
    Public Sub IsoDialogEntriesAreSavedWithTheList()
        Using env As New TestEnv()
            WhenShown(Of frmKikaiIchiran)(
                Sub(f)
                    WhenShown(Of frmKikaiIchiranISO)(
                        Sub(d)
                            Dim g = d.dgvKikaiIchiranISOData
                            g("ColNinsho", 0).Value = "JQA"
                            TypeInto(g, "ColValidStart", 0, "R05/04/01")
                            Clipboard.SetText("""本社" & vbLf & "工場""")
                            g.Focus()
                            g.CurrentCell = g("ColOffice", 0)
                            d.contMnuPaste.PerformClick()
                            d.btnOK.PerformClick()
                        End Sub)
                    f.btnInputISOData.PerformClick()
                    f.tlbBtnSave.PerformClick()
                End Sub)
            MakeKikaiIchiran(1, 109, "建設機械の保有状況一覧表")
            gKikaiIchiranISORec = Nothing

            WhenShown(Of frmKikaiIchiran)(Sub(f)
                                          End Sub)
            MakeKikaiIchiran(1, 109, "建設機械の保有状況一覧表")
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
            WhenShown(Of frmISOIchiran)(
                Sub(f)
                    Dim g = f.dgvISOIchiranData
                    g("1", 0).Value = "本店" : g("2", 0).Value = "本社" : g("3", 0).Value = "土木" : g("4", 0).Value = "JQA-1"
                    g("7", 0).Value = "R05/04/01" : g("8", 0).Value = "R08/03/31" : g("9", 0).Value = "JQA"
                    f.tlbBtnSave.PerformClick()
                    f.tlbBtnPreview.PerformClick() : WaitPrinted(f)
                End Sub)
            OpenPaper(PaperNo, 105, 1)

            Dim rows As New Dictionary(Of Integer, String())
            For Each n In {PaperNo, OtherPaperNo}
                WhenShown(Of frmISOIchiran)(Sub(f) rows(n) = {"1", "2", "3", "4", "7", "8", "9"}.Select(Function(c) CStr(f.dgvISOIchiranData(c, 0).Value) & "").ToArray())
                OpenPaper(n, 105, 1)
            Next
            Assert.Equal({"本店", "本社", "土木", "JQA-1", "R05/04/01", "R08/03/31", "JQA"}, rows(PaperNo))
            Assert.Equal({"", "", "", "", "", "", ""}, rows(OtherPaperNo))
            Assert.Contains("1#*取得状況一覧表*#*取得状況一覧表*#0#1", PrintLog(env))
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
            SetReviewDate(New Date(2023, 3, 31))
            AddMachine(1, 1, ShoyuLease, CDate(sStart), CDate(sEnd))
            Dim sLabel As String = ""
            WhenShown(Of frmKikaiIchiran)(Sub(f) sLabel = f.lblIchiranNum.Text)
            MakeKikaiIchiran(1, 27, "建設機械の保有状況一覧表")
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
            AddMachine(1, MachineType, ShoyuLease, Nothing, Nothing)
            Dim bGreyed, bEditable As Boolean
            WhenShown(Of frmKikaiIchiran)(Sub(f)
                                              Dim g = f.dgvKikaiIchiranData
                                              bGreyed = (g(col, 0).Style.BackColor = SystemColors.AppWorkspace)
                                              g.CurrentCell = g(col, 0)
                                              bEditable = g.BeginEdit(True)
                                              g.CancelEdit()
                                          End Sub)
            MakeKikaiIchiran(1, PrefCode, "建設機械の保有状況一覧表")
            Assert.Equal(bGrey, bGreyed)
            Assert.Equal(Not bGrey, bEditable)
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
            WhenShown(Of frmISOIchiran)(Sub(f)
                                            Dim g = f.dgvISOIchiranData
                                            g(otherCol, 0).Value = other
                                            TypeInto(g, col, 0, text)
                                            sOther = CStr(g(otherCol, 0).Value)
                                        End Sub)
            OpenPaper(10501, 21, 1)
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
    Public Sub PasteConvertsToTheListsValues(ByVal text As String, ByVal col As String, ByVal expected As String)
        Using env As New TestEnv()
            Dim sValue As String = ""
            WhenShown(Of frmKikaiIchiran)(Sub(f)
                                              Dim g = f.dgvKikaiIchiranData
                                              Clipboard.SetText(text)
                                              g.Focus()
                                              g.CurrentCell = g(col, 0)
                                              f.mnuEditPaste.PerformClick()
                                              sValue = CStr(g(col, 0).Value)
                                              f.dgvKikaiIchiranData.EndEdit()
                                          End Sub)
            MakeKikaiIchiran(1, 27, "建設機械の保有状況一覧表")
            Assert.Equal(expected, sValue)
        End Using
    End Sub
End Class
