' Windows Forms designer partial class for a form that holds page-based records, each with a
' person's name, furigana, birthday, two Gyoshu codes, a submit date and rows of
' JitsumuKeikenDataRec. It declares the form's controls, the page records and paging state, and
' constants naming the main and sub tables and their fields. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' Managed components are released only when disposing is True. The Nothing check
            ' covers a form whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, so replacing a field's control moves
    ''' its event handlers to the new instance.
    ''' </summary>
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents btnPrevCopy As System.Windows.Forms.Button
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents lblFurigana As System.Windows.Forms.Label
    Friend WithEvents txtFurigana As System.Windows.Forms.TextBox
    Friend WithEvents lblBirthday As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents lblGyoshuCode0 As System.Windows.Forms.Label
    Friend WithEvents cboGyoshuCode0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblGyoshuCode1 As System.Windows.Forms.Label
    Friend WithEvents cboGyoshuCode1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents dgvJitsumuKeikenData As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddShokuin As System.Windows.Forms.Button
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    Private CustID As Long          '中央データへのリンクID
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until it is ReDim'd. Indexing it before then
    ''' throws.
    ''' </summary>
    Private ColCode() As Integer    'Col番号格納用
    Private MaxColNum As Integer    '使用カラム数
    Private DgvWidth As Integer     'DGVの全カラム幅
    ''' <summary>
    ''' The explicit 0 is the starting value for a running maximum.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0
    Private CurrentPoint As Point   '現在のポイント
    '指定セールスポイントのキー入力
    Private PressKey As Integer
    'キー入力の引数
    Private Const pKeyRight As Integer = 1
    ''' <summary>
    ''' Values 1 to 6 are distinct, so PressKey can be compared against each one to pick a movement
    ''' direction.
    ''' </summary>
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6
    '現在のページ（保存時のための情報。ロード後と保存後は１になる）
    Private CurrentPage As Integer
    '全ページの行数（最大20行だが、１ページしかないときに使用）
    Private PageRow As Integer
    '現在の最大ページ数（追加削除するため）
    Private CurrentMaxPage As Integer

    '表示するページ	''ControllerとTemplate出力時に参照
    Private Const ViewTop As Integer = 0    '先頭
    ''' <summary>
    ''' ViewTop through ViewLast (0 to 3) select which page to show. DefMaxPage (9999) is a page
    ''' count ceiling.
    ''' </summary>
    Private Const ViewPrev As Integer = 1   '前
    Private Const ViewNext As Integer = 2   '次
    Private Const ViewLast As Integer = 3   '最終
    Private Const DefMaxPage As Integer = 9999  'デフォルトの最大ページ数
    Private GijutsuShokuinRec() As mdlShokuin.ShokuinDataRec

    '実務経験書用のページデータレコード
    Private JitsumuMoushitatePageRec() As JitsumuMoushitatePageDataRec

    '実務経験データ（表の１行分）
    Public Structure JitsumuKeikenDataRec
        ''' <summary>
        ''' Every field, including years, months and totals, is a String. Arithmetic on them needs
        ''' an explicit conversion, and an empty value will fail a numeric parse.
        ''' </summary>
        Dim sGyoshuCode As String       '業種コード
        Dim sFromNengo As String        '開始年(元号）
        Dim sFromYear As String         '開始年(年）
        Dim sFromMonth As String        '開始年(月）
        Dim sToNengo As String          '終了年(元号）
        Dim sToYear As String           '終了年(年）
        Dim sToMonth As String          '終了年(月）
        Dim sTotalYear As String        '年数（年）
        Dim sTotalMonth As String       '年数（月）
        Dim sCorpName As String         '雇用会社
        Dim sJitsumuDetail As String    '主な実務内容
    End Structure

    '実務経験申立書の１ページ分のデータ
    Public Structure JitsumuMoushitatePageDataRec
        Dim sName As String             '氏名
        Dim sFurigana As String         'ふりがな
        ''' <summary>
        ''' A Date that is never assigned holds Date's default value, not Nothing, so "no birthday"
        ''' cannot be told apart from that default.
        ''' </summary>
        Dim dBirthday As Date           '生年月日
        ''' <summary>
        ''' These are Integers while the sub-row sGyoshuCode is a String, so comparing the two needs
        ''' a conversion.
        ''' </summary>
        Dim iGyoshuCode0 As Integer     '一番多い業種
        Dim iGyoshuCode1 As Integer     '二番目に多い業種
        Dim dSubmitDate As Date         '提出日
        ''' <summary>
        ''' The array starts as Nothing in each new structure and must be ReDim'd, to PageRow + 1
        ''' per its comment, before rows are written.
        ''' </summary>
        Dim JitsumuKeikenData() As JitsumuKeikenDataRec '実務経験データ（PageRow + 1）
    End Structure

    '実務経験データの列
    Private Enum JK_Col
        業種コード = 0
        資格都道府県
        年月
        月数
        従事月数_1
        実務年数
        年月_2
        資格番号
        資格年度
        会社名
        職務内容
    End Enum

    '最後にクリックしたテキストボックス名
    Private ad As String

    '初期処理が実行されたかを示す
    Dim bLoad As Boolean
    '編集されたかのフラグ（他の様式で参照するため）
    Dim bEdit As Boolean
    '他の様式からShowされたかを表すフラグ（他の様式で参照するため）
    Dim bShow As Boolean
    '変更前の年度とNo
    Dim sOldDate As String
    ''' <summary>
    ''' These hold the prior values as strings, so a change check compares the new text against
    ''' them.
    ''' </summary>
    Dim sOldNum As String
    '変更前の業種コード
    Dim iOldGyoshuCode0 As Integer
    Dim iOldGyoshuCode1 As Integer

    '印刷プレビュー用のタイトル名を記憶する
    Dim sDlgTitle As String
    'Tabを押したときのフラグ（BeginEditメソッドで編集を開始させるため）
    Dim bPressTab As Boolean

    ''' <summary>
    ''' bDrag starts False and both indices start at 0, which is also a valid row and column index.
    ''' </summary>
    Private bDrag As Boolean
    Private iClickedRow As Integer
    Private iClickedColumn As Integer

    'ユーザー操作（F4キー）により閉じようとしているときのフラグ
    Private bUsedF4 As Boolean


    '================================================================================================================
    '<<<<<ここから>>>>>
    'テンプレートファイルとのマッピングおよびデータアクセスの定数一覧
    '================================================================================================================


    'Mainテーブルのフィールド設定
    Const tblName_JITSUMU_MOSHITATE_MAIN = "t27_JITSUMU_MOSHITATE_MAIN"
    ''' <summary>
    ''' A Const without an As clause takes the type of its literal, so each of these is a String.
    ''' They match, one for one, the six scalar fields of JitsumuMoushitatePageDataRec.
    ''' </summary>
    Const tFld_Name = "Name"
    Const tFld_Furigana = "Furigana"
    Const tFld_Birthday = "Birthday"
    Const tFld_GyoshuCode0 = "GyoshuCode0"
    Const tFld_GyoshuCode1 = "GyoshuCode1"
    Const tFld_SubmitDate = "SubmitDate"


    'Subテーブルのフィールド設定
    Const tblName_JITSUMU_MOSHITATE_SUB = "t27_JITSUMU_MOSHITATE_SUB"
    ''' <summary>
    ''' These eleven names pair one for one with the eleven members of JitsumuKeikenDataRec. Adding
    ''' a member to that structure needs a matching constant here.
    ''' </summary>
    Const tFld_GyoshuCode = "GyoshuCode"
    Const tFld_FromNengo = "FromNengo"
    Const tFld_FromYear = "FromYear"
    Const tFld_FromMonth = "FromMonth"
    Const tFld_ToNengo = "ToNengo"
    Const tFld_ToYear = "ToYear"
    Const tFld_ToMonth = "ToMonth"
    Const tFld_TotalYear = "TotalYear"
    Const tFld_TotalMonth = "TotalMonth"
    Const tFld_CorpName = "CorpName"
    Const tFld_JitsumuDetail = "JitsumuDetail"


    '================================================================================================================
    '<<<<<ここまで>>>>>
    'テンプレートファイルとのマッピングおよびデータアクセスの定数一覧
    '================================================================================================================

End Class
