Imports System.IO
Imports System.Linq

' The staff and engineer papers (技術職員実務経験申立書, 実務経験者名簿, 主任技術者の届出書, 技術職員名簿一覧表,
' １級監理受講者名簿, 技術者経歴書, 技術職員名簿確認, 役員等の氏名一覧), opened through the catalogue as the menu
' opens them, on a work file whose roster holds: 山田 太郎 (002 土木・建築, 講習受講 1), 鈴木 花子 (001 電気,
' 講習受講 2), 佐藤 次郎 (002, deleted from the roster) and 田中 三郎 (113 only, experience in trade 3).
Public Class StaffPaperTests

    ' ---- the work file ----

    Private Shared Sub SetRosterPerson(ByVal iRow As Integer, ByVal sSei As String, ByVal sMei As String, ByVal sKana As String, ByVal sBorn As String, _
                                       ByVal sSikaku() As String, ByVal sGyosyu() As String, ByVal sJyukou() As String, Optional ByVal bDeleted As Boolean = False)
        With GMeiboRec_RowData(0).Row(iRow, 0)
            .Namae(0) = sSei
            .Namae(1) = sMei
            .Namae(2) = Split(sKana, " ")(0)
            .Namae(3) = Split(sKana, " ")(1)
            .Born = sBorn
            For k As Integer = 0 To sSikaku.Length - 1
                .SelSikaku(k) = sSikaku(k)
                .SelGyosyu(k) = sGyosyu(k)
                .Jyukou(k) = sJyukou(k)
            Next
            .Bango = "K" & CStr(iRow + 1)
            .Other(6) = If(bDeleted, "0#0#0#0#0#0#0#1", "")
        End With
    End Sub

    Private Shared Function NewShokuin(ByVal sSei As String, ByVal sMei As String, ByVal sBorn As String, ByVal sSaiyo As String) As SHOKUIN_DATA_REC_G6
        Dim rec As New SHOKUIN_DATA_REC_G6
        rec.Initialize()
        rec.Namae(0) = sSei
        rec.Namae(1) = sMei
        rec.Born = sBorn
        rec.Saiyo = sSaiyo
        rec.School = sSei & "工業高校"
        rec.Senkou = "土木科"
        rec.Keireki = sSei & "建設で施工管理"
        rec.JitsumuNen(0) = "20年"
        rec.LicenceName(0) = "１級土木施工管理技士"
        rec.LicenceDate(0) = "H10/04/01"
        rec.Seibetu = "男"
        For k As Integer = 0 To 15
            rec.Bunrui(k) = ""
        Next
        Return rec
    End Function

    ' The sample company's work-file records the papers read: company, 決算 date (review date
    ' 2023/03/31), roster (page 1) and staff records.
    Private Shared Sub SetWorkFile()
        ' The program's folder (AppPath, where the print stand-in is) is the test runner's here.
        GetType(mdlPathFunction).GetField("mstrAppPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c))
        KihonWisRec2004.Initialize()
        KihonWisRec2004.Kaisha(0) = "サンプル建設株式会社"
        KessanDate.Initialize()
        KessanDate.DateTo(0) = "2023/03/31"
        ReDim Bun(0).Hi(2)

        Meibo_Maxpage(0) = 1
        ReDim GMeiboRec_RowData(0).Row(29, 0)
        For i As Integer = 0 To 29
            GMeiboRec_RowData(0).Row(i, 0).Initialize()
        Next
        SetRosterPerson(0, "山田", "太郎", "ヤマダ タロウ", "1970/04/01", {"002", "113"}, {"1", "2"}, {"1", ""})
        SetRosterPerson(1, "鈴木", "花子", "スズキ ハナコ", "1980/06/15", {"001"}, {"8"}, {"2"})
        SetRosterPerson(2, "佐藤", "次郎", "サトウ ジロウ", "1975/01/01", {"002"}, {"3"}, {"1"}, True)
        SetRosterPerson(3, "田中", "三郎", "タナカ サブロウ", "1990/01/01", {"113"}, {"5"}, {""})
        GMeiboRec_RowData(0).Row(3, 0).KeikenCode(0) = 3

        ShokuinRec = {NewShokuin("山田", "太郎", "1970/04/01", "2000/04/01"),
                      NewShokuin("鈴木", "花子", "1980/06/15", "2023/02/01"),
                      NewShokuin("田中", "三郎", "1990/01/01", "2015/04/01")}
        ShokuinRec(0).Bunrui(2) = "○"   '役員
        ShokuinRec(1).Seibetu = "女"
    End Sub

    ' ---- driving the modal forms ----

    ' Opens a paper through the catalogue and, while its modal forms run, hands every newly shown form to
    ' onForm once (the staff picker is answered with OK). A message box is answered with the button of
    ' answer (else its last one) and its text returned, so a test that expects none can assert it. A failure in onForm
    ' closes the form and is thrown again once the paper has closed.
    Private Shared Function OpenPaperWith(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal onForm As Action(Of Form), Optional ByVal answer As DialogResult = DialogResult.No) As List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim messages As New List(Of String)
        Dim failure As Exception = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 ' Only the topmost form: a paper's Load may still be waiting on the picker it opened.
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).Reverse().Take(1).ToList()
                                     If seen.Contains(f) Then Continue For
                                     seen.Add(f)
                                     If f.GetType().FullName.Contains("MessageBox") Then
                                         Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         messages.Add(f.Text & ": " & If(fld Is Nothing, "", CStr(fld.GetValue(f))))
                                         Dim buttons = AllControls(f).OfType(Of Button)().ToList()
                                         Dim btn = buttons.FirstOrDefault(Function(b) b.DialogResult = answer)
                                         If btn Is Nothing Then btn = buttons.LastOrDefault()
                                         If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
                                     ElseIf TypeOf f Is frmSelectShokuin Then
                                         CType(f, frmSelectShokuin).btnOK.PerformClick()
                                     Else
                                         ' Run after this tick, so a message box the form shows is answered by later ticks.
                                         f.BeginInvoke(New MethodInvoker(Sub()
                                                                             Try
                                                                                 onForm(f)
                                                                             Catch ex As Exception
                                                                                 failure = ex
                                                                                 f.Close()
                                                                             End Try
                                                                         End Sub))
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            OpenPaper(PaperNo, PrefCode, 0)
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form: " & failure.Message & " " & String.Join(" / ", messages), failure)
        Return messages
    End Function

    ' Prints or previews through the form's button and closes the form once the print program has
    ' ended and given the form back (PrintPreview disables and minimizes it meanwhile).
    Private Shared Sub PrintAndClose(ByVal f As Form, ByVal btn As ToolStripButton)
        btn.PerformClick()
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 If Not f.Enabled Then Exit Sub
                                 tmr.Stop()
                                 tmr.Dispose()
                                 f.Close()
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Function GridText(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer) As String
        Return CStr(dgv(CStr(iCol), iRow).Value)
    End Function

    ' The print stand-in's log line for this paper (it runs as its own process).
    Private Shared Function WaitPrintLog(ByVal env As TestEnv) As String
        Dim sLog As String = Path.Combine(env.DataFolder, "print.log")
        For i As Integer = 1 To 100
            If File.Exists(sLog) Then Return File.ReadAllText(sLog)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    ' ---- one test a paper ----

    ' 技術職員実務経験申立書: the first opening makes one page an 002/099 engineer from the roster (not the
    ' deleted one), with kana, birthday and the 002 trade; an experience row typed on page 1 is saved with
    ' the pages and comes back on reopening; print hands the form's pattern to the print program.
    <Fact>
    Public Sub JitsumuMoshitatePagesComeFromTheRosterAndReopen()
        Using env As New TestEnv()
            SetWorkFile()
            Dim pages As Integer = 0
            Dim msgs = OpenPaperWith(2702, 27, Sub(f)
                                                   Dim frm = CType(f, frmJitsumuMoshitate)
                                                   Assert.Equal("山田　太郎", frm.cboName.Text)
                                                   Assert.Equal("ヤマダ　タロウ", frm.txtFurigana.Text)
                                                   Assert.Equal(1, frm.cboGyoshuCode0.SelectedIndex)
                                                   frm.dgvJitsumuKeikenData("9", 0).Value = "サンプル建設"
                                                   frm.dgvJitsumuKeikenData("2", 0).Value = "12"
                                                   frm.tlbBtnSave.PerformClick()
                                                   PrintAndClose(frm, frm.tlbBtnPrint)
                                               End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*技術職員実務経験申立書*#*技術職員実務経験申立書*#1#0", WaitPrintLog(env))

            msgs = OpenPaperWith(2702, 27, Sub(f)
                                               Dim frm = CType(f, frmJitsumuMoshitate)
                                               Assert.Equal("山田　太郎", frm.cboName.Text)
                                               Assert.Equal("サンプル建設", frm.dgvJitsumuKeikenData("9", 0).Value)
                                               Assert.Equal("12", frm.dgvJitsumuKeikenData("2", 0).Value)
                                               ' Only the 002/099 engineer is offered: not the 001 one, nor the one deleted from the roster.
                                               Assert.Equal(1, frm.cboName.Items.Count)
                                               frm.Close()
                                           End Sub)
            Assert.Empty(msgs)
        End Using
    End Sub

End Class
