' A Windows Forms form whose designer-declared fields are check box and label pairs, plus a panel
' and two radio buttons, all declared WithEvents so handlers can attach with Handles clauses. It
' also holds private state fields and string constants naming one database table and its columns.
' The constructor runs InitializeComponent, which has to create the controls before anything reads
' these fields. Dispose releases the designer's components container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each check box is declared next to a label with the same suffix, such as chkTile and
    ''' lblTile. Until InitializeComponent assigns them, these fields are Nothing, so touching a
    ''' control before the constructor finishes would throw a NullReferenceException.
    ''' </summary>
    Friend WithEvents chkTile As System.Windows.Forms.CheckBox
    Friend WithEvents lblTile As System.Windows.Forms.Label
    Friend WithEvents chkKan As System.Windows.Forms.CheckBox
    Friend WithEvents lblKan As System.Windows.Forms.Label
    Friend WithEvents chkDenki As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenki As System.Windows.Forms.Label
    Friend WithEvents chkYane As System.Windows.Forms.CheckBox
    Friend WithEvents lblYane As System.Windows.Forms.Label
    Friend WithEvents chkIshi As System.Windows.Forms.CheckBox
    Friend WithEvents lblIshi As System.Windows.Forms.Label
    Friend WithEvents chkTobiDoko As System.Windows.Forms.CheckBox
    Friend WithEvents lblTobiDoko As System.Windows.Forms.Label
    Friend WithEvents chkSakan As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakan As System.Windows.Forms.Label
    Friend WithEvents chkDaiku As System.Windows.Forms.CheckBox
    Friend WithEvents lblDaiku As System.Windows.Forms.Label
    Friend WithEvents chkKenchiku As System.Windows.Forms.CheckBox
    Friend WithEvents lblKenchiku As System.Windows.Forms.Label
    Friend WithEvents chkDoboku As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoboku As System.Windows.Forms.Label
    Friend WithEvents lblHyokaTaisho As System.Windows.Forms.Label
    Friend WithEvents pnlTsumiageUmu As System.Windows.Forms.Panel
    ''' <summary>
    ''' Radio buttons that share one parent container are mutually exclusive, so at most one of
    ''' rdoNashi and rdoAri in the same parent can be checked at a time.
    ''' </summary>
    Friend WithEvents rdoNashi As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAri As System.Windows.Forms.RadioButton
    Friend WithEvents lblKanko As System.Windows.Forms.Label
    Friend WithEvents chkKaitai As System.Windows.Forms.CheckBox
    Friend WithEvents lblKaitai As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields are not assigned here, so they start at the language defaults: 0 for the Long
    ''' and Integer fields, False for the Boolean flags and Nothing for the strings.
    ''' </summary>
    Private CustID As Long                  'CustID
    Private PrefCode As Long
    Private StartSheetPositionX As Integer  'シート開始位置X
    Private StartSheetPositionY As Integer  'シート開始位置Y
    ''' <summary>
    ''' bLoad and bEdit both start False; any code that tests them before setting them reads False.
    ''' </summary>
    Private bLoad As Boolean                '読込判定
    Private bEdit As Boolean                '編集判定
    ''' <summary>
    ''' sOldDate starts as Nothing, not as an empty string, so a comparison that expects a date
    ''' string has to allow for Nothing.
    ''' </summary>
    Private sOldDate As String              '旧提出日付
    Private bMinister As Boolean            '申請者区分
    Private sDlgTitle As String             'タイトル

    'DBテーブル
    '------------------------------------------------------------------------------
    Private Const tblName_KEISHIN_TEISHUTSUHYO As String = "t99_KEISHIN_TEISHUTSUHYO" '経審提出票
    '------------------------------------------------------------------------------

    'DBフィールド
    '------------------------------------------------------------------------------
    Private Const tFld_CorpName0 As String = "CorpName0"
    ''' <summary>
    ''' These Const strings are fixed at compile time. Changing one value renames that column for
    ''' every reference to the constant, with no other edit needed.
    ''' </summary>
    Private Const tFld_ApfName0 As String = "ApfName0"
    Private Const tFld_Post0 As String = "Post0"
    Private Const tFld_Addr1 As String = "addr1"
    Private Const tFld_ReviewDate As String = "ReviewDate"
    Private Const tFld_MinCode As String = "MinCode"
    Private Const tFld_PmtCheck0 As String = "PmtCheck0"
    Private Const tFld_PmtCheck1 As String = "PmtCheck1"
    Private Const tFld_PmtYear As String = "PmtYear"
    Private Const tFld_PmtNo As String = "PmtNo"
    Private Const tFld_Shinsei_Seikyu As String = "Shinsei_Seikyu"
    Private Const tFld_HyokaShinsei As String = "HyokaShinsei"
    Private Const tFld_HyoteichiSeikyu As String = "HyoteichiSeikyu"
    Private Const tFld_Moshitate_Seikyu As String = "Moshitate_Seikyu"
    Private Const tFld_SaishinsaMoshitate As String = "SaishinsaMoshitate"
    Private Const tFld_Moshitate_Seikyu_Kaisei As String = "Moshitate_Seikyu_Kaisei"
    Private Const tFld_SaishinsaMoshitate_Kaisei As String = "SaishinsaMoshitate_Kaisei"
    ''' <summary>
    ''' The suffixes Doboku through Tile, along with Kaitai further down, match the suffixes of the
    ''' check boxes declared above. The other category constants, from KoKozobutsu onward, have no
    ''' matching control among these fields.
    ''' </summary>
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
    Private Const tFld_Sakui As String = "Sakui"
    Private Const tFld_Kengu As String = "Kengu"
    Private Const tFld_Suido As String = "Suido"
    Private Const tFld_Shobo As String = "Shobo"
    Private Const tFld_Seiso As String = "Seiso"
    Private Const tFld_Kaitai As String = "Kaitai"
    Private Const tFld_KojiTsumiage As String = "KojiTsumiage"
    Private Const tFld_BunsekiKikanNo As String = "BunsekiKikanNo"
    Private Const tFld_GyoshuTotal As String = "GyoshuTotal"
    Private Const tFld_Charge As String = "Charge"
    '------------------------------------------------------------------------------

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the components container
        ' throws.
        Try
            ' components is Nothing when no designer component was added. disposing is False on
            ' the finalizer path, where other managed objects must not be touched, so both
            ' conditions guard the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and its child controls here, on both the
            ' disposing and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
