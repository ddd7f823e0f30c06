' Runs the load, edit tracking, resize and close handling of a form that shows a grid of records
' plus radio buttons, check boxes, a combo box and a submit-date box. Load sets bLoad while it
' initialises and fills the controls, so the input handlers, which otherwise set bEdit on any
' change, ignore the changes it makes. FormClosing reads bEdit to decide whether to offer
' SaveData. Resize centres pnlSheet inside pnlBase and restores the scroll position kept in
' CurrentPoint by ResizeBegin, Scroll and MouseWheel. The submit-date box and the print-format
' combo both refresh the example label through SetInputSubmitExample.
Option Explicit On

Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the value in CustID; Load passes CustID to LoadPrtSubmitDate, so a value set after
    ''' the form has loaded does not reach that call.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the value in PrefCode; being write-only, this property cannot be used to read it
    ''' back.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal value As Long)
            PrefCode = value
        End Set
    End Property

#Region "フォーム設定"

    'データ読み込み中を示すフラグ
    'データ編集中を示すフラグ
    'データ表示中を示すフラグ
    'ダイアログのタイトル設定

    '位置調整

#End Region

#Region "サブルーチン及び関数"

#Region "フォーム操作"

#End Region

#End Region

#Region "イベント"

#Region "フォーム操作"

    '閉じる
    Private Sub frmYakuNameIchiran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Commits any grid cell still in edit mode, so its value is included before the save
        ' prompt and SaveData run.
        dgvYakuNameIchiranData.EndEdit()

        If bEdit Then
            ' Yes saves and then closes, No closes without saving, and Cancel or a failed save keeps
            ' the form open.
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case System.Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then e.Cancel = True
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub

    'リサイズ開始
    Private Sub frmYakuNameIchiran_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Keeps the scroll position from before the resize so that Resize can put it back once the
        ' sheet has been repositioned.
        CurrentPoint = pnlBase.AutoScrollPosition()
    End Sub

    'ウィンドウサイズ変更
    Private Sub frmYakuNameIchiran_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Nothing is laid out while minimized or while Load is still running.
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then
                Exit Sub
            End If
            ' AutoScroll stays off while pnlSheet and pnlShadow are moved and is switched back on
            ' only after both are placed.
            Me.pnlBase.AutoScroll() = False
            With pnlSheet
                If Me.WindowState = FormWindowState.Maximized Then
                    .Left = StartSheetPositionX
                    .Top = StartSheetPositionY
                Else
                    ' The sheet is centred only if at least 40 pixels are left over; e.g. a base
                    ' 1000 wide and a sheet 800 wide give Left = 100, but a base 830 wide is not
                    ' above 840, so Left = 20.
                    If pnlBase.Width > .Width + 40 Then
                        .Left = (Me.pnlBase.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If

                    If pnlBase.Height > .Height + 40 Then
                        .Top = (Me.pnlBase.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If

                    ' When only one axis is at the 20-pixel margin, the centred axis moves 8 back;
                    ' e.g. Left 100 with Top 20 becomes Left 92, and if both are 20 they become 10
                    ' and 10.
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
                End If

                ' The shadow panel always sits 10 pixels right of and below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            Me.pnlBase.AutoScroll = True
            ' AutoScrollPosition is read back as negative offsets but set with positive ones, so
            ' the saved values are negated.
            Me.pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
            'エラー処理はありません
        End Try

    End Sub

    'フォーム読み込み
    Private Sub frmYakuNameIchiran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' While bLoad is True, the TextChanged, CheckedChanged and SelectedIndexChanged
            ' handlers leave bEdit alone, so filling the controls does not count as an edit.
            bLoad = True

            bEdit = False

            bCboUpDown = False

            ' Keeps the title as it was before GetFileInfoString is appended.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            '初期設定
            Call InitDgvYakuNameData()
            Call InitMnu()
            Call InitTlb()
            Call InitContMnu()
            Call InitPnlSheet()
            Call InitCboDoboku(cboDoboku)
            Call InitCboPrtSubmitDate(cboPrtShinseiDate)

            ' A failed load only shows a message; loading continues with the next step.
            If LoadYakuNameIchiranDataMain() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            If LoadYakuNameIchiranDataSub() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Dim bDataExist As Boolean
            ' Stops at the first record that has data; if YakuinRec has no elements the loop never
            ' runs and bDataExist stays False.
            For int1 As Integer = 0 To YakuinRec.Length - 1
                bDataExist = CheckRecDataExist(YakuinRec(int1))
                If bDataExist = True Then
                    Exit For
                End If
            Next

            ' When no record has data, YakuinSansyo is called and the form is marked edited, so
            ' closing offers to save.
            If bDataExist = False Then
                Call YakuinSansyo()

                bEdit = True
            End If

            Call ShowYakuNameIchiranData()

            ' Sets the combo's state directly because CheckedChanged fires only when a check
            ' actually changes.
            If rdoDoboku.Checked = True Then
                cboDoboku.Enabled = True
            Else
                cboDoboku.Enabled = False
            End If


            ' The print-date settings are only loaded and applied when the submit-date box is
            ' visible.
            If txtSubmitDate.Visible = True Then
                If LoadPrtSubmitDate(cboPrtShinseiDate, CustID) = True Then
                    '印刷申請日の設定
                    Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                Else
                    MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            bLoad = False
        Catch ex As Exception
            ' Any exception clears both flags before closing, so FormClosing does not ask about
            ' saving.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps CurrentPoint current so a later resize restores the latest scroll position.
    ''' </summary>
    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        CurrentPoint = pnlBase.AutoScrollPosition()
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition()
    End Sub

#End Region

#Region "TextBox"

#Region "イベント"

    'TextBox入力開始
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A sender that is not a TextBox makes DirectCast throw, and the empty Catch ignores it.
        Try
            Dim txtTemp As TextBox

            txtTemp = DirectCast(sender, TextBox)
            With txtTemp
                .ImeMode = Windows.Forms.ImeMode.Hiragana
                .SelectAll()
            End With
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '中身の選択
    Dim ar As String
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    '文字入力
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Call ControlKeyDown(e, True)
    End Sub

    'キー入力
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marking Enter and Escape as handled stops the box from processing those characters.
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    '中身の変更
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bLoad Then
            bEdit = True
        End If
    End Sub

#End Region

#End Region

#Region "RadioButton"

#Region "イベント"

    '中身の変更
    Private Sub rdoButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDoboku.CheckedChanged, rdoKen.CheckedChanged
        ' Both radio buttons share this handler, so one switch runs it twice, once for each
        ' button, with the same final result.
        If Not bLoad Then
            bEdit = True
        End If

        If rdoDoboku.Checked Then
            cboDoboku.Enabled = True
            cboDoboku.Select()
        Else
            cboDoboku.Enabled = False
        End If
    End Sub

#End Region

#End Region

#Region "ComboBox"

#Region "イベント"

    '中身の選択
    Dim at As String
    ''' <summary>
    ''' ar holds the name of the control last clicked, so the whole text is selected only on the
    ''' first click after another control's name was stored; nothing shown resets it, so once
    ''' cboDoboku's name is stored, later clicks on it do not select all.
    ''' </summary>
    Private Sub cboBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.Click
        Try
            Dim cboTemp As ComboBox
            cboTemp = DirectCast(sender, ComboBox)
            With cboTemp
                If .Name <> ar Then
                    ar = .Name
                    cboTemp.SelectAll()
                End If
            End With
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '文字入力
    Private Sub comboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.Enter
        Try
            Dim cboTemp As ComboBox

            cboTemp = DirectCast(sender, ComboBox)
            cboTemp.ImeMode = Windows.Forms.ImeMode.Hiragana

        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '中身の変更
    Private Sub cboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.SelectedIndexChanged
        ' Also suppressed while bShow is set, so filling the combo from data does not mark the
        ' form edited.
        If Not bLoad And Not bShow Then
            bEdit = True
        End If
    End Sub

    'ドロップダウンスタート
    Private Sub comboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.DropDown
        ' bCboUpDown is True only while the drop-down list is open; KeyDown and MouseWheel read
        ' it.
        bCboUpDown = True
    End Sub

    'ドロップダウン終了
    Private Sub comboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.DropDownClosed
        bCboUpDown = False
    End Sub

    'コンボボックス文字変更
    Private Sub comboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDoboku.TextChanged
        If Not bLoad And Not bShow Then
            bEdit = True
        End If
    End Sub

    '文字入力
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDoboku.KeyDown

        ' With the list closed, Up and plain Down are swallowed so they cannot change the
        ' selection, while Alt+Down still passes through; every other key goes to EnterKeyDown.
        If Not bCboUpDown Then
            If e.KeyCode = Keys.Up OrElse (e.KeyCode = Keys.Down AndAlso e.Alt = False) Then
                e.Handled = True
                Exit Sub
            End If
        End If

        Call EnterKeyDown(e)

    End Sub

    'キー入力
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDoboku.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    'キーのアップダウンでの文字取得
    Private Sub comboBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboDoboku.MouseWheel
        Try
            Dim cboTemp As ComboBox

            cboTemp = DirectCast(sender, ComboBox)

            ' With the list closed, focus is moved to the combo's parent container, so later wheel
            ' turns go to the container and not to the closed combo.
            If Not bCboUpDown Then
                cboTemp.Parent.Select()
            End If
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

#End Region

#End Region

#Region "フォーム操作"

    '中身の選択
    Private Sub txtSubmitDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click
        Try
            Dim txtTemp As TextBox

            txtTemp = DirectCast(sender, TextBox)
            With txtTemp
                ' at plays the same role for the submit-date box as ar does for the combo: only
                ' the first click after the stored name changes selects all.
                If .Name <> at Then
                    at = .Name
                    txtTemp.SelectAll()
                End If
            End With
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '日付入力
    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick
        Try
            Dim txtTemp As TextBox

            txtTemp = DirectCast(sender, TextBox)

            With txtTemp
                ' The text is replaced by whatever SelectDate returns, and the example label is
                ' then refreshed from it.
                .Text = SelectDate(.Text, 0, 0, 0, False)
            End With

            Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '文字入力
    Private Sub txtSubmitDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter
        Try
            Dim txtTemp As TextBox

            txtTemp = DirectCast(sender, TextBox)

            ' Only txtSubmitDate is wired to this handler, so the Hiragana branch does not run for
            ' it; sOldDate keeps the text at entry so Leave can restore it.
            If txtTemp.Name = txtSubmitDate.Name Then
                txtTemp.ImeMode = ImeMode.Off
                sOldDate = txtTemp.Text
            Else
                txtTemp.ImeMode = ImeMode.Hiragana
            End If
            txtTemp.SelectAll()
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '文字入力
    Private Sub txtSubmitDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown
        Call ControlKeyDown(e, True)
    End Sub

    'キー入力
    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    '入力後
    Private Sub txtSubmitDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave
        Try
            Dim txtTemp As TextBox

            txtTemp = DirectCast(sender, TextBox)

            With txtTemp
                If .Name = txtSubmitDate.Name Then

                    ' An empty box is left as it is, with no conversion and no refresh of the
                    ' example label.
                    If Len(.Text) > 0 Then
                        'テキストの内容を年月日に分解
                        .Text = ChangeJpDate(.Text)

                        ' If ChangeJpDate returns an empty string, the text the box had on entry
                        ' is put back.
                        If Len(.Text) <= 0 Then
                            .Text = sOldDate
                        End If

                        Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                    End If
                End If
            End With
        Catch ex As Exception
            'エラー処理はありません
        End Try
    End Sub

    '中身が変更
    Private Sub txtSubmitDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub

#End Region

#Region "開発者向け"

    '文字入力
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged

        ' A new format refreshes the example and is stored at once through SavePrtSubmitDate; this
        ' does not go through SaveData and does not set bEdit.
        Call SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)

        Call SavePrtSubmitDate(cboPrtShinseiDate)

    End Sub

    '文字入力
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown

        Call ControlKeyDown(e, False)

    End Sub

    'キー入力
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtShinseiDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

#End Region

#End Region

#Region "ツールバー操作"


#End Region

#Region "データグリッド操作"


#End Region


    'チェックボックス中身の変更
    Private Sub chkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTsuika.CheckedChanged, chkKoshin.CheckedChanged, chkShinki.CheckedChanged
        ' All three check boxes share this handler and mark the form edited only outside Load.
        If Not bLoad Then
            bEdit = True
        End If


    End Sub

    'チェックボックス中身の変更
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkTsuika.KeyDown, chkKoshin.KeyDown, chkShinki.KeyDown
        Call EnterKeyDown(e)
    End Sub

End Class
