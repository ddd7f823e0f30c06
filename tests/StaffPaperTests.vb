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
                                         Dim btn = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "").StartsWith(answer.ToString()))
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
        Return CStr(dgv(CStr(iCol), iRow).Value) & ""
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


    ' 実務経験者名簿: the first opening takes the roster's experienced staff through the picker: 001 as イ with
    ' school and major from the staff record, 002 as ロ, experience-only staff by their trade; the
    ' months in office follow the period; the rows and the print-ellipsis setting come back on reopening.
    <Fact>
    Public Sub JitsumuMeiboTakesExperiencedStaffAndReopens()
        Using env As New TestEnv()
            SetWorkFile()
            Dim msgs = OpenPaperWith(4500, 45, Sub(f)
                                                   Dim frm = CType(f, frmJitsumuMeibo)
                                                   Dim dgv = frm.dgvJitsumuMeiboData
                                                   Assert.Equal({"山田　太郎", "鈴木　花子", "田中　三郎"}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 0)))
                                                   Assert.Equal({"ロ", "イ", ""}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 3)))
                                                   Assert.Equal({"土", "電", "大"}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 2)))
                                                   Assert.Equal("鈴木工業高校 土木科", GridText(dgv, 1, 4))
                                                   dgv("6", 0).Value = "R05/04"
                                                   dgv("7", 0).Value = "R06/03"
                                                   Assert.Equal("12", GridText(dgv, 0, 8))
                                                   frm.chkPrintEllipsis.Checked = False
                                                   frm.tlbBtnSave.PerformClick()
                                                   PrintAndClose(frm, frm.tlbBtnPreview)
                                               End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*実務経験者名簿*#*実務経験者名簿*#0#0", WaitPrintLog(env))

            Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(DEFAULT_REG_KEYNAME & REGCATEGORY_DESIGN & "\" & REGSECTION_OPTIONS, True)
                Assert.Equal("False", key.GetValue(REGKEY_JITSUMUMEIBO_PRINTELLIPSIS))
            End Using
            msgs = OpenPaperWith(4500, 45, Sub(f)
                                               Dim frm = CType(f, frmJitsumuMeibo)
                                               Assert.Equal("山田　太郎", GridText(frm.dgvJitsumuMeiboData, 0, 0))
                                               Assert.Equal("R05/04", GridText(frm.dgvJitsumuMeiboData, 0, 6))
                                               Assert.Equal("12", GridText(frm.dgvJitsumuMeiboData, 0, 8))
                                               Assert.Equal("", GridText(frm.dgvJitsumuMeiboData, 3, 0))
                                               Assert.False(frm.chkPrintEllipsis.Checked)
                                               frm.Close()
                                           End Sub)
            Assert.Empty(msgs)
            Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(DEFAULT_REG_KEYNAME & REGCATEGORY_DESIGN & "\" & REGSECTION_OPTIONS, True)
                key.DeleteValue(REGKEY_JITSUMUMEIBO_PRINTELLIPSIS, False)
            End Using
        End Using
    End Sub

    ' The months in office (在籍期間の月数) count both end months, across an era change too, and stay blank
    ' while either end is missing or the period runs backwards.
    <Theory>
    <InlineData("R05/04", "R06/03", "12")>
    <InlineData("H31/04", "R01/05", "2")>
    <InlineData("R05/04", "R05/04", "1")>
    <InlineData("R05/04", "", "")>
    <InlineData("R06/03", "R05/04", "")>
    Public Sub MonthsInOfficeCountTheWholePeriod(ByVal sFrom As String, ByVal sTo As String, ByVal expected As String)
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMeibo)
                                        frm.dgvJitsumuMeiboData("7", 0).Value = sTo
                                        frm.dgvJitsumuMeiboData("6", 0).Value = sFrom
                                        Assert.Equal(expected, GridText(frm.dgvJitsumuMeiboData, 0, 8))
                                        frm.tlbBtnSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        End Using
    End Sub

    ' 実務経験者名簿: a pasted multi-line cell keeps all its lines without the quotes, and a number past Integer in a
    ' months column blanks that cell while the rest of the row is still pasted.
    <Theory>
    <InlineData("""A校" & vbLf & "土木科""", "4", 4, "A校" & vbCrLf & "土木科")>
    <InlineData("99999999999" & vbTab & "12", "8", 9, "12")>
    Public Sub JitsumuMeiboPasteTakesMultiLineCellsAndLargeNumbers(ByVal text As String, ByVal col As String, ByVal checkCol As Integer, ByVal expected As String)
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMeibo)
                                        Dim dgv = frm.dgvJitsumuMeiboData
                                        Clipboard.SetText(text)
                                        dgv.Focus()
                                        dgv.CurrentCell = dgv(col, 3)
                                        frm.mnuEditPaste.PerformClick()
                                        Assert.Equal(expected, GridText(dgv, 3, checkCol))
                                        frm.Close()
                                    End Sub)
        End Using
    End Sub

    ' ▲ moves a row with its months in office: the dated row goes down with its 12 months, the undated one
    ' comes up with none, on screen and after reopening.
    <Fact>
    Public Sub MonthsInOfficeMoveWithTheirRow()
        Using env As New TestEnv()
            SetWorkFile()
            Dim check = Sub(dgv As DataGridView)
                            Assert.Equal({"鈴木　花子", "", ""}, {GridText(dgv, 0, 0), GridText(dgv, 0, 6), GridText(dgv, 0, 8)})
                            Assert.Equal({"山田　太郎", "R05/04", "12"}, {GridText(dgv, 1, 0), GridText(dgv, 1, 6), GridText(dgv, 1, 8)})
                        End Sub
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMeibo)
                                        frm.dgvJitsumuMeiboData("6", 0).Value = "R05/04"
                                        frm.dgvJitsumuMeiboData("7", 0).Value = "R06/03"
                                        frm.dgvJitsumuMeiboData.CurrentCell = frm.dgvJitsumuMeiboData("0", 1)
                                        frm.btnUp.PerformClick()
                                        check(frm.dgvJitsumuMeiboData)
                                        frm.tlbBtnSave.PerformClick()
                                        frm.Close()
                                    End Sub)
            OpenPaperWith(4500, 45, Sub(f)
                                        check(CType(f, frmJitsumuMeibo).dgvJitsumuMeiboData)
                                        f.Close()
                                    End Sub)
        End Using
    End Sub

    ' A row picked in the grid is still the one ▲ moves once the button has taken the focus (leaving the grid
    ' ends the current cell, and under Mono that also dropped the selection, so ▲ moved nothing).
    <Fact>
    Public Sub UpButtonMovesTheRowPickedInTheGrid()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMeibo)
                                        frm.dgvJitsumuMeiboData.Focus()
                                        frm.dgvJitsumuMeiboData.CurrentCell = frm.dgvJitsumuMeiboData("0", 1)
                                        frm.btnUp.Focus()
                                        frm.btnUp.PerformClick()
                                        Assert.Equal("鈴木　花子", GridText(frm.dgvJitsumuMeiboData, 0, 0))
                                        frm.Close()
                                    End Sub)
        End Using
    End Sub

    ' 実務経験者名簿: the first pick in a combo cell is taken (Mono made the form's BindingContext in the middle of
    ' that edit, rebound the grid and ended the edit with an empty value), a filled cell left without a pick keeps
    ' its entry, and both come back on reopening.
    <Fact>
    Public Sub JitsumuMeiboFirstComboPickIsKept()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim dgv = CType(f, frmJitsumuMeibo).dgvJitsumuMeiboData
                                        PaperDriver.PickCombo(dgv, "2", 0, "建")
                                        dgv.CurrentCell = dgv("3", 1)
                                        dgv.BeginEdit(False)
                                        dgv.EndEdit()
                                        CType(f, frmJitsumuMeibo).tlbBtnSave.PerformClick()
                                        f.Close()
                                    End Sub)
            OpenPaperWith(4500, 45, Sub(f)
                                        Dim dgv = CType(f, frmJitsumuMeibo).dgvJitsumuMeiboData
                                        Assert.Equal("建|イ", GridText(dgv, 0, 2) & "|" & GridText(dgv, 1, 3))
                                        f.Close()
                                    End Sub)
        End Using
    End Sub

    ' 実務経験による主任技術者の届出書: a page's entries are saved and come back on reopening.
    <Fact>
    Public Sub JitsumuSyuninPageIsSavedAndReopened()
        Using env As New TestEnv()
            SetWorkFile()
            Dim msgs = OpenPaperWith(1902, 19, Sub(f)
                                                   Dim frm = CType(f, frmJitsumuSyunin)
                                                   frm.cboKubun.SelectedIndex = 2
                                                   frm.cboName1.Text = "山田　太郎"
                                                   frm.txtBirthday1.Text = "S45/04/01"
                                                   frm.tlbBtnSave.PerformClick()
                                                   PrintAndClose(frm, frm.tlbBtnPrint)
                                               End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*実務経験による主任技術者の届出書*#*実務経験による主任技術者の届出書*#1#0", WaitPrintLog(env))
            OpenPaperWith(1902, 19, Sub(f)
                                        Dim frm = CType(f, frmJitsumuSyunin)
                                        Assert.Equal(2, frm.cboKubun.SelectedIndex)
                                        Assert.Equal("山田　太郎", frm.cboName1.Text)
                                        Assert.Equal(New Date(1970, 4, 1), CDate2(frm.txtBirthday1.Text))
                                        frm.Close()
                                    End Sub)
        End Using
    End Sub

    ' 001及び002資格の技術職員名簿一覧表: the first opening lists the roster's 001/002/099 engineers with their
    ' roster page and number, school, trade and qualification codes; a typed remark is saved and comes back.
    <Fact>
    Public Sub GijutsuShokuinIchiranListsQualifiedEngineersAndReopens()
        Using env As New TestEnv()
            SetWorkFile()
            Dim msgs = OpenPaperWith(10302, 103, Sub(f)
                                                     Dim frm = CType(f, frmGijutsuShokuinIchiran)
                                                     Dim dgv = frm.dgvGijutsuShokuinData
                                                     Assert.Equal({"山田　太郎", "鈴木　花子", ""}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 2)))
                                                     Assert.Equal({"1", "1", "1", "2"}, {GridText(dgv, 0, 0), GridText(dgv, 0, 1), GridText(dgv, 1, 0), GridText(dgv, 1, 1)})
                                                     Assert.Equal({"01", "002", "08", "001"}, {GridText(dgv, 0, 8), GridText(dgv, 0, 9), GridText(dgv, 1, 8), GridText(dgv, 1, 9)})
                                                     Assert.Equal("山田工業高校 土木科", GridText(dgv, 0, 4))
                                                     dgv("14", 0).Value = "備考あり"
                                                     dgv("6", 1).Value = "1"
                                                     frm.tlbBtnSave.PerformClick()
                                                     PrintAndClose(frm, frm.tlbBtnPrint)
                                                 End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*技術職員名簿一覧表*#*技術職員名簿一覧表*#1#1", WaitPrintLog(env))
            OpenPaperWith(10302, 103, Sub(f)
                                          Dim frm = CType(f, frmGijutsuShokuinIchiran)
                                          Assert.Equal("備考あり", GridText(frm.dgvGijutsuShokuinData, 0, 14))
                                          Assert.Equal("1", GridText(frm.dgvGijutsuShokuinData, 1, 6))
                                          Assert.Equal("2", GridText(frm.dgvGijutsuShokuinData, 0, 6))
                                          Assert.Equal("サンプル建設株式会社", frm.txtCorpName.Text)
                                          frm.Close()
                                      End Sub)
        End Using
    End Sub

    ' 001及び002資格の技術職員名簿一覧表: a click on a 専門課程修了 box ticks it (kept as "1"); after saving and
    ' reopening the box holds the tick and a click takes it off (kept as "2"), which is saved and comes back.
    <Fact>
    Public Sub GijutsuShokuinIchiranCheckClickTogglesThroughSaveAndReopen()
        Using env As New TestEnv()
            SetWorkFile()
            Dim sSaved As String = ""
            For Each sClicked As String In {"1", "2", ""}
                OpenPaperWith(10302, 103, Sub(f)
                                              Dim frm = CType(f, frmGijutsuShokuinIchiran)
                                              Assert.Equal(sSaved, GridText(frm.dgvGijutsuShokuinData, 0, 6))
                                              If sClicked <> "" Then
                                                  PaperDriver.ClickCheckCell(frm.dgvGijutsuShokuinData, "6", 0)
                                                  Assert.Equal(sClicked, GridText(frm.dgvGijutsuShokuinData, 0, 6))
                                                  frm.tlbBtnSave.PerformClick()
                                              End If
                                              frm.Close()
                                          End Sub)
                sSaved = sClicked
            Next
        End Using
    End Sub

    ' 001及び002資格の技術職員名簿一覧表: a trade code picked in a filled combo cell (the first pick since the form
    ' opened) is kept in that cell and saved; after reopening it shows and can be picked again.
    <Fact>
    Public Sub GijutsuShokuinIchiranComboPickKeepsTheCodeThroughSaveAndReopen()
        Using env As New TestEnv()
            SetWorkFile()
            Dim sSaved As String = "01"
            For Each sPicked As String In {"03", "05", ""}
                OpenPaperWith(10302, 103, Sub(f)
                                              Dim frm = CType(f, frmGijutsuShokuinIchiran)
                                              Assert.Equal(sSaved, GridText(frm.dgvGijutsuShokuinData, 0, 8))
                                              If sPicked <> "" Then
                                                  PaperDriver.PickCombo(frm.dgvGijutsuShokuinData, "8", 0, sPicked)
                                                  Assert.Equal(sPicked, GridText(frm.dgvGijutsuShokuinData, 0, 8))
                                                  frm.tlbBtnSave.PerformClick()
                                              End If
                                              frm.Close()
                                          End Sub)
                sSaved = sPicked
            Next
        End Using
    End Sub


    ' １級監理受講者名簿: the first opening lists the roster's engineers with 講習受講 1 who have been in office
    ' three months at the review date (渡辺, hired two months before, is left out), with the age at the
    ' review date and the certificate number. When the yearly update is pending, the update dialog
    ' replaces the list from the roster, or keeps it and marks the update handled.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub KanriJukoMeiboListsCourseTakersAndTheUpdateDialogReplacesOrKeeps(ByVal bReplace As Boolean)
        Using env As New TestEnv()
            SetWorkFile()
            SetRosterPerson(4, "渡辺", "四郎", "ワタナベ シロウ", "1985/05/05", {"002"}, {"1"}, {"1"})
            ShokuinRec = ShokuinRec.Concat({NewShokuin("渡辺", "四郎", "1985/05/05", "2023/02/01")}).ToArray()
            Dim msgs = OpenPaperWith(6, 0, Sub(f)
                                               Dim frm = CType(f, frmKanriJukoMeibo)
                                               Dim dgv = frm.dgvKanriJukoData
                                               Assert.Equal({"山田　太郎", ""}, {GridText(dgv, 0, 3), GridText(dgv, 1, 3)})
                                               Assert.Equal({"53", "01", "002", "1", "K1"}, {GridText(dgv, 0, 5), GridText(dgv, 0, 6), GridText(dgv, 0, 7), GridText(dgv, 0, 8), GridText(dgv, 0, 12)})
                                               Assert.Equal({"02", "113"}, {GridText(dgv, 0, 9), GridText(dgv, 0, 10)})
                                               Assert.Equal(30, dgv.Rows.Count)
                                               frm.tlbBtnSave.PerformClick()
                                               PrintAndClose(frm, frm.tlbBtnPrint)
                                           End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*１級監理受講者名簿*#*1級監理受講者名簿*#1#1", WaitPrintLog(env))

            ' A year later the roster has one more course taker and the update is pending.
            SetRosterPerson(5, "伊藤", "五郎", "イトウ ゴロウ", "1960/10/10", {"002"}, {"9"}, {"1"})
            OpenDBPrefCustom()
            CNPrefCustom.Execute("UPDATE t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN SET KoshinFlag = 1")
            CloseDBPrefCustom()
            Dim bAsked As Boolean = False
            OpenPaperWith(6, 0, Sub(f)
                                    If TypeOf f Is frmKanriJukoMeiboKoshin Then
                                        bAsked = True
                                        If bReplace Then CType(f, frmKanriJukoMeiboKoshin).btnUpdate.PerformClick() Else CType(f, frmKanriJukoMeiboKoshin).btnNotUpdate.PerformClick()
                                        Exit Sub
                                    End If
                                    Dim dgv = CType(f, frmKanriJukoMeibo).dgvKanriJukoData
                                    Assert.Equal(If(bReplace, "伊藤　五郎", ""), GridText(dgv, 1, 3))
                                    f.Close()
                                End Sub)
            Assert.True(bAsked)
            OpenDBPrefCustom()
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT KoshinFlag FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Assert.Equal(If(bReplace, 1, 0), CInt(rs.Fields("KoshinFlag").Value))
            rs.Close()
            CloseDBPrefCustom()
        End Using
    End Sub

    ' １級監理受講者名簿: the update dialog closed from its title bar decides nothing: the list is not replaced and
    ' the update stays pending. A save that fails on a row (an age past Integer) leaves the stored rows as they were.
    <Fact>
    Public Sub KanriJukoMeiboDismissedUpdateAndFailedSaveKeepTheStoredList()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(6, 0, Sub(f)
                                    Dim frm = CType(f, frmKanriJukoMeibo)
                                    frm.dgvKanriJukoData("3", 1).Value = "佐藤　一郎"
                                    frm.dgvKanriJukoData("3", 2).Value = "鈴木　二郎"
                                    frm.tlbBtnSave.PerformClick()
                                    frm.dgvKanriJukoData("5", 1).Value = "99999999999"
                                    frm.tlbBtnSave.PerformClick()
                                    f.Close()
                                End Sub)
            SetRosterPerson(5, "伊藤", "五郎", "イトウ ゴロウ", "1960/10/10", {"002"}, {"9"}, {"1"})
            OpenDBPrefCustom()
            CNPrefCustom.Execute("UPDATE t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN SET KoshinFlag = 1")
            CloseDBPrefCustom()
            OpenPaperWith(6, 0, Sub(f)
                                    If TypeOf f Is frmKanriJukoMeiboKoshin Then f.Close() : Exit Sub
                                    Dim dgv = CType(f, frmKanriJukoMeibo).dgvKanriJukoData
                                    Assert.Equal({"山田　太郎", "佐藤　一郎", "鈴木　二郎", ""}, {GridText(dgv, 0, 3), GridText(dgv, 1, 3), GridText(dgv, 2, 3), GridText(dgv, 3, 3)})
                                    f.Close()
                                End Sub)
            OpenDBPrefCustom()
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT KoshinFlag FROM t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Assert.Equal(1, CInt(rs.Fields("KoshinFlag").Value))
            rs.Close()
            CloseDBPrefCustom()
        End Using
    End Sub

    ' １級監理受講者名簿: a filled 業種コード cell begun and left without a pick keeps its code (Mono made the form's
    ' BindingContext on the first read of a combo cell's list and ended that edit empty); a picked code is saved and
    ' shown on reopening.
    <Fact>
    Public Sub KanriJukoMeiboKeepsTheGyoshuCodeLeftWithoutAPickAndSavesAPickedOne()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(6, 0, Sub(f)
                                    Dim frm = CType(f, frmKanriJukoMeibo)
                                    Dim dgv = frm.dgvKanriJukoData
                                    dgv.CurrentCell = dgv("6", 0)
                                    dgv.BeginEdit(False)
                                    dgv.EndEdit()
                                    Assert.Equal("01", GridText(dgv, 0, 6))
                                    PaperDriver.PickCombo(dgv, "9", 0, "05")
                                    frm.tlbBtnSave.PerformClick()
                                    f.Close()
                                End Sub)
            OpenPaperWith(6, 0, Sub(f)
                                    Dim dgv = CType(f, frmKanriJukoMeibo).dgvKanriJukoData
                                    Assert.Equal({"01", "05"}, {GridText(dgv, 0, 6), GridText(dgv, 0, 9)})
                                    f.Close()
                                End Sub)
        End Using
    End Sub

    ' 技術者経歴書: the first opening lists every engineer of the roster with the staff record's school,
    ' career and licences; the licence button opens the licence dialog, whose lines replace the licence
    ' columns; all of it comes back on reopening.
    <Fact>
    Public Sub GijutsushaKeirekiTakesTheRosterAndTheLicenceDialog()
        Using env As New TestEnv()
            SetWorkFile()
            Dim msgs = OpenPaperWith(1, 0, Sub(f)
                                               If TypeOf f Is frmInputLicense Then
                                                   Dim lic = CType(f, frmInputLicense)
                                                   Assert.Equal("１級土木施工管理技士", lic.txtLicenseName0.Text)
                                                   lic.txtLicenseName1.Text = "監理技術者資格者証"
                                                   lic.txtLicenseDate1.Text = "H20/04/01"
                                                   lic.btnOK.PerformClick()
                                                   Exit Sub
                                               End If
                                               Dim frm = CType(f, frmGijutsushaKeireki)
                                               Dim dgv = frm.dgvGijutsushaKeirekiData
                                               Assert.Equal({"山田　太郎", "鈴木　花子", "田中　三郎", ""}, Enumerable.Range(0, 4).Select(Function(r) GridText(dgv, r, 0)))
                                               Assert.Equal({"山田工業高校", "土木科", "山田建設で施工管理", "20年", "H10/04/01"}, {GridText(dgv, 0, 2), GridText(dgv, 0, 3), GridText(dgv, 0, 5), GridText(dgv, 0, 6), GridText(dgv, 0, 8)})
                                               Assert.True(IsNumeric(GridText(dgv, 0, 1)))
                                               Dim tmr As New Timer With {.Interval = 300}
                                               AddHandler tmr.Tick, Sub()
                                                                        tmr.Stop()
                                                                        Assert.Equal("１級土木施工管理技士" & vbCrLf & "監理技術者資格者証", GridText(dgv, 0, 7))
                                                                        frm.tlbBtnSave.PerformClick()
                                                                        PrintAndClose(frm, frm.tlbBtnPrint)
                                                                    End Sub
                                               tmr.Start()
                                               dgv.CurrentCell = dgv("4", 0)
                                               frm.GetType().GetMethod("dgvGijutsushaKeirekiData_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {dgv, New DataGridViewCellEventArgs(dgv.Columns("4").Index, 0)})
                                           End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*技術者経歴書*#*技術者経歴書*#1#0", WaitPrintLog(env))
            OpenPaperWith(1, 0, Sub(f)
                                    Dim dgv = CType(f, frmGijutsushaKeireki).dgvGijutsushaKeirekiData
                                    Assert.Equal("１級土木施工管理技士" & vbCrLf & "監理技術者資格者証", GridText(dgv, 0, 7))
                                    Assert.Equal("H10/04/01" & vbCrLf & "H20/04/01", GridText(dgv, 0, 8))
                                    f.Close()
                                End Sub)
        End Using
    End Sub

    ' 技術者経歴書: a save that fails on a row (an age past Integer) leaves the stored rows as they were.
    <Fact>
    Public Sub GijutsushaKeirekiFailedSaveKeepsTheStoredRows()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(1, 0, Sub(f)
                                    Dim frm = CType(f, frmGijutsushaKeireki)
                                    frm.tlbBtnSave.PerformClick()
                                    frm.dgvGijutsushaKeirekiData("1", 1).Value = "99999999999"
                                    frm.tlbBtnSave.PerformClick()
                                    f.Close()
                                End Sub)
            OpenPaperWith(1, 0, Sub(f)
                                    Dim dgv = CType(f, frmGijutsushaKeireki).dgvGijutsushaKeirekiData
                                    Assert.Equal({"山田　太郎", "鈴木　花子", "田中　三郎"}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 0)))
                                    f.Close()
                                End Sub)
        End Using
    End Sub

    ' 技術職員名簿確認: the first opening lists the roster's engineers with the hire date of their staff
    ' record; the typed validity periods are saved and come back.
    <Fact>
    Public Sub GmeiboKakuninTakesHireDatesAndReopens()
        Using env As New TestEnv()
            SetWorkFile()
            Dim msgs = OpenPaperWith(2, 0, Sub(f)
                                               Dim frm = CType(f, frmGmeiboKakunin)
                                               Dim dgv = frm.dgvGmeiboKakuninData
                                               Assert.Equal({"山田　太郎", "鈴木　花子", "田中　三郎"}, Enumerable.Range(0, 3).Select(Function(r) GridText(dgv, r, 0)))
                                               Assert.Equal(New Date(2000, 4, 1), CDate2(GridText(dgv, 0, 1)))
                                               dgv("2", 0).Value = "R04/04/01"
                                               dgv("3", 0).Value = "R09/03/31"
                                               frm.tlbBtnSave.PerformClick()
                                               PrintAndClose(frm, frm.tlbBtnPrint)
                                           End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*技術職員名簿確認*#*技術職員名簿確認*#1#0", WaitPrintLog(env))
            OpenPaperWith(2, 0, Sub(f)
                                    Dim dgv = CType(f, frmGmeiboKakunin).dgvGmeiboKakuninData
                                    Assert.Equal({"R04/04/01", "R09/03/31", ""}, {GridText(dgv, 0, 2), GridText(dgv, 0, 3), GridText(dgv, 3, 0)})
                                    f.Close()
                                End Sub)
        End Using
    End Sub

    ' 技術職員名簿確認: a double-clicked date cell (in edit, as the click leaves it) takes the date
    ' dialog's answer: 講習修了 (自) gets the period's start and (至) its end, 採用日 its new date; saved and reopened.
    <Fact>
    Public Sub GmeiboKakuninDoubleClickTakesTheDialogDates()
        Using env As New TestEnv()
            SetWorkFile()
            Dim type6 = Sub(boxes() As TextBox, s As String)
                            For k As Integer = 0 To 5
                                boxes(k).Text = s.Substring(k, 1)
                            Next
                        End Sub
            Call New PaperDriver().On(Of frmGmeiboKakunin)(
                Sub(f)
                    PaperDriver.DoubleClickCell(f.dgvGmeiboKakuninData, "4", 0)
                    PaperDriver.DoubleClickCell(f.dgvGmeiboKakuninData, "1", 0)
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).On(Of frmInputDatePeriod)(
                Sub(d)
                    type6({d.txtDate1, d.txtDate2, d.txtDate3, d.txtDate4, d.txtDate5, d.txtDate6}, "050401")
                    type6({d.txtDate7, d.txtDate8, d.txtDate9, d.txtDate10, d.txtDate11, d.txtDate12}, "100331")
                    d.btnOK.PerformClick()
                End Sub).On(Of frmInputDate)(
                Sub(d)
                    d.lstNengo.SelectedIndex = 0
                    type6({d.txtDate1, d.txtDate2, d.txtDate3, d.txtDate4, d.txtDate5, d.txtDate6}, "020401")
                    d.btnOK.PerformClick()
                End Sub).Run(Sub() OpenPaper(2, 0, 0))
            OpenPaperWith(2, 0, Sub(f)
                                    Dim dgv = CType(f, frmGmeiboKakunin).dgvGmeiboKakuninData
                                    Assert.Equal({"R02/04/01", "R05/04/01", "R10/03/31"}, {GridText(dgv, 0, 1), GridText(dgv, 0, 4), GridText(dgv, 0, 5)})
                                    f.Close()
                                End Sub)
        End Using
    End Sub

    ' 役員等の氏名一覧: the first opening lists the staff records marked as officers with kana, birthday and
    ' sex; the rows are saved and come back.
    <Fact>
    Public Sub ShokaiIchiranTakesOfficersAndReopens()
        Using env As New TestEnv()
            SetWorkFile()
            ShokuinRec(0).Namae(2) = "ヤマダ"
            ShokuinRec(0).Namae(3) = "タロウ"
            ShokuinRec(1).Bunrui(12) = "○"
            ShokuinRec(2).Bunrui(2) = "○"
            ShokuinRec(2).Bunrui(9) = "○"   '省略した役員
            Dim msgs = OpenPaperWith(1001, 10, Sub(f)
                                                   Dim frm = CType(f, frmShokaiIchiran)
                                                   Dim dgv = frm.dgvShokaiIchiranData
                                                   Assert.Equal({"山田　太郎", "ヤマダ タロウ", "男", "鈴木　花子", "女", ""}, {GridText(dgv, 0, 0), GridText(dgv, 0, 1), GridText(dgv, 0, 3), GridText(dgv, 1, 0), GridText(dgv, 1, 3), GridText(dgv, 2, 0)})
                                                   frm.tlbBtnSave.PerformClick()
                                                   PrintAndClose(frm, frm.tlbBtnPreview)
                                               End Sub)
            Assert.Empty(msgs)
            Assert.Contains("0#*役員等の氏名一覧*#*役員等の氏名一覧*#0#0", WaitPrintLog(env))
            OpenPaperWith(1001, 10, Sub(f)
                                        Dim dgv = CType(f, frmShokaiIchiran).dgvShokaiIchiranData
                                        Assert.Equal(New Date(1970, 4, 1), CDate2(GridText(dgv, 0, 2)))
                                        Assert.Equal("女", GridText(dgv, 1, 3))
                                        f.Close()
                                    End Sub)
        End Using
    End Sub

    ' 役員等の氏名一覧: a 生年月日 cell double-clicked while in edit (as Mono begins it) holds the date picked in the
    ' dialog (Mono put the editor's old text back when the edit ended), and the date comes back on reopening.
    <Fact>
    Public Sub ShokaiIchiranDoubleClickTakesTheDialogDate()
        Using env As New TestEnv()
            SetWorkFile()
            Dim got As String = ""
            Call New PaperDriver().On(Of frmShokaiIchiran)(
                Sub(f)
                    Dim dgv = f.dgvShokaiIchiranData
                    PaperDriver.DoubleClickCell(dgv, "2", 0)
                    got = GridText(dgv, 0, 2)
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).On(Of frmInputDate)(
                Sub(d)
                    d.lstNengo.SelectedIndex = 2
                    d.txtDate1.Text = "5"
                    d.txtDate2.Text = "0"
                    d.txtDate3.Text = "1"
                    d.txtDate4.Text = "2"
                    d.txtDate5.Text = "2"
                    d.txtDate6.Text = "4"
                    d.btnOK.PerformClick()
                End Sub).Run(Sub() OpenPaper(1001, 10, 0))
            Assert.Equal("S50/12/24", got)
            OpenPaperWith(1001, 10, Sub(f)
                                        Assert.Equal("S50/12/24", GridText(CType(f, frmShokaiIchiran).dgvShokaiIchiranData, 0, 2))
                                        f.Close()
                                    End Sub)
        End Using
    End Sub

    ' 役員等の氏名一覧: the first pick in a 性別 cell is taken (Mono made the form's BindingContext in the middle of
    ' that edit, rebound the grid and ended the edit with an empty value), a filled cell left without a pick keeps
    ' its entry, and both come back on reopening.
    <Fact>
    Public Sub ShokaiIchiranFirstSexPickIsKept()
        Using env As New TestEnv()
            SetWorkFile()
            ShokuinRec(1).Bunrui(12) = "○"
            OpenPaperWith(1001, 10, Sub(f)
                                        Dim dgv = CType(f, frmShokaiIchiran).dgvShokaiIchiranData
                                        PaperDriver.PickCombo(dgv, "3", 0, "女")
                                        dgv.CurrentCell = dgv("3", 1)
                                        dgv.BeginEdit(False)
                                        dgv.EndEdit()
                                        CType(f, frmShokaiIchiran).tlbBtnSave.PerformClick()
                                        f.Close()
                                    End Sub)
            OpenPaperWith(1001, 10, Sub(f)
                                        Dim dgv = CType(f, frmShokaiIchiran).dgvShokaiIchiranData
                                        Assert.Equal("女|女", GridText(dgv, 0, 3) & "|" & GridText(dgv, 1, 3))
                                        f.Close()
                                    End Sub)
        End Using
    End Sub

    ' ---- the rules the papers rest on ----

    ' The roster pickers: the qualification codes each paper asks for, experience trades where the paper
    ' counts them, never a person deleted from the roster; Nothing takes everyone.
    <Theory>
    <InlineData("002,099", False, "山田　太郎")>
    <InlineData("001,002", True, "山田　太郎,鈴木　花子,田中　三郎")>
    <InlineData("001,002,099", False, "山田　太郎,鈴木　花子")>
    <InlineData("", False, "山田　太郎,鈴木　花子,田中　三郎")>
    Public Sub RosterPickersTakeTheirQualificationsAndSkipTheDeleted(ByVal sCodes As String, ByVal bKeiken As Boolean, ByVal sExpected As String)
        SetWorkFile()
        Dim rec = GetGMeiboShokuinRec(If(sCodes = "", Nothing, Split(sCodes, ",")), bKeiken)
        ' The last element is the picker's spare slot.
        Assert.Equal(Split(sExpected, ","), rec.Take(rec.Length - 1).Select(Function(r) r.sName))
        Assert.Equal("ヤマダ　タロウ", rec(0).sFurigana)
    End Sub

    ' 申立書 pages: a row inserted into a full page pushes its last row onto a new page of the same
    ' engineer; both pages are saved and the second shows the pushed row after reopening.
    <Fact>
    Public Sub JitsumuMoshitateRowInsertFlowsOntoANewPageOfTheSameEngineer()
        Using env As New TestEnv()
            SetWorkFile()
            OpenPaperWith(2702, 27, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMoshitate)
                                        Dim dgv = frm.dgvJitsumuKeikenData
                                        For r As Integer = 0 To 9
                                            dgv("9", r).Value = "会社" & CStr(r + 1)
                                        Next
                                        dgv.CurrentCell = dgv("9", 0)
                                        frm.tlbBtnInsertRow.PerformClick()
                                        Assert.Equal("", GridText(dgv, 0, 9))
                                        Assert.Equal("会社9", GridText(dgv, 9, 9))
                                        Assert.EndsWith("（1ページ/2ページ）", frm.lblTitle.Text)
                                        frm.tlbBtnSave.PerformClick()
                                        frm.Close()
                                    End Sub, DialogResult.OK)
            OpenPaperWith(2702, 27, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMoshitate)
                                        frm.tlbBtnViewNextPage.PerformClick()
                                        Assert.Equal("山田　太郎", frm.cboName.Text)
                                        Assert.Equal("会社10", GridText(frm.dgvJitsumuKeikenData, 0, 9))
                                        Assert.Equal("", GridText(frm.dgvJitsumuKeikenData, 1, 9))
                                        frm.Close()
                                    End Sub)
        End Using
    End Sub

    ' 申立書 combo cells: a picked 業種コード and 年号 are saved and show again on reopening, where editing them
    ' and leaving without a pick keeps them (Mono began the edit with nothing selected and committed ""), and
    ' a new pick replaces the 年号.
    <Fact>
    Public Sub JitsumuMoshitateComboCellsKeepTheirEntry()
        Using env As New TestEnv()
            SetWorkFile()
            Dim seen As String = ""
            OpenPaperWith(2702, 27, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMoshitate)
                                        PaperDriver.PickCombo(frm.dgvJitsumuKeikenData, "0", 0, "01")
                                        PaperDriver.PickCombo(frm.dgvJitsumuKeikenData, "1", 0, "平成")
                                        frm.tlbBtnSave.PerformClick()
                                        frm.Close()
                                    End Sub)
            OpenPaperWith(2702, 27, Sub(f)
                                        Dim frm = CType(f, frmJitsumuMoshitate)
                                        Dim dgv = frm.dgvJitsumuKeikenData
                                        For Each c As String In {"0", "1"}
                                            dgv.CurrentCell = dgv(c, 0)
                                            dgv.BeginEdit(False)
                                            dgv.EndEdit()
                                        Next
                                        seen = GridText(dgv, 0, 0) & "|" & GridText(dgv, 0, 1)
                                        PaperDriver.PickCombo(dgv, "1", 0, "令和")
                                        frm.tlbBtnSave.PerformClick()
                                        frm.Close()
                                    End Sub)
            Assert.True(OpenDBPrefCustom())
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT GyoshuCode, FromNengo FROM t27_JITSUMU_MOSHITATE_SUB WHERE disabled = 0 ORDER BY page, vno", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            seen &= " " & rs.Fields("GyoshuCode").Value & "|" & rs.Fields("FromNengo").Value
            rs.Close()
            CloseDBPrefCustom()
            Assert.Equal("01|平成 01|令和", seen)
        End Using
    End Sub

End Class
