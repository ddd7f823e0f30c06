' A Windows Forms dialog that holds the state for entering an officer roster: a submission panel
' with a date box and print-date combo, new, renewal and addition check boxes, customer and
' prefecture codes, grid column and size values, edit and key-navigation flags, two arrays of
' officer records, a column enumeration, and the table and field names used for storage. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' MyBase.New must run before InitializeComponent, because the WithEvents controls stay Nothing
    ''' until InitializeComponent creates them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if components.Dispose throws; components is
        ' released only when disposing is True, so a finalizer call does not touch managed
        ' objects.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents cboDoboku As System.Windows.Forms.ComboBox
	Friend WithEvents pnlSubmission As System.Windows.Forms.Panel
	Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
	Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
	Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
	Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
	Friend WithEvents pnlKubun As System.Windows.Forms.Panel
	Friend WithEvents chkTsuika As System.Windows.Forms.CheckBox
	Friend WithEvents chkKoshin As System.Windows.Forms.CheckBox
	Friend WithEvents chkShinki As System.Windows.Forms.CheckBox
#End Region

	Private CustID As Long                                                      '顧客ＩＤ
	Private PrefCode As Long                                                    '県コード

	''' <summary>
	''' The array is indexed by column position, so it must be resized whenever the column count
	''' changes.
	''' </summary>
	Private ColCode() As Integer                                                'ColCodeの配列数は列数とする。
	Private MaxColNum As Integer												'項目数
	Private DgvWidth As Integer                                                 'dataGridView(Excel)の幅

	''' <summary>
	''' Starts at zero, which means no height has been recorded yet.
	''' </summary>
	Private MaxPnlSheetHeight As Integer = 0                                    'dataGridView(Excel)の基本幅(大きさ50の幅)

	Private StartSheetPositionX As Integer
	Private StartSheetPositionY As Integer

	Private bLoad As Boolean
	Private bEdit As Boolean        'エディット内容変更時
	Private bShow As Boolean

	Private sDlgTitle As String                                                 'ﾀﾞｲｱﾛｸﾞのﾀｲﾄﾙ名

	Private bPressTab As Boolean    'タブキーによる右カーソル移動が必要な時にTrueに設定
	Private bCboUpDown As Boolean   'コンボボックスでカーソルキーを押した時にTrueに設定される

	''' <summary>
	''' Holds one of the pKey constants below, or zero when no cursor key is pending.
	''' </summary>
	Private PressKey As Integer     '押されたカーソルキー

	'Keysと対応しているが勝手に変えるとこける
	Private Const pKeyRight As Integer = 1
	''' <summary>
	''' The values run 1 to 6 and must stay distinct, because PressKey is compared against them.
	''' </summary>
	Private Const pKeyLeft As Integer = 2
	Private Const pKeyUp As Integer = 3
	Private Const pKeyDown As Integer = 4
	Private Const pKeyTab As Integer = 5
	Private Const pKeyShiftTab As Integer = 6
	Private CurrentPoint As Point                                      'マウスポインタのあるカーソル位置

	Private sOldDate As String                                         '年月日変更時復元用
	''' <summary>
	''' Both arrays use the same record type; ShokuLoadRec holds a second set of rows separate from
	''' YakuinRec.
	''' </summary>
	Private YakuinRec() As YAKUIN_REC                             'レコードの型
	Private ShokuLoadRec() As YAKUIN_REC
	'列コード（列の Name は CStr(YakuCol.x)：mdlYakuNameIchiran.YakuNameIchiranColCode と同じ値）
	Private Enum YakuCol
		Print = 0       '印刷
		Name            '氏名
		Kana            'フリガナ
		Seibetu         '性別
		BirthDay        '生年月日
		Yakusyoku       '役名
		Address         '住所
		Honseki         '本籍地
		ZipCode         '郵便番号
	End Enum
	'テーブル名'
	Private Const tblName_KYOKA_YAKUINNAME_ITIRAN_MAIN As String = "tKYOKA_YAKUINNAME_ITIRAN_MAIN"       '津市介護保険事業者の公正な競争の確保に関する条例による許可又は更新手続に関わる役員名簿
	''' <summary>
	''' Both tables carry the same description comment; the MAIN and SUB name suffixes are the only
	''' difference shown.
	''' </summary>
	Private Const tblName_KYOKA_YAKUINNAME_ITIRAN_SUB As String = "tKYOKA_YAKUINNAME_ITIRAN_SUB"       '津市介護保険事業者の公正な競争の確保に関する条例による許可又は更新手続に関わる役員名簿

	'-----フィールド名-----
	Private Const tFld_SubmitOffice As String = "SubmitOffice"          '届出先
	Private Const tFld_SubmitOfficeName As String = "SubmitOfficeName"  '届出先の名前を入力
	Private Const tFld_Print As String = "Print"                        '印刷表示日付
	Private Const tFld_SubmitDate As String = "SubmitDate"              '日付
	Private Const tFld_Shinki As String = "Shinki"                      '新規チェック
	Private Const tFld_Koshin As String = "Koshin"                      '更新チェック
	Private Const tFld_Tsuika As String = "Tsuika"                      '追加チェック
	Private Const tFld_Name As String = "Name"                          '役員名(漢字)
	Private Const tFld_Kana As String = "Kana"                          '役員名(フリガナ)
	Private Const tFld_Seibetu As String = "Seibetu"                    '性別
	Private Const tFld_BirthDay As String = "BirthDay"                  '生年月日
	Private Const tFld_Yakusyoku As String = "Yakusyoku"                '役名
	Private Const tFld_Address As String = "Address"                    '役員住所
	Private Const tFld_Honseki As String = "Honseki"                    '本籍
	Private Const tFld_ZipCode As String = "ZipCode"                    '郵便番号
	Private Const tFld_RecordUpdate As String = "RecordUpdate"          '入力終了印字
	Private Const tFld_InetCheckDate As String = "InetCheckDate"        'インターネット日付
End Class
