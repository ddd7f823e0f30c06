Imports System.IO
Imports System.Linq

' 確認資料の送付について：書類一覧から開く三つの画面（旧様式 frmKakuninSofu、ページ形式 frmKakuninSofuH25、
' 一覧形式 frmKakuninSofuH26）と、その画面が拠る決まり。
Public Class KakuninSofuTests

    ' 書類を OpenPaper で開き、画面が出たら act を一度呼んで閉じる（印刷の後は、印刷の代わりが終わって画面が
    ' 使えるようになってから）。途中のメッセージには answers を順に返し、想定外のものは No で閉じて失敗とする。
    Private Shared Sub OpenAndDo(Of T As Form)(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal act As Action(Of T),
                                              ByVal ParamArray answers() As DialogResult)
        ' Answers are handed out in the order the message boxes appear. A box that finds the queue
        ' empty fails the test, and so does an answer left unused at the end.
        Dim queue As New Queue(Of DialogResult)(answers)
        Dim unexpected As New List(Of String)
        Dim state As Integer = 0 '0 表示待ち、1 act 中、2 act 済み、3 閉じた
        ' A Windows Forms timer ticks on the UI thread through the message loop. It therefore
        ' keeps firing while OpenPaper runs the paper's form, and also inside any message box that
        ' the form or act opens.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' The last visible entry of OpenForms is taken as the window now
                                 ' in front. A tick with no visible form does nothing.
                                 Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                                 If top Is Nothing Then Exit Sub
                                 ' Message boxes are recognized by their type name containing
                                 ' "MessageBox", not by a type test.
                                 If top.GetType().FullName.Contains("MessageBox") Then
                                     If queue.Count > 0 Then
                                         top.DialogResult = queue.Dequeue()
                                     Else
                                         ' With no answer left, the box's text is read through its
                                         ' non-public msgbox_text field, so the failure names the
                                         ' message that was not expected.
                                         unexpected.Add(CStr(top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top)))
                                         top.DialogResult = DialogResult.No
                                     End If
                                 ElseIf TypeOf top Is T AndAlso state = 0 Then
                                     ' state goes to 1 before act is posted. Later ticks, which
                                     ' still run inside the message boxes act opens, can then
                                     ' answer those boxes without starting act a second time.
                                     state = 1
                                     ' BeginInvoke runs act after this tick returns, so act can
                                     ' open modal dialogs without blocking the timer handler. An
                                     ' exception in act is recorded instead of escaping into the
                                     ' message loop.
                                     top.BeginInvoke(New MethodInvoker(Sub()
                                                                           Try
                                                                               act(CType(top, T))
                                                                           Catch ex As Exception
                                                                               unexpected.Add(ex.ToString())
                                                                           End Try
                                                                           state = 2
                                                                       End Sub))
                                 ElseIf TypeOf top Is T AndAlso state = 2 AndAlso top.Enabled Then
                                     state = 3
                                     ' Close is posted as well, so it runs outside the tick. Any
                                     ' question the close raises is answered from the queue like
                                     ' the others.
                                     top.BeginInvoke(New MethodInvoker(AddressOf top.Close))
                                 End If
                             End Sub
        tmr.Start()
        ' OpenPaper returns only after the paper's form has closed, which is why the timer is
        ' stopped after it.
        OpenPaper(PaperNo, PrefCode, 0)
        tmr.Stop()
        Assert.Empty(unexpected)
        ' state 3 means the form appeared, act ran to its end and the close was issued. A form
        ' that never opened leaves state at 0.
        Assert.Equal(3, state)
        Assert.Empty(queue)
    End Sub

    ' prefcustom.dat の行（列を | でつないだもの）
    Private Shared Function Rows(ByVal sql As String) As List(Of String)
        ' Each row becomes one text, its columns joined by "|", with a NULL column giving an empty
        ' text. For example, page 1, vno 2 and a NULL OfficeName give "1|2|".
        Dim ret As New List(Of String)
        ' The database is opened here and closed again before returning, so each call stands alone
        ' between two openings of a paper.
        Assert.True(OpenDBPrefCustom())
        Dim rs As New ADODB.Recordset
        rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            Dim vals As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                vals.Add(CStr(If(IsDBNull(rs.Fields(i).Value), "", rs.Fields(i).Value)))
            Next
            ret.Add(String.Join("|", vals))
            rs.MoveNext()
        Loop
        rs.Close()
        CloseDBPrefCustom()
        Return ret
    End Function

    Private Shared Function PrintLog(ByVal env As TestEnv) As String
        ' print.log in the test's data folder is where WsDesignDummyWisky appends its argument
        ' line. ReadAllText throws if nothing has been printed yet.
        Return File.ReadAllText(Path.Combine(env.DataFolder, "print.log"))
    End Function

    '一覧形式：作業ファイルの従たる営業所が表の行になり、日付・届出区分・行のチェックを保存して開き直すと同じ、印刷は書式印刷へ
    <Fact>
    Public Sub ListFormTakesTheOfficesSavesReopensAndPrints()
        ' The sample work file supplies the company and branch records the paper shows. TestEnv
        ' gives a fresh data folder, so the first opening finds no saved rows.
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim names As New List(Of String)
            OpenAndDo(Of frmKakuninSofuH26)(4, 27, Sub(f)
                                                       ' Cells(1) holds the office name. The first row is
                                                       ' the main office, followed by one row per branch of
                                                       ' the work file.
                                                       For Each r As DataGridViewRow In f.dgvEigyousyoData.Rows
                                                           names.Add(CStr(r.Cells(1).Value))
                                                       Next
                                                       f.txtSubmitDate.Text = "R6/7/1"
                                                       f.txtAccepteDate.Text = "R6/7/5"
                                                       f.chkShu1.Checked = True
                                                       ' Column 5 of the second row (東京営業所) is ticked, and
                                                       ' on reopening only that row reads True.
                                                       f.dgvEigyousyoData(5, 1).Value = True
                                                       f.mnuFileSave.PerformClick()
                                                       f.mnuFilePrint.PerformClick()
                                                   End Sub)
            Assert.Equal({"主たる営業所", "東京営業所", "神戸営業所"}, names)
            Dim shown As New List(Of String)
            OpenAndDo(Of frmKakuninSofuH26)(4, 27, Sub(f)
                                                       ' Dates typed as "R6/7/1" come back in full era
                                                       ' form, "令和06年07月01日", after the save and reload.
                                                       shown.Add(f.txtSubmitDate.Text & "|" & f.txtAccepteDate.Text & "|" & f.chkShu0.Checked & "|" & f.chkShu1.Checked)
                                                       For Each r As DataGridViewRow In f.dgvEigyousyoData.Rows
                                                           shown.Add(CStr(r.Cells(1).Value) & "|" & CStr(r.Cells(5).Value))
                                                       Next
                                                   End Sub)
            Assert.Equal({"令和06年07月01日|令和06年07月05日|False|True", "主たる営業所|False", "東京営業所|True", "神戸営業所|False"}, shown)
            ' Equal against a single line shows that exactly one print ran over both openings.
            ' CR-LF is folded to LF so the check holds whichever line ending the log got.
            Assert.Equal("0#*許可申請書*確認資料*#*建設業許可*確認資料*#1#1" & vbLf, PrintLog(env).Replace(vbCrLf, vbLf))
        End Using
    End Sub

    'ページ形式（109）：作業ファイルの会社・営業所が出て、経管を職員から選んで保存すると開き直しても同じ、印刷は書式印刷へ
    <Fact>
    Public Sub PagedFormTakesTheCompanySavesReopensAndPrints()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim shown As New List(Of String)
            ' Paper 3 with code 109 opens the paged form.
            OpenAndDo(Of frmKakuninSofuH25)(3, 109, Sub(f)
                                                        shown.Add(f.txtOfficeName.Text & "|" & f.cboMinCode.Text & "|" & f.txtPmtNo.Text & "|" & f.chkSekininshaToki.Text)
                                                        shown.Add(String.Join(",", f.lstJuEigyosho.Items.Cast(Of Object)()))
                                                        ' Picking the first staff name also fills the
                                                        ' birthday. The second opening reads both back.
                                                        f.cboSekininshaName.SelectedIndex = 0
                                                        f.mnuFileSave.PerformClick()
                                                        f.mnuFilePrint.PerformClick()
                                                    End Sub)
            OpenAndDo(Of frmKakuninSofuH25)(3, 109, Sub(f) shown.Add(f.cboSekininshaName.Text & "|" & f.txtSekininshaBirthday.Text))
            Assert.Equal({"本店|大阪府知事許可|123456|登記簿謄本等", "東京営業所,神戸営業所", "見本　太郎|昭和35年05月10日"}, shown)
            ' Contains is used here, so the check is only that a line with these arguments was
            ' logged.
            Assert.Contains("*許可申請書*確認資料*#*建設業許可*確認資料*#1#1", PrintLog(env))
        End Using
    End Sub

    '旧様式：作業ファイルの会社・営業所が出て、受付日を保存すると開き直しても同じ、印刷は書式印刷へ
    <Fact>
    Public Sub OldFormTakesTheCompanySavesReopensAndPrints()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim shown As New List(Of String)
            OpenAndDo(Of frmKakuninSofu)(5, 27, Sub(f)
                                                    shown.Add(f.txtOfficeName.Text & "|" & f.cboMinCode.Text & "|" & f.txtOfficeTel.Text)
                                                    ' In the old form the branch list holds
                                                    ' DictionaryEntry items whose keys are the office
                                                    ' names.
                                                    shown.Add(String.Join(",", f.lstJuEigyosho.Items.Cast(Of DictionaryEntry)().Select(Function(d) CStr(d.Key))))
                                                    f.txtAcceptDate.Text = "R6/8/20"
                                                    f.mnuFileSave.PerformClick()
                                                    f.mnuFilePrint.PerformClick()
                                                End Sub)
            ' The reopened form shows the accept date in full era form and still lists two
            ' branches.
            OpenAndDo(Of frmKakuninSofu)(5, 27, Sub(f) shown.Add(f.txtAcceptDate.Text & "|" & f.lstJuEigyosho.Items.Count))
            Assert.Equal({"本店|大阪府知事許可|06-6000-1234", "東京営業所,神戸営業所", "令和06年08月20日|2"}, shown)
            Assert.Contains("*許可申請書*確認資料*#*建設業許可*確認資料*#1#1", PrintLog(env))
        End Using
    End Sub

    '営業所マスタ参照（一覧形式）：作業ファイルの従たる営業所のうち、名前が空白の違いだけで表にあるものは足さず、無いものだけ行に足す
    <Fact>
    Public Sub MasterButtonAddsOnlyBranchesNotInTheList()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim names As New List(Of String)
            OpenAndDo(Of frmKakuninSofuH26)(4, 27, Sub(f)
                                                       ' The full-width space makes this name differ from
                                                       ' the work file's 東京営業所 only by white space. The
                                                       ' master button must not add that office again.
                                                       f.dgvEigyousyoData(1, 1).Value = "東京　営業所"
                                                       ' MstEigyoRec and MstEigyoNum are the program's
                                                       ' shared records loaded from the work file. A third
                                                       ' branch is copied from the second and renamed, so
                                                       ' the master holds exactly one office missing from
                                                       ' the grid. Every test here reloads the work file
                                                       ' first, so this change does not carry over.
                                                       ReDim Preserve MstEigyoRec(2)
                                                       MstEigyoRec(2) = MstEigyoRec(1)
                                                       MstEigyoRec(2).Name = "名古屋営業所"
                                                       MstEigyoNum = 3
                                                       ' The button raises two message boxes, answered from
                                                       ' the queue with OK and then No.
                                                       f.btnMast.PerformClick()
                                                       For Each r As DataGridViewRow In f.dgvEigyousyoData.Rows
                                                           names.Add(CStr(r.Cells(1).Value) & "|" & CStr(r.Cells(2).Value))
                                                       Next
                                                   End Sub, DialogResult.OK, DialogResult.No)
            ' Column 2 is empty for the main office and reads 営業所 for each branch. 名古屋営業所 is the
            ' only row added.
            Assert.Equal({"主たる営業所|", "東京　営業所|営業所", "神戸営業所|営業所", "名古屋営業所|営業所"}, names)
        End Using
    End Sub

    'ページ（ページ形式、103）：主たる営業所のページは page 1, 2 の行に、従たる営業所のページは page（営業所）と vno（ページ）の行に
    '保存され、開き直すと従たる営業所は一つのまま。1ページ消して保存すると、使わなくなった行は消さずに無効（disabled）にする
    <Fact>
    Public Sub PagesSaveAsRowsAndADeletedPageIsDisabled()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            ' Paper 3 with code 103 is used. One page is added for the main office; then, with
            ' branch editing on, one more page is added for the current branch.
            OpenAndDo(Of frmKakuninSofuH25)(3, 103, Sub(f)
                                                        f.mnuPEditAddPage.PerformClick()
                                                        f.mnuViewNextPage.PerformClick()
                                                        f.txtOfficeName.Text = "本店別館"
                                                        f.rdoEditJuEigyosho.Checked = True
                                                        f.mnuPEditAddPage.PerformClick()
                                                        f.mnuFileSave.PerformClick()
                                                    End Sub)
            ' The main office's two pages are saved as rows with page 1 and page 2.
            Assert.Equal({"1|本店", "2|本店別館"}, Rows("SELECT page, OfficeName FROM tKAN_KAKUNINSOFU_MAIN WHERE disabled = 0 ORDER BY page"))
            ' In the branch table, page numbers the branch and vno numbers its page. 東京営業所 has
            ' pages 1 and 2 (the added one has no office name), and 神戸営業所 has one page.
            Assert.Equal({"1|1|東京営業所", "1|2|", "2|1|神戸営業所"}, Rows("SELECT page, vno, OfficeName FROM tKAN_KAKUNINSOFU_SUB WHERE disabled = 0 ORDER BY page, vno"))
            Dim offices As Integer = 0
            OpenAndDo(Of frmKakuninSofuH25)(3, 103, Sub(f)
                                                        ' Two branches after reopening show that the extra
                                                        ' page was not read back as a third branch.
                                                        offices = f.lstJuEigyosho.Items.Count
                                                        f.mnuViewNextPage.PerformClick()
                                                        ' Deleting the second main-office page raises one
                                                        ' message box, answered OK.
                                                        f.mnuPEditDeletePage.PerformClick()
                                                        f.mnuFileSave.PerformClick()
                                                    End Sub, DialogResult.OK)
            Assert.Equal(2, offices)
            ' This query has no disabled filter. The deleted page's row is still there with its
            ' name, only marked disabled = 1.
            Assert.Equal({"1|0|本店", "2|1|本店別館"}, Rows("SELECT page, disabled, OfficeName FROM tKAN_KAKUNINSOFU_MAIN ORDER BY page"))
        End Using
    End Sub

    '許可番号欄の許可行政庁（ページ形式の初回）：作業ファイルの Ban(0) が 0 なら大臣、それ以外は GetShinseiSaki の知事に「許可」
    <Theory>
    <InlineData("0", "国土交通大臣許可")>
    <InlineData("13", "東京都知事許可")>
    Public Sub AuthorityComesFromTheWorkFile(ByVal ban As String, ByVal expected As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        ' Ban(0) of the loaded work record is changed in memory after loading, before the form
        ' reads it.
        KihonWisRec2004.Ban(0) = ban
        Using env As New TestEnv
            Dim shown As String = Nothing
            ' Only the authority text is read. One message box is expected and is answered No.
            OpenAndDo(Of frmKakuninSofuH25)(3, 109, Sub(f) shown = f.cboMinCode.Text, DialogResult.No)
            Assert.Equal(expected, shown)
        End Using
    End Sub

    '旧様式：従たる営業所をクリックで選んだ後に別の営業所を選ぶと、その営業所が出る
    <Fact>
    Public Sub OldFormShowsTheBranchSelectedAfterAClick()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim shown As New List(Of String)
            OpenAndDo(Of frmKakuninSofu)(5, 27, Sub(f)
                                                    f.rdoEditJuEigyosho.Checked = True
                                                    ' Setting SelectedIndex does not raise Click. The
                                                    ' list's protected OnClick is therefore called
                                                    ' through PaperDriver.CallPrivate to stand for the
                                                    ' user's click.
                                                    f.lstJuEigyosho.SelectedIndex = 1
                                                    PaperDriver.CallPrivate(f.lstJuEigyosho, "OnClick", EventArgs.Empty)
                                                    shown.Add(f.txtOfficeName.Text)
                                                    ' After that click, a plain change of selection
                                                    ' (index 0, 東京営業所) must still update the office
                                                    ' name.
                                                    f.lstJuEigyosho.SelectedIndex = 0
                                                    shown.Add(f.txtOfficeName.Text)
                                                End Sub, DialogResult.No)
            Assert.Equal({"神戸営業所", "東京営業所"}, shown)
        End Using
    End Sub

    'ページ形式：従たる営業所を上へ、下へ動かしても、入れ替わった隣の営業所は消えない
    <Fact>
    Public Sub PagedFormMovesABranchUpAndDownKeepingItsNeighbour()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim shown As New List(Of String)
            OpenAndDo(Of frmKakuninSofuH25)(3, 109, Sub(f)
                                                        f.rdoEditJuEigyosho.Checked = True
                                                        ' Index 1 is 神戸営業所. Moving it up swaps it with
                                                        ' 東京営業所, and moving it down swaps them back; both
                                                        ' names stay in the list each time.
                                                        f.lstJuEigyosho.SelectedIndex = 1
                                                        f.btnUp.PerformClick()
                                                        shown.Add(String.Join(",", f.lstJuEigyosho.Items.Cast(Of Object)()))
                                                        f.btnDown.PerformClick()
                                                        shown.Add(String.Join(",", f.lstJuEigyosho.Items.Cast(Of Object)()))
                                                    End Sub, DialogResult.No)
            Assert.Equal({"神戸営業所,東京営業所", "東京営業所,神戸営業所"}, shown)
        End Using
    End Sub

    '一覧形式：主たる営業所の行から選んで削除すると、従たる営業所の行は消え、閉じるときに保存を確かめる
    <Fact>
    Public Sub ListFormAsksToSaveAfterDeletingFromTheMainRowDown()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim rows As Integer = 0
            OpenAndDo(Of frmKakuninSofuH26)(4, 27, Sub(f)
                                                       ' The current cell is on the first branch row while
                                                       ' the main office row is also selected, so the
                                                       ' selection runs from the main row down.
                                                       f.dgvEigyousyoData.CurrentCell = f.dgvEigyousyoData(1, 1)
                                                       f.dgvEigyousyoData(1, 0).Selected = True
                                                       ' Saving first means that any save question at close
                                                       ' comes from the deletion alone.
                                                       f.mnuFileSave.PerformClick()
                                                       f.mnuEditDeleteRow.PerformClick()
                                                       ' OpenAndDo fails unless all three queued answers
                                                       ' (OK, OK and No) are used, so the deletion and the
                                                       ' close must raise exactly those three boxes.
                                                       rows = f.dgvEigyousyoData.Rows.Count
                                                   End Sub, DialogResult.OK, DialogResult.OK, DialogResult.No)
            Assert.Equal(2, rows)
        End Using
    End Sub

End Class
