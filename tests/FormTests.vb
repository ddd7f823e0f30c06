Imports System.Linq

Public Class FormTests

    ' Every form of the program builds its controls from its resources (toolbar images, icons,
    ' frmIcon's image lists); a missing resource key throws in InitializeComponent.
    <Fact>
    Public Sub EveryFormConstructsWithItsResources()
        Dim forms = GetType(frmSelect).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract)
        For Each t In forms
            Using f As Form = CType(Activator.CreateInstance(t), Form)
            End Using
        Next
        Assert.Equal(93, cymefen.My.MyProject.Forms.frmIcon.imglstMain256.Images.Count)
    End Sub

    ' The Excel layout dialog returns the mode of the button the user presses.
    <Fact>
    Public Sub SelectModeReturnsThePressedButtonsMode()
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is frmSelectMode Then
                                         tmr.Stop()
                                         CType(f, frmSelectMode).btnMode2.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Assert.Equal(2, mdlSelectMode.SelectMode(12, 1206))
        Assert.Equal(0, mdlSelectMode.SelectMode(13, 1206))
    End Sub

    ' The date dialog: OK on a day the month lacks (R05/04/31) keeps the dialog open; it does not
    ' return an empty date as if the date had been deleted.
    <Fact>
    Public Sub InputDateRefusesADayTheMonthLacks()
        Dim bOpen As Boolean
        Dim sDate As String = Nothing
        Call New PaperDriver().On(Of frmInputDate)(
            Sub(d)
                d.txtDate5.Text = "3"
                d.txtDate6.Text = "1"
                d.btnOK.PerformClick()
                bOpen = d.Visible
                d.btnCancel.PerformClick()
            End Sub).Run(Sub() sDate = mdlInputDate.SelectDate("R05/04/01"))
        Assert.True(bOpen)
        Assert.Equal("R05/04/01", ChangeJpDateShort(sDate))
    End Sub

    ' The period dialog with the automatic period on (訂正届出書's 事業年度) keeps the given end date:
    ' also when the start lies in an earlier era than 令和, and when an era is picked before any start.
    <Fact>
    Public Sub InputDatePeriodKeepsTheGivenEndDate()
        Dim sDate1 As String = ""
        Dim sDate2 As String = ""
        Call New PaperDriver().On(Of frmInputDatePeriod)(Sub(d) d.btnOK.PerformClick()).Run(
            Sub() SelectDatePeriod("H30/04/01～R01/09/30", sDate1, sDate2, True))
        Assert.Equal({"H30/04/01", "R01/09/30"}, {ChangeJpDateShort(sDate1), ChangeJpDateShort(sDate2)})
        ' An era picked for a start not yet entered leaves the end date empty.
        Call New PaperDriver().On(Of frmInputDatePeriod)(
            Sub(d)
                d.lstNengo1.SelectedIndex = 1
                d.btnOK.PerformClick()
            End Sub).Run(Sub() SelectDatePeriod("", sDate1, sDate2, True))
        Assert.Equal({"", ""}, {sDate1, sDate2})
    End Sub

    ' The staff pick that opens unticked (青森, 2001) ticks the flagged records, also when a record
    ' with no name comes first and is left out of the list.
    <Fact>
    Public Sub SelectShokuinTicksTheFlaggedRecordAfterABlankOne()
        Dim recs(3) As ShokuinDataRec
        recs(0).sName = ""
        recs(1).sName = "青森一郎"
        recs(2).sName = "青森二郎"
        recs(2).bTarget = True
        Dim got() As ShokuinDataRec = Nothing
        Call New PaperDriver().On(Of frmSelectShokuin)(Sub(f) f.btnOK.PerformClick()).Run(
            Sub() Assert.Equal(DialogResult.OK, SelectShokuin(recs, got, 2, 2001, False)))
        Assert.Equal("青森二郎", got(0).sName)
    End Sub
End Class
