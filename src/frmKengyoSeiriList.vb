' A Windows Forms screen declares its menus, toolbar, context menu, three DataGridView grids,
' labels and an auto-sum check box, and holds the per-form state and constant table and field
' names it works with. The constructor only calls InitializeComponent, so every other field keeps
' its language default until it is assigned. Dispose first releases the components container and
' then hands off to the base Form. The same edit actions (cut, copy, paste, delete) appear in the
' Edit menu, the toolbar and the context menu. The same file actions (save, print, preview, exit)
' appear in the File menu and the toolbar.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is disposed even if releasing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' not from the finalizer path. The container can be Nothing, so it is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call receives the same disposing flag, so Form can release its own handle
            ' and controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents mnuKengyoSeiriList As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbKengyoSeiriList As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    ''' <summary>
    ''' The three grids hold separate data sets, each paired with its own column-code and row-code
    ''' arrays declared below.
    ''' </summary>
    Friend WithEvents dgvHiyoKubunData As System.Windows.Forms.DataGridView
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents dgvKankoGenkaData As System.Windows.Forms.DataGridView
    Friend WithEvents dgvUriageKubunData As System.Windows.Forms.DataGridView
    Friend WithEvents lblUriageKubun As System.Windows.Forms.Label
    Friend WithEvents lblCorpName_Furigana As System.Windows.Forms.Label
    Friend WithEvents lblHiyoKubun As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents contKengyoSeiriList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAutoSum As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label

    'キーイベントテーブル用変数処理
    Private CustID As Long              '得意先Index
    ''' <summary>
    ''' These Boolean flags all start False.
    ''' </summary>
    Private bLoad As Boolean            '初期ロードフラグ
    Private bEdit As Boolean            '編集中フラグ
    Private bShow As Boolean            'Closeを伝達するフラグ
    Private bGotFocus As Boolean        '初期フォーカスセットフラグ
    Private sDlgTitle As String         'タイトル
    ''' <summary>
    ''' Starts at 0 like the other Integer fields until it is assigned.
    ''' </summary>
    Private DgvWidth As Integer

    Private StartSheetPositionX As Integer
    Private StartSheetPositionY As Integer
    ''' <summary>
    ''' Set explicitly to 0, which matches the default an Integer field would get anyway.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0

    ''' <summary>
    ''' Point is a structure, so this holds (0,0) until a real cell position is stored.
    ''' </summary>
    Private CurrentPoint As Point 'datagridviewの直前選択セル位置保持用

    '20170331集計対象者　列数を増やす必要があるときはここを増やすこと
    Private UriageColCode() As Integer
    ''' <summary>
    ''' The code arrays are declared without a size, so they are Nothing until they are created.
    ''' Indexing one before that throws a NullReferenceException.
    ''' </summary>
    Private UriageMaxColNum As Integer
    Private HiyoColCode() As Integer
    Private HiyoMaxColNum As Integer
    Private KankoColCode() As Integer
    Private KankoMaxColNum As Integer
    ''' <summary>
    ''' Row codes follow the same pattern as the column codes, with one array and one count for each
    ''' of the three grids.
    ''' </summary>
    Private UriageRowCode() As Integer
    Private UriageMaxRowNum As Integer
    Private HiyoRowCode() As Integer
    Private HiyoMaxRowNum As Integer
    Private KankoRowCode() As Integer
    Private KankoMaxRowNum As Integer

    '請求数再処理用（エンターキーの移動とタブキーの移動が逆）
    Private bPressTab As Boolean
    ''' <summary>
    ''' Holds one of the pKey constants. Its default 0 matches none of them, so it means no key has
    ''' been recorded.
    ''' </summary>
    Private PressKey As Integer
    ''' <summary>
    ''' The values 1 to 7 are distinct, so each movement key can be told apart when PressKey is
    ''' compared against them.
    ''' </summary>
    Private Const pKeyRight As Integer = 1
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6
    Private Const pKeyEnter As Integer = 7


    '項目キャプション
    Private Const sJinkenhi As String = "人件費"
    ''' <summary>
    ''' Two fixed caption strings for cost items, kept as constants so any text that uses them stays
    ''' identical.
    ''' </summary>
    Private Const sRomuhi As String = "労務費"

    'メインテーブル項目
    Private Const tblName_KENGYOSEIRILIST_MAIN As String = "t19_KENGYOSEIRILIST_MAIN"
    ''' <summary>
    ''' These constants are column names in t19_KENGYOSEIRILIST_MAIN. Keeping them in one place
    ''' means a renamed column needs only one edit.
    ''' </summary>
    Private Const tFld_Kanko As String = "Kanko" '完工工高
    Private Const tFld_Kengyo As String = "Kengyo" '完成工事高
    Private Const tFld_Gokei As String = "Gokei" '合計
    Private Const tFld_AutoSum As String = "AutoSum" '自動計算モード

    '販売費及び一般管理費内訳:非表示データ
    Private Const tblName_KENGYOSEIRILIST_SUB_HIYO As String = "t19_KENGYOSEIRILIST_SUB_HIYO"
    ''' <summary>
    ''' The Hiyo and Genka tables both use the column name "RowIndex", but each table has its own
    ''' constant so the two can change independently.
    ''' </summary>
    Private Const tFld_HiyoIndex As String = "RowIndex"
    Private Const tFld_Kingaku As String = "Kingaku"
    Private Const tFld_KankoKamoku As String = "KankoKamoku" '完工工程ラベル
    Private Const tFld_KankoKingaku As String = "KankoKingaku" '完工工程額（支払額）
    Private Const tFld_Seizo As String = "Seizo"
    Private Const tFld_Hankan As String = "Hankan"

    '販売費及び一般管理費内訳:非表示データ
    Private Const tblName_KENGYOSEIRILIST_SUB_GENKA As String = "t19_KENGYOSEIRILIST_SUB_GENKA"
    ''' <summary>
    ''' These columns belong to t19_KENGYOSEIRILIST_SUB_GENKA. The index column shares its name with
    ''' the one in the Hiyo sub-table.
    ''' </summary>
    Private Const tFld_GenkaIndex As String = "RowIndex"
    Private Const tFld_KojiHiyo As String = "KojiHiyo"
    Private Const tFld_KishuMisei As String = "KishuMisei"
    Private Const tFld_KimatuMisei As String = "KimatuMisei"
    Private Const tFld_Genka As String = "Genka"

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because the WithEvents fields
    ''' are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
