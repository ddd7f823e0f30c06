' Handles keyboard navigation, paired exclusion and loading for this form's checkbox sheet, plus
' its menu, toolbar and print commands. Up and Down move focus through two tag-ordered checkbox
' groups, reading positions through GetChkTag and wrapping at each end, while every checkbox
' passes its KeyDown to EnterKeyDown. ChangeChkKyokaGyoshuChecked keeps each _Han box and its
' _Toku counterpart from both being checked. InitMnu, InitTlb and InitPnlSheet set images and lay
' out the sheet. LoadKyokaShinseiHyoshiData fills the checkboxes from t27_KYOKA_SHINSEI_HYOSHI
' under a lock that it releases on every exit, and the print and preview commands use the shared
' bEdit flag to offer a save first.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    '****************************
    '*許可申請業種にチェックをつける
    '****************************
    Private Sub ChangeChkKyokaGyoshuChecked(ByVal chk As System.Windows.Forms.CheckBox)
        ' Keeps a _Han box and its _Toku counterpart for the same trade from both being checked:
        ' when the box passed in is checked, its partner is cleared, so checking chkDoboku_Toku
        ' while chkDoboku_Han is checked leaves only chkDoboku_Toku set. Exceptions are caught and
        ' ignored.
        Try
            ' Unchecking needs no partner change, so only a checked box goes further; if clearing
            ' the partner below leads back here through a change handler, that call returns at
            ' once because the partner is then unchecked.
            If chk.Checked = False Then Exit Sub
            Dim ChkName As String = chk.Name
            ' The branch is chosen by comparing Name strings, so a checkbox whose Name matches
            ' none of these controls falls through and changes nothing.
            Select Case ChkName
                ' First half: each _Han box clears its matching _Toku box.
                Case chkDoboku_Han.Name
                    chkDoboku_Toku.Checked = False
                Case chkKenchiku_Han.Name
                    chkKenchiku_Toku.Checked = False
                Case chkDaiku_Han.Name
                    chkDaiku_Toku.Checked = False
                Case chkSakan_Han.Name
                    chkSakan_Toku.Checked = False
                Case chkTobiDoko_Han.Name
                    chkTobiDoko_Toku.Checked = False
                Case chkIshi_Han.Name
                    chkIshi_Toku.Checked = False
                Case chkYane_Han.Name
                    chkYane_Toku.Checked = False
                Case chkDenki_Han.Name
                    chkDenki_Toku.Checked = False
                Case chkKan_Han.Name
                    chkKan_Toku.Checked = False
                Case chkTile_Han.Name
                    chkTile_Toku.Checked = False
                Case chkKoKozobutsu_Han.Name
                    chkKoKozobutsu_Toku.Checked = False
                Case chkTekkin_Han.Name
                    chkTekkin_Toku.Checked = False
                Case chkHoso_Han.Name
                    chkHoso_Toku.Checked = False
                Case chkShunsetsu_Han.Name
                    chkShunsetsu_Toku.Checked = False
                Case chkBankin_Han.Name
                    chkBankin_Toku.Checked = False
                Case chkGlass_Han.Name
                    chkGlass_Toku.Checked = False
                Case chkToso_Han.Name
                    chkToso_Toku.Checked = False
                Case chkBosui_Han.Name
                    chkBosui_Toku.Checked = False
                Case chkNaiso_Han.Name
                    chkNaiso_Toku.Checked = False
                Case chkKikaiKigu_Han.Name
                    chkKikaiKigu_Toku.Checked = False
                Case chkNetsuZetsuen_Han.Name
                    chkNetsuZetsuen_Toku.Checked = False
                Case chkDenkiTsushin_Han.Name
                    chkDenkiTsushin_Toku.Checked = False
                Case chkZoen_Han.Name
                    chkZoen_Toku.Checked = False
                Case chkSakusei_Han.Name
                    chkSakusei_Toku.Checked = False
                Case chkTategu_Han.Name
                    chkTategu_Toku.Checked = False
                Case chkSuido_Han.Name
                    chkSuido_Toku.Checked = False
                Case chkShobo_Han.Name
                    chkShobo_Toku.Checked = False
                Case chkSeiso_Han.Name
                    chkSeiso_Toku.Checked = False
                Case chkKaitai_Han.Name
                    chkKaitai_Toku.Checked = False
                ' Second half mirrors the first: each _Toku box clears its matching _Han box, so
                ' the pairing holds whichever side is clicked.
                Case chkDoboku_Toku.Name
                    chkDoboku_Han.Checked = False
                Case chkKenchiku_Toku.Name
                    chkKenchiku_Han.Checked = False
                Case chkDaiku_Toku.Name
                    chkDaiku_Han.Checked = False
                Case chkSakan_Toku.Name
                    chkSakan_Han.Checked = False
                Case chkTobiDoko_Toku.Name
                    chkTobiDoko_Han.Checked = False
                Case chkIshi_Toku.Name
                    chkIshi_Han.Checked = False
                Case chkYane_Toku.Name
                    chkYane_Han.Checked = False
                Case chkDenki_Toku.Name
                    chkDenki_Han.Checked = False
                Case chkKan_Toku.Name
                    chkKan_Han.Checked = False
                Case chkTile_Toku.Name
                    chkTile_Han.Checked = False
                Case chkKoKozobutsu_Toku.Name
                    chkKoKozobutsu_Han.Checked = False
                Case chkTekkin_Toku.Name
                    chkTekkin_Han.Checked = False
                Case chkHoso_Toku.Name
                    chkHoso_Han.Checked = False
                Case chkShunsetsu_Toku.Name
                    chkShunsetsu_Han.Checked = False
                Case chkBankin_Toku.Name
                    chkBankin_Han.Checked = False
                Case chkGlass_Toku.Name
                    chkGlass_Han.Checked = False
                Case chkToso_Toku.Name
                    chkToso_Han.Checked = False
                Case chkBosui_Toku.Name
                    chkBosui_Han.Checked = False
                Case chkNaiso_Toku.Name
                    chkNaiso_Han.Checked = False
                Case chkKikaiKigu_Toku.Name
                    chkKikaiKigu_Han.Checked = False
                Case chkNetsuZetsuen_Toku.Name
                    chkNetsuZetsuen_Han.Checked = False
                Case chkDenkiTsushin_Toku.Name
                    chkDenkiTsushin_Han.Checked = False
                Case chkZoen_Toku.Name
                    chkZoen_Han.Checked = False
                Case chkSakusei_Toku.Name
                    chkSakusei_Han.Checked = False
                Case chkTategu_Toku.Name
                    chkTategu_Han.Checked = False
                Case chkSuido_Toku.Name
                    chkSuido_Han.Checked = False
                Case chkShobo_Toku.Name
                    chkShobo_Han.Checked = False
                Case chkSeiso_Toku.Name
                    chkSeiso_Han.Checked = False
                Case chkKaitai_Toku.Name
                    chkKaitai_Han.Checked = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves focus with Up and Down among the boxes held in chkShinseiKubun, using each sender's
    ''' Tag as its position from 1 to 9.
    ''' </summary>
    Private Sub chkShinseiKubun_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles chkHanToku_Gyoshu_Koshin.PreviewKeyDown, _
            chkGyoshu_Koshin.PreviewKeyDown, chkHanToku_Koshin.PreviewKeyDown, chkHanToku_Gyoshu.PreviewKeyDown, _
            chkKoshin.PreviewKeyDown, chkGyoshuTsuika.PreviewKeyDown, chkHanTokuShinki.PreviewKeyDown, _
            chkKyokaGaeShinki.PreviewKeyDown, chkShinki.PreviewKeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            ' Marking the arrow key as an input key makes the checkbox handle it instead of the
            ' form's default focus navigation; it is set even when the tag is out of range, so an
            ' unreadable tag gives no focus move at all.
            e.IsInputKey = True
            Dim iTag As Integer = GetChkTag(sender)
            ' Tags 2 to 9 step back by one, e.g. tag 5 selects chkShinseiKubun(4); tag 1 wraps to
            ' 9. A tag of 0, returned when the Tag cannot be read, matches neither branch.
            If 2 <= iTag And iTag <= 9 Then
                chkShinseiKubun(iTag - 1).Select()
            ElseIf iTag = 1 Then
                chkShinseiKubun(9).Select()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            e.IsInputKey = True
            Dim iTag As Integer = GetChkTag(sender)
            ' Down mirrors Up: tags 1 to 8 step forward, e.g. tag 8 selects chkShinseiKubun(9),
            ' and tag 9 wraps round to 1.
            If 1 <= iTag And iTag <= 8 Then
                chkShinseiKubun(iTag + 1).Select()
            ElseIf iTag = 9 Then
                chkShinseiKubun(1).Select()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same wrapping navigation as chkShinseiKubun_PreviewKeyDown to the chkKyokaGyoshu
    ''' boxes, whose tags run from 1 to 58.
    ''' </summary>
    Private Sub chkKyokaGyoshu_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles chkSeiso_Toku.PreviewKeyDown, _
            chkShobo_Toku.PreviewKeyDown, chkSuido_Toku.PreviewKeyDown, chkTategu_Toku.PreviewKeyDown, _
            chkSakusei_Toku.PreviewKeyDown, chkZoen_Toku.PreviewKeyDown, chkDenkiTsushin_Toku.PreviewKeyDown, _
            chkNetsuZetsuen_Toku.PreviewKeyDown, chkKikaiKigu_Toku.PreviewKeyDown, chkNaiso_Toku.PreviewKeyDown, _
            chkBosui_Toku.PreviewKeyDown, chkToso_Toku.PreviewKeyDown, chkGlass_Toku.PreviewKeyDown, _
            chkBankin_Toku.PreviewKeyDown, chkShunsetsu_Toku.PreviewKeyDown, chkHoso_Toku.PreviewKeyDown, _
            chkTekkin_Toku.PreviewKeyDown, chkKoKozobutsu_Toku.PreviewKeyDown, chkTile_Toku.PreviewKeyDown, _
            chkKan_Toku.PreviewKeyDown, chkDenki_Toku.PreviewKeyDown, chkYane_Toku.PreviewKeyDown, _
            chkIshi_Toku.PreviewKeyDown, chkTobiDoko_Toku.PreviewKeyDown, chkSakan_Toku.PreviewKeyDown, _
            chkDaiku_Toku.PreviewKeyDown, chkKenchiku_Toku.PreviewKeyDown, chkDoboku_Toku.PreviewKeyDown, _
            chkSeiso_Han.PreviewKeyDown, chkShobo_Han.PreviewKeyDown, chkSuido_Han.PreviewKeyDown, _
            chkTategu_Han.PreviewKeyDown, chkSakusei_Han.PreviewKeyDown, chkZoen_Han.PreviewKeyDown, _
            chkDenkiTsushin_Han.PreviewKeyDown, chkNetsuZetsuen_Han.PreviewKeyDown, chkKikaiKigu_Han.PreviewKeyDown, _
            chkNaiso_Han.PreviewKeyDown, chkBosui_Han.PreviewKeyDown, chkToso_Han.PreviewKeyDown, _
            chkGlass_Han.PreviewKeyDown, chkBankin_Han.PreviewKeyDown, chkShunsetsu_Han.PreviewKeyDown, _
            chkHoso_Han.PreviewKeyDown, chkTekkin_Han.PreviewKeyDown, chkKoKozobutsu_Han.PreviewKeyDown, _
            chkTile_Han.PreviewKeyDown, chkKan_Han.PreviewKeyDown, chkDenki_Han.PreviewKeyDown, _
            chkYane_Han.PreviewKeyDown, chkIshi_Han.PreviewKeyDown, chkTobiDoko_Han.PreviewKeyDown, _
            chkSakan_Han.PreviewKeyDown, chkDaiku_Han.PreviewKeyDown, chkKenchiku_Han.PreviewKeyDown, _
            chkDoboku_Han.PreviewKeyDown, chkKaitai_Toku.PreviewKeyDown, chkKaitai_Han.PreviewKeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            e.IsInputKey = True
            Dim iTag As Integer = GetChkTag(sender)
            ' Tags 2 to 58 move to the previous index; tag 1 wraps to 58, so Up from the first box
            ' lands on the last.
            If 2 <= iTag And iTag <= 58 Then
                chkKyokaGyoshu(iTag - 1).Select()
            ElseIf iTag = 1 Then
                chkKyokaGyoshu(58).Select()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            e.IsInputKey = True
            Dim iTag As Integer = GetChkTag(sender)
            ' Tags 1 to 57 move to the next index, and tag 58 wraps to 1; if boxes are added to
            ' this group, these bounds and both wrap targets must change with them.
            If 1 <= iTag And iTag <= 57 Then
                chkKyokaGyoshu(iTag + 1).Select()
            ElseIf iTag = 58 Then
                chkKyokaGyoshu(1).Select()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads a checkbox's Tag as an integer position for the arrow-key handlers. A sender that is
    ''' not a CheckBox, or a Tag that CInt cannot convert, gives 0, which neither handler treats as
    ''' a position; a Tag of Nothing also gives 0 through CInt.
    ''' </summary>
    Private Function GetChkTag(ByVal sender As Object) As Integer
        Try
            Dim _chk As CheckBox = DirectCast(sender, CheckBox)
            GetChkTag = CInt(_chk.Tag)
        Catch ex As Exception
            GetChkTag = 0
        End Try
    End Function
    ''' <summary>
    ''' Every checkbox in both groups hands its KeyDown to the shared EnterKeyDown routine, so
    ''' whatever that routine does applies to all of them alike.
    ''' </summary>
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkHanToku_Gyoshu_Koshin.KeyDown, _
            chkGyoshu_Koshin.KeyDown, chkHanToku_Koshin.KeyDown, chkHanToku_Gyoshu.KeyDown, chkKoshin.KeyDown, _
            chkGyoshuTsuika.KeyDown, chkHanTokuShinki.KeyDown, chkKyokaGaeShinki.KeyDown, chkShinki.KeyDown, _
            chkSeiso_Toku.KeyDown, chkShobo_Toku.KeyDown, chkSuido_Toku.KeyDown, chkTategu_Toku.KeyDown, _
            chkSakusei_Toku.KeyDown, chkZoen_Toku.KeyDown, chkDenkiTsushin_Toku.KeyDown, chkNetsuZetsuen_Toku.KeyDown, _
            chkKikaiKigu_Toku.KeyDown, chkNaiso_Toku.KeyDown, chkBosui_Toku.KeyDown, chkToso_Toku.KeyDown, _
            chkGlass_Toku.KeyDown, chkBankin_Toku.KeyDown, chkShunsetsu_Toku.KeyDown, chkHoso_Toku.KeyDown, _
            chkTekkin_Toku.KeyDown, chkKoKozobutsu_Toku.KeyDown, chkTile_Toku.KeyDown, chkKan_Toku.KeyDown, _
            chkDenki_Toku.KeyDown, chkYane_Toku.KeyDown, chkIshi_Toku.KeyDown, chkTobiDoko_Toku.KeyDown, _
            chkSakan_Toku.KeyDown, chkDaiku_Toku.KeyDown, chkKenchiku_Toku.KeyDown, chkDoboku_Toku.KeyDown, _
            chkSeiso_Han.KeyDown, chkShobo_Han.KeyDown, chkSuido_Han.KeyDown, chkTategu_Han.KeyDown, _
            chkSakusei_Han.KeyDown, chkZoen_Han.KeyDown, chkDenkiTsushin_Han.KeyDown, chkNetsuZetsuen_Han.KeyDown, _
            chkKikaiKigu_Han.KeyDown, chkNaiso_Han.KeyDown, chkBosui_Han.KeyDown, chkToso_Han.KeyDown, _
            chkGlass_Han.KeyDown, chkBankin_Han.KeyDown, chkShunsetsu_Han.KeyDown, chkHoso_Han.KeyDown, _
            chkTekkin_Han.KeyDown, chkKoKozobutsu_Han.KeyDown, chkTile_Han.KeyDown, chkKan_Han.KeyDown, _
            chkDenki_Han.KeyDown, chkYane_Han.KeyDown, chkIshi_Han.KeyDown, chkTobiDoko_Han.KeyDown, _
            chkSakan_Han.KeyDown, chkDaiku_Han.KeyDown, chkKenchiku_Han.KeyDown, chkDoboku_Han.KeyDown, _
            chkKaitai_Toku.KeyDown, chkKaitai_Han.KeyDown
        EnterKeyDown(e)
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Passes the current CustID and this form's Name to InputShinseishaData, together with the
        ' literal 27.
        InputShinseishaData(CustID, Me.Name, 27)
    End Sub

    Private Sub btnGyoshuSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGyoshuSansho.Click
        ' Only an OK reply runs LoadKyokaGyoshu; Cancel leaves every checkbox as it is.
        Dim result As DialogResult = MessageBox.Show("建設業許可申請書で申請時において既に許可を受けている業種にチェックを付けます。　" & vbCrLf & vbCrLf & _
                                   "よろしいですか？", "許可業種参照", _
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If result = DialogResult.OK Then
            LoadKyokaGyoshu()
        End If
    End Sub

    '**************************************************'
    'ツールバー・メニューイベントプロシージャ
    '**************************************************'

    '終了
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        '終了
        Me.Close()
    End Sub

    '上書き保存
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The Boolean result of SaveData is not checked here, whereas in the print and preview
        ' handlers a False result stops the command.
        SaveData()
    End Sub

    '印刷
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' With unsaved edits the user gets three choices: Yes saves first and abandons printing if
        ' SaveData returns False, No prints the current state without saving, and Cancel abandons
        ' printing.
        If bEdit = True Then
            Dim _result As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                                          MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If _result = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf _result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷処理
        PrintRootForm = Me
        ' PrintRootForm and PrintCustID are shared values assigned just before PrintPreview is
        ' called; this call differs from the preview handler's only by passing True as the first
        ' argument.
        PrintCustID = CustID
        PrintPreview(True, "*建設業許可申請書　表紙*", "*建設業許可申請書 表紙*", False)
    End Sub

    '印刷プレビュー
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' Same save prompt as the print handler, with the same Yes, No and Cancel outcomes.
        If bEdit = True Then
            Dim _result As DialogResult = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                                          MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If _result = DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf _result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷処理
        PrintRootForm = Me
        PrintCustID = CustID
        ' Passing False as the first argument is the only difference from the call in
        ' mnuFilePrint_Click.
        PrintPreview(False, "*建設業許可申請書　表紙*", "*建設業許可申請書 表紙*", False)
    End Sub

    '**************************************************'
    '画面表示
    '**************************************************'
    '*****************
    'メニュー設定
    '*****************
    Private Sub InitMnu()

        Try
            ' Menu images are looked up by key in the shared frmIcon.imglstMain256 list; a key
            ' missing from the list yields Nothing, so that item shows no image, and any exception
            ' is caught and ignored.
            Dim imgLst As ImageList = frmIcon.imglstMain256

            mnuFileSave.Image = imgLst.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgLst.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgLst.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgLst.Images("IDM_MNUFILEEXIT")

            ' Clearing the local variable drops only this reference; the ImageList itself still
            ' belongs to frmIcon.
            imgLst = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitTlb()

        Try
            ' Toolbar buttons use the same image keys as their menu counterparts, so each command
            ' shows the same icon in both places.
            Dim imgLst As ImageList = frmIcon.imglstMain256

            '標準ボタン
            tlbBtnExit.Image = imgLst.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgLst.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgLst.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgLst.Images("IDM_MNUFILEPREV")

            imgLst = Nothing
        Catch ex As Exception

        End Try

    End Sub

    '*****************
    'シート初期設定
    '*****************
    Private Sub InitPnlSheet()
        ' Scrolling is turned off while the sheet is placed and is turned back on only after every
        ' position below has been set.
        pnlBase.Dock = DockStyle.Fill
        pnlBase.AutoScroll = False
        With pnlSheet
            ' The sheet is centered only when the base panel is more than 40 pixels wider than it;
            ' otherwise it is pinned 20 pixels from the edge. Example: base width 1000 and sheet
            ' width 800 give Left = 200 \ 2 = 100, while a base width of 830 gives Left = 20.
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            ' Vertical placement follows the same rule, using heights.
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            ' When only one axis could be centered, that offset is pulled back by 8 pixels; e.g.
            ' Left 100 with Top pinned at 20 becomes Left 92, and Top 60 with Left pinned becomes
            ' Top 52.
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            ' When neither axis fits, both margins shrink from 20 to 10. Because the checks run in
            ' sequence, a centered Left of exactly 28 with Top pinned drops to 20 above and then
            ' to 10 here.
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If

            ' The shadow panel copies the sheet's size and sits 10 pixels right of and below it,
            ' so it has to follow the sheet's final position.
            pnlShadow.Size = pnlSheet.Size
            pnlShadow.Left = pnlSheet.Left + 10
            pnlShadow.Top = pnlSheet.Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centered across the sheet's width, or pinned at 20 when it is at least
            ' as wide as the sheet, and is always placed 25 from the top.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25

            ' The backing panel takes the label's size, offset 5 pixels right and down from the
            ' label.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True

    End Sub

    Private Function LoadKyokaShinseiHyoshiData() As Boolean
        ' Fills this form's checkboxes from the first matching row and returns True, or returns
        ' False when locking, opening the database or the UseID check fails, or on any exception.
        ' Every exit releases the lock and restores the cursor, and every exit after a successful
        ' OpenDBPrefCustom also closes the connection.
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            '保存パスを設定
            gstrDataPath = DataFolderPath

            '排他処理
            If LockPrefCustomMDB() <= 0 Then
                ' A lock result of zero or less counts as failure; the user may retry or cancel,
                ' and cancelling returns False without opening the database.
                Dim result As DialogResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", _
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.OK Then
                    ' Each pass calls LockPrefCustomMDB again in the loop test; an OK reply just
                    ' loops to retry, and the loop ends as soon as a positive result comes back.
                    Do Until LockPrefCustomMDB() > 0
                        result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", _
                                              MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                        If result = DialogResult.OK Then
                        Else
                            UnLockPrefCustomMDB()
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                        End If
                    Loop
                Else
                    UnLockPrefCustomMDB()
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            End If

            'データベースオープン
            If OpenDBPrefCustom() = False Then
                ' A failed open releases the lock taken above before returning False.
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset
            Dim filter = GetDataFileID()

            ' Only UseID values 1 and 2 query the table; any other value closes the connection,
            ' releases the lock and returns False without touching the checkboxes.
            If UseID = 1 OrElse UseID = 2 Then
                ' The WHERE clause comes from MakeWHERESection applied to DataFileIDStr, and the
                ' extra condition keeps only rows whose disabled column equals 0.
                Dim sqlstr = "SELECT * FROM t27_KYOKA_SHINSEI_HYOSHI" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' The recordset is opened read-only, since this method only reads the rows.
                rs.Open(sqlstr, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' With no matching row, BOF and EOF are both true, so this block is skipped and every
            ' checkbox keeps its current state, yet the function still returns True. With several
            ' rows, only the first is used.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                ' Each checkbox takes its state through LoadCheckState from the field named by its
                ' paired tFld_ constant: the application-type boxes come first, then the _Han
                ' boxes, then the _Toku boxes.
                chkShinki.Checked = LoadCheckState(rs, tFld_Shinki)
                chkKyokaGaeShinki.Checked = LoadCheckState(rs, tFld_KyokaGaeShinki)
                chkHanTokuShinki.Checked = LoadCheckState(rs, tFld_HanTokuShinki)
                chkGyoshuTsuika.Checked = LoadCheckState(rs, tFld_GyoshuTsuika)
                chkKoshin.Checked = LoadCheckState(rs, tFld_Koshin)
                chkHanToku_Gyoshu.Checked = LoadCheckState(rs, tFld_HanToku_Gyoshu)
                chkHanToku_Koshin.Checked = LoadCheckState(rs, tFld_HanToku_Koshin)
                chkGyoshu_Koshin.Checked = LoadCheckState(rs, tFld_Gyoshu_Koshin)
                chkHanToku_Gyoshu_Koshin.Checked = LoadCheckState(rs, tFld_HanToku_Gyoshu_Koshin)

                chkDoboku_Han.Checked = LoadCheckState(rs, tFld_Doboku_Han)
                chkKenchiku_Han.Checked = LoadCheckState(rs, tFld_Kenchiku_Han)
                chkDaiku_Han.Checked = LoadCheckState(rs, tFld_Daiku_Han)
                chkSakan_Han.Checked = LoadCheckState(rs, tFld_Sakan_Han)
                chkTobiDoko_Han.Checked = LoadCheckState(rs, tFld_TobiDoko_Han)
                chkIshi_Han.Checked = LoadCheckState(rs, tFld_Ishi_Han)
                chkYane_Han.Checked = LoadCheckState(rs, tFld_Yane_Han)
                chkDenki_Han.Checked = LoadCheckState(rs, tFld_Denki_Han)
                chkKan_Han.Checked = LoadCheckState(rs, tFld_Kan_Han)
                chkTile_Han.Checked = LoadCheckState(rs, tFld_Tile_Han)
                chkKoKozobutsu_Han.Checked = LoadCheckState(rs, tFld_KoKozobutsu_Han)
                chkTekkin_Han.Checked = LoadCheckState(rs, tFld_Tekkin_Han)
                chkHoso_Han.Checked = LoadCheckState(rs, tFld_Hoso_Han)
                chkShunsetsu_Han.Checked = LoadCheckState(rs, tFld_Shunsetsu_Han)
                chkBankin_Han.Checked = LoadCheckState(rs, tFld_Bankin_Han)
                chkGlass_Han.Checked = LoadCheckState(rs, tFld_Glass_Han)
                chkToso_Han.Checked = LoadCheckState(rs, tFld_Toso_Han)
                chkBosui_Han.Checked = LoadCheckState(rs, tFld_Bosui_Han)
                chkNaiso_Han.Checked = LoadCheckState(rs, tFld_Naiso_Han)
                chkKikaiKigu_Han.Checked = LoadCheckState(rs, tFld_KikaiKigu_Han)
                chkNetsuZetsuen_Han.Checked = LoadCheckState(rs, tFld_NetsuZetsuen_Han)
                chkDenkiTsushin_Han.Checked = LoadCheckState(rs, tFld_DenkiTsushin_Han)
                chkZoen_Han.Checked = LoadCheckState(rs, tFld_Zoen_Han)
                chkSakusei_Han.Checked = LoadCheckState(rs, tFld_Sakusei_Han)
                chkTategu_Han.Checked = LoadCheckState(rs, tFld_Tategu_Han)
                chkSuido_Han.Checked = LoadCheckState(rs, tFld_Suido_Han)
                chkShobo_Han.Checked = LoadCheckState(rs, tFld_Shobo_Han)
                chkSeiso_Han.Checked = LoadCheckState(rs, tFld_Seiso_Han)
                chkKaitai_Han.Checked = LoadCheckState(rs, tFld_Kaitai_Han)


                chkDoboku_Toku.Checked = LoadCheckState(rs, tFld_Doboku_Toku)
                chkKenchiku_Toku.Checked = LoadCheckState(rs, tFld_Kenchiku_Toku)
                chkDaiku_Toku.Checked = LoadCheckState(rs, tFld_Daiku_Toku)
                chkSakan_Toku.Checked = LoadCheckState(rs, tFld_Sakan_Toku)
                chkTobiDoko_Toku.Checked = LoadCheckState(rs, tFld_TobiDoko_Toku)
                chkIshi_Toku.Checked = LoadCheckState(rs, tFld_Ishi_Toku)
                chkYane_Toku.Checked = LoadCheckState(rs, tFld_Yane_Toku)
                chkDenki_Toku.Checked = LoadCheckState(rs, tFld_Denki_Toku)
                chkKan_Toku.Checked = LoadCheckState(rs, tFld_Kan_Toku)
                chkTile_Toku.Checked = LoadCheckState(rs, tFld_Tile_Toku)
                chkKoKozobutsu_Toku.Checked = LoadCheckState(rs, tFld_KoKozobutsu_Toku)
                chkTekkin_Toku.Checked = LoadCheckState(rs, tFld_Tekkin_Toku)
                chkHoso_Toku.Checked = LoadCheckState(rs, tFld_Hoso_Toku)
                chkShunsetsu_Toku.Checked = LoadCheckState(rs, tFld_Shunsetsu_Toku)
                chkBankin_Toku.Checked = LoadCheckState(rs, tFld_Bankin_Toku)
                chkGlass_Toku.Checked = LoadCheckState(rs, tFld_Glass_Toku)
                chkToso_Toku.Checked = LoadCheckState(rs, tFld_Toso_Toku)
                chkBosui_Toku.Checked = LoadCheckState(rs, tFld_Bosui_Toku)
                chkNaiso_Toku.Checked = LoadCheckState(rs, tFld_Naiso_Toku)
                chkKikaiKigu_Toku.Checked = LoadCheckState(rs, tFld_KikaiKigu_Toku)
                chkNetsuZetsuen_Toku.Checked = LoadCheckState(rs, tFld_NetsuZetsuen_Toku)
                chkDenkiTsushin_Toku.Checked = LoadCheckState(rs, tFld_DenkiTsushin_Toku)
                chkZoen_Toku.Checked = LoadCheckState(rs, tFld_Zoen_Toku)
                chkSakusei_Toku.Checked = LoadCheckState(rs, tFld_Sakusei_Toku)
                chkTategu_Toku.Checked = LoadCheckState(rs, tFld_Tategu_Toku)
                chkSuido_Toku.Checked = LoadCheckState(rs, tFld_Suido_Toku)
                chkShobo_Toku.Checked = LoadCheckState(rs, tFld_Shobo_Toku)
                chkSeiso_Toku.Checked = LoadCheckState(rs, tFld_Seiso_Toku)
                chkKaitai_Toku.Checked = LoadCheckState(rs, tFld_Kaitai_Toku)
            End If

            ' The recordset is closed before the connection, and the lock is released last,
            ' reversing the order in which they were taken.
            rs.Close()

            '切断
            CloseDBPrefCustom()

            '排他解除
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            '切断
            CloseDBPrefCustom()

            '排他解除
            UnLockPrefCustomMDB()
            ' By this point the connection has been closed and the lock released whichever step
            ' failed, so neither stays held after a failed load; False tells the caller the form
            ' was not filled.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

End Class
