' Declares a Windows Forms form whose designer-style fields hold a data grid, two buttons, and
' text boxes with labels for a header block, alongside private state for the current cell, the
' pressed key, load, edit and drag flags, and pre-edit values. Constants name a main table with
' header fields and a sub table with detail fields, including two numbered sets of trade,
' qualification and years columns. The constructor runs InitializeComponent, and Dispose releases
' the components container before the base form disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvGijutsuShokuinData As System.Windows.Forms.DataGridView
    Friend WithEvents btnSortPageNo As System.Windows.Forms.Button
    Friend WithEvents btnGetShokuin As System.Windows.Forms.Button
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label
    Friend WithEvents txtYakusyoku As System.Windows.Forms.TextBox
    Friend WithEvents lblYakusyoku As System.Windows.Forms.Label
    Friend WithEvents txtCorpName As System.Windows.Forms.TextBox
    Friend WithEvents lblCorpName As System.Windows.Forms.Label
    Friend WithEvents txtShomeisha As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblShomeishaTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label

    Private CustID As Long          '事業所ID
    Private PrefCode As Long        '都道府県コード

    ''' <summary>
    ''' ColCode is declared without bounds, so it stays Nothing until sized with ReDim; indexing it
    ''' before then fails.
    ''' </summary>
    Private ColCode() As Integer    '各カラムに対応するコード番号
    Private MaxColNum As Integer    'カラムの最大数
    Private DgvWidth As Integer     'データグリッドの幅
    ''' <summary>
    ''' Starts explicitly at 0; the other Integer fields also default to 0 without an initializer.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0 'パネル（Sheet)高さ記録用

    ''' <summary>
    ''' Point is a value type, so CurrentPoint starts as (0,0) rather than Nothing.
    ''' </summary>
    Private CurrentPoint As Point   '現在選択しているセル番地

    Private PressKey As Integer     '押されたキー

    ''' <summary>
    ''' The six key constants are the distinct values 1 through 6, so none of them equals PressKey's
    ''' default of 0.
    ''' </summary>
    Const pKeyRight As Integer = 1  '->（ESC)
    Const pKeyLeft As Integer = 2   '<-  (end)
    Const pKeyUp As Integer = 3     '向側（home)
    Const pKeyDown As Integer = 4
    Const pKeyTab As Integer = 5    'タブ
    Const pKeyShiftTab As Integer = 6   'シフト+タブ
    ''' <summary>
    ''' These Boolean flags default to False, so the form starts neither loading, editing, dragging
    ''' nor in F4 date entry.
    ''' </summary>
    Private bLoad As Boolean        'ロード中
    Private bEdit As Boolean        '編集中
    ''' <summary>
    ''' The saved-value strings are Nothing until first assigned.
    ''' </summary>
    Private sOldDate As String      '編集前データ退避用
    Private sOldNum As String       '編集前データ退避用
    Private sOldGyoshuCode As String    '編集前データ退避用
    Private sDlgTitle As String
    Private bPressTab As Boolean
    Private bDrag As Boolean        'ドラッグ中
    Private iClickedRow As Integer  '右クリックされた行
    Private iClickedColumn As Integer  '右クリックされた列
    Private bUsedF4 As Boolean      'F4キー使用中（日付入力）
#Region " Enum&定数定義 "

    ''' <summary>
    ''' Like ColCode, this array of records stays Nothing until it is sized.
    ''' </summary>
    Private JitsumuMeiboRec() As mdlShokuin.ShokuinDataRec  '実務経験年数など必要な場合

    '-------------------------------------------------------------
    'DB テーブル名&項目名
    '-------------------------------------------------------------
    '工事 
    Private Const tblName_001_002_GIJUTSUSHOKUIN_MAIN As String = "tKAN_001_002_GIJUTSUSHOKUIN_MAIN"
    '見出し
    Private Const tFld_ReviewDate As String = "ReviewDate"      '見直し日
    ''' <summary>
    ''' Field names for the header columns of the main table.
    ''' </summary>
    Private Const tFld_Shomeisha As String = "Shomeisha"        '証明者
    Private Const tFld_CorpName As String = "CorpName"          '会社名
    Private Const tFld_Yakusyoku As String = "Yakusyoku"          '役職名
    Private Const tFld_Address As String = "Address"            '住所
    '内訳
    Private Const tblName_001_002_GIJUTSUSHOKUIN_SUB As String = "tKAN_001_002_GIJUTSUSHOKUIN_SUB"
    ''' <summary>
    ''' Field names for the per-row columns of the sub table.
    ''' </summary>
    Private Const tFld_Page As String = "Page"                  'ページ
    Private Const tFld_No As String = "No"                      '№
    Private Const tFld_Name As String = "Name"                  '氏名
    Private Const tFld_Birthday As String = "Birthday"          '生年月日
    Private Const tFld_School_Gakka As String = "School_Gakka"  '卒業専攻学校
    Private Const tFld_SotsugyoDate As String = "SotsugyoDate"  '卒業年月
    Private Const tFld_SenmonComp As String = "SenmonComp"      '学卒等の業界の種類、年数
    Private Const tFld_SenmonTitle As String = "SenmonTitle"    '関連行政の種類、年数  
    ''' <summary>
    ''' The 0 and 1 suffixes give each row two parallel sets of trade, qualification and years
    ''' columns.
    ''' </summary>
    Private Const tFld_GyoshuCode0 As String = "GyoshuCode0"            '業種
    Private Const tFld_ShikakuCode0 As String = "ShikakuCode0"          '資格
    Private Const tFld_KeikenNensu0 As String = "KeikenNensu0"          '年数
    Private Const tFld_GyoshuCode1 As String = "GyoshuCode1"            '業種２
    Private Const tFld_ShikakuCode1 As String = "ShikakuCode1"          '資格２
    Private Const tFld_KeikenNensu1 As String = "KeikenNensu1"          '年数２
    Private Const tFld_Biko As String = "Biko"                  '備考

#End Region

    ''' <summary>
    ''' The WithEvents control fields are Nothing until InitializeComponent creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True) and only
            ' if one was created; a call from the finalizer skips this managed cleanup.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
