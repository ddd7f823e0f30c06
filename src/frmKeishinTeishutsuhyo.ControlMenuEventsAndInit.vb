' Ties this form's input controls, menu and toolbar to shared form state and sets up the screen.
' Every change handler for text boxes, combo boxes, check boxes and radio buttons sets bEdit once
' bLoad is False. The print and preview commands read bEdit and offer to call SaveData first, and
' they stop if the save fails or the user cancels. Clicking an industry label toggles and focuses
' its paired check box, and that check box's Enter and Leave recolor the same label, so the two
' name-keyed Select Case maps must stay in step. Setup routines load menu and toolbar icons from a
' shared image list, fill the two combo boxes and position the sheet panel, its shadow and the
' title.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Imports ADODB

Partial Public Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"
#End Region

#Region "メニューバー宣言"
#End Region

#Region "ツールバー宣言"
#End Region

#Region "フォーム下部シート部分宣言"
#End Region


#Region "テキストボックス右寄せ入力制限（宣言とは逆）"
    ''' <summary>
    ''' Filters typed characters for the permit year and number boxes. Enter and Esc are swallowed
    ''' outright, and digits pass. Of everything else, only '.' and Backspace (Chr(8)) get through,
    ''' and any other character is marked handled so it never reaches the box.
    ''' </summary>
    Private Sub pmtTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPmtYear.KeyPress, txtPmtNo.KeyPress
        Dim bNotDigit As Boolean

        'Enter キー  または Esc キーの場合
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
            Exit Sub
        End If

        '入力可能かチェック
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then   '0から9の範囲
            bNotDigit = False
        Else    '入力不可の場合
            bNotDigit = True
        End If
        '右寄せフィールドにおける正のコードの場合
        If bNotDigit And e.KeyChar <> "."c And e.KeyChar <> Chr(8) Then e.Handled = True
    End Sub
#End Region

#Region "テキストボックスEvents"
    ''' <summary>
    ''' Shared change handler: changes made while bLoad is True are ignored. Any other change sets
    ''' bEdit, which the print and preview handlers check before asking to save.
    ''' </summary>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCorpName.TextChanged, txtApfName.TextChanged, txtPmtYear.TextChanged, txtPmtNo.TextChanged, txtAddress.TextChanged, txtReviewDate.TextChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub
#End Region

#Region "コンボボックスEvents"
    Private Sub cboPost_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPost.Enter
        ' Switches the input method to hiragana whenever the post combo box gains focus.
        cboPost.ImeMode = Windows.Forms.ImeMode.Hiragana
    End Sub
    Private Sub comboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.SelectedIndexChanged, cboMinCode.SelectedIndexChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub
    ''' <summary>
    ''' Needed alongside the SelectedIndexChanged handler because cboPost accepts free text, which
    ''' can change Text without changing the selected index.
    ''' </summary>
    Private Sub cboPost_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPost.TextChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Enter-key handling is delegated to basKeyBoardEvents.EnterKeyDown, the same helper the check
    ''' boxes and radio buttons use.
    ''' </summary>
    Private Sub cboPost_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboPost.KeyDown
        'Enter キー
        Call basKeyBoardEvents.EnterKeyDown(eventArgs)

    End Sub

    Private Sub cboMinCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinCode.KeyDown
        '改行コード（vbCrLf）を入力できないようにする
        Call basKeyBoardEvents.ControlKeyDown(e, False)
    End Sub

    ''' <summary>
    ''' Enter and Esc characters are marked handled so the combo boxes do not take them as typed
    ''' input. Enter's key-down handling happens separately in the KeyDown handlers.
    ''' </summary>
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPost.KeyPress, cboMinCode.KeyPress
        'Enter キー  または Esc キーの場合
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub
#End Region


#Region "対象業種Labelのクリック処理"
    '---------------------------------------------------------------------
    '    機  能  概  要：対象業種Labelのクリックでチェックを反転する処理
    '---------------------------------------------------------------------
    Private Sub lblTaishoGyoshu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSeiso.Click, lblShobo.Click, lblSuido.Click, lblKengu.Click, lblSakui.Click, lblZoen.Click, lblDenkiTsushin.Click, lblNetsuZetsuen.Click, lblKikaiKigu.Click, lblNaiso.Click, lblBosui.Click, lblToso.Click, lblGlass.Click, lblBankin.Click, lblShunsetsu.Click, lblHoso.Click, lblTekkin.Click, lblKoKozobutsu.Click, lblTile.Click, lblKan.Click, lblDenki.Click, lblYane.Click, lblIshi.Click, lblTobiDoko.Click, lblSakan.Click, lblDaiku.Click, lblKenchiku.Click, lblDoboku.Click, lblKaitai.Click
        ' Shared by all 29 industry labels. The sender is cast to Label and only its Name is
        ' passed on, so a label wired here needs a matching Case in ChangeChkTaishoGyoshuChecked
        ' or the click does nothing.
        Try
            Dim lbl As System.Windows.Forms.Label = CType(sender, System.Windows.Forms.Label)
            ChangeChkTaishoGyoshuChecked(lbl.Name)
        Catch ex As Exception
            'おそらくLabelクリック以外が発生。クリックされたLabel名が取得できない場合などが想定されるがそのまま無視
        End Try
    End Sub
    '---------------------------------------------------------------------
    '    機  能  概  要：クリックされた対象業種Labelの種類により対応チェックを反転
    '---------------------------------------------------------------------
    Private Sub ChangeChkTaishoGyoshuChecked(ByVal lblName As String)
        Try
            ' Compares against each label's runtime Name, not literals. Each branch flips the
            ' paired check box and then calls Select, which moves focus to it. That fires
            ' chkTaishoGyoshu_Enter, turning the label blue, and the Checked change fires
            ' checkBox_CheckedChanged, setting bEdit. Example: clicking lblDoboku while chkDoboku
            ' is unchecked leaves it checked, focused, with its label blue.
            Select Case lblName
                Case lblDoboku.Name
                    chkDoboku.Checked = Not chkDoboku.Checked
                    chkDoboku.Select()
                Case lblKenchiku.Name
                    chkKenchiku.Checked = Not chkKenchiku.Checked
                    chkKenchiku.Select()
                Case lblDaiku.Name
                    chkDaiku.Checked = Not chkDaiku.Checked
                    chkDaiku.Select()
                Case lblSakan.Name
                    chkSakan.Checked = Not chkSakan.Checked
                    chkSakan.Select()
                Case lblTobiDoko.Name
                    chkTobiDoko.Checked = Not chkTobiDoko.Checked
                    chkTobiDoko.Select()
                Case lblIshi.Name
                    chkIshi.Checked = Not chkIshi.Checked
                    chkIshi.Select()
                Case lblYane.Name
                    chkYane.Checked = Not chkYane.Checked
                    chkYane.Select()
                Case lblDenki.Name
                    chkDenki.Checked = Not chkDenki.Checked
                    chkDenki.Select()
                Case lblKan.Name
                    chkKan.Checked = Not chkKan.Checked
                    chkKan.Select()
                Case lblTile.Name
                    chkTile.Checked = Not chkTile.Checked
                    chkTile.Select()
                Case lblKoKozobutsu.Name
                    chkKoKozobutsu.Checked = Not chkKoKozobutsu.Checked
                    chkKoKozobutsu.Select()
                Case lblTekkin.Name
                    chkTekkin.Checked = Not chkTekkin.Checked
                    chkTekkin.Select()
                Case lblHoso.Name
                    chkHoso.Checked = Not chkHoso.Checked
                    chkHoso.Select()
                Case lblShunsetsu.Name
                    chkShunsetsu.Checked = Not chkShunsetsu.Checked
                    chkShunsetsu.Select()
                Case lblBankin.Name
                    chkBankin.Checked = Not chkBankin.Checked
                    chkBankin.Select()
                Case lblGlass.Name
                    chkGlass.Checked = Not chkGlass.Checked
                    chkGlass.Select()
                Case lblToso.Name
                    chkToso.Checked = Not chkToso.Checked
                    chkToso.Select()
                Case lblBosui.Name
                    chkBosui.Checked = Not chkBosui.Checked
                    chkBosui.Select()
                Case lblNaiso.Name
                    chkNaiso.Checked = Not chkNaiso.Checked
                    chkNaiso.Select()
                Case lblKikaiKigu.Name
                    chkKikaiKigu.Checked = Not chkKikaiKigu.Checked
                    chkKikaiKigu.Select()
                Case lblNetsuZetsuen.Name
                    chkNetsuZetsuen.Checked = Not chkNetsuZetsuen.Checked
                    chkNetsuZetsuen.Select()
                Case lblDenkiTsushin.Name
                    chkDenkiTsushin.Checked = Not chkDenkiTsushin.Checked
                    chkDenkiTsushin.Select()
                Case lblZoen.Name
                    chkZoen.Checked = Not chkZoen.Checked
                    chkZoen.Select()
                Case lblSakui.Name
                    chkSakui.Checked = Not chkSakui.Checked
                    chkSakui.Select()
                Case lblKengu.Name
                    chkKengu.Checked = Not chkKengu.Checked
                    chkKengu.Select()
                Case lblSuido.Name
                    chkSuido.Checked = Not chkSuido.Checked
                    chkSuido.Select()
                Case lblShobo.Name
                    chkShobo.Checked = Not chkShobo.Checked
                    chkShobo.Select()
                Case lblSeiso.Name
                    chkSeiso.Checked = Not chkSeiso.Checked
                    chkSeiso.Select()
                Case lblKaitai.Name
                    chkKaitai.Checked = Not chkKaitai.Checked
                    chkKaitai.Select()
            End Select
        Catch ex As Exception
            'おそらくチェックボックス以外の取得。そのまま無視
        End Try
    End Sub

#End Region

#Region "対象業種チェックボックスEnter、Leave処理"
    '---------------------------------------------------------------------
    '    機  能  概  要：対象業種チェックボックスがENtert／Leave時にLabel色変更
    '    
    '    備      考  ：  ナビゲーションメニュー上のHelpStringに対応する処理
    '---------------------------------------------------------------------
    Private Sub chkTaishoGyoshu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeiso.Enter, chkShobo.Enter, chkSuido.Enter, chkKengu.Enter, chkSakui.Enter, chkZoen.Enter, chkDenkiTsushin.Enter, chkNetsuZetsuen.Enter, chkKikaiKigu.Enter, chkNaiso.Enter, chkBosui.Enter, chkToso.Enter, chkGlass.Enter, chkBankin.Enter, chkShunsetsu.Enter, chkHoso.Enter, chkTekkin.Enter, chkKoKozobutsu.Enter, chkTile.Enter, chkKan.Enter, chkDenki.Enter, chkYane.Enter, chkIshi.Enter, chkTobiDoko.Enter, chkSakan.Enter, chkDaiku.Enter, chkKenchiku.Enter, chkDoboku.Enter, chkKaitai.Enter
        ' Entering an industry check box colors its paired label blue, and the Leave handler
        ' restores ControlText, so the highlight follows keyboard focus among the boxes.
        Try
            Dim chk As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
            ChangeChkTaishoGyoshuLblColor(chk.Name, System.Drawing.Color.Blue)
        Catch ex As Exception
            'おそらくCheckBox以外が発生。色を戻すことはしない
        End Try
    End Sub
    Private Sub chkTaishoGyoshu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeiso.Leave, chkShobo.Leave, chkSuido.Leave, chkKengu.Leave, chkSakui.Leave, chkZoen.Leave, chkDenkiTsushin.Leave, chkNetsuZetsuen.Leave, chkKikaiKigu.Leave, chkNaiso.Leave, chkBosui.Leave, chkToso.Leave, chkGlass.Leave, chkBankin.Leave, chkShunsetsu.Leave, chkHoso.Leave, chkTekkin.Leave, chkKoKozobutsu.Leave, chkTile.Leave, chkKan.Leave, chkDenki.Leave, chkYane.Leave, chkIshi.Leave, chkTobiDoko.Leave, chkSakan.Leave, chkDaiku.Leave, chkKenchiku.Leave, chkDoboku.Leave, chkKaitai.Leave
        Try
            Dim chk As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
            ' Leave always sets ControlText, not whatever color the label had before Enter.
            ChangeChkTaishoGyoshuLblColor(chk.Name, System.Drawing.SystemColors.ControlText)
        Catch ex As Exception
            'おそらくチェックボックス以外が発生。色を戻すことはしない
        End Try

    End Sub
    '---------------------------------------------------------------------
    '    機  能  概  要：対象業種チェックボックスがENtert／Leave時にLabel色変更
    '    
    '    備      考  ：ナビゲーションメニュー上のHelpStringに対応する処理
    '---------------------------------------------------------------------
    Private Sub ChangeChkTaishoGyoshuLblColor(ByVal chkBoxName As String, ByVal col As System.Drawing.Color)
        Try
            ' Reverse of the label-to-check-box map: it is keyed by check box Name and sets the
            ' paired label's ForeColor to col. A name with no Case changes nothing.
            Select Case chkBoxName
                Case chkDoboku.Name
                    lblDoboku.ForeColor = col
                Case chkKenchiku.Name
                    lblKenchiku.ForeColor = col
                Case chkDaiku.Name
                    lblDaiku.ForeColor = col
                Case chkSakan.Name
                    lblSakan.ForeColor = col
                Case chkTobiDoko.Name
                    lblTobiDoko.ForeColor = col
                Case chkIshi.Name
                    lblIshi.ForeColor = col
                Case chkYane.Name
                    lblYane.ForeColor = col
                Case chkDenki.Name
                    lblDenki.ForeColor = col
                Case chkKan.Name
                    lblKan.ForeColor = col
                Case chkTile.Name
                    lblTile.ForeColor = col
                Case chkKoKozobutsu.Name
                    lblKoKozobutsu.ForeColor = col
                Case chkTekkin.Name
                    lblTekkin.ForeColor = col
                Case chkHoso.Name
                    lblHoso.ForeColor = col
                Case chkShunsetsu.Name
                    lblShunsetsu.ForeColor = col
                Case chkBankin.Name
                    lblBankin.ForeColor = col
                Case chkGlass.Name
                    lblGlass.ForeColor = col
                Case chkToso.Name
                    lblToso.ForeColor = col
                Case chkBosui.Name
                    lblBosui.ForeColor = col
                Case chkNaiso.Name
                    lblNaiso.ForeColor = col
                Case chkKikaiKigu.Name
                    lblKikaiKigu.ForeColor = col
                Case chkNetsuZetsuen.Name
                    lblNetsuZetsuen.ForeColor = col
                Case chkDenkiTsushin.Name
                    lblDenkiTsushin.ForeColor = col
                Case chkZoen.Name
                    lblZoen.ForeColor = col
                Case chkSakui.Name
                    lblSakui.ForeColor = col
                Case chkKengu.Name
                    lblKengu.ForeColor = col
                Case chkSuido.Name
                    lblSuido.ForeColor = col
                Case chkShobo.Name
                    lblShobo.ForeColor = col
                Case chkSeiso.Name
                    lblSeiso.ForeColor = col
                Case chkKaitai.Name
                    lblKaitai.ForeColor = col
            End Select
        Catch ex As Exception
            'おそらくチェックボックス以外が発生。色を戻すことはしない
        End Try
    End Sub

#End Region

#Region "チェックボックスEvents"
    ''' <summary>
    ''' chkPmt0 and chkPmt1 share this handler with the 29 industry boxes, so toggling any of them
    ''' sets bEdit once bLoad is False, including a toggle made through a label click.
    ''' </summary>
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPmt0.CheckedChanged, chkPmt1.CheckedChanged, chkSeiso.CheckedChanged, chkShobo.CheckedChanged, chkSuido.CheckedChanged, chkKengu.CheckedChanged, chkSakui.CheckedChanged, chkZoen.CheckedChanged, chkDenkiTsushin.CheckedChanged, chkNetsuZetsuen.CheckedChanged, chkKikaiKigu.CheckedChanged, chkNaiso.CheckedChanged, chkBosui.CheckedChanged, chkToso.CheckedChanged, chkGlass.CheckedChanged, chkBankin.CheckedChanged, chkShunsetsu.CheckedChanged, chkHoso.CheckedChanged, chkTekkin.CheckedChanged, chkKoKozobutsu.CheckedChanged, chkTile.CheckedChanged, chkKan.CheckedChanged, chkDenki.CheckedChanged, chkYane.CheckedChanged, chkIshi.CheckedChanged, chkTobiDoko.CheckedChanged, chkSakan.CheckedChanged, chkDaiku.CheckedChanged, chkKenchiku.CheckedChanged, chkDoboku.CheckedChanged, chkKaitai.CheckedChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPmt0.KeyDown, chkPmt1.KeyDown, chkSeiso.KeyDown, chkShobo.KeyDown, chkSuido.KeyDown, chkKengu.KeyDown, chkSakui.KeyDown, chkZoen.KeyDown, chkDenkiTsushin.KeyDown, chkNetsuZetsuen.KeyDown, chkKikaiKigu.KeyDown, chkNaiso.KeyDown, chkBosui.KeyDown, chkToso.KeyDown, chkGlass.KeyDown, chkBankin.KeyDown, chkShunsetsu.KeyDown, chkHoso.KeyDown, chkTekkin.KeyDown, chkKoKozobutsu.KeyDown, chkTile.KeyDown, chkKan.KeyDown, chkDenki.KeyDown, chkYane.KeyDown, chkIshi.KeyDown, chkTobiDoko.KeyDown, chkSakan.KeyDown, chkDaiku.KeyDown, chkKenchiku.KeyDown, chkDoboku.KeyDown, chkKaitai.KeyDown
        'Enter キー
        Call basKeyBoardEvents.EnterKeyDown(e)
    End Sub
#End Region

#Region "ラジオボタンEvents"
    ''' <summary>
    ''' Covers all nine radio buttons and follows the same bLoad/bEdit rule as the other change
    ''' handlers.
    ''' </summary>
    Private Sub radioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSaishinsaMoshitate_Kaisei.CheckedChanged, rdoMoshitate_Seikyu_Kaisei.CheckedChanged, rdoSaishinsaMoshitate.CheckedChanged, rdoMoshitate_Seikyu.CheckedChanged, rdoHyoteichiSeikyu.CheckedChanged, rdoHyokaShinsei.CheckedChanged, rdoShinsei_Seikyu.CheckedChanged, rdoNashi.CheckedChanged, rdoAri.CheckedChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub
    Private Sub radioButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoSaishinsaMoshitate_Kaisei.KeyDown, rdoMoshitate_Seikyu_Kaisei.KeyDown, rdoSaishinsaMoshitate.KeyDown, rdoMoshitate_Seikyu.KeyDown, rdoHyoteichiSeikyu.KeyDown, rdoHyokaShinsei.KeyDown, rdoShinsei_Seikyu.KeyDown, rdoNashi.KeyDown, rdoAri.KeyDown
        'Enter キー
        Call basKeyBoardEvents.EnterKeyDown(e)
    End Sub
#End Region

#Region "再呼び出しボタン処理"
    '*****************************************************************************************************
    '  再呼び出しボタンクリック処理
    '*****************************************************************************************************
    Private Sub btnKihonSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKihonSansho.Click
        ' Any exception during the prompt or the load is swallowed, so a failed load shows no
        ' message.
        Try

            ' Accumulates, in a fixed order, the bracketed name of each of the six target fields
            ' that is currently Visible. Hidden fields are left out of the prompt.
            Dim PasteItem As String = ""
            Dim ret As System.Windows.Forms.DialogResult

            '該当エリア確認
            If txtCorpName.Visible Then PasteItem = PasteItem & "「商号又は名称」"
            If txtApfName.Visible Then PasteItem = PasteItem & "「申請者名（代表者名）」"
            If cboPost.Visible Then PasteItem = PasteItem & "「役職」"
            If txtPmtNo.Visible Then PasteItem = PasteItem & "「許可番号」"
            If txtAddress.Visible Then PasteItem = PasteItem & "「所在地」"
            If txtReviewDate.Visible Then PasteItem = PasteItem & "「審査基準日」"

            ' When none of the six fields is visible, no prompt appears and nothing is loaded.
            If Len(PasteItem) <= 0 Then Exit Sub
            PasteItem = "貼り付ける項目：" & PasteItem & "　"
            ' Inserts a separator between adjacent brackets. With only the name and address fields
            ' visible, "「商号又は名称」「所在地」" becomes "「商号又は名称」、「所在地」".
            PasteItem = Replace(PasteItem, "」「", "」、「")
            PasteItem = "会社情報から以下の情報を貼り付けます。よろしいですか？　" & vbCrLf & vbCrLf & PasteItem

            ret = MessageBox.Show(PasteItem, "会社情報参照",
            MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

            ' LoadWsKihonData runs only after OK. Cancel or closing the box does nothing further.
            If ret = System.Windows.Forms.DialogResult.OK Then
                Call LoadWsKihonData()
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*****************************************************************************************************
    '  業種参照ボタンクリック処理
    '*****************************************************************************************************
    Private Sub btnGyoshuSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGyoshuSansho.Click
        Dim ret As System.Windows.Forms.DialogResult

        ret = MessageBox.Show("経営規模等評価申請書で審査対象となっている業種にチェックを付けます。　" & vbCrLf & vbCrLf & "よろしいですか？", "対象業種参照",
        MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

        ' Only OK calls LoadKeishinShinseiTaishoGyoshu. Any other result returns without touching
        ' the check boxes.
        If ret = System.Windows.Forms.DialogResult.OK Then
            Call LoadKeishinShinseiTaishoGyoshu()
        End If
    End Sub

#End Region

#Region "処理ボタン／メニュー処理"
    '------------------------------------------------------------------------
    '終了処理
    '------------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Serves both the menu item and the toolbar button. This handler does not consult bEdit
        ' itself.
        Close()
    End Sub

    '保存
    Private Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        '経営規模等評価申請書マスタ（WS_KEISHIN_SHINSEI）保存
        Call SaveData()

    End Sub

    '印刷
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        '編集されていれば保存するか聞く
        If bEdit Then
            Dim ret As System.Windows.Forms.DialogResult
            ' The prompt appears only when bEdit is True. Yes saves first and aborts printing if
            ' SaveData returns False. Cancel aborts. No prints without saving.
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' PrintRootForm and PrintCustID are shared values assigned just before PrintPreview, so
        ' they identify this form and its CustID at the moment of the call.
        PrintRootForm = Me
        PrintCustID = CustID
        ' The print handler passes True as the first argument and the preview handler passes
        ' False. Otherwise the two calls are identical, including bMinister.
        Call PrintPreview(True, "*経営規模等評価申請等提出票*", "*経営規模等評価申請等提出票*", bMinister)

    End Sub

    '印刷プレビュー
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        '編集されていれば保存するか聞く
        If bEdit Then
            Dim ret As System.Windows.Forms.DialogResult
            ' Same save-first rule as printing: Yes calls SaveData and stops if it fails, Cancel
            ' stops, and No goes on to the preview with unsaved edits still on screen.
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = System.Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf ret = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        Call PrintPreview(False, "*経営規模等評価申請等提出票*", "*経営規模等評価申請等提出票*", bMinister)

    End Sub
#End Region

#Region "メニューのイメージリストをセット"
    ''' <summary>
    ''' Takes icons by key from frmIcon's shared image list. Any exception is swallowed, so the menu
    ''' items are then left without images.
    ''' </summary>
    Private Sub InitMnu()
        Try
            Dim Img As System.Windows.Forms.ImageList
            Img = frmIcon.imglstMain256

            mnuFileSave.Image = Img.Images.Item("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = Img.Images.Item("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = Img.Images.Item("IDM_MNUFILEPREV")
            mnuFileExit.Image = Img.Images.Item("IDM_MNUFILEEXIT")

            ' Setting the local to Nothing only drops this reference. The images already assigned
            ' to the menu items stay in place.
            Img = Nothing       'オブジェクトを解放
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toolbar counterpart of InitMnu, using the same four keys, so each toolbar button shows the
    ''' same icon as its menu item.
    ''' </summary>
    Private Sub InitTlb()
        Try
            Dim Img As System.Windows.Forms.ImageList
            Img = frmIcon.imglstMain256

            'Exit
            tlbBtnExit.Image = Img.Images.Item("IDM_MNUFILEEXIT")
            '上書き保存
            tlbBtnSave.Image = Img.Images.Item("IDM_MNUFILEOVWRITE")
            '印刷
            tlbBtnPrint.Image = Img.Images.Item("IDM_MNUFILEPRINT")
            '印刷プレビュー
            tlbBtnPreview.Image = Img.Images.Item("IDM_MNUFILEPREV")

            Img = Nothing       'オブジェクトを解放
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "コンボボックス初期化処理"

    '役職コンボボックス初期化
    Public Sub InitCboPost()
        ' On Error Resume Next lets each following statement run even if an earlier one fails, so
        ' one failed setting does not skip the others.
        On Error Resume Next

        'コンボボックスの設定
        With cboPost
            ' DropDown lets the user type a post that is not in the list, which is why
            ' cboPost_TextChanged also marks edits.
            .DropDownStyle = ComboBoxStyle.DropDown
            ' Up to 16 items show in the open list before it scrolls.
            .MaxDropDownItems = 16
            ' The list items come from LoadShokumeiMasterData, which receives the combo box
            ' itself.
            Call LoadShokumeiMasterData(cboPost)
        End With

        On Error GoTo 0
    End Sub
    '最低制限価格コンボボックス初期化
    Public Sub InitCboMinCode()
        On Error Resume Next

        'コンボボックスの設定
        With cboMinCode
            ' DropDownList restricts input to listed items. Clearing first means a repeated call
            ' rebuilds the list rather than appending to it.
            .DropDownStyle = ComboBoxStyle.DropDownList
            With .Items
                .Clear()
                .Add("国土交通大臣許可")
                ' The first item is always added. A second item is added only when PrefCode is 12
                ' or 23, so for any other PrefCode the list has a single entry.
                If PrefCode = 12 Then
                    .Add("千葉県知事許可")
                ElseIf PrefCode = 23 Then
                    .Add("愛知県知事許可")
                End If
            End With

        End With

        On Error GoTo 0
    End Sub

#End Region


#Region "罫線シート初期位置設定"
    '罫線シートの初期位置を設定
    Private Sub InitPnlSheet()

        '罫線シート & シャドウパネルの位置決定
        pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        ' Docking and maximizing are done before the measurements below, which read pnlBase's
        ' Width and Height.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' AutoScroll stays off while the sheet is positioned and is switched back on at the end of
        ' the routine.
        pnlBase.AutoScroll = False

        With pnlSheet
            ' Centers the sheet horizontally only when it leaves more than 40 pixels spare, and
            ' otherwise pins it at 20. Example: base 1000 wide and sheet 800 gives 1000 > 840, so
            ' Left = (1000 - 800) \ 2 = 100. A 980-wide sheet fails 1000 > 1020, so Left = 20.
            If pnlBase.Width > (.Width + 40) Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = Int(20)
            End If

            ' Same rule vertically, using Height.
            If pnlBase.Height > (.Height + 40) Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = Int(20)
            End If

            ' When exactly one axis is pinned at 20, the centered axis moves 8 pixels toward the
            ' origin. When both are pinned, both drop to 10. Example: Left 100 with Top 20 becomes
            ' Left 92.
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            ' The adjusted position, not the first centered value, is what gets stored in
            ' StartSheetPositionX and StartSheetPositionY.
            StartSheetPositionX = .Left
            StartSheetPositionY = .Top

            'シャドウパネルのサイズ、位置
            pnlShadow.Size = .Size
            ' The shadow panel copies the sheet's size and sits 10 pixels right of and below it.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            ' The title text is assigned before the label's Width is read for centering within
            ' pnlSheet. A title at least as wide as the sheet is pinned at 20 instead.
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = Int(20)
            End If
            .Top = Int(25)
            ' The title backing panel matches the title's size and is offset 5 pixels right and
            ' down.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True

    End Sub

#End Region

End Class
