' Defines the designer half of a Windows Forms screen that records a customer's staff check sheet,
' with an accounting section and an "other staff" section. Its menu bar, edit menu, context menu
' and toolbar offer the same cut, copy, paste, delete and row insert/add/delete commands. Shared
' fields hold the customer and group IDs, load and edit flags, paging counters, key-navigation
' state and sheet layout positions. String constants name three ADODB tables and their columns: a
' main table, an accounting table and an "other staff" table. The constructor only calls
' InitializeComponent.
Imports System.Windows.Forms

Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' disposing is False on the finalizer path, so the container is left alone there;
            ' components stays Nothing when no component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind them; these three buttons share their row
    ''' commands with mnuEditInsertRow/AddRow/DeleteRow and contMnuInsertRow/AddRow/DeleteRow.
    ''' </summary>
    Friend WithEvents tlbBtnInsertRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeleteRow As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The main menu has a File group (save, print, preview, exit) and an Edit group (clipboard,
    ''' row and select-all items), divided by separators.
    ''' </summary>
    Friend WithEvents mnuSonotaShokuinKakuninHyo As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The context menu repeats the clipboard and row commands of the Edit menu, without
    ''' select-all.
    ''' </summary>
    Friend WithEvents contSonotaShokuinKakuninHyo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contMnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDeleteRow As System.Windows.Forms.ToolStripMenuItem

    '***プロパティ変数宣言******************************************************************************************
    Dim CustID As Long         '顧客ID
    ''' <summary>
    ''' Set while the sheet is first loaded, so handlers can tell a load from user edits.
    ''' </summary>
    Dim bLoad As Boolean       '初期ロードフラグ
    Dim bEdit As Boolean       '決算処理フラグ
    Dim bShow As Boolean       '顧客選択画面のEnter押下判定フラグ
    Private sDlgTitle As String      'メッセージボックスに表示するタイトル
    ''' <summary>
    ''' Total width of the grid table object, kept for layout sizing.
    ''' </summary>
    Private DgvWidth As Integer       'テーブルオブジェクトの全幅

    '２頁以降の自由配置用関連(ｻｲｽﾞ指定～)
    Private StartSheetPositionX As Integer        'シート表示パネルの初期配置座標(X座標)
    Private StartSheetPositionY As Integer        'シート表示パネルの初期配置座標(Y座標)
    ''' <summary>
    ''' Starts at 0; its integer part is the page count used to size the sheet panel.
    ''' </summary>
    Private MaxPnlSheetHeight As Integer = 0     'シート表示パネル（シートの高さ<ページ数を整数部として求める>作成用
    Private CurrentPoint As Point                 'カーソル座標作成
    Private sOldDate As String        '前回日付
    ''' <summary>
    ''' Remembers the last text box clicked, so a repeat click can be told apart from a new one.
    ''' </summary>
    Private sTxtPrevClick As String   'テキストボックスの前回クリック

    'j2.2.0
    Private PrefCode As Long 'グループID

    '私会計関連
    Private KeiriColCode() As Integer '1行目に記載される場所(f(ColNum))
    ''' <summary>
    ''' Number of elements in KeiriColCode; SonotaMaxColNum plays the same role for SonotaColCode.
    ''' </summary>
    Private KeiriMaxColNum As Integer  '経理欄（KeiriColCodeの要素数）
    Private SonotaColCode() As Integer '1行目に記載される場所(f(ColNum))
    Private SonotaMaxColNum As Integer '○○○○欄（SonotaColCodeの要素数）

    'ｷｰ制御関連	
    Private bPressTab As Boolean 'タブキー(シフトタブ＋逆）関連
    ''' <summary>
    ''' Holds one of the pKey codes 1 to 7; the default 0 matches no code, so it means no key is
    ''' stored.
    ''' </summary>
    Private PressKey As Integer  'Enterキーを代行するキーを保存
    Private Const pKeyRight As Integer = 1
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6
    ''' <summary>
    ''' Enter has its own code, so the keys that stand in for it (arrows, Tab, Shift+Tab) can be
    ''' told apart from a real Enter.
    ''' </summary>
    Private Const pKeyEnter As Integer = 7

    '専用ページ組み込み用
    Private CurrentPage As Integer      'カレントページ数
    ''' <summary>
    ''' One row per page, so each page shows a single record.
    ''' </summary>
    Private Const PageRow As Integer = 1     '１ページの最大行数
    Private CurrentMaxPage As Integer   '最終入力データ（レコードカウント）＋１から算出された総合計ページ数
    '---版別情報取得フラグの定数定義
    Private Const ViewTop As Integer = 0
    ''' <summary>
    ''' ViewTop to ViewLast (0 to 3) select which page to fetch: first, previous, next or last.
    ''' </summary>
    Private Const ViewPrev As Integer = 1
    Private Const ViewNext As Integer = 2
    Private Const ViewLast As Integer = 3
    ''' <summary>
    ''' Page ceiling of 9999 used when no other maximum applies.
    ''' </summary>
    Private Const DefMaxPage As Integer = 9999



    '***シート依存情報************************************************************************************************
    ' この画面の帳票レイアウト毎の依存情報を記載すること。
    ' (他のレイアウトに変更した場合、これらの検証が必要)

    '経理欄（初期行位置) -1:非表示
    Private Const KeiriShikakuHoyuuMeiboDefaultRow As Integer = 5
    '○○○○欄（初期行位置) -1:非表示
    Private Const SonotaSyokuinMeiboDefaultRow As Integer = 14

    'シート読込時に使用するデータコレクション(できる限り読込時間を少なくするため、データリストを作成)
    '　保持データは列位置情報および各行のデータを格納するものとし、格子の動的作成の構成要素とする。
    Private SonotaSyokuinRec(1) As LoadShokuinDataRec


    '***タイトル定数定義***************************************************************************************************'
    '（20120131)担当者入力を追加
    'コントロール名等定数定義
    '
    '******************************************************************************************************
    Private Const sCPA As String = "公認会計士等"
    ''' <summary>
    ''' Display captions for the two qualification columns; each row has a matching check field,
    ''' AccCPACheck and Acc2ndAccCheck.
    ''' </summary>
    Private Const s2ndAcc As String = "二級登録経理試験"
    '*画面表示項目***!! この部分は依存情報なので、帳票の定型に合わせて変更すること !!**

    '*テーブル項目名(DB項目名）***************************************************
    Private Const tblName_SONOTASHOKUIN_KAKUNIN_MAIN As String = "t02_SONOTASHOKUIN_KAKUNIN_MAIN"
    ''' <summary>
    ''' Columns of the main table: review date, then the head counts per category and the overall
    ''' count.
    ''' </summary>
    Private Const tFld_ReviewDate As String = "ReviewDate"
    Private Const tFld_GMeiboNum As String = "GMeiboNum"
    Private Const tFld_CPANum As String = "CPANum"
    Private Const tFld_AccNum As String = "AccNum"
    Private Const tFld_OthersNum As String = "OthersNum"
    Private Const tFld_AllNum As String = "AllNum"

    '
    Private Const tblName_SONOTASHOKUIN_KAKUNIN_KEIRI As String = "t02_SONOTASHOKUIN_KAKUNIN_KEIRI"
    ''' <summary>
    ''' Per-person columns of the accounting table: name, birthday, the two qualification checks and
    ''' a flag for technical staff.
    ''' </summary>
    Private Const tFld_AccName As String = "AccName"
    Private Const tFld_AccBirthday As String = "AccBirthday"
    Private Const tFld_AccCPACheck As String = "AccCPACheck"
    Private Const tFld_Acc2ndAccCheck As String = "Acc2ndAccCheck"
    Private Const tFld_IsGijyutsusya As String = "IsGijyutsusya"
    ''' <summary>
    ''' Table for the "other staff" section, whose default start row is
    ''' SonotaSyokuinMeiboDefaultRow.
    ''' </summary>
    Private Const tblName_SONOTASHOKUIN_KAKUNIN_SONOTA As String = "t02_SONOTASHOKUIN_KAKUNIN_SONOTA"
    Private Const tFld_OthersName As String = "OthersName"
    Private Const tFld_OthersBirthday As String = "OthersBirthday"
    ''' <summary>
    ''' Role check columns for each other staff member: officer, general affairs, accounting, sales
    ''' and other.
    ''' </summary>
    Private Const tFld_YakuinCheck As String = "YakuinCheck"
    Private Const tFld_SyomuCheck As String = "SyomuCheck"
    Private Const tFld_KeiriCheck As String = "KeiriCheck"
    Private Const tFld_EigyoCheck As String = "EigyoCheck"
    Private Const tFld_OthersCheck As String = "OthersCheck"
    '****************************************************************************

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
