Imports System.Linq

' 工事進行基準適用工事一覧表 (10): frmShinkoTekiyo opened from the catalogue with the 申請先 code the menu passes.
Public Class ShinkoTekiyoTests

    ' A work typed into the list (the 税込 amount worked out from the 税抜 one) saves and reopens, in the
    ' column set of each code (107 has no 注文者 or 前々期); the 審査基準日 defaults to the work file's.
    <Theory>
    <InlineData(107, 13)>
    <InlineData(109, 16)>
    Public Sub WorkSavesAndReopens(ByVal PrefCode As Long, ByVal nCols As Integer)
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim got() As String = Nothing
            Dim sDate As String = ""
            Dim n As Integer
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    With f.dgvKojiIchiranData
                        .Item("0", 0).Value = 1
                        .Item("1", 0).Value = "土"
                        .Item("3", 0).Value = "県道改良工事"
                        PaperDriver.TypeInto(f.dgvKojiIchiranData, "4", 0, "1000")
                        PaperDriver.TypeInto(f.dgvKojiIchiranData, "12", 0, "400")
                        PaperDriver.TypeInto(f.dgvKojiIchiranData, "16", 0, "R5.4")
                        .Item("17", 0).Value = "R06/03"
                    End With
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(10, PrefCode, 1))
            Call New PaperDriver().On(Of frmShinkoTekiyo)(
                Sub(f)
                    With f.dgvKojiIchiranData
                        n = .Columns.Count
                        got = {"0", "1", "3", "4", "5", "12", "13", "16", "17"}.Select(Function(c) CStr(.Item(c, 0).Value)).ToArray()
                    End With
                    sDate = f.txtReviewDate.Text
                    f.Close()
                End Sub).Run(Sub() OpenPaper(10, PrefCode, 1))
            Assert.Equal(nCols, n)
            Assert.Equal({"1", "土", "県道改良工事", "1000", "1050", "400", "420", "R05/04", "R06/03"}, got)
            Assert.Equal("令和06年03月31日", sDate)
        End Using
    End Sub

    ' A 着工予定年月 cell double-clicked opens the year-month dialog showing the cell's year and month (the hidden day
    ' boxes filled too: Mono raised no Activated, so they stayed empty and OK emptied the cell); typing only the year
    ' and month gives R06/04, which is saved and comes back.
    <Fact>
    Public Sub YearMonthDialogShowsTheCellAndTakesAYearMonth()
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim shown As String = ""
            Dim got As String = ""
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    With f.dgvKojiIchiranData
                        .Item("3", 0).Value = "県道改良工事"
                        .Item("16", 0).Value = "R05/04"
                        PaperDriver.DoubleClickCell(f.dgvKojiIchiranData, "16", 0)
                        got = CStr(.Item("16", 0).Value)
                    End With
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).On(Of frmInputDate)(
                Sub(d)
                    shown = d.lstNengo.Text & " " & d.txtDate1.Text & d.txtDate2.Text & "/" & d.txtDate3.Text & d.txtDate4.Text
                    d.txtDate1.Text = "0"
                    d.txtDate2.Text = "6"
                    d.txtDate3.Text = "0"
                    d.txtDate4.Text = "4"
                    d.btnOK.PerformClick()
                End Sub).Run(Sub() OpenPaper(10, 109, 1))
            Call New PaperDriver().On(Of frmShinkoTekiyo)(
                Sub(f)
                    got &= " " & CStr(f.dgvKojiIchiranData.Item("16", 0).Value)
                    f.Close()
                End Sub).Run(Sub() OpenPaper(10, 109, 1))
            Assert.Equal("令和(R) 05/04", shown)
            Assert.Equal("R06/04 R06/04", got)
        End Using
    End Sub

    ' A 基準 picked from its list by its name (部分完成) is saved as its value 2 and shows its name again on reopening,
    ' where the filled cell can be picked again (工事進行 = 1).
    <Fact>
    Public Sub KijunPickKeepsItsValue()
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim got As String = ""
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    f.dgvKojiIchiranData.Item("3", 0).Value = "県道改良工事"
                    PaperDriver.PickCombo(f.dgvKojiIchiranData, "0", 0, "部分完成")
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(10, 109, 1))
            Call New PaperDriver().On(Of frmShinkoTekiyo)(
                Sub(f)
                    got = f.dgvKojiIchiranData.Item("0", 0).Value & " " & f.dgvKojiIchiranData.Item("0", 0).FormattedValue
                    PaperDriver.PickCombo(f.dgvKojiIchiranData, "0", 0, "工事進行")
                    got &= " " & f.dgvKojiIchiranData.Item("0", 0).Value
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(10, 109, 1))
            Assert.Equal("2 部分完成 1", got)
        End Using
    End Sub

    ' A 業種 typed over a filled cell (the typed text replaces what the editor has selected) as its code (3) or its
    ' name (大工) is kept as the short name of the list (大).
    <Theory>
    <InlineData("3")>
    <InlineData("大工")>
    Public Sub GyoshuTypedKeepsShortName(ByVal typed As String)
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim got As String = ""
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    With f.dgvKojiIchiranData
                        .Item("1", 0).Value = "他"
                        .CurrentCell = .Item("1", 0)
                        .BeginEdit(False)
                        CType(.EditingControl, ComboBox).SelectedText = typed
                        .EndEdit()
                        got = CStr(.Item("1", 0).Value)
                    End With
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(10, 109, 1))
            Assert.Equal("大", got)
        End Using
    End Sub

    ' An amount typed in the columns of the chosen input mode is kept in thousand yen, and SetDaikin
    ' fills its pair at 5%: 税抜 to 税込 in modes 1/2, 税込 to 税抜 in modes 3/4.
    <Theory>
    <InlineData(1, "4", "1000", "1000", "5", "1050")>
    <InlineData(2, "4", "1000000", "1000", "5", "1050")>
    <InlineData(3, "5", "1050", "1050", "4", "1000")>
    <InlineData(4, "5", "", "", "4", "")>
    Public Sub AmountFillsItsTaxPair(ByVal mode As Integer, ByVal col As String, ByVal typed As String, ByVal stored As String, ByVal pair As String, ByVal pairValue As String)
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim got() As String = Nothing
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    f.cboInputMode.SelectedIndex = mode - 1
                    f.dgvKojiIchiranData(pair, 0).Value = 9D
                    PaperDriver.TypeInto(f.dgvKojiIchiranData, col, 0, typed)
                    got = {CStr(f.dgvKojiIchiranData(col, 0).Value), CStr(f.dgvKojiIchiranData(pair, 0).Value)}
                    f.Close()
                End Sub).Answer(DialogResult.No).Run(Sub() OpenPaper(10, 109, 1))
            Assert.Equal({stored, pairValue}, got)
        End Using
    End Sub

    ' Sorting from the menu with the code's default keys (業種, 完成予定年月, 代金 descending), three keys
    ' deep in the sort dialog.
    <Fact>
    Public Sub SortUsesThreeKeys()
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim order() As String = Nothing
            Call New PaperDriver().Answer(DialogResult.No).On(Of frmShinkoTekiyo)(
                Sub(f)
                    With f.dgvKojiIchiranData
                        For Each r In {({"建", "R06/03", "100", "A"}), ({"土", "R06/03", "100", "B"}), ({"土", "R06/03", "300", "C"}), ({"土", "R05/12", "100", "D"})}
                            Dim i As Integer = .Rows.Add()
                            .Item("1", i).Value = r(0)
                            .Item("17", i).Value = r(1)
                            .Item("5", i).Value = CDec(r(2))
                            .Item("3", i).Value = r(3)
                        Next
                        f.mnuToolSort.PerformClick()
                        order = Enumerable.Range(0, 4).Select(Function(i) CStr(.Item("3", i).Value)).ToArray()
                    End With
                    f.Close()
                End Sub).On(Of frmSortShinkoTekiyo)(Sub(d) d.btnSort.PerformClick()).Answer(DialogResult.No).Run(Sub() OpenPaper(10, 109, 1))
            Assert.Equal({"D", "C", "B", "A"}, order)
        End Using
    End Sub
End Class
