' Partial form class for entering applicant details. It holds the form's setup plumbing and its
' state. The constructor builds the controls and Dispose releases them. Fields hold the controls
' for the fax and person-in-charge inputs, the customer ID, the screen mode and the
' event-suppression flag. Constants name the tables and columns the form works with. Two record
' fields hold the applicant and person-in-charge data. Option Strict Off permits implicit
' narrowing conversions and late binding throughout the class.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ComDBClassLibrary.ComDBClass
Imports ComFunctionLibrary.ComFunctionUI
Imports ComFunctionLibrary.ComFunction
Imports ComFunctionLibrary.ComFunctionExcel
Imports ComClassLibrary


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInputShinseisha
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' InitializeComponent is called in the constructor so every control field below exists before
	''' any other code of the form can reference it.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Finally block makes sure the base form is disposed even if releasing the components
		' container throws.
		Try
			' When disposing is False, the call comes from finalization, so the managed components
			' container is left alone and only the base class cleans up.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
	''' exposes the controls to other code in the same assembly.
	''' </summary>
	Friend WithEvents txtFax2 As System.Windows.Forms.TextBox
	Friend WithEvents lblFax2 As System.Windows.Forms.Label
	Friend WithEvents pnlChFax As System.Windows.Forms.Panel
	Friend WithEvents lblChFax0 As System.Windows.Forms.Label
	Friend WithEvents txtChFax0 As System.Windows.Forms.TextBox
	Friend WithEvents lblChFax1 As System.Windows.Forms.Label
	Friend WithEvents txtChFax1 As System.Windows.Forms.TextBox
	Friend WithEvents txtChFax2 As System.Windows.Forms.TextBox
	Friend WithEvents lblChFax2 As System.Windows.Forms.Label
	Friend WithEvents pnlChBrought As System.Windows.Forms.Panel
	Friend WithEvents txtChBrought As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents chkChRendo As System.Windows.Forms.CheckBox
	Friend WithEvents chkKihonRendo As System.Windows.Forms.CheckBox

	''' <summary>
	''' Long is a 64-bit integer in Visual Basic, so the ID is held as 64 bits.
	''' </summary>
	Private CustID As Long '顧客ID
	
	'-----------------------------------------------------------
	'   帳票種類名
	'-----------------------------------------------------------
	Const sDlgTitle As String = "申請者情報入力"
	
	Private ViewMode As Long '画面モード 入力：0　参照：1
	Private sOldDate As String '以前の日付を保存
	''' <summary>
	''' Starting from an empty string rather than Nothing lets comparisons run before any text box
	''' has been clicked.
	''' </summary>
	Private sLastClickName As String = "" '最後にクリックしたテキストボックス名
	Private bLoad As Boolean 'イベント発行フラグ　True:発行しない
	
	''' <summary>
	''' Both panel arrays are declared without a size, so they are Nothing until assigned, and
	''' indexing them earlier throws.
	''' </summary>
	Dim pnlKihon() As Panel '基本のパネルコントロール配列
	Dim pnlCh() As Panel 'ChaeckBoxChange用のパネルコントロール配列
	
	
#Region "フィールド定数"
	''' <summary>
	''' This constant is Public, so other classes can refer to the print table name without
	''' repeating the literal.
	''' </summary>
	Public Const tblName_PRINT_CUSTOMERDATA As String = "t99_PRINT_CUSTOMERDATA" '印刷用顧客詳細テーブル
	
	Private Const tFld_ChkKihonRendo As String = "ChkKihonRendo" '基本連動（0 or 1)
	Private Const tFld_ChkChRendo As String = "ChkChRendo"
	Private Const tFld_Addr1 As String = "addr1" '住所
	Private Const tFld_AddrKana1 As String = "addrKana1" '住所かな
	''' <summary>
	''' Unlike most of these column names, the business name and applicant name columns are Public,
	''' so code outside this form can use them too.
	''' </summary>
	Public Const tFld_CorpName0 As String = "CorpName0" '事業所名
	Public Const tFld_CorpNameKana0 As String = "CorpNameKana0" '事業所名かな
	Private Const tFld_Post0 As String = "Post0" '役職名
	Public Const tFld_ApfName0 As String = "ApfName0" '申請者名
	Public Const tFld_ApfNameKana0 As String = "ApfNameKana0" '申請者名かな
	Private Const tFld_ZipCode1 As String = "ZipCode1" '郵便番号前３
	Private Const tFld_ZipCode2 As String = "ZipCode2" '郵便番号後ろ４
	Private Const tFld_Tel1 As String = "Tel1" '電話番号前
	Private Const tFld_Tel2 As String = "Tel2" '電話番号中
	Private Const tFld_Tel3 As String = "Tel3" '電話番号後
	Private Const tFld_Fax1 As String = "Fax1" 'FAX前
	Private Const tFld_Fax2 As String = "Fax2" 'FAX中
	Private Const tFld_Fax3 As String = "Fax3" 'FAX後
	''' <summary>
	''' PmtCheck0 and PmtCheck1 carry the same description and differ only by the trailing index in
	''' the column name.
	''' </summary>
	Private Const tFld_PmtCheck0 As String = "PmtCheck0" '歴
	Private Const tFld_PmtCheck1 As String = "PmtCheck1" '歴
	Private Const tFld_PmtYear As String = "PmtYear" '許可番号年
	Private Const tFld_PmtNo As String = "PmtNo" '許可番号
	Private Const tFld_TAddress As String = "TAddress"
	Private Const tFld_City As String = "City" '市区
	Private Const tFld_ChPost As String = "ChPost"
	Private Const tFld_ChName As String = "ChName"
	Private Const tFld_ChTel1 As String = "ChTel1"
	Private Const tFld_ChTel2 As String = "ChTel2"
	Private Const tFld_ChTel3 As String = "ChTel3"
	Private Const tFld_ChFax1 As String = "ChFax1"
	Private Const tFld_ChFax2 As String = "ChFax2"
	Private Const tFld_ChFax3 As String = "ChFax3"
	Private Const tFld_ChAdd As String = "ChAddress"
	Private Const tFld_ChOffice As String = "ChOffice"
	Private Const tFld_HoKoType As String = "HoKoType"
	Private Const tFld_KengyoNaiyo As String = "KengyoNaiyo"
	Private Const tFld_CorpNum1 As String = "CorpNum1"
	Private Const tFld_CorpNum2 As String = "CorpNum2"
	Private Const tFld_CorpNum3 As String = "CorpNum3"
	Private Const tFld_DaijinChiji As String = "DaijinChiji"
	Private Const tFld_PmtDate As String = "PmtDate"
	Private Const tFld_MAndGCode As String = "MandGCode"
	Private Const tFld_ChBrought As String = "ChBrought"
	
#End Region
	
	'**********************************************************
	'データベース
	'**********************************************************
	
	'請求者テーブル
	Public Const tblName_SAKUSEISHA As String = "tSakuseisha"
	
	
	'**********************************************************
	'請求者情報フィールドのレコードレイアウト定義
	'**********************************************************
	Private ShinseisyaRec As SHINSEISYA_REC '請求者情報
	Private ShinseisyaChRec As SHINSEISYACH_REC '請求者担当者情報
	
End Class
