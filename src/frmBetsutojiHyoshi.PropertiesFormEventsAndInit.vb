' Lets the user edit a per-customer record of checkboxes and dates, read from one of two tables
' chosen by IsDaijin, with a screen layout that changes with PrefCode. Callers set CustID,
' IsDaijin and PrefCode through the write-only properties before the form loads. Load then builds
' the menus, toolbar, change-item grid and paper panel, and only after that loads the record and
' the receipt-date print setting. Two shared flags tie the handlers together: bLoad stops edit
' tracking and resize layout while loading, and bEdit marks unsaved changes. While bEdit is set,
' closing, printing and previewing first offer to save through SaveData.
Option Explicit On
Partial Public Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load reads CustID, so it must be set before the form is shown; there is no getter.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' Load reads IsDaijin to pick which table the record is read from, so it must be set before
    ''' the form is shown.
    ''' </summary>
    Public WriteOnly Property SetIsDaijin() As Boolean
        Set(ByVal value As Boolean)
            IsDaijin = value
        End Set
    End Property

    ''' <summary>
    ''' Load and InitPnl compare PrefCode with 13 and 22 to choose labels, the change-item grid and
    ''' whether the receipt-date panel is visible; any other value leaves the grid empty.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(value As Long)
            PrefCode = value
        End Set
    End Property

    Private Sub frmBetsutojiHyoshi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' bLoad stays True until the end of the Try, so the CheckedChanged calls fired while
            ' data is loaded do not set bEdit, and Resize does no layout work.
            bLoad = True    '読込開始
            bEdit = False   '編集フラグ(データなし)

            ' The original caption is kept so InitPnlSheet can show it in lblTitle without the
            ' file-info suffix added on the next line.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()


            ' Order matters here: InitPnl sizes pnlSheet from the change-item and document panels,
            ' and InitPnlSheet then centres pnlSheet using that size.
            InitMnu()       'メニュー初期化
            InitTlb()       'ツールバー初期化
            InitPnl()       'パネル初期化
            InitPnlSheet()  '用紙イメージの初期化


            '受付日の印刷設定を取得
            Call InitCboPrtSubmitDate(Me.cboPrtReceptDate)

            '-------------------------------------------
            '別とじ表紙データを取得
            '-------------------------------------------
            '大臣または知事へのテーブル名の決定
            If IsDaijin = True Then
                'テーブル名を取得
                tblName_BETSUTOJI_HYOSHI = tblName_BETSUTOJI_HYOSHI_DAIJIN
            Else
                'テーブル名を取得
                tblName_BETSUTOJI_HYOSHI = tblName_BETSUTOJI_HYOSHI_CHIJI
            End If

            ' ConvertDate runs on both tables for this customer, whichever one IsDaijin selected,
            ' and the Finally makes sure Dispose runs even if a conversion throws.
            Dim clsTmp As New ConvertErrorDate
            Try
                clsTmp.CustID = CustID
                clsTmp.ConvertDate(tblName_BETSUTOJI_HYOSHI_CHIJI)
                clsTmp.ConvertDate(tblName_BETSUTOJI_HYOSHI_DAIJIN)
            Finally
                clsTmp.Dispose()
            End Try

            ' A failed load only shows a warning and leaves the form open, unlike an exception,
            ' which closes it in the Catch below.
            If LoadBetsutojiHyoshiData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' The combo was set up by InitCboPrtSubmitDate above, before the stored setting is
            ' loaded into it; the example label is refreshed only when that load succeeds.
            Dim ret As Boolean = LoadPrtSubmitDate(Me.cboPrtReceptDate, CustID)
            If ret = True Then
                SetInputSubmitExample(lblPrtReceptDate, Me.txtReceptDate.Text, Me.cboPrtReceptDate.SelectedIndex)
            Else
                MessageBox.Show("受付日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            If PrefCode = 22 Then
                chkShinki.Text = "1．新規(純新規・事業継承・法人成)"
            End If

            ' Slots 1 to 9 of chkShinseiKubun hold the nine checkboxes in display order; slot 0 is
            ' not used. Each checkbox's Tag holds its slot number, which PreviewKeyDown uses to
            ' move focus.
            chkShinseiKubun(1) = chkShinki
            chkShinseiKubun(2) = chkKyokaGaeShinki
            chkShinseiKubun(3) = chkHanTokuShinki
            chkShinseiKubun(4) = chkGyoshuTsuika
            chkShinseiKubun(5) = chkKoshin
            chkShinseiKubun(6) = chkHanToku_Gyoshu
            chkShinseiKubun(7) = chkHanToku_Koshin
            chkShinseiKubun(8) = chkGyoshu_Koshin
            chkShinseiKubun(9) = chkHanToku_Gyoshu_Koshin

            For i As Integer = 1 To 9
                chkShinseiKubun(i).Tag = i
            Next
            ' Focus starts on the first checkbox, and only then is bLoad cleared, so later changes
            ' count as edits.
            chkShinki.Select()
            bLoad = False   '読込終了

        Catch ex As Exception
            ' bLoad is cleared here as well, so Resize still works while the error message is
            ' showing.
            bLoad = False
            ' A partly loaded form is closed without saving, so its defaults never replace the
            ' stored record.
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Yes with a failed SaveData cancels the close so the edits are kept. No closes and discards
    ''' the edits. Cancel keeps the form open. With no edits the form closes without asking.
    ''' </summary>
    Private Sub frmBetsutojiHyoshi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bEdit = True Then
            Dim ans As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = Windows.Forms.DialogResult.Yes Then
                'データ上書き保存
                If SaveData() = False Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                'フォームを閉じない
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Re-centres the paper panel as the window size changes; InitPnlSheet does the same during
    ''' Load, which is why this handler is skipped while bLoad is set. It is also skipped when
    ''' minimised, when pnlBase has no useful size.
    ''' </summary>
    Private Sub frmBetsutojiHyoshi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            If (Me.WindowState = FormWindowState.Minimized) Or bLoad = True Then Exit Sub
            ' AutoScroll is switched off while the panels move and switched back on afterwards, so
            ' scroll offsets do not affect the new positions.
            With Me.pnlBase
                .AutoScroll = False
                'パネルの座標
                With Me.pnlSheet
                    'フォームのサイズに対して用紙パネルが大きい場合は左上座標を20に設定
                    If Me.pnlBase.Width > (.Width + 40) Then
                        'パネルの幅 > 用紙イメージパネル幅 の場合は中央に表示
                        .Left = (Me.pnlBase.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If

                    ' Example: pnlBase 1000 wide and pnlSheet 800 gives 1000 > 840, so Left = 100.
                    ' If the height does not fit, Top is 20 and the next line lowers Left to 92.
                    If Me.pnlBase.Height > (.Height + 40) Then
                        'パネルの高さ > 用紙イメージパネル高さ の場合は中央に表示
                        .Top = (Me.pnlBase.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If

                    ' Each axis that is centred is moved up or left by 8 only when the other axis
                    ' did not fit. When neither fits, both offsets go from 20 to 10.
                    If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                    If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                    ' The shadow panel follows the sheet with a 10-pixel offset; its size is set
                    ' only in InitPnlSheet.
                    Me.pnlShadow.Left = .Left + 10
                    Me.pnlShadow.Top = .Top + 10
                End With
                .AutoScroll = True
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any change to any listed checkbox marks the record as edited, except while bLoad is set
    ''' during Load.
    ''' </summary>
    Private Sub checkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkShinki.CheckedChanged, chkKyokaGaeShinki.CheckedChanged, chkHanTokuShinki.CheckedChanged, _
                chkGyoshuTsuika.CheckedChanged, chkKoshin.CheckedChanged, chkHanToku_Gyoshu.CheckedChanged, _
                chkHanToku_Koshin.CheckedChanged, chkGyoshu_Koshin.CheckedChanged, chkHanToku_Gyoshu_Koshin.CheckedChanged, _
                chkKessan.CheckedChanged, chkShiyonin.CheckedChanged, chkShihainin.CheckedChanged, chkYakuin.CheckedChanged, _
                chkShihon.CheckedChanged, chkOffice.CheckedChanged, chkOffice_Tel.CheckedChanged, chkKokka.CheckedChanged, _
                chkJigyonushi.CheckedChanged, chkOffice_DelGyosyu.CheckedChanged, chkOffice_AddGyosyu.CheckedChanged, _
                chkOffice_Del.CheckedChanged, chkOffice_New.CheckedChanged, chkSyogo.CheckedChanged, chkKekkaku.CheckedChanged, _
                chkSennin.CheckedChanged, chkKeikan.CheckedChanged, chkDoc_Keikan.CheckedChanged, chkDoc_Keikan_Betsu.CheckedChanged, _
                chkDoc_Sennin.CheckedChanged, chkDoc_Kabunushi.CheckedChanged, chkDoc_Shiyonin.CheckedChanged, chkDoc_Jitsumu.CheckedChanged, _
                chkDoc_Shinseisya.CheckedChanged, chkDoc_Shido.CheckedChanged, chkDoc_Kokka.CheckedChanged, chkDoc_Sennin_Syosyo.CheckedChanged, _
                chkDoc_7no2.CheckedChanged, chkDoc_7no2no1.CheckedChanged, chkDoc_7no2no2.CheckedChanged, _
                chkDoc_22no4.CheckedChanged, chkDoc_22no3.CheckedChanged, chkDoc_Tokijiko.CheckedChanged, chkDoc_KanriUtsushi.CheckedChanged, _
                chkDoc_ShikakuUtsushi.CheckedChanged, chkDoc_Mibun.CheckedChanged, chkDoc_MiTouki.CheckedChanged, chkDoc_Nozei.CheckedChanged

        If bLoad = True Then Exit Sub   'ロード中は抜ける
        bEdit = True    'データ変更あり

    End Sub

    ''' <summary>
    ''' The nine checkboxes wrap around under the arrow keys: Up from slot 1 goes to slot 9 and Down
    ''' from slot 9 goes to slot 1. Setting IsInputKey lets the key reach the control as input, and
    ''' this handler then chooses the next focus.
    ''' </summary>
    Private Sub chkShinseiKubun_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
            Handles chkShinki.PreviewKeyDown, chkKyokaGaeShinki.PreviewKeyDown, chkHanTokuShinki.PreviewKeyDown, _
                    chkGyoshuTsuika.PreviewKeyDown, chkKoshin.PreviewKeyDown, chkHanToku_Gyoshu.PreviewKeyDown, _
                    chkHanToku_Koshin.PreviewKeyDown, chkGyoshu_Koshin.PreviewKeyDown, chkHanToku_Gyoshu_Koshin.PreviewKeyDown

        Dim tagNo As Integer

        If e.KeyCode = Windows.Forms.Keys.Up Then
            'カーソルアップ
            e.IsInputKey = True
            ' GetChkTag returns 0 for a bad sender or Tag, and 0 matches neither branch, so focus
            ' stays where it is.
            tagNo = GetChkTag(sender)
            If tagNo >= 2 And tagNo <= 9 Then
                chkShinseiKubun(tagNo - 1).Select()
            ElseIf tagNo = 1 Then
                chkShinseiKubun(9).Select()
            End If

        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            'カーソルダウン
            e.IsInputKey = True
            tagNo = GetChkTag(sender)
            If tagNo >= 1 And tagNo <= 8 Then
                chkShinseiKubun(tagNo + 1).Select()
            ElseIf tagNo = 9 Then
                chkShinseiKubun(1).Select()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the checkbox's Tag as an Integer. Any failure in the cast or the conversion is
    ''' caught and gives 0, which the callers treat as "no slot".
    ''' </summary>
    Private Function GetChkTag(ByVal sender As Object) As Integer

        Dim c As System.Windows.Forms.CheckBox

        Try
            c = DirectCast(sender, CheckBox)
            GetChkTag = CInt(c.Tag)

        Catch ex As Exception
            GetChkTag = 0

        End Try

    End Function

    ''' <summary>
    ''' Clicking a document label toggles the checkbox in chkSyorui whose index is the label's Tag.
    ''' bEdit is set directly here as well as by CheckedChanged. An invalid Tag is caught and
    ''' nothing changes.
    ''' </summary>
    Private Sub lblSyorui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles lblDoc_7no2.Click, lblDoc_7no2no1.Click, lblDoc_7no2no2.Click, _
            lblDoc_Nozei.Click, lblDoc_Tokijiko.Click, lblDoc_Kabunushi.Click, _
            lblDoc_Shiyonin.Click, lblDoc_Shinseisya.Click, lblDoc_Kokka.Click, _
            lblDoc_Shido.Click, lblDoc_Jitsumu.Click, lblDoc_Sennin.Click, _
            lblDoc_Keikan_Betsu.Click, lblDoc_Keikan.Click, lblDoc_Sennin_Syosyo.Click, _
            lblDoc_22no4.Click, lblDoc_22no3.Click

        Try
            Dim lbl As System.Windows.Forms.Label
            lbl = DirectCast(sender, Label)
            chkSyorui(CInt(lbl.Tag)).Checked = Not chkSyorui(CInt(lbl.Tag)).Checked
            bEdit = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles chkHanToku_Gyoshu_Koshin.KeyDown, chkHanToku_Gyoshu.KeyDown, chkGyoshu_Koshin.KeyDown, _
                    chkHanToku_Koshin.KeyDown, chkKoshin.KeyDown, chkHanTokuShinki.KeyDown, _
                    chkGyoshuTsuika.KeyDown, chkKyokaGaeShinki.KeyDown, chkShinki.KeyDown, _
                    chkKessan.KeyDown, chkShiyonin.KeyDown, chkShihainin.KeyDown, _
                    chkYakuin.KeyDown, chkShihon.KeyDown, chkOffice.KeyDown, chkOffice_Del.KeyDown, _
                    chkOffice_AddGyosyu.KeyDown, chkOffice_DelGyosyu.KeyDown, chkJigyonushi.KeyDown, _
                    chkOffice_Tel.KeyDown, chkKokka.KeyDown, chkOffice_New.KeyDown, chkSyogo.KeyDown, _
                    chkSennin.KeyDown, chkKekkaku.KeyDown, chkKeikan.KeyDown, chkDoc_Keikan.KeyDown, _
                    chkDoc_Keikan_Betsu.KeyDown, chkDoc_Sennin.KeyDown, chkDoc_Kabunushi.KeyDown, _
                    chkDoc_Shiyonin.KeyDown, chkDoc_Jitsumu.KeyDown, chkDoc_Shinseisya.KeyDown, _
                    chkDoc_Shido.KeyDown, chkDoc_Kokka.KeyDown, chkDoc_Sennin_Syosyo.KeyDown, chkDoc_7no2.KeyDown, _
                    chkDoc_7no2no1.KeyDown, chkDoc_7no2no2.KeyDown, chkDoc_22no4.KeyDown, _
                    chkDoc_22no3.KeyDown, chkDoc_Tokijiko.KeyDown, chkDoc_KanriUtsushi.KeyDown, chkDoc_ShikakuUtsushi.KeyDown, _
                    chkDoc_Mibun.KeyDown, chkDoc_MiTouki.KeyDown, chkDoc_Nozei.KeyDown

        ' Every listed checkbox sends its KeyDown to the shared EnterKeyDown routine.
        Call EnterKeyDown(e)

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuFileExit.Click, tlbBtnExit.Click

        'フォームを閉じる
        Me.Close()

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuFileSave.Click, tlbBtnSave.Click

        ' The Boolean result is not used here; SaveData's own handling is all the user sees.
        Call SaveData()

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuFilePrint.Click, tlbBtnPrint.Click

        ' Yes saves first and stops if saving fails. No prints the stored data without saving the
        ' edits. Cancel stops. The same logic is used for preview below.
        If bEdit = True Then
            Dim ans As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = Windows.Forms.DialogResult.Yes Then
                'データ上書き保存
                If SaveData() = False Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                'フォームを閉じない
                Exit Sub
            End If
        End If

        ' Both globals are set just before PrintPreview is called; print and preview differ only
        ' in the first argument.
        PrintRootForm = Me
        PrintCustID = CustID
        Call PrintPreview(True, "*別とじ用表紙*", "*別とじ用表紙*", False)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuFilePreview.Click, tlbBtnPreview.Click

        If bEdit = True Then
            Dim ans As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = Windows.Forms.DialogResult.Yes Then
                'データ上書き保存
                If SaveData() = False Then Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Cancel Then
                'フォームを閉じない
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        Call PrintPreview(False, "*別とじ用表紙*", "*別とじ用表紙*", False)

    End Sub

    Private Sub InitMnu()

        Dim Img As ImageList

        Try
            ' Images are looked up by key in the shared imglstMain256 list on frmIcon; an
            ' exception is caught and leaves the menu items without images.
            Img = frmIcon.imglstMain256
            mnuFileSave.Image = Img.Images.Item("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = Img.Images.Item("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = Img.Images.Item("IDM_MNUFILEPREV")
            mnuFileExit.Image = Img.Images.Item("IDM_MNUFILEEXIT")
            Img = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitTlb()

        Dim Img As ImageList

        Try
            ' The toolbar buttons use the same image keys as the matching menu items in InitMnu.
            Img = frmIcon.imglstMain256
            tlbBtnExit.Image = Img.Images.Item("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = Img.Images.Item("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = Img.Images.Item("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = Img.Images.Item("IDM_MNUFILEPREV")
            Img = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitPnlSheet()

        ' The window is maximised here so pnlBase has its final docked size before the sheet is
        ' centred. Dock is set again after maximising.
        With Me.pnlBase
            .Dock = DockStyle.Fill
            Me.WindowState = FormWindowState.Maximized
            .Dock = DockStyle.Fill
            .AutoScroll = False
            'パネルの座標
            With Me.pnlSheet
                'フォームのサイズに対して用紙パネルが大きい場合は左上座標を20に設定
                If Me.pnlBase.Width > (.Width + 40) Then
                    'パネルの幅 > 用紙イメージパネル幅 の場合は中央に表示
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.pnlBase.Height > (.Height + 40) Then
                    'パネルの高さ > 用紙イメージパネル高さ の場合は中央に表示
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                ' Only here is the shadow panel sized to match pnlSheet; Resize moves it but never
                ' resizes it.
                Me.pnlShadow.Size = .Size
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With
            ' The title is centred inside the sheet. Example: sheet 800 and label 300 give Left
            ' 250. pnlTitleBack sits 5 pixels down and to the right, the same size as the label.
            With Me.lblTitle
                .Text = sDlgTitle
                If Me.pnlSheet.Width > .Width Then
                    .Left = (Me.pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With
            .AutoScroll = True
        End With

    End Sub

    ''' <summary>
    ''' The document panel is placed 5 pixels below the change-item panel, so InitPnlHenkoJiko must
    ''' run first to set pnlHenkoJiko's height. The sheet's height then follows pnlShorui.Bottom,
    ''' and the form's height follows the sheet's.
    ''' </summary>
    Private Sub InitPnl()

        Try
            Me.InitPnlHenkoJiko()

            'パネルの位置
            Call InitPnlShorui()
            Me.pnlShorui.Top = Me.pnlHenkoJiko.Bottom + 5
            'パネルの位置
            Me.pnlSheet.Height = Me.pnlShorui.Bottom + 25
            Me.Height = Me.pnlSheet.Top + Me.pnlSheet.Height + 150
            '県別の設定
            If Me.PrefCode = 22 Then
                Me.pnlReceptDate.Visible = True
            Else
                Me.pnlReceptDate.Visible = False
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Hides all change-item checkboxes, then shows and labels the set for PrefCode 13 (11 items)
    ''' or 22 (16 items), placed two per row. For any other PrefCode, TblLayoutCnt stays 0, so no
    ''' checkbox is shown and only the 35-pixel panel margin remains.
    ''' </summary>
    Private Sub InitPnlHenkoJiko()

        Dim TblLayoutCnt As Integer             'テーブルレイアウト作成数
        Dim ItemRowSpan As Integer = 0             '側枠項目の行の結合数
        Dim IvRowHeight As Integer         '指定行の高さ*行数分の数値が設定される
        Dim chk(0) As System.Windows.Forms.CheckBox
        chk(0) = New CheckBox
        Dim i As Integer

        Try
            IvRowHeight = 27   '高さ初期値
            Me.chkOffice.Visible = False
            Me.chkShihon.Visible = False
            Me.chkYakuin.Visible = False
            Me.chkShihainin.Visible = False
            Me.chkShiyonin.Visible = False
            Me.chkKessan.Visible = False
            Me.chkKeikan.Visible = False
            Me.chkSennin.Visible = False
            Me.chkKekkaku.Visible = False
            Me.chkSyogo.Visible = False
            Me.chkOffice_New.Visible = False
            Me.chkOffice_Del.Visible = False
            Me.chkOffice_AddGyosyu.Visible = False
            Me.chkOffice_DelGyosyu.Visible = False
            Me.chkJigyonushi.Visible = False
            Me.chkKokka.Visible = False
            Me.chkOffice_Tel.Visible = False
            ' SuspendLayout is paired with ResumeLayout in the Finally, so layout resumes even if
            ' an exception is caught.
            Me.TblLPnlHenkoJiko.SuspendLayout()

            With Me.TblLPnlHenkoJiko
                If PrefCode = 13 Then
                    '東京都の一部廃業の変更事項
                    TblLayoutCnt = 11
                    ItemRowSpan = 6
                    IvRowHeight = 27

                    ReDim chk(TblLayoutCnt - 1)
                    chk(TblLayoutCnt - 1) = New CheckBox
                    chk(0) = Me.chkSyogo
                    chk(0).Text = "1．商号"
                    chk(1) = Me.chkOffice
                    chk(1).Text = "2．営業所(名称、所在地、新設、廃止)"
                    chk(2) = Me.chkShihon
                    chk(2).Text = "3．資本金額"
                    chk(3) = Me.chkYakuin
                    chk(3).Text = "4．役員等(就任、辞(退)任、代表者、氏名(改姓・改名))"
                    chk(4) = Me.chkShihainin
                    chk(4).Text = "5．支配人"
                    chk(5) = Me.chkShiyonin
                    chk(5).Text = "6．建設業法施行令第3条に規定する使用人"
                    chk(6) = Me.chkKeikan
                    chk(6).Text = "7．経営業務の管理責任者"
                    chk(7) = Me.chkSennin
                    chk(7).Text = "8．専任技術者"
                    chk(8) = Me.chkKokka
                    chk(8).Text = "9．国家資格者等・監理技術者"
                    chk(9) = Me.chkKessan
                    chk(9).Text = "10．決算報告"
                    chk(10) = Me.chkOffice_DelGyosyu
                    chk(10).Text = "11．一部廃業"

                    Me.TblLPnlHenkoJiko.ColumnStyles(0).Width = 47
                    Me.TblLPnlHenkoJiko.ColumnStyles(1).Width = 53

                    ' Items go left then right: column is i Mod 2 and row is i \ 2. Example: item
                    ' 10 goes to column 0, row 5, so 11 items fill 6 rows, matching ItemRowSpan 6.
                    For i = 0 To TblLayoutCnt - 1
                        If i < Me.TblLPnlHenkoJiko.RowCount - 1 Then
                            .RowCount += 1
                            Me.TblLPnlHenkoJiko.RowStyles.Add(New RowStyle(SizeType.AutoSize))
                        End If
                        chk(i).Visible = True
                        Me.TblLPnlHenkoJiko.Controls.Add(chk(i), i Mod 2, i \ 2)
                    Next

                ElseIf Me.PrefCode = 22 Then
                    '愛知県の一部廃業変更事項
                    TblLayoutCnt = 16
                    ItemRowSpan = 8

                    ReDim chk(TblLayoutCnt - 1)
                    chk(TblLayoutCnt - 1) = New CheckBox
                    chk(0) = Me.chkKeikan
                    chk(0).Text = "1．常勤役員等、常勤役員等を直接に補佐する者の変更"
                    chk(0).Font = New Font("MS UI Gothic", 11)
                    chk(1) = Me.chkSennin
                    chk(1).Text = "2．専任技術者（変更・追加・削除）"
                    chk(2) = Me.chkKekkaku
                    chk(2).Text = "3．欠格要件に該当したとき"
                    chk(3) = Me.chkShiyonin
                    chk(3).Text = "4．令第3条に規定する使用人（新任・退任）"
                    chk(4) = Me.chkSyogo
                    chk(4).Text = "5．商号又は名称"
                    chk(5) = Me.chkOffice
                    chk(5).Text = "6．営業所の名称・所在地"
                    chk(6) = Me.chkOffice_New
                    chk(6).Text = "7．営業所の新設"
                    chk(7) = Me.chkOffice_Del
                    chk(7).Text = "8．営業所の廃止"
                    chk(8) = Me.chkOffice_AddGyosyu
                    chk(8).Text = "9．営業所の業種追加"
                    chk(9) = Me.chkOffice_DelGyosyu
                    chk(9).Text = "10．営業所の業種廃止"
                    chk(10) = Me.chkShihon
                    chk(10).Text = "11．資本金額"
                    chk(11) = Me.chkYakuin
                    chk(11).Text = "12．役員等の変更（新任・代表者の変更・氏名の変更・退任）"
                    chk(11).Font = New Font("MS UI Gothic", 11)
                    chk(12) = Me.chkJigyonushi
                    chk(12).Text = "13．個人事業主又は支配人の氏名（改姓等）"
                    chk(13) = Me.chkShihainin
                    chk(13).Text = "14．支配人（令3条に規定する使用人）（新任・退任）"
                    chk(14) = Me.chkKessan
                    chk(14).Text = "15．毎事業年度を経過したとき"
                    chk(15) = Me.chkOffice_Tel
                    chk(15).Text = "16．営業所の電話番号及びFAX番号"

                    Me.TblLPnlHenkoJiko.ColumnStyles(0).Width = 50
                    Me.TblLPnlHenkoJiko.ColumnStyles(1).Width = 50

                    ' With 16 items, the last one (index 15) goes to column 1, row 7, so 8 rows
                    ' are used, matching ItemRowSpan 8.
                    For i = 0 To TblLayoutCnt - 1
                        If i < Me.TblLPnlHenkoJiko.RowCount - 1 Then
                            .RowCount += 1
                            Me.TblLPnlHenkoJiko.RowStyles.Add(New RowStyle(SizeType.AutoSize))
                        End If
                        chk(i).Visible = True
                        Me.TblLPnlHenkoJiko.Controls.Add(chk(i), i Mod 2, i \ 2)
                    Next
                End If

                ' Tab order follows the item order, alternating between the two columns row by
                ' row.
                For i = 0 To TblLayoutCnt - 1
                    chk(i).TabIndex = i
                Next

                ' Each used row is fixed at IvRowHeight, and the table's height is that height
                ' times the row count. Example: 27 × 6 = 162 for PrefCode 13 and 27 × 8 = 216 for
                ' PrefCode 22.
                If ItemRowSpan > 0 Then
                    For i = 0 To ItemRowSpan - 1
                        Me.TblLPnlHenkoJiko.RowStyles(i).Height = IvRowHeight
                    Next
                    Me.TblLPnlHenkoJiko.Height = IvRowHeight * ItemRowSpan
                End If
                ' The outer panel adds 35 pixels to the table's height. InitPnl then positions
                ' pnlShorui below this panel.
                Me.pnlHenkoJiko.Height = Me.TblLPnlHenkoJiko.Height + 35
            End With
        Catch ex As Exception

        Finally
            Me.TblLPnlHenkoJiko.ResumeLayout()
        End Try
    End Sub

End Class
