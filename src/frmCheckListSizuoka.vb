' Declares the fields of a Windows Forms checklist screen: designer-managed controls, private
' form-level state, and constants. The designer-managed controls are page-move menu items, combo
' boxes, check boxes, labels, a panel with three combo boxes, and a four-item context menu. The
' DesignerGenerated attribute marks the class for the Forms designer, and the WithEvents control
' fields let handlers bind through Handles clauses. Integer constants give form-local codes for
' seven navigation keys and four page-move destinations, along with row counts and a row index for
' the grid. String constants name four checklist tables and their columns, each value spelled
' exactly like the constant's name after its tblName_ or tFld_ prefix. CheckListPageData holds
' CheckListPageDataRec entries, which sit beside the paging fields CurrentPage and CurrentMaxPage
' and the ViewMode field as form-wide state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each control field an event source for Handles clauses: handlers attach
    ''' when the field is assigned, and assigning a different instance later moves them from the old
    ''' control to the new one, so replacing a control through its field keeps its handlers wired.
    ''' </summary>
    Friend WithEvents mnuPEditDeletePage As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Top-level View item; the four page-move items after it use the same Top, Prev, Next and Last
    ''' words as the ViewTop to ViewLast destination constants declared in the members region.
    ''' </summary>
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTopPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPrevPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewNextPage As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each of these ToolStripMenuItem fields has its own Enabled and Visible state, so the first,
    ''' previous, next and last items can be switched on or off one at a time, for example at the
    ''' first or last page.
    ''' </summary>
    Friend WithEvents mnuViewLastPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblShinsei As System.Windows.Forms.Label
    Friend WithEvents lblGyosyu As System.Windows.Forms.Label
    Friend WithEvents cboDoboku As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ContextMenuStrip for the cut, copy, paste and delete items that follow; a strip appears only
    ''' after it is assigned to a control's ContextMenuStrip property or opened explicitly with
    ''' Show.
    ''' </summary>
    Friend WithEvents contMnuKikaiIchiran As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    ''' <summary>
    ''' Like cboDoboku, a ComboBox, so its shown value may be typed text rather than a listed item
    ''' unless its DropDownStyle is DropDownList.
    ''' </summary>
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Two independent CheckBox controls rather than RadioButtons, so both can be checked at the
    ''' same time; their Toku and Han endings match the tFld_Kaitai_Toku and tFld_Kaitai_Han column
    ''' constants.
    ''' </summary>
    Friend WithEvents chkKaitai_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKaitai_Han As System.Windows.Forms.CheckBox
    Friend WithEvents lblKaitai As System.Windows.Forms.Label
    ''' <summary>
    ''' A Panel passes its Enabled and Visible settings on to every control placed inside it, so one
    ''' assignment on the panel affects all of its children together.
    ''' </summary>
    Friend WithEvents pnlHosa As System.Windows.Forms.Panel
    ''' <summary>
    ''' cboHosaGyoName, cboHosaRouName and cboHosaZaiName share their name endings with the
    ''' HosaGyoName, HosaRouName and HosaZaiName column constants near the end of the DB region.
    ''' </summary>
    Friend WithEvents cboHosaGyoName As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboHosaRouName As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboHosaZaiName As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

#Region " メンバ "

    ''' <summary>
    ''' Long in VB.NET is a 64-bit integer; like the other numeric fields here it reads 0 until
    ''' assigned.
    ''' </summary>
    Private CustID As Long                          'CustIDを保持する
    ''' <summary>
    ''' Boolean fields start False when the form object is constructed, so this flag reads False
    ''' until code sets it.
    ''' </summary>
    Private bLoad As Boolean                        '起動したかを保持する
    ''' <summary>
    ''' Also starts False, so until it is set the form reports the non-editable case.
    ''' </summary>
    Private bEdit As Boolean                        '編集可能かを保持する
    ''' <summary>
    ''' String fields start as Nothing rather than as a zero-length string, so calling a String
    ''' method such as Trim or Length on it before assignment throws NullReferenceException.
    ''' </summary>
    Private sDlgTitle As String                     'タイトル
    ''' <summary>
    ''' Declared Long like CustID, so the two can be compared or passed together without narrowing;
    ''' starts at 0.
    ''' </summary>
    Private PrefCode As Long                        '自治体

    '----CtrlSKIPの項目-----------------------------------------------------
    Private ColCode() As Integer                    'Dataカラムコード
    ''' <summary>
    ''' Paired with ColCode above; the ColCode array stays Nothing until it is dimensioned with
    ''' ReDim, so indexing it before then throws, while MaxColNum reads 0 in the meantime.
    ''' </summary>
    Private MaxColNum As Integer                    '最大カラム

    ''' <summary>
    ''' Integer matches the pixel units Windows Forms uses for control Width; starts at 0 until
    ''' assigned.
    ''' </summary>
    Private DgvWidth As Integer                     'DatagridViewの幅

    ''' <summary>
    ''' Held as a String rather than a Date, so any comparison made against it is textual, and it
    ''' reads Nothing until first assigned.
    ''' </summary>
    Private sOldDate As String

    ''' <summary>
    ''' bShow, bCboUpDown and bPressTab all start False with the form object; nothing in their
    ''' declarations ties them to any one control.
    ''' </summary>
    Private bShow As Boolean
    Private bCboUpDown As Boolean
    Private bPressTab As Boolean
    ''' <summary>
    ''' Integer like the pKey constants below; its starting value 0 matches none of them, because
    ''' their codes run from 1 to 7.
    ''' </summary>
    Private PressKey As Integer

    ''' <summary>
    ''' The seven key codes are consecutive 1 to 7 and all distinct; they are form-local codes, not
    ''' System.Windows.Forms.Keys values (Keys.Right is 39), so they cannot be compared directly
    ''' with a KeyCode from a key event.
    ''' </summary>
    Private Const pKeyRight As Integer = 1          'Rightキーを押下
    Private Const pKeyLeft As Integer = 2           'Leftキーを押下
    Private Const pKeyUp As Integer = 3             'Upキーを押下
    Private Const pKeyDown As Integer = 4           'Downキーを押下
    Private Const pKeyTab As Integer = 5            'Tabキーを押下
    ''' <summary>
    ''' Needs its own code because the Keys enumeration has no single member for Shift+Tab; that
    ''' press arrives as Keys.Tab combined with the Shift modifier.
    ''' </summary>
    Private Const pKeyShiftTab As Integer = 6       'Shift+Tabキーを押下
    ''' <summary>
    ''' Keys.Enter is 13 in the framework enumeration, while this form-local code is 7.
    ''' </summary>
    Private Const pKeyEnter As Integer = 7          'Enterキーを押下

    ''' <summary>
    ''' System.Drawing.Point is a structure, so assigning it copies X and Y, and a changed copy does
    ''' not alter this field; it starts at (0, 0).
    ''' </summary>
    Private CurrentPoint As Point
    ''' <summary>
    ''' Starts at 0 with the form object, the same value as ViewTop.
    ''' </summary>
    Private CurrentPage As Integer                  '事業所経歴・工事経歴グリッドの現在のページ位置
    ''' <summary>
    ''' DataGridView rows are zero-based, so index 1 is the second row of the grid.
    ''' </summary>
    Private Const KikanPageRow As Integer = 1       '事業所経歴・工事経歴グリッドの管轄区分情報用の行番号インデックス
    ''' <summary>
    ''' Fifteen, the same count as the Kikan_Gyosyu1..15 and Kikan_Date1..15 column pairs declared
    ''' below.
    ''' </summary>
    Private Const KikanRow As Integer = 15          '事業所経歴・工事経歴グリッドの工事実績情報用の行数
    ''' <summary>
    ''' Three, the same count as the KikanSUM_Year1..3 and KikanSUM_Month1..3 column pairs declared
    ''' below.
    ''' </summary>
    Private Const GokeiRow As Integer = 3           '事業所経歴・工事経歴グリッドの合計グリッド情報用の行数
    ''' <summary>
    ''' Starts at 0; DefMaxPage below is a separate constant with the value 9999.
    ''' </summary>
    Private CurrentMaxPage As Integer

    '-------------------------------------------------
    'ナビゲーションバー用定義
    '<前へボタン用>表示位置
    Private Const ViewTop As Integer = 0            '移動先 0:先頭,1:一つ前,2:一つ後,3:最後
    ''' <summary>
    ''' The four destination codes run 0 to 3 in the order first, back one, forward one, last; for
    ''' example, a code below ViewNext (2) is one of the two backward moves, 0 or 1.
    ''' </summary>
    Private Const ViewPrev As Integer = 1           '移動先 0:先頭,1:一つ前,2:一つ後,3:最後

    '<次へボタン用>表示位置
    Private Const ViewNext As Integer = 2           '移動先 0:先頭,1:一つ前,2:一つ後,3:最後
    ''' <summary>
    ''' Highest of the four destination codes; no code above 3 is declared.
    ''' </summary>
    Private Const ViewLast As Integer = 3           '移動先 0:先頭,1:一つ前,2:一つ後,3:最後

    '-------------------------------------------------
    '工事経歴工種名への定数
    Private Const DefMaxPage As Integer = 9999

#End Region

#Region " DB定数定義"
    'PrefCAMO TABLE定義
    '------------- tKYOKA_CHECKLIST_SHINSEISYA_MAIN --------------
    'Table
    Private Const tblName_tKYOKA_CHECKLIST_SHINSEISYA_MAIN As String = "tKYOKA_CHECKLIST_SHINSEISYA_MAIN"  '許可申請者チェックリスト(共通情報)(申請者)
    '------------- tKYOKA_CHECKLIST_SHINSEISYA_SUB ---------------
    'Table
    Private Const tblName_tKYOKA_CHECKLIST_SHINSEISYA_SUB As String = "tKYOKA_CHECKLIST_SHINSEISYA_SUB"    '許可申請者チェックリスト(県庁提出日時毎情報)(申請者)
    '------------- tKYOKA_CHECKLIST_TODOKEDESYA_MAIN -------------
    'Table
    Private Const tblName_tKYOKA_CHECKLIST_TODOKEDESYA_MAIN As String = "tKYOKA_CHECKLIST_TODOKEDESYA_MAIN"  '許可届出者チェックリスト(共通情報)(届出者)
    '------------- tKYOKA_CHECKLIST_TODOKEDESYA_SUB --------------
    'Table
    Private Const tblName_tKYOKA_CHECKLIST_TODOKEDESYA_SUB As String = "tKYOKA_CHECKLIST_TODOKEDESYA_SUB"    '許可届出者チェックリスト(県庁提出日時毎情報)(届出者)


    ''各テーブルのコード
    'Field1
    Private Const tFld_SubmitDate As String = "SubmitDate"                          '県庁提出日

    ' /********************* tKYOKA_CHECKLIST_TODOKEDESYA_SUB **************************/
    'Field (Taiawse)
    Private Const tFld_DobokuJimusyo As String = "DobokuJimusyo"                    '土木事務所

    '規定

    '許可申請者

    'Field 許可を新規する場合
    Private Const tFld_Shinki As String = "Shinki"                                  '新規

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_KyokaGaeShinki As String = "KyokaGaeShinki"                  '許可換新規

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_HanTokuShinki As String = "HanTokuShinki"                    '般特新規

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_GyoshuTsuika As String = "GyoshuTsuika"                      '業種追加

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Koshin As String = "Koshin"                                  '更新

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_HanToku_Gyoshu As String = "HanToku_Gyoshu"                  '変更し業種追加(般特同時申請)

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_HanToku_Koshin As String = "HanToku_Koshin"                  '般特同時に変更(同時申請)

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Gyoshu_Koshin As String = "Gyoshu_Koshin"                    '業種追加(同時申請)

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_HanToku_Gyoshu_Koshin As String = "HanToku_Gyoshu_Koshin"    '同時に二業種増加及び更新

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Doboku_Han As String = "Doboku_Han"                          '建特(一般建設業のみ)土木工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kenchiku_Han As String = "Kenchiku_Han"                      '建特(一般建設業のみ)建築工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Daiku_Han As String = "Daiku_Han"                            '建特(一般建設業のみ)大工工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Sakan_Han As String = "Sakan_Han"                            '建特(一般建設業のみ)左官工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_TobiDoko_Han As String = "TobiDoko_Han"                      '建特(一般建設業のみ)とびいて工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Ishi_Han As String = "Ishi_Han"                              '建特(一般建設業のみ)石工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Yane_Han As String = "Yane_Han"                              '建特(一般建設業のみ)屋根工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Denki_Han As String = "Denki_Han"                            '建特(一般建設業のみ)電気工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kan_Han As String = "Kan_Han"                                '建特(一般建設業のみ)管工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tile_Han As String = "Tile_Han"                              '建特(一般建設業のみ)タイル・れんが・ブロック工事事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_KoKozobutsu_Han As String = "KoKozobutsu_Han"                '建特(一般建設業のみ)鋼構造物工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tekkin_Han As String = "Tekkin_Han"                          '建特(一般建設業のみ)鉄筋工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Hoso_Han As String = "Hoso_Han"                              '建特(一般建設業のみ)舗装工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Shunsetsu_Han As String = "Shunsetsu_Han"                    '建特(一般建設業のみ)しゅんせつ工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Bankin_Han As String = "Bankin_Han"                          '建特(一般建設業のみ)板金工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Glass_Han As String = "Glass_Han"                            '建特(一般建設業のみ)ガラス工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Toso_Han As String = "Toso_Han"                              '建特(一般建設業のみ)塗装工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Bosui_Han As String = "Bosui_Han"                            '建特(一般建設業のみ)防水工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Naiso_Han As String = "Naiso_Han"                            '建特(一般建設業のみ)内装仕上工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_KikaiKigu_Han As String = "KikaiKigu_Han"                    '建特(一般建設業のみ)機械器具設置工事工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_NetsuZetsuen_Han As String = "NetsuZetsuen_Han"              '建特(一般建設業のみ)熱絶縁工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_DenkiTsushin_Han As String = "DenkiTsushin_Han"              '府知事新規許可(一般)電気通信工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Zoen_Han As String = "Zoen_Han"                              '府知事新規許可(一般)造園工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Sakusei_Han As String = "Sakusei_Han"                        '府知事新規許可(一般)さく井工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tategu_Han As String = "Tategu_Han"                          '府知事新規許可(一般)建具工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Suido_Han As String = "Suido_Han"                            '府知事新規許可(一般)水道施設工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Shobo_Han As String = "Shobo_Han"                            '府知事新規許可(一般)消防設備工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Seiso_Han As String = "Seiso_Han"                            '府知事新規許可(一般)清掃施設工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kaitai_Han As String = "Kaitai_Han"                            '府知事新規許可(一般)解体工事業

    ''特定

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Doboku_Toku As String = "Doboku_Toku"                        '府知事新規許可(特定)土木工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kenchiku_Toku As String = "Kenchiku_Toku"                    '府知事新規許可(特定)建築工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Daiku_Toku As String = "Daiku_Toku"                          '府知事新規許可(特定)大工工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Sakan_Toku As String = "Sakan_Toku"                          '府知事新規許可(特定)左官工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_TobiDoko_Toku As String = "TobiDoko_Toku"                    '府知事新規許可(特定)とび・土工工事事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Ishi_Toku As String = "Ishi_Toku"                            '府知事新規許可(特定)石工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Yane_Toku As String = "Yane_Toku"                            '府知事新規許可(特定)屋根工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Denki_Toku As String = "Denki_Toku"                          '府知事新規許可(特定)電気工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kan_Toku As String = "Kan_Toku"                              '府知事新規許可(特定)管工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tile_Toku As String = "Tile_Toku"                            '府知事新規許可(特定)タイル・れんが・ブロック工事事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_KoKozobutsu_Toku As String = "KoKozobutsu_Toku"              '府知事新規許可(特定)鋼構造物工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tekkin_Toku As String = "Tekkin_Toku"                        '府知事新規許可(特定)鉄筋工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Hoso_Toku As String = "Hoso_Toku"                            '府知事新規許可(特定)舗装工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Shunsetsu_Toku As String = "Shunsetsu_Toku"                  '府知事新規許可(特定)しゅんせつ工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Bankin_Toku As String = "Bankin_Toku"                        '府知事新規許可(特定)板金工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Glass_Toku As String = "Glass_Toku"                          '府知事新規許可(特定)ガラス工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Toso_Toku As String = "Toso_Toku"                            '府知事新規許可(特定)塗装工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Bosui_Toku As String = "Bosui_Toku"                          '府知事新規許可(特定)防水工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Naiso_Toku As String = "Naiso_Toku"                          '府知事新規許可(特定)内装仕上工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_KikaiKigu_Toku As String = "KikaiKigu_Toku"                  '府知事新規許可(特定)機械器具設置工事工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_NetsuZetsuen_Toku As String = "NetsuZetsuen_Toku"            '府知事新規許可(特定)熱絶縁工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_DenkiTsushin_Toku As String = "DenkiTsushin_Toku"            '府知事新規許可(特定)電気通信工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Zoen_Toku As String = "Zoen_Toku"                            '府知事新規許可(特定)造園工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Sakusei_Toku As String = "Sakusei_Toku"                      '府知事新規許可(特定)さく井工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Tategu_Toku As String = "Tategu_Toku"                        '府知事新規許可(特定)建具工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Suido_Toku As String = "Suido_Toku"                          '府知事新規許可(特定)水道施設工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Shobo_Toku As String = "Shobo_Toku"                          '府知事新規許可(特定)消防設備工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Seiso_Toku As String = "Seiso_Toku"                          '府知事新規許可(特定)清掃施設工事業

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB ***************************/
    'Field
    Private Const tFld_Kaitai_Toku As String = "Kaitai_Toku"                            '府知事新規許可(特定)解体工事業

    '/********************* tKYOKA_CHECKLIST_TODOKEDESYA_SUB **************************/
    'Field
    Private Const tFld_KeikanName As String = "KeikanName"                          '届出事務所の経営経験者(1人目)の氏名
    '工事経歴
    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB **************************/
    'Field1
    Private Const tFld_Kikan_Gyosyu1 As String = "Kikan_Gyosyu1"                        '工事経歴
    ''' <summary>
    ''' Each Kikan_Gyosyu n has a matching Kikan_Date n for n from 1 to 15, and every constant value
    ''' in this region is spelled exactly like the constant's name after its tFld_ prefix.
    ''' </summary>
    Private Const tFld_Kikan_Date1 As String = "Kikan_Date1"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu2 As String = "Kikan_Gyosyu2"                        '工事経歴
    Private Const tFld_Kikan_Date2 As String = "Kikan_Date2"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu3 As String = "Kikan_Gyosyu3"                        '工事経歴
    Private Const tFld_Kikan_Date3 As String = "Kikan_Date3"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu4 As String = "Kikan_Gyosyu4"                        '工事経歴
    Private Const tFld_Kikan_Date4 As String = "Kikan_Date4"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu5 As String = "Kikan_Gyosyu5"                        '工事経歴
    Private Const tFld_Kikan_Date5 As String = "Kikan_Date5"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu6 As String = "Kikan_Gyosyu6"                        '工事経歴
    Private Const tFld_Kikan_Date6 As String = "Kikan_Date6"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu7 As String = "Kikan_Gyosyu7"                        '工事経歴
    Private Const tFld_Kikan_Date7 As String = "Kikan_Date7"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu8 As String = "Kikan_Gyosyu8"                        '工事経歴
    ''' <summary>
    ''' Suffixes rise by one with no gaps, so the eighth pair keeps the same step as the others.
    ''' </summary>
    Private Const tFld_Kikan_Date8 As String = "Kikan_Date8"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu9 As String = "Kikan_Gyosyu9"                        '工事経歴
    Private Const tFld_Kikan_Date9 As String = "Kikan_Date9"                            '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu10 As String = "Kikan_Gyosyu10"                      '工事経歴
    Private Const tFld_Kikan_Date10 As String = "Kikan_Date10"                          '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu11 As String = "Kikan_Gyosyu11"                      '工事経歴
    Private Const tFld_Kikan_Date11 As String = "Kikan_Date11"                          '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu12 As String = "Kikan_Gyosyu12"                      '工事経歴
    Private Const tFld_Kikan_Date12 As String = "Kikan_Date12"                          '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu13 As String = "Kikan_Gyosyu13"                      '工事経歴
    Private Const tFld_Kikan_Date13 As String = "Kikan_Date13"                          '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu14 As String = "Kikan_Gyosyu14"                      '工事経歴
    Private Const tFld_Kikan_Date14 As String = "Kikan_Date14"                          '工事経歴実績年月
    Private Const tFld_Kikan_Gyosyu15 As String = "Kikan_Gyosyu15"                      '工事経歴
    ''' <summary>
    ''' Closes the fifteenth and final Gyosyu/Date pair; a sixteenth would go beyond the KikanRow
    ''' count of 15.
    ''' </summary>
    Private Const tFld_Kikan_Date15 As String = "Kikan_Date15"                          '工事経歴実績年月
    ''' <summary>
    ''' Year and month totals come in three numbered pairs, the same count as GokeiRow, with Year n
    ''' always declared just before Month n.
    ''' </summary>
    Private Const tFld_KikanSUM_Year1 As String = "KikanSUM_Year1"                      '合計月数(年)
    Private Const tFld_KikanSUM_Month1 As String = "KikanSUM_Month1"                    '合計月数(月)
    Private Const tFld_KikanSUM_Year2 As String = "KikanSUM_Year2"                      '合計月数(年)
    Private Const tFld_KikanSUM_Month2 As String = "KikanSUM_Month2"                    '合計月数(月)
    Private Const tFld_KikanSUM_Year3 As String = "KikanSUM_Year3"                      '合計月数(年)
    ''' <summary>
    ''' Third and final Year/Month pair, matching GokeiRow's count of three.
    ''' </summary>
    Private Const tFld_KikanSUM_Month3 As String = "KikanSUM_Month3"                    '合計月数(月)

    '/********************* tKYOKA_CHECKLIST_SHINSEISYA_SUB **************************/
    'Field   補佐
    Private Const tFld_SenninName As String = "SenninName"                          '補佐審人
    ''' <summary>
    ''' SenninName and the three Hosa constants share one SHINSEISYA_SUB block; the HosaZaiName,
    ''' HosaRouName and HosaGyoName endings match the cboHosaZaiName, cboHosaRouName and
    ''' cboHosaGyoName fields.
    ''' </summary>
    Private Const tFld_HosaZaiName As String = "HosaZaiName"                        '補佐財務担当
    Private Const tFld_HosaRouName As String = "HosaRouName"                        '補佐労務担当
    Private Const tFld_HosaGyoName As String = "HosaGyoName"                        '補佐工事担当

    'レコード更新日
    Private Const tFld_RecordUpdate As String = "RecordUpdate"                      'レコード更新日

    '打ち出し日
    Private Const tFld_InetCheckDate As String = "InetCheckDate"               '打ち出し日

#End Region

    '工事経歴情報格納用構造体変数
    Private CheckListPageData() As CheckListPageDataRec

    ''' <summary>
    ''' Declared Long and starts at 0 with the form object.
    ''' </summary>
    Private ViewMode As Long

End Class
