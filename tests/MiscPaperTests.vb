Imports System.Linq

' チェックリスト 静岡, 兼業費用等整理表, 経審提出票, 審査調書, 大阪・兵庫・奈良の表紙, 経理処理確認, 変更届出書の訂正, 別とじ用表紙:
' 書類はメニューと同じ OpenPaper で開き、PaperDriver で操作して保存・再表示・印刷を確かめる。
Public Class MiscPaperTests

    ' チェックリスト（申請者用 / 届出者用）：初めて開くと許可業種は作業ファイルから。区分・業種または土木事務所、提出日、
    ' 経管、期間計算（業種は一覧から選ぶ）、合計年数と 2 ページ目の専任技術者を保存し、開き直すと同じものが出る。印刷へ
    <Theory>
    <InlineData(2201, "申請者用チェックリスト（1ページ/2ページ）|True True|令和05年04月01日|見本　太郎|2 建 平成31年04月01日|3 6|例示　次郎", "*建設業許可　申請者用チェックリスト*")>
    <InlineData(2202, "届出者用チェックリスト（1ページ/2ページ）|静岡土木事務所|令和05年04月01日|見本　太郎|2 建 平成31年04月01日|3 6|例示　次郎", "*建設業許可　届出者用チェックリスト*")>
    Public Sub CheckListSavesItsPagesAndReopens(ByVal PaperNo As Integer, ByVal expected As String, ByVal pattern As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim sText As String = ""
            Dim bKyoka As Boolean
            ' The first opening records the title and the construction trade check box before
            ' anything is typed. Then it fills in page 1, adds page 2 and saves. The step runs
            ' once a frmCheckListSizuoka shows after OpenPaper(PaperNo, 22, 0) is called.
            Call New PaperDriver().On(Of frmCheckListSizuoka)(
                Sub(f)
                    sText = f.Text
                    bKyoka = f.chkKenchiku_Han.Checked
                    ' Paper 2201 has the 新規 and 土木 check boxes and 2202 has the office combo
                    ' instead, so the second field of expected is either "True True" or the office
                    ' name.
                    If PaperNo = 2201 Then
                        f.chkShinki.Checked = True
                        f.chkDoboku_Toku.Checked = True
                    Else
                        f.cboDoboku.Text = "静岡土木事務所"
                    End If
                    f.txtSubmitDate.Text = "令和05年04月01日"
                    f.cboKeikan.Text = "見本　太郎"
                    PickCell(f.dgvKikanKeisan, 0, 0, 2)
                    ' Typing the bare digits 310401 into the date column comes back as
                    ' 平成31年04月01日, as the third field of expected shows.
                    TypeCell(f.dgvKikanKeisan, 1, 0, "310401")
                    f.txtGoukeiNen1.Text = "3"
                    f.txtGoukeiTuki1.Text = "6"
                    f.tlbBtnAddPage.PerformClick()
                    f.tlbBtnViewNextPage.PerformClick()
                    f.cboSennin.Text = "例示　次郎"
                    ' The paper is saved before Close. Any message box that no queued step answers
                    ' is recorded as unexpected, and that fails Run.
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 22, 0))
            Dim got As New List(Of String)
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmCheckListSizuoka)(
                Sub(f)
                    got.Add(f.lblTitle.Text)
                    ' This keeps the same shape as the written values: two booleans joined by a
                    ' space for 2201, and the office text for 2202.
                    got.Add(If(PaperNo = 2201, f.chkShinki.Checked & " " & f.chkDoboku_Toku.Checked, f.cboDoboku.Text))
                    got.Add(f.txtSubmitDate.Text)
                    got.Add(f.cboKeikan.Text)
                    ' The trade cell is read both as its stored Value and its FormattedValue. This
                    ' shows that the code and the shown name survive the reload together.
                    got.Add(f.dgvKikanKeisan(0, 0).Value & " " & f.dgvKikanKeisan(0, 0).FormattedValue & " " & f.dgvKikanKeisan(1, 0).Value)
                    got.Add(f.txtGoukeiNen1.Text & " " & f.txtGoukeiTuki1.Text)
                    f.tlbBtnViewNextPage.PerformClick()
                    got.Add(f.cboSennin.Text)
                    '届出者用は隠れた許可業種を開くたびに作業ファイルから付け直して編集中になる
                    f.tlbBtnSave.PerformClick()
                    ' The paper is printed from the reopened form. WaitPrintLog then polls for up
                    ' to 15 seconds until print.log exists and the form is enabled again.
                    f.tlbBtnPrint.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, f)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 22, 0))
            Assert.Contains("株式会社見本建設", sText)
            Assert.True(bKyoka)
            Assert.Equal(expected, String.Join("|", got))
            Assert.Contains("#" & pattern & "#", sPrint)
        End Using
    End Sub

    ' 期間計算の日付欄：入力は和暦の年月日に直り、日付にならない入力は前の値に戻る
    <Theory>
    <InlineData("310401", "平成31年04月01日")>
    <InlineData("R5.4.1", "令和05年04月01日")>
    <InlineData("13/45/99", "平成20年01月01日")>
    Public Sub CheckListPeriodDateCell(ByVal input As String, ByVal expected As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim sGot As String = ""
            Call New PaperDriver().On(Of frmCheckListSizuoka)(
                Sub(f)
                    ' A valid date is typed first so that the cell has a known previous value. The
                    ' invalid input "13/45/99" then falls back to 平成20年01月01日, which is the
                    ' expected value of the third case.
                    TypeCell(f.dgvKikanKeisan, 3, 2, "H20/1/1")
                    TypeCell(f.dgvKikanKeisan, 3, 2, input)
                    ' Value is read right after TypeCell's EndEdit, so it is the form's converted
                    ' text, not what was typed.
                    sGot = CStr(f.dgvKikanKeisan(3, 2).Value)
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(2201, 22, 0))
            Assert.Equal(expected, sGot)
        End Using
    End Sub

    ' 期間計算の業種欄：選ばずに離れた欄は、業種が入っていればそのまま、空なら空のまま（開き直しても）
    <Fact>
    Public Sub CheckListPeriodTradeCellKeepsItsEntry()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim got As New List(Of String)
            ' There are two openings. In the first, row 0 gets trade index 2. In the second,
            ' nothing is picked, so any change must come from the reload.
            For Each n As Integer In {1, 2}
                Call New PaperDriver().On(Of frmCheckListSizuoka)(
                    Sub(f)
                        ' PickCell commits by moving to column 1, so row 0 holds its value before
                        ' the loop below re-enters it.
                        If n = 1 Then PickCell(f.dgvKikanKeisan, 0, 0, 2)
                        For Each r As Integer In {0, 1}
                            f.dgvKikanKeisan.CurrentCell = f.dgvKikanKeisan(0, r)
                            ' BeginEdit(False) opens the editor without selecting its text.
                            ' EndEdit then leaves without a choice, which is the case being
                            ' tested.
                            f.dgvKikanKeisan.BeginEdit(False)
                            f.dgvKikanKeisan.EndEdit()
                            got.Add(CStr(f.dgvKikanKeisan(0, r).Value))
                        Next
                        f.tlbBtnSave.PerformClick()
                        f.Close()
                    End Sub).Run(Sub() OpenPaper(2201, 22, 0))
            Next
            ' The order is row 0 then row 1, for each opening. Row 0 keeps 2 and the untouched row
            ' 1 reads "0", and the second opening repeats both values.
            Assert.Equal("2 0 2 0", String.Join(" ", got))
        End Using
    End Sub

    ' 兼業費用等整理表：三つの表の金額・科目と「合計を自動計算する」を保存し、開き直すと同じ。印刷へ
    <Fact>
    Public Sub KengyoSeiriListSavesItsGridsAndReopens()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    ' One value goes into each of the three grids: the sales grid, the cost grid
                    ' (subject in column 1, amount in column 2) and the completed-work cost grid.
                    TypeCell(f.dgvUriageKubunData, 0, 0, "1000")
                    TypeCell(f.dgvHiyoKubunData, 1, 0, "材料費")
                    TypeCell(f.dgvHiyoKubunData, 2, 0, "250")
                    TypeCell(f.dgvKankoGenkaData, 0, 0, "1200")
                    ' The automatic total is switched off only after the amounts are typed. The
                    ' totals already worked out stay and are saved with the check box off.
                    f.chkAutoSum.Checked = False
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            Dim got As String = ""
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    ' Besides the typed cells, this reads their sums. These are the sales column
                    ' total in row 2, the cost row total in column 0, and the completed-work cost
                    ' in column 3, which is 1 + 2 - 3 of 1200, 0 and 0.
                    got = String.Join("|", f.dgvUriageKubunData(0, 0).Value, f.dgvUriageKubunData(0, 2).Value,
                                      f.dgvHiyoKubunData(1, 0).Value, f.dgvHiyoKubunData(2, 0).Value, f.dgvHiyoKubunData(0, 0).Value,
                                      f.dgvKankoGenkaData(0, 0).Value, f.dgvKankoGenkaData(3, 0).Value, f.chkAutoSum.Checked)
                    f.tlbBtnPrint.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, f)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            ' Amounts come back with thousands separators, for example 1000 as "1,000", while 250
            ' stays "250".
            Assert.Equal("1,000|1,000|材料費|250|250|1,200|1,200|False", got)
            Assert.Contains("#*兼業費用等整理表*#", sPrint)
        End Using
    End Sub

    ' 兼業の合計：費用区分は行ごとに（6・8 行目は下の行と合わせて）、完成工事原価は 1 + 2 - 3、列の合計は
    ' 最終行へ（完成工事原価の 4 行目「うち人件費」は除く）。自動計算を外すと列の合計は変わらず、合計行に入力できる
    <Theory>
    <InlineData("U", True, "0,0=1000;0,1=234", "0,2=1,234")>
    <InlineData("U", False, "0,0=1000;0,1=234", "0,2=")>
    <InlineData("H", True, "2,0=100;3,0=200;4,0=300;2,1=5", "0,0=600;0,1=5;0,26=605;2,26=105")>
    <InlineData("H", True, "2,6=100;2,7=50", "0,7=150;0,26=150")>
    <InlineData("K", True, "0,0=1000;1,0=200;2,0=300;0,4=50", "3,0=900;3,4=50;3,5=900;0,5=1,000")>
    Public Sub KengyoSeiriListTotals(ByVal grid As String, ByVal autoSum As Boolean, ByVal inputs As String, ByVal checks As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim got As New List(Of String)
            Dim bTotalEditable As Boolean
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    ' The letter chooses the grid: U for sales, H for costs, and anything else for
                    ' completed-work cost.
                    Dim dgv As DataGridView = If(grid = "U", f.dgvUriageKubunData, If(grid = "H", f.dgvHiyoKubunData, f.dgvKankoGenkaData))
                    ' The check box is set before typing, so every entry is totalled, or left
                    ' untotalled, under the same setting.
                    f.chkAutoSum.Checked = autoSum
                    For Each s As String In inputs.Split(";"c)
                        ' Each entry is written as "col,row=value", and splitting on both ',' and
                        ' '=' gives three parts. For example, "2,0=100" becomes {"2","0","100"}.
                        Dim p() As String = s.Split(","c, "="c)
                        TypeCell(dgv, CInt(p(0)), CInt(p(1)), p(2))
                    Next
                    For Each s As String In checks.Split(";"c)
                        Dim p() As String = s.Split(","c, "="c)
                        got.Add(p(0) & "," & p(1) & "=" & CStr(dgv(CInt(p(0)), CInt(p(1))).Value))
                    Next
                    ' The total row is the last grid row. It is editable only when automatic
                    ' totals are off and the grid is the sales grid.
                    bTotalEditable = Not dgv(0, dgv.Rows.Count - 1).ReadOnly
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            ' Here is the second cost case traced through. Column 2 gets 100 in row 6 and 50 in
            ' row 7, so row 7's total becomes 150 and the column total in row 26 is 150. The
            ' completed-work case gives 1000 + 200 - 300 = 900 in column 3, and row 4's 50 is left
            ' out of row 5's totals.
            Assert.Equal(checks, String.Join(";", got))
            Assert.Equal(Not autoSum AndAlso grid = "U", bTotalEditable)
        End Using
    End Sub

    ' 兼業の削除：左端の合計欄にいても、消した各欄の行の合計は計算し直す
    <Fact>
    Public Sub KengyoSeiriListDeleteResumsTheRow()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim sGot As String = ""
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    Dim dgv As DataGridView = f.dgvHiyoKubunData
                    ' Columns 2 to 4 of row 0 hold 100, 200 and 300, so the row total is 600.
                    TypeCell(dgv, 2, 0, "100") : TypeCell(dgv, 3, 0, "200") : TypeCell(dgv, 4, 0, "300")
                    ' The current cell is the total in column 0. Columns 2 and 3 are added to the
                    ' selection, so only 300 in column 4 should remain in the sum.
                    dgv.CurrentCell = dgv(0, 0)
                    dgv(2, 0).Selected = True : dgv(3, 0).Selected = True
                    ' The private handler is called directly with the grid, so the delete runs
                    ' without a key press.
                    PaperDriver.CallPrivate(f, "dgvDelete", dgv)
                    sGot = CStr(dgv(0, 0).Value)
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            Assert.Equal("300", sGot)
        End Using
    End Sub

    ' 兼業の費用区分：関連工事科目が空（NULL）の行があっても、表は全部読み込む
    <Fact>
    Public Sub KengyoSeiriListLoadsRowsWithoutSubject()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    ' One cost amount is saved so that the sub table has rows before the subject
                    ' column is emptied.
                    TypeCell(f.dgvHiyoKubunData, 2, 3, "250")
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            ' The custom database is changed directly: every row's subject is set to NULL, and the
            ' connection is closed before the paper opens again.
            Assert.True(OpenDBPrefCustom())
            CNPrefCustom.Execute("UPDATE t19_KENGYOSEIRILIST_SUB_HIYO SET KankoKamoku = NULL")
            CloseDBPrefCustom()
            Dim sGot As String = ""
            Call New PaperDriver().On(Of frmKengyoSeiriList)(
                Sub(f)
                    ' The reopened grid must still show the amount from a row whose subject is
                    ' NULL.
                    sGot = CStr(f.dgvHiyoKubunData(2, 3).Value)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1901, 19, 0))
            Assert.Equal("250", sGot)
        End Using
    End Sub

    ' 審査調書：確認欄を Delete で消すと編集中になり、閉じるときの「はい」で保存される
    <Fact>
    Public Sub KeishinChoshoDeleteIsSavedOnClose()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim sGot As String = ""
            Call New PaperDriver().On(Of frmKeishinChosho)(
                Sub(f)
                    ' The check is set to 1 and saved, so the later delete is the only change
                    ' still pending at Close.
                    f.dgvKeishinChoshoData("ColCheck", 1).Value = 1
                    ClickTool(f, "tlbBtnSave")
                    f.dgvKeishinChoshoData.CurrentCell = f.dgvKeishinChoshoData("ColCheck", 1)
                    ' The private delete runs on the current check cell. Passing no arguments
                    ' matches this form's dgvDelete.
                    PaperDriver.CallPrivate(f, "dgvDelete")
                    f.Close()
                End Sub).Answer(DialogResult.Yes).Run(Sub() OpenPaper(2902, 29, 0))
            Call New PaperDriver().On(Of frmKeishinChosho)(
                Sub(f)
                    sGot = CStr(f.dgvKeishinChoshoData("ColCheck", 1).Value)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(2902, 29, 0))
            ' After the delete, the check reads "0", not 1, on the reopened paper.
            Assert.Equal("0", sGot)
        End Using
    End Sub

    ' 経営規模等評価申請等提出票（千葉・愛知）：会社と許可番号は作業ファイルから、千葉は代表者欄なし。審査基準日・
    ' 申請の種類・対象業種・工事積上を保存し、開き直すと同じ。印刷へ
    <Theory>
    <InlineData(12, "株式会社見本建設|False|123456|令和05年06月01日|True|True|True")>
    <InlineData(23, "株式会社見本建設|True|123456|令和05年06月01日|True|True|True")>
    Public Sub KeishinTeishutsuhyoSavesAndReopens(ByVal PrefCode As Long, ByVal expected As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Call New PaperDriver().On(Of frmKeishinTeishutsuhyo)(
                Sub(f)
                    ' Only these four fields are typed. The company name and the permit number in
                    ' expected come from the work file.
                    f.txtReviewDate.Text = "令和05年06月01日"
                    f.rdoHyokaShinsei.Checked = True
                    f.chkKenchiku.Checked = True
                    f.rdoAri.Checked = True
                    f.tlbBtnSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1211, PrefCode, 0))
            Dim got As String = ""
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmKeishinTeishutsuhyo)(
                Sub(f)
                    ' The representative field is hidden for prefecture 12 and shown for 23, which
                    ' is the second field of each expected string.
                    got = String.Join("|", f.txtCorpName.Text, f.txtApfName.Visible, f.txtPmtNo.Text, f.txtReviewDate.Text,
                                      f.rdoHyokaShinsei.Checked, f.chkKenchiku.Checked, f.rdoAri.Checked)
                    f.tlbBtnPrint.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, f)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1211, PrefCode, 0))
            Assert.Equal(expected, got)
            Assert.Contains("#*経営規模等評価申請等提出票*#", sPrint)
        End Using
    End Sub

    ' 表紙などの書類：題に会社名、入力を保存し、開き直すと同じ（日付は和暦の年月日で戻る）。印刷へ（その書類の名で）
    <Theory>
    <InlineData(2902, 29, "1○ False", "*経営規模等評価申請書審査調書【再審査用】*")>
    <InlineData(2903, 29, "2× 備考の欄", "*経営規模等評価申請書審査調書（知事許可用）*")>
    <InlineData(2705, 27, "True", "*経営規模等評価申請書　表紙*")>
    <InlineData(2706, 27, "True True", "*決算変更届　表紙*")>
    <InlineData(9, 13, "株式会社見本建設 5 令和05年04月01日 令和06年03月31日 見本　太郎 令和06年05月10日", "*経理処理の適正*")>
    <InlineData(1302, 13, "令和06年05月10日 True 一行目" & vbCrLf & "二行目 2", "*変更届出書*の訂正について*")>
    <InlineData(2802, 28, "令和06年05月10日 True", "*変更届*表紙*")>
    <InlineData(2901, 29, "みほん　たろう 1", "*変更届*表紙*")>
    <InlineData(2704, 27, "True True", "変更届　表紙*")>
    <InlineData(1301, 13, "True True", "*別とじ用表紙*")>
    <InlineData(1304, 22, "True 令和06年05月10日", "*別とじ用表紙*")>
    Public Sub CoverPaperSavesAndReopens(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal expected As String, ByVal pattern As String)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim got As String = ""
            ' Each paper number maps to its form type, and 1301 and 1304 both fall to the else
            ' branch.
            Select Case PaperNo
                Case 2902, 2903 : got = Cover(Of frmKeishinChosho)(env, PaperNo, PrefCode)
                Case 2705 : got = Cover(Of frmKeishinHyoshiOsaka)(env, PaperNo, PrefCode)
                Case 2706 : got = Cover(Of frmKessanHenkoOsaka)(env, PaperNo, PrefCode)
                Case 9 : got = Cover(Of frmKeiriKakunin)(env, PaperNo, PrefCode)
                Case 1302 : got = Cover(Of frmHenkoTeisei)(env, PaperNo, PrefCode)
                Case 2802 : got = Cover(Of frmHenkoTodokeHyogo)(env, PaperNo, PrefCode)
                Case 2901 : got = Cover(Of frmHenkoTodokeNara)(env, PaperNo, PrefCode)
                Case 2704 : got = Cover(Of frmHenkoTodokeOsaka)(env, PaperNo, PrefCode)
                Case Else : got = Cover(Of frmBetsutojiHyoshi)(env, PaperNo, PrefCode)
            End Select
            ' Cover returns the title, the read values and the print log joined by '|'. None of
            ' the read values contain '|', so the split gives exactly these three parts.
            Dim lines() As String = got.Split("|"c)
            Assert.Contains("株式会社見本建設", lines(0))
            ' Take 2902 as an example. The check value is 1, its shown text is ○, and the hidden
            ' remarks field gives "False", so the result is "1○ False".
            Assert.Equal(expected, lines(1))
            Assert.Contains("#" & pattern & "#", lines(2))
        End Using
    End Sub

    ' 変更届の表紙（奈良）：変更事項のチェックボックスは押すたびに切り替わって 1/2 で保存され、開き直すとそのまま
    ' （開き直して押すと外れる）
    <Fact>
    Public Sub HenkoTodokeNaraCheckCellTogglesAndKeeps()
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv
            Dim got As New List(Of String)
            ' In the first opening, rows 1, 2 and 2 are clicked, so row 2 goes on and then off
            ' again. In the second opening, rows 1 and 2 are clicked, so row 1 goes off and row 2
            ' goes on.
            For Each clicks As Integer() In {New Integer() {1, 2, 2}, New Integer() {1, 2}}
                Call New PaperDriver().On(Of frmHenkoTodokeNara)(
                    Sub(f)
                        ' Two reads are added per opening, one before and one after the clicks.
                        ' Each is row 1's value followed by row 2's, where 1 means ticked and 2
                        ' means not.
                        got.Add(f.dgvHenkoJikoData("ColCheck", 1).Value & f.dgvHenkoJikoData("ColCheck", 2).Value)
                        For Each r As Integer In clicks
                            PaperDriver.ClickCheckCell(f.dgvHenkoJikoData, "ColCheck", r)
                        Next
                        got.Add(f.dgvHenkoJikoData("ColCheck", 1).Value & f.dgvHenkoJikoData("ColCheck", 2).Value)
                        f.tlbBtnSave.PerformClick()
                        f.Close()
                    End Sub).Run(Sub() OpenPaper(2901, 29, 0))
                Assert.True(OpenDBPrefCustom())
                Dim rs As New ADODB.Recordset
                ' The first table row is read after each save. Its Shogo and Eigyosho pair must
                ' equal the grid pair read after the clicks.
                rs.Open("SELECT Shogo, Eigyosho FROM t29_HENKOTODOKE", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                got.Add(rs.Fields("Shogo").Value & "" & rs.Fields("Eigyosho").Value)
                rs.Close()
                CloseDBPrefCustom()
            Next
            ' The six results are 22 before, 12 after and 12 saved for the first opening, then 12
            ' reloaded, 21 after and 21 saved for the second.
            Assert.Equal("22 12 12 12 21 21", String.Join(" ", got))
        End Using
    End Sub

    ' 開いて EditCover・保存・閉じる、開き直して ReadCover・印刷・閉じる：題|読んだ値|印刷の記録
    Private Shared Function Cover(Of T As Form)(ByVal env As TestEnv, ByVal PaperNo As Integer, ByVal PrefCode As Long) As String
        Dim sText As String = "", got As String = "", sPrint As String = ""
        Call New PaperDriver().On(Of T)(
            Sub(f)
                ' The title is taken before EditCover, while the paper is still as OpenPaper built
                ' it.
                sText = f.Text
                EditCover(f)
                ' T is known only as Form, so the toolbar buttons are reached by name through
                ' ClickTool, not through members.
                ClickTool(f, "tlbBtnSave")
                f.Close()
            End Sub).Run(Sub() OpenPaper(PaperNo, PrefCode, 0))
        Call New PaperDriver().On(Of T)(
            Sub(f)
                got = ReadCover(f)
                ClickTool(f, "tlbBtnPrint")
                sPrint = PaperDriver.WaitPrintLog(env, f)
                f.Close()
            End Sub).Run(Sub() OpenPaper(PaperNo, PrefCode, 0))
        ' This is the '|'-joined string that CoverPaperSavesAndReopens splits into the title, the
        ' read values and the print log.
        Return sText & "|" & got & "|" & sPrint
    End Function

    Private Shared Sub ClickTool(ByVal f As Form, ByVal name As String)
        ' Friend members count as NonPublic to reflection. If the name is not found, GetProperty
        ' returns Nothing and GetValue throws, which fails the step.
        CType(f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripButton).PerformClick()
    End Sub

    Private Shared Sub EditCover(ByVal f As Form)
        If TypeOf f Is frmKeishinChosho Then
            With CType(f, frmKeishinChosho)
                ' The remarks field is shown on 2903 but not on 2902. Paper 2903 therefore gets
                ' the check value 2 and a remark, while 2902 gets 1.
                If .txtBiko.Visible Then
                    .dgvKeishinChoshoData("ColCheck", 1).Value = 2
                    .txtBiko.Text = "備考の欄"
                Else
                    .dgvKeishinChoshoData("ColCheck", 1).Value = 1
                End If
            End With
        ElseIf TypeOf f Is frmKeishinHyoshiOsaka Then
            CType(f, frmKeishinHyoshiOsaka).rdoAri.Checked = True
        ElseIf TypeOf f Is frmKessanHenkoOsaka Then
            CType(f, frmKessanHenkoOsaka).chkTeikan.Checked = True
            CType(f, frmKessanHenkoOsaka).rdoKeishinAri.Checked = True
        ElseIf TypeOf f Is frmKeiriKakunin Then
            With CType(f, frmKeiriKakunin)
                .txtAcPeriod.Text = "5"
                .txtAcDateS.Text = "令和05年04月01日"
                .txtAcDateE.Text = "令和06年03月31日"
                .txtConfName.Text = "見本　太郎"
                .txtConfDate.Text = "令和06年05月10日"
            End With
        ElseIf TypeOf f Is frmHenkoTeisei Then
            With CType(f, frmHenkoTeisei)
                .txtSubmitDate.Text = "令和06年05月10日"
                .chkZaimu.Checked = True
                .txtTaishakuTeisei.Text = "一行目" & vbCrLf & "二行目"
                .numTaishakuTeisei.Value = 2
            End With
        ElseIf TypeOf f Is frmHenkoTodokeHyogo Then
            CType(f, frmHenkoTodokeHyogo).txtSubmitDate.Text = "令和06年05月10日"
            CType(f, frmHenkoTodokeHyogo).chkFormat7.Checked = True
        ElseIf TypeOf f Is frmHenkoTodokeNara Then
            ' The check value is set as the string "1", and ReadCover reads it back as a plain
            ' value.
            CType(f, frmHenkoTodokeNara).dgvHenkoJikoData("ColCheck", 1).Value = "1"
        ElseIf TypeOf f Is frmHenkoTodokeOsaka Then
            CType(f, frmHenkoTodokeOsaka).chkShogo.Checked = True
            CType(f, frmHenkoTodokeOsaka).chkHaigyo.Checked = True
        ElseIf TypeOf f Is frmBetsutojiHyoshi Then
            With CType(f, frmBetsutojiHyoshi)
                .chkKoshin.Checked = True
                ' The receipt date is visible on 1304, at prefecture 22, and the 役員 check box is
                ' used on 1301. This gives "True 令和06年05月10日" and "True True".
                If .txtReceptDate.Visible Then .txtReceptDate.Text = "令和06年05月10日" Else .chkYakuin.Checked = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each branch reads back the fields that the matching branch of EditCover wrote, joined by
    ''' spaces. The else branch casts to frmBetsutojiHyoshi, so any other form would throw there.
    ''' </summary>
    Private Shared Function ReadCover(ByVal f As Form) As String
        If TypeOf f Is frmKeishinChosho Then
            With CType(f, frmKeishinChosho)
                ' Value and FormattedValue are joined with no space, which gives "1○" or "2×".
                Return .dgvKeishinChoshoData("ColCheck", 1).Value & .dgvKeishinChoshoData("ColCheck", 1).FormattedValue & " " & If(.txtBiko.Visible, .txtBiko.Text, "False")
            End With
        ElseIf TypeOf f Is frmKeishinHyoshiOsaka Then
            Return CStr(CType(f, frmKeishinHyoshiOsaka).rdoAri.Checked)
        ElseIf TypeOf f Is frmKessanHenkoOsaka Then
            Return CType(f, frmKessanHenkoOsaka).chkTeikan.Checked & " " & CType(f, frmKessanHenkoOsaka).rdoKeishinAri.Checked
        ElseIf TypeOf f Is frmKeiriKakunin Then
            With CType(f, frmKeiriKakunin)
                Return String.Join(" ", .txtCorpName.Text, .txtAcPeriod.Text, .txtAcDateS.Text, .txtAcDateE.Text, .txtConfName.Text, .txtConfDate.Text)
            End With
        ElseIf TypeOf f Is frmHenkoTeisei Then
            With CType(f, frmHenkoTeisei)
                ' The multi-line text keeps its line break, and the spinner's Value 2 becomes "2".
                Return String.Join(" ", .txtSubmitDate.Text, .chkZaimu.Checked, .txtTaishakuTeisei.Text, .numTaishakuTeisei.Value)
            End With
        ElseIf TypeOf f Is frmHenkoTodokeHyogo Then
            Return CType(f, frmHenkoTodokeHyogo).txtSubmitDate.Text & " " & CType(f, frmHenkoTodokeHyogo).chkFormat7.Checked
        ElseIf TypeOf f Is frmHenkoTodokeNara Then
            Return CType(f, frmHenkoTodokeNara).txtApfName_Furigana.Text & " " & CType(f, frmHenkoTodokeNara).dgvHenkoJikoData("ColCheck", 1).Value
        ElseIf TypeOf f Is frmHenkoTodokeOsaka Then
            Return CType(f, frmHenkoTodokeOsaka).chkShogo.Checked & " " & CType(f, frmHenkoTodokeOsaka).chkHaigyo.Checked
        Else
            With CType(f, frmBetsutojiHyoshi)
                Return .chkKoshin.Checked & " " & If(.txtReceptDate.Visible, .txtReceptDate.Text, CStr(.chkYakuin.Checked))
            End With
        End If
    End Function

    ' 一覧表のコンボセルで一覧の index 番目を選び、隣のセルへ移って確定する
    Private Shared Sub PickCell(ByVal dgv As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal index As Integer)
        ' The grid takes focus before editing. BeginEdit(True) opens the combo editor in the cell.
        dgv.Focus()
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        CType(dgv.EditingControl, ComboBox).SelectedIndex = index
        ' Moving to the next column commits the chosen item, where TypeCell uses EndEdit instead.
        ' Column col + 1 must therefore exist in the grid.
        dgv.CurrentCell = dgv(col + 1, row)
    End Sub

    ' 一覧表のセルに列番号で入力する（期間計算の列名は組ごとに重なる）
    Private Shared Sub TypeCell(ByVal dgv As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal text As String)
        dgv.Focus()
        ' The cell is picked by column index, not by column name, unlike PaperDriver.TypeInto.
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
        ' EndEdit commits the text through the form's cell handlers, so the cell holds the
        ' converted value. For example, "310401" becomes 平成31年04月01日.
        dgv.EndEdit()
    End Sub

End Class
