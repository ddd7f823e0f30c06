' The shared rules the papers rest on: date input and era conversion, rounding, trade code maps.
Public Class RuleTests

    ''' <summary>
    ''' Era-letter input (R, H) and Western-year input both come back as a two-digit era date, and
    ''' an empty input stays empty.
    ''' </summary>
    <Theory>
    <InlineData("R5/3/15", "令和05年03月15日")>
    <InlineData("2023/3/15", "令和05年03月15日")>
    <InlineData("H31.4.30", "平成31年04月30日")>
    <InlineData("", "")>
    Public Sub ConvertToDateFromNumGivesTheEraDate(ByVal input As String, ByVal expected As String)
        Assert.Equal(expected, ConvertToDateFromNum(input))
        ' ChangeJpDate gets the same text with a leading space and a trailing CRLF, so it must
        ' ignore them and agree with ConvertToDateFromNum.
        Assert.Equal(expected, ChangeJpDate(" " & input & vbCrLf))
    End Sub

    ''' <summary>
    ''' 2019/4/30 is the last Heisei day, and Reiwa starts the next day as year 01.
    ''' </summary>
    <Theory>
    <InlineData(2019, 4, 30, "平成31年04月30日")>
    <InlineData(2019, 5, 1, "令和01年05月01日")>
    <InlineData(1989, 1, 7, "昭和64年01月07日")>
    Public Sub GetWarekiChangesEraOnItsFirstDay(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer, ByVal expected As String)
        Assert.Equal(expected, GetWareki(New Date(y, m, d)))
    End Sub

    ''' <summary>
    ''' The format alone is not enough: 2023/02/30 is refused.
    ''' </summary>
    <Theory>
    <InlineData("2023/03/15", True)>
    <InlineData("2023/02/30", False)>
    <InlineData("abc", False)>
    Public Sub TryDateAcceptsOnlyRealDates(ByVal text As String, ByVal expected As Boolean)
        Assert.Equal(expected, TryDate(text))
    End Sub

    <Theory>
    <InlineData(2.345, 2, 2.35)>
    <InlineData(-2.345, 2, -2.35)>
    <InlineData(2.344, 2, 2.34)>
    Public Sub RoundGoesHalfAwayFromZero(ByVal value As Double, ByVal digits As Integer, ByVal expected As Double)
        ' Compared to 6 decimals; 2.345 and -2.345 both move away from zero, while 2.344 stays
        ' below half.
        Assert.Equal(expected, mdlMathFunction.Round(value, digits), 6)
    End Sub

    <Fact>
    Public Sub UpAndDownRoundAwayFromAndTowardZero()
        Assert.Equal(1.3, LNumUp(1.21, 1), 6)
        Assert.Equal(-1.3, LNumUp(-1.21, 1), 6)
        Assert.Equal(1.2, LNumDown(1.29, 1), 6)
        ' Negative digits round left of the point: 1234 at -2 gives 1200.
        Assert.Equal(1200.0, LNumDown(1234, -2), 6)
        ' The two modes are inverse here: 1000 becomes 1050, and 1050 returns to 1000.
        Assert.Equal(1050D, ConvGakuCalc(1000D, SENYEN_ZEINUKI))
        Assert.Equal(1000D, ConvGakuCalc(1050D, YEN_ZEIKOMI))
    End Sub

    ''' <summary>
    ''' Several names share one code, and the code maps back only to its short name.
    ''' </summary>
    <Theory>
    <InlineData("土木一式工事", 1, "土木一式")>
    <InlineData("プレストレストコンクリート工事", 1, "土木一式")>
    <InlineData("鉄筋コンクリート", 5, "とび・土工・コンクリート")>
    <InlineData("", 0, "")>
    Public Sub TradeNamesMapToCodesAndBack(ByVal name As String, ByVal code As Integer, ByVal shortName As String)
        Assert.Equal(code, GetGyoshuCode(name))
        Assert.Equal(shortName, GetGyoshuName(code))
    End Sub
End Class
