' Converts amounts between tax-excluded and tax-included at a fixed 5% rate. It also provides
' rounding helpers that round half away from zero, round away from zero, or truncate at a given
' number of decimal places. ConvGakuCalc uses this module's own Round, not Math.Round.
Option Explicit On
Option Strict On

Module mdlMathFunction

	''' <summary>
	''' These are the input modes for ConvGakuCalc: 1 and 2 mean the amount excludes tax, and 3 and
	''' 4 mean it includes tax.
	''' </summary>
	Public Const SENYEN_ZEINUKI As Integer = 1                       '千円（税抜き）
	Public Const YEN_ZEINUKI As Integer = 2                          '円（税抜き）
	Public Const SENYEN_ZEIKOMI As Integer = 3                       '千円（税込み）
	Public Const YEN_ZEIKOMI As Integer = 4                          '円（税込み）


	'消費税に変換
	Public Function ConvGakuCalc(dValue As Decimal, InputMode As Long) As Decimal

		On Error Resume Next

		ConvGakuCalc = 0
		If dValue <> 0 Then
			' Tax-excluded amounts are multiplied by 1.05 and all others divided by it. For
			' example, 1000 in mode 1 gives 1050, and 1050 in mode 3 gives 1000. A zero amount
			' returns 0 without conversion.
			If (InputMode = SENYEN_ZEINUKI) OrElse (InputMode = YEN_ZEINUKI) Then
				ConvGakuCalc = CDec(Round(CDbl(dValue) * 1.05, 3))
			Else
				ConvGakuCalc = CDec(Round(CDbl(dValue) / 1.05, 3))
			End If
		End If

		On Error GoTo 0

	End Function

	Public Function Round(ByVal dValue As Double, ByVal iDigits As Integer) As Double

		On Error Resume Next

		Dim Keta_Su As Double
		Dim PreValue As Double
		Keta_Su = System.Math.Pow(10, iDigits)

		' Adding or subtracting 0.5 before cutting off the fraction sends halves away from zero.
		' At 0 digits, 1.5 gives 2 and -1.5 gives -2.
		If dValue > 0 Then
			PreValue = (dValue * Keta_Su) + 0.5
			Round = Int(PreValue) / Keta_Su
		Else
			PreValue = (dValue * Keta_Su) - 0.5
			Round = Fix(PreValue) / Keta_Su
		End If

		On Error GoTo 0

	End Function

	Public Function LNumUp(ByVal dValue As Double, ByVal iDigits As Integer) As Double

		On Error Resume Next

		Dim Keta_Su As Double       ''計算コード　10の桁数乗
		''計算コード　10の桁数乗
		Keta_Su = System.Math.Pow(10, iDigits)

		Dim PreValue As Double      ''一時
		PreValue = (dValue * Keta_Su)
		' Rounds away from zero at iDigits decimals. For example, 1.21 at 1 digit becomes 12.1,
		' then ceiling 13, giving 1.3; -1.21 gives -1.3.
		If PreValue > 0 Then
			LNumUp = System.Math.Ceiling(PreValue) / Keta_Su
		Else
			LNumUp = System.Math.Floor(PreValue) / Keta_Su
		End If

		On Error GoTo 0

	End Function

	''*********************************************************************************
	''
	''      機能    : 指定された数値を指定されたというところで切り下げて返す。
	''
	''      引数	:   dValue => 対象の数値
	''                  iDigits => 桁数
	''
	''      戻り値  : doubleの値を返す
	''
	''*********************************************************************************
	Public Function LNumDown(ByVal dValue As Double, ByVal iDigits As Integer) As Double

		On Error Resume Next

		Dim Keta_Su As Double       ''計算コード　10の桁数乗
		''計算コード　10の桁数乗
		Keta_Su = System.Math.Pow(10, iDigits)

		Dim PreValue As Double      ''一時
		PreValue = (dValue * Keta_Su)
		' Both branches truncate toward zero. For example, 1.29 at 1 digit gives 1.2 and -1.29
		' gives -1.2. Negative iDigits work on tens, hundreds and so on.
		If PreValue > 0 Then
			LNumDown = Fix(PreValue) / Keta_Su
		Else
			LNumDown = Fix(PreValue) / Keta_Su
		End If

		On Error GoTo 0

	End Function
End Module
