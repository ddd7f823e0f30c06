' Runs the checkbox, print-option and office-list events for the lower part of the form. Every
' checkbox change sets bEdit unless bLoad or bShow is set, and Enter key presses are passed to
' basKeyBoardEvents.EnterKeyDown. One editing sheet serves both the main office record,
' ShuEigyoshoRec, and the branch offices held in lstJuEigyosho as DictionaryEntry items, each
' keyed by office name with an EigyoshoDataRec value; two radio buttons choose which of them the
' sheet shows. Before the sheet moves to another record, its contents are written back with
' SaveEditingEigyoshoData, and then ShowSelectedEigyoshoData loads the next record. iEditingIndex
' holds the list slot the sheet came from, and bSameIndex lets a re-click on that slot skip the
' save.
Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

#Region "認可申請書下部フォームのイベント処理"
    ''' <summary>
    ''' Colours the label that goes with a checkbox by matching the checkbox's Name. Each checkbox
    ''' stem has three copies, suffixed 0, 1 and 2, and each copy maps to the label with the same
    ''' stem and suffix. A name that matches no case changes nothing, and the empty Catch drops any
    ''' exception.
    ''' </summary>
    Private Sub ChangeChkSenninGyoshuLblColor(ByVal chkBoxName As String, _
                                               ByVal col As Color)
        Try
            ' The comparison is against each control's current Name string, so chkBoxName must
            ' match it exactly, including case, for any label to change.
            Select Case chkBoxName
                Case chkDoboku0.Name : lblDoboku0.ForeColor = col
                Case chkKenchiku0.Name : lblKenchiku0.ForeColor = col
                Case chkDaiku0.Name : lblDaiku0.ForeColor = col
                Case chkSakan0.Name : lblSakan0.ForeColor = col
                Case chkTobiDoko0.Name : lblTobiDoko0.ForeColor = col
                Case chkIshi0.Name : lblIshi0.ForeColor = col
                Case chkYane0.Name : lblYane0.ForeColor = col
                Case chkDenki0.Name : lblDenki0.ForeColor = col
                Case chkKan0.Name : lblKan0.ForeColor = col
                Case chkTile0.Name : lblTile0.ForeColor = col
                Case chkKoKozobutsu0.Name : lblKoKozobutsu0.ForeColor = col
                Case chkTekkin0.Name : lblTekkin0.ForeColor = col
                Case chkHoso0.Name : lblHoso0.ForeColor = col
                Case chkShunsetsu0.Name : lblShunsetsu0.ForeColor = col
                Case chkBankin0.Name : lblBankin0.ForeColor = col
                Case chkGlass0.Name : lblGlass0.ForeColor = col
                Case chkToso0.Name : lblToso0.ForeColor = col
                Case chkBosui0.Name : lblBosui0.ForeColor = col
                Case chkNaiso0.Name : lblNaiso0.ForeColor = col
                Case chkKikaiKigu0.Name : lblKikaiKigu0.ForeColor = col
                Case chkNetsuZetsuen0.Name : lblNetsuZetsuen0.ForeColor = col
                Case chkDenkiTsushin0.Name : lblDenkiTsushin0.ForeColor = col
                Case chkZoen0.Name : lblZoen0.ForeColor = col
                Case chkSakusei0.Name : lblSakusei0.ForeColor = col
                Case chkTategu0.Name : lblTategu0.ForeColor = col
                Case chkSuido0.Name : lblSuido0.ForeColor = col
                Case chkShobo0.Name : lblShobo0.ForeColor = col
                Case chkSeiso0.Name : lblSeiso0.ForeColor = col

                ' The suffix-1 group repeats the same trade list as the suffix-0 group, with its
                ' own labels.
                Case chkDoboku1.Name : lblDoboku1.ForeColor = col
                Case chkKenchiku1.Name : lblKenchiku1.ForeColor = col
                Case chkDaiku1.Name : lblDaiku1.ForeColor = col
                Case chkSakan1.Name : lblSakan1.ForeColor = col
                Case chkTobiDoko1.Name : lblTobiDoko1.ForeColor = col
                Case chkIshi1.Name : lblIshi1.ForeColor = col
                Case chkYane1.Name : lblYane1.ForeColor = col
                Case chkDenki1.Name : lblDenki1.ForeColor = col
                Case chkKan1.Name : lblKan1.ForeColor = col
                Case chkTile1.Name : lblTile1.ForeColor = col
                Case chkKoKozobutsu1.Name : lblKoKozobutsu1.ForeColor = col
                Case chkTekkin1.Name : lblTekkin1.ForeColor = col
                Case chkHoso1.Name : lblHoso1.ForeColor = col
                Case chkShunsetsu1.Name : lblShunsetsu1.ForeColor = col
                Case chkBankin1.Name : lblBankin1.ForeColor = col
                Case chkGlass1.Name : lblGlass1.ForeColor = col
                Case chkToso1.Name : lblToso1.ForeColor = col
                Case chkBosui1.Name : lblBosui1.ForeColor = col
                Case chkNaiso1.Name : lblNaiso1.ForeColor = col
                Case chkKikaiKigu1.Name : lblKikaiKigu1.ForeColor = col
                Case chkNetsuZetsuen1.Name : lblNetsuZetsuen1.ForeColor = col
                Case chkDenkiTsushin1.Name : lblDenkiTsushin1.ForeColor = col
                Case chkZoen1.Name : lblZoen1.ForeColor = col
                Case chkSakusei1.Name : lblSakusei1.ForeColor = col
                Case chkTategu1.Name : lblTategu1.ForeColor = col
                Case chkSuido1.Name : lblSuido1.ForeColor = col
                Case chkShobo1.Name : lblShobo1.ForeColor = col
                Case chkSeiso1.Name : lblSeiso1.ForeColor = col

                ' The suffix-2 group is the third copy of the trade list; a checkbox is added by
                ' putting a case in the matching group.
                Case chkDoboku2.Name : lblDoboku2.ForeColor = col
                Case chkKenchiku2.Name : lblKenchiku2.ForeColor = col
                Case chkDaiku2.Name : lblDaiku2.ForeColor = col
                Case chkSakan2.Name : lblSakan2.ForeColor = col
                Case chkTobiDoko2.Name : lblTobiDoko2.ForeColor = col
                Case chkIshi2.Name : lblIshi2.ForeColor = col
                Case chkYane2.Name : lblYane2.ForeColor = col
                Case chkDenki2.Name : lblDenki2.ForeColor = col
                Case chkKan2.Name : lblKan2.ForeColor = col
                Case chkTile2.Name : lblTile2.ForeColor = col
                Case chkKoKozobutsu2.Name : lblKoKozobutsu2.ForeColor = col
                Case chkTekkin2.Name : lblTekkin2.ForeColor = col
                Case chkHoso2.Name : lblHoso2.ForeColor = col
                Case chkShunsetsu2.Name : lblShunsetsu2.ForeColor = col
                Case chkBankin2.Name : lblBankin2.ForeColor = col
                Case chkGlass2.Name : lblGlass2.ForeColor = col
                Case chkToso2.Name : lblToso2.ForeColor = col
                Case chkBosui2.Name : lblBosui2.ForeColor = col
                Case chkNaiso2.Name : lblNaiso2.ForeColor = col
                Case chkKikaiKigu2.Name : lblKikaiKigu2.ForeColor = col
                Case chkNetsuZetsuen2.Name : lblNetsuZetsuen2.ForeColor = col
                Case chkDenkiTsushin2.Name : lblDenkiTsushin2.ForeColor = col
                Case chkZoen2.Name : lblZoen2.ForeColor = col
                Case chkSakusei2.Name : lblSakusei2.ForeColor = col
                Case chkTategu2.Name : lblTategu2.ForeColor = col
                Case chkSuido2.Name : lblSuido2.ForeColor = col
                Case chkShobo2.Name : lblShobo2.ForeColor = col
                Case chkSeiso2.Name : lblSeiso2.ForeColor = col
            End Select
        Catch ex As Exception
        End Try
    End Sub

    'チェックボックスの共通処理
    Private Sub chkSenninGyoshu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkSeiso0.CheckedChanged, chkShobo0.CheckedChanged, chkSuido0.CheckedChanged, chkTategu0.CheckedChanged, _
                chkSakusei0.CheckedChanged, chkZoen0.CheckedChanged, chkDenkiTsushin0.CheckedChanged, chkNetsuZetsuen0.CheckedChanged, _
                chkKikaiKigu0.CheckedChanged, chkNaiso0.CheckedChanged, chkBosui0.CheckedChanged, chkToso0.CheckedChanged, _
                chkGlass0.CheckedChanged, chkBankin0.CheckedChanged, chkShunsetsu0.CheckedChanged, chkHoso0.CheckedChanged, _
                chkTekkin0.CheckedChanged, chkKoKozobutsu0.CheckedChanged, chkTile0.CheckedChanged, chkKan0.CheckedChanged, _
                chkDenki0.CheckedChanged, chkYane0.CheckedChanged, chkIshi0.CheckedChanged, chkTobiDoko0.CheckedChanged, _
                chkSakan0.CheckedChanged, chkDaiku0.CheckedChanged, chkKenchiku0.CheckedChanged, chkDoboku0.CheckedChanged, _
                chkSeiso1.CheckedChanged, chkShobo1.CheckedChanged, chkSuido1.CheckedChanged, chkTategu1.CheckedChanged, _
                chkSakusei1.CheckedChanged, chkZoen1.CheckedChanged, chkDenkiTsushin1.CheckedChanged, chkNetsuZetsuen1.CheckedChanged, _
                chkKikaiKigu1.CheckedChanged, chkNaiso1.CheckedChanged, chkBosui1.CheckedChanged, chkToso1.CheckedChanged, _
                chkGlass1.CheckedChanged, chkBankin1.CheckedChanged, chkShunsetsu1.CheckedChanged, chkHoso1.CheckedChanged, _
                chkTekkin1.CheckedChanged, chkKoKozobutsu1.CheckedChanged, chkTile1.CheckedChanged, chkKan1.CheckedChanged, _
                chkDenki1.CheckedChanged, chkYane1.CheckedChanged, chkIshi1.CheckedChanged, chkTobiDoko1.CheckedChanged, _
                chkSakan1.CheckedChanged, chkDaiku1.CheckedChanged, chkKenchiku1.CheckedChanged, chkDoboku1.CheckedChanged, _
                chkSeiso2.CheckedChanged, chkShobo2.CheckedChanged, chkSuido2.CheckedChanged, chkTategu2.CheckedChanged, _
                chkSakusei2.CheckedChanged, chkZoen2.CheckedChanged, chkDenkiTsushin2.CheckedChanged, chkNetsuZetsuen2.CheckedChanged, _
                chkKikaiKigu2.CheckedChanged, chkNaiso2.CheckedChanged, chkBosui2.CheckedChanged, chkToso2.CheckedChanged, _
                chkGlass2.CheckedChanged, chkBankin2.CheckedChanged, chkShunsetsu2.CheckedChanged, chkHoso2.CheckedChanged, _
                chkTekkin2.CheckedChanged, chkKoKozobutsu2.CheckedChanged, chkTile2.CheckedChanged, chkKan2.CheckedChanged, _
                chkDenki2.CheckedChanged, chkYane2.CheckedChanged, chkIshi2.CheckedChanged, chkTobiDoko2.CheckedChanged, _
                chkSakan2.CheckedChanged, chkDaiku2.CheckedChanged, chkKenchiku2.CheckedChanged, chkDoboku2.CheckedChanged
        ' Changes made while bLoad or bShow is set do not mark the form as edited, so filling the
        ' checkboxes from data does not count as a user edit.
        If Not (bLoad Or bShow) Then
            bEdit = True
        End If
    End Sub
    Private Sub chkSenninGyoshu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles chkSeiso0.KeyDown, chkShobo0.KeyDown, chkSuido0.KeyDown, chkTategu0.KeyDown, _
                chkSakusei0.KeyDown, chkZoen0.KeyDown, chkDenkiTsushin0.KeyDown, chkNetsuZetsuen0.KeyDown, _
                chkKikaiKigu0.KeyDown, chkNaiso0.KeyDown, chkBosui0.KeyDown, chkToso0.KeyDown, _
                chkGlass0.KeyDown, chkBankin0.KeyDown, chkShunsetsu0.KeyDown, chkHoso0.KeyDown, _
                chkTekkin0.KeyDown, chkKoKozobutsu0.KeyDown, chkTile0.KeyDown, chkKan0.KeyDown, _
                chkDenki0.KeyDown, chkYane0.KeyDown, chkIshi0.KeyDown, chkTobiDoko0.KeyDown, _
                chkSakan0.KeyDown, chkDaiku0.KeyDown, chkKenchiku0.KeyDown, chkDoboku0.KeyDown, _
                chkSeiso1.KeyDown, chkShobo1.KeyDown, chkSuido1.KeyDown, chkTategu1.KeyDown, _
                chkSakusei1.KeyDown, chkZoen1.KeyDown, chkDenkiTsushin1.KeyDown, chkNetsuZetsuen1.KeyDown, _
                chkKikaiKigu1.KeyDown, chkNaiso1.KeyDown, chkBosui1.KeyDown, chkToso1.KeyDown, _
                chkGlass1.KeyDown, chkBankin1.KeyDown, chkShunsetsu1.KeyDown, chkHoso1.KeyDown, _
                chkTekkin1.KeyDown, chkKoKozobutsu1.KeyDown, chkTile1.KeyDown, chkKan1.KeyDown, _
                chkDenki1.KeyDown, chkYane1.KeyDown, chkIshi1.KeyDown, chkTobiDoko1.KeyDown, _
                chkSakan1.KeyDown, chkDaiku1.KeyDown, chkKenchiku1.KeyDown, chkDoboku1.KeyDown, _
                chkSeiso2.KeyDown, chkShobo2.KeyDown, chkSuido2.KeyDown, chkTategu2.KeyDown, _
                chkSakusei2.KeyDown, chkZoen2.KeyDown, chkDenkiTsushin2.KeyDown, chkNetsuZetsuen2.KeyDown, _
                chkKikaiKigu2.KeyDown, chkNaiso2.KeyDown, chkBosui2.KeyDown, chkToso2.KeyDown, _
                chkGlass2.KeyDown, chkBankin2.KeyDown, chkShunsetsu2.KeyDown, chkHoso2.KeyDown, _
                chkTekkin2.KeyDown, chkKoKozobutsu2.KeyDown, chkTile2.KeyDown, chkKan2.KeyDown, _
                chkDenki2.KeyDown, chkYane2.KeyDown, chkIshi2.KeyDown, chkTobiDoko2.KeyDown, _
                chkSakan2.KeyDown, chkDaiku2.KeyDown, chkKenchiku2.KeyDown, chkDoboku2.KeyDown
        ' Every trade checkbox passes its KeyDown arguments to the shared Enter-key routine, so
        ' all of them handle keys the same way.
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub
    ''' <summary>
    ''' chkWithRound also raises checkBox_CheckedChanged below, so a change to it runs both
    ''' handlers; setting bEdit twice has no further effect.
    ''' </summary>
    Private Sub chkPrintRyakugo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkWithRound.CheckedChanged, chkPrintRyakugo.CheckedChanged
        If Not (bLoad Or bShow) Then
            bEdit = True
        End If
        ' chkWithRound is enabled only while chkPrintRyakugo is checked. Disabling it leaves its
        ' Checked value as it was.
        If chkPrintRyakugo.Checked Then
            chkWithRound.Enabled = True
        Else
            chkWithRound.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles the dirty flag for the remaining option checkboxes, with the same load/show guard as
    ''' the trade checkboxes.
    ''' </summary>
    Private Sub checkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkPmt1.CheckedChanged, chkPmt0.CheckedChanged, chkWithRound.CheckedChanged
        If Not (bLoad Or bShow) Then
            bEdit = True
        End If
    End Sub
    ''' <summary>
    ''' Sends Enter-key handling for the option checkboxes to the shared keyboard routine.
    ''' </summary>
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles chkPmt1.KeyDown, chkPmt0.KeyDown, chkWithRound.KeyDown, chkPrintRyakugo.KeyDown
        basKeyBoardEvents.EnterKeyDown(e)
    End Sub
    ''' <summary>
    ''' Switches the sheet to the main office. It acts only when the radio becomes checked outside
    ''' loading; the unchecking event does nothing here, because the other radio's handler does that
    ''' work.
    ''' </summary>
    Private Sub rdoEditShuEigyosho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rdoEditShuEigyosho.CheckedChanged
        Try
            If rdoEditShuEigyosho.Checked And Not bLoad Then
                ' Scrolling back to the origin first means the Left/Top values set below are
                ' measured from the unscrolled panel.
                splContBase.Panel2.AutoScrollPosition = New Point(0, 0)
                '従たる営業所のリストボックスに編集中のデータが残っていればレコードの場所を入れ替える
                SetNewListData()
                '主たる営業所に関するデータを編集する
                '従たる営業所に関するデータの編集を殺す
                rdoEditJuEigyosho.Checked = False
                ' A disabled list gets the Control background, and DrawItem then draws its text in
                ' black without a selection background.
                lstJuEigyosho.Enabled = False : lstJuEigyosho.BackColor = SystemColors.Control
                ' List editing buttons do not apply to the single main office record, so all four
                ' are turned off.
                btnAdd.Enabled = False : btnDelete.Enabled = False : btnUp.Enabled = False : btnDown.Enabled = False
                pnlSheet.Visible = True
                pnlShadow.Visible = True
                pnlShuEigyoOnly.Visible = True
                ' The caption of the shared person field changes with the mode, and
                ' InitCboSekininsha fills the matching combo choices.
                lblKeikanShiyonin.Text = "経営業務の" & vbNewLine & "管理責任者"
                InitCboSekininsha()

                ' In main-office mode, pnlCommon sits 175 px below the top of pnlShuEigyoOnly,
                ' leaving room for that panel; branch mode moves it up to the same Top.
                pnlCommon.Top = pnlShuEigyoOnly.Top + 175
                pnlCaution.Visible = False

                ' The sheet height is fitted to the bottom of pnlCommon plus a 15 px margin, and
                ' the sheet is then centred in Panel2 where it fits.
                With pnlSheet
                    .Height = pnlCommon.Bottom + 15
                    ' The sheet is centred horizontally only when Panel2 is more than 40 px wider
                    ' than it. Example: Panel2 1000 and sheet 700 gives Left 150; Panel2 720 and
                    ' sheet 700 fails the test, so Left is 20.
                    If splContBase.Panel2.Width > (.Width + 40) Then
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If
                    If splContBase.Panel2.Height > (.Height + 40) Then
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If
                    ' When just one axis falls back to the 20 px margin, the centred coordinate on
                    ' the other axis moves 8 px. If both fall back, both margins shrink to 10.
                    ' Example: Left 150 with Top 20 becomes Left 142.
                    If .Left > 20 And .Top = 20 Then .Left -= 8
                    If .Left = 20 And .Top > 20 Then .Top -= 8
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                    ' The shadow panel matches the sheet's size and sits 10 px right of and below
                    ' it, so it must be updated after every sheet move.
                    pnlShadow.Size = pnlSheet.Size
                    pnlShadow.Left = .Left + 10
                    pnlShadow.Top = .Top + 10
                End With

                ' Loads the stored main office record, which rdoEditJuEigyosho saved when leaving
                ' this mode, into the sheet fields.
                ShowSelectedEigyoshoData(Me.ShuEigyoshoRec)
                lblEditingOffice.Visible = True : lblEditingOffice.Text = "主たる営業所を編集中"
                ' Focus goes to the submit date field, the first field of the main office sheet.
                splContBase.ActiveControl = txtSubmitDate
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Switches the sheet to the branch office list. Leaving main mode stores the sheet into
    ''' ShuEigyoshoRec before anything else changes, so main office edits are kept.
    ''' </summary>
    Private Sub rdoEditJuEigyosho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rdoEditJuEigyosho.CheckedChanged
        Try
            If rdoEditJuEigyosho.Checked And Not bLoad Then
                ' Scrolls back to the origin so the layout below is measured from an unscrolled
                ' panel.
                splContBase.Panel2.AutoScrollPosition = New Point(0, 0)
                '主たる営業所の現在編集中のデータを保存する
                Me.ShuEigyoshoRec = SaveEditingEigyoshoData()
                '主たる営業所に関するデータの編集を殺す
                rdoEditShuEigyosho.Checked = False
                '従たる営業所に関するデータを編集する
                lstJuEigyosho.Enabled = True : lstJuEigyosho.BackColor = SystemColors.Window
                ' Adding a branch is always possible in this mode; deleting needs at least one
                ' entry.
                btnAdd.Enabled = True
                If lstJuEigyosho.Items.Count > 0 Then
                    btnDelete.Enabled = True
                Else
                    btnDelete.Enabled = False
                End If
                pnlShuEigyoOnly.Visible = False
                ' The shared person field switches to its branch caption, and InitCboShiyonin
                ' refills the combo for that role.
                lblKeikanShiyonin.Text = "令3条に規定" & vbNewLine & "する使用人"
                InitCboShiyonin()

                ' pnlShuEigyoOnly is hidden, so pnlCommon moves up to its top and the sheet
                ' becomes shorter.
                pnlCommon.Top = pnlShuEigyoOnly.Top

                ' Same centring and shadow rules as in main-office mode, now applied to the
                ' shorter sheet.
                With pnlSheet
                    .Height = pnlCommon.Bottom + 15
                    If splContBase.Panel2.Width > (.Width + 40) Then
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If
                    If splContBase.Panel2.Height > (.Height + 40) Then
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If
                    If .Left > 20 And .Top = 20 Then .Left -= 8
                    If .Left = 20 And .Top > 20 Then .Top -= 8
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                    pnlShadow.Size = pnlSheet.Size
                    pnlShadow.Left = .Left + 10
                    pnlShadow.Top = .Top + 10
                End With

                With lstJuEigyosho
                    ' With entries but no selection, setting index 0 raises SelectedIndexChanged,
                    ' which loads that entry and sets the buttons. Otherwise the current selection
                    ' is shown here, and the Up/Down buttons are set directly.
                    If .SelectedIndex < 0 AndAlso .Items.Count > 0 Then
                        .SelectedIndex = 0
                    Else
                        ShowSelectedEigyoshoData(CType(CType(.SelectedItem, _
                                                             DictionaryEntry).Value, _
                                                       EigyoshoDataRec))
                        ' Up is off for the first entry or no selection; Down is off for the last
                        ' entry or no selection. Example: with 3 entries and index 2, Up is on and
                        ' Down is off.
                        If .SelectedIndex <= 0 Then
                            btnUp.Enabled = False
                        Else
                            btnUp.Enabled = True
                        End If

                        If .SelectedIndex < 0 OrElse .SelectedIndex >= (.Items.Count - 1) Then
                            btnDown.Enabled = False
                        Else
                            btnDown.Enabled = True
                        End If
                    End If
                End With
                ' Focus goes to the office name field, the first field of a branch sheet.
                splContBase.ActiveControl = txtOfficeName
                ' With no branch entries, the sheet and its shadow are hidden, and the caution
                ' panel is centred in Panel2 in their place.
                If lstJuEigyosho.Items.Count <= 0 Then
                    lstJuEigyosho.BackColor = SystemColors.Control
                    pnlSheet.Visible = False
                    pnlShadow.Visible = False
                    With pnlCaution

                        .Visible = True
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    End With
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Owner-draws each branch entry using its DictionaryEntry key, the office name, as the text.
    ''' On Error Resume Next means a failing statement, for example reading Items at an index of -1,
    ''' is skipped, and drawing carries on with the next line.
    ''' </summary>
    Private Sub lstJuEigyosho_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
        Handles lstJuEigyosho.DrawItem
        On Error Resume Next
        ' The highlight/background is painted only while the list is enabled; a disabled list
        ' keeps the Control background set by the mode switch.
        If lstJuEigyosho.Enabled Then
            e.DrawBackground()
        End If
        Dim bru As SolidBrush
        ' Enabled lists use the state colour supplied by the event; disabled lists use plain black
        ' text.
        If lstJuEigyosho.Enabled Then
            bru = New SolidBrush(e.ForeColor)
        Else
            bru = New SolidBrush(System.Drawing.Color.Black)
        End If
        Dim lbEntry As DictionaryEntry = CType(lstJuEigyosho.Items.Item(e.Index), _
                                               DictionaryEntry)

        ' The text starts 4 px below the item's top edge within its bounds.
        e.Graphics.DrawString(CType(lbEntry.Key, String), _
                              e.Font, _
                              bru, _
                              e.Bounds.X, _
                              e.Bounds.Y + 4)
        ' A new brush is made for each item drawn, so it is disposed here to free the GDI handle.
        bru.Dispose()
        e.DrawFocusRectangle()
        ' Turns off Resume Next so later errors in the form are raised as usual.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Saves the sheet into the entry it came from, then loads the newly selected entry.
    ''' iEditingIndex is the slot being edited, and -1 means none.
    ''' </summary>
    Private Sub lstJuEigyosho_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lstJuEigyosho.SelectedIndexChanged
        Try
            With lstJuEigyosho
                ' A flag set by the Click handler makes a call for the entry already being edited
                ' return at once, and every call clears the flag. That pass does no save, no
                ' redisplay and no button update.
                If bSameIndex AndAlso .SelectedIndex = iEditingIndex Then
                    bSameIndex = False
                    Exit Sub
                End If
                bSameIndex = False
                ' DictionaryEntry is a structure, so an item cannot be updated in place. A new
                ' entry is inserted after the old slot and the old one removed, which puts it back
                ' at iEditingIndex with the key rebuilt from sOfficeName. Example: editing 1
                ' inserts at 2, then removing 1 shifts it back to 1.
                If .SelectedIndex >= 0 AndAlso iEditingIndex >= 0 AndAlso Not (.SelectedIndex = iEditingIndex) Then
                    Dim tmpRec As EigyoshoDataRec = SaveEditingEigyoshoData()
                    .Items.Insert(iEditingIndex + 1, New DictionaryEntry(tmpRec.sOfficeName, tmpRec))
                    .Items.RemoveAt(iEditingIndex)
                End If
                ' SelectedItem is Nothing when no entry is selected; the editing label is then
                ' hidden, and the next selection saves nothing.
                If Not (.SelectedItem Is Nothing) Then
                    ShowSelectedEigyoshoData(CType(CType(.SelectedItem, _
                                                         DictionaryEntry).Value, _
                                                   EigyoshoDataRec))
                    lblEditingOffice.Visible = True
                    ' The caption takes the office name from the entry key, so a renamed office
                    ' shows its new name once its entry has been rebuilt.
                    lblEditingOffice.Text = "従たる営業所「" & CStr(CType(.SelectedItem, DictionaryEntry).Key) & "」を編集中"
                    splContBase.ActiveControl = txtOfficeName
                    splContBase.Panel2.AutoScrollPosition = New Point(0, 0)
                    ' The new slot is recorded so the next selection change knows where to write
                    ' the sheet back.
                    iEditingIndex = .SelectedIndex
                Else
                    lblEditingOffice.Visible = False
                    iEditingIndex = -1
                End If

                ' Up/Down follow the new selection with the same edge rules used when entering
                ' branch mode.
                If .SelectedIndex <= 0 Then
                    btnUp.Enabled = False
                Else
                    btnUp.Enabled = True
                End If

                If .SelectedIndex < 0 OrElse .SelectedIndex >= (.Items.Count - 1) Then
                    btnDown.Enabled = False
                Else
                    btnDown.Enabled = True
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets bSameIndex when the selection equals the slot being edited, so the next
    ''' SelectedIndexChanged for that same index exits early without a save or reload.
    ''' </summary>
    Private Sub lstJuEigyosho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lstJuEigyosho.Click
        bSameIndex = False
        If lstJuEigyosho.SelectedIndex = iEditingIndex Then
            bSameIndex = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the sheet back into the selected branch entry before the main office is shown. The
    ''' selection handler is detached first, so the Insert, RemoveAt and reselect below do not run
    ''' its save-and-load logic.
    ''' </summary>
    Private Sub SetNewListData()
        Try
            RemoveHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
            With lstJuEigyosho
                Dim index As Integer
                ' With no selection there is no branch data on the sheet to keep, so nothing is
                ' written.
                If .SelectedIndex >= 0 Then
                    index = .SelectedIndex
                    Dim tmpRec As EigyoshoDataRec = SaveEditingEigyoshoData()
                    ' Inserts the rebuilt entry after the selected slot, removes the original, and
                    ' then selects the saved index again. Example: selected 2 means insert at 3,
                    ' remove 2, so the new entry is at 2 and is reselected.
                    .Items.Insert(.SelectedIndex + 1, New DictionaryEntry(tmpRec.sOfficeName, tmpRec))
                    .Items.RemoveAt(.SelectedIndex)
                    .SelectedIndex = index
                End If
            End With
            ' Reattaches the selection handler once the list has been rewritten.
            AddHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
        Catch ex As Exception
        End Try
    End Sub
    '営業所を新規追加する
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnAdd.Click
        ' Adds a branch entry after asking for its name through InputKantoEigyosho, selects it,
        ' and makes sure the sheet is visible.
        Try

            Dim NewOfficeName As String = ""
            Dim NewRec As EigyoshoDataRec

            '事務所名の入力を受ける
            NewOfficeName = InputKantoEigyosho()

            '新しい事務所名が入力されたら
            If Len(NewOfficeName) <= 0 Then Exit Sub

            ' Len of an empty or Nothing result is 0, so a cancelled or blank name has already
            ' left the method. The new record starts from DefaultNewRec with only the name set.
            NewRec = DefaultNewRec
            NewRec.sOfficeName = NewOfficeName
            With lstJuEigyosho
                ' The entry key is the office name, which DrawItem displays and the editing
                ' caption reads.
                .Items.Add(New DictionaryEntry(NewOfficeName, NewRec))
                If .Items.Count > 0 Then
                    lstJuEigyosho.BackColor = SystemColors.Window
                    btnDelete.Enabled = True
                    ' Selecting the new last entry raises SelectedIndexChanged, which saves the
                    ' previously edited entry and loads the new record into the sheet.
                    .SelectedIndex = .Items.Count - 1
                    lblInfo.Visible = False
                End If

                '--「営業所を追加するボタンをクリックしたらフォームを表示」-----------
                If pnlSheet.Visible = False Then
                    pnlSheet.Visible = True
                    pnlShadow.Visible = True
                    pnlCaution.Visible = False
                End If
            End With
            ' An added entry marks the form as edited, whatever the load/show flags are.
            bEdit = True
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
