Imports System.Linq

' 念書 (1208 経営業務の管理責任者, 1209 令3条使用人, 1210 専任技術者): frmNensyo opened from the catalogue.
Public Class NensyoTests

    Private Shared Function Person(ByVal sei As String, ByVal mei As String, ByVal role As Integer, Optional ByVal bExcluded As Boolean = False) As SHOKUIN_DATA_REC_G6
        Dim p As New SHOKUIN_DATA_REC_G6
        p.Initialize()
        p.Namae(0) = sei
        p.Namae(1) = mei
        p.Bunrui(role) = "○"
        If bExcluded Then p.Bunrui(9) = "○"
        p.Jusyo = sei & "の住所"
        p.Eigyo = "本店"
        Return p
    End Function

    ' A new 念書 takes the people of its role from the work file's staff (not the excluded ones), and
    ' with the 申請日 they save and come back on reopening.
    <Theory>
    <InlineData(1208, "経営　太郎")>
    <InlineData(1209, "令三　花子")>
    <InlineData(1210, "専任　次郎")>
    Public Sub StaffOfTheRoleAreTakenSavedAndReopened(ByVal PaperNo As Integer, ByVal sName As String)
        Using env As New TestEnv()
            ShokuinRec = {Person("経営", "太郎", 3), Person("令三", "花子", 12), Person("専任", "次郎", 1), Person("退職", "三郎", 3, True), Person("退職", "四郎", 12, True), Person("退職", "五郎", 1, True)}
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
            Dim sEigyo As String = If(PaperNo = 1208, "", "本店")
            Assert.Equal({"1|" & sName & "|" & Split(sName, "　")(0) & "の住所|" & sEigyo}, first)
            Assert.Equal(first, again)
            Assert.Equal("令和06年04月01日", sDate)
        End Using
    End Sub

    'Rows with a name: print flag, name, address, office
    Private Shared Function RowTexts(ByVal dgv As DataGridView) As String()
        Return Enumerable.Range(0, dgv.Rows.Count - 1).Where(Function(r) Len(CStr(dgv("1", r).Value)) > 0).
            Select(Function(r) String.Join("|", {"0", "1", "2"}.Select(Function(c) CStr(dgv(c, r).Value))) & "|" & If(dgv.Columns.Contains("5"), CStr(dgv("5", r).Value), "")).ToArray()
    End Function
End Class
