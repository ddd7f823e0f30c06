Imports System.Linq
Imports System.IO

' 物品納入経歴書 (1206) / 業務委託経歴書 (1207): frmBuppinGyomuKeireki opened from the catalogue as the menu does.
Public Class KeirekiTests

    Private Shared Sub FillRow(ByVal dgv As DataGridView, ByVal row As Integer, ByVal ParamArray cells() As Object)
        For i As Integer = 0 To cells.Length - 1 Step 2
            dgv(CStr(cells(i)), row).Value = cells(i + 1)
        Next
    End Sub

    Private Shared Function Shown(ByVal dgv As DataGridView, ByVal row As Integer, ByVal ParamArray cols() As String) As String()
        Return cols.Select(Function(c) CStr(dgv(c, row).FormattedValue)).ToArray()
    End Function

    ' A row entered in the goods list saves, comes back on reopening, and printing hands the paper's
    ' pattern to the print program.
    <Fact>
    Public Sub BuppinRowSavesReopensAndPrints()
        Using env As New TestEnv()
            Dim got() As String = Nothing
            Dim sPrint As String = ""
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "0", "千葉市", "1", "機器納入", "2", "千葉県", "3", 1234.5D, "4", "R05/03/15", "5", "R05/02/01", "6", "1")
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1206, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = Shown(f.dgvBuppinGyomuKeirekiData, 0, "0", "1", "2", "3", "4", "5", "6")
                    f.tlbBtnPrint.PerformClick()
                    sPrint = PaperDriver.WaitPrintLog(env, f)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal({"千葉市", "機器納入", "千葉県", "1,235", "R05/03/15", "R05/02/01", "1"}, got)
            Assert.Equal("1#*物品納入経歴書*#*物品納入経歴書*#1#0", sPrint)
        End Using
    End Sub

    ' The commissioned-work list keeps its own columns; a date marked year-month only shows as era year/month.
    <Fact>
    Public Sub GyomuRowSavesAndReopens()
        Using env As New TestEnv()
            Dim got() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "9", "県土木", "10", "測量業務", "11", "東京都", "12", 500D,
                            "13", "R05/04/01", "17", "1", "14", "R06/03/31", "15", "R05/03/20", "16", "1")
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1207, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = Shown(f.dgvBuppinGyomuKeirekiData, 0, "9", "10", "11", "12", "13", "14", "15", "16")
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1207, 12, 1))
            Assert.Equal({"県土木", "測量業務", "東京都", "500", "R05/04", "R06/03/31", "R05/03/20", "1"}, got)
        End Using
    End Sub

    ' A 納入年月日 marked year-month only, double-clicked while in edit (as Mono begins it) and the date dialog
    ' cancelled, keeps its date (Mono's EndEdit committed the shown "R05/03" unconverted, read as 2026/05/03).
    <Fact>
    Public Sub YearMonthDateKeepsItsDateWhenTheDialogIsCancelled()
        Using env As New TestEnv()
            Dim got() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "1", "機器納入", "4", "R05/03/15", "7", "1")
                    PaperDriver.DoubleClickCell(f.dgvBuppinGyomuKeirekiData, "4", 0)
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).On(Of frmInputDate)(Sub(d) d.btnCancel.PerformClick()).Run(Sub() OpenPaper(1206, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = {CStr(f.dgvBuppinGyomuKeirekiData("4", 0).FormattedValue), CDate2(f.dgvBuppinGyomuKeirekiData("4", 0).Value).ToString("yyyy/MM")}
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal({"R05/03", "2023/03"}, got)
        End Using
    End Sub

    ' The 実績調書 export writes one row a printed, shown grid row: era period (year-month when so marked),
    ' the amount split into its two cells by the 千円/円 choice, the contract month in five cells.
    <Theory>
    <InlineData(False, "1,235", ",000円")>
    <InlineData(True, "1,234", ",567円")>
    Public Sub JissekiExportWritesThePrintedRows(ByVal bYen As Boolean, ByVal sMan As String, ByVal sSen As String)
        Using env As New TestEnv()
            Dim lines() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "0", "千葉市", "1", "機器納入", "3", 1234.567D, "4", "R05/03/01", "7", "1", "5", "R05/02/01", "6", "1")
                    FillRow(f.dgvBuppinGyomuKeirekiData, 1, "0", "市川市", "1", "印刷しない", "3", 10D, "6", "2")
                    f.rdoYen.Checked = bYen
                    lines = PaperDriver.CaptureExcel(Sub() f.btnOutputExcel.PerformClick())
                    f.Close()
                End Sub).On(Of frmSelectMode)(Sub(m) m.btnMode2.PerformClick()).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal(2, lines.Length)
            Assert.Equal(String.Join(vbTab, {"千葉市", "機器納入", "令和05年03月", "～", "令和05年03月", sMan, sSen, "令和", "5", "年", "02", "月"}), lines(1))
        End Using
    End Sub

    ' 全部印刷する marks only the rows that hold data: the 実績調書 export writes no empty rows and the
    ' ascending sort leaves no blank row above the data.
    <Fact>
    Public Sub PrintAllMarksOnlyRowsWithData()
        Using env As New TestEnv()
            Dim lines() As String = Nothing, sFirst As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 3, "0", "千葉市", "1", "機器納入", "4", "R05/03/15")
                    f.btnPrintAll.PerformClick()
                    lines = PaperDriver.CaptureExcel(Sub() f.btnOutputExcel.PerformClick())
                    f.mnuToolSort.PerformClick()
                    sFirst = CStr(f.dgvBuppinGyomuKeirekiData("0", 0).Value)
                    f.Close()
                End Sub).On(Of frmSelectMode)(Sub(m) m.btnMode2.PerformClick()).On(Of frmSortBuppinGyomu)(Sub(d) d.btnSort.PerformClick()).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal(2, lines.Length)
            Assert.Equal("千葉市", sFirst)
        End Using
    End Sub

    ' A click on the 印刷 box toggles it and keeps "1"/"2" (Mono drew "1" unticked, always ticked and
    ' committed True/False, saved as 2, so the 実績調書 export found no row); the ticked row is exported
    ' and the ticks come back on reopening.
    <Theory>
    <InlineData(1206, "0", "6")>
    <InlineData(1207, "9", "16")>
    Public Sub PrintCheckClickTogglesSavesAndExports(ByVal PaperNo As Integer, ByVal sName As String, ByVal sCheck As String)
        Using env As New TestEnv()
            Dim lines() As String = Nothing, got() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, sName, "千葉市")
                    FillRow(f.dgvBuppinGyomuKeirekiData, 1, sName, "市川市")
                    PaperDriver.ClickCheckCell(f.dgvBuppinGyomuKeirekiData, sCheck, 0)
                    PaperDriver.ClickCheckCell(f.dgvBuppinGyomuKeirekiData, sCheck, 1)
                    PaperDriver.ClickCheckCell(f.dgvBuppinGyomuKeirekiData, sCheck, 1)
                    lines = PaperDriver.CaptureExcel(Sub() f.btnOutputExcel.PerformClick())
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).On(Of frmSelectMode)(Sub(m) m.btnMode2.PerformClick()).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = {CStr(f.dgvBuppinGyomuKeirekiData(sCheck, 0).Value), CStr(f.dgvBuppinGyomuKeirekiData(sCheck, 1).Value)}
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("千葉市" & vbTab, lines(1))
            Assert.Equal({"1", "2"}, got)
        End Using
    End Sub

    ' A save that fails partway (an amount too large to store) keeps the rows saved before it.
    <Fact>
    Public Sub FailedSaveKeepsTheStoredRows()
        Using env As New TestEnv()
            Dim got() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "0", "千葉市")
                    FillRow(f.dgvBuppinGyomuKeirekiData, 1, "0", "市川市")
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1206, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    PaperDriver.TypeInto(f.dgvBuppinGyomuKeirekiData, "3", 0, New String("9"c, 30))
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Answer(DialogResult.OK).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = Enumerable.Range(0, 2).Select(Function(r) CStr(f.dgvBuppinGyomuKeirekiData("0", r).Value)).ToArray()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal({"千葉市", "市川市"}, got)
        End Using
    End Sub

    ' A pasted value with a line break but no quotes around it keeps all its text.
    <Fact>
    Public Sub PastedLineBreakValueKeepsItsText()
        Using env As New TestEnv()
            Dim sGot As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    Clipboard.SetText("ab" & vbLf & "cd")
                    f.dgvBuppinGyomuKeirekiData.CurrentCell = f.dgvBuppinGyomuKeirekiData("1", 0)
                    PaperDriver.CallPrivate(f, "dgvPaste")
                    sGot = CStr(f.dgvBuppinGyomuKeirekiData("1", 0).Value)
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal("ab" & vbCrLf & "cd", sGot)
        End Using
    End Sub

    ' The first edit of a prefecture cell stays in its cell (Mono rebound the grid when the form's
    ' binding context was first made and moved the current cell to the top left, so what was typed next
    ' overwrote the first row's first cells).
    <Fact>
    Public Sub FirstPrefectureEditStaysInItsCell()
        Using env As New TestEnv()
            Dim sAt As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    With f.dgvBuppinGyomuKeirekiData
                        PaperDriver.TypeInto(f.dgvBuppinGyomuKeirekiData, "0", 2, "千葉市")
                        .CurrentCell = .Item("2", 2)
                        .BeginEdit(True)
                        sAt = .CurrentCell.OwningColumn.Name & "," & .CurrentCell.RowIndex
                        .CancelEdit()
                    End With
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal("2,2", sAt)
        End Using
    End Sub

    ' A prefecture typed as its number is kept as the name (the name set in CellValidating was overwritten by
    ' the typed text when the edit was committed); a picked one is kept; both come back on reopening.
    <Theory>
    <InlineData(1206, "2")>
    <InlineData(1207, "11")>
    Public Sub PrefectureTypedAsNumberIsKeptAsName(ByVal PaperNo As Integer, ByVal sPref As String)
        Using env As New TestEnv()
            Dim got() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    PaperDriver.TypeInto(f.dgvBuppinGyomuKeirekiData, sPref, 0, "12")
                    PaperDriver.PickCombo(f.dgvBuppinGyomuKeirekiData, sPref, 1, "東京都")
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    got = {Shown(f.dgvBuppinGyomuKeirekiData, 0, sPref)(0), Shown(f.dgvBuppinGyomuKeirekiData, 1, sPref)(0)}
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Assert.Equal({"千葉県", "東京都"}, got)
        End Using
    End Sub

    ' Amounts are kept in thousand yen: typed in 円 they are divided by 1000 and shown back in 円; text
    ' that is no amount is cleared.
    <Theory>
    <InlineData(False, "1,234", "1234", "1,234")>
    <InlineData(True, "1234567", "1234.567", "1,234,567")>
    <InlineData(True, "abc", "", "")>
    Public Sub AmountIsKeptInThousandYen(ByVal bYen As Boolean, ByVal typed As String, ByVal stored As String, ByVal shown As String)
        Using env As New TestEnv()
            Dim v As Object = Nothing, s As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    f.rdoYen.Checked = bYen
                    PaperDriver.TypeInto(f.dgvBuppinGyomuKeirekiData, "3", 0, typed)
                    v = f.dgvBuppinGyomuKeirekiData("3", 0).Value
                    s = CStr(f.dgvBuppinGyomuKeirekiData("3", 0).FormattedValue)
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal(stored, CStr(v))
            Assert.Equal(shown, s)
        End Using
    End Sub

    ' The period boxes hide rows dated outside them; a row marked year-month only is compared by month.
    <Theory>
    <InlineData("2", "R05/03/20", "", False)>
    <InlineData("1", "R05/03/20", "", True)>
    <InlineData("2", "", "R05/03/10", False)>
    <InlineData("1", "", "R05/03/10", True)>
    <InlineData("2", "R05/03/01", "R05/03/31", True)>
    Public Sub PeriodHidesRowsOutsideIt(ByVal sNoDay As String, ByVal sFrom As String, ByVal sTo As String, ByVal bVisible As Boolean)
        Using env As New TestEnv()
            Dim bShown As Boolean
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "0", "千葉市", "4", "R05/03/15", "7", sNoDay)
                    f.txtFromDate.Text = sFrom
                    f.txtToDate.Text = sTo
                    PaperDriver.CallPrivate(f, "ShowKeirekiInPeriod")
                    bShown = f.dgvBuppinGyomuKeirekiData.Rows(0).Visible
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal(bVisible, bShown)
        End Using
    End Sub

    ' Sorting from the menu: with the first key cleared, the second key (契約金額, descending) alone orders
    ' the rows.
    <Fact>
    Public Sub SortByTheKeysLeftInTheDialog()
        Using env As New TestEnv()
            Dim order() As String = Nothing
            Call New PaperDriver().On(Of frmBuppinGyomuKeireki)(
                Sub(f)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 0, "0", "A", "3", 100D)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 1, "0", "B", "3", 300D)
                    FillRow(f.dgvBuppinGyomuKeirekiData, 2, "0", "C", "3", 200D)
                    f.mnuToolSort.PerformClick()
                    order = Enumerable.Range(0, 3).Select(Function(r) CStr(f.dgvBuppinGyomuKeirekiData("0", r).Value)).ToArray()
                    f.Close()
                End Sub).On(Of frmSortBuppinGyomu)(
                Sub(d)
                    d.btnClear.PerformClick()
                    d.cboKey1.SelectedIndex = 1
                    d.rdoDescending1.Checked = True
                    d.btnSort.PerformClick()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(1206, 12, 1))
            Assert.Equal({"B", "C", "A"}, order)
        End Using
    End Sub
End Class
