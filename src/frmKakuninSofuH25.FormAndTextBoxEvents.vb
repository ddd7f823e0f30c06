' Sets up the form and wires up its shared text-box behaviour. Load shows a wait window, fits the
' form to the screen and initialises the menus, toolbar and combo boxes. It then runs date
' conversion through frmload, reads the main-office and sub-office data, and shows entry 0 of
' ShuEigyoshoRec.EigyoshoData. While bLoad is True, Resize does no layout; bEdit decides whether
' closing asks to save; sOldDate carries a date box's text from Enter to Leave. SetCustID must be
' assigned before the form is shown, because Load passes CustID to ConvertErrorDate and to
' LoadPrtSubmitDate.
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only setter that stores the value in the form's CustID field, which the load steps
    ''' below read.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setter that stores the value in PrefCode; nothing in this file reads it.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs ConvertDate on the main table and then the sub table for the current CustID; Using
    ''' disposes the converter even when a call throws. Any exception only sets bLoad to False and
    ''' is swallowed, so Load goes on to the data reads regardless.
    ''' </summary>
    Public Sub frmload()
        Try

            Using pobj As New ConvertErrorDate

                pobj.CustID = CustID
                pobj.ConvertDate(tblName_KAKUNINSOFU_MAIN)
                pobj.ConvertDate(tblName_KAKUNINSOFU_SUB)

            End Using

        Catch ex As Exception
            bLoad = False
        End Try

    End Sub


    '****************************************
    ' フォームの初期化処理（フォームLoadで実行）
    '****************************************
    Private Sub frmKakuninSofuH25_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Declared outside the Try and set to Nothing so the Catch can tell whether the wait
        ' window was created before closing it.
        Dim fWait As frmWait = Nothing

        Try

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'データ読込中メッセージフォーム表示
            fWait = New frmWait

            With fWait
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With

            ' Lets the wait window paint before the long synchronous setup below blocks the UI
            ' thread.
            Application.DoEvents()

            ' bLoad stays True until both data reads finish, which keeps the Resize handler from
            ' moving panels while controls are still being built.
            bLoad = True
            bEdit = False
            bCboUpDown = False
            ' Starts at -1, which is outside every valid list index.
            iEditingIndex = -1

            'フォームのサイズをディスプレイに収まる大きさにする
            Dim psWorkingArea As System.Drawing.Rectangle
            ' The working area excludes the taskbar; a form 1400 pixels wide on a 1280-pixel
            ' working area is shrunk to 1280, and a smaller form is left as designed.
            psWorkingArea = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            If Me.Width > psWorkingArea.Width Then Me.Width = psWorkingArea.Width
            If Me.Height > psWorkingArea.Height Then Me.Height = psWorkingArea.Height

            'タイトル
            sDlgTitle = Me.Text
            ' sDlgTitle keeps the bare designer title before the file information is appended to
            ' the caption.
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            'メニューの初期化
            InitMnu()

            'ツールバーの初期化
            InitTlb()

            '項目の初期化
            InitCboMinCode()
            InitCboSenninName()
            InitPnlSheet()
            LoadKeiShiyoShokuin()
            InitCboSekininsha()
            InitCboShiyonin()

            '申請日印刷設定
            mdlPrtSubmitDate.InitCboPrtSubmitDate(cboPrtShinseiDate)

            '「主たる営業所編集」のラジオボタンを選択
            rdoEditShuEigyosho.Checked = True
            ' The form opens in main-office mode: the sub-office list is disabled and greyed, and
            ' its add, delete and move buttons stay off.
            rdoEditJuEigyosho.Checked = False
            lstJuEigyosho.Enabled = False
            lstJuEigyosho.BackColor = SystemColors.Control

            btnAdd.Enabled = False
            btnDelete.Enabled = False
            btnUp.Enabled = False
            btnDown.Enabled = False

            lblInfo.Visible = False
            pnlCaution.Visible = False

            SetShuEigyoshoControl()

            'ページ数の初期化
            CurrentPage = 1
            ' CurrentMaxPage is a placeholder of 1 until it is replaced below by the number of
            ' loaded office entries.
            SenninPageNum = 5
            CurrentMaxPage = 1

            '画面解像度に合わせて画面を調整
            Dim pGraphics As Graphics = Me.CreateGraphics
            ' The splitter is scaled by horizontal DPI relative to 96, e.g. 200 at 120 DPI becomes
            ' 250, then gets 20 more when vertical DPI is above 96. The list is 300 tall on high
            ' DPI, 370 on 96-DPI screens under 1024 pixels tall, and otherwise keeps its designer
            ' height.
            splContBase.SplitterDistance = CInt(splContBase.SplitterDistance * (pGraphics.DpiX / 96))
            If pGraphics.DpiY > 96 Then splContBase.SplitterDistance = splContBase.SplitterDistance + 20
            If pGraphics.DpiY > 96 Then
                lstJuEigyosho.Height = 300
            ElseIf System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height < 1024 Then
                lstJuEigyosho.Height = 370
            End If
            pGraphics.Dispose()

            'データの読み込み
            Call frmload()

            ' A failed read only warns; loading continues with whatever data was obtained.
            If LoadShuEigyoshoData() = False Then '主たる営業所のデータの読み込み
                MessageBox.Show("主たる営業所のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            If LoadJuEigyoshoData() = False Then '従たる営業所のデータの読み込み
                MessageBox.Show("従たる営業所のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Cleared before the master-data fallback and the first display, so Resize layout
            ' works from here on.
            bLoad = False

            '従たる営業所が無い場合は自社情報から入力
            If lstJuEigyosho.Items.Count <= 0 Then
                ' The master data is used only when there are no sub-offices, no main-office data
                ' exists and the master holds at least one office.
                If CheckShuEigyoshoDataExist() = False Then
                    If mdlKihon.MstEigyoNum > 0 Then
                        LoadEigyoMstData(True)
                    End If
                End If
            End If

            'ページ数の設定
            CurrentMaxPage = ShuEigyoshoRec.EigyoshoData.Length

            ' Page 1 shows entry 0, so the array must hold at least one entry; if it does not, the
            ' exception goes to the Catch, which reports it.
            ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(0))

            '編集中の状態の表示
            lblEditingOffice.Visible = True
            lblEditingOffice.Text = "主たる営業所を編集中"

            '申請日にフォーカスをセット
            splContBase.ActiveControl = txtSubmitDate

            'パネルを一番上までスクロール
            With splContBase.Panel2
                ' Scrolls the sheet panel back to the top after the data fill.
                .AutoScrollPosition = New System.Drawing.Point(0, 0)

                '申請日の設定（表示のみ、編集扱いにしない）
                bShow = True
                ' Date.MinValue means no submit date is stored, and it is shown as an empty box.
                If ShuEigyoshoRec.EigyoshoData(0).dSubmitDate <> Date.MinValue Then
                    txtSubmitDate.Text = ConvertToDateFromNum(ShuEigyoshoRec.EigyoshoData(0).dSubmitDate, False, False, False)
                Else
                    txtSubmitDate.Text = ""
                End If
                bShow = False

                '申請日の印刷設定
                Dim pbPrtSetting As Boolean = mdlPrtSubmitDate.LoadPrtSubmitDate(cboPrtShinseiDate, Me.CustID)
                ' The example label is refreshed only when the print setting loaded, because it
                ' reads the combo's SelectedIndex that LoadPrtSubmitDate sets.
                If pbPrtSetting = True Then
                    mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                Else
                    MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End With

            SetViewFuncStatus(False)
            SetPageEditFuncStatus(False)

            ' On success the wait window is closed here; on an exception the Catch closes it
            ' instead.
            fWait.Close()
            fWait.Dispose()

        Catch ex As Exception
            bLoad = False
            If fWait IsNot Nothing Then
                fWait.Close()
                fWait.Dispose()
            End If
            ' The exception's own message is appended to the warning text.
            MessageBox.Show("データの読み込み中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    '****************************************
    ' フォームを閉じる時の処理
    '****************************************
    Private Sub frmKakuninSofuH25_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                            Handles Me.FormClosing

        'データが編集されている場合は保存するか確認する
        If bEdit Then
            ' Yes saves and then closes (a failed save keeps the form open). No closes without
            ' saving. Cancel keeps the form open.
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes 'データを保存する
                    If SaveData() = False Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel 'フォームを閉じる処理をキャンセル
                    e.Cancel = True
            End Select
        End If

    End Sub

    '****************************************
    ' フォームのリサイズ処理
    '****************************************
    Private Sub frmKakuninSofuH25_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Does nothing while minimized or while Load is still running.
        Try
            'フォームが最小化された時は何もしない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            With splContBase.Panel2

                ' AutoScroll is off while the panels move and is turned back on afterwards, so the
                ' scroll range is rebuilt from the new positions.
                .AutoScroll = False

                'A4シート
                With pnlSheet

                    ' Centres the sheet on each axis when there is more than 40 pixels of room,
                    ' else pins it at 20. Example: panel width 1000, sheet 800 gives left 100; a
                    ' panel of 830 gives 20. If one axis is pinned, the centred offset is reduced
                    ' by 8; if both are pinned, the sheet goes to (10, 10). The shadow then trails
                    ' it by 10 pixels each way.
                    If splContBase.Panel2.Width > .Width + 40 Then
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If
                    If splContBase.Panel2.Height > .Height + 40 Then
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If
                    If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                    If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                    pnlShadow.Left = .Left + 10
                    pnlShadow.Top = .Top + 10
                End With

                'ダイアログ風のパネル
                With pnlCaution
                    ' The caution panel is centred only while visible, with no margin, so it gets
                    ' a negative offset when it is larger than the panel.
                    If .Visible = True Then
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    End If
                End With

                .AutoScroll = True

            End With

        Catch ex As Exception

        End Try


    End Sub

    '****************************************
    ' テキストボックスのEnter時の処理　※共通処理
    '****************************************
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.Enter, txtPmtYear.Enter, txtPmtNo.Enter, _
        txtSekininshaBirthday.Enter, txtSekininshaKyokaOr.Enter, txtSekininshaTokiOr.Enter, txtSekininshaHokenOr.Enter, txtSekininshaJuminhyoOr.Enter, _
        txtShiyoninHokenOr.Enter, txtShiyoninJuminhyoOr.Enter, txtShiyoninBirthday.Enter, _
        txtSenninHokenOr0.Enter, txtSenninJuminhyoOr0.Enter, txtSenninBirthday0.Enter, _
        txtSenninHokenOr1.Enter, txtSenninJuminhyoOr1.Enter, txtSenninBirthday1.Enter, _
        txtSenninHokenOr2.Enter, txtSenninJuminhyoOr2.Enter, txtSenninBirthday2.Enter, _
        txtSenninHokenOr3.Enter, txtSenninJuminhyoOr3.Enter, txtSenninBirthday3.Enter, _
        txtOfficeAddress.Enter, txtOfficeName.Enter

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

            ' Branches on the control name: payment year and number get IME disabled, date boxes
            ' get IME off, and every other box gets Hiragana input. Every branch then selects the
            ' whole text.
            Select Case pText.Name
                Case txtPmtYear.Name, txtPmtNo.Name '支給番号は半角のみ
                    pText.ImeMode = System.Windows.Forms.ImeMode.Disable
                Case txtSubmitDate.Name, txtSekininshaBirthday.Name, txtShiyoninBirthday.Name, _
                    txtSenninBirthday0.Name, txtSenninBirthday1.Name, txtSenninBirthday2.Name, txtSenninBirthday3.Name
                    pText.ImeMode = System.Windows.Forms.ImeMode.Off
                    ' sOldDate is a single field shared by all date boxes; Enter always comes
                    ' before the same box's Leave, so Leave restores this box's own earlier text.
                    sOldDate = pText.Text
                Case Else
                    pText.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            End Select
            pText.SelectAll()
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのLeave時の処理　※共通処理
    '****************************************
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtPmtYear.Leave, txtPmtNo.Leave, txtSubmitDate.Leave, _
        txtSekininshaBirthday.Leave, txtShiyoninBirthday.Leave, _
        txtSenninBirthday0.Leave, txtSenninBirthday1.Leave, txtSenninBirthday2.Leave, _
        txtSenninBirthday3.Leave

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

            With pText
                Select Case pText.Name
                    Case txtPmtYear.Name '支給年月：２桁ゼロ詰め
                        ' Non-numeric input or values outside 0–99 clear the box; "7" becomes
                        ' "07". CInt rounds to even, so "7.5" becomes "08".
                        If IsNumeric(.Text) = False OrElse CInt(.Text) < 0 OrElse CInt(.Text) > 99 Then
                            .Text = ""
                        Else
                            .Text = CInt(.Text).ToString("00")
                        End If

                    Case txtPmtNo.Name '支給番号：６桁ゼロ詰め
                        ' The range check and the formatting both round half to even, so "12.5"
                        ' becomes "000012" and "123" becomes "000123"; anything above 999999 or
                        ' below 0 clears the box.
                        If IsNumeric(.Text) = False OrElse Math.Round(CDbl(.Text)) < 0 OrElse Math.Round(CDbl(.Text)) > 999999 Then
                            .Text = ""
                        Else
                            .Text = CInt(.Text).ToString("000000")
                        End If

                    Case txtSubmitDate.Name, txtSekininshaBirthday.Name, txtShiyoninBirthday.Name, _
                        txtSenninBirthday0.Name, txtSenninBirthday1.Name, txtSenninBirthday2.Name, txtSenninBirthday3.Name
                        ' An empty box is left empty. If ChangeJpDate returns nothing, the text
                        ' captured on Enter is put back. For the submit date, the print example
                        ' label is refreshed too.
                        If Len(.Text) > 0 Then
                            .Text = ChangeJpDate(.Text)
                            If Len(.Text) <= 0 Then
                                .Text = sOldDate
                            End If
                            If pText.Name = txtSubmitDate.Name Then
                                mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                            End If
                        End If
                End Select
            End With
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのClick時の処理　※共通処理
    '****************************************
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtPmtYear.Click, txtPmtNo.Click, txtSubmitDate.Click, _
        txtSekininshaBirthday.Click, txtSekininshaKyokaOr.Click, _
        txtSekininshaTokiOr.Click, txtSekininshaHokenOr.Click, txtSekininshaJuminhyoOr.Click, _
        txtShiyoninHokenOr.Click, txtShiyoninJuminhyoOr.Click, txtShiyoninBirthday.Click, _
        txtSenninHokenOr0.Click, txtSenninJuminhyoOr0.Click, txtSenninBirthday0.Click, _
        txtSenninHokenOr1.Click, txtSenninJuminhyoOr1.Click, txtSenninBirthday1.Click, _
        txtSenninHokenOr2.Click, txtSenninJuminhyoOr2.Click, txtSenninBirthday2.Click, _
        txtSenninHokenOr3.Click, txtSenninJuminhyoOr3.Click, txtSenninBirthday3.Click, _
        txtOfficeAddress.Click, txtOfficeName.Click

        ' c is Static and keeps the name of the last clicked box between calls. The first click in
        ' a box different from the previous one selects all; later clicks in the same box only
        ' move the caret. Clicking A, then B, then A again selects all again.
        Static c As String
        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
            With pText
                If .Name <> c Then '初回クリック時のみ
                    c = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのDoubleClick時の処理　※共通処理
    '****************************************
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.DoubleClick, _
        txtSekininshaBirthday.DoubleClick, txtShiyoninBirthday.DoubleClick, _
        txtSenninBirthday0.DoubleClick, txtSenninBirthday1.DoubleClick, txtSenninBirthday2.DoubleClick, _
        txtSenninBirthday3.DoubleClick

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
            With pText
                ' The value returned by SelectDate replaces the text, and a submit-date change
                ' also refreshes the print example label.
                .Text = SelectDate(.Text, 0, 0, 0, False)
                If pText.Name = txtSubmitDate.Name Then
                    mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub


    '****************************************
    ' テキストボックスのKeyDown時の処理　※共通処理
    '****************************************
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            txtSubmitDate.KeyDown, txtPmtYear.KeyDown, txtPmtNo.KeyDown, _
            txtSekininshaBirthday.KeyDown, txtSekininshaKyokaOr.KeyDown, txtSekininshaTokiOr.KeyDown, txtSekininshaHokenOr.KeyDown, txtSekininshaJuminhyoOr.KeyDown, _
            txtShiyoninHokenOr.KeyDown, txtShiyoninJuminhyoOr.KeyDown, txtShiyoninBirthday.KeyDown, _
            txtSenninHokenOr0.KeyDown, txtSenninJuminhyoOr0.KeyDown, txtSenninBirthday0.KeyDown, _
            txtSenninHokenOr1.KeyDown, txtSenninJuminhyoOr1.KeyDown, txtSenninBirthday1.KeyDown, _
            txtSenninHokenOr2.KeyDown, txtSenninJuminhyoOr2.KeyDown, txtSenninBirthday2.KeyDown, _
            txtSenninHokenOr3.KeyDown, txtSenninJuminhyoOr3.KeyDown, txtSenninBirthday3.KeyDown, _
            txtOfficeAddress.KeyDown, txtOfficeName.KeyDown

        ' All key handling is handed to ControlKeyDown, which receives the event arguments and
        ' True.
        ControlKeyDown(e, True)
    End Sub

    '****************************************
    ' テキストボックスのKeyPress時の処理　※共通処理
    '****************************************
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            txtSubmitDate.KeyPress, _
            txtSekininshaBirthday.KeyPress, txtSekininshaKyokaOr.KeyPress, txtSekininshaTokiOr.KeyPress, txtSekininshaHokenOr.KeyPress, txtSekininshaJuminhyoOr.KeyPress, _
            txtShiyoninHokenOr.KeyPress, txtShiyoninJuminhyoOr.KeyPress, txtShiyoninBirthday.KeyPress, _
            txtSenninHokenOr0.KeyPress, txtSenninJuminhyoOr0.KeyPress, txtSenninBirthday0.KeyPress, _
            txtSenninHokenOr1.KeyPress, txtSenninJuminhyoOr1.KeyPress, txtSenninBirthday1.KeyPress, _
            txtSenninHokenOr2.KeyPress, txtSenninJuminhyoOr2.KeyPress, txtSenninBirthday2.KeyPress, _
            txtSenninHokenOr3.KeyPress, txtSenninJuminhyoOr3.KeyPress, txtSenninBirthday3.KeyPress, _
            txtOfficeAddress.KeyPress, txtOfficeName.KeyPress
        ' Return and Escape are marked handled at KeyPress so the text box does not take them as
        ' typed characters; KeyDown, which fires first, has already passed them to ControlKeyDown.
        If e.KeyChar = ChrW(Keys.Return) OrElse e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub

End Class
