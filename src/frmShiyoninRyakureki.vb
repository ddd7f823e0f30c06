' A Windows Forms dialog whose partial class declares its controls, its working state and the
' names of the tables and columns it works with. The constructor builds the control tree through
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base form. The remaining fields hold the customer ID, grid layout measurements, paging
' position, the last navigation key and flags for loading, editing, redrawing, clicks, drags and
' F4, all shared by the form's handlers.
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShiyoninRyakureki
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first, because until it does every WithEvents control field
    ''' is Nothing and no handler is wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone. The Nothing check covers a form whose designer never created a
            ' container.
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
    ''' Declaring the controls WithEvents lets Handles clauses bind to them once InitializeComponent
    ''' assigns them.
    ''' </summary>
    Friend WithEvents contMnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents chkSennin As System.Windows.Forms.CheckBox
    Friend WithEvents lblBirthday As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents dgvShokurekiData As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddShiyonin As System.Windows.Forms.Button
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label

    ' 顧客ＩＤ
    Dim CustID As Long

    Dim ColCode() As Integer        ' マッピンテーフ゛ルト列コート゛存在位置
    Dim MaxColNum As Integer
    Dim DgvWidth As Integer
    ''' <summary>
    ''' This is zero until set, so any code comparing a sheet height against it sees no ceiling
    ''' before a measurement is stored.
    ''' </summary>
    Dim MaxPnlSheetHeight As Integer = 0

    Dim CurrentPoint As Point

    ' キー定数宣言/////////////////////////////////////////////
    Dim PressKey As Integer
    ''' <summary>
    ''' PressKey holds one of these six distinct codes, so compare it against the named constants
    ''' rather than against raw numbers.
    ''' </summary>
    Private Const pKeyRight As Integer = 1
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6
    '////////////////////////////////////////////////////////////

    ' ページ数 -------------------------------------------
    ' 現在ページ
    Dim CurrentPage As Integer
    ' 現在の最大ページ数
    Dim CurrentMaxPage As Integer

    ' ページ送り定数宣言ーーーーーーーーーーーーーーーー
    Private Const ViewTop As Integer = 0
    ''' <summary>
    ''' These four codes, 0 to 3, select first, previous, next or last page and are separate from
    ''' the key codes above.
    ''' </summary>
    Private Const ViewPrev As Integer = 1
    Private Const ViewNext As Integer = 2
    Private Const ViewLast As Integer = 3
    ' ーーーーーーーーーーーーーーーーーーーーーーーーーー
    Private Const DefPageRow As Integer = 5
    Private Const DefMaxPage As Integer = 9999
    ' ----------------------------------------------------

    Dim GijutsuShokuinRec() As ShokuinDataRec

    '###2009.10.02 Add Start テスト用テーブルに対応
    Dim ShiyoninRyakurekiPageRec() As ShiyoninRyakurekiPageDataRec
    Dim DefaultRyakurekiRec As ShokurekiDataRec
    '###2009.10.02 Add End   テスト用テーブルに対応

    ' ロード済み
    Dim bLoad As Boolean
    '編集フラグ
    Dim bEdit As Boolean
    '画面更新中
    Dim bShow As Boolean
    '1正式データの日付
    Dim sOldDate As String
    '1正式データの番号
    Dim sOldNum As String
    '日なしフラグ
    Dim sNoDayFlag As String
    Dim sDlgTitle As String
    Private bPressTab As Boolean
    Private bDoubleClick As Boolean
    Private bKeyPress As Boolean
    Private sTxtPrevClick As String
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    'F4が押されたフラグ
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' Each table name comes before the column names that belong to it, so a query pairs a table
    ''' constant with the field constants listed under it.
    ''' </summary>
    Private Const tblName_SHIYONIN_RYAKUREKI_MAIN As String = "t42_SHIYONIN_RYAKUREKI_MAIN"
    Private Const tFld_Name As String = "Name"
    Private Const tFld_Sennin As String = "Sennin"
    Private Const tFld_Birthday As String = "Birthday"

    Private Const tblName_SHIYONIN_RYAKUREKI_SUB As String = "t42_SHIYONIN_RYAKUREKI_SUB"
    Private Const tFld_FromDate As String = "FromDate"
    Private Const tFld_ToDate As String = "ToDate"
    Private Const tFld_Office As String = "Office"
    Private Const tFld_Post As String = "Post"
    Private Const tFld_SyuruiNo As String = "SyuruiNo"
    Private Const tFld_TotalYear As String = "TotalYear"
    Private Const tFld_TotalMonth As String = "TotalMonth"
    Private Const tFld_FromDateNoDayFlag As String = "FromDateNoDayFlag"
    Private Const tFld_ToDateNoDayFlag As String = "ToDateNoDayFlag"

    ''' <summary>
    ''' Only one column of this options table is named, the one read for print ordering.
    ''' </summary>
    Private Const tblName_SYSTEM_OPTION As String = "t99_SYSTEM_OPTION"
    Private Const tFld_NagasakiRyakuPrintOrder As String = "NagasakiRyakuPrintOrder"

End Class
