' Partial Windows Forms class that holds the designer plumbing and the state for an editing form.
' Its fields track context-menu items for adding and deleting rows, navigation key codes, edit and
' load flags, earlier values, and drag and clicked-cell positions. It also names the columns of a
' main and a sub database table. The constructor builds the controls, and Dispose releases the
' component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKanriJukoMeibo
      Inherits System.Windows.Forms.Form

      'Windowsフォーム デザイナで必要です
      Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these menu items' events through Handles clauses.
    ''' </summary>
    Friend WithEvents contMnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDeleteRow As System.Windows.Forms.ToolStripMenuItem

   '基幹顧客ID
   Private CustID As Int64
   Private ColCode() As Integer
   Private MaxColNum As Integer
   Private DgvWidth As Integer
   ''' <summary>用紙に出力できる最大の高さ</summary>
   Private MaxPnlSheetHeight As Integer = 0
   ''' <summary>選択された最後の行、列番号を憶える(Page Up/Down、Ctrl + Home/End用) </summary>
   Private CurrentPoint As System.Drawing.Point
   ''' <summary>押されたキー</summary>
   Private PressKey As Integer
   ''' <summary>
   ''' Codes 1 through 6 are distinct, so a plain Integer such as PressKey can hold which of these
   ''' six keys was pressed.
   ''' </summary>
   Private Const pKeyRight As Integer = 1
   Private Const pKeyLeft As Integer = 2
   Private Const pKeyUp As Integer = 3
   Private Const pKeyDown As Integer = 4
   Private Const pKeyTab As Integer = 5
   Private Const pKeyShiftTab As Integer = 6

   ''' <summary>フォームが開け続けているかを示す</summary>
   Dim bLoad As Boolean
   Dim bEdit As Boolean
   Dim sOldDate As String
   Dim sOldNum As String
   Dim sOldGyoshuCode As String
   ''' <summary>メッセージボックスのタイトル文字列、参照処理の共通処理部からフォームを判定するために使用 </summary>
   Dim sDlgTitle As String
   ''' <summary>前の動作がTabキーかを憶える </summary>
   Dim bPressTab As Boolean

   ''' <summary>ドラッグの開始・停止</summary>
   Private bDrag As Boolean
   ''' <summary>クリックされたセルの行インデックス</summary>
   Private iClickedRow As Integer
   ''' <summary>クリックされたセルの列インデックス</summary>
   Private iClickedColumn As Integer
   ''' <summary>チェックボックスの使用（true:技術制度参照 false:通常制度参照）</summary>
   Dim bGijutsuSansyo As Boolean
   Dim bLoadGijutsu As Boolean

#Region "DBのテーブル名 、フィールド名の定数定義"
   ''' <summary>
   ''' Keeping names as constants gives SQL text and row lookups one spelling; the main table holds
   ''' ReviewDate and KoshinFlag, the sub table Print through ShuryoDate.
   ''' </summary>
   Private Const tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN As String = "t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN"
   Private Const tFld_ReviewDate As String = "ReviewDate"
   Private Const tFld_KoshinFlag As String = "KoshinFlag"
   Private Const tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB As String = "t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB"
   Private Const tFld_Print As String = "Print"
   Private Const tFld_No As String = "No"
   Private Const tFld_ShinkiKeisai As String = "ShinkiKeisai"
   Private Const tFld_Name As String = "Name"
   Private Const tFld_Birthday As String = "Birthday"
   Private Const tFld_Age As String = "Age"
   Private Const tFld_GyoshuCode0 As String = "GyoshuCode0"
   Private Const tFld_ShikakuCode0 As String = "ShikakuCode0"
   Private Const tFld_KoshuJuko0 As String = "KoshuJuko0"
   Private Const tFld_GyoshuCode1 As String = "GyoshuCode1"
   Private Const tFld_ShikakuCode1 As String = "ShikakuCode1"
   Private Const tFld_KoshuJuko1 As String = "KoshuJuko1"
   Private Const tFld_KanriShikakuNo As String = "KanriShikakuNo"
   Private Const tFld_KanriShikakuLimit As String = "KanriShikakuLimit"
   Private Const tFld_ShuryoDate As String = "ShuryoDate"
#End Region 'DBのテーブル名 、フィールド名の定数定義

   ''' <summary>
   ''' InitializeComponent must run before anything touches the controls, since it creates them.
   ''' </summary>
   Public Sub New()
      InitializeComponent()
   End Sub

      'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
      <System.Diagnostics.DebuggerNonUserCode()> _
      Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                  ' disposing is False when called from the finalizer, where managed objects must
                  ' not be touched; components stays Nothing if the designer never created it.
                  If disposing AndAlso components IsNot Nothing Then
                        components.Dispose()
                  End If
            Finally
                  ' Placed in Finally so the base form still releases its handle and controls even
                  ' if disposing components throws.
                  MyBase.Dispose(disposing)
            End Try
      End Sub

End Class
