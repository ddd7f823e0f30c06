' Holds the fields, constants and lifetime code for a Windows Forms list screen: designer-wired
' controls, editing and key-state variables, and table and field name constants for two
' certification schemes. mISOType selects between ISO9001 (1) and ISO14001 (2), and the constant
' pairs give matching main and sub table names for each value. The constructor builds the
' controls, and Dispose frees the designer container before the base form is torn down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmISOIchiran
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so a Handles clause on these controls takes effect once
    ''' InitializeComponent assigns them; until then they are Nothing.
    ''' </summary>
    Friend WithEvents lblMinCode As System.Windows.Forms.Label
    Friend WithEvents cboMinCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblPost As System.Windows.Forms.Label
    Friend WithEvents cboPost As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPermit As System.Windows.Forms.Panel
    Friend WithEvents lblRounds As System.Windows.Forms.Label
    Friend WithEvents chkPmt0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPmt1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblHyphen As System.Windows.Forms.Label
    Friend WithEvents txtPmtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblPmtNo As System.Windows.Forms.Label
    Friend WithEvents txtPmtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblReviewDate As System.Windows.Forms.Label
    Friend WithEvents txtReviewDate As System.Windows.Forms.TextBox
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label

    ' ===========================================================================================
    ' 　クラス内変数定義
    ' ===========================================================================================

    Private CustID As Long
    Private PrefCode As Long

    '' コントロールの配列番号を格納する
    Private ColCode() As Integer
    ''宣言された配列の要素数
    Private MaxColNum As Integer
    '' 環境テーブル名(主)
    Private tblName_ISOICHIRAN_MAIN As String
    '' 環境テーブル名(従)
    Private tblName_ISOICHIRAN_SUB As String

    ' フォームのサイズ設定情報を格納する
    Dim DgvWidth As Integer             ' データグリッドビュー幅
    ''' <summary>
    ''' Starts at zero, so any real panel height compared against it will replace it.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0

    ' メンバー変数定義(色々)
    Private CurrentPoint As System.Drawing.Point

    ' 当画面で使用する状態変数の定数定義
    Private PressKey As Integer              ' 押されたキーコード（状態変数）
    ''' <summary>
    ''' PressKey holds one of these six codes, 1 to 6, so handlers can compare against names instead
    ''' of raw key values.
    ''' </summary>
    Private Const pKeyRight As Integer = 1   ' [→]
    Private Const pKeyLeft As Integer = 2    ' [←]
    Private Const pKeyUp As Integer = 3      ' [↑]
    Private Const pKeyDown As Integer = 4    ' [↓]
    Private Const pKeyTab As Integer = 5     ' [Tab]
    Private Const pKeyShiftTab As Integer = 6 ' [ShiftーTab]

    ''' <summary>
    ''' Both flags are False by default until code sets them.
    ''' </summary>
    Private bLoad As Boolean                ' 初期ロード中かを示すフラグ
    Private bEdit As Boolean                ' グリッドを編集中かを示すフラグ

    Private sOldDate As String              ' 一時保管用
    Private bMinister As Boolean

    Private sDlgTitle As String             ' 確認メッセージ表示用
    ' Tabキー押下の挙動を変更するフラグ
    Private bPressTab As Boolean
    ' 最後にクリックしたテキストボックス名
    Private sLastClickedTextBox As String
    ' ダブルクォーテーション
    Private Const DQ As String = """"

    ''' <summary>
    ''' SetTargetTable sets it to ISO9001 (1) or ISO14001 (2).
    ''' </summary>
    Private mISOType As Integer ' 認証制度フラグ 1;ISO9001 2;ISO14001

    ''' <summary>
    ''' Table names come in ISO9001 and ISO14001 pairs, one pair for the main table and one for the
    ''' sub table, matching the two mISOType values.
    ''' </summary>
    Private Const tblName_ISO9001ICHIRAN_MAIN As String = "t99_ISO9001ICHIRAN_MAIN"
    Private Const tblName_ISO14001ICHIRAN_MAIN As String = "t99_ISO14001ICHIRAN_MAIN"
    ''' <summary>
    ''' Column names in the main table. The trailing 0 is part of each stored name.
    ''' </summary>
    Private Const tFld_CorpName0 As String = "CorpName0"
    Private Const tFld_ApfName0 As String = "ApfName0"
    Private Const tFld_Post0 As String = "Post0"
    Private Const tFld_ReviewDate As String = "ReviewDate"
    Private Const tblName_ISO9001ICHIRAN_SUB As String = "t99_ISO9001ICHIRAN_SUB"
    Private Const tblName_ISO14001ICHIRAN_SUB As String = "t99_ISO14001ICHIRAN_SUB"
    ''' <summary>
    ''' Column names in the sub table, shared by both schemes because the constants carry no scheme
    ''' prefix.
    ''' </summary>
    Private Const tFld_No As String = "No"
    Private Const tFld_ConstOffice As String = "ConstOffice"
    Private Const tFld_ISOOffice As String = "ISOOffice"
    Private Const tFld_Ninsho As String = "Ninsho"
    Private Const tFld_NinshoNo As String = "NinshoNo"
    Private Const tFld_ValidStart As String = "ValidStart"
    Private Const tFld_ValidEnd As String = "ValidEnd"
    Private Const tFld_KikanName As String = "KikanName"

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if freeing the components throws.
        Try
            ' A False disposing value means the call came from finalization, so managed components
            ' are left alone. components can be Nothing when the designer added no non-visual
            ' parts.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
