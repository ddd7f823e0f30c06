Option Strict Off
Option Explicit On

''' <summary>
''' The work file's company, permit and office records (基本情報), read by LoadVB6WorkFile in this
''' order and used by the papers. VB6-style layouts: every fixed array carries VBFixedArray so
''' FileGet/FilePut read and write it without a size header.
''' </summary>
Module mdlKihon

	''' <summary>
	''' VBFixedArray(n) sets an upper bound of n, so the array holds n + 1 elements: Ban and chk
	''' hold 2, Hiduke 5, Jusho 3, and the single-name fields 1. Members declared with Dim are
	''' public, as in any Structure.
	''' </summary>
	Public Structure KIHON_WIS_RECORD_2004
		<VBFixedArray(1)> Public Ban() As String
		<VBFixedArray(1)> Public chk() As Byte
		Dim Gou As String
		<VBFixedArray(4)> Public Hiduke() As String
		<VBFixedArray(2)> Public Jusho() As String
		<VBFixedArray(0)> Public Kaisha() As String
		<VBFixedArray(0)> Public Kana() As String
		<VBFixedArray(0)> Public Yaku() As String
		<VBFixedArray(0)> Public Shin_name() As String
		<VBFixedArray(0)> Public Shin_nameKana() As String
		<VBFixedArray(1)> Public Other() As String
		Dim YubinNo As Yubin_Record
		Dim Denwa As Tel_RECORD
		Dim Fax As Tel_RECORD
		Dim Tantou As String
		Dim Shozoku As String
		Dim TantouDenwa As Tel_RECORD

		''' <summary>
		''' Arrays start as Nothing in a new structure value. Initialize gives them the same bounds
		''' as their VBFixedArray attributes, so it has to run before any code indexes them.
		''' </summary>
		Public Sub Initialize()
			ReDim Ban(1)
			ReDim chk(1)
			ReDim Hiduke(4)
			ReDim Jusho(2)
			ReDim Kaisha(0)
			ReDim Kana(0)
			ReDim Yaku(0)
			ReDim Shin_name(0)
			ReDim Shin_nameKana(0)
			ReDim Other(1)
		End Sub
	End Structure

	Public Structure KESSAN_DATE_RECORD
		<VBFixedArray(0)> Public DateFrom() As String
		<VBFixedArray(0)> Public DateTo() As String

		Public Sub Initialize()
			ReDim DateFrom(0)
			ReDim DateTo(0)
		End Sub
	End Structure

	Public Structure KIHON_ADD_TOUKI_RECORD
		<VBFixedArray(2)> Public TSyozai() As String
		Dim Reserved1 As String

		Public Sub Initialize()
			ReDim TSyozai(2)
		End Sub
	End Structure

	''' <summary>
	''' Both arrays hold 29 entries (0 to 28), the same bound as Gyosyu in MST_EIGYO_RECORD.
	''' </summary>
	Public Structure PERMIT_DATE_RECORD
		<VBFixedArray(28)> Public EPmtCheck() As Byte
		<VBFixedArray(28)> Public EPmtDate() As String

		Public Sub Initialize()
			ReDim EPmtCheck(28)
			ReDim EPmtDate(28)
		End Sub
	End Structure

	Public Structure KIHON_WIS_ADD_RECORD_2004
		<VBFixedArray(4)> Public Reserved1() As String
		<VBFixedArray(0)> Public Reserved2() As String

		Public Sub Initialize()
			ReDim Reserved1(4)
			ReDim Reserved2(0)
		End Sub
	End Structure

	Public Structure KIHON_OTHER_RECORD
		<VBFixedArray(18)> Public OtherEx() As String

		Public Sub Initialize()
			ReDim OtherEx(18)
		End Sub
	End Structure

	'営業所マスタ
	Public Structure MST_EIGYO_RECORD
		Dim Name As String
		Dim PrefName As String
		Dim CityName As String
		Dim Address As String
		Dim Tel As Tel_RECORD
		<VBFixedArray(28)> Public Gyosyu() As Byte
		Dim MainEigyo As Boolean

		Public Sub Initialize()
			ReDim Gyosyu(28)
		End Sub
	End Structure

	''' <summary>
	''' Module-level records shared by the whole program; each _Temp copy has the same type as its
	''' partner. Assigning one structure to the other copies its fields, but the array fields then
	''' refer to the same arrays.
	''' </summary>
	Public KihonWisRec2004 As KIHON_WIS_RECORD_2004
	Public KihonWisRec2004_Temp As KIHON_WIS_RECORD_2004
	Public KessanDate As KESSAN_DATE_RECORD
	Public KihonWisRec2004AddTouki As KIHON_ADD_TOUKI_RECORD
	Public PermitDate As PERMIT_DATE_RECORD
	Public KihonWisRec2004Add As KIHON_WIS_ADD_RECORD_2004
	Public KihonWisRec2004Add_Temp As KIHON_WIS_ADD_RECORD_2004
	Public KihonOtherRec As KIHON_OTHER_RECORD
	''' <summary>
	''' MstEigyoNum is a separate Integer beside MstEigyoRec, so the code that fills them has to
	''' keep the count and the array's bounds in step.
	''' </summary>
	Public MstEigyoNum As Integer
	Public MstEigyoRec() As MST_EIGYO_RECORD
	Public MstEigyoRec_Tmp As MST_EIGYO_RECORD
	Public PrefCustomFlags() As Integer

End Module
