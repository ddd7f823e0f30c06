' Edits one confirmation record for one customer and data file: company name, period number, start
' and end dates, post, confirmer's name and confirmation date. CustID and PrefCode must be set
' through the write-only properties before the form loads, because Load reads PrefCode and both
' database routines filter on CustID. Load fills the text boxes from the first enabled matching
' row while bLoad is set, and if every box is still empty it copies the company name from
' KihonWisRec2004. After loading, any text change sets bEdit. Save, print, preview and closing
' then call SaveKeiriKakuninData, which locks, opens, writes, closes and unlocks the database in
' that order.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports ADODB

Public Class frmKeiriKakunin
    ''' <summary>
    ''' Must be assigned before the form loads. The value is joined into both SQL WHERE clauses as a
    ''' number and is passed on as PrintCustID.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property
    ''' <summary>
    ''' Read only once, in Load, to set bMinister, so setting it after the form has loaded has no
    ''' effect.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

    Dim CustID As Long
    Dim PrefCode As Long
    ''' <summary>
    ''' True while Load fills the boxes, so the TextChanged events raised by filling them do not
    ''' mark the form as edited.
    ''' </summary>
    Dim bLoad As Boolean                        'ロード中フラグ'99/11/14
    ''' <summary>
    ''' Set by TextChanged outside Load and directly by LoadWsKihonData. It is cleared only after a
    ''' successful save and is checked by closing, printing and previewing.
    ''' </summary>
    Dim bEdit As Boolean                        '編集中フラグ
    ''' <summary>
    ''' Holds the text a date box had on Enter, and Leave puts it back if conversion returns empty.
    ''' One field serves all three date boxes because only one of them can have focus at a time.
    ''' </summary>
    Dim sOldDate As String                      '古い日付データ一時保存用
    ''' <summary>
    ''' Passed unchanged as the last argument of every PrintPreview call.
    ''' </summary>
    Dim bMinister As Boolean                    '大臣格付けフラグ

    Dim sDlgTitle As String

    'レコードセットを取得中の定数定義
    Private Const tblName_KEIRIKAKUNIN = "t99_KEIRIKAKUNIN"
    ''' <summary>
    ''' Column names shared by the load and save routines, so each column name is written only here.
    ''' </summary>
    Private Const tFld_CorpName0 = "CorpName0"                      '商号又は名称
    Private Const tFld_AcPeriod0 = "AcPeriod0"                      '第   期
    Private Const tFld_AcDateS0 = "AcDateS0"                        '自   年   月   日
    Private Const tFld_AcDateE0 = "AcDateE0"                        '至   年   月   日
    Private Const tFld_Post0 = "Post0"                              '所属・役職
    Private Const tFld_ConfName = "ConfName"                        '確認者名
    Private Const tFld_MinSelect = "MinSelect"                      '画像にて手書きを選択
    Private Const tFld_MinName = "MinName"                          '手書き大臣名
    Private Const tFld_ConfDate = "ConfDate"                        '確認日


    Private Sub frmKeiriKakunin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '最大サイズで表示 
            WindowState = FormWindowState.Maximized

            'タイトル関連
            sDlgTitle = Text
            ' sDlgTitle keeps the bare caption first, so lblTitle shows the title without the file
            ' information appended here.
            Text = Text & GetFileInfoString()

            'ツールバー、メニューバー等の初期化
            Call InitMnu()
            Call InitTlb()

            'タイトルの中央寄せを行う'2000/02/23
            With lblTitle
                .Text = sDlgTitle
                ' Centres the title on the sheet when the sheet is wider. For example, a sheet 800
                ' wide and a label 300 wide give Left = 250. Otherwise the title sits at 20.
                If (pnlSheet.Width > .Width) Then
                    .Left = (pnlSheet.Width - .Width) \ 2   'タイトルの中央寄せ	
                Else
                    .Left = 20
                End If
                .Top = 25
                ' The background panel is offset 5 pixels right and down from the label and has
                ' the label's size.
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)    '背景パネルを移動
            End With
            ' Set only after the menus and toolbar are ready, just before any text box is filled
            ' from the database.
            bLoad = True
            bEdit = False

            '大臣格付けの判定を行なう'2019/03/15
            Select Case PrefCode
                ' Inclusive range. For example, PrefCode 105 sets bMinister True, while 110 or 99
                ' set it False.
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            'データの読込
            If LoadKeiriKakuninData() = False Then
                ' On failure the form stays open with whatever the boxes held, and the user can
                ' still edit and save.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '会社基本情報フォームからの値読込を行う'2005/04/04
            If CheckInputKihonData() = False Then '個別基本データの入力チェック
                ' Runs only when all seven boxes are empty, that is, when no row was found or
                ' every field was null or blank. The copied name marks the form as edited, so
                ' closing will ask whether to save even though the user typed nothing.
                Call LoadWsKihonData() '個別基本データの読込
            End If

            txtCorpName.Focus()

            ' Cleared last, so every change from here on counts as an edit.
            bLoad = False

        Catch ex As Exception
            ' Any exception in Load clears bLoad, shows the load message and closes the form
            ' without saving, so its defaults never replace the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Runs for every close path: the exit menu, the toolbar button, the window's close box, and
    ''' Me.Close in Load's catch. That catch clears bEdit first, so no prompt appears in that case.
    ''' </summary>
    Private Sub frmKeiriKakunin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim vDlgReply As System.Windows.Forms.DialogResult

        '編集中なら、保存するのか確認する'99/11/09
        If bEdit = True Then
            'データの保存確認
            vDlgReply = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' After Yes, a failed save shows a message and the form stays open. No closes
            ' without saving.
            If vDlgReply = System.Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveKeiriKakuninData() = False Then
                    MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Cancel = True    'フォームのクローズを中止する
                End If
            ElseIf vDlgReply = System.Windows.Forms.DialogResult.Cancel Then
                'キャンセル
                e.Cancel = True    'フォームのクローズを中止する
            End If
        End If
    End Sub

    ''' <summary>
    ''' Centres pnlSheet inside pnlBase with a margin of at least 20. AutoScroll is off while the
    ''' panels move and is turned back on afterwards. Exceptions are ignored.
    ''' </summary>
    Private Sub frmKeiriKakunin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            'リサイズ時にフォームの中央に紙面パネルを表示する
            If (Me.WindowState = FormWindowState.Minimized) Then Exit Sub

            pnlBase.AutoScroll = False

            With pnlSheet
                ' Needs 20 pixels of spare room on each side before centring. For example, a base
                ' 1000 wide and a sheet 800 wide give 1000 > 840, so Left = 100.
                If (pnlBase.Width > (.Width + 40)) Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If (pnlBase.Height > (.Height + 40)) Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                '（ｘ，ｙ）方向への影のばらつきをなくす'99/11/07
                If ((.Left > 20) And (.Top = 20)) Then .Left = .Left - 8
                ' Worked example: a base 1000 by 600 and a sheet 800 by 700 give Left 100 and Top
                ' 20, and the line above then moves Left to 92. When both edges are at 20, both
                ' become 10.
                If ((.Left = 20) And (.Top > 20)) Then .Top = .Top - 8
                If ((.Left = 20) And (.Top = 20)) Then
                    .Left = 10
                    .Top = 10
                End If

                '影パネルの位置調整
                pnlShadow.Size = .Size
                ' The shadow has the sheet's size and sits 10 pixels right of and below it.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With

            '右、及び下に表示されるスクロールバー対策
            pnlBase.AutoScroll = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the requirements a confirmer must meet. The MouseEnter and MouseLeave handlers below
    ''' give the label a link-like underline and a hand cursor.
    ''' </summary>
    Private Sub lblInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.Click
        MessageBox.Show("確認者は下記の条件に当てはまり、かつ常勤職員（役員含む）として雇用されている必要があります。　" & vbCrLf & vbCrLf & _
        "①公認会計士、会計士補、税理士、及びこれらとなる資格を有する者" & vbCrLf & _
        "②1級登録経理試験に合格した者", "確認者の必要条件", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub
    Private Sub lblInfo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.MouseEnter
        ' A new Font is built from the current one on each enter, adding Underline to Bold. The
        ' leave handler goes back to Bold only.
        lblInfo.Font = New System.Drawing.Font(lblInfo.Font, FontStyle.Bold Or FontStyle.Underline)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub lblInfo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.MouseLeave
        lblInfo.Font = New System.Drawing.Font(lblInfo.Font, FontStyle.Bold)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' On entry the period box turns the IME off so digits come in as single-byte characters. Each
    ''' date box saves its text in sOldDate. Every box selects all of its text.
    ''' </summary>
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtCorpName.Enter, txtAcPeriod.Enter, txtAcDateS.Enter, txtAcDateE.Enter, txtPost.Enter, txtConfName.Enter _
            , txtConfDate.Enter
        Try
            Dim wTextBox As TextBox
            wTextBox = CType(sender, System.Windows.Forms.TextBox)

            With wTextBox
                Select Case .Name
                    Case txtAcPeriod.Name
                        .ImeMode = ImeMode.Disable
                    Case txtAcDateS.Name, txtAcDateE.Name, txtConfDate.Name
                        sOldDate = .Text    '古い日付データを一時保存
                End Select
                .SelectAll()
            End With


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On exit, a non-numeric period is cleared. A date box is normalised through
    ''' ConvertToDateFromNum, and an unusable date reverts to the text it had on Enter, with no
    ''' message.
    ''' </summary>
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtAcPeriod.Leave, txtAcDateS.Leave, txtAcDateE.Leave, txtConfDate.Leave

        Try
            Dim wTextBox As TextBox
            wTextBox = CType(sender, TextBox)

            With wTextBox
                Select Case .Name
                    Case txtAcPeriod.Name
                        '決算期
                        '半角数字のみであることをチェック
                        If IsNumeric(.Text) = False Then
                            .Text = ""
                        End If
                    Case txtAcDateS.Name, txtAcDateE.Name, txtConfDate.Name
                        '日付欄
                        '空欄の場合、抜け
                        If Len(.Text) <= 0 Then Exit Sub

                        '日付関数が割り込んでも良いように変換後の日付を取得する'99/07/14
                        '妥当な日付であることをチェック
                        .Text = ConvertToDateFromNum(.Text, False, False, False)

                        If Len(.Text) <= 0 Then
                            ' For example, if the box held a valid date on Enter and the user
                            ' typed text that converts to empty, the earlier date comes back.
                            .Text = sOldDate
                        End If

                        '不正な値はダイアログでは知らせず、こちらで自動的に更新する
                End Select
            End With

        Catch ex As Exception
        End Try
    End Sub
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtCorpName.Click, txtAcPeriod.Click, txtAcDateS.Click, txtAcDateE.Click, txtPost.Click, txtConfName.Click _
            , txtConfDate.Click
        ' Static, so the value is kept between calls and shared by all seven boxes. Text is
        ' selected only on the first click into a box different from the last clicked one, so a
        ' second click in the same box just places the caret.
        Static tGridName As String
        Try
            Dim wTextBox As TextBox
            wTextBox = CType(sender, System.Windows.Forms.TextBox)

            With wTextBox
                '前回と異なるコントロールならば、すべて選択する'2001/06/02
                If (.Name <> tGridName) Then
                    tGridName = .Name
                    .SelectAll()
                End If
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a date box replaces its text with whatever SelectDate returns, and is given
    ''' the current text as a starting value.
    ''' </summary>
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtAcDateS.DoubleClick, txtAcDateE.DoubleClick, txtConfDate.DoubleClick
        Try
            Dim wTextBox As TextBox
            wTextBox = CType(sender, TextBox)

            With wTextBox
                '会計期間など日付を入力する場合は、ダブルクリックで日付入力画面を表示する
                .Text = SelectDate(.Text, 0, 0, 0, False)
            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtCorpName.KeyDown, txtAcPeriod.KeyDown, txtAcDateS.KeyDown, txtAcDateE.KeyDown, txtPost.KeyDown, txtConfName.KeyDown _
        , txtConfDate.KeyDown
        ' Key handling for all seven boxes is left to EnterKeyDown.
        EnterKeyDown(e)
    End Sub

    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtCorpName.KeyPress, txtAcPeriod.KeyPress, txtAcDateS.KeyPress, txtAcDateE.KeyPress, txtPost.KeyPress, txtConfName.KeyPress _
            , txtConfDate.KeyPress
        ' Enter and Escape characters are marked handled so they never reach the text.
        If (e.KeyChar = ControlChars.Cr) OrElse (e.KeyChar = Chr(27)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs together with textBox_KeyPress for this box. It accepts only the digits 0 to 9 (codes
    ''' 48 to 57), the period and Backspace.
    ''' </summary>
    Private Sub txtAcPeriod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcPeriod.KeyPress

        Dim iRet As Integer
        If (e.KeyChar = ControlChars.Cr) OrElse (e.KeyChar = Chr(27)) Then
            e.Handled = True
            Exit Sub
        End If

        If (Asc(e.KeyChar) >= 48) AndAlso (Asc(e.KeyChar) <= 57) Then
            iRet = 0
        Else
            iRet = 1
        End If
        ' For example, typing "a" gives iRet = 1, and the character is neither "." nor Backspace,
        ' so it is blocked. Typing "7" gives iRet = 0 and is allowed. Pasted text still goes
        ' through the IsNumeric check on Leave.
        If (iRet <> 0 And e.KeyChar <> "."c) And (e.KeyChar <> ControlChars.Back) Then
            e.Handled = True
        End If

    End Sub
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtCorpName.TextChanged, txtAcPeriod.TextChanged, txtAcDateS.TextChanged, txtAcDateE.TextChanged, txtPost.TextChanged, txtConfName.TextChanged _
            , txtConfDate.TextChanged
        ' During Load these events are ignored. Afterwards any change, including one made by a
        ' Leave or DoubleClick handler, marks the form as edited.
        If (bLoad = False) Then
            bEdit = True
        End If
    End Sub

    Private Sub btnKihonSansho_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKihonSansho.Click
        Try
            Dim vReply As System.Windows.Forms.DialogResult
            Dim sMsgBoxStr As String

            'メッセージの表示
            sMsgBoxStr = "会社情報から「商号又は名称」を貼り付けます。よろしいですか？　" & vbCrLf & vbCrLf

            vReply = MessageBox.Show(sMsgBoxStr, "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

            ' On OK the company name is overwritten from the shared record and the form is marked
            ' as edited. Cancel changes nothing.
            If vReply = System.Windows.Forms.DialogResult.OK Then
                '会社基本情報フォームからの値読込を行う'2005/04/04
                '個別基本データの読込
                Call LoadWsKihonData()

            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        ' Unsaved edits are handled by the prompt in FormClosing.
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        'データの保存
        If SaveKeiriKakuninData() = False Then
            ' On success bEdit is cleared inside SaveKeiriKakuninData. On failure it stays set, so
            ' closing will still ask whether to save.
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click

        Dim vDlgReply As System.Windows.Forms.DialogResult

        ' With edits pending, Yes saves first, and a failed save or Cancel stops the print. No
        ' prints while the edits stay unsaved.
        If bEdit = True Then
            'データの保存確認
            vDlgReply = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If vDlgReply = System.Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveKeiriKakuninData() = False Then
                    MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            ElseIf vDlgReply = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

        End If

        'プリントプレビューモジュールヘデータを渡す
        PrintRootForm = Me
        ' PrintRootForm and PrintCustID are set before the call, so PrintPreview sees this form
        ' and this customer.
        PrintCustID = CustID    '印刷対象の入力中データのＩＤをモジュールに渡す'99/11/06

        Call PrintPreview(True, "*経理処理の適正*", "*経理処理の適正*", bMinister)  '大臣格付けの判定を印刷モジュールに渡す'2019/03/15
    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        Dim vDlgReply As System.Windows.Forms.DialogResult

        If bEdit = True Then
            'データの保存確認
            vDlgReply = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If vDlgReply = System.Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveKeiriKakuninData() = False Then
                    MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            ElseIf vDlgReply = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        'プリントプレビューモジュールヘデータを渡す
        PrintRootForm = Me
        PrintCustID = CustID    '印刷対象の入力中データのＩＤをモジュールに渡す'99/11/06

        ' Same as the print handler except that the first argument is False here and True there.
        Call PrintPreview(False, "*経理処理の適正*", "*経理処理の適正*", bMinister)  '大臣格付けの判定を印刷モジュールに渡す'2019/03/15
    End Sub

    Private Sub InitMnu()
        Try
            ' Menu images are looked up by key in a shared image list. Any exception is ignored,
            ' so the menu still works without images.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")   '上書き保存
                mnuFilePrint.Image = .Images.Item("IDM_MNUFILEPRINT")   '印刷
                mnuFilePreview.Image = .Images.Item("IDM_MNUFILEPREV")   '印刷プレビュー
                mnuFileExit.Image = .Images.Item("IDM_MNUFILEEXIT")    '閉じる

            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images.Item("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images.Item("IDM_MNUFILEOVWRITE") '上書き保存
                tlbBtnPrint.Image = .Images.Item("IDM_MNUFILEPRINT") '印刷
                tlbBtnPreview.Image = .Images.Item("IDM_MNUFILEPREV") '印刷プレビュー
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns False if the lock or the open fails, or if any exception is raised. Every exit after
    ''' LockPrefCustomMDB also calls UnLockPrefCustomMDB. Only the lock failure shows its own
    ''' message; the other failures rely on the caller's message.
    ''' </summary>
    Private Function LoadKeiriKakuninData() As Boolean

        Dim StrBuf As String    'ＳＱＬ文字列・一時入力文字列保存用
        Dim rs As Recordset

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'ＤＢオープン
            gstrDataPath = DataFolderPath

            If LockPrefCustomMDB() = 0 Then
                UnLockPrefCustomMDB()
                MessageBox.Show("データベースに接続できません。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            rs = New Recordset

            'レコードセットオープン
            StrBuf = "SELECT * FROM " & tblName_KEIRIKAKUNIN & " WHERE disabled = 0 AND CustomerID = " & CustID
            StrBuf = StrBuf & " AND DataFileID = " & GetDataFileIDKessan()
            ' Opened read-only, because loading never writes.
            rs.Open(StrBuf, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

            'データセット
            If ((rs.BOF = False) And (rs.EOF = False)) Then
                ' Only the first matching row is used. Null fields leave their box as it was, and
                ' dates go through the same conversion as the Leave handler, so they are shown in
                ' the same format.
                rs.MoveFirst()

                'データセット部分 

                '商号又は名称 
                If IsDBNull(rs.Fields(tFld_CorpName0).Value) = False Then
                    Me.txtCorpName.Text = rs.Fields(tFld_CorpName0).Value
                End If

                '第   期 
                If IsDBNull(rs.Fields(tFld_AcPeriod0).Value) = False Then
                    Me.txtAcPeriod.Text = rs.Fields(tFld_AcPeriod0).Value
                End If

                '自   年   月   日 
                If IsDBNull(rs.Fields(tFld_AcDateS0).Value) = False Then
                    '日付の取り扱いには時に注意が必要である'99/02/08
                    Me.txtAcDateS.Text = ConvertToDateFromNum(rs.Fields(tFld_AcDateS0).Value, False, False, False)
                End If

                '至   年   月   日 
                If IsDBNull(rs.Fields(tFld_AcDateE0).Value) = False Then
                    '日付の取り扱いには時に注意が必要である'99/02/08
                    Me.txtAcDateE.Text = ConvertToDateFromNum(rs.Fields(tFld_AcDateE0).Value, False, False, False)
                End If

                '所属・役職 
                If IsDBNull(rs.Fields(tFld_Post0).Value) = False Then
                    Me.txtPost.Text = rs.Fields(tFld_Post0).Value
                End If

                '確認者名 
                If IsDBNull(rs.Fields(tFld_ConfName).Value) = False Then
                    Me.txtConfName.Text = rs.Fields(tFld_ConfName).Value
                End If

                '確認日
                If IsDBNull(rs.Fields(tFld_ConfDate).Value) = False Then
                    '日付の取り扱いには時に注意が必要である'99/02/08
                    Me.txtConfDate.Text = ConvertToDateFromNum(rs.Fields(tFld_ConfDate).Value, False, False, False)
                End If

            End If

            'レコードセットクローズ
            rs.Close()

            'ＤＢクローズ
            CloseDBPrefCustom()

            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            '例外が発生した時の処理
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Uses the same lock and open steps and the same WHERE clause as loading. It updates the first
    ''' matching row, or adds one if none exists. It returns True only when every step succeeds. On
    ''' an exception it closes, unlocks and returns False, and bEdit stays set.
    ''' </summary>
    Private Function SaveKeiriKakuninData() As Boolean

        Dim rs As Recordset
        Dim StrBuf As String    'ＳＱＬ文字列・一時入力文字列保存用

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'ＤＢオープン
            gstrDataPath = DataFolderPath

            If LockPrefCustomMDB() = 0 Then
                UnLockPrefCustomMDB()
                MessageBox.Show("データベースに接続できません。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            rs = New Recordset

            StrBuf = "SELECT * FROM " & tblName_KEIRIKAKUNIN & " WHERE disabled = 0 AND CustomerID = " & CustID
            StrBuf = StrBuf & " AND DataFileID = " & GetDataFileIDKessan()
            'レコードセットオープン
            rs.Open(StrBuf, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' For example, the first save for a customer finds no row, so AddNew creates one. The
            ' next load then finds it through the three key columns written below.
            If ((rs.BOF = False) And (rs.EOF = False)) Then
                'データがある時
                rs.MoveFirst()
            Else
                'データがない時
                rs.AddNew()
            End If

            ' Writing disabled, CustomerID and DataFileID into the new row is what makes it match
            ' later loads.
            rs.Update("disabled", 0)                                            'Disabled(常に0)
            rs.Update("CustomerID", CustID)                                     'CustomerId
            rs.Update("DataFileID", GetDataFileIDKessan())                      'DataFileID

            '文字型
            rs.Update(tFld_CorpName0, VB.Trim(Me.txtCorpName.Text))             '商号又は名称

            '数値型 
            If IsNumeric(VB.Trim(Me.txtAcPeriod.Text)) = True Then             '第   期
                rs.Update(tFld_AcPeriod0, VB.Trim(Me.txtAcPeriod.Text))
            Else
                ' A blank or non-numeric period is stored as 0, so after reloading the box shows
                ' "0".
                rs.Update(tFld_AcPeriod0, 0)
            End If

            '日付型
            If IsDate2(Me.txtAcDateS.Text) = True Then                 '自   年   月   日
                '日付の取り扱いには時に注意が必要である'99/02/08
                rs.Update(tFld_AcDateS0, VB.Trim(Me.txtAcDateS.Text))
            Else
                ' A date that IsDate2 rejects, including a blank one, is stored as null. After
                ' reloading the box stays empty.
                rs.Update(tFld_AcDateS0, System.DBNull.Value)   'OleDateRange
            End If

            '日付型
            If IsDate2(VB.Trim(Me.txtAcDateE.Text)) = True Then               '至   年   月   日
                '日付の取り扱いには時に注意が必要である'99/02/08
                rs.Update(tFld_AcDateE0, VB.Trim(Me.txtAcDateE.Text))
            Else
                rs.Update(tFld_AcDateE0, System.DBNull.Value)   'OleDateRange
            End If

            '文字型
            rs.Update(tFld_Post0, VB.Trim(Me.txtPost.Text))                     '所属・役職
            rs.Update(tFld_ConfName, VB.Trim(Me.txtConfName.Text))              '確認者名

            '日付型
            If IsDate2(VB.Trim(Me.txtConfDate.Text)) = True Then                '確認日
                rs.Update(tFld_ConfDate, VB.Trim(Me.txtConfDate.Text))
            Else
                rs.Update(tFld_ConfDate, System.DBNull.Value)   'OleDateRange
            End If

            'レコードセットクローズ
            rs.Close()

            'ＤＢクローズ
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            ' Cleared only after the database has been closed and unlocked, so a save that fails
            ' part way leaves the form marked as edited.
            bEdit = False       '編集完了 '99/07/18

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveRegFlag()

            SaveKeiriKakuninData = True

        Catch ex As Exception
            '例外が発生した時の処理
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            SaveKeiriKakuninData = False

        End Try

    End Function

    ''' <summary>
    ''' Returns True at the first non-empty box, checked in screen order. It returns False only when
    ''' all seven are empty. An exception leaves the default False.
    ''' </summary>
    Private Function CheckInputKihonData() As Boolean
        Try
            '空ならば入力なしと判断し、Falseを返す
            '商号又は名称
            If Len(Me.txtCorpName.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '第   期 
            If Len(Me.txtAcPeriod.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '自   年   月　日
            If Len(Me.txtAcDateS.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '至   年   月   日 
            If Len(Me.txtAcDateE.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '所属・役職
            If Len(Me.txtPost.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '確認者名 
            If Len(Me.txtConfName.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            '確認日
            If Len(Me.txtConfDate.Text) > 0 Then
                CheckInputKihonData = True      '入力データあり
                Exit Function
            End If
            CheckInputKihonData = False

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Takes element 0 of Kaisha as the company name. bEdit is set directly because during Load
    ''' bLoad stops TextChanged from setting it.
    ''' </summary>
    Private Sub LoadWsKihonData()
        Try
            '個別基本データの入力
            '会社名
            Me.txtCorpName.Text = KihonWisRec2004.Kaisha(0)
            '入力された場合、編集フラグをＯｎにする
            bEdit = True

        Catch ex As Exception
        End Try
    End Sub

End Class
