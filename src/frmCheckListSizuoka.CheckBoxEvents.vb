' Handles focus, check and key events for the form's check boxes and a few input fields. It
' highlights the row and column labels of the focused licence check box, keeps each industry row
' from having both of its columns checked, moves focus with the arrow keys through check boxes
' numbered by Tag, and prepares text and combo fields on entry. The Enter and Leave handlers both
' go through ChangeChkKyokaGyoshuLblColor, and the licence CheckedChanged handler goes through
' ChangeChkKyokaGyoshuChecked. Each change handler checks bLoad first, so values set while it is
' True neither set bEdit nor clear a partner box. Arrow navigation reads each box's position
' through GetChkTag.
Option Explicit On

Imports ADODB
Imports Microsoft.Office.Interop

Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

#Region "区分を変更した場合に業種名の文字色を黒に戻す"

    ''' <summary>
    ''' 区分を変更した場合に業種名の文字色を黒に戻す
    ''' </summary>
    ''' <param name="chkBoxName"></param>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Private Sub ChangeChkKyokaGyoshuLblColor(ByVal chkBoxName As String, ByVal col As Color)
        ' Each licence check box sits where an industry row label meets one of two column labels,
        ' lblHan or lblToku, and this paints both of them with col. Example: chkDenki_Toku with
        ' Color.Blue turns lblDenki and lblToku blue and leaves lblHan as it was. A name that
        ' matches no case changes nothing, and the empty Catch drops any exception, so the caller
        ' is never told of a failure.
        Try

            ' Each case compares against a control's Name at run time, and the first case whose
            ' Name equals chkBoxName wins, so two boxes sharing one Name would both land on the
            ' earlier case.
            Select Case chkBoxName

                ' All _Han cases share lblHan as their column label, so it is repainted by
                ' whichever _Han box is passed in.
                Case chkDoboku_Han.Name
                    lblDoboku.ForeColor = col
                    lblHan.ForeColor = col
                Case chkKenchiku_Han.Name
                    lblKenchiku.ForeColor = col
                    lblHan.ForeColor = col
                Case chkDaiku_Han.Name
                    lblDaiku.ForeColor = col
                    lblHan.ForeColor = col
                Case chkSakan_Han.Name
                    lblSakan.ForeColor = col
                    lblHan.ForeColor = col
                Case chkTobiDoko_Han.Name
                    lblTobiDoko.ForeColor = col
                    lblHan.ForeColor = col
                Case chkIshi_Han.Name
                    lblIshi.ForeColor = col
                    lblHan.ForeColor = col
                Case chkYane_Han.Name
                    lblYane.ForeColor = col
                    lblHan.ForeColor = col
                Case chkDenki_Han.Name
                    lblDenki.ForeColor = col
                    lblHan.ForeColor = col
                Case chkKan_Han.Name
                    lblKan.ForeColor = col
                    lblHan.ForeColor = col
                Case chkTile_Han.Name
                    lblTile.ForeColor = col
                    lblHan.ForeColor = col
                Case chkKoKozobutsu_Han.Name
                    lblKoKozobutsu.ForeColor = col
                    lblHan.ForeColor = col
                Case chkTekkin_Han.Name
                    lblTekkin.ForeColor = col
                    lblHan.ForeColor = col
                Case chkHoso_Han.Name
                    lblHoso.ForeColor = col
                    lblHan.ForeColor = col
                Case chkShunsetsu_Han.Name
                    lblShunsetsu.ForeColor = col
                    lblHan.ForeColor = col
                Case chkBankin_Han.Name
                    lblBankin.ForeColor = col
                    lblHan.ForeColor = col
                Case chkGlass_Han.Name
                    lblGlass.ForeColor = col
                    lblHan.ForeColor = col
                Case chkToso_Han.Name
                    lblToso.ForeColor = col
                    lblHan.ForeColor = col
                Case chkBosui_Han.Name
                    lblBosui.ForeColor = col
                    lblHan.ForeColor = col
                Case chkNaiso_Han.Name
                    lblNaiso.ForeColor = col
                    lblHan.ForeColor = col
                Case chkKikaiKigu_Han.Name
                    lblKikaiKigu.ForeColor = col
                    lblHan.ForeColor = col
                Case chkNetsuZetsuen_Han.Name
                    lblNetsuZetsuen.ForeColor = col
                    lblHan.ForeColor = col
                Case chkDenkiTsushin_Han.Name
                    lblDenkiTsushin.ForeColor = col
                    lblHan.ForeColor = col
                Case chkZoen_Han.Name
                    lblZoen.ForeColor = col
                    lblHan.ForeColor = col
                Case chkSakusei_Han.Name
                    lblSakusei.ForeColor = col
                    lblHan.ForeColor = col
                Case chkTategu_Han.Name
                    lblTategu.ForeColor = col
                    lblHan.ForeColor = col
                Case chkSuido_Han.Name
                    lblSuido.ForeColor = col
                    lblHan.ForeColor = col
                Case chkShobo_Han.Name
                    lblShobo.ForeColor = col
                    lblHan.ForeColor = col
                Case chkSeiso_Han.Name
                    lblSeiso.ForeColor = col
                    lblHan.ForeColor = col
                Case chkKaitai_Han.Name
                    lblKaitai.ForeColor = col
                    lblHan.ForeColor = col
                ' The _Toku cases mirror the _Han block above with lblToku as the column label.
                ' The row labels are the same ones, so lblDoboku, for example, is painted from
                ' either column.
                Case chkDoboku_Toku.Name
                    lblDoboku.ForeColor = col
                    lblToku.ForeColor = col
                Case chkKenchiku_Toku.Name
                    lblKenchiku.ForeColor = col
                    lblToku.ForeColor = col
                Case chkDaiku_Toku.Name
                    lblDaiku.ForeColor = col
                    lblToku.ForeColor = col
                Case chkSakan_Toku.Name
                    lblSakan.ForeColor = col
                    lblToku.ForeColor = col
                Case chkTobiDoko_Toku.Name
                    lblTobiDoko.ForeColor = col
                    lblToku.ForeColor = col
                Case chkIshi_Toku.Name
                    lblIshi.ForeColor = col
                    lblToku.ForeColor = col
                Case chkYane_Toku.Name
                    lblYane.ForeColor = col
                    lblToku.ForeColor = col
                Case chkDenki_Toku.Name
                    lblDenki.ForeColor = col
                    lblToku.ForeColor = col
                Case chkKan_Toku.Name
                    lblKan.ForeColor = col
                    lblToku.ForeColor = col
                Case chkTile_Toku.Name
                    lblTile.ForeColor = col
                    lblToku.ForeColor = col
                Case chkKoKozobutsu_Toku.Name
                    lblKoKozobutsu.ForeColor = col
                    lblToku.ForeColor = col
                Case chkTekkin_Toku.Name
                    lblTekkin.ForeColor = col
                    lblToku.ForeColor = col
                Case chkHoso_Toku.Name
                    lblHoso.ForeColor = col
                    lblToku.ForeColor = col
                Case chkShunsetsu_Toku.Name
                    lblShunsetsu.ForeColor = col
                    lblToku.ForeColor = col
                Case chkBankin_Toku.Name
                    lblBankin.ForeColor = col
                    lblToku.ForeColor = col
                Case chkGlass_Toku.Name
                    lblGlass.ForeColor = col
                    lblToku.ForeColor = col
                Case chkToso_Toku.Name
                    lblToso.ForeColor = col
                    lblToku.ForeColor = col
                Case chkBosui_Toku.Name
                    lblBosui.ForeColor = col
                    lblToku.ForeColor = col
                Case chkNaiso_Toku.Name
                    lblNaiso.ForeColor = col
                    lblToku.ForeColor = col
                Case chkKikaiKigu_Toku.Name
                    lblKikaiKigu.ForeColor = col
                    lblToku.ForeColor = col
                Case chkNetsuZetsuen_Toku.Name
                    lblNetsuZetsuen.ForeColor = col
                    lblToku.ForeColor = col
                Case chkDenkiTsushin_Toku.Name
                    lblDenkiTsushin.ForeColor = col
                    lblToku.ForeColor = col
                Case chkZoen_Toku.Name
                    lblZoen.ForeColor = col
                    lblToku.ForeColor = col
                Case chkSakusei_Toku.Name
                    lblSakusei.ForeColor = col
                    lblToku.ForeColor = col
                Case chkTategu_Toku.Name
                    lblTategu.ForeColor = col
                    lblToku.ForeColor = col
                Case chkSuido_Toku.Name
                    lblSuido.ForeColor = col
                    lblToku.ForeColor = col
                Case chkShobo_Toku.Name
                    lblShobo.ForeColor = col
                    lblToku.ForeColor = col
                Case chkSeiso_Toku.Name
                    lblSeiso.ForeColor = col
                    lblToku.ForeColor = col
                Case chkKaitai_Toku.Name
                    lblKaitai.ForeColor = col
                    lblToku.ForeColor = col
            End Select
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " チェックボックスにフォーカスが来た時 "
    ''' <summary>
    ''' Highlights the label pair of whichever licence box gains focus. chkKyokaGyoshu_Leave undoes
    ''' it through the same mapping, so both handlers must keep passing the box's own Name.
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

            ' The cast throws for a sender that is not a CheckBox; the empty Catch swallows it and
            ' the labels stay unchanged.
            Dim chk As CheckBox = CType(sender, CheckBox)
            ChangeChkKyokaGyoshuLblColor(chk.Name, Color.Blue)

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " チェックボックスがフォーカスを離れた時 "
    ''' <summary>
    ''' Restores the labels painted by chkKyokaGyoshu_Enter. It uses the system text colour rather
    ''' than a fixed black, so the labels follow the user's colour scheme.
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

#Region "申請区分チェックボックスCheckedChangedEventHander"
    ''' <summary>
    ''' Only marks the form as edited. Unlike the licence boxes, this handler never unchecks any
    ''' other application-type box.
    ''' </summary>
    Private Sub chkShinseiKubun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkHanToku_Gyoshu.CheckedChanged _
    , chkShinki.CheckedChanged, chkHanToku_Koshin.CheckedChanged, chkHanTokuShinki.CheckedChanged _
    , chkKyokaGaeShinki.CheckedChanged, chkGyoshuTsuika.CheckedChanged _
    , chkHanToku_Gyoshu_Koshin.CheckedChanged _
    , chkGyoshu_Koshin.CheckedChanged _
    , chkKoshin.CheckedChanged

        ''ロード中でない場合 
        If bLoad = False Then

            '編集した
            bEdit = True

        End If

    End Sub
#End Region

#Region "許可業種チェックボックスCheckedChangedEventHander"
    ''' <summary>
    ''' For a user change, this first applies the pairing rule and then sets bEdit. While bLoad is
    ''' True neither happens, so loaded data with both columns of one industry checked is shown as
    ''' it is.
    ''' </summary>
    Private Sub chkKyokaGyoshu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles chkDoboku_Toku.CheckedChanged, chkKenchiku_Toku.CheckedChanged, chkDaiku_Toku.CheckedChanged _
, chkSakan_Toku.CheckedChanged, chkTobiDoko_Toku.CheckedChanged, chkIshi_Toku.CheckedChanged _
, chkYane_Toku.CheckedChanged, chkDenki_Toku.CheckedChanged, chkKan_Toku.CheckedChanged _
, chkTile_Toku.CheckedChanged, chkKoKozobutsu_Toku.CheckedChanged, chkTekkin_Toku.CheckedChanged _
, chkHoso_Toku.CheckedChanged, chkShunsetsu_Toku.CheckedChanged, chkBankin_Toku.CheckedChanged _
, chkGlass_Toku.CheckedChanged, chkToso_Toku.CheckedChanged, chkBosui_Toku.CheckedChanged _
, chkNaiso_Toku.CheckedChanged, chkKikaiKigu_Toku.CheckedChanged, chkNetsuZetsuen_Toku.CheckedChanged _
, chkDenkiTsushin_Toku.CheckedChanged, chkZoen_Toku.CheckedChanged, chkSakusei_Toku.CheckedChanged _
, chkTategu_Toku.CheckedChanged, chkSuido_Toku.CheckedChanged, chkShobo_Toku.CheckedChanged _
, chkSeiso_Toku.CheckedChanged, chkKaitai_Toku.CheckedChanged _
, chkDoboku_Han.CheckedChanged, chkKenchiku_Han.CheckedChanged, chkDaiku_Han.CheckedChanged _
, chkSakan_Han.CheckedChanged, chkTobiDoko_Han.CheckedChanged, chkIshi_Han.CheckedChanged _
, chkYane_Han.CheckedChanged, chkDenki_Han.CheckedChanged, chkKan_Han.CheckedChanged _
, chkTile_Han.CheckedChanged, chkKoKozobutsu_Han.CheckedChanged, chkTekkin_Han.CheckedChanged _
, chkHoso_Han.CheckedChanged, chkShunsetsu_Han.CheckedChanged, chkBankin_Han.CheckedChanged _
, chkGlass_Han.CheckedChanged, chkToso_Han.CheckedChanged, chkBosui_Han.CheckedChanged _
, chkNaiso_Han.CheckedChanged, chkKikaiKigu_Han.CheckedChanged, chkNetsuZetsuen_Han.CheckedChanged _
, chkDenkiTsushin_Han.CheckedChanged, chkZoen_Han.CheckedChanged, chkSakusei_Han.CheckedChanged _
, chkTategu_Han.CheckedChanged, chkSuido_Han.CheckedChanged, chkShobo_Han.CheckedChanged _
, chkSeiso_Han.CheckedChanged, chkKaitai_Han.CheckedChanged

        ' The empty Catch drops any failure from the cast or the pairing step. If that happens
        ' before the bEdit assignment, bEdit keeps its old value.
        Try

            ''ロード中でない場合 
            If bLoad = False Then

                ' Trace: checking chkTile_Han calls ChangeChkKyokaGyoshuChecked, which sets
                ' chkTile_Toku.Checked = False. If chkTile_Toku was checked, this handler runs
                ' again for it. That call exits at once because the box is now unchecked, so the
                ' chain stops after one step.
                Dim chk As CheckBox = CType(sender, CheckBox)
                ChangeChkKyokaGyoshuChecked(chk)

                '編集した
                bEdit = True

            End If

        Catch ex As Exception

        End Try

    End Sub
#End Region


    ''' <summary>
    ''' チェックされた場合反対側をはずす
    ''' </summary>
    ''' <param name="chk"></param>
    ''' <remarks></remarks>
    Private Sub ChangeChkKyokaGyoshuChecked(ByVal chk As CheckBox)

        ' Keeps the two columns of one industry row mutually exclusive. Checking a box clears its
        ' partner in the other column. Unchecking a box leaves the partner alone, so a row can end
        ' with neither column checked.
        Dim chkName As String

        Try
            ' This early exit is what ends the re-entry through chkKyokaGyoshu_CheckedChanged when
            ' the partner is cleared. Without it, clearing the partner would in turn clear the box
            ' the user had just checked.
            If Not chk.Checked Then
                Exit Sub
            End If

            chkName = chk.Name

            ' Each _Han name maps to its _Toku partner and each _Toku name to its _Han partner. A
            ' name outside these 58 boxes matches nothing, and no box changes.
            Select Case chkName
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

                ' This half handles the reverse direction of the same pairing, in the same
                ' industry order as the _Han half.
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

#Region "申請区分チェックボックスのPreviewKeyDownEventHander"
    ''' <summary>
    ''' The Up and Down arrow keys move focus among the nine application-type boxes by their Tag
    ''' values 1 to 9, wrapping at both ends.
    ''' </summary>
    Private Sub chkShinseiKubun_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
Handles chkHanToku_Gyoshu.PreviewKeyDown, chkShinki.PreviewKeyDown, chkHanToku_Koshin.PreviewKeyDown _
, chkHanTokuShinki.PreviewKeyDown _
, chkHanToku_Gyoshu_Koshin.PreviewKeyDown, chkGyoshu_Koshin.PreviewKeyDown, chkKoshin.PreviewKeyDown _
, chkGyoshuTsuika.PreviewKeyDown, chkKyokaGaeShinki.PreviewKeyDown


        '↑ボタン
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            ' Marking the arrow key as an input key stops the form from handling it as a
            ' navigation key, so the Select call below alone decides where focus goes.
            e.IsInputKey = True

            ' A Tag that is missing or not numeric comes back as 0. That value falls through both
            ' branches below and leaves focus where it is.
            Dim intTag As Integer = GetChkTag(sender)

            ' Up example: tag 5 selects chkShinseiKubun(4), and tag 1 wraps to chkShinseiKubun(9).
            ' A tag above 9 does nothing.
            If intTag >= 2 And intTag <= 9 Then
                chkShinseiKubun(intTag - 1).Select()
            ElseIf intTag = 1 Then
                chkShinseiKubun(9).Select()
            End If

            '↓ボタン
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            ' Same as for Up: the key is kept from normal form navigation so that only the
            ' selection below moves focus.
            e.IsInputKey = True

            Dim intTag As Integer = GetChkTag(sender)

            ' Down example: tag 8 selects chkShinseiKubun(9), and tag 9 wraps to
            ' chkShinseiKubun(1).
            If intTag >= 1 And intTag <= 8 Then
                chkShinseiKubun(intTag + 1).Select()
            ElseIf intTag = 9 Then
                chkShinseiKubun(1).Select()
            End If
        End If

    End Sub
#End Region

#Region "許可業種チェックボックスのPreviewKeyDownEventHander"
    ''' <summary>
    ''' Uses the same arrow-key scheme over the 58 licence boxes (29 industries, each with a _Han
    ''' and a _Toku box), indexed in chkKyokaGyoshu by their Tag values 1 to 58.
    ''' </summary>
    Private Sub chkKyokaGyoshu_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
    Handles chkDoboku_Toku.PreviewKeyDown, chkKenchiku_Toku.PreviewKeyDown, chkDaiku_Toku.PreviewKeyDown _
, chkSakan_Toku.PreviewKeyDown, chkTobiDoko_Toku.PreviewKeyDown, chkIshi_Toku.PreviewKeyDown _
, chkYane_Toku.PreviewKeyDown, chkDenki_Toku.PreviewKeyDown, chkKan_Toku.PreviewKeyDown _
, chkTile_Toku.PreviewKeyDown, chkKoKozobutsu_Toku.PreviewKeyDown, chkTekkin_Toku.PreviewKeyDown _
, chkHoso_Toku.PreviewKeyDown, chkShunsetsu_Toku.PreviewKeyDown, chkBankin_Toku.PreviewKeyDown _
, chkGlass_Toku.PreviewKeyDown, chkToso_Toku.PreviewKeyDown, chkBosui_Toku.PreviewKeyDown _
, chkNaiso_Toku.PreviewKeyDown, chkKikaiKigu_Toku.PreviewKeyDown, chkNetsuZetsuen_Toku.PreviewKeyDown _
, chkDenkiTsushin_Toku.PreviewKeyDown, chkZoen_Toku.PreviewKeyDown, chkSakusei_Toku.PreviewKeyDown _
, chkTategu_Toku.PreviewKeyDown, chkSuido_Toku.PreviewKeyDown, chkShobo_Toku.PreviewKeyDown _
, chkSeiso_Toku.PreviewKeyDown, chkKaitai_Toku.PreviewKeyDown _
, chkDoboku_Han.PreviewKeyDown, chkKenchiku_Han.PreviewKeyDown, chkDaiku_Han.PreviewKeyDown _
, chkSakan_Han.PreviewKeyDown, chkTobiDoko_Han.PreviewKeyDown, chkIshi_Han.PreviewKeyDown _
, chkYane_Han.PreviewKeyDown, chkDenki_Han.PreviewKeyDown, chkKan_Han.PreviewKeyDown _
, chkTile_Han.PreviewKeyDown, chkKoKozobutsu_Han.PreviewKeyDown, chkTekkin_Han.PreviewKeyDown _
, chkHoso_Han.PreviewKeyDown, chkShunsetsu_Han.PreviewKeyDown, chkBankin_Han.PreviewKeyDown _
, chkGlass_Han.PreviewKeyDown, chkToso_Han.PreviewKeyDown, chkBosui_Han.PreviewKeyDown _
, chkNaiso_Han.PreviewKeyDown, chkKikaiKigu_Han.PreviewKeyDown, chkNetsuZetsuen_Han.PreviewKeyDown _
, chkDenkiTsushin_Han.PreviewKeyDown, chkZoen_Han.PreviewKeyDown, chkSakusei_Han.PreviewKeyDown _
, chkTategu_Han.PreviewKeyDown, chkSuido_Han.PreviewKeyDown, chkShobo_Han.PreviewKeyDown _
, chkSeiso_Han.PreviewKeyDown, chkKaitai_Han.PreviewKeyDown

        '↑ボタン
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            ' Marking the arrow as an input key leaves focus movement entirely to the Select calls
            ' below.
            e.IsInputKey = True

            Dim intTag As Integer = GetChkTag(sender)

            ' Up from tag 30 moves to 29, and up from tag 1 wraps to 58. The path follows the tag
            ' numbering, so retagging a box changes where the arrows take the user.
            If intTag >= 2 And intTag <= 58 Then
                chkKyokaGyoshu(intTag - 1).Select()
            ElseIf intTag = 1 Then
                chkKyokaGyoshu(58).Select()
            End If

            '↓ボタン
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            e.IsInputKey = True

            Dim intTag As Integer = GetChkTag(sender)

            ' Down from tag 57 goes to 58, and down from 58 wraps to 1. A tag of 0 or above 58
            ' leaves focus unchanged.
            If intTag >= 1 And intTag <= 57 Then
                chkKyokaGyoshu(intTag + 1).Select()
            ElseIf intTag = 58 Then
                chkKyokaGyoshu(1).Select()
            End If
        End If

    End Sub

#End Region

#Region "チェックボックスのTagを取得する"
    ''' <summary>
    ''' Reads a check box's position from its Tag. CInt turns a Nothing Tag into 0 and a numeric
    ''' string such as "12" into 12. A non-numeric Tag, or a sender that is not a CheckBox, throws;
    ''' the Catch turns that into 0, which the arrow-key handlers treat as no move.
    ''' </summary>
    Private Function GetChkTag(ByVal sender As Object) As Integer
        Try

            Dim chk As CheckBox = CType(sender, CheckBox)
            Return CInt(chk.Tag)

        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Every licence and application-type check box passes its KeyDown here to the shared
    ''' basKeyBoardEvents.EnterKeyDown routine. It hands over the full event arguments for every
    ''' key, not only Enter.
    ''' </summary>
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles chkDoboku_Toku.KeyDown, chkKenchiku_Toku.KeyDown, chkDaiku_Toku.KeyDown, chkSakan_Toku.KeyDown _
, chkTobiDoko_Toku.KeyDown, chkIshi_Toku.KeyDown, chkYane_Toku.KeyDown, chkDenki_Toku.KeyDown, chkKan_Toku.KeyDown _
, chkTile_Toku.KeyDown, chkKoKozobutsu_Toku.KeyDown, chkTekkin_Toku.KeyDown, chkHoso_Toku.KeyDown _
, chkShunsetsu_Toku.KeyDown, chkBankin_Toku.KeyDown, chkGlass_Toku.KeyDown, chkToso_Toku.KeyDown _
, chkBosui_Toku.KeyDown, chkNaiso_Toku.KeyDown, chkKikaiKigu_Toku.KeyDown, chkNetsuZetsuen_Toku.KeyDown _
, chkDenkiTsushin_Toku.KeyDown, chkZoen_Toku.KeyDown, chkSakusei_Toku.KeyDown, chkTategu_Toku.KeyDown _
, chkSuido_Toku.KeyDown, chkShobo_Toku.KeyDown, chkSeiso_Toku.KeyDown, chkKaitai_Toku.KeyDown _
, chkDoboku_Han.KeyDown, chkKenchiku_Han.KeyDown, chkDaiku_Han.KeyDown, chkSakan_Han.KeyDown _
, chkTobiDoko_Han.KeyDown, chkIshi_Han.KeyDown, chkYane_Han.KeyDown, chkDenki_Han.KeyDown, chkKan_Han.KeyDown _
, chkTile_Han.KeyDown, chkKoKozobutsu_Han.KeyDown, chkTekkin_Han.KeyDown, chkHoso_Han.KeyDown _
, chkShunsetsu_Han.KeyDown, chkBankin_Han.KeyDown, chkGlass_Han.KeyDown, chkToso_Han.KeyDown _
, chkBosui_Han.KeyDown, chkNaiso_Han.KeyDown, chkKikaiKigu_Han.KeyDown, chkNetsuZetsuen_Han.KeyDown _
, chkDenkiTsushin_Han.KeyDown, chkZoen_Han.KeyDown, chkSakusei_Han.KeyDown, chkTategu_Han.KeyDown _
, chkSuido_Han.KeyDown, chkShobo_Han.KeyDown, chkSeiso_Han.KeyDown, chkKaitai_Han.KeyDown, chkHanToku_Gyoshu_Koshin.KeyDown _
, chkGyoshu_Koshin.KeyDown, chkHanToku_Koshin.KeyDown, chkHanToku_Gyoshu.KeyDown, chkKoshin.KeyDown, chkGyoshuTsuika.KeyDown _
, chkHanTokuShinki.KeyDown, chkKyokaGaeShinki.KeyDown, chkShinki.KeyDown

        'Enterキーの場合
        basKeyBoardEvents.EnterKeyDown(e)

    End Sub

    ''' <summary>
    ''' Prepares a field as it gains focus. It picks an input method editor mode for the field and
    ''' then selects the existing text, so typing replaces it.
    ''' </summary>
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtSubmitDate.Enter, cboSennin.Enter, cboKeikan.Enter _
    , cboHosaGyoName.Enter, cboHosaRouName.Enter, cboHosaZaiName.Enter _
    , txtGoukeiNen1.Enter, txtGoukeiTuki1.Enter _
    , txtGoukeiTuki2.Enter, txtGoukeiNen2.Enter, txtGoukeiTuki3.Enter _
    , txtGoukeiNen3.Enter

        '日付項目の場合
        Dim txt As Control

        Try

            ' The combo boxes are also wired to this handler, so the sender is handled as a
            ' Control and the selection is made through its own type below.
            txt = CType(sender, Control)

            With txt

                ' These names pick out the combo boxes in the Handles list, where the input method
                ' editor starts in Hiragana mode for Japanese text entry.
                If .Name = cboDoboku.Name Or .Name = cboKeikan.Name Or .Name = cboSennin.Name _
                Or .Name = cboHosaZaiName.Name Or .Name = cboHosaRouName.Name Or .Name = cboHosaGyoName.Name Then
                    .ImeMode = Windows.Forms.ImeMode.Hiragana

                ' The submit date gets ImeMode.Off, which starts the input method editor switched
                ' off but lets the user turn it on. The date's text at entry is kept in sOldDate
                ' before any edit.
                ElseIf .Name = txtSubmitDate.Name Then
                    .ImeMode = Windows.Forms.ImeMode.Off

                    '元の値を取っておく
                    sOldDate = .Text
                Else
                    ' The remaining handled fields, the txtGoukei boxes, get ImeMode.Disable,
                    ' which stops the input method editor from being switched on at all.
                    .ImeMode = Windows.Forms.ImeMode.Disable
                End If

                '全選択
                If TypeOf txt Is TextBoxBase Then
                    ' TextBoxBase covers both TextBox and MaskedTextBox. A control of any other
                    ' type than these or ComboBox keeps its selection unchanged.
                    DirectCast(txt, TextBoxBase).SelectAll()
                ElseIf TypeOf txt Is ComboBox Then
                    DirectCast(txt, ComboBox).SelectAll()
                End If

            End With

        Catch ex As Exception

        End Try

    End Sub


End Class
