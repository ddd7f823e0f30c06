'================================================================================
'　ファイル名　　　：frmJitsumuMeibo.vb
'　処理概要　　　　：実務経歴書作成画面
'--------------------------------------------------------------------------------
Imports ADODB
Imports common.DBCtrl
Imports common.LOGCtrl
Imports common.Validation
Imports excel = Microsoft.Office.Interop.Excel
Imports cymefen.LogInOutManager
Imports cymefen.DataPrint_ZILD
Imports cymefen.DataPrint_bz

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmJitsumuMeibo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' components container throws, and the container is released only on an explicit dispose
        ' with a non-null container.
        Try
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
    ''' Declared WithEvents so that handler methods can attach to this button's events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btnDown As Button

    '------------------------------------------
    'モジュール変数定義
    '------------------------------------------
    Private CustID As Long              '委託者ID
    Private PrefCode As Long            '都道府県コード

    'モジュール変数
    Private ColCode() As Integer        '列コード

    Private MaxColNum As Integer        'データグリッド列数
    Private DgvWidth As Integer         'データグリッドの幅
    Private MaxPnlSheetHeight As Integer = 0
    Private CurrentPoint As Point       '表示上左上の座標

    ''' <summary>
    ''' Holds one of the six distinct key codes below, so later code can tell which navigation key
    ''' was pressed by comparing against these constants.
    ''' </summary>
    Private PressKey As Integer         '押下キー
    Private Const pKeyRight As Integer = 1      '「→」キー
    Private Const pKeyLeft As Integer = 2       '「←」キー
    Private Const pKeyUp As Integer = 3         '「↑」キー
    Private Const pKeyDown As Integer = 4       '「↓」キー
    Private Const pKeyTab As Integer = 5        '「Tab」キー
    Private Const pKeyShiftTab As Integer = 6   '「Shift + Tab」キー

    ''' <summary>
    ''' Both flags start as False by default.
    ''' </summary>
    Private bLoad As Boolean            '初期処理中フラグ
    Private bEdit As Boolean            '編集フラグ
    Private sOldDate As String          '帳票作成前の年月
    Private sOldNum As String           '帳票作成前の社員番号
    Private sDlgTitle As String         'ダイアログタイトルバー表示項目(2014Upd)
    Private bPressTab As Boolean        'データグリッド上でTabキーを押したか(2014Add)
    Private bDrag As Boolean            '行移動フラグ(2014Add)
    Private iClickedRow As Integer      '行移動時のクリック行を格納(2014Add)
    Private iClickedColumn As Integer   '行移動時のクリック列を格納(2014Add)
    Private JitsumuMeiboRec() As mdlShokuin.ShokuinDataRec

    ''' <summary>
    ''' Table name kept in one constant so that every query against it uses the same spelling.
    ''' </summary>
    Private Const tblName_JITSUMU_MEIBO_SUB As String = "t45_JITSUMU_MEIBO_SUB"

    ''' <summary>
    ''' Column names of that table, each given as a string constant.
    ''' </summary>
    Private Const tFld_Name As String = "Name"
    Private Const tFld_Birthday As String = "Birthday"
    Private Const tFld_GyoshuCode As String = "GyoshuCode"
    Private Const tFld_Kubun As String = "Kubun"
    Private Const tFld_School_Shikaku As String = "School_Shikaku"
    Private Const tFld_Kinmu As String = "Kinmu"
    Private Const tFld_Zaiseki_Start As String = "Zaiseki_Start"
    Private Const tFld_Zaiseki_End As String = "Zaiseki_End"
    Private Const tFld_Zaiseki_Month As String = "Zaiseki_Month"
    Private Const tFld_Jitsumu_Month As String = "Jitsumu_Month"

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the designer controls and this
    ''' container before any other code can use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
