Imports System.IO
Imports System.Linq

' 専任技術者の略歴書, 使用人略歴書, その他職員等確認票, 役員等氏名一覧表 and 訂正届, each opened the way
' frmSelect opens it (OpenPaper) and driven from a timer while its dialogs are up.
Public Class RyakurekiTests
    Implements IDisposable

    Private ReadOnly env As New TestEnv()
    ' Captions of message boxes no step expected; they are closed so a test fails instead of hanging.
    Private ReadOnly Unexpected As New List(Of String)

    Public Sub New()
        ' The print program stand-in is built beside the tests.
        YearMonthStyle = False
        ReDim ShokuinRec(2)
        For i As Integer = 0 To 2
            ShokuinRec(i).Initialize()
        Next
        ' 専任技術者, 公認会計士等
        With ShokuinRec(0)
            .Namae(0) = "山田" : .Namae(1) = "太郎" : .Born = "1970/04/01" : .Jusyo = "千葉市中央区1-1" : .Yakusyoku = "取締役"
            .Bunrui(0) = "○" : .Bunrui(1) = "○" : .Other(0) = "○"
        End With
        ' 役員, 庶務
        With ShokuinRec(1)
            .Namae(0) = "鈴木" : .Namae(1) = "花子" : .Born = "1980/05/02" : .Seibetu = "女"
            .Bunrui(0) = "○" : .Bunrui(2) = "○" : .Other(2) = "○"
        End With
        ' 審査基準日 (R5/3/31) and the counts of その他の審査項目
        Bun(0).Initialize()
        Bun(0).Hi(0) = 5 : Bun(0).Hi(1) = 3 : Bun(0).Hi(2) = 31
        Gengo_Ks.Initialize()
        Gengo_Ks.Bunsi(2) = "R"
        KessanDate.Initialize()
        ss(0).Sot.Initialize()
        ss(0).Sot.Ken(0) = 1
        ss(0).Sot.Ken(1) = 0
        ' No 技術職員名簿 (another test may have loaded one)
        Meibo_Maxpage(0) = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        env.Dispose()
    End Sub

#Region "helpers"

    ' Opens the paper as frmSelect does and runs the steps in turn, each once its form is open and
    ' enabled (a form waiting for a dialog or the print program is disabled). The rest go on a new
    ' timer before a step runs, so a dialog the step opens is answered too. Until the paper closes,
    ' a message box no step answers is noted and closed, and after 30 s the forms are closed.
    Private Sub Open(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal ParamArray steps() As Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Run(steps, watch)
        OpenPaper(PaperNo, PrefCode, 7)
        watch.Stop()
    End Sub

    Private Sub Run(ByVal steps() As Tuple(Of Func(Of Form, Boolean), Action(Of Form)), ByVal watch As Stopwatch)
        Dim tmr As New Timer With {.Interval = 30}
        AddHandler tmr.Tick, Sub()
                                 If Not watch.IsRunning Then tmr.Stop() : Return
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If steps.Length > 0 AndAlso f.Visible AndAlso f.Enabled AndAlso steps(0).Item1.Invoke(f) Then
                                         tmr.Stop()
                                         Run(steps.Skip(1).ToArray(), watch)
                                         steps(0).Item2.Invoke(f)
                                         Return
                                     ElseIf f.GetType().Name = "MessageBoxForm" Then
                                         ' "No" to a save question, so a form being closed does close.
                                         Unexpected.Add(f.Text)
                                         Dim no As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "No")
                                         If no IsNot Nothing Then no.PerformClick() Else f.Close()
                                     ElseIf watch.Elapsed.TotalSeconds > 30 AndAlso f.Enabled Then
                                         ' Closed after this tick, so the timer answers what closing asks.
                                         Unexpected.Add(f.Text)
                                         f.BeginInvoke(New Action(AddressOf f.Close))
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Function [On](Of T As Form)(ByVal a As Action(Of T)) As Tuple(Of Func(Of Form, Boolean), Action(Of Form))
        Return Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) a(CType(f, T)))
    End Function

    ' Answers the message box with this caption by its button.
    Private Shared Function Reply(ByVal sCaption As String, ByVal sButton As String) As Tuple(Of Func(Of Form, Boolean), Action(Of Form))
        Return Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Text = sCaption,
            Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = sButton).PerformClick())
    End Function

    ' Types into a cell as the user does, so the grid's begin/end edit checks run.
    Private Shared Sub TypeInto(ByVal dgv As DataGridView, ByVal sCol As String, ByVal iRow As Integer, ByVal sText As String)
        dgv.CurrentCell = dgv(sCol, iRow)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = sText
        dgv.EndEdit()
    End Sub

    Private Shared Function Cell(ByVal dgv As DataGridView, ByVal sCol As String, ByVal iRow As Integer) As String
        Return CStr(dgv(sCol, iRow).Value)
    End Function

    ' The first column of the rows the SQL selects.
    Private Shared Function Column(ByVal sql As String) As List(Of String)
        Dim l As New List(Of String)
        Assert.True(OpenDBPrefCustom())
        Dim rs As New ADODB.Recordset
        rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            l.Add(CStr(If(IsDBNull(rs.Fields(0).Value), "", rs.Fields(0).Value)))
            rs.MoveNext()
        Loop
        rs.Close()
        CloseDBPrefCustom()
        Return l
    End Function

    Private Function PrintLog() As String
        Dim p As String = Path.Combine(env.DataFolder, "print.log")
        Return If(File.Exists(p), File.ReadAllText(p).Trim(), "")
    End Function

#End Region

    ' 専任技術者の略歴書: the 専任技術者 of the staff list picked, careers and awards typed, saved,
    ' printed with its pattern, and read back on reopening.
    <Fact>
    Public Sub SenninRyakurekiSavesAndReopens()
        Dim picked As Integer
        Open(1205, 12,
             [On](Of frmSelectShokuin)(Sub(f)
                                           picked = f.chkLstShokuin.Items.Count
                                           f.btnOK.PerformClick()
                                       End Sub),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             TypeInto(f.dgvShokurekiData, "0", 0, "H10/4/1")
                                             TypeInto(f.dgvShokurekiData, "2", 0, "入社")
                                             TypeInto(f.dgvShobatsuData, "3", 0, "R2.1.15")
                                             TypeInto(f.dgvShobatsuData, "4", 0, "表彰")
                                             f.tlbBtnSave.PerformClick()
                                             f.tlbBtnPrint.PerformClick()
                                         End Sub),
             [On](Of frmSenninRyakureki)(Sub(f) f.Close()))
        Dim seen As String = ""
        Open(1205, 12, [On](Of frmSenninRyakureki)(Sub(f)
                                                       seen = String.Join("|", f.cboName.Text, f.txtBirthday.Text, f.txtShomeisha.Text, Cell(f.dgvShokurekiData, "0", 0), Cell(f.dgvShokurekiData, "2", 0), Cell(f.dgvShobatsuData, "3", 0), Cell(f.dgvShobatsuData, "4", 0))
                                                       f.Close()
                                                   End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal(1, picked)
        Assert.Equal("山田　太郎|昭和45年04月01日|山田　太郎|H10/04/01|入社|R02/01/15|表彰", seen)
        Assert.Equal("7#*専任技術者の略歴書*#*専任技術者の略歴書*#1#0", PrintLog())
    End Sub

    ' 使用人略歴書: a person a page from the staff picker, career rows typed and saved over a row an
    ' earlier save left (disabled), printed in the order chosen in the print-order dialog, which is
    ' kept in the options table.
    <Fact>
    Public Sub ShiyoninRyakurekiSavesAndPrintsInTheChosenOrder()
        Assert.Empty(Unexpected)
        Assert.True(OpenDBPrefCustom())
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM t42_SHIYONIN_RYAKUREKI_SUB" & MakeWHERESection(DataFileIDStr), CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Update("disabled", 1)
        rs.Update("DataFileIDStr_KY", DataFileIDStr)
        rs.Close()
        CloseDBPrefCustom()

        Dim pages As String = ""
        Open(4200, 42,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmShiyoninRyakureki)(Sub(f)
                                               pages = f.lblTitle.Text
                                               TypeInto(f.dgvShokurekiData, "0", 0, "H10/4/1")
                                               TypeInto(f.dgvShokurekiData, "2", 0, "A建設")
                                               f.dgvShokurekiData("4", 0).Value = GetGyoshuName(3)
                                               TypeInto(f.dgvShokurekiData, "2", 1, "B工務店")
                                               TypeInto(f.dgvShokurekiData, "5", 1, "3")
                                               f.tlbBtnPrint.PerformClick()
                                           End Sub),
             Reply("印刷前データ保存", "Yes"),
             [On](Of frmSelectPrintModeNagasaki)(Sub(f)
                                                     f.chkGyoshuSort.Checked = True
                                                     f.btnKeirekiOrder.PerformClick()
                                                 End Sub),
             [On](Of frmShiyoninRyakureki)(Sub(f) f.Close()))
        Dim seen As String = ""
        Open(4200, 42, [On](Of frmShiyoninRyakureki)(Sub(f)
                                                         seen = String.Join("|", f.cboName.Text, f.chkSennin.Checked, Cell(f.dgvShokurekiData, "2", 0), Cell(f.dgvShokurekiData, "4", 0), Cell(f.dgvShokurekiData, "2", 1), Cell(f.dgvShokurekiData, "5", 1))
                                                         f.Close()
                                                     End Sub))
        Assert.Equal("使用人略歴書（1ページ/2ページ）", pages)
        Assert.Equal("山田　太郎|True|A建設|" & GetGyoshuName(3) & "|B工務店|3", seen)
        Assert.Equal({"2"}, Column("SELECT NagasakiRyakuPrintOrder FROM t99_SYSTEM_OPTION"))
        Assert.Equal("7#*使用人（技術職員）略歴書*#*使用人*技術職員*略歴書*#1#0", PrintLog())
    End Sub

    ' A 自/至 date typed as a year and month is shown and printed without its day (flag column
    ' 7/8 = "1"); a full date keeps its day ("2"); a text that is no date goes back to the old value.
    <Theory>
    <InlineData("R5/4", "R05/04/01", "R05/04", "1")>
    <InlineData("R5/4/1", "R05/04/01", "R05/04/01", "2")>
    <InlineData("R5/13/40", "", "", "2")>
    Public Sub ShiyoninDatesKeepTheYearMonthForm(ByVal sTyped As String, ByVal sValue As String, ByVal sShown As String, ByVal sFlag As String)
        Dim seen As String = ""
        Open(4200, 42,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmShiyoninRyakureki)(Sub(f)
                                               TypeInto(f.dgvShokurekiData, "1", 0, sTyped)
                                               seen = Cell(f.dgvShokurekiData, "1", 0) & "|" & CStr(f.dgvShokurekiData("1", 0).FormattedValue) & "|" & Cell(f.dgvShokurekiData, "8", 0)
                                               f.tlbBtnSave.PerformClick()
                                               f.Close()
                                           End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal(sValue & "|" & sShown & "|" & sFlag, seen)
        Assert.Equal({sFlag}, Column("SELECT ToDateNoDayFlag FROM t42_SHIYONIN_RYAKUREKI_SUB WHERE page = 1 AND vno = 1"))
    End Sub

    ' A click on a 建設工事種類 cell opens its list (the form sent F4, which does nothing under Mono).
    <Fact>
    Public Sub ShiyoninGyoshuCellOpensItsListOnClick()
        Dim seen As String = ""
        Open(4200, 42,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmShiyoninRyakureki)(Sub(f)
                                               Dim dgv As DataGridView = f.dgvShokurekiData
                                               dgv.CurrentCell = dgv("4", 0)
                                               PaperDriver.ClickCell(dgv, "4", 0)
                                               Dim cbo As ComboBox = TryCast(dgv.EditingControl, ComboBox)
                                               seen = (cbo IsNot Nothing AndAlso cbo.DroppedDown).ToString()
                                               If cbo IsNot Nothing Then cbo.DroppedDown = False
                                               dgv.EndEdit()
                                               f.Close()
                                           End Sub))
        Assert.Equal("True", seen)
    End Sub

    ' A 建設工事種類 typed as its code is kept and saved as that trade (Mono committed the typed "3" after
    ' CellValidating had set the name, and "3" was saved as 29 その他).
    <Fact>
    Public Sub ShiyoninGyoshuCellTakesATypedCode()
        Dim seen As String = ""
        Open(4200, 42,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmShiyoninRyakureki)(Sub(f)
                                               TypeInto(f.dgvShokurekiData, "4", 0, "3")
                                               seen = Cell(f.dgvShokurekiData, "4", 0)
                                               f.tlbBtnSave.PerformClick()
                                               f.Close()
                                           End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal(GetGyoshuName(3), seen)
        Assert.Equal({"3"}, Column("SELECT SyuruiNo FROM t42_SHIYONIN_RYAKUREKI_SUB WHERE page = 1 AND vno = 1"))
    End Sub

    ' A trade code typed over a filled 建設工事種類 cell opened by a click replaces its trade (Mono began the edit with
    ' the text not selected, so "3" went before 建築一式 and was ignored).
    <Fact>
    Public Sub ShiyoninGyoshuCodeTypedOverATradeReplacesIt()
        Dim seen As String = ""
        Open(4200, 42,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmShiyoninRyakureki)(Sub(f)
                                               Dim dgv As DataGridView = f.dgvShokurekiData
                                               TypeInto(dgv, "4", 0, "2")
                                               PaperDriver.ClickCell(dgv, "4", 0)
                                               CType(dgv.EditingControl, ComboBox).SelectedText = "3"
                                               dgv.EndEdit()
                                               seen = Cell(dgv, "4", 0)
                                               f.tlbBtnSave.PerformClick()
                                               f.Close()
                                           End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal(GetGyoshuName(3), seen)
        Assert.Equal({"3"}, Column("SELECT SyuruiNo FROM t42_SHIYONIN_RYAKUREKI_SUB WHERE page = 1 AND vno = 1"))
    End Sub

    ' その他職員等確認票: the 経理 and その他 staff picked into their grids, the counts worked out,
    ' saved and read back with the review date from the work file.
    <Fact>
    Public Sub SonotaShokuinKakuninHyoSavesAndReopens()
        Open(2001, 2,
             [On](Of frmSonotaShokuinKakuninHyo)(Sub(f) f.btnShokuinSansyo1.PerformClick()),
             [On](Of frmSelectShokuin)(Sub(f)
                                           f.chkLstShokuin.SetItemChecked(0, True)
                                           f.btnOK.PerformClick()
                                       End Sub),
             [On](Of frmSonotaShokuinKakuninHyo)(Sub(f) f.btnShokuinSansyo2.PerformClick()),
             [On](Of frmSelectShokuin)(Sub(f)
                                           f.chkLstShokuin.SetItemChecked(1, True)
                                           f.btnOK.PerformClick()
                                       End Sub),
             [On](Of frmSonotaShokuinKakuninHyo)(Sub(f)
                                                     f.btnNinzu1.PerformClick()
                                                     f.btnNinzu2.PerformClick()
                                                     f.tlbBtnSave.PerformClick()
                                                     f.Close()
                                                 End Sub))
        Dim seen As String = ""
        Open(2001, 2, [On](Of frmSonotaShokuinKakuninHyo)(Sub(f)
                                                              seen = String.Join("|", f.txtReviewDate.Text, f.txtGmeiboNum.Text, f.txtCPANum.Text, f.txtAccNum.Text, f.txtOthersNum.Text, f.txtAllNum.Text,
                                                                                 Cell(f.dgvAccMeibo, "0", 0), Cell(f.dgvAccMeibo, "2", 0), Cell(f.dgvOthersMeibo, "4", 0), Cell(f.dgvOthersMeibo, "6", 0), Cell(f.dgvOthersMeibo, "7", 0))
                                                              f.Close()
                                                          End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal("令和05年03月31日|0|1|0|1|2|山田　太郎|公認会計士等|鈴木　花子|True|True", seen)
    End Sub

    ' The first edit of a 保有資格 cell gets its drop-down (Mono made the form's BindingContext in
    ' the middle of it and ended the edit, so EditingControlShowing got no control and threw), and
    ' the qualification picked there is counted by 人数更新.
    <Fact>
    Public Sub SonotaQualificationCellEditsOnFirstTry()
        Dim seen As String = ""
        Open(2001, 2,
             [On](Of frmSonotaShokuinKakuninHyo)(Sub(f)
                                                     Dim acc As DataGridView = f.dgvAccMeibo
                                                     TypeInto(acc, "0", 0, "Yamada")
                                                     acc.CurrentCell = acc("2", 0)
                                                     acc.BeginEdit(True)
                                                     CType(acc.EditingControl, ComboBox).SelectedItem = "公認会計士等"
                                                     acc.EndEdit()
                                                     f.btnNinzu1.PerformClick()
                                                     seen = Cell(acc, "2", 0) & "|" & f.txtCPANum.Text
                                                     f.Close()
                                                 End Sub),
             Reply("データ保存", "No"))
        Assert.Empty(Unexpected)
        Assert.Equal("公認会計士等|1", seen)
    End Sub

    ' Copy writes a ticked box as ○ and paste reads it back; leaving a grid clears its current cell,
    ' so a row command acts on the grid in use. (Mono's clipboard keeps only ASCII text.)
    <Fact>
    Public Sub SonotaEditCommandsActOnTheGridInUse()
        Dim seen As String = ""
        Open(2001, 2,
             [On](Of frmSonotaShokuinKakuninHyo)(Sub(f)
                                                     Dim acc As DataGridView = f.dgvAccMeibo, oth As DataGridView = f.dgvOthersMeibo
                                                     acc.Focus()
                                                     acc.CurrentCell = acc("0", 0)
                                                     oth.Focus()
                                                     oth("4", 0).Value = "Suzuki"
                                                     oth("6", 0).Value = False
                                                     oth("7", 0).Value = True
                                                     oth.CurrentCell = oth("4", 0)
                                                     For Each c As DataGridViewColumn In oth.Columns
                                                         oth(c.Index, 0).Selected = True
                                                     Next
                                                     f.tlbBtnCopy.PerformClick()
                                                     oth.CurrentCell = oth("4", 1)
                                                     f.tlbBtnPaste.PerformClick()
                                                     Dim iAcc As Integer = acc.Rows.Count, iOth As Integer = oth.Rows.Count
                                                     f.tlbBtnAddRow.PerformClick()
                                                     seen = String.Join("|", acc.CurrentCell Is Nothing, Cell(oth, "4", 1), Cell(oth, "6", 1), Cell(oth, "7", 1), acc.Rows.Count - iAcc, oth.Rows.Count - iOth)
                                                     f.Close()
                                                 End Sub),
             Reply("データ保存", "No"))
        Assert.Empty(Unexpected)
        Assert.Equal("True|Suzuki|False|True|0|1", seen)
    End Sub

    ' Before printing, the 公認会計士等 / 二級 counts are compared with その他の審査項目 of the work
    ' file: a difference asks, and only OK prints.
    <Theory>
    <InlineData("1", Nothing, True)>
    <InlineData("2", "OK", True)>
    <InlineData("2", "Cancel", False)>
    Public Sub SonotaPrintComparesTheCounts(ByVal sCPANum As String, ByVal sAnswer As String, ByVal bPrinted As Boolean)
        Dim steps As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
        steps.Add([On](Of frmSonotaShokuinKakuninHyo)(Sub(f)
                                                          f.txtCPANum.Text = sCPANum
                                                          f.txtAccNum.Text = "0"
                                                          f.tlbBtnSave.PerformClick()
                                                          f.tlbBtnPrint.PerformClick()
                                                      End Sub))
        If sAnswer IsNot Nothing Then steps.Add(Reply("人数の不一致", sAnswer))
        steps.Add([On](Of frmSonotaShokuinKakuninHyo)(Sub(f) f.Close()))
        Open(2001, 2, steps.ToArray())
        Assert.Empty(Unexpected)
        Assert.Equal(bPrinted, PrintLog() = "7#*建設業に従事するその他職員等確認票*#*建設業に従事するその他職員等確認票*#1#0")
    End Sub

    ' 役員等氏名一覧表 and its variants: each 申請先 code shows its own columns and title, takes the
    ' officers from the staff list, saves, reopens with them and prints its pattern.
    <Theory>
    <InlineData(11, "役員等氏名一覧表", "0,1,2,3,4")>
    <InlineData(13, "役員等氏名一覧表", "0,1,2,3,4")>
    <InlineData(14, "役員等の氏名記入用紙", "0,1,2,3,4")>
    <InlineData(21, "役員等確認表", "0,5,1,2,3,4,8,6")>
    <InlineData(22, "役員等氏名一覧表", "0,1,2,3,4,5,7")>
    Public Sub YakuNameIchiranShowsTheColumnsOfItsCode(ByVal PrefCode As Integer, ByVal sName As String, ByVal sColumns As String)
        Dim cols As String = ""
        Open(1101, PrefCode,
             [On](Of frmYakuNameIchiran)(Sub(f)
                                             cols = String.Join(",", f.dgvYakuNameIchiranData.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                                             f.rdoDoboku.Checked = True
                                             f.cboDoboku.Text = "沼津"
                                             f.tlbBtnSave.PerformClick()
                                             f.tlbBtnPrint.PerformClick()
                                         End Sub),
             [On](Of frmYakuNameIchiran)(Sub(f) f.Close()))
        Dim seen As String = ""
        Open(1101, PrefCode, [On](Of frmYakuNameIchiran)(Sub(f)
                                                             seen = String.Join("|", f.Text.StartsWith(sName), Cell(f.dgvYakuNameIchiranData, "1", 0), Cell(f.dgvYakuNameIchiranData, "3", 0), f.rdoDoboku.Checked, f.cboDoboku.Text)
                                                             f.Close()
                                                         End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal(sColumns, cols)
        Assert.Equal("True|鈴木　花子|2|True|沼津", seen)
        Assert.Equal("7#*" & sName & "*#*" & sName & "*#1#0", PrintLog())
    End Sub

    ' 役員等確認表: the 性別 combo shows 男/女 for its values 1/2, a filled and an empty cell take a
    ' pick, kept as its value, closing the list ends the edit and keeps the value (or none), saved and
    ' shown on reopening.
    <Fact>
    Public Sub YakuNameIchiranGenderShowsItsNameAndKeepsThePick()
        Dim seen As New List(Of String)
        Open(1101, 21,
             [On](Of frmYakuNameIchiran)(Sub(f)
                                             Dim dgv As DataGridView = f.dgvYakuNameIchiranData
                                             seen.Add(CStr(dgv("3", 0).FormattedValue))
                                             PaperDriver.PickCombo(dgv, "3", 0, "男")
                                             PaperDriver.PickCombo(dgv, "3", 1, "女")
                                             ' its list opened and closed without a pick: the edit ends there
                                             For Each r As Integer In {0, 2}
                                                 dgv.CurrentCell = dgv("3", r)
                                                 dgv.BeginEdit(False)
                                                 GetType(ComboBox).GetMethod("OnDropDownClosed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv.EditingControl, {EventArgs.Empty})
                                                 seen.Add(CStr(dgv.IsCurrentCellInEditMode))
                                             Next
                                             seen.Add(Cell(dgv, "3", 0) & Cell(dgv, "3", 1) & "|" & CStr(dgv("3", 2).FormattedValue))
                                             f.tlbBtnSave.PerformClick()
                                             f.Close()
                                         End Sub))
        Open(1101, 21, [On](Of frmYakuNameIchiran)(Sub(f)
                                                       seen.Add(CStr(f.dgvYakuNameIchiranData("3", 0).FormattedValue))
                                                       f.Close()
                                                   End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal({"女", "False", "False", "12|", "男"}, seen)
        Assert.Equal({"1", "2"}, Column("SELECT Seibetu FROM tKYOKA_YAKUINNAME_ITIRAN_SUB WHERE disabled = 0 AND vno <= 2 ORDER BY vno"))
    End Sub

    ' 役員参照 adds the staff list's officers after the rows typed, also when only the first row holds one.
    <Fact>
    Public Sub YakuinSansyoKeepsTheFirstRow()
        Dim seen As String = ""
        Open(1101, 11,
             [On](Of frmYakuNameIchiran)(Sub(f)
                                             TypeInto(f.dgvYakuNameIchiranData, "1", 0, "Tanaka")
                                             f.btnYakuinSansyo.PerformClick()
                                         End Sub),
             Reply("役員参照", "OK"),
             [On](Of frmYakuNameIchiran)(Sub(f)
                                             seen = Cell(f.dgvYakuNameIchiranData, "1", 0) & "|" & Cell(f.dgvYakuNameIchiranData, "1", 1)
                                             f.Close()
                                         End Sub),
             Reply("データ保存", "No"))
        Assert.Empty(Unexpected)
        Assert.Equal("Tanaka|鈴木　花子", seen)
    End Sub

    ' Cutting a row whose 削除 box was never set puts the row on the clipboard, so pasting brings it back.
    <Fact>
    Public Sub YakuNameCutOfAnUnsetBoxKeepsTheRow()
        Dim seen As String = ""
        Open(1101, 11,
             [On](Of frmYakuNameIchiran)(Sub(f)
                                             Dim dgv As DataGridView = f.dgvYakuNameIchiranData
                                             TypeInto(dgv, "1", 1, "Tanaka")
                                             f.ActiveControl = dgv
                                             dgv.CurrentCell = dgv("0", 1)
                                             dgv("1", 1).Selected = True
                                             f.tlbBtnCut.PerformClick()
                                             seen = Cell(dgv, "1", 1)
                                             f.tlbBtnPaste.PerformClick()
                                             seen &= "|" & Cell(dgv, "1", 1)
                                             f.Close()
                                         End Sub),
             Reply("データ保存", "No"))
        Assert.Empty(Unexpected)
        Assert.Equal("|Tanaka", seen)
    End Sub

    ' 訂正等の届出書 from both starters (大阪 106 and 27): the checked panel opens for input, the
    ' 様式番号 takes the 第○号 form, a second page is added, both pages are saved and read back, and
    ' the preview passes the minister flag for 106 only.
    <Theory>
    <InlineData(10602, 106)>
    <InlineData(2703, 27)>
    Public Sub TeiseiTodokedeSavesItsPages(ByVal PaperNo As Integer, ByVal PrefCode As Long)
        Dim opened As String = ""
        Open(PaperNo, PrefCode,
             [On](Of frmTeiseiTodokede_Garvitra)(Sub(f)
                                                     opened = f.txtReceptionDate.Enabled.ToString()
                                                     f.chkSubmitCheck1.Checked = True
                                                     opened &= "|" & f.txtReceptionDate.Enabled
                                                     f.txtSubmitDate.Text = "R6/2/1"
                                                     TypeInto(f.dgvTeiseiJiko, "0", 0, "商号")
                                                     TypeInto(f.dgvTeiseiJiko, "1", 0, "1")
                                                     f.tlbBtnAddPage.PerformClick()
                                                     f.tlbBtnViewNextPage.PerformClick()
                                                     f.chkSubmitCheck3.Checked = True
                                                     f.txtNaiyo.Text = "その他の内容"
                                                     f.tlbBtnSave.PerformClick()
                                                     f.tlbBtnPreview.PerformClick()
                                                 End Sub),
             [On](Of frmTeiseiTodokede_Garvitra)(Sub(f) f.Close()))
        Dim seen As String = ""
        Open(PaperNo, PrefCode, [On](Of frmTeiseiTodokede_Garvitra)(Sub(f)
                                                                        seen = String.Join("|", f.lblTitle.Text.EndsWith("（1ページ/2ページ）"), f.txtSubmitDate.Text, f.chkSubmitCheck1.Checked, Cell(f.dgvTeiseiJiko, "0", 0), Cell(f.dgvTeiseiJiko, "1", 0))
                                                                        f.tlbBtnViewNextPage.PerformClick()
                                                                        seen &= "|" & f.chkSubmitCheck3.Checked & "|" & f.txtNaiyo.Text
                                                                        f.Close()
                                                                    End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal("False|True", opened)
        Assert.Equal("True|令和06年02月01日|True|商号|第 1 号|True|その他の内容", seen)
        Assert.Equal("7#*建設業に係る訂正等の届出書*#*建設業に係る訂正等の届出書*#0#" & If(PrefCode = 106, 1, 0), PrintLog())
    End Sub

    ' The 27 訂正届出書 (not a minister's paper) prints without the minister flag.
    <Fact>
    Public Sub TeiseiTodokede27PrintsWithoutMinister()
        Dim sPrint As String = ""
        Open(2703, 27, [On](Of frmTeiseiTodokede_Garvitra)(Sub(f)
                                                               f.tlbBtnPrint.PerformClick()
                                                               sPrint = PaperDriver.WaitPrintLog(env, f)
                                                               f.Close()
                                                           End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal("7#*建設業に係る訂正等の届出書*#*建設業に係る訂正等の届出書*#1#0", sPrint)
    End Sub

    ' Page commands: a page added after the picked person's page takes its own rows; deleting the
    ' first page (after OK) moves the second up, and that is what is saved.
    <Fact>
    Public Sub SenninPagesAreAddedAndDeleted()
        Dim titles As New List(Of String)
        Open(1205, 12,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             f.tlbBtnAddPage.PerformClick()
                                             f.tlbBtnViewNextPage.PerformClick()
                                             titles.Add(f.lblTitle.Text)
                                             TypeInto(f.dgvShokurekiData, "2", 0, "二頁目")
                                             f.tlbBtnViewTopPage.PerformClick()
                                             f.tlbBtnDeletePage.PerformClick()
                                         End Sub),
             Reply("ページ削除", "OK"),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             titles.Add(f.lblTitle.Text)
                                             titles.Add(f.cboName.Text & "|" & Cell(f.dgvShokurekiData, "2", 0))
                                             f.tlbBtnSave.PerformClick()
                                             f.Close()
                                         End Sub))
        Assert.Empty(Unexpected)
        Assert.Equal({"専任技術者の略歴書（2ページ/2ページ）", "専任技術者の略歴書", "|二頁目"}, titles)
        Assert.Equal({"二頁目"}, Column("SELECT WorkDetail FROM t12_SENNINRYAKUREKI_SHOKUREKI WHERE disabled = 0 AND vno = 1"))
    End Sub

    ' A page added after a page was deleted is blank (not the deleted page's person), and the
    ' page left after deleting keeps its rows when a 専任技術者 is added.
    <Fact>
    Public Sub SenninPageDeletedLeavesNothingBehind()
        Dim seen As New List(Of String)
        Open(1205, 12,
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             TypeInto(f.dgvShokurekiData, "2", 0, "r0")
                                             f.tlbBtnInsertPage.PerformClick()
                                             f.tlbBtnViewTopPage.PerformClick()
                                             f.tlbBtnDeletePage.PerformClick()
                                         End Sub),
             Reply("ページ削除", "OK"),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             f.tlbBtnAddPage.PerformClick()
                                             f.tlbBtnViewNextPage.PerformClick()
                                             seen.Add(f.cboName.Text)
                                             f.tlbBtnDeletePage.PerformClick()
                                         End Sub),
             Reply("ページ削除", "OK"),
             [On](Of frmSenninRyakureki)(Sub(f) f.btnAddSennin.PerformClick()),
             [On](Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()),
             [On](Of frmSenninRyakureki)(Sub(f)
                                             seen.Add(f.cboName.Text & "|" & Cell(f.dgvShokurekiData, "2", 0))
                                             f.Close()
                                         End Sub),
             Reply("データ保存", "No"))
        Assert.Empty(Unexpected)
        Assert.Equal({"", "山田　太郎|r0"}, seen)
    End Sub

End Class
