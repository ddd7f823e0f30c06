' Toggles and focuses the checkbox paired with a given label, and keeps a focus color in step with
' whichever of these checkboxes holds focus. ChangeChkSenninGyoshuChecked maps a label name to the
' checkbox with the same category word and suffix (0, 1 or 2), flips its Checked value and then
' moves focus to it. That focus move, like any other, raises the checkboxes' Enter and Leave
' events. The two handlers turn those events into calls to ChangeChkSenninGyoshuLblColor, with
' blue on entry and the system control-text color on exit. Each step swallows its exceptions, so a
' failure leaves the form as it stood at that point and reports nothing.
Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 指定された専任業種ラベルのテキストをクリックされたことにする
    ''' </summary>
    ''' <param name="lblName">専任業種ラベルの名称</param>
    Private Sub ChangeChkSenninGyoshuChecked(ByVal lblName As String)

        ' Any exception is caught and dropped, including one thrown by a handler that reacts to
        ' the Checked change below. In that case the toggle may already have happened while focus
        ' has not moved, and the caller gets no sign of it.
        Try
            '名前で判断
            Select Case lblName
                ' Each Case compares lblName with a label's Name at run time. A name that matches
                ' no label falls through the Select with no effect, and only the first matching
                ' Case runs. Each label is tied to the checkbox with the same category word and
                ' suffix, so a new entry needs its own Case here plus entries in both the Enter
                ' and Leave Handles lists below.
                Case lblDoboku0.Name
                    ' Toggling rather than assigning a fixed value always changes the state, so
                    ' CheckedChanged is raised on every call, and two calls with the same name
                    ' return the box to where it started. Example: with chkDoboku0 unchecked,
                    ' passing lblDoboku0.Name checks it, and passing it again unchecks it.
                    chkDoboku0.Checked = Not chkDoboku0.Checked
                    ' Focus moves only after the toggle, so any CheckedChanged work finishes
                    ' first. If this checkbox was not already focused, the move raises Leave on
                    ' the previously focused checkbox and then Enter on this one, which drives the
                    ' color handlers below.
                    chkDoboku0.Select()
                Case lblKenchiku0.Name
                    ' Assigning Checked directly raises CheckedChanged but not the checkbox's
                    ' Click event, so code attached only to Click does not run for a label-driven
                    ' toggle.
                    chkKenchiku0.Checked = Not chkKenchiku0.Checked
                    chkKenchiku0.Select()
                Case lblDaiku0.Name
                    chkDaiku0.Checked = Not chkDaiku0.Checked
                    chkDaiku0.Select()
                Case lblSakan0.Name
                    chkSakan0.Checked = Not chkSakan0.Checked
                    chkSakan0.Select()
                Case lblTobiDoko0.Name
                    chkTobiDoko0.Checked = Not chkTobiDoko0.Checked
                    chkTobiDoko0.Select()
                Case lblIshi0.Name
                    chkIshi0.Checked = Not chkIshi0.Checked
                    chkIshi0.Select()
                Case lblYane0.Name
                    chkYane0.Checked = Not chkYane0.Checked
                    chkYane0.Select()
                Case lblDenki0.Name
                    chkDenki0.Checked = Not chkDenki0.Checked
                    chkDenki0.Select()
                Case lblKan0.Name
                    chkKan0.Checked = Not chkKan0.Checked
                    chkKan0.Select()
                Case lblTile0.Name
                    chkTile0.Checked = Not chkTile0.Checked
                    chkTile0.Select()
                Case lblKoKozobutsu0.Name
                    chkKoKozobutsu0.Checked = Not chkKoKozobutsu0.Checked
                    chkKoKozobutsu0.Select()
                Case lblTekkin0.Name
                    chkTekkin0.Checked = Not chkTekkin0.Checked
                    chkTekkin0.Select()
                Case lblHoso0.Name
                    chkHoso0.Checked = Not chkHoso0.Checked
                    chkHoso0.Select()
                Case lblShunsetsu0.Name
                    chkShunsetsu0.Checked = Not chkShunsetsu0.Checked
                    chkShunsetsu0.Select()
                Case lblBankin0.Name
                    chkBankin0.Checked = Not chkBankin0.Checked
                    chkBankin0.Select()
                Case lblGlass0.Name
                    chkGlass0.Checked = Not chkGlass0.Checked
                    chkGlass0.Select()
                Case lblToso0.Name
                    chkToso0.Checked = Not chkToso0.Checked
                    chkToso0.Select()
                Case lblBosui0.Name
                    chkBosui0.Checked = Not chkBosui0.Checked
                    chkBosui0.Select()
                Case lblNaiso0.Name
                    chkNaiso0.Checked = Not chkNaiso0.Checked
                    chkNaiso0.Select()
                Case lblKikaiKigu0.Name
                    chkKikaiKigu0.Checked = Not chkKikaiKigu0.Checked
                    chkKikaiKigu0.Select()
                Case lblNetsuZetsuen0.Name
                    chkNetsuZetsuen0.Checked = Not chkNetsuZetsuen0.Checked
                    chkNetsuZetsuen0.Select()
                Case lblDenkiTsushin0.Name
                    chkDenkiTsushin0.Checked = Not chkDenkiTsushin0.Checked
                    chkDenkiTsushin0.Select()
                Case lblZoen0.Name
                    chkZoen0.Checked = Not chkZoen0.Checked
                    chkZoen0.Select()
                Case lblSakusei0.Name
                    chkSakusei0.Checked = Not chkSakusei0.Checked
                    chkSakusei0.Select()
                Case lblTategu0.Name
                    chkTategu0.Checked = Not chkTategu0.Checked
                    chkTategu0.Select()
                Case lblSuido0.Name
                    chkSuido0.Checked = Not chkSuido0.Checked
                    chkSuido0.Select()
                Case lblShobo0.Name
                    chkShobo0.Checked = Not chkShobo0.Checked
                    chkShobo0.Select()
                Case lblSeiso0.Name
                    chkSeiso0.Checked = Not chkSeiso0.Checked
                    chkSeiso0.Select()
                ' Cases ending in 1 repeat the 28 categories of the 0 group in the same order,
                ' pairing each label with the checkbox of the same category and suffix.
                Case lblDoboku1.Name
                    chkDoboku1.Checked = Not chkDoboku1.Checked
                    chkDoboku1.Select()
                Case lblKenchiku1.Name
                    chkKenchiku1.Checked = Not chkKenchiku1.Checked
                    chkKenchiku1.Select()
                Case lblDaiku1.Name
                    chkDaiku1.Checked = Not chkDaiku1.Checked
                    chkDaiku1.Select()
                Case lblSakan1.Name
                    chkSakan1.Checked = Not chkSakan1.Checked
                    chkSakan1.Select()
                Case lblTobiDoko1.Name
                    chkTobiDoko1.Checked = Not chkTobiDoko1.Checked
                    chkTobiDoko1.Select()
                Case lblIshi1.Name
                    chkIshi1.Checked = Not chkIshi1.Checked
                    chkIshi1.Select()
                Case lblYane1.Name
                    chkYane1.Checked = Not chkYane1.Checked
                    chkYane1.Select()
                Case lblDenki1.Name
                    chkDenki1.Checked = Not chkDenki1.Checked
                    chkDenki1.Select()
                Case lblKan1.Name
                    chkKan1.Checked = Not chkKan1.Checked
                    chkKan1.Select()
                Case lblTile1.Name
                    chkTile1.Checked = Not chkTile1.Checked
                    chkTile1.Select()
                Case lblKoKozobutsu1.Name
                    chkKoKozobutsu1.Checked = Not chkKoKozobutsu1.Checked
                    chkKoKozobutsu1.Select()
                Case lblTekkin1.Name
                    chkTekkin1.Checked = Not chkTekkin1.Checked
                    chkTekkin1.Select()
                Case lblHoso1.Name
                    chkHoso1.Checked = Not chkHoso1.Checked
                    chkHoso1.Select()
                Case lblShunsetsu1.Name
                    chkShunsetsu1.Checked = Not chkShunsetsu1.Checked
                    chkShunsetsu1.Select()
                Case lblBankin1.Name
                    chkBankin1.Checked = Not chkBankin1.Checked
                    chkBankin1.Select()
                Case lblGlass1.Name
                    chkGlass1.Checked = Not chkGlass1.Checked
                    chkGlass1.Select()
                Case lblToso1.Name
                    chkToso1.Checked = Not chkToso1.Checked
                    chkToso1.Select()
                Case lblBosui1.Name
                    chkBosui1.Checked = Not chkBosui1.Checked
                    chkBosui1.Select()
                Case lblNaiso1.Name
                    chkNaiso1.Checked = Not chkNaiso1.Checked
                    chkNaiso1.Select()
                Case lblKikaiKigu1.Name
                    chkKikaiKigu1.Checked = Not chkKikaiKigu1.Checked
                    chkKikaiKigu1.Select()
                Case lblNetsuZetsuen1.Name
                    chkNetsuZetsuen1.Checked = Not chkNetsuZetsuen1.Checked
                    chkNetsuZetsuen1.Select()
                Case lblDenkiTsushin1.Name
                    chkDenkiTsushin1.Checked = Not chkDenkiTsushin1.Checked
                    chkDenkiTsushin1.Select()
                Case lblZoen1.Name
                    chkZoen1.Checked = Not chkZoen1.Checked
                    chkZoen1.Select()
                Case lblSakusei1.Name
                    chkSakusei1.Checked = Not chkSakusei1.Checked
                    chkSakusei1.Select()
                Case lblTategu1.Name
                    chkTategu1.Checked = Not chkTategu1.Checked
                    chkTategu1.Select()
                Case lblSuido1.Name
                    chkSuido1.Checked = Not chkSuido1.Checked
                    chkSuido1.Select()
                Case lblShobo1.Name
                    chkShobo1.Checked = Not chkShobo1.Checked
                    chkShobo1.Select()
                Case lblSeiso1.Name
                    chkSeiso1.Checked = Not chkSeiso1.Checked
                    chkSeiso1.Select()
                ' Third group, suffix 2, again with the same 28 categories. lblKan2.Name, for
                ' instance, reaches only chkKan2 and never chkKan0 or chkKan1.
                Case lblDoboku2.Name
                    chkDoboku2.Checked = Not chkDoboku2.Checked
                    chkDoboku2.Select()
                Case lblKenchiku2.Name
                    chkKenchiku2.Checked = Not chkKenchiku2.Checked
                    chkKenchiku2.Select()
                Case lblDaiku2.Name
                    chkDaiku2.Checked = Not chkDaiku2.Checked
                    chkDaiku2.Select()
                Case lblSakan2.Name
                    chkSakan2.Checked = Not chkSakan2.Checked
                    chkSakan2.Select()
                Case lblTobiDoko2.Name
                    chkTobiDoko2.Checked = Not chkTobiDoko2.Checked
                    chkTobiDoko2.Select()
                Case lblIshi2.Name
                    chkIshi2.Checked = Not chkIshi2.Checked
                    chkIshi2.Select()
                Case lblYane2.Name
                    chkYane2.Checked = Not chkYane2.Checked
                    chkYane2.Select()
                Case lblDenki2.Name
                    chkDenki2.Checked = Not chkDenki2.Checked
                    chkDenki2.Select()
                Case lblKan2.Name
                    chkKan2.Checked = Not chkKan2.Checked
                    chkKan2.Select()
                Case lblTile2.Name
                    chkTile2.Checked = Not chkTile2.Checked
                    chkTile2.Select()
                Case lblKoKozobutsu2.Name
                    chkKoKozobutsu2.Checked = Not chkKoKozobutsu2.Checked
                    chkKoKozobutsu2.Select()
                Case lblTekkin2.Name
                    chkTekkin2.Checked = Not chkTekkin2.Checked
                    chkTekkin2.Select()
                Case lblHoso2.Name
                    chkHoso2.Checked = Not chkHoso2.Checked
                    chkHoso2.Select()
                Case lblShunsetsu2.Name
                    chkShunsetsu2.Checked = Not chkShunsetsu2.Checked
                    chkShunsetsu2.Select()
                Case lblBankin2.Name
                    chkBankin2.Checked = Not chkBankin2.Checked
                    chkBankin2.Select()
                Case lblGlass2.Name
                    chkGlass2.Checked = Not chkGlass2.Checked
                    chkGlass2.Select()
                Case lblToso2.Name
                    chkToso2.Checked = Not chkToso2.Checked
                    chkToso2.Select()
                Case lblBosui2.Name
                    chkBosui2.Checked = Not chkBosui2.Checked
                    chkBosui2.Select()
                Case lblNaiso2.Name
                    chkNaiso2.Checked = Not chkNaiso2.Checked
                    chkNaiso2.Select()
                Case lblKikaiKigu2.Name
                    chkKikaiKigu2.Checked = Not chkKikaiKigu2.Checked
                    chkKikaiKigu2.Select()
                Case lblNetsuZetsuen2.Name
                    chkNetsuZetsuen2.Checked = Not chkNetsuZetsuen2.Checked
                    chkNetsuZetsuen2.Select()
                Case lblDenkiTsushin2.Name
                    chkDenkiTsushin2.Checked = Not chkDenkiTsushin2.Checked
                    chkDenkiTsushin2.Select()
                Case lblZoen2.Name
                    chkZoen2.Checked = Not chkZoen2.Checked
                    chkZoen2.Select()
                Case lblSakusei2.Name
                    chkSakusei2.Checked = Not chkSakusei2.Checked
                    chkSakusei2.Select()
                Case lblTategu2.Name
                    chkTategu2.Checked = Not chkTategu2.Checked
                    chkTategu2.Select()
                Case lblSuido2.Name
                    chkSuido2.Checked = Not chkSuido2.Checked
                    chkSuido2.Select()
                Case lblShobo2.Name
                    chkShobo2.Checked = Not chkShobo2.Checked
                    chkShobo2.Select()
                Case lblSeiso2.Name
                    chkSeiso2.Checked = Not chkSeiso2.Checked
                    ' This is the last of the 84 cases (28 categories times 3 suffixes). A name
                    ' outside them, such as another control's name, leaves every checkbox and the
                    ' focus as they were.
                    chkSeiso2.Select()
            End Select

        Catch ex As Exception
            'エラーが発生しても何もしない
        End Try

    End Sub

    ''' <summary>
    ''' 専任業種ラベルのテキストの色を変更する（生起時）
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub chkSenninGyoshu_Enter( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles _
    chkDoboku0.Enter _
    , chkKenchiku0.Enter _
    , chkDaiku0.Enter _
    , chkSakan0.Enter _
    , chkTobiDoko0.Enter _
    , chkIshi0.Enter _
    , chkYane0.Enter _
    , chkDenki0.Enter _
    , chkKan0.Enter _
    , chkTile0.Enter _
    , chkKoKozobutsu0.Enter _
    , chkTekkin0.Enter _
    , chkHoso0.Enter _
    , chkShunsetsu0.Enter _
    , chkBankin0.Enter _
    , chkGlass0.Enter _
    , chkToso0.Enter _
    , chkBosui0.Enter _
    , chkNaiso0.Enter _
    , chkKikaiKigu0.Enter _
    , chkNetsuZetsuen0.Enter _
    , chkDenkiTsushin0.Enter _
    , chkZoen0.Enter _
    , chkSakusei0.Enter _
    , chkTategu0.Enter _
    , chkSuido0.Enter _
    , chkShobo0.Enter _
    , chkSeiso0.Enter _
    , chkDoboku1.Enter _
    , chkKenchiku1.Enter _
    , chkDaiku1.Enter _
    , chkSakan1.Enter _
    , chkTobiDoko1.Enter _
    , chkIshi1.Enter _
    , chkYane1.Enter _
    , chkDenki1.Enter _
    , chkKan1.Enter _
    , chkTile1.Enter _
    , chkKoKozobutsu1.Enter _
    , chkTekkin1.Enter _
    , chkHoso1.Enter _
    , chkShunsetsu1.Enter _
    , chkBankin1.Enter _
    , chkGlass1.Enter _
    , chkToso1.Enter _
    , chkBosui1.Enter _
    , chkNaiso1.Enter _
    , chkKikaiKigu1.Enter _
    , chkNetsuZetsuen1.Enter _
    , chkDenkiTsushin1.Enter _
    , chkZoen1.Enter _
    , chkSakusei1.Enter _
    , chkTategu1.Enter _
    , chkSuido1.Enter _
    , chkShobo1.Enter _
    , chkSeiso1.Enter _
    , chkDoboku2.Enter _
    , chkKenchiku2.Enter _
    , chkDaiku2.Enter _
    , chkSakan2.Enter _
    , chkTobiDoko2.Enter _
    , chkIshi2.Enter _
    , chkYane2.Enter _
    , chkDenki2.Enter _
    , chkKan2.Enter _
    , chkTile2.Enter _
    , chkKoKozobutsu2.Enter _
    , chkTekkin2.Enter _
    , chkHoso2.Enter _
    , chkShunsetsu2.Enter _
    , chkBankin2.Enter _
    , chkGlass2.Enter _
    , chkToso2.Enter _
    , chkBosui2.Enter _
    , chkNaiso2.Enter _
    , chkKikaiKigu2.Enter _
    , chkNetsuZetsuen2.Enter _
    , chkDenkiTsushin2.Enter _
    , chkZoen2.Enter _
    , chkSakusei2.Enter _
    , chkTategu2.Enter _
    , chkSuido2.Enter _
    , chkShobo2.Enter _
    , chkSeiso2.Enter

        ' Wired to the Enter event of all 84 checkboxes, so this runs whenever one of them becomes
        ' the active control. That includes the Select call in ChangeChkSenninGyoshuChecked and
        ' ordinary tabbing or clicking.
        Try
            ' sender is one of the checkboxes in the Handles list. If it were anything else, the
            ' cast would throw InvalidCastException, which the Catch drops without changing any
            ' color.
            Dim sendChk As CheckBox = CType(sender, CheckBox)
            ' The checkbox's own Name is passed, not a label's, together with Color.Blue for the
            ' entered state. The Leave handler passes the same name with a different color, so the
            ' two calls act on the same target.
            ChangeChkSenninGyoshuLblColor(sendChk.Name, Color.Blue)
        Catch ex As Exception
            'エラーが発生しても何もしない
        End Try

    End Sub

    ''' <summary>
    ''' 専任業種ラベルのテキストの色を変更する（終了時）
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub chkSenninGyoshu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
     chkSeiso0.Leave, chkShobo0.Leave, chkSuido0.Leave, chkTategu0.Leave, chkSakusei0.Leave, chkZoen0.Leave, chkDenkiTsushin0.Leave, chkNetsuZetsuen0.Leave, chkKikaiKigu0.Leave, chkNaiso0.Leave, chkBosui0.Leave, chkToso0.Leave, chkGlass0.Leave, chkBankin0.Leave, chkShunsetsu0.Leave, chkHoso0.Leave, chkTekkin0.Leave, chkKoKozobutsu0.Leave, chkTile0.Leave, chkKan0.Leave, chkDenki0.Leave, chkYane0.Leave, chkIshi0.Leave, chkTobiDoko0.Leave, chkSakan0.Leave, chkDaiku0.Leave, chkKenchiku0.Leave, chkDoboku0.Leave, chkSeiso1.Leave, chkShobo1.Leave, chkSuido1.Leave, chkTategu1.Leave, chkSakusei1.Leave, chkZoen1.Leave, chkDenkiTsushin1.Leave, chkNetsuZetsuen1.Leave, chkKikaiKigu1.Leave, chkNaiso1.Leave, chkBosui1.Leave, chkToso1.Leave, chkGlass1.Leave, chkBankin1.Leave, chkShunsetsu1.Leave, chkHoso1.Leave, chkTekkin1.Leave, chkKoKozobutsu1.Leave, chkTile1.Leave, chkKan1.Leave, chkDenki1.Leave, chkYane1.Leave, chkIshi1.Leave, chkTobiDoko1.Leave, chkSakan1.Leave, chkDaiku1.Leave, chkKenchiku1.Leave, chkDoboku1.Leave, chkSeiso2.Leave, chkShobo2.Leave, chkSuido2.Leave, chkTategu2.Leave, chkSakusei2.Leave, chkZoen2.Leave, chkDenkiTsushin2.Leave, chkNetsuZetsuen2.Leave, chkKikaiKigu2.Leave, chkNaiso2.Leave, chkBosui2.Leave, chkToso2.Leave, chkGlass2.Leave, chkBankin2.Leave, chkShunsetsu2.Leave, chkHoso2.Leave, chkTekkin2.Leave, chkKoKozobutsu2.Leave, chkTile2.Leave, chkKan2.Leave, chkDenki2.Leave, chkYane2.Leave, chkIshi2.Leave, chkTobiDoko2.Leave, chkSakan2.Leave, chkDaiku2.Leave, chkKenchiku2.Leave, chkDoboku2.Leave

        ' Handles the Leave event of the same 84 checkboxes as the Enter handler, listed in
        ' reverse category order within each suffix group. When focus moves between two of them,
        ' this runs for the old checkbox before Enter runs for the new one, so the reset comes
        ' before the blue.
        Try
            ' Same cast as in the Enter handler; a sender that is not a CheckBox is dropped
            ' silently.
            Dim sendChk As CheckBox = CType(sender, CheckBox)
            ' Resets to SystemColors.ControlText, the current system text color, rather than to
            ' any color saved before entry. A color set elsewhere on the same target is therefore
            ' not brought back once focus leaves.
            ChangeChkSenninGyoshuLblColor(sendChk.Name, SystemColors.ControlText)
        Catch ex As Exception
            'エラーが発生しても何もしない
        End Try

    End Sub

End Class
