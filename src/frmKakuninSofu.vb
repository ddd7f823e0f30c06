' Declares the controls and working state of a Windows Forms dialog. The controls are paired check
' boxes and labels for a set of trade categories, a combo box and panel for a second group, a
' caution panel and a button. The private fields hold a customer number, two name lists with their
' counts, two office records, mode flags, an editing index and a dialog title. String constants
' name two database tables and their columns. Option Strict Off allows late binding and implicit
' narrowing conversions, so type mismatches in assignments appear at run time instead of at
' compile time.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Erforderliche Designervariable.
    '''</summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so any method with a Handles clause naming one of
    ''' them is attached when the field is assigned. Renaming a field breaks those handlers.
    ''' </summary>
    Friend WithEvents lblHoso0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Check boxes and labels come in pairs that share a name stem and digit suffix. Controls
    ''' ending in 0 form one group, and those ending in 1 sit alongside cboSenninName1 and
    ''' pnlSenninGyoshu1.
    ''' </summary>
    Friend WithEvents chkTekkin0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTekkin0 As System.Windows.Forms.Label
    Friend WithEvents chkKoKozobutsu0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKoKozobutsu0 As System.Windows.Forms.Label
    Friend WithEvents chkTile0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTile0 As System.Windows.Forms.Label
    Friend WithEvents chkKan0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKan0 As System.Windows.Forms.Label
    Friend WithEvents chkDenki0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenki0 As System.Windows.Forms.Label
    Friend WithEvents chkYane0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblYane0 As System.Windows.Forms.Label
    Friend WithEvents chkIshi0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblIshi0 As System.Windows.Forms.Label
    Friend WithEvents chkTobiDoko0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTobiDoko0 As System.Windows.Forms.Label
    Friend WithEvents chkSakan0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakan0 As System.Windows.Forms.Label
    Friend WithEvents chkDaiku0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDaiku0 As System.Windows.Forms.Label
    Friend WithEvents chkKenchiku0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKenchiku0 As System.Windows.Forms.Label
    Friend WithEvents chkDoboku0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoboku0 As System.Windows.Forms.Label
    Friend WithEvents lblSenninGyoshu0 As System.Windows.Forms.Label
    Friend WithEvents lblSenninName1 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSenninGyoshu1 As System.Windows.Forms.Panel
    Friend WithEvents chkSeiso1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSeiso1 As System.Windows.Forms.Label
    Friend WithEvents chkShobo1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShobo1 As System.Windows.Forms.Label
    Friend WithEvents chkSuido1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSuido1 As System.Windows.Forms.Label
    Friend WithEvents chkTategu1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTategu1 As System.Windows.Forms.Label
    Friend WithEvents pnlCaution As System.Windows.Forms.Panel
    Friend WithEvents lblCaution As System.Windows.Forms.Label
    Friend WithEvents btnGetEigyosho As System.Windows.Forms.Button

    ''' <summary>
    ''' Long is 64-bit in VB.NET, so CustID can hold values beyond the Integer range.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' Each name array has its own Integer total beside it instead of relying on the array's
    ''' bounds. Code that resizes either array has to update its total as well.
    ''' </summary>
    Private Sekininsha() As String
    Private SekininshaTotal As Integer
    Private Shiyonin() As String
    Private ShiyoninTotal As Integer

    Private ShuEigyoshoRec As EigyoshoDataRec      '主たる営業所データ
    Private DefaultNewRec As EigyoshoDataRec      '従たる営業所の新規入力時デフォルトデータ

    ''' <summary>
    ''' These Boolean fields start as False, like any uninitialized Boolean field, until code sets
    ''' them.
    ''' </summary>
    Private bLoad As Boolean    'データ表示コントロール用グローバル変数
    Private bEdit As Boolean    'データ書き込み制限コントロール用グローバル変数
    Private bShow As Boolean    'データ表示用グローバル変数

    '主たる営業所のデータを選択して作成開始した時、再度の作成に使用する 申請日データ保持用
    Private sOldDate As String

    '------------------------------------------------------------------
    ' 作業用。主に管内一括集約用。（編集中営業所情報）
    '------------------------------------------------------------------
    '現在操作中のオブジェクトのインデックス番号を保持する
    Private iEditingIndex As Integer
    '現在操作中のオブジェクトのインデックス番号が前回操作時と同一であることを保持する
    Private bSameIndex As Boolean

    '------------------------------------------------------
    'ダイアログタイトルのため共通処理のサブプロシージャでタイトルを設定するための変数
    Private sDlgTitle As String

    '------------------------------------------------------
    '確認送付状に使用するテーブル関連定数
    Private Const tblName_KAKUNINSOFU_MAIN As String = "tKAN_KAKUNINSOFU_MAIN"
    ''' <summary>
    ''' Table names are kept as string constants. The SUB table's columns are declared further down
    ''' as numbered name and category pairs.
    ''' </summary>
    Private Const tblName_KAKUNINSOFU_SUB As String = "tKAN_KAKUNINSOFU_SUB"

    '----------------------------------------
    ' フィールド定数　メイン用　テーブル[tblName_KAKUNINSOFU_MAIN]
    '----------------------------------------
    Private Const tFld_SubmitDate As String = "SubmitDate"        '文字列
    ''' <summary>
    ''' Each field-name constant carries a trailing comment giving the column's expected type,
    ''' either string or Boolean. Values stored under these names must match that type, and Option
    ''' Strict Off will not enforce this at compile time.
    ''' </summary>
    Private Const tFld_MinCode As String = "MinCode"              '文字列
    ''' <summary>
    ''' PmtCheck0 and PmtCheck1 are two separate Boolean columns, so each can be True or False
    ''' independently of the other.
    ''' </summary>
    Private Const tFld_PmtCheck0 As String = "PmtCheck0"          'ブーリアン
    Private Const tFld_PmtCheck1 As String = "PmtCheck1"          'ブーリアン
    Private Const tFld_PmtYear As String = "PmtYear"              '文字列
    Private Const tFld_PmtNo As String = "PmtNo"                  '文字列
    Private Const tFld_PrefName As String = "PrefName"            '文字列
    Private Const tFld_AcceptDate As String = "AcceptDate"        '文字列
    Private Const tFld_KyokaKubun As String = "KyokaKubun"        '文字列
    Private Const tFld_OfficeName As String = "OfficeName"        '文字列
    Private Const tFld_OfficeAddress As String = "OfficeAddress"  '文字列
    Private Const tFld_OfficeTel As String = "OfficeTel"          '文字列
    Private Const tFld_TokuGyoshu As String = "TokuGyoshu"        '文字列
    Private Const tFld_HanGyoshu As String = "HanGyoshu"          '文字列
    Private Const tFld_PrintRyakugo As String = "PrintRyakugo"    'ブーリアン
    Private Const tFld_WithRound As String = "WithRound"          'ブーリアン

    '--------------------------------------------
    ' 共通フィールド定数
    '--------------------------------------------
    Private Const tFld_SekininshaName As String = "SekininshaName"
    ''' <summary>
    ''' These two names share their stems with the Sekininsha and Shiyonin arrays declared above.
    ''' </summary>
    Private Const tFld_ShiyoninName As String = "ShiyoninName"

    '--------------------------------------------
    ' DBフィールド定数　サブ用　テーブル[tblName_KAKUNINSOFU_SUB]
    '--------------------------------------------
    Private Const tFld_SenninName0 As String = "SenninName0"
    ''' <summary>
    ''' Constants come in pairs indexed 0, 1 and 2. Each SenninName goes with the SenninGyoshu of
    ''' the same digit, so adding a fourth pair means adding both constants.
    ''' </summary>
    Private Const tFld_SenninGyoshu0 As String = "SenninGyoshu0"
    Private Const tFld_SenninName1 As String = "SenninName1"
    Private Const tFld_SenninGyoshu1 As String = "SenninGyoshu1"
    Private Const tFld_SenninName2 As String = "SenninName2"
    Private Const tFld_SenninGyoshu2 As String = "SenninGyoshu2"
End Class
