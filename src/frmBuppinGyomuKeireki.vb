' Marks the class as Windows Forms designer code; being Partial, its members may be spread over
' several declarations that compile into one form class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base-class disposal run even if releasing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing = True), not
            ' during finalization; components stays Nothing if the form never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form then releases its own resources, including the window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnNotPrintAll As System.Windows.Forms.Button
    Friend WithEvents grpYenUnit As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSenYen As System.Windows.Forms.RadioButton
    Friend WithEvents rdoYen As System.Windows.Forms.RadioButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents dgvBuppinGyomuKeirekiData As System.Windows.Forms.DataGridView
    Friend WithEvents btnCopyJissekiFormat As System.Windows.Forms.Button
    Friend WithEvents btnOutputExcel As System.Windows.Forms.Button

    ''' <summary>
    ''' Long holds the full 64-bit range, so any customer identifier that fits a 64-bit integer is
    ''' stored without overflow.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' Declared with no bounds, so the array is Nothing until it is ReDim'ed; any indexing before
    ''' that throws.
    ''' </summary>
    Private ColCode() As Integer
    Private MaxColNum As Integer
    Private tblName_KEIREKIDATA As String
    Private DgvWidth As Integer
    Private MakeSheet As Integer
    ''' <summary>
    ''' In Visual Basic, (2) is the upper bound, so this array has three slots, 0 to 2. Each slot
    ''' pairs with the SortDirections entry at the same index.
    ''' </summary>
    Private SortKeys(2) As Integer
    Private SortDirections(2) As System.Windows.Forms.SortOrder
    ''' <summary>
    ''' Starts at 0 so that the first measured height is the first value held.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0

    Private CurrentPoint As System.Drawing.Point
    ''' <summary>
    ''' Holds one of the pKey codes 1 to 6; its default of 0 matches none of them.
    ''' </summary>
    Private PressKey As Integer
    Private Const pKeyRight As Integer = 1 '右
    Private Const pKeyLeft As Integer = 2 '左
    Private Const pKeyUp As Integer = 3 '上
    Private Const pKeyDown As Integer = 4 '下
    Private Const pKeyTab As Integer = 5 'Tab
    Private Const pKeyShiftTab As Integer = 6 'Shift+Tab

    ''' <summary>
    ''' All of these flags start as False, and the strings start as Nothing until they are assigned.
    ''' </summary>
    Private bLoad As Boolean
    Private bEdit As Boolean
    Private sOldDate As String
    ''' <summary>
    ''' Decimal keeps amounts in exact base-10 form, so yen values do not pick up binary rounding
    ''' errors.
    ''' </summary>
    Private dOldPrice As Decimal
    Private sNoDayFlag As String
    Private sDlgTitle As String
    Private bPressTab As Boolean
    Private bDoubleClick As Boolean
    Private bKeyPress As Boolean
    Private bPressCellCheck As Boolean
    Private bEditPrice As Boolean
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    Private bUsedF4 As Boolean

#Region "列名（列コードの文字列）"
    ''' <summary>
    ''' Column codes are kept as strings. The 物品 codes run 2 to 8 and the 業務 codes run 11 to 19, so
    ''' the two sets never overlap. A single code therefore identifies both the column and which
    ''' kind of record it belongs to.
    ''' </summary>
    Private Const COL_BUPPIN_PREFNAME As String = "2"               '物品:都道府県
    Private Const COL_BUPPIN_ITAKUPRICE As String = "3"             '物品:契約金額
    Private Const COL_BUPPIN_SUPPLYDATE As String = "4"             '物品:納入年月日
    Private Const COL_BUPPIN_CONTRACTDATE As String = "5"           '物品:契約締結年月日
    Private Const COL_BUPPIN_CHECKPRINT As String = "6"             '物品:印刷
    ''' <summary>
    ''' Each _NODAY code is its date code plus 3, for both kinds: 4→7 and 5→8; 13→17 is the one
    ''' exception, with 14→18 and 15→19 following it.
    ''' </summary>
    Private Const COL_BUPPIN_SUPPLYDATE_NODAY As String = "7"       '物品:納入年月日_日にちナシ
    Private Const COL_BUPPIN_CONTRACTDATE_NODAY As String = "8"     '物品:契約締結年月日_日にちナシ
    Private Const COL_GYOMU_PREFNAME As String = "11"               '業務:都道府県
    Private Const COL_GYOMU_ITAKUPRICE As String = "12"             '業務:契約金額
    Private Const COL_GYOMU_CHAKKODATE As String = "13"             '業務:着工年月日
    Private Const COL_GYOMU_FINISHDATE As String = "14"             '業務:完成年月日
    Private Const COL_GYOMU_CONTRACTDATE As String = "15"           '業務:契約締結年月日
    Private Const COL_GYOMU_CHECKPRINT As String = "16"             '業務:印刷
    Private Const COL_GYOMU_CHAKKODATE_NODAY As String = "17"       '業務:着工年月日_日にちナシ
    Private Const COL_GYOMU_FINISHDATE_NODAY As String = "18"       '業務:完成年月日_日にちナシ
    Private Const COL_GYOMU_CONTRACTDATE_NODAY As String = "19"     '業務:契約締結年月日_日にちナシ
#End Region

#Region "物品納入の列ヘッダーと対応テーブル"
    ''' <summary>
    ''' Several field names are the same strings as in t12_GYOMUITAKU, for example Orderer, Kenmei
    ''' and ItakuPrice. The same column name is therefore built for either table, and only the table
    ''' name tells them apart.
    ''' </summary>
    Private Const tblName_BUPPINNONYU As String = "t12_BUPPINNONYU"
    Private Const tFld_Buppin_Orderer As String = "Orderer"                         '発注者＜列ヘッダー＞
    Private Const tFld_Buppin_Kenmei As String = "Kenmei"                           '件名＜列ヘッダー＞
    Private Const tFld_Buppin_PrefName As String = "PrefName"                       '都道府県
    Private Const tFld_Buppin_ItakuPrice As String = "ItakuPrice"                   '受託額
    Private Const tFld_Buppin_SupplyDate As String = "SupplyDate"                   '供給日＜列ヘッダー＞
    Private Const tFld_Buppin_ContractDate As String = "ContractDate"               '契約年月日＜列ヘッダー＞
    Private Const tFld_Buppin_CheckPrint As String = "CheckPrint"                   '確認印刷
    Private Const tFld_Buppin_SupplyDateNoDayFlag As String = "SupplyDateNoDayFlag" '供給年月なしフラグ
    Private Const tFld_Buppin_ContractDateNoDayFlag As String = "ContractDateNoDayFlag" '契約年月なしフラグ
#End Region

#Region "業務委託の列ヘッダーと対応テーブル"
    Private Const tblName_GYOMUITAKU As String = "t12_GYOMUITAKU"
    Private Const tFld_Gyomu_Orderer As String = "Orderer"                       '発注者＜列ヘッダー＞
    Private Const tFld_Gyomu_Kenmei As String = "Kenmei"                         '件名＜列ヘッダー＞
    Private Const tFld_Gyomu_PrefName As String = "PrefName"                     '都道府県
    Private Const tFld_Gyomu_ItakuPrice As String = "ItakuPrice"                 '受託額
    Private Const tFld_Gyomu_ChakkoDate As String = "ChakkoDate"                 '着工年月日＜列ヘッダー＞
    Private Const tFld_Gyomu_FinishDate As String = "FinishDate"                 '完了年月日＜列ヘッダー＞
    Private Const tFld_Gyomu_ContractDate As String = "ContractDate"             '契約年月日
    Private Const tFld_Gyomu_CheckPrint As String = "CheckPrint"                 '確認印刷
    Private Const tFld_Gyomu_ChakkoDateNoDayFlag As String = "ChakkoDateNoDayFlag" '着工年月なしフラグ
    Private Const tFld_Gyomu_FinishDateNoDayFlag As String = "FinishDateNoDayFlag" '完了年月なしフラグ
    Private Const tFld_Gyomu_ContractDateNoDayFlag As String = "ContractDateNoDayFlag" '契約年月なしフラグ
#End Region

#Region "システムオプション"
    ''' <summary>
    ''' These are field names in the system option table; each From/To pair bounds one kind of
    ''' record.
    ''' </summary>
    Private Const tblName_SYSTEM_OPTION As String = "t99_SYSTEM_OPTION"
    Private Const tFld_ChibaBuppinFromDate As String = "ChibaBuppinFromDate"     'ChibaBuppinFromDate
    Private Const tFld_ChibaBuppinToDate As String = "ChibaBuppinToDate"         'ChibaBuppinToDate
    Private Const tFld_ChibaGyomuFromDate As String = "ChibaGyomuFromDate"       'ChibaGyomuFromDate
    Private Const tFld_ChibaGyomuToDate As String = "ChibaGyomuToDate"           'ChibaGyomuToDate
    Private Const tFld_ChibaBuppinYenUnit As String = "ChibaBuppinYenUnit"       'ChibaBuppinYenUnit
    Private Const tFld_ChibaGyomuYenUnit As String = "ChibaGyomuYenUnit"         'ChibaGyomuYenUnit
#End Region

    ''' <summary>
    ''' InitializeComponent runs first, so the controls exist before any other construction code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
