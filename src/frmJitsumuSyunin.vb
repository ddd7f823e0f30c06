' Edits and saves a multi-page form in which each page holds one record: a submit date, a category
' index, a furigana, two names with birthdays, and two codes. The records are stored as rows of
' the t19_JITSUMUSYUNIN table for the customer given through SetCustID. On load the rows are read
' into the JitsumuSyuninPageData array, one element per page, and the controls show the element at
' CurrentPage - 1. Navigation and saving first copy the controls back into that element with
' SaveCurrentPageData, and navigation and deletion then redisplay with ShowCurrentPageData. The
' flags bLoad, bShow and bEdit separate program changes from user edits, and bEdit drives the save
' prompts on close, print and preview. Saving soft-deletes the stored rows and rewrites them in
' page order inside one transaction while the database file is locked.
Option Strict On
Option Explicit On

Public Class frmJitsumuSyunin

#Region "定数・変数宣言"

    '*****定数***************************************
    Private CustID As Long
    ''' <summary>
    ''' True only while the Load handler runs. It stops Resize from laying out the sheet, and it
    ''' stops text and combo changes from marking the data as edited.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Unsaved-changes flag. User edits and page operations set it; it is cleared at load start, by
    ''' a successful SaveData, or by a failed load. Close, print and preview check it before
    ''' offering to save.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' True while ShowCurrentPageData fills the controls. Only the combo box handler checks it, so
    ''' filling a combo neither marks an edit nor copies staff birthdays and furigana over the
    ''' stored page values.
    ''' </summary>
    Private bShow As Boolean
    ''' <summary>
    ''' The form caption as designed, captured before the file information is appended to Me.Text.
    ''' lblTitle is always built from this plain caption, never from Me.Text.
    ''' </summary>
    Private sDlgTitle As String
    ''' <summary>
    ''' Text a date box had when it gained focus; txtBox_Leave restores it when conversion yields
    ''' nothing. It is shared by the three date boxes, and each Enter overwrites it before the
    ''' matching Leave reads it.
    ''' </summary>
    Private sOldDate As String

    ''' <summary>
    ''' 1-based number of the page on screen; the array index is CurrentPage - 1. ChangePage and
    ''' DeletePage keep it between 1 and CurrentMaxPage.
    ''' </summary>
    Private CurrentPage As Integer

    ''' <summary>
    ''' Database rows per page. With 1, each stored row is one page: loading moves to the next page
    ''' after every row, and the page count equals the row count.
    ''' </summary>
    Private Const JitsumuSyuninPageRow As Integer = 1

    ''' <summary>
    ''' Number of live pages; only indices 0 to CurrentMaxPage - 1 are shown, navigated or saved.
    ''' Load, insert, add and delete resize the array with the page count as its upper bound, so the
    ''' array can hold one unused trailing slot.
    ''' </summary>
    Private CurrentMaxPage As Integer
    ''' <summary>
    ''' Modes passed to ChangePage by the four navigation handlers.
    ''' </summary>
    Private Const ViewTop As Integer = 0
    Private Const ViewPrev As Integer = 1
    Private Const ViewNext As Integer = 2
    Private Const ViewLast As Integer = 3
    ''' <summary>
    ''' Page limit: InsertPage and AddPage refuse at 9999 pages, and SetPageEditFuncStatus disables
    ''' both commands there.
    ''' </summary>
    Private Const DefMaxPage As Integer = 9999

    ''' <summary>
    ''' Working copy of one page, matching one table row. A date left as Nothing (January 1 of year
    ''' 1) means empty: it is shown as blank text and written as NULL. iKubun is the cboKubun item
    ''' index, with 0 for the blank item.
    ''' </summary>
    Private Structure JitsumuSyuninPageDataRec
        Public dSubmitDate As Date
        Public iKubun As Integer
        Public sFurigana As String
        Public sName1 As String
        Public dBirthday1 As Date
        Public sShikakuCode As String
        Public sGyosyuCode As String
        Public sName2 As String
        Public dBirthday2 As Date
    End Structure

    ''' <summary>
    ''' Staff candidates for the two name combo boxes, filled by LoadShokuinRecData. Element i
    ''' matches combo item i, and when any staff qualify the array has one slot more than the filled
    ''' entries.
    ''' </summary>
    Private GijutsushaRec() As mdlShokuin.ShokuinDataRec
    ''' <summary>
    ''' Pages being edited, indexed by page number - 1.
    ''' </summary>
    Private JitsumuSyuninPageData() As JitsumuSyuninPageDataRec

    '****** テーブル名 ********************************
    Private Const tblName_JITSUMUSYUNIN As String = "t19_JITSUMUSYUNIN"

    '****** フィールド名 ****************************
    Private Const tFld_SubmitDate As String = "SubmitDate"
    Private Const tFld_Kubun As String = "Kubun"
    Private Const tFld_Furigana As String = "Furigana"
    Private Const tFld_Name1 As String = "Name1"
    Private Const tFld_Birthday1 As String = "Birthday1"
    Private Const tFld_ShikakuCode As String = "ShikakuCode"
    Private Const tFld_GyosyuCode As String = "GyosyuCode"
    Private Const tFld_Name2 As String = "Name2"
    Private Const tFld_Birthday2 As String = "Birthday2"

#End Region

    ''' <summary>
    ''' Write-only setter; the caller must use it before showing the form.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    'フォームの読込み
    Private Sub frmJitsumuSyunin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order of steps matters. sDlgTitle is captured before the caption changes because
        ' InitPnlSheet shows it. InitCboPost must add the combo items before ShowCurrentPageData
        ' sets cboKubun.SelectedIndex. The one-element array must exist before
        ' LoadJitsumuSyuninDataMain grows it to the stored row count.
        Try
            Dim JitsumuSyuninPageDataDef As JitsumuSyuninPageDataRec
            Dim No As Integer

            '初期値の代入
            JitsumuSyuninPageDataDef = New JitsumuSyuninPageDataRec

            bLoad = True
            bEdit = False
            sDlgTitle = Me.Text                                                     'フォームのタイトル文字列を取得
            Me.Text = Me.Text + mdlInputShinseisha.GetFileInfoString                'フォームのタイトル文字列にファイル名を追加
            InitMnu()
            InitTlb()
            InitPnlSheet()                                                          '各パネルを初期化
            InitCboPost()                                                           'コンボボックスの項目を初期化
            mdlPrtSubmitDate.InitCboPrtSubmitDate(cboPrtShinseiDate)                '印刷日付入力欄の初期化
            CurrentPage = 1
            CurrentMaxPage = 1
            ReDim JitsumuSyuninPageData(CurrentMaxPage - 1)

            '作業用ページデータ配列の初期化
            For No = 0 To CurrentMaxPage - 1
                JitsumuSyuninPageData(No) = JitsumuSyuninPageDataDef                'ページデータを初期化
            Next No

            ' A failed read only warns. The form stays open on whatever was read, or on the single
            ' blank page if nothing was.
            If Not LoadJitsumuSyuninDataMain() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Menu states and the displayed page are set only after the read, because the read may
            ' raise CurrentMaxPage.
            Call SetViewFuncStatus()                                                'ページ設定状況に応じた表示系各メニューの表示状態を設定
            Call SetPageEditFuncStatus()                                            'ページ設定状況に応じた、ページ操作系各メニューの表示状態を設定
            Call ShowCurrentPageData()                                              '現在表示中のページのデータを表示

            ' Print settings are loaded after the page data so the example label can use the
            ' submit date now in txtSubmitDate.
            If mdlPrtSubmitDate.LoadPrtSubmitDate(cboPrtShinseiDate, CustID) Then
                '印刷位置調整値をテキストボックスに表示
                Call mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Focus goes to the submit date box, whose Enter handler records its text in sOldDate.
            txtSubmitDate.Select()                                                  '届出日にフォーカスを設定
            ' Cleared only after every control has been filled, so the change events raised while
            ' loading leave bEdit False.
            bLoad = False
        Catch ex As Exception
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is reset before Close so FormClosing does not offer to save partly loaded
            ' data.
            bEdit = False
            Me.Close()
        End Try
    End Sub

    'フォームがクローズする場合
    Private Sub frmJitsumuSyunin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Yes saves and keeps the form open if the save fails. No closes without saving. Cancel
        ' keeps the form open.
        If bEdit Then                                                               '編集済の場合
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case System.Windows.Forms.DialogResult.Yes
                    If Not SaveData() Then e.Cancel = True
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True                                                 'キャンセル
            End Select
        End If
    End Sub

    'フォームのリサイズ
    Private Sub frmJitsumuSyunin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Layout is skipped while minimized and during load; InitPnlSheet does the first
            ' placement during load.
            If (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) Or (bLoad = True) Then Exit Sub

            pnlBase.AutoScroll = False

            With pnlSheet
                ' シートを中央に配置
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If

                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                ' 影を配置
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            pnlBase.AutoScroll = True
        Catch ex As Exception

        End Try
    End Sub

    'テキストボックスにフォーカスが移った時
    Private Sub textBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFurigana.Enter, txtBirthday1.Enter, txtBirthday2.Enter, txtSubmitDate.Enter
        Dim txt As System.Windows.Forms.TextBox

        Try
            txt = CType(sender, System.Windows.Forms.TextBox)
            ' Sets the IME mode per box: katakana for the furigana, and off for the three date
            ' boxes, which also save their current text in sOldDate for txtBox_Leave. The whole
            ' text is then selected.
            With txt
                If .Name = cboName1.Name Or .Name = cboName2.Name Then
                    .ImeMode = ImeMode.Hiragana                                 '日本語入力モード
                ElseIf .Name = txtFurigana.Name Then
                    .ImeMode = ImeMode.Katakana                                 '全角カタカナ入力モード
                ElseIf .Name = txtSubmitDate.Name Or .Name = txtBirthday1.Name Or .Name = txtBirthday2.Name Then
                    .ImeMode = ImeMode.Off                                      'OFFモード
                    sOldDate = .Text
                Else
                    .ImeMode = ImeMode.Disable                                  'その他のテキストボックス
                End If
                .SelectAll()
            End With
        Catch ex As Exception

        End Try
    End Sub

    'テキストボックスをダブルクリックした時
    Private Sub textBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBirthday1.DoubleClick, txtSubmitDate.DoubleClick, txtBirthday2.DoubleClick
        Dim txt As System.Windows.Forms.TextBox

        Try
            txt = CType(sender, System.Windows.Forms.TextBox)

            With txt
                ' The text becomes whatever mdlInputDate.SelectDate returns for the current text.
                ' For the submit date, the printed-date example label is refreshed to match.
                .Text = mdlInputDate.SelectDate(.Text, 0, 0, 0, False)
                If .Name = txtSubmitDate.Name Then
                    Call mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    '本フォームのテキストボックスのクリックされた場合のカーソル全選択処理
    Private Sub textBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFurigana.Click, txtBirthday1.Click, txtBirthday2.Click, txtSubmitDate.Click, cboName1.Click, cboName2.Click
        Dim _textBoxControl As System.Windows.Forms.TextBox
        Dim _comboBoxControl As System.Windows.Forms.ComboBox

        ' Static, so the last clicked name survives between calls and is shared by all the handled
        ' text and combo boxes. Only a click into a control other than the last clicked one
        ' selects all; another click in the same control leaves normal caret placement. The name
        ' is never reset.
        Static _lastClickedName As String
        Try
            'テキストボックスの場合
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                _textBoxControl = CType(sender, System.Windows.Forms.TextBox)

                With _textBoxControl

                    If Not _lastClickedName = .Name Then
                        _lastClickedName = .Name
                        .SelectAll()                                                                                        '内容選択
                    End If

                End With

                Exit Sub
            End If

            'コンボボックスの場合
            If TypeOf sender Is System.Windows.Forms.ComboBox Then
                _comboBoxControl = CType(sender, System.Windows.Forms.ComboBox)

                With _comboBoxControl

                    If Not _lastClickedName = .Name Then
                        _lastClickedName = .Name
                        .SelectAll()                                                                                        '内容選択
                    End If

                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    '選択状態の初期化
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFurigana.KeyDown, txtBirthday1.KeyDown, txtBirthday2.KeyDown, txtSubmitDate.KeyDown
        ' Shared key handling from basKeyBoardEvents; text boxes pass True, and the combo boxes
        ' pass False in comboBox_KeyDown.
        Call basKeyBoardEvents.ControlKeyDown(e, True)
    End Sub

    'キー入力チェック
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFurigana.KeyPress, txtBirthday1.KeyPress, txtBirthday2.KeyPress, txtSubmitDate.KeyPress
        Dim txt As System.Windows.Forms.TextBox

        Try
            txt = CType(sender, System.Windows.Forms.TextBox)

            With txt
                ' Every box except the furigana lets through only 0 to 9 (Chr(48) to Chr(57)) and
                ' Backspace (Chr(8)); any other key is marked handled and dropped. For example,
                ' typing "/" in txtBirthday1 is discarded, so dates are typed as digits and
                ' converted on leave.
                If .Name <> txtFurigana.Name Then                           'フリガナ以外の場合、入力可能キー入力制限(Backspace,半角数字)
                    If (e.KeyChar < Chr(48) OrElse Chr(57) < e.KeyChar) Then
                        If e.KeyChar <> Chr(8) Then e.Handled = True
                    End If
                End If
            End With

            ' Enter and Esc are swallowed in every box, the furigana included.
            If (e.KeyChar = Chr(13)) OrElse (e.KeyChar = Chr(27)) Then      'Enter、Escキーは使用不可とする
                e.Handled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    'テキストボックスからフォーカスが離れた場合
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday1.Leave, txtSubmitDate.Leave, txtBirthday2.Leave
        Dim txt As System.Windows.Forms.TextBox

        Try
            txt = CType(sender, System.Windows.Forms.TextBox)

            With txt
                ' An empty box is accepted and means no date. Otherwise mdlInputDate.ChangeJpDate
                ' rewrites the text, and an empty result restores the text saved on Enter.
                If Len(.Text) <= 0 Then Exit Sub

                .Text = mdlInputDate.ChangeJpDate(.Text)

                If Len(.Text) <= 0 Then                             '値が無い場合
                    .Text = sOldDate
                Else                                                'データが取得出来た場合
                    If .Name = txtSubmitDate.Name Then
                        ' Keeps the printed-date example in step with an accepted submit date.
                        Call mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                    End If
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    'テキストボックスの値が変更された時に編集が行われたことにする
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFurigana.TextChanged, txtBirthday1.TextChanged, txtBirthday2.TextChanged, txtSubmitDate.TextChanged
        ' Marks unsaved changes for every text change made after the Load handler finishes.
        If Not bLoad Then bEdit = True                          '編集済
    End Sub

    'コンボボックスにフォーカスが移った時
    Private Sub comboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName1.Enter, cboName2.Enter
        Dim cbo As System.Windows.Forms.ComboBox

        Try
            cbo = CType(sender, System.Windows.Forms.ComboBox)
            ' The name combos use DropDown style and accept typed names, so they switch the IME to
            ' hiragana; the text is then selected.
            With cbo
                If .Name = cboName1.Name Or .Name = cboName2.Name Then
                    .ImeMode = ImeMode.Hiragana                 '日本語入力モード
                Else
                    .ImeMode = ImeMode.Disable                  'その他のテキストボックス
                End If
                .SelectAll()
            End With
        Catch ex As Exception

        End Try
    End Sub

    'コンボボックスの項目を選択された時
    Private Sub comboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboName1.SelectedIndexChanged, cboName2.SelectedIndexChanged, cboPrtShinseiDate.SelectedIndexChanged, cboKubun.SelectedIndexChanged, cboShikakuCode.SelectedIndexChanged, cboGyosyuCode.SelectedIndexChanged
        Dim cbo As System.Windows.Forms.ComboBox

        Try
            cbo = CType(sender, System.Windows.Forms.ComboBox)
            With cbo
                Select Case .Name
                    Case cboPrtShinseiDate.Name     '印刷時の申請日行数
                        ' The print-row combo refreshes the example label and saves that setting
                        ' at once through mdlPrtSubmitDate, separately from bEdit and the page
                        ' data.
                        Call mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                        Call mdlPrtSubmitDate.SavePrtSubmitDate(cboPrtShinseiDate)

                    ' The code combos only mark the data edited, and only for changes outside load
                    ' and page display.
                    Case cboKubun.Name, cboShikakuCode.Name, cboGyosyuCode.Name
                        If Not bLoad And Not bShow Then bEdit = True            '編集済

                    Case Else
                        If Not bLoad And Not bShow Then
                            ' Picking a staff name copies that person's birthday into the matching
                            ' birthday box, or clears the box if none was parsed. For the first
                            ' name only, it also copies the first two characters of the furigana,
                            ' for example "アイウ" gives "アイ". SelectedIndex indexes GijutsushaRec
                            ' directly because the items were added in array order. An index of -1
                            ' raises an exception that the empty Catch absorbs, so nothing is
                            ' filled.
                            With GijutsushaRec(cbo.SelectedIndex)
                                Select Case cbo.Name
                                    Case cboName1.Name
                                        If .dBirthday <> Nothing Then
                                            txtBirthday1.Text = mdlInputDate.ChangeJpDate(CStr(.dBirthday))
                                        Else
                                            txtBirthday1.Text = ""
                                        End If
                                        txtFurigana.Text = Strings.Left(.sFurigana, 2)
                                    Case cboName2.Name
                                        If .dBirthday <> Nothing Then
                                            txtBirthday2.Text = mdlInputDate.ChangeJpDate(CStr(.dBirthday))
                                        Else
                                            txtBirthday2.Text = ""
                                        End If
                                End Select
                            End With
                            bEdit = True                                        '編集済
                        End If
                End Select
            End With
        Catch ex As Exception

        End Try
    End Sub

    'コンボボックスのキーを押された時
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboName1.KeyDown, cboName2.KeyDown, cboPrtShinseiDate.KeyDown, cboKubun.KeyDown, cboShikakuCode.KeyDown, cboGyosyuCode.KeyDown
        Call basKeyBoardEvents.ControlKeyDown(e, False)
    End Sub

    'コンボボックスのキーを押された時
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboName1.KeyPress, cboName2.KeyPress, cboPrtShinseiDate.KeyPress, cboKubun.KeyPress, cboShikakuCode.KeyPress, cboGyosyuCode.KeyPress
        'EnterキーとEscapeキーを無効化(ビープ音も消す)
        If (e.KeyChar = Chr(13)) OrElse (e.KeyChar = Chr(27)) Then
            e.Handled = True
        End If
    End Sub

    'コントロール操作

    '「申請者情報入力」ボタンのクリック
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        Call mdlInputShinseisha.InputShinseishaData(CustID, Name, 19)
    End Sub

    'ファイル「閉じる」メニュー
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    'ファイル「上書き保存」メニュー
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        Call SaveData()
    End Sub

    'ファイル「印刷」メニュー
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' Yes saves first and stops if the save fails. No continues to printing with the edits
        ' still unsaved. Cancel stops.
        If bEdit Then                                                           '編集済の場合
            Select Case MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes                             'はい
                    If Not SaveData() Then Exit Sub                             '保存処理
                Case System.Windows.Forms.DialogResult.Cancel                   'キャンセル
                    Exit Sub
            End Select
        End If

        ' PrintRootForm and PrintCustID are set before every call. The print and preview calls
        ' differ only in their first argument.
        mdlPrintPreview.PrintRootForm = Me                                      '共通レポート設定(印刷元のフォームを渡す)
        mdlPrintPreview.PrintCustID = CustID
        Call mdlPrintPreview.PrintPreview(True, "*実務経験による主任技術者の届出書*", "*実務経験による主任技術者の届出書*", False)     '印刷プレビューをする
    End Sub

    'ファイル「印刷プレビュー」メニュー
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' Same save prompt as printing: Yes saves and stops on failure, No previews without
        ' saving, Cancel stops.
        If bEdit Then                                                           '編集済の場合
            Select Case MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes                             'はい
                    If Not SaveData() Then Exit Sub                             '保存処理
                Case System.Windows.Forms.DialogResult.Cancel                   'キャンセル
                    Exit Sub
            End Select
        End If

        mdlPrintPreview.PrintRootForm = Me                                      '共通レポート設定(印刷元のフォームを渡す)
        mdlPrintPreview.PrintCustID = CustID
        Call mdlPrintPreview.PrintPreview(False, "*実務経験による主任技術者の届出書*", "*実務経験による主任技術者の届出書*", False)    '印刷プレビューをする
    End Sub

    'ページ編集「ページ挿入」メニュー
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditInsertPage.Click, tlbBtnInsertPage.Click
        Call InsertPage()
    End Sub

    'ページを挿入する
    Private Sub InsertPage()
        ' Inserts a blank page before the page on screen and keeps showing the original page,
        ' which moves one place later. Example: with 3 pages on page 2, the count becomes 4, the
        ' loop copies element 2 to 3 and element 1 to 2, element 1 is cleared, and CurrentPage
        ' becomes 3, so the blank page is page 2. No redisplay is needed because the controls
        ' still hold the page now at CurrentPage.
        Dim No As Integer
        Dim PageDataDef As JitsumuSyuninPageDataRec

        PageDataDef = New JitsumuSyuninPageDataRec

        Try
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Only on page 1 are the on-screen values copied into the array before shifting. On
            ' other pages the controls keep their values, and the next navigation or save copies
            ' them into the page's new slot.
            If CurrentPage = 1 Then
                Call SaveCurrentPageData()                                      '現在表示中のページのデータを記憶
            End If

            CurrentMaxPage += 1                                                 'ページ数を増やす

            ' The upper bound becomes CurrentMaxPage, one slot more than the live pages need.
            ReDim Preserve JitsumuSyuninPageData(CurrentMaxPage)                'ページデータエリアを拡張

            For No = CurrentMaxPage - 1 To CurrentPage Step -1
                JitsumuSyuninPageData(No) = JitsumuSyuninPageData(No - 1)
            Next No

            JitsumuSyuninPageData(CurrentPage - 1) = PageDataDef                '新たに追加されたページ配列を初期化
            CurrentPage += 1                                                    '表示するページをもとの表示ページの次のページにする

            Call SetViewFuncStatus()                                            'ページ設定状況に応じた表示系各メニューの表示状態を設定
            Call SetPageEditFuncStatus()
            bEdit = True                                                        '編集済の印をつける
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    'ページ編集「ページ追加」メニュー
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditAddPage.Click, tlbBtnAddPage.Click
        Call AddPage()
    End Sub

    'ページを追加する
    Private Sub AddPage()
        ' Appends a blank page after the last one. CurrentPage and the controls do not change, so
        ' the new page is reached by navigating.
        Try
            Dim PageDataDef As JitsumuSyuninPageDataRec
            PageDataDef = New JitsumuSyuninPageDataRec

            If CurrentMaxPage >= DefMaxPage Then                                                'もう、それ以上ページを追加できない場合
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            CurrentMaxPage += 1                                                                 'ページ数を増やす

            ReDim Preserve JitsumuSyuninPageData(CurrentMaxPage)                                'ページデータエリアを拡張

            JitsumuSyuninPageData(CurrentMaxPage - 1) = PageDataDef                             '新たに追加されたページ配列を初期化

            Call SetViewFuncStatus()                                                            'ページ設定状況に応じた表示系各メニューの表示状態を設定
            Call SetPageEditFuncStatus()                                                        'ページ設定状況に応じた、ページ操作系各メニューの表示状態を設定
            bEdit = True                                                                        '編集済

            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    'ページ編集「ページ削除」メニュー
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPEditDeletePage.Click, tlbBtnDeletePage.Click
        Call DeletePage()
    End Sub

    'ページを削除する
    Private Sub DeletePage()
        ' Removes the page on screen after confirmation and shifts later pages down one place.
        ' Example: deleting page 1 of 3 copies element 1 to 0 and element 2 to 1. Deleting page 3
        ' of 3 copies nothing; the count drops to 2 and CurrentPage is clamped to 2. Edits on the
        ' deleted page are discarded, and the page that becomes current is redisplayed.
        Dim No As Integer

        Try
            ' At least one page always remains; with one page, SetPageEditFuncStatus also disables
            ' the delete command.
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show("" & CStr(CurrentPage) & "ページ目を削除します。よろしいですか？　", "ページ削除", _
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then Exit Sub

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            For No = CurrentPage To CurrentMaxPage - 1
                JitsumuSyuninPageData(No - 1) = JitsumuSyuninPageData(No)       '後ろに居るページデータを一つ前のページにコピー
            Next No
            ' Shrinks before the count drops, so the upper bound ends equal to the new
            ' CurrentMaxPage.
            ReDim Preserve JitsumuSyuninPageData(CurrentMaxPage - 1)
            CurrentMaxPage -= 1
            ' 表示しているページ番号が総ページ数を超えている場合は最後のページを表示
            If CurrentPage > CurrentMaxPage Then
                CurrentPage = CurrentMaxPage
            End If

            Call SetViewFuncStatus()                                                '表示系メニューの状態をセット
            Call SetPageEditFuncStatus()                                            'ページ設定状況に応じた、ページ操作系各メニューの表示状態を設定
            Call ShowCurrentPageData()                                              '現在表示中のページのデータを表示
            bEdit = True                                                            '編集済の印

            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    'ページ表示「先頭ページ」へメニュー
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTopPage.Click, tlbBtnViewTopPage.Click
        Call ChangePage(ViewTop)
    End Sub

    'ページ表示「前のページ」へメニュー
    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPrevPage.Click, tlbBtnViewPrevPage.Click
        Call ChangePage(ViewPrev)
    End Sub

    'ページ表示「次のページ」へメニュー
    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNextPage.Click, tlbBtnViewNextPage.Click
        Call ChangePage(ViewNext)
    End Sub

    'ページ表示「最終ページへ」メニュー
    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLastPage.Click, tlbBtnViewLastPage.Click
        Call ChangePage(ViewLast)
    End Sub

    'ページデータの表示を変える
    Private Sub ChangePage(ByVal iViewMode As Integer)
        Try
            ' Copies the controls into the page being left before CurrentPage changes, then shows
            ' the new page. Prev and Next are clamped: Prev on page 1 yields 0, which is reset to
            ' 1, and the same page is shown again. The page edit states stay as they are because
            ' the page count does not change.
            Call SaveCurrentPageData()      '現在表示中のページのデータを記憶

            '処理に応じたページを表示するように変更する
            Select Case iViewMode           'モードに応じて

                Case ViewTop                '先頭ページ
                    CurrentPage = 1

                Case ViewPrev               '前のページ
                    CurrentPage -= 1
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If

                Case ViewNext               '次のページ
                    CurrentPage += 1
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If

                Case ViewLast               '最終ページ
                    CurrentPage = CurrentMaxPage

            End Select

            Call SetViewFuncStatus()        'ページ設定状況に応じた表示系各メニューの表示状態を設定

            Call ShowCurrentPageData()      '現在表示中のページのデータを表示
        Catch ex As Exception

        End Try
    End Sub

    'ページ設定状況に応じた表示状態を設定する
    Private Sub SetViewFuncStatus()

        Dim CaptionStr As String

        ' Rebuilds lblTitle and the navigation menu and toolbar states from CurrentPage and
        ' CurrentMaxPage. Call it after any change to either value.
        Try
            With lblTitle

                'フォームのタイトルを変える
                If CurrentMaxPage <= 1 Then
                    .Text = sDlgTitle                                                       '通常のフォームタイトルを表示
                Else
                    ' With several pages the title shows the position; for example, page 2 of 3
                    ' gives sDlgTitle followed by "（2ページ/3ページ）".
                    CaptionStr = sDlgTitle & "（" & CStr(CurrentPage) & "ページ/" & CStr(CurrentMaxPage) & "ページ）"
                    .Text = CaptionStr                                                      '通常のフォームタイトル+ページ数を表示
                End If

                'フォームサイズ変更によるフォームの中央寄せ
                If pnlSheet.Width > .Width Then
                    ' The title is centred across the sheet, or placed at 20 when it is wider than
                    ' the sheet. Its backing panel is offset 5 pixels right and down as a shadow.
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                .Top = 25

                'フォームタイトルの影と本体の位置取り
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            'ページ表示関連のメニューの表示状態を設定
            mnuView.Enabled = True

            ' With a single page the whole View menu is disabled rather than its items, so those
            ' items keep their earlier states; mnuView is re-enabled at the start of each call. On
            ' page 1 of several, Top and Prev are off and Next and Last are on. Past page 1, Top
            ' and Prev are on, and Next and Last are on only while a later page exists.
            If CurrentPage <= 1 Then                                    '先頭ページを表示中の場合
                tlbBtnViewTopPage.Enabled = False
                tlbBtnViewPrevPage.Enabled = False

                If CurrentMaxPage > 1 Then                              '更に後続のページが存在する場合
                    mnuViewTopPage.Enabled = False
                    mnuViewPrevPage.Enabled = False

                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else                                                    '後続のページが存在しない場合
                    mnuView.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            Else                                                        '後続のページを表示中の場合
                mnuViewTopPage.Enabled = True
                tlbBtnViewTopPage.Enabled = True
                mnuViewPrevPage.Enabled = True
                tlbBtnViewPrevPage.Enabled = True

                If CurrentPage < CurrentMaxPage Then                    '後続のページが存在する場合
                    mnuViewNextPage.Enabled = True
                    tlbBtnViewNextPage.Enabled = True
                    mnuViewLastPage.Enabled = True
                    tlbBtnViewLastPage.Enabled = True
                Else                                                    '後続のページが存在しない場合
                    mnuViewNextPage.Enabled = False
                    tlbBtnViewNextPage.Enabled = False
                    mnuViewLastPage.Enabled = False
                    tlbBtnViewLastPage.Enabled = False
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    'ページ設定状況に応じた、ページ操作系各メニューの表示状態を設定する
    Private Sub SetPageEditFuncStatus()
        Try
            ' One page: insert and add on, delete off. Several pages below 9999: all on. At 9999:
            ' insert and add off, delete on. Call it after any change to CurrentMaxPage.
            If CurrentMaxPage <= 1 Then
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = False              '削除はできない設定に
                tlbBtnDeletePage.Enabled = False
            Else
                If CurrentMaxPage < DefMaxPage Then             '登録可能最大ページ数に達していない場合
                    mnuPEditInsertPage.Enabled = True
                    tlbBtnInsertPage.Enabled = True
                    mnuPEditAddPage.Enabled = True
                    tlbBtnAddPage.Enabled = True
                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                Else                                            '登録ページ数最大に達した場合
                    mnuPEditInsertPage.Enabled = False
                    tlbBtnInsertPage.Enabled = False
                    mnuPEditAddPage.Enabled = False
                    tlbBtnAddPage.Enabled = False
                    mnuPEditDeletePage.Enabled = True
                    tlbBtnDeletePage.Enabled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    'メニューバーの初期化
    Private Sub InitMnu()
        Try
            ' Each menu item gets the image with the same key as its toolbar button in InitTlb.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")

                mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
                mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")

                mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
            End With
        Catch ex As Exception

        End Try
    End Sub

    'ツールバーの初期化
    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")

                tlbBtnViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
                tlbBtnViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
                tlbBtnViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
                tlbBtnViewLastPage.Image = .Images("IDM_MNUVIEWLAST")

                tlbBtnInsertPage.Image = .Images("IDM_MNUINSPAGE")
                tlbBtnAddPage.Image = .Images("IDM_MNUINSADDPAGE")
                tlbBtnDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
            End With
        Catch ex As Exception

        End Try
    End Sub

    Sub InitCboPost()
        ' On Error Resume Next skips any failing statement and carries on with the next, so a
        ' failure while filling one combo does not stop the others. On Error GoTo 0 switches this
        ' off at the end.
        On Error Resume Next

        Dim i As Integer

        '届出区分コンボ
        With cboKubun
            ' Fixed list: index 0 is the blank item and 1 to 3 are the three categories. iKubun
            ' stores this index, so the order of these Add calls decides how stored values are
            ' read back.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .MaxDropDownItems = 4
            .Items.Add("")
            .Items.Add("1.変更")
            .Items.Add("2.追加")
            .Items.Add("3.削除")
        End With

        '有資格区分コードコンボ
        With cboShikakuCode
            ' DropDownList allows only listed values. The page stores the item text, and
            ' ShowCurrentPageData puts it back through Text, which selects the matching item.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .MaxDropDownItems = 2
            .Items.Add("")
            .Items.Add("01")
            .Items.Add("02")
        End With

        '業種コードコンボ
        With cboGyosyuCode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .MaxDropDownItems = 8
            .Items.Add("")
            ' Thirty items: a blank, then 1 to 29, each formatted through mdlInputDate.Format with
            ' the "00" pattern.
            For i = 1 To 29
                .Items.Add(mdlInputDate.Format(i, "00"))
            Next i
        End With

        '工事経歴書の「氏名」コンボ
        cboName1.DropDownStyle = ComboBoxStyle.DropDown              'プルダウンの設定
        cboName2.DropDownStyle = ComboBoxStyle.DropDown              'プルダウンの設定
        cboName1.MaxDropDownItems = 8
        cboName2.MaxDropDownItems = 8

        'コンボボックスのデータを取得
        Call LoadShokuinRecData()

        cboName1.Items.Clear()
        cboName2.Items.Clear()

        ' Items are added in GijutsushaRec order, stopping at Length - 2 because the array keeps
        ' one slot beyond its filled entries. Item i therefore matches GijutsushaRec(i); for
        ' example, 3 qualifying staff give a length of 4 and items 0 to 2.
        For i = 0 To GijutsushaRec.Length - 2
            cboName1.Items.Add(GijutsushaRec(i).sName)
            cboName2.Items.Add(GijutsushaRec(i).sName)
        Next i

        On Error GoTo 0

    End Sub

    '各パネルの初期化
    Private Sub InitPnlSheet()
        ' Uses the same placement rules as the Resize handler and runs once during load, while
        ' bLoad blocks Resize. It also sizes the shadow to the sheet, which Resize does not.
        pnlBase.AutoScroll = False

        ' シートを中央に配置
        With pnlSheet
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If

            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If

            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If

            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
        End With

        ' 影を配置
        pnlShadow.Size = pnlSheet.Size
        pnlShadow.Left = pnlSheet.Left + 10
        pnlShadow.Top = pnlSheet.Top + 10

        'フォームのタイトルを設定する
        With lblTitle
            ' Shows sDlgTitle, so the Load handler must capture the caption before calling this.
            .Text = sDlgTitle
            'フォームサイズ変更によるフォームの中央寄せ
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If

            .Top = 25

            'フォームタイトルの影と本体の位置取り
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub

    '現在のページデータを表示する
    Private Sub ShowCurrentPageData()
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Fills the controls from the element at CurrentPage - 1 with bShow set, so the combo
            ' handler does not treat the fills as user choices. Unset dates (Nothing) become empty
            ' text. bShow is cleared on both paths, so an exception cannot leave it set.
            bShow = True

            ' An iKubun outside 0 to 3 makes the SelectedIndex assignment throw, and the Catch
            ' then leaves the remaining controls unfilled.
            With JitsumuSyuninPageData(CurrentPage - 1)
                '届出日付を表示する
                If .dSubmitDate <> Nothing Then
                    txtSubmitDate.Text = mdlInputDate.ChangeJpDate(CStr(.dSubmitDate))
                Else
                    txtSubmitDate.Text = ""
                End If

                '届出区分を表示する
                cboKubun.SelectedIndex = .iKubun

                'フリガナを表示する
                txtFurigana.Text = .sFurigana

                '氏名１～生年月日１までを表示する
                cboName1.Text = .sName1
                cboShikakuCode.Text = .sShikakuCode         '有資格区分コード
                cboGyosyuCode.Text = .sGyosyuCode           '業種コード

                '生年月日
                If .dBirthday1 <> Nothing Then
                    txtBirthday1.Text = mdlInputDate.ChangeJpDate(CStr(.dBirthday1))
                Else
                    txtBirthday1.Text = ""
                End If

                '氏名２～生年月日２までを表示する
                cboName2.Text = .sName2

                '生年月日
                If .dBirthday2 <> Nothing Then
                    txtBirthday2.Text = mdlInputDate.ChangeJpDate(CStr(.dBirthday2))
                Else
                    txtBirthday2.Text = ""
                End If

            End With
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '現在表示しているページのデータを記憶する
    Private Sub SaveCurrentPageData()
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Reverse of ShowCurrentPageData: copies the controls into the element at CurrentPage
            ' - 1. Date text that IsDate2 rejects is stored as Nothing, which saving turns into
            ' NULL.
            With JitsumuSyuninPageData(CurrentPage - 1)
                '届出年月日を記録する
                If IsDate2(txtSubmitDate.Text) = True Then
                    .dSubmitDate = CDate2(txtSubmitDate.Text)
                Else
                    .dSubmitDate = Nothing
                End If

                '届出区分を記録する
                .iKubun = cboKubun.SelectedIndex

                'フリガナを記録する
                .sFurigana = txtFurigana.Text

                '氏名１～生年月日１までを記録する
                .sName1 = cboName1.Text
                .sShikakuCode = cboShikakuCode.Text
                .sGyosyuCode = cboGyosyuCode.Text
                If IsDate2(txtBirthday1.Text) = True Then
                    .dBirthday1 = CDate2(txtBirthday1.Text)
                Else
                    .dBirthday1 = Nothing
                End If

                '氏名２～生年月日２までを記録する
                .sName2 = cboName2.Text
                If IsDate2(txtBirthday2.Text) = True Then
                    .dBirthday2 = CDate2(txtBirthday2.Text)
                Else
                    .dBirthday2 = Nothing
                End If
            End With
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '実務経験による主任技術者の届出書のデータを保存する
    'Return Value ： True=成功、False=失敗
    Private Function SaveJitsumuSyuninDataMain() As Boolean

        ' Writes all pages in one transaction. It locks the database file, opens it, and selects
        ' the active rows ordered by page and vno. It marks each of those rows disabled, then
        ' overwrites them in order with the pages and appends rows when pages outnumber them. Rows
        ' beyond the page count stay disabled. Example: 2 stored rows and 4 pages reuse both rows
        ' for pages 1 and 2 and add rows for pages 3 and 4.
        Dim No As Integer
        Dim iRecIndex As Integer
        Dim iRetryChoice As System.Windows.Forms.DialogResult
        Dim RecCount As Integer
        Dim DefRecFlag As Boolean
        Dim myRs As ADODB.Recordset
        Dim DataFileID As Double           '固有のデータファイルID
        Dim lngLastLockedID As Long
        Dim strSQL As String
        Dim bInTrans As Boolean

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' LockPrefCustomMDB returns a positive value on success. Otherwise the user can retry
            ' until it succeeds, or cancel, which unlocks and returns False.
            lngLastLockedID = LockPrefCustomMDB()
            If lngLastLockedID <= 0 Then
                Do
                    iRetryChoice = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If iRetryChoice <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    lngLastLockedID = LockPrefCustomMDB()
                Loop Until lngLastLockedID > 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            myRs = New ADODB.Recordset

            '固有のデータファイルIDを取得
            DataFileID = GetDataFileID()

            ' Only UseID 1 or 2 is handled; any other value closes, unlocks and returns False
            ' before the transaction starts.
            If (UseID = 1) Or (UseID = 2) Then
                strSQL = "SELECT * FROM " & tblName_JITSUMUSYUNIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"
                myRs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' bInTrans tells the Catch whether a rollback is needed. It is set right after
            ' BeginTrans and cleared right after CommitTrans.
            CNPrefCustom.BeginTrans()
            bInTrans = True
            RecCount = 0
            DefRecFlag = False                  '既存のデータがあった場合の処理

            '対象のレコードを削除し、削除フラグを立てる
            If Not myRs.BOF And Not myRs.EOF Then
                myRs.MoveFirst()
                Do Until myRs.EOF
                    RecCount = RecCount + 1
                    myRs.Update("disabled", 1)
                    myRs.MoveNext()
                Loop
                myRs.MoveFirst()
            End If

            '以下、既存のデータがない場合の処理
            If RecCount = 0 Then
                DefRecFlag = True
            End If

            If DefRecFlag = True OrElse (Not myRs.BOF And Not myRs.EOF) Then

                If DefRecFlag = False Then myRs.MoveFirst()

                ' Writes one row per page in page order, with page = No + 1. iRecIndex is never
                ' assigned in this function, so it stays 0 and vno is always written as 1.
                For No = 0 To (CurrentMaxPage - 1)
                    If DefRecFlag = True Then                           '既定のデータを設定する場合
                        myRs.AddNew()
                    End If

                    ' Setting disabled back to 0 undoes the marking above for each row that is
                    ' kept, and it also applies to new rows.
                    myRs.Update("disabled", 0)                      '削除フラグを倒す
                    myRs.Update("CustomerID", CustID)               '顧客IDを設定する
                    ' UseID picks which pair of ID columns receives the data file ID: DataFileID
                    ' and DataFileIDStr for 1, the _KY pair for 2.
                    If UseID = 1 Then                               'プロパティのデータを元に、IDの管理種別に合わせて必要なIDを書き込む
                        myRs.Update("DataFileID", DataFileID)
                        myRs.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        myRs.Update("DataFileID_KY", DataFileID)
                        myRs.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    myRs.Update("page", No + 1)             'ページ値を書き込む
                    myRs.Update("vno", iRecIndex + 1)       'ページ内No値を書き込む

                    With JitsumuSyuninPageData(No)
                        ' A date equal to Nothing is written as NULL, and so is any date that
                        ' IsDate2 rejects; every other date is written as is. The two birthdays
                        ' below follow the same rule.
                        If IsDate2(.dSubmitDate) = True Then
                            If .dSubmitDate = Nothing Then
                                myRs.Update(tFld_SubmitDate, System.DBNull.Value)
                            Else
                                myRs.Update(tFld_SubmitDate, .dSubmitDate)
                            End If
                        Else
                            myRs.Update(tFld_SubmitDate, System.DBNull.Value)
                        End If

                        ' iKubun is written as text; LoadJitsumuSyuninDataMain turns it back into
                        ' a number with CInt.
                        UpdateData(myRs, tFld_Kubun, CStr(.iKubun))          '届出区分ＩＤ
                        UpdateData(myRs, tFld_Furigana, .sFurigana)                     'フリガナ
                        UpdateData(myRs, tFld_Name1, .sName1)

                        If IsDate2(.dBirthday1) = True Then
                            If .dBirthday1 = Nothing Then
                                myRs.Update(tFld_Birthday1, System.DBNull.Value)
                            Else
                                myRs.Update(tFld_Birthday1, .dBirthday1)
                            End If
                        Else
                            myRs.Update(tFld_Birthday1, System.DBNull.Value)
                        End If
                        UpdateData(myRs, tFld_ShikakuCode, .sShikakuCode)          '有資格区分コードＩＤ
                        UpdateData(myRs, tFld_GyosyuCode, .sGyosyuCode)          '業種コードＩＤ
                        UpdateData(myRs, tFld_Name2, .sName2)

                        If IsDate2(.dBirthday2) = True Then
                            If .dBirthday2 = Nothing Then
                                myRs.Update(tFld_Birthday2, System.DBNull.Value)
                            Else
                                myRs.Update(tFld_Birthday2, .dBirthday2)
                            End If
                        Else
                            myRs.Update(tFld_Birthday2, System.DBNull.Value)
                        End If
                    End With
                    ' Every written row gets the current time in RecordUpdate. InetCheckDate is
                    ' cleared only on rows created through AddNew.
                    myRs.Update("RecordUpdate", Now)  '更新日時
                    If DefRecFlag = True Then
                        myRs.Update("InetCheckDate", System.DBNull.Value)
                    End If

                    myRs.MoveNext()
                    ' Once the last stored row has been written (No + iRecIndex = RecCount - 1
                    ' with one row per page), later pages switch to appending. Example: RecCount 2
                    ' switches after No = 1, so pages 3 onward get new rows.
                    If (No * JitsumuSyuninPageRow + iRecIndex = RecCount - 1) Then
                        DefRecFlag = True           '既定のデータを設定する場合
                    End If
                Next No
            End If

            ' The commit happens only after every page is written. A failure before it rolls
            ' everything back, the disabled marks included.
            myRs.Close()
            CNPrefCustom.CommitTrans()
            bInTrans = False
            CloseDBPrefCustom()         'データベースを閉じる
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True
        Catch ex As Exception
            ' The database is closed and the lock released on this failure path as well as on
            ' success.
            If bInTrans Then CNPrefCustom.RollbackTrans()
            CloseDBPrefCustom()         'データベースを閉じる
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    'データを保存する
    'Return Value ： True=成功、False=失敗
    Private Function SaveData() As Boolean
        ' Copies the on-screen page into the array first, so the current page's typing is
        ' included. Only a successful write clears bEdit and calls SaveRegFlag. A failure shows a
        ' warning, leaves bEdit set and returns False, so the close, print and preview callers can
        ' stop.
        Dim bRet As Boolean

        bRet = True

        Call SaveCurrentPageData()      '現在表示中のページのデータを記憶

        'データの保存
        If Not (SaveJitsumuSyuninDataMain()) Then
            MessageBox.Show("届出日を保存できませんでした。　", "データ保存", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bRet = False
        End If

        '正常に保存できていれば
        If bRet = True Then
            bEdit = False               '未編集に戻す
            SaveRegFlag()               '登録フラグを記録する
        End If

        Return (bRet)
    End Function

    'データの取り込み(メインメニューから)
    'Return Value ： True=成功、False=失敗
    Private Function LoadJitsumuSyuninDataMain() As Boolean
        ' Reads the active rows, ordered by page and vno, into the page array through a read-only
        ' cursor, with the same lock, retry and UseID rules as saving. The stored page column is
        ' not read: rows fill the pages in query order, one row per page.
        Dim No As Integer
        Dim iRecIndex As Integer
        Dim iRetryChoice As System.Windows.Forms.DialogResult
        Dim RecCount As Integer
        Dim myRs As ADODB.Recordset
        Dim DataFileID As Double          '固有のデータファイルID
        Dim lngLastLockedID As Long
        Dim strSQL As String

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            lngLastLockedID = LockPrefCustomMDB()
            If lngLastLockedID <= 0 Then
                Do
                    iRetryChoice = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If iRetryChoice <> System.Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    lngLastLockedID = LockPrefCustomMDB()
                Loop Until lngLastLockedID > 0
            End If

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            myRs = New ADODB.Recordset

            '固有のデータファイルIDを取得
            DataFileID = GetDataFileID()

            If (UseID = 1) Or (UseID = 2) Then
                strSQL = "SELECT * FROM " & tblName_JITSUMUSYUNIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"
                myRs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' Rows are counted first so the array can be grown before it is filled.
            RecCount = 0
            '該当するデータが何件あるか確認する
            If Not myRs.BOF And Not myRs.EOF Then
                myRs.MoveFirst()
                Do Until myRs.EOF
                    RecCount = RecCount + 1
                    myRs.MoveNext()
                Loop
                myRs.MoveFirst()
            End If

            ' 保存されている件数が現在のページ数*1行よりも大きい場合は
            ' 必要なバッファを確保する
            If RecCount > CurrentMaxPage * JitsumuSyuninPageRow Then
                ' Page count = rows divided by rows per page, rounded up; for example, 3 rows at
                ' one row per page give 3 pages and an upper bound of 3. With no rows, the single
                ' blank page from the Load handler stays.
                If RecCount Mod JitsumuSyuninPageRow = 0 Then
                    CurrentMaxPage = RecCount \ JitsumuSyuninPageRow
                Else
                    CurrentMaxPage = RecCount \ JitsumuSyuninPageRow + 1
                End If
                ReDim Preserve JitsumuSyuninPageData(CurrentMaxPage)
            End If

            If Not myRs.BOF And Not myRs.EOF Then
                myRs.MoveFirst()
                No = 0
                Do Until myRs.EOF
                    ' After the growth above CurrentMaxPage is at least the row count, so every
                    ' row finds a page; this check only guards the array index.
                    If No > CurrentMaxPage - 1 Then Exit Do

                    With JitsumuSyuninPageData(No)
                        ' A NULL or unparsable date leaves the field at its default Nothing, which
                        ' shows as empty. iKubun goes through CInt, so text it cannot convert
                        ' throws, and the whole load returns False.
                        If Not IsDBNull(myRs.Fields(tFld_SubmitDate).Value) _
                        AndAlso IsDate2(myRs.Fields(tFld_SubmitDate).Value) = True Then
                            '届出日を取得
                            .dSubmitDate = CDate2(LoadData(myRs, tFld_SubmitDate))
                        End If
                        '届出区分を取得
                        .iKubun = CInt(LoadData(myRs, tFld_Kubun))

                        'フリガナを取得
                        .sFurigana = LoadData(myRs, tFld_Furigana)

                        '名前１を取得
                        .sName1 = LoadData(myRs, tFld_Name1)

                        If Not IsDBNull(myRs.Fields(tFld_Birthday1).Value) _
                        AndAlso IsDate2(myRs.Fields(tFld_Birthday1).Value) = True Then
                            '生年月日を取得
                            .dBirthday1 = CDate2(LoadData(myRs, tFld_Birthday1))
                        End If
                        '有資格区分コードを取得
                        .sShikakuCode = LoadData(myRs, tFld_ShikakuCode)

                        '業種コードを取得
                        .sGyosyuCode = LoadData(myRs, tFld_GyosyuCode)

                        '名前２を取得
                        .sName2 = LoadData(myRs, tFld_Name2)

                        If Not IsDBNull(myRs.Fields(tFld_Birthday2).Value) _
                        AndAlso IsDate2(myRs.Fields(tFld_Birthday2).Value) = True Then
                            '生年月日を取得
                            .dBirthday2 = CDate2(LoadData(myRs, tFld_Birthday2))
                        End If
                    End With

                    ' iRecIndex counts rows within a page and moves on to the next page after
                    ' JitsumuSyuninPageRow rows; with 1, that happens after every row.
                    iRecIndex = iRecIndex + 1
                    If iRecIndex >= JitsumuSyuninPageRow Then
                        No = No + 1
                        iRecIndex = 0
                    End If

                    myRs.MoveNext()
                Loop
            End If

            myRs.Close()
            CloseDBPrefCustom()         'データベースを閉じる
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True
        Catch ex As Exception
            ' The lock is released on failure as well.
            CloseDBPrefCustom()         'データベースを閉じる
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    'コンボ用のデータを取得
    Private Sub LoadShokuinRecData()
        ' Builds the staff candidate list from ShokuinRec. A record qualifies when Bunrui(0) is
        ' "○", Bunrui(9) is not "○", Bunrui(10) is empty, and at least one of Namae(0) and
        ' Namae(1) is not blank.
        Try
            Dim j As Integer
            Dim bFlg As Boolean
            Dim idx As Integer

            Cursor.Current = Cursors.WaitCursor

            j = 0
            bFlg = False

            ' Starts with two slots. The first qualifying record fills slot 0, and each later one
            ' grows the upper bound to j, so with any qualifying record the array ends one slot
            ' longer than the filled entries. InitCboPost relies on this when it stops at Length -
            ' 2.
            ReDim GijutsushaRec(1)

            '工事経歴書の「氏名」とデータをチェック
            For i = 0 To ShokuinRec.Length - 1

                If ShokuinRec(i).Bunrui(0) = "○" AndAlso _
                   ShokuinRec(i).Bunrui(9) <> "○" AndAlso _
                   Len(ShokuinRec(i).Bunrui(10)) <= 0 Then

                    bFlg = True
                End If

                If bFlg = True Then
                    '氏名NoのデータがあればOK
                    If Len(Trim(ShokuinRec(i).Namae(0))) > 0 OrElse _
                       Len(Trim(ShokuinRec(i).Namae(1))) > 0 Then
                        j = j + 1

                        If j > 1 Then ReDim Preserve GijutsushaRec(j)
                        idx = j - 1

                        ' The display name is Namae(0) and Namae(1) joined by a full-width space,
                        ' then trimmed. The furigana is built the same way from Namae(2) and
                        ' Namae(3).
                        GijutsushaRec(idx).sName = Trim(ShokuinRec(i).Namae(0)) & "　" & Trim(ShokuinRec(i).Namae(1))

                        GijutsushaRec(idx).sName = Trim(GijutsushaRec(idx).sName)

                        ' The birthday is set only when Born is not empty and IsDate2 accepts it.
                        ' Otherwise it stays Nothing, and picking this name clears the birthday
                        ' box.
                        If Len(ShokuinRec(i).Born) > 0 Then      '生年月日
                            If IsDate2(ShokuinRec(i).Born) Then
                                GijutsushaRec(idx).dBirthday = CDate2(ShokuinRec(i).Born)
                            End If
                        End If

                        '氏名のフリガナも取得する
                        GijutsushaRec(idx).sFurigana = Trim(ShokuinRec(i).Namae(2)) & "　" & Trim(ShokuinRec(i).Namae(3))

                        GijutsushaRec(idx).sFurigana = Trim(GijutsushaRec(idx).sFurigana)

                    End If

                End If

                ' Reset so each record is tested on its own.
                bFlg = False

            Next

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
