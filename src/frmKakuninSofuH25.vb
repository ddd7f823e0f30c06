' Declares part of a Windows Forms form class: its designer-held controls, a user32 SendMessage
' import with the WM_SETREDRAW message number and the Win32 Boolean values, and the form's private
' state. That state holds three staff record arrays, each paired with an Integer count. It also
' holds a main office record and an array of branch office records with their count, page-tracking
' integers with four navigation codes, and Boolean flags for loading, editing and an open
' dropdown. String constants name two database tables and their columns for import.
Imports cymefen.mdl
Imports cymefen.modMain
Imports cymefen.modKyoka
Imports cymefen.modPrint
Imports cymefen.modAppli
Imports cymefen.mdlShokuin
Imports cymefen.clsPrefInfo
Imports cymefen.modOffice
Imports cymefen.mdlConst
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so event handlers in the class can bind to them with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents cboSenninName3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenninName3 As System.Windows.Forms.Label
    Friend WithEvents lblSennin3 As System.Windows.Forms.Label
    Friend WithEvents pnlOfficeDocument As System.Windows.Forms.Panel
    Friend WithEvents chkOfficeDocMap As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficeDocChintai As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficeDocPic As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficeDocToki As System.Windows.Forms.CheckBox
    Friend WithEvents lblOfficeDocument As System.Windows.Forms.Label
    Friend WithEvents pnlHokenKanyu As System.Windows.Forms.Panel
    Friend WithEvents chkHokenKanyuTsuchisho As System.Windows.Forms.CheckBox
    Friend WithEvents chkHokenKanyuRyoshusho As System.Windows.Forms.CheckBox
    Friend WithEvents lblHokenKanyu As System.Windows.Forms.Label
    Friend WithEvents txtOfficeAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficeAddress As System.Windows.Forms.Label
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficeName As System.Windows.Forms.Label
    Friend WithEvents btnPrevCopy As System.Windows.Forms.Button
    Friend WithEvents lblListInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    ' 再描画制御用API
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    ''' <summary>
    ''' Sending WM_SETREDRAW (11) with wParam Win32False (0) stops a window from repainting. Sending
    ''' it with Win32True (1) turns repainting back on, so a batch of control changes can be drawn
    ''' once at the end.
    ''' </summary>
    Public Const WM_SETREDRAW As Integer = 11
    Public Const Win32False As Integer = 0
    Public Const Win32True As Integer = 1
    '========================================================================================
    ' ﾌｨｰﾙﾄﾞ宣言
    '========================================================================================
    Private CustID As Long                  ' お客様ID
    Private PrefCode As Long                ' 都道府県コード この証明書の都道府県コード

    ''' <summary>
    ''' Like the two arrays below, this dynamic array has no bounds in its declaration, so it is
    ''' Nothing until ReDim'd. Its record count is kept in the separate Integer field that follows
    ''' it.
    ''' </summary>
    Private Sekininsha() As ShokuinDataRec  ' 責任者
    Private SekininshaTotal As Integer

    Private Shiyonin() As ShokuinDataRec    ' 使用人
    Private ShiyoninTotal As Integer     ' 使用人のレコード数

    Private Sennin() As ShokuinDataRec      ' 専任技術者
    Private SenninTotal As Integer       ' 専任技術者のレコード数

    Private CurrentPage As Integer          ' 現在表示しているページを表す

    Private SenninPageNum As Integer        ' 何人目の店社かを表す

    ''' <summary>
    ''' Going by its comment, the page total is the main office plus the branch offices. For
    ''' example, one main office with JuEigyoshoNum = 2 gives three pages.
    ''' </summary>
    Private CurrentMaxPage As Integer       ' 主たる営業所＋従たる営業所数

    ''' <summary>
    ''' Navigation codes 0 to 3 stand for the first, previous, next and last page.
    ''' </summary>
    Private Const ViewTop = 0           ' 表示機能　先頭ページ
    Private Const ViewPrev = 1          '            前ページ
    Private Const ViewNext = 2          '            次ページ
    Private Const ViewLast = 3          '            最終ページ

    ' 主たる営業所
    Private ShuEigyoshoRec As EigyoshoDataArry

    ' 従たる営業所
    Private JuEigyoshoRec() As EigyoshoDataArry
    Private JuEigyoshoNum As Integer                 ' 従たる営業所数

    ''' <summary>
    ''' These flags start as False, the default for Boolean fields, until something sets them.
    ''' </summary>
    Private bLoad As Boolean                              ' 読込み中
    Private bEdit As Boolean                              ' 編集中
    Private bShow As Boolean
    Private bCboUpDown As Boolean                         ' プルダウンを開いている
    Private sOldDate As String                            ' 前次ボタン押下時、直前の入力欄を記憶する

    Private iEditingIndex As Integer                      ' 編集中の業者
    Private bSameIndex As Boolean                         ' ページ用に加工したindexと、実データのindexが等しい

    'ダイアログをモードレス表示するときに使うタイトル
    Private sDlgTitle As String
    '★インポート時に必要
    Private Const tblName_KAKUNINSOFU_MAIN As String = "tKAN_KAKUNINSOFU_MAIN"
    ''' <summary>
    ''' The MAIN and SUB table names and the column names below are kept as constants, so a rename
    ''' is changed in one place here rather than in every string.
    ''' </summary>
    Private Const tblName_KAKUNINSOFU_SUB As String = "tKAN_KAKUNINSOFU_SUB"
    Private Const tFld_SubmitDate As String = "SubmitDate"
    Private Const tFld_MinCode As String = "MinCode"
    Private Const tFld_PmtCheck0 As String = "PmtCheck0"
    Private Const tFld_PmtCheck1 As String = "PmtCheck1"
    Private Const tFld_PmtYear As String = "PmtYear"
    Private Const tFld_PmtNo As String = "PmtNo"
    Private Const tFld_OfficeName As String = "OfficeName"
    Private Const tFld_OfficeAddress As String = "OfficeAddress"
    Private Const tFld_SekininshaName As String = "SekininshaName"
    Private Const tFld_SekininshaBirthday As String = "SekininshaBirthday"
    Private Const tFld_SekininshaJuminhyo As String = "SekininshaJuminhyo"
    Private Const tFld_SekininshaHoken As String = "SekininshaHoken"
    Private Const tFld_SekininshaToki As String = "SekininshaToki"
    Private Const tFld_SekininshaKyoka As String = "SekininshaKyoka"
    Private Const tFld_ShiyoninName As String = "ShiyoninName"
    Private Const tFld_ShiyoninBirthday As String = "ShiyoninBirthday"
    Private Const tFld_ShiyoninJuminhyo As String = "ShiyoninJuminhyo"
    Private Const tFld_ShiyoninHoken As String = "ShiyoninHoken"
    Private Const tFld_ShiyoninIninjo As String = "ShiyoninIninjo"
    Private Const tFld_HokenKanyu As String = "HokenKanyu"
    Private Const tFld_OfficeDocument As String = "OfficeDocument"
End Class
