' Declares the record layouts and the module-wide instances that other code fills, copies and
' reads as shared global state. Each structure with arrays carries VBFixedArray attributes giving
' their upper bounds, but those arrays stay Nothing until the structure's Initialize runs and
' ReDims each one to the same bound. Nested structures and arrays of structures need their own
' Initialize calls in turn. SINSASINSEI_RECORD_G4 holds a SINSEIJIKOU_RECORD_G3, a
' SONOTA_RECORD_G2 and SYUBETUKAN_RECORD rows, while the KYOKASINSEI and BUNSEKI records embed
' Tel_RECORD, Date_RECORD and SHINSEISYA_RECORD values. Option Strict Off lets callers use the
' Object-typed fields with late binding.
Option Strict Off
Option Explicit On

Module mdlVB6DtType
	'***********************************************
	'・Name : mdlVB6Type.Bas
	'・Module
	'***********************************************
	
	'**********************************************
	'** Project      : Windows VB6 Class
	'**
	'** Module Title   : mdlVB6Type
	'** Module function: Common library Functions of VB6 Type Declaration Redefine for VB.NET
	'**********************************************

	Public Structure Date_RECORD
		''' <summary>
		''' With no Initialize, n starts as Nothing and Y, m and d start at zero; m and d are Byte,
		''' so they hold only 0 to 255.
		''' </summary>
		Dim n As String
		Dim Y As Short
		Dim m As Byte
		Dim d As Byte
	End Structure
	Public Structure Date_RECORD_KS
		''' <summary>
		''' Same layout as Date_RECORD without the string field; used as the date type nested in
		''' SINSEIJIKOU_RECORD_G3 and SINSASINSEI_RECORD_G4.
		''' </summary>
		Dim Y As Short
		Dim m As Byte
		Dim d As Byte
	End Structure
	Public Structure SINSEIJIKOU_RECORD_G3
		''' <summary>
		''' Kyo and St share bound 28, so each has 29 slots, 0 through 28, and an index valid in one
		''' is valid in the other.
		''' </summary>
		<VBFixedArray(28)> Public Kyo() As Byte
		<VBFixedArray(28)> Public St() As Boolean
		''' <summary>
		''' Sihon is Object, so it can hold any value; SihonNull has the same 2 by 2 shape, so one
		''' index pair addresses both.
		''' </summary>
		<VBFixedArray(1, 1)> Public Sihon(,) As Object
		<VBFixedArray(1, 1)> Public SihonNull(,) As Short
		Dim selSihon As Byte
		Dim selSyoku As Byte
		Dim Gs As Integer
        Dim GsNull As Short
		Dim Ey As Short
		Dim EyNull As Short
		<VBFixedArray(3)> Public Nen() As Byte
		''' <summary>
		''' Kyugyo is a value-type field, so it exists with the record and needs no setup.
		''' </summary>
		Dim Kyugyo As Date_RECORD_KS
		Dim Biko As String
		
		
		''' <summary>
		''' ReDim allocates new zero-filled arrays, so calling Initialize on a record that already
		''' holds data discards its array contents but keeps scalar fields such as Gs and Biko; the
		''' same holds for every Initialize in this module.
		''' </summary>
		Public Sub Initialize()
			ReDim Kyo(28)
			ReDim St(28)
			ReDim Sihon(1, 1)
			ReDim SihonNull(1, 1)
			ReDim Nen(3)
		End Sub
	End Structure
	Public Structure SYUBETUKAN_RECORD
		''' <summary>
		''' Kode and Koji both hold 4 entries, 0 through 3.
		''' </summary>
		<VBFixedArray(3)> Public Kode() As Short
		<VBFixedArray(3)> Public Koji() As String
		
		
		Public Sub Initialize()
			ReDim Kode(3)
			ReDim Koji(3)
		End Sub
	End Structure
	Public Structure SONOTA_RECORD_G2
		<VBFixedArray(6)> Public Rou() As Byte
		''' <summary>
		''' Kou is 2 rows by 16 columns of Single.
		''' </summary>
		<VBFixedArray(1, 15)> Public Kou(,) As Single
		<VBFixedArray(2)> Public Ken() As Short
		<VBFixedArray(2)> Public KenNull() As Short
        ''' <summary>
        ''' ReDim of JimusiMeibo creates 10 default KEIRIJIMUSIMEIBO values whose strings are
        ''' Nothing.
        ''' </summary>
        <VBFixedArray(9)> Public JimusiMeibo() As KEIRIJIMUSIMEIBO
		
		Public Sub Initialize()
			ReDim Rou(6)
			ReDim Kou(1, 15)
			ReDim Ken(2)
			ReDim KenNull(2)
			ReDim JimusiMeibo(9)
		End Sub
	End Structure
	
	Public Structure SINSASINSEI_RECORD_G4
		''' <summary>
		''' Sin and Sot are nested structures whose own arrays stay Nothing, because Initialize
		''' below does not call their Initialize; Sin.Initialize and Sot.Initialize must be called
		''' separately.
		''' </summary>
		Dim Sin As SINSEIJIKOU_RECORD_G3
		Dim Sot As SONOTA_RECORD_G2
		''' <summary>
		''' Syu elements are likewise created with Nothing arrays, and each needs its own
		''' Initialize.
		''' </summary>
		<VBFixedArray(8)> Public Syu() As SYUBETUKAN_RECORD
		<VBFixedArray(34, 2)> Public sKanko(,) As Object
		<VBFixedArray(34, 2)> Public sKankoNull(,) As Short
		''' <summary>
		''' skankoDate is 7 by 2, while sKanko, sKankoNull and Hyo use 35 rows.
		''' </summary>
		<VBFixedArray(6, 1)> Public skankoDate(,) As Date_RECORD_KS
		<VBFixedArray(34, 4)> Public Hyo(,) As String
		Dim selKanko As Byte
        Dim VE As Boolean
		Dim PrtKeika As Byte
		
		Public Sub Initialize()
			ReDim Syu(8)
			ReDim sKanko(34, 2)
			ReDim sKankoNull(34, 2)
			ReDim skankoDate(6, 1)
			ReDim Hyo(34, 4)
		End Sub
	End Structure
    Public Structure GIJYUTUMEIBO_ROW_RECORD_G7
        <VBFixedArray(3)> Public Namae() As String
        Dim Born As String
        ''' <summary>
        ''' Code has 151 Short slots, 0 through 150, the largest array in the record.
        ''' </summary>
        <VBFixedArray(150)> Public Code() As Short
        Dim Kigou As String
        <VBFixedArray(1)> Public Keiken() As Byte
        <VBFixedArray(9)> Public SelGyosyu() As String
        <VBFixedArray(9)> Public SelSikaku() As String
        <VBFixedArray(9)> Public Jyukou() As String
        Dim Bango As String
        <VBFixedArray(9)> Public Other() As String
        ''' <summary>
        ''' KanriKosyu, KanriKosyuDate, KikanKosyu, KikanKosyuDate, KeikenCode and CPDNum all use
        ''' bound 30, giving 31 slots each.
        ''' </summary>
        <VBFixedArray(30)> Public KanriKosyu() As Short
        <VBFixedArray(30)> Public KanriKosyuDate() As String
        <VBFixedArray(30)> Public KikanKosyu() As Short
        <VBFixedArray(30)> Public KikanKosyuDate() As String
        <VBFixedArray(30)> Public KeikenCode() As Short
        Dim NewPerson As Short
        Dim Age As String
        Dim CPD As String '2015/04/13
        <VBFixedArray(30)> Public CPDNum() As String '2016/10/14
        Dim CPDSelIndex As Short '2021/11/24
        ''' <summary>
        ''' Initialize leaves Born, Kigou, Bango, Age and CPD as Nothing, and NewPerson and
        ''' CPDSelIndex at zero.
        ''' </summary>
        Public Sub Initialize()
            ReDim Namae(3)
            ReDim Code(150)
            ReDim Keiken(1)
            ReDim SelGyosyu(9)
            ReDim SelSikaku(9)
            ReDim Jyukou(9)
            ReDim Other(9)
            ReDim KanriKosyu(30)
            ReDim KanriKosyuDate(30)
            ReDim KikanKosyu(30)
            ReDim KikanKosyuDate(30)
            ReDim KeikenCode(30)
            ReDim CPDNum(30)
        End Sub
    End Structure
	
	Public Structure GIJYUTUMEIBO_RECORD_G8
        ''' <summary>
        ''' Row has no VBFixedArray and Initialize does not ReDim it, so it stays Nothing until
        ''' other code sizes it; each row then needs its own Initialize.
        ''' </summary>
        Dim Row(,) As GIJYUTUMEIBO_ROW_RECORD_G7
        ''' <summary>
        ''' Z_KyuNum is 8 by 30 and Z_NinzuSum has 8 entries, so the first index of both runs 0 to
        ''' 7.
        ''' </summary>
        <VBFixedArray(7, 29)> Public Z_KyuNum(,) As Integer
        <VBFixedArray(7)> Public Z_NinzuSum() As Integer
		
		Public Sub Initialize()
			ReDim Z_KyuNum(7, 29)
			ReDim Z_NinzuSum(7)
		End Sub
	End Structure
	
	'**************** KYOKASINSEI_RECORD_G2 **************
	Public Structure KYOKASINSEI_RECORD_G2
		<VBFixedArray(1, 1)> Public Ban(,) As String
		<VBFixedArray(1)> Public chk() As Byte
		<VBFixedArray(1)> Public Gou() As String
		<VBFixedArray(2)> Public Hi() As Date_RECORD
		<VBFixedArray(4)> Public Kubun() As Byte
		''' <summary>
		''' Kyo here is 2 by 28; KYOKASINSEI_RECORD_G3 widens it to 2 by 29.
		''' </summary>
		<VBFixedArray(1, 27)> Public Kyo(,) As Byte
		<VBFixedArray(1)> Public Kana() As String
		Dim Syogo As String
		<VBFixedArray(1)> Public Namae() As String
		Dim S_Code As Integer
		Dim Syozai As String
		<VBFixedArray(1)> Public Yubin() As String
		''' <summary>
		''' Tel, Fax and Shinseisya exist with the record, but their strings stay Nothing unless
		''' Tel_RECORD.Initialize or an assignment sets them.
		''' </summary>
		Dim Tel As Tel_RECORD
		Dim Sihon As Double
		Dim Kengyo As String
		Dim PrefName As String
		Dim CityName As String
		Dim Fax As Tel_RECORD
		Dim Shinseisya As SHINSEISYA_RECORD
		
		Public Sub Initialize()
			ReDim Ban(1, 1)
			ReDim chk(1)
			ReDim Gou(1)
			ReDim Hi(2)
			ReDim Kubun(4)
			ReDim Kyo(1, 27)
			ReDim Kana(1)
			ReDim Namae(1)
			ReDim Yubin(1)
		End Sub
	End Structure
	
	'**************** KYOKASINSEI_RECORD_G3 **************
	Public Structure KYOKASINSEI_RECORD_G3
		<VBFixedArray(1, 1)> Public Ban(,) As String
		<VBFixedArray(1)> Public chk() As Byte
		<VBFixedArray(1)> Public Gou() As String
		<VBFixedArray(2)> Public Hi() As Date_RECORD
		<VBFixedArray(4)> Public Kubun() As Byte
		''' <summary>
		''' Differs from KYOKASINSEI_RECORD_G2 only in Kyo's second bound, 28 instead of 27, and the
		''' extra KeikanName field.
		''' </summary>
		<VBFixedArray(1, 28)> Public Kyo(,) As Byte
		<VBFixedArray(1)> Public Kana() As String
		Dim Syogo As String
		<VBFixedArray(1)> Public Namae() As String
		Dim S_Code As Integer
		Dim Syozai As String
		<VBFixedArray(1)> Public Yubin() As String
		Dim Tel As Tel_RECORD
		Dim Sihon As Double
		Dim Kengyo As String
		Dim PrefName As String
		Dim CityName As String
		Dim Fax As Tel_RECORD
		Dim Shinseisya As SHINSEISYA_RECORD
		Dim KeikanName As String
		
		Public Sub Initialize()
			ReDim Ban(1, 1)
			ReDim chk(1)
			ReDim Gou(1)
			ReDim Hi(2)
			ReDim Kubun(4)
			ReDim Kyo(1, 28)
			ReDim Kana(1)
			ReDim Namae(1)
			ReDim Yubin(1)
		End Sub
	End Structure
	
    Public Structure KojiRowRecord2008
        Dim No As String
        Dim SyuruiNo As Short
        Dim SyuruiOther As Integer
        Dim Tyumon1 As String
        Dim Tyumon2 As String
        Dim MotositaCode1 As Integer
        Dim MotositaName1 As String
        Dim MotositaCode2 As Integer
        Dim MotositaName2 As String
        Dim Jv As Boolean
        Dim KojiName1 As String
        Dim KojiName2 As String
        Dim KenCode As Short
        Dim KenName1 As String
        Dim KenName2 As String
        ''' <summary>
        ''' Initialize sizes Member to 10 default MemberRowRecord values.
        ''' </summary>
        <VBFixedArray(9)> Public Member() As MemberRowRecord
        ''' <summary>
        ''' Amounts are held as String fields, so any arithmetic on them needs a conversion first.
        ''' </summary>
        Dim Daikin1 As String
        Dim Daikin2 As String
        Dim Daikin3 As String
        Dim Daikin4 As String
        Dim DaikinK1 As String
        Dim DaikinK2 As String
        Dim DaikinK3 As String
        Dim DaikinK4 As String
        Dim Date1 As String
        Dim Date2 As String
        Dim Misei As Boolean
        Dim PrintFlag As Integer
        Dim KojiNaiyo As String
        <VBFixedArray(5)> Public SitaGyosya() As String
        <VBFixedArray(5)> Public SitaKin() As String
        <VBFixedArray(5)> Public SitaKinK() As String
        <VBFixedArray(5)> Public SitaNaiyo() As String
        Dim SitaSogaku As String
        Dim SitaSogakuK As String
        ''' <summary>
        ''' Col has 20 slots; nReserved and sReserved are parallel 8-slot arrays.
        ''' </summary>
        <VBFixedArray(19)> Public Col() As String
        <VBFixedArray(7)> Public nReserved() As Integer
        <VBFixedArray(7)> Public sReserved() As String


        Public Sub Initialize()
            ReDim Member(9)
            ReDim SitaGyosya(5)
            ReDim SitaKin(5)
            ReDim SitaKinK(5)
            ReDim SitaNaiyo(5)
            ReDim Col(19)
            ReDim nReserved(7)
            ReDim sReserved(7)
        End Sub
    End Structure
	
	Public Structure GENGO_RECORD_KS
		''' <summary>
		''' Bounds differ per field: Bunsi has 11 slots, Sinsa and SyuKan 6 each, AutoCalcKankoDaka
		''' 12 and Sonota 3.
		''' </summary>
		<VBFixedArray(10)> Public Bunsi() As String
		<VBFixedArray(5)> Public Sinsa() As String
		<VBFixedArray(5)> Public SyuKan() As String
		<VBFixedArray(11)> Public AutoCalcKankoDaka() As String
		<VBFixedArray(2)> Public Sonota() As String
		
		Public Sub Initialize()
			ReDim Bunsi(10)
			ReDim Sinsa(5)
			ReDim SyuKan(5)
			ReDim AutoCalcKankoDaka(11)
			ReDim Sonota(2)
		End Sub
	End Structure
	
	Public Structure Yubin_Record
		Dim Tno As String
		Dim dno As String
		
		''' <summary>
		''' Sets both strings to empty text, so they are not Nothing after Initialize.
		''' </summary>
		Public Sub Initialize()
			Tno = ""
			dno = ""
		End Sub
	End Structure
	' Telephone Record
	Public Structure Tel_RECORD
		Dim FNo As String
		Dim MNo As String
		Dim LNo As String
		
		''' <summary>
		''' Same pattern as Yubin_Record: FNo, MNo and LNo become empty strings rather than Nothing.
		''' </summary>
		Public Sub Initialize()
			FNo = ""
			MNo = ""
			LNo = ""
		End Sub
	End Structure
	
	Public Structure SHINSEISYA_RECORD
		''' <summary>
		''' No Initialize; Hi, Tel and Fax are value types created with the record, and Reserved is
		''' an Object that starts as Nothing.
		''' </summary>
		Dim Type As Short
		Dim Address As String
		Dim CorpName As String
		Dim Yaku As String
		Dim Name As String
		Dim Hi As Date_RECORD
        Dim Tel As Tel_RECORD
        Dim Fax As Tel_RECORD
        Dim Reserved As Object
	End Structure
	
	Public Structure MemberRowRecord
		Dim Name As String
		Dim FlagSyunin As Integer
		Dim FlagKanri As Integer
	End Structure
	
	Public Structure RESERVE_RECORD
		''' <summary>
		''' Three parallel 51-slot arrays, 0 through 50, of String, Object and Integer.
		''' </summary>
		<VBFixedArray(50)> Public sReserve() As String
		<VBFixedArray(50)> Public vReserve() As Object
		<VBFixedArray(50)> Public nReserve() As Integer
		
		Public Sub Initialize()
			ReDim sReserve(50)
			ReDim vReserve(50)
			ReDim nReserve(50)
		End Sub
	End Structure
	
	Public Structure FileinfRecord
		''' <summary>
		''' Plain scalar record with no arrays, so it needs no Initialize.
		''' </summary>
		Dim AppName As String
		Dim fmajor As Short
		Dim fminor As Short
	End Structure
	
    Public Structure BUNSEKI_RECORD_G2
        Dim S_name As String
        <VBFixedArray(1, 1)> Public Ban(,) As String
        <VBFixedArray(1)> Public chk() As Byte
        <VBFixedArray(1)> Public Gou() As String
        ''' <summary>
        ''' Hi here is three Bytes, unlike the Date_RECORD array in the KYOKASINSEI records.
        ''' </summary>
        <VBFixedArray(2)> Public Hi() As Byte
        Dim Ku As Byte
        Dim Tandoku As Byte
        <VBFixedArray(1)> Public Renketu() As Byte
        <VBFixedArray(1)> Public Kana() As String
        Dim Syogo As String
        Dim Tel As Tel_RECORD
        Dim P_name As String
        <VBFixedArray(1)> Public Yubin() As String
        Dim S_kode As Integer
        Dim Syozai As String
        <VBFixedArray(1)> Public GSyokyaku() As String
        <VBFixedArray(1)> Public GSyokyakuNull() As Short
        <VBFixedArray(1)> Public TWaribiki() As String
        <VBFixedArray(1)> Public TWaribikiNull() As Short
        ''' <summary>
        ''' Syoku is 2 by 5 Integer.
        ''' </summary>
        <VBFixedArray(1, 4)> Public Syoku(,) As Integer

        Public Sub Initialize()
            ReDim Ban(1, 1)
            ReDim chk(1)
            ReDim Gou(1)
            ReDim Hi(2)
            ReDim Renketu(1)
            ReDim Kana(1)
            ReDim Yubin(1)
            ReDim GSyokyaku(1)
            ReDim GSyokyakuNull(1)
            ReDim TWaribiki(1)
            ReDim TWaribikiNull(1)
            ReDim Syoku(1, 4)
        End Sub
    End Structure
    Public Structure KEIRIJIMUSIMEIBO
        Dim Name As String
        Dim sDate As String
        Dim Tokyu As String
    End Structure


    Public glngKojiNum As Integer


    ''' <summary>
    ''' SystemFlags is allocated at once with 41 slots, 0 through 40.
    ''' </summary>
    Public SystemFlags(40) As Integer
    Public FileinfRec As FileinfRecord
    Public Yubin_Record_Temp As Yubin_Record
    Public Tel_RECORD_Temp As Tel_RECORD
    Public ReserveRec As RESERVE_RECORD
    ''' <summary>
    ''' Assigning one structure to another copies its scalar fields but only the references of its
    ''' arrays, so a temporary copy and its source share array contents until one side ReDims.
    ''' </summary>
    Public ReserveRec_Tmp As RESERVE_RECORD
    Public Bun_Temp As BUNSEKI_RECORD_G2
    ''' <summary>
    ''' Bun allocates 5 BUNSEKI_RECORD_G2 values, but each element's inner arrays are Nothing until
    ''' Bun(i).Initialize runs.
    ''' </summary>
    <VBFixedArray(4)> Public Bun(4) As BUNSEKI_RECORD_G2
    Public ss_Temp As SINSASINSEI_RECORD_G4
    ''' <summary>
    ''' ss, GMeiboRec and GMeiboRec_RowData each hold 3 records, indices 0 to 2, and each element
    ''' has the same Initialize requirement.
    ''' </summary>
    <VBFixedArray(2)> Public ss(2) As SINSASINSEI_RECORD_G4
    Public GMeiboRec_Temp As GIJYUTUMEIBO_RECORD_G8
    <VBFixedArray(2)> Public GMeiboRec(2) As GIJYUTUMEIBO_RECORD_G8
    <VBFixedArray(2)> Public GMeiboRec_RowData(2) As GIJYUTUMEIBO_RECORD_G8
    ''' <summary>
    ''' Meibo_Maxpage has 3 entries, the same count as GMeiboRec.
    ''' </summary>
    Public Meibo_Maxpage(2) As Short
    Public Kyo_RecG2 As KYOKASINSEI_RECORD_G2
    Public Kyo_Rec As KYOKASINSEI_RECORD_G3
    ''' <summary>
    ''' KojiRec and KojiRec_NY are declared without bounds, so they are Nothing until ReDim sizes
    ''' them, and each element then needs Initialize for its arrays.
    ''' </summary>
    Public KojiRec() As KojiRowRecord2008
    Public KojiRec_NY() As KojiRowRecord2008
    Public KojiRec_Temp As KojiRowRecord2008
    Public Gengo_Ks As GENGO_RECORD_KS
End Module
