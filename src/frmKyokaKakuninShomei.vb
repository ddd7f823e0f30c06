' Declares the controls and the private working state of a form built around a paged data grid,
' together with the table and field names it reads from and writes to. The constructor builds the
' controls through the designer, and Dispose releases the designer's component container before
' the base form. Grid cursor, key, paging and edit-state fields live at class level so every
' method of the class shares one view of where the user is and what has changed. Column codes come
' from an enumeration, and database access goes through a main table of single-value fields and a
' sub table whose field names follow those column codes.
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything else touches the form, because every WithEvents
    ''' control field below stays Nothing until it creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Finally block makes sure MyBase.Dispose still runs if disposing the container
            ' throws. When disposing is False, as on a finalizer path, the managed components are
            ' left alone and only the base cleanup runs.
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
    ''' Because these fields are WithEvents, Handles clauses bind to whatever control a field
    ''' currently holds, so assigning a new control to a field moves its handlers with it.
    ''' </summary>
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnPrevCopy As System.Windows.Forms.Button
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents lblKakuninShomei As System.Windows.Forms.Label
    Friend WithEvents cboKakuninShomei As System.Windows.Forms.ComboBox
    Friend WithEvents lblNeedNum As System.Windows.Forms.Label
    Friend WithEvents txtNeedNum As System.Windows.Forms.TextBox
    Friend WithEvents pnlKyokaGyoshaData As System.Windows.Forms.Panel
    Friend WithEvents lblKyokaGyoshaData As System.Windows.Forms.Label
    Friend WithEvents lblKyokaCorpName As System.Windows.Forms.Label
    Friend WithEvents txtKyokaCorpName As System.Windows.Forms.TextBox
    Friend WithEvents lblKyokaAddress As System.Windows.Forms.Label
    Friend WithEvents txtKyokaAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblKyokaApfName As System.Windows.Forms.Label
    Friend WithEvents txtKyokaApfName As System.Windows.Forms.TextBox
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents dgvKyokaGyoshuData As System.Windows.Forms.DataGridView
    Friend WithEvents grpGyoshuPrintSetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkWithRound As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintRyakugo As System.Windows.Forms.CheckBox
    Friend WithEvents btnGyoshuSansho As System.Windows.Forms.Button
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    Private CustID As Long          '顧客ID
    Private PrefCode As Long        '都道府県コード

    '---データグリッドビューコントロール関連
    Private ColCode() As Integer        '列順による列コードテーブル
    ''' <summary>
    ''' MaxColNum and DgvWidth start at zero, so any value read from them before the grid is set up
    ''' describes an empty grid.
    ''' </summary>
    Private MaxColNum As Integer        'カラム数
    Private DgvWidth As Integer         'データグリッドビュー幅
    Private CurrentPoint As Point       '現在位置

    ''' <summary>
    ''' PressKey holds one of the pKey codes 1 to 6. Its default of 0 matches none of them, so it
    ''' reads as no key recorded.
    ''' </summary>
    Private PressKey As Integer
    Private Const pKeyRight As Integer = 1
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6

    '---ページ関連
    Private CurrentPage As Integer          '現在ページ
    Private PageRow As Integer              '１ページ行数
    Private CurrentMaxPage As Integer       '現在の最大ページ

    ''' <summary>
    ''' These four selectors pick which page to show, from 0 for the first page to 3 for the last,
    ''' and are kept apart from CurrentPage, which holds the page number itself.
    ''' </summary>
    Private Const ViewTop As Integer = 0    '先頭ページ表示
    Private Const ViewPrev As Integer = 1   '前ページ表示
    Private Const ViewNext As Integer = 2   '次ページ表示
    Private Const ViewLast As Integer = 3   '最終ページ表示

    '---列の名称（列コードの文字列）
    Private Const NameColumnKY05_COL_KEY As String = "0"                '許可申請先
    ''' <summary>
    ''' Each column name is the decimal text of a column code. "0" above and "1" to "4" here equal
    ''' the values of colKyokaGyoshu members Min through PmtNo, so a name converts back to its code
    ''' with a plain integer parse.
    ''' </summary>
    Private Const NameColumn05_Kyoka_Code As String = "1"               '許可年月日
    Private Const NameColumn05_Input_Kyoka_Code As String = "2"         '般特
    Private Const NameColumn05_Kyoka_Classification As String = "3"     '許可年
    Private Const NameColumn05_Kyoka_Gyoshu As String = "4"             '許可番号

    '---列コード（mdlKyokaKakuninShomei.KyokaGyoshuColCode の順）
    Private Enum colKyokaGyoshu
        ''' <summary>
        ''' Members take implicit values from 0. Min is 0, the four Pmt columns are 1 to 4, and the
        ''' 29 work-type columns run from Doboku at 5 to Kaitai at 33, giving 34 codes in all;
        ''' inserting a member shifts every code after it.
        ''' </summary>
        Min
        PmtDate
        PmtType
        PmtYear
        PmtNo
        Doboku
        Kenchiku
        Daiku
        Sakan
        Tobi
        Ishi
        Yane
        Denki
        Kan
        Tile
        KoKozobutsu
        Tekkin
        Hoso
        Shunsetsu
        Bankin
        Glass
        Toso
        Bosui
        Naiso
        KikaiKigu
        NetsuZetsuen
        DenkiTsushin
        Zoen
        Sakusei
        Tategu
        Suido
        Shobo
        Seiso
        Kaitai
    End Enum

    ''' <summary>
    ''' The ceiling of 9999 pages is fixed, so the reachable row count is 9999 times PageRow, for
    ''' example 99,990 rows at 10 rows per page.
    ''' </summary>
    Private Const DefMaxPage As Integer = 9999     'デフォルトの最大ページ数

    Private KyokaKakuninShomeiPageRec() As KyokaKakuninShomeiPageDataRec 'ページデータ

    Private KyokaGyoshuRec() As KyokaGyoshuDataRec       '許可業者データ配列
    Private DefaultKyokaGyoshuRec As KyokaGyoshuDataRec  '許可業者の初期値

    '---内部変数
    Private bLoad As Boolean            '画面読込済フラグ
    Private bEdit As Boolean            '編集状態フラグ
    Private bShow As Boolean            'データセット中フラグ

    Private sOldDate As String
    Private bMinister As Boolean        '大臣区分表示フラグ
    Private sDlgTitle As String
    Private bPressTab As Boolean
    Private bPressCellCheck As Boolean
    Private bDrag As Boolean            'ドラッグ中フラグ
    Private iClickedRow As Integer
    Private iClickedColumn As Integer
    Private bUsedF4 As Boolean
    Private bExistGyoshu As Boolean

    '---テーブル名称
    Private Const tblName_KYOKA_KAKUNINSHOMEI_MAIN As String = "t99_KYOKA_KAKUNINSHOMEI_MAIN"

    '---テーブルフィールド名称(t99_KYOKA_KAKUNINSHOMEI_MAIN)
    Private Const tFld_KakuninShomei As String = "KakuninShomei"
    ''' <summary>
    ''' Each constant is the exact column name in the main table, so any rename must match the
    ''' database schema exactly.
    ''' </summary>
    Private Const tFld_NeedNum As String = "NeedNum"
    Private Const tFld_SubmitDate As String = "SubmitDate"
    Private Const tFld_KyokaCorpName As String = "KyokaCorpName"
    Private Const tFld_KyokaApfName As String = "KyokaApfName"
    Private Const tFld_KyokaAddress As String = "KyokaAddress"
    Private Const tFld_PrintRyakugo As String = "PrintRyakugo"
    Private Const tFld_WithRound As String = "WithRound"

    '---テーブル名称
    Private Const tblName_KYOKA_KAKUNINSHOMEI_SUB As String = "t99_KYOKA_KAKUNINSHOMEI_SUB"

    '---テーブルフィールド名称(t99_KYOKA_KAKUNINSHOMEI_SUB)
    Private Const tFld_MinCode As String = "MinCode"
    ''' <summary>
    ''' Sub-table field names are listed in the same sequence as colKyokaGyoshu. Min pairs with
    ''' MinCode and Tobi with TobiDoko, so the field names cannot be rebuilt from the enum member
    ''' names alone.
    ''' </summary>
    Private Const tFld_PmtDate As String = "PmtDate"
    Private Const tFld_PmtType As String = "PmtType"
    Private Const tFld_PmtYear As String = "PmtYear"
    Private Const tFld_PmtNo As String = "PmtNo"
    Private Const tFld_Doboku As String = "Doboku"
    Private Const tFld_Kenchiku As String = "Kenchiku"
    Private Const tFld_Daiku As String = "Daiku"
    Private Const tFld_Sakan As String = "Sakan"
    Private Const tFld_TobiDoko As String = "TobiDoko"
    Private Const tFld_Ishi As String = "Ishi"
    Private Const tFld_Yane As String = "Yane"
    Private Const tFld_Denki As String = "Denki"
    Private Const tFld_Kan As String = "Kan"
    Private Const tFld_Tile As String = "Tile"
    Private Const tFld_KoKozobutsu As String = "KoKozobutsu"
    Private Const tFld_Tekkin As String = "Tekkin"
    Private Const tFld_Hoso As String = "Hoso"
    Private Const tFld_Shunsetsu As String = "Shunsetsu"
    Private Const tFld_Bankin As String = "Bankin"
    Private Const tFld_Glass As String = "Glass"
    Private Const tFld_Toso As String = "Toso"
    Private Const tFld_Bosui As String = "Bosui"
    Private Const tFld_Naiso As String = "Naiso"
    Private Const tFld_KikaiKigu As String = "KikaiKigu"
    Private Const tFld_NetsuZetsuen As String = "NetsuZetsuen"
    Private Const tFld_DenkiTsushin As String = "DenkiTsushin"
    Private Const tFld_Zoen As String = "Zoen"
    Private Const tFld_Sakusei As String = "Sakusei"
    Private Const tFld_Tategu As String = "Tategu"
    Private Const tFld_Suido As String = "Suido"
    Private Const tFld_Shobo As String = "Shobo"
    Private Const tFld_Seiso As String = "Seiso"
    Private Const tFld_Kaitai As String = "Kaitai"

End Class
