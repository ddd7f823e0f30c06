' Holds the machine list form's state: grid column-name constants, field-name constants for two
' database tables, the flags and positions that track editing, key presses, drag and right-clicks,
' and the form's own controls. Numbered column names are just column codes written as decimal
' strings, so turning a code into text gives its column name; three columns use plain text names
' instead. The constructor calls InitializeComponent before anything else, and Dispose frees the
' components container before the base form cleans up. With Option Strict Off, late binding and
' implicit narrowing conversions compile throughout this class, while Option Explicit On still
' demands every variable be declared.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form
    '''
    ''' 概要: 機械一覧表フォームのデータ
    '''
    '''
    ''' -------------------------------------
    '''
    ''' ■フォーム間受渡変数
    '''
    ''' DBと繋がっているもの
    '''
    ''' 　業者ID              CustID
    ''' 　都道府県コード　    PrefCode
    '''
    ''' -------------------------------------
    '''
    ''' ■グローバル変数の定義
    '''
    ''' 　列コード            ColCode(NUM) As int
    ''' 　列数                MaxColNum    As int
    ''' 　表合計幅            DgvWidth     As int
    '''                       ※defaultcellstyleの幅を変えている。
    '''                       　列幅の総和が入っている。
    ''' 　
    ''' 　シート下端座標      MaxPnlSheetHeight As int
    ''' 　
    ''' 　（右クリック）座標  CurrentPoint      As Point
    ''' 　キー押下コード      PressKey          As int
    '''                       ※カーソル移動時の処理招き入れ
    ''' ー－－－－－－－－－－－－－－－－－－－－－－－－－
    '''
    ' 列コード ------------------------------------------
    ' = 定数にしたかったけど分かんない
    Private MaxColNum As Integer
    ' ---------------------------------------------------

    ' シートの最大高さ -----------------------------------
    ' 面倒なのでKikaiKanriの流用
    ' 下のパネルのヒットテストなんか無理なのでｷｰｶ
    ' ---------------------------------------------------
    Private MaxPnlSheetHeight As Integer = 0
    ' ---------------------------------------------------
    ' （右クリック）座標
    Private CurrentPoint As System.Drawing.Point
    ' キー押下コード -------------------------------------
    Private PressKey As Integer
    ''' <summary>
    ''' Six distinct codes, 1 to 6, one for each cursor movement that PressKey can record; PressKey
    ''' starts at 0, which matches none of them.
    ''' </summary>
    Private Const pKeyRight = 1, pKeyLeft = 2, pKeyUp = 3, _
                pKeyDown = 4, pKeyTab = 5, pKeyShiftTab = 6
    ''' <summary>
    ''' A Boolean field starts as False, so it stays False until code sets it.
    ''' </summary>
    Private bLoad As Boolean
    '''
    ''' ■レコードセットの定義
    '''
    ''' ユーザー更新中フラグ  bEdit As Boolean
    '''
    ''' ー－－－－－－－－－－－－－－－－－－－－－－－－－
    '''
    Private bEdit As Boolean
    ' 旧申請日格納          sOldDate As String
    Private sOldDate As String
    ' ---------------------------------------------------
    ' 日のないフラグ保存    sNoDayFlag As String
    Private sNoDayFlag As String
    ' ---------------------------------------------------
    Private bPressTab As Boolean
    '''
    ''' 機械一覧表以降のシートで申請IDによる社判の選択を行うための
    ''' 　大臣・知事申請フラグを定数に
    '''
    Private bMinister As Boolean
    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, until it is assigned.
    ''' </summary>
    Private sDlgTitle As String
    ' ダブルクリックフラグ
    Private bDoubleClick As Boolean
    ''' キーが押されたかのフラグ
    Private bKeyPress As Boolean
    ''' チェックボックスが押されたかのフラグ
    Private bPressCellCheck As Boolean
    ''' 新規行（*）で編集を終えたセル（次の新規行が足されてから行の状態を設定する）
    Private eNewRowEndEdit As DataGridViewCellEventArgs

    '機械写真帳関連 20130914
    Private sKikaiShashin As String
    '機械写真帳関連 End

    ' F4が押されたかのフラグ 20130910
    Private bUsedF4 As Boolean
    ''' ドラッグ中フラグ
    Private bDrag As Boolean
    ''' ドラッグ開始行
    Private iClickedRow As Integer
    ''' ドラッグ開始列
    Private iClickedColumn As Integer
    ''' <summary>
    ''' Like the other flags here, it starts as False.
    ''' </summary>
    Private bBigDumpCar As Boolean ' 20131016 ダンプの発注者への資料を出力する条件を追加 他県対応
    '''チェックボックス列
    Private Const sColCheckName As String = "ColCheck"
    ''' <summary>
    ''' These two check columns have text names, so they can never clash with a numbered column
    ''' name; Sonryo code 3, by contrast, gets the numbered name "25" below.
    ''' </summary>
    Private Const sColSonryoCode1Name As String = "ColSonryoCode1"
    ''' <summary>
    ''' Keep this text distinct from sColSonryoCode1Name; a grid takes one name per column, and only
    ''' the final digit tells these two apart.
    ''' </summary>
    Private Const sColSonryoCode2Name As String = "ColSonryoCode2"
    ''' 列コードの列名（列コードを文字列にしたもの）
    Private Const sColNo As String = "0"
    ''' <summary>
    ''' Codes run from 0 to 55 with no gaps, giving 56 numbered names; code 7, for example, becomes
    ''' "7", which is sColLeaseStart.
    ''' </summary>
    Private Const sColMachineTypeName As String = "1"
    Private Const sColMaker As String = "2"
    Private Const sColModel As String = "3"
    Private Const sColSerialNum As String = "4"
    Private Const sColSyoyu As String = "5"
    Private Const sColGetDate As String = "6"
    Private Const sColLeaseStart As String = "7"
    Private Const sColLeaseEnd As String = "8"
    Private Const sColCheckPeriod As String = "9"
    Private Const sColJidoKoshin As String = "10"
    Private Const sColAttachment As String = "11"
    Private Const sColWeight As String = "12"
    Private Const sColBucket As String = "13"
    Private Const sColExpiryDate As String = "14"
    Private Const sColSelfCheck As String = "15"
    Private Const sColBiko As String = "16"
    Private Const sColJishuKensaKishu As String = "17"
    Private Const sColLeaseType As String = "18"
    Private Const sColMoushidesho As String = "19"
    Private Const sColShubetsuKikaku As String = "20"
    Private Const sColPromiseName As String = "21"
    Private Const sColTeihoHani As String = "22"
    Private Const sColAbirity As String = "23"
    Private Const sColKikaiSonryoKubun As String = "24"
    Private Const sColSonryoCode3Name As String = "25"
    Private Const sColHaiGas As String = "26"
    Private Const sColMachineName As String = "27"
    Private Const sColSelfCheckNo As String = "28"
    Private Const sColCheckTargetName As String = "29"
    Private Const sColOnRoad As String = "30"
    Private Const sColUserName As String = "31"
    Private Const sColCheckCorpName As String = "32"
    Private Const sColCheckRecord As String = "33"
    Private Const sColCheckPromise As String = "34"
    Private Const sColTakePicDate As String = "35"
    Private Const sColMachineNum As String = "36"
    Private Const sColCheckSubmitPic As String = "37"
    ''' <summary>
    ''' Each no-day flag column is paired with a date column by name, but the gap between them is
    ''' not fixed: GetDate "6" pairs with "38" and LeaseStart "7" with "39", yet ExpiryDate "14"
    ''' pairs with "42", so look pairs up by name and never by offset.
    ''' </summary>
    Private Const sColGetDateNoDayFlag As String = "38"
    Private Const sColLeaseStartNoDayFlag As String = "39"
    Private Const sColLeaseEndNoDayFlag As String = "40"
    Private Const sColCheckDateNoDayFlag As String = "41"
    Private Const sColExpiryDateNoDayFlag As String = "42"
    Private Const sColAboutLease As String = "43"
    Private Const sColZennenShinsa As String = "44"
    Private Const sColMaxLoad As String = "45"
    Private Const sColCarWeight As String = "46"
    Private Const sColLiftLoad As String = "47"
    Private Const sColNewCheckOnly As String = "48"
    Private Const sColShinsa As String = "49"
    ''' <summary>
    ''' The dump-truck date columns "50" and "51" have their no-day flag columns two codes later, at
    ''' "52" and "53".
    ''' </summary>
    Private Const sColDumpTruckRegDate As String = "50"
    Private Const sColDumpTruckExpiry As String = "51"
    Private Const sColDumpTruckRegDateNoDayFlag As String = "52"
    Private Const sColDumpTruckExpiryDateNoDayFlag As String = "53"
    ''' <summary>
    ''' Codes 54 and 55 are the highest column codes, so a new numbered column would start at "56".
    ''' </summary>
    Private Const sColHyojiNum As String = "54"
    Private Const sColJikaEigyou As String = "55"
    ''' 最後にクリックしたテキストボックス名
    Private sLastClickedTextBox As String

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' ＤＢテーブル名
    ' KIKAIICHIRAN_MAIN
    '
    Private Const tblName_KIKAIICHIRAN_MAIN As String = "t99_KIKAIICHIRAN_MAIN"
    ''' <summary>
    ''' Field names in the main table, which holds one header record for the form; code uses the
    ''' constant, so only the string itself has to match the database column.
    ''' </summary>
    Private Const tFld_CorpName0 As String = "CorpName0"
    Private Const tFld_ApfName0 As String = "ApfName0"
    Private Const tFld_Post0 As String = "Post0"
    ''' <summary>
    ''' The value is lower-case addr1, unlike its neighbours; keep its case as it stands.
    ''' </summary>
    Private Const tFld_Addr1 As String = "addr1"
    Private Const tFld_ReviewDate As String = "ReviewDate"
    Private Const tFld_MinCode As String = "MinCode"
    ''' <summary>
    ''' PmtCheck0 and PmtCheck1 are named to match the chkPmt0 and chkPmt1 check boxes declared
    ''' below.
    ''' </summary>
    Private Const tFld_PmtCheck0 As String = "PmtCheck0"
    Private Const tFld_PmtCheck1 As String = "PmtCheck1"
    Private Const tFld_PmtYear As String = "PmtYear"
    Private Const tFld_PmtNo As String = "PmtNo"
    Private Const tFld_PromiseDate As String = "PromiseDate"

    ''' <summary>
    ''' Six fields per standard: Ninsho, Office, ConstOffice, Gyoshu, ValidStart and ValidEnd.
    ''' </summary>
    Private Const tFld_ISO9001_Ninsho As String = "ISO9001_Ninsho"
    Private Const tFld_ISO9001_Office As String = "ISO9001_Office"
    Private Const tFld_ISO9001_ConstOffice As String = "ISO9001_ConstOffice"
    Private Const tFld_ISO9001_Gyoshu As String = "ISO9001_Gyoshu"
    Private Const tFld_ISO9001_ValidStart As String = "ISO9001_ValidStart"
    Private Const tFld_ISO9001_ValidEnd As String = "ISO9001_ValidEnd"

    ''' <summary>
    ''' Matches the ISO 9001 group suffix for suffix; only the standard number in the prefix
    ''' changes.
    ''' </summary>
    Private Const tFld_ISO14001_Ninsho As String = "ISO14001_Ninsho"
    Private Const tFld_ISO14001_Office As String = "ISO14001_Office"
    Private Const tFld_ISO14001_ConstOffice As String = "ISO14001_ConstOffice"
    Private Const tFld_ISO14001_Gyoshu As String = "ISO14001_Gyoshu"
    Private Const tFld_ISO14001_ValidStart As String = "ISO14001_ValidStart"
    Private Const tFld_ISO14001_ValidEnd As String = "ISO14001_ValidEnd"

    ' 2011/03/28
    Private Const tFld_SubmitDate As String = "SubmitDate"

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' ＤＢテーブル名
    ' KIKAIICHIRAN_SUB
    '
    Private Const tblName_KIKAIICHIRAN_SUB As String = "t99_KIKAIICHIRAN_SUB"
    ''' <summary>
    ''' Field names in the sub table, which holds the per-machine rows behind the grid.
    ''' </summary>
    Private Const tFld_No As String = "No"
    ''' <summary>
    ''' MachineType, ShoyuLease and SelfCheck each have a twin field with a Str suffix, declared
    ''' next to it.
    ''' </summary>
    Private Const tFld_MachineType As String = "MachineType"
    Private Const tFld_MachineTypeStr As String = "MachineTypeStr"
    Private Const tFld_Maker As String = "Maker"
    Private Const tFld_Model As String = "Model"
    Private Const tFld_SerialNum As String = "SerialNum"
    Private Const tFld_ShoyuLease As String = "ShoyuLease"
    Private Const tFld_ShoyuLeaseStr As String = "ShoyuLeaseStr"
    Private Const tFld_GetDate As String = "GetDate"

    Private Const tFld_LeaseStart As String = "LeaseStart"
    Private Const tFld_LeaseEnd As String = "LeaseEnd"
    Private Const tFld_CheckDate As String = "CheckDate"
    Private Const tFld_JidoKoshin As String = "JidoKoshin"
    Private Const tFld_Attachment As String = "Attachment"

    Private Const tFld_Weight As String = "Weight"
    Private Const tFld_Bucket As String = "Bucket"

    Private Const tFld_ExpiryDate As String = "ExpiryDate"
    Private Const tFld_SelfCheck As String = "SelfCheck"
    Private Const tFld_SelfCheckStr As String = "SelfCheckStr"
    Private Const tFld_Biko As String = "Biko"
    Private Const tFld_JishuKensaKishu As String = "JishuKensaKishu"
    Private Const tFld_LeaseType As String = "LeaseType"
    Private Const tFld_Moushidesho As String = "Moushidesho"
    Private Const tFld_ShubetsuKikaku As String = "ShubetsuKikaku"
    ''' <summary>
    ''' The field string is plain "Check", while the grid column uses the separate name
    ''' sColCheckName, "ColCheck".
    ''' </summary>
    Private Const tFld_Check As String = "Check"
    ''' <summary>
    ''' The field string is spelled TeitohoHani, but the grid constant is sColTeihoHani; each has to
    ''' stay exactly as it is to match its own database column or grid column.
    ''' </summary>
    Private Const tFld_TeitohoHani As String = "TeitohoHani"
    Private Const tFld_Abirity As String = "Abirity"
    Private Const tFld_KikaiSonryoKubun As String = "KikaiSonryoKubun"
    ''' <summary>
    ''' The first two Sonryo fields line up with the text-named grid columns above; the third lines
    ''' up with numbered column "25".
    ''' </summary>
    Private Const tFld_SonryoCode1 As String = "SonryoCode1"
    Private Const tFld_SonryoCode2 As String = "SonryoCode2"
    Private Const tFld_SonryoCode3 As String = "SonryoCode3"
    'DB構造変更に伴い追加 20130724
    Private Const tFld_HaiGas As String = "HaiGas"
    Private Const tFld_MachineName As String = "MachineName"

    Private Const tFld_SelfCheckNo As String = "SelfCheckNo"
    Private Const tFld_CheckTarget As String = "CheckTarget"
    Private Const tFld_OnRoad As String = "OnRoad"
    Private Const tFld_UserName As String = "UserName"
    Private Const tFld_CheckCorpName As String = "CheckCorpName"
    Private Const tFld_CheckRecord As String = "CheckRecord"
    Private Const tFld_CheckPromise As String = "CheckPromise"
    Private Const tFld_TakePicDate As String = "TakePicDate"
    Private Const tFld_MachineNum As String = "MachineNum"
    Private Const tFld_CheckSubmitPic As String = "CheckSubmitPic"
    ''' <summary>
    ''' Each date field that has a no-day flag gets a companion field named after it with the suffix
    ''' NoDayFlag.
    ''' </summary>
    Private Const tFld_GetDateNoDayFlag As String = "GetDateNoDayFlag"
    Private Const tFld_LeaseStartNoDayFlag As String = "LeaseStartNoDayFlag"
    Private Const tFld_LeaseEndNoDayFlag As String = "LeaseEndNoDayFlag"
    Private Const tFld_CheckDateNoDayFlag As String = "CheckDateNoDayFlag"
    Private Const tFld_ExpiryDateNoDayFlag As String = "ExpiryDateNoDayFlag"
    Private Const tFld_AboutLease As String = "AboutLease"
    Private Const tFld_ZennenShinsa As String = "ZennenShinsa"
    Private Const tFld_MaxLoad As String = "MaxLoad"
    Private Const tFld_CarWeight As String = "CarWeight"
    Private Const tFld_LiftLoad As String = "LiftLoad"
    Private Const tFld_AttachmentExchange As String = "AttachmentExchange"
    Private Const tFld_CheckPeriod As String = "CheckPeriod"
    Private Const tFld_ShinkiKeisai As String = "ShinkiKeisai"
    Private Const tFld_Shinsya As String = "Shinsya"
    Private Const tFld_DumpTruckRegDate As String = "DumpTruckRegDate"
    Private Const tFld_DumpTruckExpiryDate As String = "DumpTruckExpiryDate"
    ''' <summary>
    ''' The dump-truck no-day flag fields follow the same naming: the date field's name plus
    ''' NoDayFlag.
    ''' </summary>
    Private Const tFld_DumpTruckRegDateNoDayFlag As String = "DumpTruckRegDateNoDayFlag"
    Private Const tFld_DumpTruckExpiryDateNoDayFlag As String = "DumpTruckExpiryDateNoDayFlag"
    Private Const tFld_HyojiNum As String = "HyojiNum"
    ''' <summary>
    ''' The field string ends in Eigyo, but the grid constant sColJikaEigyou ends in Eigyou; the two
    ''' strings are separate and are not interchangeable.
    ''' </summary>
    Private Const tFld_JikaEigyo As String = "JikaEigyo"
    ''' <summary>
    ''' Long fields start at 0, so CustID and PrefCode stay 0 until the form is given its values.
    ''' </summary>
    Private CustID As Long
    Private PrefCode As Long
    '''
    ''' 列コード配列宣言
    '''
    Private ColCode() As Integer
    '''
    ''' 初期表示幅のリセット
    '''
    ' frmKikaiIchiran_FormResizeの時のResizeBegin
    '''
    '''   よくコントロールの数を使うが、シート番号が多くなると
    '''   20いかなかったりするよね。これどうすんのって思う。
    '''   でもまぁいいかな。
    '''   
    ''' 合計幅
    Private DgvWidth As Integer

    ''' <summary>
    ''' InitializeComponent runs first, so the WithEvents control fields hold objects before
    ''' anything else in the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs even if disposing the components
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and other managed objects
            ' must not be touched then; components stays Nothing when no component was added to
            ' the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passes the same flag on, so the base form releases its own handles and child
            ' controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses hook these controls' events; if a new control is assigned to
    ''' one of these fields, the handlers move to the new control.
    ''' </summary>
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCorpName As System.Windows.Forms.Label
    Friend WithEvents txtCorpName As System.Windows.Forms.TextBox
    Friend WithEvents lblApfName As System.Windows.Forms.Label
    Friend WithEvents txtApfName As System.Windows.Forms.TextBox
    Friend WithEvents lblMinCode As System.Windows.Forms.Label
    ''' <summary>
    ''' These are ComboBox fields, so their values come from a selected item or typed text rather
    ''' than a plain text box.
    ''' </summary>
    Friend WithEvents cboMinCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblPost As System.Windows.Forms.Label
    Friend WithEvents cboPost As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPermit As System.Windows.Forms.Panel
    Friend WithEvents lblRounds As System.Windows.Forms.Label
    ''' <summary>
    ''' The two permit check boxes are separate controls, so each has its own checked state.
    ''' </summary>
    Friend WithEvents chkPmt0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPmt1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblHyphen As System.Windows.Forms.Label
    Friend WithEvents txtPmtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblPmtNo As System.Windows.Forms.Label
    Friend WithEvents txtPmtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblReviewDate As System.Windows.Forms.Label
    Friend WithEvents txtReviewDate As System.Windows.Forms.TextBox
    Friend WithEvents btnInputISOData As System.Windows.Forms.Button
    Friend WithEvents lblPromiseInfo As System.Windows.Forms.Label
    Friend WithEvents pnlPromise As System.Windows.Forms.Panel
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblIchiranNum As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents txtPromiseDate As System.Windows.Forms.TextBox
    Friend WithEvents lblPromiseDate As System.Windows.Forms.Label
    Friend WithEvents pnlSonryoCode As System.Windows.Forms.Panel
    Friend WithEvents lblSonryoInfo As System.Windows.Forms.Label
    Friend WithEvents lnkSonryoCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChibaLease As System.Windows.Forms.Label
    Friend WithEvents btnPreviewMoshidesyo As System.Windows.Forms.Button
    Friend WithEvents btnMakeKikaiShashin As System.Windows.Forms.Button
    ''' <summary>
    ''' A ToolTip is a component rather than a control, so it carries tooltip text for other
    ''' controls instead of appearing on the form itself.
    ''' </summary>
    Friend WithEvents tipKikaiIchiran As System.Windows.Forms.ToolTip
    Friend WithEvents lblIbarakiMachineType As System.Windows.Forms.Label
    Friend WithEvents lblCautionOver15 As System.Windows.Forms.Label
    Friend WithEvents btnPreviewSeiyakusyo As System.Windows.Forms.Button
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
    Friend WithEvents btnMakeKikaiShashin1 As System.Windows.Forms.Button
    ''' <summary>
    ''' chkPromise is the last control field declared in this part of the class.
    ''' </summary>
    Friend WithEvents chkPromise As System.Windows.Forms.CheckBox
End Class
