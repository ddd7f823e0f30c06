Imports System.Linq

' 念書 (1208 経営業務の管理責任者, 1209 令3条使用人, 1210 専任技術者): frmNensyo opened from the catalogue.
Public Class NensyoTests

    ' A new 念書 takes the people of its role from the work file's staff (those not excluded: 模範 is marked
    ' 除外 here), and with the 申請日 they save and come back on reopening.
    <Theory>
    <InlineData(1208, "1|見本　太郎|大阪府大阪市西区新町五丁目6番7号|")>
    <InlineData(1209, "1|標本　三郎|東京都港区芝公園一丁目2番3号|東京営業所")>
    <InlineData(1210, "1|例示　次郎|大阪府堺市堺区南瓦町一丁目1番1号|本店;1|標本　三郎|東京都港区芝公園一丁目2番3号|東京営業所")>
    Public Sub StaffOfTheRoleAreTakenSavedAndReopened(ByVal PaperNo As Integer, ByVal sRows As String)
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            For Each i As Integer In {1, 3, 12}
                ShokuinRec(5).Bunrui(i) = "○"
            Next
            ShokuinRec(5).Bunrui(9) = "○"
            Dim first() As String = Nothing, again() As String = Nothing
            Dim sDate As String = ""
            Call New PaperDriver().On(Of frmNensyo)(
                Sub(f)
                    first = RowTexts(f.dgvNensyoData)
                    f.txtSubmitDate.Text = "令和06年04月01日"
                    f.mnuFileSave.PerformClick()
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Call New PaperDriver().On(Of frmNensyo)(
                Sub(f)
                    again = RowTexts(f.dgvNensyoData)
                    sDate = f.txtSubmitDate.Text
                    f.Close()
                End Sub).Run(Sub() OpenPaper(PaperNo, 12, 1))
            Assert.Equal(Split(sRows, ";"), first)
            Assert.Equal(first, again)
            Assert.Equal("令和06年04月01日", sDate)
        End Using
    End Sub

    ' The 印刷 check box toggles with each click and saves as 1/2; reopened it keeps the tick (a click there takes
    ' it off again). Per opening: row 1 and 2 before the clicks, after them, and in t12_NENSYO_SUB.
    <Fact>
    Public Sub PrintCheckCellTogglesAndKeeps()
        Using env As New TestEnv()
            Assert.True(StartTests.LoadSampleWorkFile())
            Dim got As New List(Of String)
            For Each clicks As Integer() In {New Integer() {0, 1, 1, 1}, New Integer() {0}}
                Call New PaperDriver().On(Of frmNensyo)(
                    Sub(f)
                        got.Add(f.dgvNensyoData("0", 0).Value & "/" & f.dgvNensyoData("0", 1).Value)
                        For Each r As Integer In clicks
                            PaperDriver.ClickCheckCell(f.dgvNensyoData, "0", r)
                        Next
                        got.Add(f.dgvNensyoData("0", 0).Value & "/" & f.dgvNensyoData("0", 1).Value)
                        f.mnuFileSave.PerformClick()
                        f.Close()
                    End Sub).Run(Sub() OpenPaper(1208, 12, 1))
                Assert.True(OpenDBPrefCustom())
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT Print FROM t12_NENSYO_SUB WHERE disabled = 0 ORDER BY vno", CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                got.Add(rs.Fields("Print").Value & "/")
                rs.MoveNext()
                got(got.Count - 1) &= rs.Fields("Print").Value
                rs.Close()
                CloseDBPrefCustom()
            Next
            Assert.Equal("1/ 2/1 2/1 2/1 1/1 1/1", String.Join(" ", got))
        End Using
    End Sub

    'Rows with a name: print flag, name, address, office
    Private Shared Function RowTexts(ByVal dgv As DataGridView) As String()
        Return Enumerable.Range(0, dgv.Rows.Count - 1).Where(Function(r) Len(CStr(dgv("1", r).Value)) > 0).
            Select(Function(r) String.Join("|", {"0", "1", "2"}.Select(Function(c) CStr(dgv(c, r).Value))) & "|" & If(dgv.Columns.Contains("5"), CStr(dgv("5", r).Value), "")).ToArray()
    End Function
End Class
