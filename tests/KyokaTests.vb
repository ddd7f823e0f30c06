Imports System.IO
Imports System.Linq

' 許可証明・表紙の書類（建設業許可証明書の各様式、兵庫の許可証明願と証明願、長崎・奈良・東京の証明書類、
' 表紙、変更届、閲覧対象外）：書類一覧から開き、作業ファイルから読み、保存して開き直し、印刷の代わりへ渡す。
Public Class KyokaTests

    ' 書類を OpenPaper で開く。T の画面が前面に出たら act を一度呼び、act の後で画面が使えるようになったら
    ' （印刷の代わりが終わったら）閉じる。メッセージには answers を順に返す（余ったものは No で閉じて失敗）。
    ' それ以外の画面（業種参照の選択、証明願）は出るたびに other に渡す。
    Private Shared Sub OpenAndDo(Of T As Form)(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal act As Action(Of T),
                                              ByVal other As Action(Of Form), ByVal ParamArray answers() As DialogResult)
        ' The answers are consumed front to back, one per message box that appears, so their order
        ' must match the order in which the paper raises its prompts.
        Dim queue As New Queue(Of DialogResult)(answers)
        Dim unexpected As New List(Of String)
        ' Every form that is neither a message box nor T is passed to other only once, even though
        ' the timer sees it again on each tick while it stays on top.
        Dim seen As New HashSet(Of Form)
        ' The state moves only forward. Tick sets 1, the invoked act sets 2, and the enabled check
        ' sets 3. This keeps act from running twice and keeps the form from being closed before
        ' act has finished.
        Dim state As Integer = 0 '0 表示待ち、1 act 中、2 act 済み、3 閉じた
        Dim waited As Integer = 0
        ' The timer ticks on the UI thread every 100 ms, so the handler can touch forms directly.
        ' Work on a form is still posted with BeginInvoke so that the tick returns at once.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' The last visible entry in Application.OpenForms is taken as the
                                 ' form on top, whether that is a message box, the paper, or a
                                 ' dialog the paper opened.
                                 Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                                 If top Is Nothing Then Exit Sub
                                 ' Message boxes are recognised by type name only, since the
                                 ' concrete type is not referenced here.
                                 If top.GetType().FullName.Contains("MessageBox") Then
                                     If queue.Count > 0 Then
                                         top.DialogResult = queue.Dequeue()
                                     Else
                                         ' The text of a surplus message box is read from its
                                         ' non-public msgbox_text field, so the failure report
                                         ' shows which prompt was not expected.
                                         unexpected.Add(CStr(top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top)))
                                         top.DialogResult = DialogResult.No
                                     End If
                                 ElseIf TypeOf top Is T Then
                                     If state = 0 Then
                                         state = 1
                                         ' act is posted rather than called, so the tick handler
                                         ' returns and the timer keeps answering message boxes
                                         ' that act itself raises, for example from Save or Print.
                                         top.BeginInvoke(New MethodInvoker(Sub()
                                                                               Try
                                                                                   act(CType(top, T))
                                                                               Catch ex As Exception
                                                                                   unexpected.Add(ex.ToString())
                                                                               End Try
                                                                               state = 2
                                                                           End Sub))
                                     ElseIf state = 2 Then
                                         '印刷の代わりが終わると画面が使えるようになる（ならなければ失敗として閉じる）
                                         waited += 1
                                         ' waited counts only ticks spent in state 2. At 100 ms
                                         ' per tick, the form gets about 100 ticks, roughly ten
                                         ' seconds, to become enabled again before it is closed as
                                         ' a failure.
                                         If Not top.Enabled AndAlso waited < 100 Then Exit Sub
                                         If Not top.Enabled Then unexpected.Add("the form stayed disabled")
                                         state = 3
                                         ' Closing the paper is what lets OpenPaper return. The
                                         ' assertions below then check everything gathered while
                                         ' it was open.
                                         top.BeginInvoke(New MethodInvoker(AddressOf top.Close))
                                     End If
                                 ElseIf seen.Add(top) Then
                                     top.BeginInvoke(New MethodInvoker(Sub()
                                                                           Try
                                                                               other(top)
                                                                           Catch ex As Exception
                                                                               unexpected.Add(ex.ToString())
                                                                               ' If other throws, its form is closed, so a failed
                                                                               ' dialog does not sit on top and block the paper.
                                                                               top.Close()
                                                                           End Try
                                                                       End Sub))
                                 End If
                             End Sub
        tmr.Start()
        OpenPaper(PaperNo, PrefCode, 0)
        tmr.Stop()
        ' Three things must hold: no unexpected message box or exception, act reached its end, and
        ' every supplied answer was used.
        Assert.Empty(unexpected)
        Assert.True(state >= 2)
        Assert.Empty(queue)
    End Sub

    Private Shared Function PrintLog(ByVal env As TestEnv) As String
        Dim sLog As String = Path.Combine(env.DataFolder, "print.log")
        ' A missing log gives an empty string, so a paper that never printed fails the comparison
        ' instead of throwing.
        Return If(File.Exists(sLog), File.ReadAllText(sLog), "")
    End Function

    '作業ファイルの許可業種：許可日の異なる一般の業種（土木、建築、…）を dates の数だけ
    Private Shared Sub SetPermitDates(ByVal ParamArray dates() As String)
        ' Initialize clears all entries first. Only the first dates.Length trades then get a date
        ' and a check of 1, and calling with no dates leaves none checked.
        PermitDate.Initialize()
        For i As Integer = 0 To dates.Length - 1
            PermitDate.EPmtDate(i) = dates(i)
            PermitDate.EPmtCheck(i) = 1
        Next
    End Sub

    '建設業許可証明書（12）・交付願（42）・結果交付申請書（その他）：会社情報の許可業種を許可日・般特ごとに行にし、
    '申請先は許可行政庁（Ban(0) が 0 なら大臣、それ以外は申請先の知事）、42 では申請先の列を出さない。
    '必要枚数と業種のチェックを保存して開き直すと同じ、印刷は書式印刷へ
    <Theory>
    <InlineData(1201, 12, "27", "千葉県知事")>
    <InlineData(4201, 42, "27", "")>
    <InlineData(8, 29, "0", "国土交通大臣")>
    Public Sub KakuninShomeiTakesTheTradesSavesReopensAndPrints(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal sBan As String, ByVal sAuthority As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        ' Ban(0) selects the authority. With "0", for example, the last case expects 国土交通大臣. The
        ' other cases expect the governor of the PrefCode prefecture, as in 12 → 千葉県知事.
        KihonWisRec2004.Ban(0) = sBan
        Using env As New TestEnv
            '会社情報の許可業種を読み込みますか → OK、読み込みました → OK
            OpenAndDo(Of frmKyokaKakuninShomei)(PaperNo, PrefCode,
                Sub(f)
                    With f.dgvKyokaGyoshuData
                        ' Row 0 holds the first grouped permit, with its date already in the
                        ' Japanese era format.
                        Assert.Equal({"H31/04/01", "般", "31", "123456", "1", "2"}, {"1", "2", "3", "4", "5", "6"}.Select(Function(c) CStr(.Item(c, 0).Value)))
                        Assert.Equal({"R03/06/15", "2", "1"}, {"1", "5", "6"}.Select(Function(c) CStr(.Item(c, 1).Value)))
                        ' Column "0" is the authority column. It is hidden exactly when no
                        ' authority text is expected, which is the 42 case.
                        Assert.Equal(sAuthority <> "", .Columns("0").Visible)
                        If sAuthority <> "" Then Assert.Equal(sAuthority, CStr(.Item("0", 0).FormattedValue))
                        .Item("7", 0).Value = "1"      '大工
                    End With
                    f.txtNeedNum.Text = "3"
                    f.tlbBtnSave.PerformClick()
                    f.tlbBtnPrint.PerformClick()
                End Sub, Nothing, DialogResult.OK, DialogResult.OK)
            ' The reopen passes no answers, so a repeat of the read-trades prompt would fail. The
            ' saved count and the column 7 value set before saving must come back.
            OpenAndDo(Of frmKyokaKakuninShomei)(PaperNo, PrefCode,
                Sub(f)
                    Assert.Equal("3", f.txtNeedNum.Text)
                    Assert.Equal({"1", "1", "2"}, {"5", "7", "8"}.Select(Function(c) CStr(f.dgvKyokaGyoshuData(c, 0).Value)))
                End Sub, Nothing)
            ' Both the save-and-print run and the reopen share one env, so the log holds the
            ' single print from the first run.
            Assert.Equal("0#*許可*証明願*#*許可*証明*願*#1#0", PrintLog(env).Trim())
        End Using
    End Sub

    '４行のページ：行の挿入で最後の行は次のページ（新しいページ）の先頭へ移り、行の削除はその行を空にする（詰めない）。
    '許可業種参照で「ページを追加」を選ぶと、会社情報の業種が最後の次のページに入る
    <Fact>
    Public Sub RowsMoveAcrossPagesAndTheTradeReferenceAddsAPage()
        Assert.True(StartTests.LoadSampleWorkFile())
        SetPermitDates("2001/04/01", "2005/04/01", "2010/04/01", "2015/04/01")
        Using env As New TestEnv
            ' This reads column "1", the permit date, for the four rows of the page currently
            ' shown.
            Dim Dates = Function(f As frmKyokaKakuninShomei) Enumerable.Range(0, 4).Select(Function(r) CStr(f.dgvKyokaGyoshuData("1", r).Value)).ToArray()
            '読込の確認・結果、行挿入の確認、行削除の確認、業種参照の確認（ページ追加）・結果
            OpenAndDo(Of frmKyokaKakuninShomei)(1201, 12,
                Sub(f)
                    Assert.Equal({"H13/04/01", "H17/04/01", "H22/04/01", "H27/04/01"}, Dates(f))
                    ' Inserting at row 1 pushes rows 1–3 down. Row 3 (H27) no longer fits in four
                    ' rows and moves to a new page 2.
                    f.dgvKyokaGyoshuData.CurrentCell = f.dgvKyokaGyoshuData("4", 1)
                    f.tlbBtnInsertRow.PerformClick()
                    Assert.Equal({"H13/04/01", "", "H17/04/01", "H22/04/01"}, Dates(f))
                    f.tlbBtnViewNextPage.PerformClick()
                    Assert.Equal({"H27/04/01", "", "", ""}, Dates(f))
                    Assert.EndsWith("（2ページ/2ページ）", f.lblTitle.Text)

                    f.dgvKyokaGyoshuData.CurrentCell = f.dgvKyokaGyoshuData("4", 0)
                    ' Deleting row 0 on page 2 blanks its date and column "4" without pulling rows
                    ' up. Column "5" keeps "2", and the page count stays at 2.
                    f.tlbBtnDeleteRow.PerformClick()
                    Assert.Equal({"", "", "", ""}, Dates(f))
                    Assert.Equal({"", "2"}, {"4", "5"}.Select(Function(c) CStr(f.dgvKyokaGyoshuData(c, 0).Value)))
                    Assert.EndsWith("（2ページ/2ページ）", f.lblTitle.Text)

                    ' The dialog handler below picks the add-page mode, so the four company trades
                    ' fill a third page instead of overwriting the current one.
                    f.btnGyoshuSansho.PerformClick()
                    Assert.EndsWith("（3ページ/3ページ）", f.lblTitle.Text)
                    Assert.Equal({"H13/04/01", "H17/04/01", "H22/04/01", "H27/04/01"}, Dates(f))
                    f.tlbBtnSave.PerformClick()
                End Sub,
                Sub(dlg) CType(dlg, frmSelectGyoshuSanshoMode).btnAdd.PerformClick(),
                DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        End Using
    End Sub

    '見出し（必要枚数）を直してすぐ行を挿入すると、はみ出す行は直した見出しの新しいページへ移る（見出しの違う次のページへは入らない）
    <Fact>
    Public Sub InsertedRowAfterAHeaderEditMovesToAPageWithThatHeader()
        Assert.True(StartTests.LoadSampleWorkFile())
        ' Five trades fill page 1 and put the fifth on page 2, whose header still carries the old
        ' required count.
        SetPermitDates("2001/04/01", "2005/04/01", "2010/04/01", "2015/04/01", "2020/04/01")
        Using env As New TestEnv
            OpenAndDo(Of frmKyokaKakuninShomei)(1201, 12,
                Sub(f)
                    f.txtNeedNum.Text = "3"
                    f.dgvKyokaGyoshuData.CurrentCell = f.dgvKyokaGyoshuData("4", 1)
                    ' Because page 1's header now differs from page 2's, the row pushed out by the
                    ' insert opens a new page instead of joining page 2. That gives three pages in
                    ' all.
                    f.tlbBtnInsertRow.PerformClick()
                    Assert.EndsWith("（1ページ/3ページ）", f.lblTitle.Text)
                    f.tlbBtnViewNextPage.PerformClick()
                    Assert.Equal({"H27/04/01", "3"}, {CStr(f.dgvKyokaGyoshuData("1", 0).Value), f.txtNeedNum.Text})
                End Sub, Nothing, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
        End Using
    End Sub

    '貼り付け：Integer を超える数の欄は空になって次の欄へ進み、引用符で囲まれていない改行入りの値も貼れる
    <Fact>
    Public Sub PasteBlanksAHugeNumberAndTakesALineBreakWithoutQuotes()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            OpenAndDo(Of frmKyokaKakuninShomei)(1201, 12,
                Sub(f)
                    ' The first value exceeds Integer and is pasted into column "3". The second
                    ' contains a bare LF, which is not treated as a row break.
                    Clipboard.SetText("123456789012" & vbTab & "12" & vbLf & "34")
                    f.dgvKyokaGyoshuData.CurrentCell = f.dgvKyokaGyoshuData("3", 0)
                    PaperDriver.CallPrivate(f, "dgvPaste")
                    ' Column "3" ends up empty, and column "4" gets 12 and 34 joined and padded
                    ' with zeros to six digits.
                    Assert.Equal({"", "001234"}, {"3", "4"}.Select(Function(c) CStr(f.dgvKyokaGyoshuData(c, 0).Value)))
                End Sub, Nothing, DialogResult.OK, DialogResult.OK, DialogResult.No)
        End Using
    End Sub

    '許可証明願（兵庫）：許可業種は会社情報から、保存した使用目的・申請日は「証明願を作成する」で証明願へ渡り、
    '証明願で直して保存すると開き直しても同じ。どちらも印刷は書式印刷へ
    <Fact>
    Public Sub KyokaShomeiHyogoHandsPurposeAndDateToShomeiNegai()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            OpenAndDo(Of frmKyokaShomeiHyogo)(2804, 28,
                Sub(f)
                    ' Only the trades checked in the sample company data are ticked.
                    Assert.Equal({True, True, False}, {f.chkDoboku.Checked, f.chkKenchiku.Checked, f.chkDaiku.Checked})
                    f.txtShiyoMokuteki.Text = "経営事項審査"
                    f.txtSubmitDate.Text = "令和07年01月10日"
                    f.tlbBtnSave.PerformClick()
                    f.tlbBtnPrint.PerformClick()
                End Sub, Nothing)
            OpenAndDo(Of frmKyokaShomeiHyogo)(2804, 28,
                Sub(f)
                    Assert.Equal({"経営事項審査", "令和07年01月10日"}, {f.txtShiyoMokuteki.Text, f.txtSubmitDate.Text})
                    ' The 証明願 form opened here is not frmKyokaShomeiHyogo, so it goes to the
                    ' dialog handler. That handler closes it itself after saving.
                    f.btnMakeShomeiNegai.PerformClick()
                End Sub,
                Sub(dlg)
                    Dim negai = CType(dlg, frmShomeiNegaiHyogo)
                    Assert.Equal({"証明願", "経営事項審査", "令和07年01月10日"}, {negai.lblTitle.Text, negai.txtShiyoMokuteki.Text, negai.txtSubmitDate.Text})
                    negai.txtShiyoMokuteki.Text = "入札参加資格審査"
                    negai.tlbBtnSave.PerformClick()
                    negai.Close()
                End Sub)
            ' Paper 2801 opens the 証明願 directly and must show the purpose saved from inside the
            ' dialog, together with the date carried over.
            OpenAndDo(Of frmShomeiNegaiHyogo)(2801, 28,
                Sub(f)
                    Assert.Equal({"入札参加資格審査", "令和07年01月10日"}, {f.txtShiyoMokuteki.Text, f.txtSubmitDate.Text})
                    f.tlbBtnPrint.PerformClick()
                End Sub, Nothing)
            ' There are two print lines, one per paper, in print order. The split accepts either
            ' LF or CRLF endings.
            Assert.Equal({"0#*許可証明願*#*許可証明願*#1#0", "0#証明願*#証明願*#1#0"}, PrintLog(env).Trim().Split({vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        End Using
    End Sub

    '一枚ものの書類：開くと会社情報（loaded の欄）が出て、欄（field）を入れて保存し、開き直すと同じ。印刷は書式印刷へ
    <Theory>
    <InlineData(4202, 42, "txtDoboku", "1", "txtSubmitDate", "令和07年01月10日", "*建設業許可証明書交付願*")>
    <InlineData(2904, 29, "", "", "txtNeedNum", "5", "*証明*確認*申請書*")>
    <InlineData(1303, 13, "txtShinseishaName", "株式会社見本建設", "txtShiyoMokuteki", "入札参加資格審査", "建設業許可証明書発行申込書")>
    <InlineData(2803, 28, "", "", "txtShoriKeika0", "受付", "*建設業許可申請書　表紙*")>
    <InlineData(2707, 27, "", "", "chkShinki", "True", "*建設業許可申請書　表紙*")>
    <InlineData(2708, 27, "", "", "chkKeikan", "True", "*建設業許可申請書　表紙*閲覧不可*")>
    <InlineData(3302, 33, "", "", "chkTodoke7", "True", "*建設業許可申請書及び添付書類等の変更届*")>
    <InlineData(1401, 14, "", "", "txtNaiyou", "新規", "*閲覧対象外法定書類(申請用)*")>
    <InlineData(1402, 14, "", "", "txtNaiyou", "業種追加", "*閲覧対象外法定書類(変更届用)*")>
    Public Sub OnePagePapersLoadSaveReopenAndPrint(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal sLoaded As String, ByVal sLoadedText As String,
                                                   ByVal sField As String, ByVal sValue As String, ByVal sPattern As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            ' Single makes the case fail if the name matches no control or more than one,
            ' searching the form and all nested containers.
            Dim Field = Function(f As Form, sName As String) f.Controls.Find(sName, True).Single()
            ' Check boxes are compared as "True"/"False" strings, so the InlineData values for
            ' them are written as "True".
            Dim Value = Function(c As Control) If(TypeOf c Is CheckBox, CStr(CType(c, CheckBox).Checked), c.Text)
            ' Only ToolStrips placed directly on the form are searched, and their items are
            ' searched without recursion.
            Dim Tool = Function(f As Form, sName As String) f.Controls.OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Find(sName, False)).Single()
            ' With T as Form, the first visible form that is not a message box is treated as the
            ' paper, so no dialog handler is needed.
            OpenAndDo(Of Form)(PaperNo, PrefCode,
                Sub(f)
                    If sLoaded <> "" Then Assert.Equal(sLoadedText, Value(Field(f, sLoaded)))
                    Dim c As Control = Field(f, sField)
                    ' A check box is always set to True whatever sValue holds, which is why every
                    ' check box case passes "True".
                    If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True Else c.Text = sValue
                    Tool(f, "tlbBtnSave").PerformClick()
                    Tool(f, "tlbBtnPrint").PerformClick()
                End Sub, Nothing)
            OpenAndDo(Of Form)(PaperNo, PrefCode, Sub(f) Assert.Equal(sValue, Value(Field(f, sField))), Nothing)
            ' Only the leading part of the log is checked, against the document's wildcard
            ' pattern, after the "0#" prefix.
            Assert.StartsWith("0#" & sPattern & "#", PrintLog(env))
        End Using
    End Sub
    '許可証明書交付願（長崎）：業種を入れずに許可日だけを保存すると、会社情報にも業種がなければ開き直しても許可日は残る
    <Fact>
    Public Sub KyokaShomeiNagasakiKeepsAPermitDateSavedWithoutTrades()
        Assert.True(StartTests.LoadSampleWorkFile())
        ' With no dates given, no trade stays checked, and Kyo_Rec is cleared as well. Neither the
        ' work file nor the company record can supply trades on reopen.
        SetPermitDates()
        Kyo_Rec.Initialize()
        Using env As New TestEnv
            OpenAndDo(Of frmKyokaShomeiNagasaki)(4202, 42,
                Sub(f)
                    f.txtPmtDate.Text = "令和03年06月15日"
                    f.tlbBtnSave.PerformClick()
                End Sub, Nothing)
            OpenAndDo(Of frmKyokaShomeiNagasaki)(4202, 42, Sub(f) Assert.Equal("令和03年06月15日", f.txtPmtDate.Text), Nothing)
        End Using
    End Sub

    '申請者情報入力：連動して解除の確認でキャンセルしても、連動前に入れた申請者の値は残り、解除すると出る
    <Fact>
    Public Sub ApplicantLinkCancelKeepsTheEnteredApplicant()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim sShown As String = Nothing
            Dim drv As New PaperDriver
            '会社情報を参照しますか → キャンセル
            drv.Answer(DialogResult.Cancel) _
               .On(Of frmInputShinseisha)(Sub(f)
                                              f.txtCorpName.Text = "株式会社例示工務店"
                                              f.chkKihonRendo.Checked = True
                                              f.chkKihonRendo.Checked = False
                                          End Sub).Answer(DialogResult.Cancel) _
               .On(Of frmInputShinseisha)(Sub(f) f.chkKihonRendo.Checked = False).Answer(DialogResult.OK) _
               .On(Of frmInputShinseisha)(Sub(f)
                                              ' The name is captured before cancelling, because
                                              ' the value checked is what the form shows, not what
                                              ' is stored.
                                              sShown = f.txtCorpName.Text
                                              f.btnCancel.PerformClick()
                                          End Sub)
            ' Everything registered on drv happens inside this call. sShown stays Nothing if the
            ' last form step never ran.
            drv.Run(Sub() InputShinseishaData(0, "frmKyokaShomeiNagasaki", 42))
            Assert.Equal("株式会社例示工務店", sShown)
        End Using
    End Sub
End Class
