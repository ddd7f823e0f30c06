' Windows Forms form that holds a text box for a receipt date, checkboxes and labels for a set of
' document items, and private state about the record being shown. Its constructor builds the
' designer controls, and its Dispose override releases them. The string constants hold the names
' of two tables and their columns, so that every place that reads or writes those names uses the
' same spelling. The controls are declared WithEvents, so handlers declared with a Handles clause
' attach to them automatically.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is only disposed on explicit disposal, when disposing is True, and
            ' only if it was ever created. On the finalizer path, managed objects are left alone.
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
    ''' The date text box, its caption label and its panel are declared WithEvents, so event
    ''' handlers can bind to them by name.
    ''' </summary>
    Friend WithEvents txtReceptDate As System.Windows.Forms.TextBox
    Friend WithEvents lblReceptDate As System.Windows.Forms.Label
    Friend WithEvents pnlReceptDate As System.Windows.Forms.Panel
    ''' <summary>
    ''' These three checkboxes and the three labels below carry the same suffixes as the Doc_7no2,
    ''' Doc_7no2no1 and Doc_7no2no2 column constants further down.
    ''' </summary>
    Friend WithEvents chkDoc_7no2no2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_7no2no1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_7no2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoc_7no2 As System.Windows.Forms.Label
    Friend WithEvents lblDoc_7no2no1 As System.Windows.Forms.Label
    Friend WithEvents lblDoc_7no2no2 As System.Windows.Forms.Label

    Private CustID As Long
    Private PrefCode As Long
    Private IsDaijin As Boolean
    ''' <summary>
    ''' Unlike the two table-name constants below, this is a variable, so its value is set at run
    ''' time.
    ''' </summary>
    Private tblName_BETSUTOJI_HYOSHI As String
    Private bLoad As Boolean
    Private bEdit As Boolean
    Private sDlgTitle As String
    Private sOldDate As String
    ''' <summary>
    ''' A VB upper bound of 9 gives indexes 0 through 9, that is ten slots, and each slot is Nothing
    ''' until it is assigned.
    ''' </summary>
    Private chkShinseiKubun(9) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until they are sized or
    ''' assigned. Indexing them before that throws.
    ''' </summary>
    Private chkSyorui() As System.Windows.Forms.CheckBox
    Private lblSyorui() As System.Windows.Forms.Label

    ''' <summary>
    ''' Two fixed table names that differ only in their final suffix.
    ''' </summary>
    Private Const tblName_BETSUTOJI_HYOSHI_CHIJI As String = "t13_BETSUTOJI_HYOSHI_CHIJI"
    Private Const tblName_BETSUTOJI_HYOSHI_DAIJIN As String = "t13_BETSUTOJI_HYOSHI_DAIJIN"


    '--- 　共通フィールド
    Private Const tFld_Shinki As String = "Shinki"
    Private Const tFld_KyokaGaeShinki As String = "KyokaGaeShinki"
    Private Const tFld_HanTokuShinki As String = "HanTokuShinki"
    Private Const tFld_GyoshuTsuika As String = "GyoshuTsuika"
    Private Const tFld_Koshin As String = "Koshin"
    Private Const tFld_HanToku_Gyoshu As String = "HanToku_Gyoshu"
    Private Const tFld_HanToku_Koshin As String = "HanToku_Koshin"
    Private Const tFld_Gyoshu_Koshin As String = "Gyoshu_Koshin"
    Private Const tFld_HanToku_Gyoshu_Koshin As String = "HanToku_Gyoshu_Koshin"

    Private Const tFld_Office As String = "Office"
    Private Const tFld_Shihon As String = "Shihon"
    Private Const tFld_Yakuin As String = "Yakuin"
    Private Const tFld_Shihainin As String = "Shihainin"

    Private Const tFld_Shiyonin As String = "Shiyonin"
    Private Const tFld_Kessan As String = "Kessan"
    Private Const tFld_Keikan As String = "Keikan"
    Private Const tFld_Sennin As String = "Sennin"
    Private Const tFld_Kekkaku As String = "Kekkaku"
    Private Const tFld_Syogo As String = "Syogo"

    Private Const tFld_Office_New As String = "Office_New"
    Private Const tFld_Office_Del As String = "Office_Del"
    Private Const tFld_Office_AddGyosyu As String = "Office_AddGyosyu"
    Private Const tFld_Office_DelGyosyu As String = "Office_DelGyosyu"
    Private Const tFld_Jigyonushi As String = "Jigyonushi"
    Private Const tFld_Kokka As String = "Kokka"
    Private Const tFld_Office_Tel As String = "Office_Tel"

    '-- フィールド（添付書類）
    Private Const tFld_Doc_Keikan As String = "Doc_Keikan"
    Private Const tFld_Doc_Keikan_Betsu As String = "Doc_Keikan_Betsu"
    Private Const tFld_Doc_Sennin As String = "Doc_Sennin"
    Private Const tFld_Doc_Sennin_Syosyo As String = "Doc_Sennin_Syosyo"
    Private Const tFld_Doc_Jitsumu As String = "Doc_Jitsumu"
    Private Const tFld_Doc_Shido As String = "Doc_Shido"
    Private Const tFld_Doc_Kokka As String = "Doc_Kokka"
    Private Const tFld_Doc_Shinseisya As String = "Doc_Shinseisya"
    Private Const tFld_Doc_Shiyonin As String = "Doc_Shiyonin"
    Private Const tFld_Doc_Kabunushi As String = "Doc_Kabunushi"
    Private Const tFld_Doc_Tokijiko As String = "Doc_Tokijiko"
    Private Const tFld_Doc_Nozei As String = "Doc_Nozei"
    Private Const tFld_Doc_MiTouki As String = "Doc_MiTouki"
    Private Const tFld_Doc_Mibun As String = "Doc_Mibun"
    Private Const tFld_Doc_ShikakuUtsushi As String = "Doc_ShikakuUtsushi"
    Private Const tFld_Doc_KanriUtsushi As String = "Doc_KanriUtsushi"
    Private Const tFld_Doc_22no3 As String = "Doc_22no3"
    Private Const tFld_Doc_22no4 As String = "Doc_22no4"

    Private Const tFld_Doc_7no2 As String = "Doc_7no2"
    Private Const tFld_Doc_7no2no1 As String = "Doc_7no2no1"
    Private Const tFld_Doc_7no2no2 As String = "Doc_7no2no2"

    ''' <summary>
    ''' Column name that shares its spelling with the txtReceptDate control.
    ''' </summary>
    Private Const tReceptDate As String = "ReceptDate"

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it has created them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
