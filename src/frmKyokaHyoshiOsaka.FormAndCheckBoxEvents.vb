' Handles the load, close, resize and check box events of a form that edits a cover sheet holding
' nine application-category check boxes and 58 trade check boxes, which form _Han/_Toku pairs for
' 29 trades. Loading runs with bLoad set. While it is set, Resize and every CheckedChanged handler
' return early, so building controls and reading saved data does not count as an edit. After
' loading, any check change the user makes sets bEdit, and FormClosing reads bEdit to decide
' whether to offer a save. Loading also fills the 1-based chkShinseiKubun and chkKyokaGyoshu
' arrays and writes each box's index into its Tag. When focus moves onto or off a trade box, that
' trade's row label and the shared Han or Toku column label are recoloured.
Partial Public Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

#Region " フォームロード時 "

    Private Sub frmKyokaHyoshiOsaka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' bLoad stays True until the end of this method or the Catch, so the CheckedChanged
            ' handlers and Resize ignore what happens while controls are built and data is read.
            ' bEdit starts False, so closing straight after opening shows no save prompt.
            bLoad = True
            bEdit = False
            ' The bare caption is kept in sDlgTitle before the file information string is appended
            ' to Me.Text.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            InitMnu()
            InitTlb()

            InitPnlSheet()      '2012/05/02 mod 新規のセッティングは最後にあると均一化メソッドでおかしくなる

            '2012/06/01 add 起動時に日付型エラーをチェックする
            Using cnvError As New ConvertErrorDate
                ' Dates in the cover sheet table for this CustID go through ConvertErrorDate
                ' before LoadKyokaShinseiHyoshiData reads them. The Using block disposes the
                ' converter even if ConvertDate throws, and such an exception reaches the Catch
                ' below, which closes the form.
                cnvError.CustID = Me.CustID
                cnvError.ConvertDate(Me.tblName_KYOKA_SHINSEI_HYOSHI)
            End Using
            ' A failed read only shows a warning. Setup continues, so the form still opens with
            ' whatever the controls hold.
            If LoadKyokaShinseiHyoshiData() = False Then MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Trade data is loaded separately only when CheckInputKyokaGyoshu returns False.
            If CheckInputKyokaGyoshu() = False Then LoadKyokaGyoshu()

            'チェック数をそろえる
            chkShinseiKubun(1) = chkShinki
            ' Indexes start at 1, so slot 0 is never assigned here. The index order follows this
            ' list, not the Handles lists further down.
            chkShinseiKubun(2) = chkGyoshuTsuika
            chkShinseiKubun(3) = chkHanToku_Koshin
            chkShinseiKubun(4) = chkHanToku_Gyoshu_Koshin
            chkShinseiKubun(5) = chkKyokaGaeShinki
            chkShinseiKubun(6) = chkKoshin
            chkShinseiKubun(7) = chkGyoshu_Koshin
            chkShinseiKubun(8) = chkHanTokuShinki
            chkShinseiKubun(9) = chkHanToku_Gyoshu
            For iCnt As Integer = 1 To 9
                ' The loop copies each array index into the box's Tag as an Integer, so a box's
                ' Tag and its slot always agree. For example, chkKoshin ends up with Tag 6 and
                ' chkHanToku_Gyoshu with Tag 9.
                CType(chkShinseiKubun(iCnt), CheckBox).Tag = iCnt
            Next

            ' Trade boxes are paired by index: each odd index holds a _Han box and the next even
            ' index holds the _Toku box of the same trade. For example, 1 and 2 are Doboku and 57
            ' and 58 are Kaitai, giving 29 pairs.
            chkKyokaGyoshu(1) = chkDoboku_Han
            chkKyokaGyoshu(2) = chkDoboku_Toku
            chkKyokaGyoshu(3) = chkKenchiku_Han
            chkKyokaGyoshu(4) = chkKenchiku_Toku
            chkKyokaGyoshu(5) = chkDaiku_Han
            chkKyokaGyoshu(6) = chkDaiku_Toku
            chkKyokaGyoshu(7) = chkSakan_Han
            chkKyokaGyoshu(8) = chkSakan_Toku
            chkKyokaGyoshu(9) = chkTobiDoko_Han
            chkKyokaGyoshu(10) = chkTobiDoko_Toku
            chkKyokaGyoshu(11) = chkIshi_Han
            chkKyokaGyoshu(12) = chkIshi_Toku
            chkKyokaGyoshu(13) = chkYane_Han
            chkKyokaGyoshu(14) = chkYane_Toku
            chkKyokaGyoshu(15) = chkDenki_Han
            chkKyokaGyoshu(16) = chkDenki_Toku
            chkKyokaGyoshu(17) = chkKan_Han
            chkKyokaGyoshu(18) = chkKan_Toku
            chkKyokaGyoshu(19) = chkTile_Han
            chkKyokaGyoshu(20) = chkTile_Toku
            chkKyokaGyoshu(21) = chkKoKozobutsu_Han
            chkKyokaGyoshu(22) = chkKoKozobutsu_Toku
            chkKyokaGyoshu(23) = chkTekkin_Han
            chkKyokaGyoshu(24) = chkTekkin_Toku
            chkKyokaGyoshu(25) = chkHoso_Han
            chkKyokaGyoshu(26) = chkHoso_Toku
            chkKyokaGyoshu(27) = chkShunsetsu_Han
            chkKyokaGyoshu(28) = chkShunsetsu_Toku
            chkKyokaGyoshu(29) = chkBankin_Han
            chkKyokaGyoshu(30) = chkBankin_Toku
            chkKyokaGyoshu(31) = chkGlass_Han
            chkKyokaGyoshu(32) = chkGlass_Toku
            chkKyokaGyoshu(33) = chkToso_Han
            chkKyokaGyoshu(34) = chkToso_Toku
            chkKyokaGyoshu(35) = chkBosui_Han
            chkKyokaGyoshu(36) = chkBosui_Toku
            chkKyokaGyoshu(37) = chkNaiso_Han
            chkKyokaGyoshu(38) = chkNaiso_Toku
            chkKyokaGyoshu(39) = chkKikaiKigu_Han
            chkKyokaGyoshu(40) = chkKikaiKigu_Toku
            chkKyokaGyoshu(41) = chkNetsuZetsuen_Han
            chkKyokaGyoshu(42) = chkNetsuZetsuen_Toku
            chkKyokaGyoshu(43) = chkDenkiTsushin_Han
            chkKyokaGyoshu(44) = chkDenkiTsushin_Toku
            chkKyokaGyoshu(45) = chkZoen_Han
            chkKyokaGyoshu(46) = chkZoen_Toku
            chkKyokaGyoshu(47) = chkSakusei_Han
            chkKyokaGyoshu(48) = chkSakusei_Toku
            chkKyokaGyoshu(49) = chkTategu_Han
            chkKyokaGyoshu(50) = chkTategu_Toku
            chkKyokaGyoshu(51) = chkSuido_Han
            chkKyokaGyoshu(52) = chkSuido_Toku
            chkKyokaGyoshu(53) = chkShobo_Han
            chkKyokaGyoshu(54) = chkShobo_Toku
            chkKyokaGyoshu(55) = chkSeiso_Han
            chkKyokaGyoshu(56) = chkSeiso_Toku
            chkKyokaGyoshu(57) = chkKaitai_Han
            chkKyokaGyoshu(58) = chkKaitai_Toku
            ' The bound 58 must match the last index assigned above. Adding a trade means
            ' extending this list and this bound, plus the Enter, Leave and CheckedChanged Handles
            ' lists and both Select Case groups in ChangeChkKyokaGyoshuLblColor.
            For iCnt As Integer = 1 To 58
                CType(chkKyokaGyoshu(iCnt), CheckBox).Tag = iCnt
            Next

            ' Initial focus goes to chkShinki. That box is not in the trade Enter list, so no
            ' label turns blue at startup.
            chkShinki.Select()

            ' bLoad is cleared only after the arrays and Tags are set, so from here on every check
            ' change marks the form edited.
            bLoad = False

        Catch ex As Exception
            ' bLoad is reset before the message and Me.Close, so the handlers are not left
            ' suppressed. Any exception during setup shows its text and closes the form instead of
            ' leaving it half initialised.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

#End Region

#Region " フォームクロージング時 "
    ''' <summary>
    ''' Yes saves and then lets the form close, No closes without saving, and Cancel or a failed
    ''' save keeps the form open. The dialog appears only when bEdit is True.
    ''' </summary>
    Private Sub frmKyokaHyoshiOsaka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' bEdit is set by the two CheckedChanged handlers below once loading has finished. While
        ' it is False, the form closes with no prompt.
        If Me.bEdit = True Then
            Dim dsBtn As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If dsBtn = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then e.Cancel = True
            ElseIf dsBtn = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region " リサイズ時 "
    Private Sub frmKyokaHyoshiOsaka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' A minimised window has a tiny client area. Returning here keeps the last position
            ' until the window is restored and Resize runs again.
            If Me.WindowState = FormWindowState.Minimized Then Exit Sub
            ' No positioning happens while the load event is still running.
            If Me.bLoad = True Then Exit Sub
            ' AutoScroll is off while the sheet moves and is switched back on at the end of the
            ' method.
            Me.pnlBase.AutoScroll = False
            Dim pnl As Panel = Me.pnlSheet

            ' Centring needs more than 20 pixels of margin on each side. For example, with a base
            ' 800 wide and a sheet 600 wide, 800 > 640, so Left = (800 - 600) \ 2 = 100. With a
            ' base 630 wide the test fails and Left is pinned at 20. Integer division keeps the
            ' result whole.
            If Me.pnlBase.Width > (pnl.Width + 40) Then
                pnl.Left = (Me.pnlBase.Width - pnl.Width) \ 2
            Else
                pnl.Left = 20
            End If
            ' Height follows the same rule. A base 700 high and a sheet 500 high gives Top = 100,
            ' while a base of 540 or less pins Top at 20.
            If Me.pnlBase.Height > (pnl.Height + 40) Then
                pnl.Top = (Me.pnlBase.Height - pnl.Height) \ 2
            Else
                pnl.Top = 20
            End If

            ' When only one axis is pinned at 20, the centred axis moves 8 pixels toward the
            ' origin, so Left 100 with Top 20 becomes 92. Centring can itself give exactly 20 (a
            ' difference of 41 gives 41 \ 2 = 20), and these checks treat that value the same as a
            ' pinned axis.
            If pnl.Left > 20 And pnl.Top = 20 Then pnl.Left = pnl.Left - 8
            If pnl.Left = 20 And pnl.Top > 20 Then pnl.Top = pnl.Top - 8

            ' Both values at 20 sends the sheet to 10,10. This also catches a value reduced to 20
            ' just above: Left 28 with Top 20 becomes 20 and 20, then lands here.
            If pnl.Left = 20 And pnl.Top = 20 Then
                pnl.Left = 10
                pnl.Top = 10
            End If

            ' The shadow panel sits 10 pixels right of and below the sheet, so it has to follow
            ' every change to the sheet's position.
            pnlShadow.Left = pnl.Left + 10
            pnlShadow.Top = pnl.Top + 10
            pnl = Nothing

            Me.pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " チェックボックスにフォーカスが来た時 "
    ''' <summary>
    ''' Entering any of the 58 trade boxes turns that box's two labels blue through
    ''' ChangeChkKyokaGyoshuLblColor. A box left out of this Handles list gets no highlight.
    ''' </summary>
    Private Sub chkKyokaGyoshu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDoboku_Toku.Enter, chkDoboku_Han.Enter, _
        chkKenchiku_Toku.Enter, chkKenchiku_Han.Enter, chkDaiku_Toku.Enter, chkDaiku_Han.Enter, chkSakan_Toku.Enter, chkSakan_Han.Enter, _
        chkTobiDoko_Toku.Enter, chkTobiDoko_Han.Enter, chkIshi_Toku.Enter, chkIshi_Han.Enter, chkYane_Toku.Enter, chkYane_Han.Enter, _
        chkDenki_Toku.Enter, chkDenki_Han.Enter, _
        chkKan_Toku.Enter, chkKan_Han.Enter, chkTile_Toku.Enter, chkTile_Han.Enter, chkKoKozobutsu_Toku.Enter, chkKoKozobutsu_Han.Enter, _
        chkTekkin_Toku.Enter, chkTekkin_Han.Enter, chkHoso_Toku.Enter, chkHoso_Han.Enter, chkShunsetsu_Toku.Enter, chkShunsetsu_Han.Enter, _
        chkBankin_Toku.Enter, chkBankin_Han.Enter, chkGlass_Toku.Enter, chkGlass_Han.Enter, chkToso_Toku.Enter, chkToso_Han.Enter, _
        chkBosui_Toku.Enter, chkBosui_Han.Enter, chkNaiso_Toku.Enter, chkNaiso_Han.Enter, chkKikaiKigu_Toku.Enter, chkKikaiKigu_Han.Enter, _
        chkNetsuZetsuen_Toku.Enter, chkNetsuZetsuen_Han.Enter, chkDenkiTsushin_Toku.Enter, chkDenkiTsushin_Han.Enter, _
        chkZoen_Toku.Enter, chkZoen_Han.Enter, chkSakusei_Toku.Enter, chkSakusei_Han.Enter, chkTategu_Toku.Enter, chkTategu_Han.Enter, _
        chkSuido_Toku.Enter, chkSuido_Han.Enter, chkShobo_Toku.Enter, chkShobo_Han.Enter, chkSeiso_Toku.Enter, chkSeiso_Han.Enter, _
        chkKaitai_Toku.Enter, chkKaitai_Han.Enter

        Try

            Dim chk As CheckBox = CType(sender, CheckBox)
            ChangeChkKyokaGyoshuLblColor(chk.Name, Color.Blue)

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " チェックボックスがフォーカスを離れた時 "
    ''' <summary>
    ''' Leaving a box sets the same two labels back to SystemColors.ControlText, undoing what the
    ''' Enter handler did.
    ''' </summary>
    Private Sub chkKyokaGyoshu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDoboku_Toku.Leave, chkDoboku_Han.Leave, _
        chkKenchiku_Toku.Leave, chkKenchiku_Han.Leave, chkDaiku_Toku.Leave, chkDaiku_Han.Leave, chkSakan_Toku.Leave, chkSakan_Han.Leave, _
        chkTobiDoko_Toku.Leave, chkTobiDoko_Han.Leave, chkIshi_Toku.Leave, chkIshi_Han.Leave, chkYane_Toku.Leave, chkYane_Han.Leave, _
        chkDenki_Toku.Leave, chkDenki_Han.Leave, _
        chkKan_Toku.Leave, chkKan_Han.Leave, chkTile_Toku.Leave, chkTile_Han.Leave, chkKoKozobutsu_Toku.Leave, chkKoKozobutsu_Han.Leave, _
        chkTekkin_Toku.Leave, chkTekkin_Han.Leave, chkHoso_Toku.Leave, chkHoso_Han.Leave, chkShunsetsu_Toku.Leave, chkShunsetsu_Han.Leave, _
        chkBankin_Toku.Leave, chkBankin_Han.Leave, chkGlass_Toku.Leave, chkGlass_Han.Leave, chkToso_Toku.Leave, chkToso_Han.Leave, _
        chkBosui_Toku.Leave, chkBosui_Han.Leave, chkNaiso_Toku.Leave, chkNaiso_Han.Leave, chkKikaiKigu_Toku.Leave, chkKikaiKigu_Han.Leave, _
        chkNetsuZetsuen_Toku.Leave, chkNetsuZetsuen_Han.Leave, chkDenkiTsushin_Toku.Leave, chkDenkiTsushin_Han.Leave, _
        chkZoen_Toku.Leave, chkZoen_Han.Leave, chkSakusei_Toku.Leave, chkSakusei_Han.Leave, chkTategu_Toku.Leave, chkTategu_Han.Leave, _
        chkSuido_Toku.Leave, chkSuido_Han.Leave, chkShobo_Toku.Leave, chkShobo_Han.Leave, chkSeiso_Toku.Leave, chkSeiso_Han.Leave, _
        chkKaitai_Toku.Leave, chkKaitai_Han.Leave

        Try

            Dim chk As CheckBox = CType(sender, CheckBox)
            ChangeChkKyokaGyoshuLblColor(chk.Name, SystemColors.ControlText)

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " チェックボックスの色変更 "
    ''' <summary>
    ''' Each trade box maps to two labels: the trade's row label, and the shared column label
    ''' (lblHan for _Han boxes, lblToku for _Toku boxes). For example, chkTile_Toku colours lblTile
    ''' and lblToku. A name that matches no case changes nothing.
    ''' </summary>
    Private Sub ChangeChkKyokaGyoshuLblColor(ByVal chkBoxName As String, ByVal col As Color)
        Try

            ' Each case compares against the box's own Name property rather than fixed text, so
            ' the lookup still works after a box is renamed.
            Select Case chkBoxName

                ' The two boxes of a trade share one row label. lblDoboku is coloured by
                ' chkDoboku_Han here and by chkDoboku_Toku in the _Toku group.
                Case chkDoboku_Han.Name
                    Me.lblDoboku.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkKenchiku_Han.Name
                    Me.lblKenchiku.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkDaiku_Han.Name
                    Me.lblDaiku.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkSakan_Han.Name
                    Me.lblSakan.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkTobiDoko_Han.Name
                    Me.lblTobiDoko.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkIshi_Han.Name
                    Me.lblIshi.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkYane_Han.Name
                    Me.lblYane.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkDenki_Han.Name
                    Me.lblDenki.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkKan_Han.Name
                    Me.lblKan.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkTile_Han.Name
                    Me.lblTile.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkKoKozobutsu_Han.Name
                    Me.lblKoKozobutsu.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkTekkin_Han.Name
                    Me.lblTekkin.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkHoso_Han.Name
                    Me.lblHoso.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkShunsetsu_Han.Name
                    Me.lblShunsetsu.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkBankin_Han.Name
                    Me.lblBankin.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkGlass_Han.Name
                    Me.lblGlass.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkToso_Han.Name
                    Me.lblToso.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkBosui_Han.Name
                    Me.lblBosui.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkNaiso_Han.Name
                    Me.lblNaiso.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkKikaiKigu_Han.Name
                    Me.lblKikaiKigu.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkNetsuZetsuen_Han.Name
                    Me.lblNetsuZetsuen.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkDenkiTsushin_Han.Name
                    Me.lblDenkiTsushin.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkZoen_Han.Name
                    Me.lblZoen.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkSakusei_Han.Name
                    Me.lblSakusei.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkTategu_Han.Name
                    Me.lblTategu.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkSuido_Han.Name
                    Me.lblSuido.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkShobo_Han.Name
                    Me.lblShobo.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkSeiso_Han.Name
                    Me.lblSeiso.ForeColor = col
                    Me.lblHan.ForeColor = col
                Case chkKaitai_Han.Name
                    Me.lblKaitai.ForeColor = col
                    Me.lblHan.ForeColor = col
                ' The _Toku group repeats the _Han group above, with lblToku in place of lblHan.
                Case chkDoboku_Toku.Name
                    Me.lblDoboku.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkKenchiku_Toku.Name
                    Me.lblKenchiku.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkDaiku_Toku.Name
                    Me.lblDaiku.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkSakan_Toku.Name
                    Me.lblSakan.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkTobiDoko_Toku.Name
                    Me.lblTobiDoko.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkIshi_Toku.Name
                    Me.lblIshi.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkYane_Toku.Name
                    Me.lblYane.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkDenki_Toku.Name
                    Me.lblDenki.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkKan_Toku.Name
                    Me.lblKan.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkTile_Toku.Name
                    Me.lblTile.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkKoKozobutsu_Toku.Name
                    Me.lblKoKozobutsu.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkTekkin_Toku.Name
                    Me.lblTekkin.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkHoso_Toku.Name
                    Me.lblHoso.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkShunsetsu_Toku.Name
                    Me.lblShunsetsu.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkBankin_Toku.Name
                    Me.lblBankin.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkGlass_Toku.Name
                    Me.lblGlass.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkToso_Toku.Name
                    Me.lblToso.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkBosui_Toku.Name
                    Me.lblBosui.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkNaiso_Toku.Name
                    Me.lblNaiso.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkKikaiKigu_Toku.Name
                    Me.lblKikaiKigu.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkNetsuZetsuen_Toku.Name
                    Me.lblNetsuZetsuen.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkDenkiTsushin_Toku.Name
                    Me.lblDenkiTsushin.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkZoen_Toku.Name
                    Me.lblZoen.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkSakusei_Toku.Name
                    Me.lblSakusei.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkTategu_Toku.Name
                    Me.lblTategu.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkSuido_Toku.Name
                    Me.lblSuido.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkShobo_Toku.Name
                    Me.lblShobo.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkSeiso_Toku.Name
                    Me.lblSeiso.ForeColor = col
                    Me.lblToku.ForeColor = col
                Case chkKaitai_Toku.Name
                    Me.lblKaitai.ForeColor = col
                    Me.lblToku.ForeColor = col

            End Select

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " 申請区分にチェックを入れた時 "
    ''' <summary>
    ''' A change to any application-category box after load only marks the form edited. This handler
    ''' does nothing else with the other category boxes.
    ''' </summary>
    Private Sub chkShinseiKubun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShinki.CheckedChanged, _
        chkGyoshuTsuika.CheckedChanged, chkKyokaGaeShinki.CheckedChanged, chkHanTokuShinki.CheckedChanged, chkHanToku_Koshin.CheckedChanged, _
        chkHanToku_Gyoshu.CheckedChanged, chkKoshin.CheckedChanged, chkGyoshu_Koshin.CheckedChanged, _
        chkHanToku_Gyoshu_Koshin.CheckedChanged
        ' Returning while bLoad is True means values set during loading do not cause a save prompt
        ' on close.
        If Me.bLoad = True Then Exit Sub
        Me.bEdit = True
    End Sub
#End Region

#Region " 許可業種にチェックを入れた時 "
    Private Sub chkKyokaGyoshu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDoboku_Toku.CheckedChanged, chkDoboku_Han.CheckedChanged, _
        chkKenchiku_Toku.CheckedChanged, chkKenchiku_Han.CheckedChanged, chkDaiku_Toku.CheckedChanged, chkDaiku_Han.CheckedChanged, chkSakan_Toku.CheckedChanged, chkSakan_Han.CheckedChanged, _
        chkTobiDoko_Toku.CheckedChanged, chkTobiDoko_Han.CheckedChanged, chkIshi_Toku.CheckedChanged, chkIshi_Han.CheckedChanged, chkYane_Toku.CheckedChanged, chkYane_Han.CheckedChanged, _
        chkDenki_Toku.CheckedChanged, chkDenki_Han.CheckedChanged, _
        chkKan_Toku.CheckedChanged, chkKan_Han.CheckedChanged, chkTile_Toku.CheckedChanged, chkTile_Han.CheckedChanged, chkKoKozobutsu_Toku.CheckedChanged, chkKoKozobutsu_Han.CheckedChanged, _
        chkTekkin_Toku.CheckedChanged, chkTekkin_Han.CheckedChanged, chkHoso_Toku.CheckedChanged, chkHoso_Han.CheckedChanged, chkShunsetsu_Toku.CheckedChanged, chkShunsetsu_Han.CheckedChanged, _
        chkBankin_Toku.CheckedChanged, chkBankin_Han.CheckedChanged, chkGlass_Toku.CheckedChanged, chkGlass_Han.CheckedChanged, chkToso_Toku.CheckedChanged, chkToso_Han.CheckedChanged, _
        chkBosui_Toku.CheckedChanged, chkBosui_Han.CheckedChanged, chkNaiso_Toku.CheckedChanged, chkNaiso_Han.CheckedChanged, chkKikaiKigu_Toku.CheckedChanged, chkKikaiKigu_Han.CheckedChanged, _
        chkNetsuZetsuen_Toku.CheckedChanged, chkNetsuZetsuen_Han.CheckedChanged, chkDenkiTsushin_Toku.CheckedChanged, chkDenkiTsushin_Han.CheckedChanged, _
        chkZoen_Toku.CheckedChanged, chkZoen_Han.CheckedChanged, chkSakusei_Toku.CheckedChanged, chkSakusei_Han.CheckedChanged, chkTategu_Toku.CheckedChanged, chkTategu_Han.CheckedChanged, _
        chkSuido_Toku.CheckedChanged, chkSuido_Han.CheckedChanged, chkShobo_Toku.CheckedChanged, chkShobo_Han.CheckedChanged, chkSeiso_Toku.CheckedChanged, chkSeiso_Han.CheckedChanged, _
        chkKaitai_Toku.CheckedChanged, chkKaitai_Han.CheckedChanged

        Try
            ' Load-time changes are ignored, as in the category handler. Here the check sits
            ' inside the Try.
            If Me.bLoad = True Then Exit Sub

            Dim chk As CheckBox = CType(sender, CheckBox)
            ' The changed box goes to ChangeChkKyokaGyoshuChecked first. bEdit is set only after
            ' that call returns normally.
            ChangeChkKyokaGyoshuChecked(chk)

            Me.bEdit = True

        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
