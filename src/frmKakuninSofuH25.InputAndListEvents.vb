' Event handlers for a form that edits one main office record (ShuEigyoshoRec) and a list of
' secondary office records (JuEigyoshoRec), all shown on one scrolling sheet. Key handlers filter
' characters and arrow keys, and most change handlers set bEdit only when neither bLoad nor bShow
' is set, so filling controls from code never marks the form as edited. Two radio buttons switch
' the sheet between the main record and the selected secondary record. Each switch or list
' selection first saves the sheet into the record it came from, then lays out the panels and shows
' page 1 of the new record. iEditingIndex records which list row the sheet currently holds, and
' the add, delete and move handlers keep the list items and JuEigyoshoRec index for index.
Option Strict Off
Option Explicit On

Imports adodb
Imports System.Windows.Forms.ListView

Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    ''**************************************
    ' * 手入力処理（入力チェック）
    ' **************************************
    Private Sub pmtTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtPmtYear.KeyPress, txtPmtNo.KeyPress

        Dim pmtTextBox As TextBox

        Try
            '入力キー確認処理（基準外）
            If e.KeyChar = ChrW(System.ConsoleKey.Enter) OrElse e.KeyChar = ChrW(System.ConsoleKey.Escape) Then
                ' Marking Enter and Escape as handled and returning stops them from reaching the
                ' text box, and it also skips the digit filter below.
                e.Handled = True
                Exit Sub
            End If

            pmtTextBox = CType(sender, TextBox)

            '半角数字入力制限
            If (Asc(e.KeyChar) < System.ConsoleKey.D0 Or System.ConsoleKey.D9 < Asc(e.KeyChar)) _
                    And e.KeyChar <> "."c And e.KeyChar <> ChrW(System.ConsoleKey.Backspace) Then
                ' ピリオドとバックスペースは有効
                e.Handled = True  ' 押されたキーを無効にする
            End If

        Catch ex As Exception

        End Try
        '
    End Sub
    '
    ''**************************************
    ' * 各テキストボックス内容変更処理
    ' **************************************
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtPmtYear.TextChanged, txtPmtNo.TextChanged, txtSubmitDate.TextChanged, _
                txtSekininshaBirthday.TextChanged, txtSekininshaKyokaOr.TextChanged, _
                txtSekininshaTokiOr.TextChanged, txtSekininshaHokenOr.TextChanged, _
                txtSekininshaJuminhyoOr.TextChanged, txtShiyoninHokenOr.TextChanged, _
                txtShiyoninJuminhyoOr.TextChanged, txtShiyoninBirthday.TextChanged, _
                txtSenninHokenOr0.TextChanged, txtSenninJuminhyoOr0.TextChanged, txtSenninBirthday0.TextChanged, _
                txtSenninHokenOr1.TextChanged, txtSenninJuminhyoOr1.TextChanged, txtSenninBirthday1.TextChanged, _
                txtSenninHokenOr2.TextChanged, txtSenninJuminhyoOr2.TextChanged, txtSenninBirthday2.TextChanged, _
                txtSenninHokenOr3.TextChanged, txtSenninJuminhyoOr3.TextChanged, txtSenninBirthday3.TextChanged, _
                txtOfficeAddress.TextChanged, txtOfficeName.TextChanged

        ' The same guard appears in every change handler: while the form is loading or showing a
        ' record, programmatic text changes must not set the edited flag.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub
    '
    ''**************************************
    ' * コンボボックスフォーカス移動処理
    ' **************************************
    Private Sub comboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboSekininshaName.Enter, cboShiyoninName.Enter, _
                cboSenninName0.Enter, cboSenninName1.Enter, cboSenninName2.Enter, cboSenninName3.Enter

        Dim cboCombo As ComboBox

        Try
            cboCombo = CType(sender, ComboBox)
            ' The name combo boxes switch to Hiragana input on entry, so names can be typed
            ' directly.
            cboCombo.ImeMode = ImeMode.Hiragana
        Catch ex As Exception

        End Try
    End Sub
    '
    Private Sub cboMinCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboMinCode.SelectedIndexChanged

        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub
    ''**************************************
    ' * 各コンボボックス項目選択処理
    ' **************************************
    Private Sub cboSekininshaName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboSekininshaName.SelectedIndexChanged
        Try
            If bLoad = False And bShow = False Then
                ' Sekininsha is indexed by the combo's SelectedIndex, so the array must stay in
                ' the same order as the combo items. If SelectedIndex is -1, the lookup throws and
                ' the empty Catch leaves the birthday box and bEdit unchanged.
                With Sekininsha(cboSekininshaName.SelectedIndex)
                    ' A birthday equal to the default value is treated as absent and clears the
                    ' box. Otherwise the number is formatted with ConvertToDateFromNum.
                    If .dBirthday <> Nothing Then
                        txtSekininshaBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                    Else
                        txtSekininshaBirthday.Text = ""
                    End If
                End With

                bEdit = True
            End If
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub cboShiyoninName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboShiyoninName.SelectedIndexChanged
        Try
            If bLoad = False And bShow = False Then
                ' Same rule as the Sekininsha handler: the Shiyonin array is read by the combo's
                ' SelectedIndex.
                With Shiyonin(cboShiyoninName.SelectedIndex)
                    If .dBirthday <> Nothing Then
                        txtShiyoninBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                    Else
                        txtShiyoninBirthday.Text = ""
                    End If
                End With

                bEdit = True
            End If
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub cboSenninName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboSenninName0.SelectedIndexChanged, _
                cboSenninName1.SelectedIndexChanged, _
                cboSenninName2.SelectedIndexChanged, _
                cboSenninName3.SelectedIndexChanged
        Dim cboSenninName As ComboBox
        Dim txtSenninBirthday As TextBox

        Try
            cboSenninName = CType(sender, ComboBox)

            ' The four Sennin combos share one handler, so the sender's Name picks the matching
            ' birthday box. Any other sender exits before any state is touched.
            If cboSenninName.Name = cboSenninName0.Name Then
                txtSenninBirthday = txtSenninBirthday0
            ElseIf cboSenninName.Name = cboSenninName1.Name Then
                txtSenninBirthday = txtSenninBirthday1
            ElseIf cboSenninName.Name = cboSenninName2.Name Then
                txtSenninBirthday = txtSenninBirthday2
            ElseIf cboSenninName.Name = cboSenninName3.Name Then
                txtSenninBirthday = txtSenninBirthday3
            Else
                Exit Sub
            End If

            If bLoad = False And bShow = False Then
                ' All four combos index the same Sennin array, so each combo must list the
                ' candidates in that array's order.
                With Sennin(cboSenninName.SelectedIndex)
                    If .dBirthday <> Nothing Then
                        txtSenninBirthday.Text = ConvertToDateFromNum(.dBirthday, False, False, False)
                    Else
                        txtSenninBirthday.Text = ""
                    End If
                End With

                bEdit = True
            End If
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    ''**************************************
    ' * コンボボックス上下キー操作
    ' *    ドロップダウン中の上下キーを制御
    ' **************************************
    Private Sub comboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboMinCode.DropDown, cboSekininshaName.DropDown, cboShiyoninName.DropDown, _
                cboSenninName0.DropDown, cboSenninName1.DropDown, cboSenninName2.DropDown, cboSenninName3.DropDown

        ' bCboUpDown is true only while a dropdown list is open. The KeyDown and MouseWheel
        ' handlers read it to decide whether arrows and the wheel may change the selection.
        bCboUpDown = True
    End Sub
    '
    Private Sub comboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboMinCode.DropDownClosed, cboSekininshaName.DropDownClosed, cboShiyoninName.DropDownClosed, _
                cboSenninName0.DropDownClosed, cboSenninName1.DropDownClosed, cboSenninName2.DropDownClosed, _
                cboSenninName3.DropDownClosed

        bCboUpDown = False
    End Sub
    '
    ''**************************************
    ' * 各コンボボックス内容変更処理
    ' **************************************
    Private Sub comboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboSekininshaName.TextChanged, cboShiyoninName.TextChanged, _
                cboSenninName0.TextChanged, cboSenninName1.TextChanged, cboSenninName2.TextChanged, _
                cboSenninName3.TextChanged

        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub
    '
    ''**************************************
    ' * 各コンボボックスキー操作
    ' **************************************
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles cboMinCode.KeyDown, cboSekininshaName.KeyDown, cboShiyoninName.KeyDown, _
                cboSenninName0.KeyDown, cboSenninName1.KeyDown, cboSenninName2.KeyDown, cboSenninName3.KeyDown

        ' With the list closed, Up and plain Down are swallowed so they cannot silently change the
        ' selected item. Alt+Down still passes. With the list open, the arrows move through the
        ' list as usual.
        If bCboUpDown = False Then
            If e.KeyCode = System.Windows.Forms.Keys.Up OrElse _
                    (e.KeyCode = System.Windows.Forms.Keys.Down AndAlso e.Alt = False) Then
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Keys that get this far, including Enter, go to EnterKeyDown, which the check boxes also
        ' use.
        EnterKeyDown(e)
    End Sub
    '
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles cboMinCode.KeyPress, cboSekininshaName.KeyPress, cboShiyoninName.KeyPress, _
                cboSenninName0.KeyPress, cboSenninName1.KeyPress, cboSenninName2.KeyPress, cboSenninName3.KeyPress

        '入力キー確認処理（基準外）
        If e.KeyChar = ChrW(System.ConsoleKey.Enter) OrElse e.KeyChar = ChrW(System.ConsoleKey.Escape) Then
            ' KeyDown has already passed Enter to EnterKeyDown. Dropping the character here keeps
            ' Enter and Escape from also acting as typed input.
            e.Handled = True
            Exit Sub
        End If
    End Sub
    '
    Private Sub comboBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles cboMinCode.MouseWheel, cboSekininshaName.MouseWheel, cboShiyoninName.MouseWheel, _
                cboSenninName0.MouseWheel, cboSenninName1.MouseWheel, cboSenninName2.MouseWheel, _
                cboSenninName3.MouseWheel

        Dim cboCombo As ComboBox

        Try
            cboCombo = CType(sender, ComboBox)

            ' When the list is closed, the wheel moves focus to the combo's parent so it does not
            ' keep acting on the combo. While the list is open, the wheel scrolls the list
            ' normally.
            If bCboUpDown = False Then
                cboCombo.Parent.Select()
            End If
        Catch ex As Exception

        End Try
    End Sub
    '
    ''**************************************
    ' * 各チェックボックス値変更処理
    ' **************************************
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkPmt1.CheckedChanged, chkPmt0.CheckedChanged, _
                chkSekininshaKyoka.CheckedChanged, chkSekininshaToki.CheckedChanged, _
                chkSekininshaHoken.CheckedChanged, chkSekininshaJuminhyo.CheckedChanged, _
                chkShiyoninIninjo.CheckedChanged, chkShiyoninHoken.CheckedChanged, chkShiyoninJuminhyo.CheckedChanged, _
                chkSenninKeiken0_2.CheckedChanged, chkSenninKeiken0_1.CheckedChanged, chkSenninKeiken0_0.CheckedChanged, _
                chkSenninHoken0.CheckedChanged, chkSenninJuminhyo0.CheckedChanged, _
                chkSenninKeiken1_2.CheckedChanged, chkSenninKeiken1_1.CheckedChanged, chkSenninKeiken1_0.CheckedChanged, _
                chkSenninHoken1.CheckedChanged, chkSenninJuminhyo1.CheckedChanged, _
                chkSenninKeiken2_2.CheckedChanged, chkSenninKeiken2_1.CheckedChanged, chkSenninKeiken2_0.CheckedChanged, _
                chkSenninHoken2.CheckedChanged, chkSenninJuminhyo2.CheckedChanged, _
                chkSenninKeiken3_2.CheckedChanged, chkSenninKeiken3_1.CheckedChanged, chkSenninKeiken3_0.CheckedChanged, _
                chkSenninHoken3.CheckedChanged, chkSenninJuminhyo3.CheckedChanged, _
                chkOfficeDocMap.CheckedChanged, chkOfficeDocChintai.CheckedChanged, _
                chkOfficeDocPic.CheckedChanged, chkOfficeDocToki.CheckedChanged, _
                chkHokenKanyuTsuchisho.CheckedChanged, chkHokenKanyuRyoshusho.CheckedChanged

        ' Check boxes follow the same rule: only user changes outside load or show set bEdit.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub
    '
    ''**************************************
    ' * 各チェックボックスキー操作
    ' **************************************
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles chkPmt1.KeyDown, chkPmt0.KeyDown, _
                chkSekininshaKyoka.KeyDown, chkSekininshaToki.KeyDown, _
                chkSekininshaHoken.KeyDown, chkSekininshaJuminhyo.KeyDown, _
                chkShiyoninIninjo.KeyDown, chkShiyoninHoken.KeyDown, chkShiyoninJuminhyo.KeyDown, _
                chkSenninKeiken0_2.KeyDown, chkSenninKeiken0_1.KeyDown, chkSenninKeiken0_0.KeyDown, _
                chkSenninHoken0.KeyDown, chkSenninJuminhyo0.KeyDown, _
                chkSenninKeiken1_2.KeyDown, chkSenninKeiken1_1.KeyDown, chkSenninKeiken1_0.KeyDown, _
                chkSenninHoken1.KeyDown, chkSenninJuminhyo1.KeyDown, _
                chkSenninKeiken2_2.KeyDown, chkSenninKeiken2_1.KeyDown, chkSenninKeiken2_0.KeyDown, _
                chkSenninHoken2.KeyDown, chkSenninJuminhyo2.KeyDown, _
                chkSenninKeiken3_2.KeyDown, chkSenninKeiken3_1.KeyDown, chkSenninKeiken3_0.KeyDown, _
                chkSenninHoken3.KeyDown, chkSenninJuminhyo3.KeyDown, _
                chkOfficeDocMap.KeyDown, chkOfficeDocChintai.KeyDown, _
                chkOfficeDocPic.KeyDown, chkOfficeDocToki.KeyDown, _
                chkHokenKanyuTsuchisho.KeyDown, chkHokenKanyuRyoshusho.KeyDown

        ' Check boxes send their KeyDown to the same EnterKeyDown routine as the combo boxes.
        EnterKeyDown(e)
    End Sub
    '
    ''**************************************
    ' * 提出日ドロップダウン処理
    ' **************************************
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboPrtShinseiDate.SelectedIndexChanged
        ' The label is rebuilt from the current submit-date text and the chosen format index, and
        ' the choice is then stored with SavePrtSubmitDate.
        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub
    '
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles cboPrtShinseiDate.KeyDown

        ControlKeyDown(e, False)
    End Sub
    '
    Private Sub cboPrtShinseiDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles cboPrtShinseiDate.KeyPress

        '入力キー確認処理（基準外）
        If e.KeyChar = ChrW(System.ConsoleKey.Enter) OrElse e.KeyChar = ChrW(System.ConsoleKey.Escape) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    '
    Private Sub rdoEditShuEigyosho_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles rdoEditShuEigyosho.CheckedChanged
        Dim iTmpIndex As Integer

        Try
            ' CheckedChanged also fires when this button is unchecked by the other handler, so
            ' work is done only on becoming checked, and never during load.
            If rdoEditShuEigyosho.Checked = True And bLoad = False Then
                Cursor.Current = Cursors.WaitCursor

                ' The scroll position is reset before the layout changes, so the panel positions
                ' below are computed from the top.
                splContBase.Panel2.AutoScrollPosition = New Point(0, 0)

                With lstJuEigyosho
                    ' If a secondary office is selected, its sheet is saved first. CurrentPage is
                    ' 1-based and the record pages are 0-based, hence CurrentPage - 1.
                    If .SelectedIndex >= 0 Then
                        iTmpIndex = .SelectedIndex

                        SaveEditingJuEigyoshoData(.SelectedIndex, CurrentPage - 1)

                        '従たる営業所リストの表示データ更新
                        If Len(JuEigyoshoRec(.SelectedIndex).EigyoshoData(0).sOfficeName) <= 0 Then
                            .Items.Insert(.SelectedIndex + 1, "（営業所名未入力）")
                        Else
                            .Items.Insert(.SelectedIndex + 1, JuEigyoshoRec(.SelectedIndex).EigyoshoData(0).sOfficeName)
                        End If
                        .Items.RemoveAt(.SelectedIndex)

                        ' Removing the selected row can change the selection, so it is restored
                        ' from the saved index.
                        .SelectedIndex = iTmpIndex
                    End If
                End With

                ' The main-office layout is built before page 1 of the main record is shown into
                ' it.
                SetShuEigyoshoControl()

                CurrentPage = 1
                ' The page count comes from the number of EigyoshoData entries in the main record.
                CurrentMaxPage = ShuEigyoshoRec.EigyoshoData.Length
                ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(0))

                lblEditingOffice.Visible = True
                lblEditingOffice.Text = "主たる営業所を編集中"
                splContBase.ActiveControl = txtSubmitDate
                SetViewFuncStatus(False)
                SetPageEditFuncStatus(False)
                Me.Refresh()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            ' On any failure the wait cursor is still reset. The layout may then be only partly
            ' switched.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '
    Private Sub SetShuEigyoshoControl()
        Try
            ' Unchecking the other radio button raises its CheckedChanged, but that handler acts
            ' only when its button becomes checked.
            rdoEditJuEigyosho.Checked = False

            lstJuEigyosho.Enabled = False
            lstJuEigyosho.BackColor = SystemColors.Control
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            btnUp.Enabled = False
            btnDown.Enabled = False

            pnlSheet.Visible = True
            pnlShadow.Visible = True
            pnlKyokaNum.Visible = True
            ' The permit panel is shown again and pnlCommon is placed under it, because the
            ' secondary layout may have hidden it and moved pnlCommon up.
            pnlCommon.Top = pnlKyokaNum.Bottom
            pnlSekininsha.Visible = True
            pnlSekininsha.Top = pnlOfficeData.Bottom
            pnlShiyonin.Visible = False
            ' Each panel's Top is taken from the Bottom of the one above plus a 10 px gap, so
            ' these lines must run top to bottom. Otherwise a panel would be placed from a stale
            ' Bottom.
            pnlSennin0.Top = pnlSekininsha.Bottom + 10
            pnlSennin1.Top = pnlSennin0.Bottom + 10
            pnlSennin2.Top = pnlSennin1.Bottom + 10
            pnlSennin3.Top = pnlSennin2.Bottom + 10
            pnlHokenKanyu.Top = pnlSennin3.Bottom + 10
            pnlOfficeDocument.Top = pnlHokenKanyu.Bottom + 10
            pnlCommon.Height = pnlOfficeDocument.Bottom + 10

            pnlCaution.Visible = False
            lblListInfo.Visible = False

            With pnlSheet
                ' The sheet is 15 px taller than the bottom of pnlCommon, which was just resized
                ' to hold every stacked panel.
                .Height = pnlCommon.Bottom + 15

                ' The sheet is centered when the pane is more than 40 px wider than it, and
                ' otherwise pinned at 20. With a pane width of 1000 and a sheet width of 800, 1000
                ' > 840 gives Left = 100. With a pane width of 820, Left = 20. A centered value is
                ' therefore always above 20.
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
                '影分ずらして配置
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

                ' The shadow panel is the same size as the sheet and sits 10 px right and 10 px
                ' down from it.
                pnlShadow.Size = pnlSheet.Size
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub rdoEditJuEigyosho_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles rdoEditJuEigyosho.CheckedChanged
        Dim bCautionSkip As Boolean

        Try
            If rdoEditJuEigyosho.Checked = True And bLoad = False Then
                Cursor.Current = Cursors.WaitCursor

                bCautionSkip = False

                splContBase.Panel2.AutoScrollPosition = New Point(0, 0)

                ' The main record's sheet is saved before the layout changes, since the secondary
                ' records then take over the same controls.
                SaveEditingShuEigyoshoData(CurrentPage - 1)

                ' Unchecking the main button fires its handler, which does nothing when it becomes
                ' unchecked.
                rdoEditShuEigyosho.Checked = False

                lstJuEigyosho.Enabled = True
                lstJuEigyosho.BackColor = SystemColors.Window
                btnAdd.Enabled = True
                ' Delete is enabled only when the list has at least one row.
                If lstJuEigyosho.Items.Count > 0 Then
                    btnDelete.Enabled = True
                Else
                    btnDelete.Enabled = False
                End If


                ' Only for PrefCode 109 is the permit panel hidden and pnlCommon moved up to where
                ' it stood. For other values the permit panel keeps its current state.
                If PrefCode = 109 Then
                    pnlKyokaNum.Visible = False
                    pnlCommon.Top = pnlKyokaNum.Top
                End If
                pnlSekininsha.Visible = False
                pnlShiyonin.Visible = True
                ' Shiyonin takes the place of Sekininsha at the top of the stack. The Sennin
                ' panels are chained below it with 10 px gaps, in the same way as the main layout.
                pnlShiyonin.Top = pnlOfficeData.Bottom
                pnlSennin0.Top = pnlShiyonin.Bottom + 10
                pnlSennin1.Top = pnlSennin0.Bottom + 10
                pnlSennin2.Top = pnlSennin1.Bottom + 10
                pnlSennin3.Top = pnlSennin2.Bottom + 10
                pnlHokenKanyu.Top = pnlSennin3.Bottom + 10
                pnlOfficeDocument.Top = pnlHokenKanyu.Bottom + 10
                pnlCommon.Height = pnlOfficeDocument.Bottom + 10

                lblListInfo.Visible = True

                With pnlSheet
                    ' Same centering and shadow offset as in SetShuEigyoshoControl, for example
                    ' Left 100 and Top 20 becoming Left 92.
                    .Height = pnlCommon.Bottom + 15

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
                    '影分ずらして配置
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

                    pnlShadow.Size = pnlSheet.Size
                    pnlShadow.Left = .Left + 10
                    pnlShadow.Top = .Top + 10
                End With

                With lstJuEigyosho
                    ' With rows present but none selected, setting row 0 raises
                    ' SelectedIndexChanged, which loads the record and sets the buttons. Otherwise
                    ' that work is done directly here.
                    If .SelectedIndex < 0 _
                            AndAlso .Items.Count > 0 Then
                        .SelectedIndex = 0
                    Else
                        If .SelectedIndex >= 0 Then
                            CurrentPage = 1
                            CurrentMaxPage = JuEigyoshoRec(.SelectedIndex).EigyoshoData.Length
                            ShowSelectedEigyoshoData(JuEigyoshoRec(.SelectedIndex).EigyoshoData(0))
                        End If
                        ' Up is off at the first row or with no selection. Down is off at the last
                        ' row or with no selection. With 3 rows and index 2, Up is on and Down is
                        ' off.
                        If .SelectedIndex <= 0 Then
                            btnUp.Enabled = False
                        Else
                            btnUp.Enabled = True
                        End If
                        If .SelectedIndex < 0 _
                                OrElse .SelectedIndex >= .Items.Count - 1 Then
                            btnDown.Enabled = False
                        Else
                            btnDown.Enabled = True
                        End If
                    End If
                End With
                splContBase.ActiveControl = txtSubmitDate

                ' With an empty list, the sheet and shadow are hidden and the caution panel is
                ' centered. bCautionSkip = True is passed on to the status routines.
                If lstJuEigyosho.Items.Count <= 0 Then
                    bCautionSkip = True
                    lstJuEigyosho.BackColor = SystemColors.Control
                    pnlSheet.Visible = False
                    pnlShadow.Visible = False
                    With pnlCaution
                        .Visible = True
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    End With
                End If
                SetViewFuncStatus(bCautionSkip)
                SetPageEditFuncStatus(bCautionSkip)
                Me.Refresh()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '
    Private Sub lstJuEigyosho_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) _
            Handles lstJuEigyosho.DrawItem

        ' Errors while drawing are skipped, for example the Items(-1) lookup when the list is
        ' drawn with no rows.
        On Error Resume Next
        Dim foreBrush As Brush
        Dim myFont As Font

        ' The background is painted only when enabled. A disabled list draws its text in black on
        ' the Control back color set by the layout code.
        If lstJuEigyosho.Enabled = True Then
            e.DrawBackground()
        End If
        If lstJuEigyosho.Enabled = True Then
            foreBrush = New SolidBrush(e.ForeColor)
        Else
            foreBrush = New SolidBrush(Color.Black)
        End If
        myFont = e.Font
        ' Text is drawn 4 px below the top of the item bounds. The brush is created per draw and
        ' disposed right after, while the font belongs to the event and is not disposed.
        e.Graphics.DrawString(lstJuEigyosho.Items(e.Index), myFont, foreBrush, e.Bounds.X, e.Bounds.Y + 4)

        foreBrush.Dispose()
        e.DrawFocusRectangle()

        On Error GoTo 0

    End Sub
    '
    Private Sub lstJuEigyosho_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles lstJuEigyosho.SelectedIndexChanged
        Dim bCautionSkip As Boolean
        Dim obj As ListBox

        Try
            obj = lstJuEigyosho

            ' The Click handler sets bSameIndex when the clicked row is already the one being
            ' edited. The flag skips a call for that row and is cleared by every call, so the
            ' sheet is neither saved nor reloaded for that click.
            If bSameIndex = True AndAlso obj.SelectedIndex = iEditingIndex Then
                bSameIndex = False
                Exit Sub
            End If
            bSameIndex = False

            ' When a different row is picked while another row's record is on the sheet, the sheet
            ' is saved into that older record and its row text refreshed. If the old row is 1 and
            ' the new is 3, inserting at 2 shifts the new row to 4 and removing row 1 shifts it
            ' back to 3.
            If obj.SelectedIndex >= 0 Then
                If iEditingIndex >= 0 Then
                    If obj.SelectedIndex <> iEditingIndex Then
                        SaveEditingJuEigyoshoData(iEditingIndex, CurrentPage - 1)
                        '従たる営業所リストの表示データ更新
                        If Len(JuEigyoshoRec(iEditingIndex).EigyoshoData(0).sOfficeName) <= 0 Then
                            obj.Items.Insert(iEditingIndex + 1, "（営業所名未入力）")
                        Else
                            obj.Items.Insert(iEditingIndex + 1, JuEigyoshoRec(iEditingIndex).EigyoshoData(0).sOfficeName)
                        End If
                        obj.Items.RemoveAt(iEditingIndex)
                    End If
                End If
            End If

            bCautionSkip = False

            ' The selected record's first page is shown. iEditingIndex is set last, so the next
            ' selection knows which record the sheet now holds.
            If obj.SelectedItem IsNot Nothing Then
                CurrentPage = 1
                CurrentMaxPage = JuEigyoshoRec(obj.SelectedIndex).EigyoshoData.Length
                ShowSelectedEigyoshoData(JuEigyoshoRec(obj.SelectedIndex).EigyoshoData(0))
                lblEditingOffice.Visible = True
                lblEditingOffice.Text = "従たる営業所「" & CStr(obj.SelectedItem) & "」を編集中"
                splContBase.ActiveControl = txtOfficeName
                splContBase.Panel2.AutoScrollPosition = New Point(0, 0)
                iEditingIndex = obj.SelectedIndex
            Else
                ' With no selection, iEditingIndex becomes -1, so the next selection saves
                ' nothing.
                bCautionSkip = True
                lblEditingOffice.Visible = False
                iEditingIndex = -1
            End If

            ' Same Up/Down rule as in the radio handler.
            If obj.SelectedIndex <= 0 Then
                btnUp.Enabled = False
            Else
                btnUp.Enabled = True
            End If
            If obj.SelectedIndex < 0 _
                    OrElse obj.SelectedIndex >= obj.Items.Count - 1 Then
                btnDown.Enabled = False
            Else
                btnDown.Enabled = True
            End If
            SetViewFuncStatus(bCautionSkip)
            SetPageEditFuncStatus(bCautionSkip)
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub lstJuEigyosho_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles lstJuEigyosho.Click
        ' The flag is set only when the row under the click is the one already on the sheet, and
        ' the next SelectedIndexChanged consumes it.
        bSameIndex = False
        If lstJuEigyosho.SelectedIndex = iEditingIndex Then
            bSameIndex = True
        End If
    End Sub
    '
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnAdd.Click
        Dim sOfficeName As String

        Try
            sOfficeName = ""
            ' An empty name from InputKantoEigyosho means no office is added and nothing changes.
            sOfficeName = InputKantoEigyosho()

            If Len(sOfficeName) <= 0 Then
                Exit Sub
            End If

            ' The count grows first and the array is resized to match. With 2 records the count
            ' becomes 3, the array holds indices 0..2, and the new record at index 2 gets a single
            ' default page.
            JuEigyoshoNum += 1
            ReDim Preserve JuEigyoshoRec(JuEigyoshoNum - 1)
            ReDim JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0)
            SetDefaultEigyoshoDataRec(JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0))

            With JuEigyoshoRec(JuEigyoshoNum - 1).EigyoshoData(0)
                .sOfficeName = sOfficeName
                ' Fields shared across offices (submit date, code, permit checks, year and number)
                ' start as copies of page 0 of the main record.
                .dSubmitDate = ShuEigyoshoRec.EigyoshoData(0).dSubmitDate
                .sMinCode = ShuEigyoshoRec.EigyoshoData(0).sMinCode
                .iPmtCheck0 = ShuEigyoshoRec.EigyoshoData(0).iPmtCheck0
                .iPmtCheck1 = ShuEigyoshoRec.EigyoshoData(0).iPmtCheck1
                .sPmtYear = ShuEigyoshoRec.EigyoshoData(0).sPmtYear
                .sPmtNo = ShuEigyoshoRec.EigyoshoData(0).sPmtNo
            End With

            With lstJuEigyosho
                ' The row is appended at the end, as the record was, so indices stay parallel.
                ' Selecting it raises SelectedIndexChanged, which saves the previous record and
                ' shows the new one.
                .Items.Add(sOfficeName)
                If .Items.Count > 0 Then
                    lstJuEigyosho.BackColor = SystemColors.Window
                    btnDelete.Enabled = True
                    .SelectedIndex = .Items.Count - 1
                    lblInfo.Visible = False
                End If
            End With
            ' If the caution panel was showing for an empty list, the sheet is restored.
            If pnlSheet.Visible = False Then
                pnlSheet.Visible = True
                pnlShadow.Visible = True
                pnlCaution.Visible = False
            End If

            bEdit = True
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnDelete.Click
        Dim iTmpIndex As Integer, iTmpLoopNum As Integer

        Try
            With lstJuEigyosho
                ' Anything other than OK cancels. The message ends with an ideographic space,
                ' ChrW(&H3000).
                If MessageBox.Show(CStr(.SelectedItem) & "を削除します。よろしいですか？" & ChrW(&H3000), _
                        "従たる営業所の削除", _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                ' Records after the selected one are copied down one slot, and the last slot is
                ' dropped by the ReDim. With 4 records and index 1 deleted, 2 is copied to 1 and 3
                ' to 2, leaving the count at 3 and the array at 0..2.
                For iTmpLoopNum = .SelectedIndex + 1 To JuEigyoshoNum - 1
                    CopyEigyoshoDataArry(JuEigyoshoRec(iTmpLoopNum), JuEigyoshoRec(iTmpLoopNum - 1))
                Next

                JuEigyoshoNum -= 1
                ' At zero the array keeps one blank default record, which is also shown to clear
                ' the sheet. JuEigyoshoNum, not the array length, tells how many records are real.
                If JuEigyoshoNum = 0 Then
                    ReDim JuEigyoshoRec(0).EigyoshoData(0)
                    SetDefaultEigyoshoDataRec(JuEigyoshoRec(0).EigyoshoData(0))
                    ShowSelectedEigyoshoData(JuEigyoshoRec(0).EigyoshoData(0))
                Else
                    ReDim Preserve JuEigyoshoRec(JuEigyoshoNum - 1)
                End If

                iTmpIndex = .SelectedIndex
                .Items.Remove(.SelectedItem)

                If .Items.Count <= 0 Then
                    lstJuEigyosho.BackColor = SystemColors.Control
                    btnDelete.Enabled = False
                    btnUp.Enabled = False
                    btnDown.Enabled = False
                    lblInfo.Visible = True
                    pnlSheet.Visible = False
                    pnlShadow.Visible = False
                    With pnlCaution
                        .Visible = True
                        .Left = (splContBase.Panel2.Width - .Width) \ 2
                        .Top = (splContBase.Panel2.Height - .Height) \ 2
                    End With
                    ' With no rows left, no record is on the sheet.
                    iEditingIndex = -1
                Else
                    ' The row above the deleted one is selected, or row 0 when the first row was
                    ' deleted. Deleting row 3 selects 2, and deleting row 0 selects the new row 0.
                    If iTmpIndex > 0 Then
                        .SelectedIndex = iTmpIndex - 1
                    Else
                        .SelectedIndex = 0
                    End If
                End If

            End With
            bEdit = True
        Catch ex As Exception
            '
        End Try
    End Sub
    '
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnUp.Click
        Dim iTmpPage As Integer, iIndex As Integer, iDstIndex As Integer
        Dim pntScrollPos As Point
        Dim TmpRec As EigyoshoDataArry
        Dim TmpStr As String

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The page is kept because the selection handling resets CurrentPage to 1. It is put
            ' back below so the same page stays in view.
            iTmpPage = CurrentPage

            ' The sheet is saved into the selected record before it is swapped, so unsaved input
            ' moves with it.
            SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, CurrentPage - 1)

            ' AutoScrollPosition reads back as negative offsets, which is why it is negated when
            ' restored below.
            pntScrollPos = New Point(splContBase.Panel2.AutoScrollPosition.X, splContBase.Panel2.AutoScrollPosition.Y)
            With lstJuEigyosho
                iIndex = .SelectedIndex

                If iIndex > 0 Then
                    iDstIndex = iIndex - 1

                    ' The two records are swapped through TmpRec with three copies, and the list
                    ' texts are swapped the same way, so row and record indices stay parallel.
                    CopyEigyoshoDataArry(JuEigyoshoRec(iIndex), TmpRec)
                    CopyEigyoshoDataArry(JuEigyoshoRec(iDstIndex), JuEigyoshoRec(iIndex))
                    CopyEigyoshoDataArry(TmpRec, JuEigyoshoRec(iDstIndex))

                    TmpStr = .Items(iDstIndex)
                    .Items(iDstIndex) = .Items(iIndex)
                    .Items(iIndex) = TmpStr
                    ' The sheet already belongs to the moved record, now at iDstIndex, so the
                    ' selection change must not save it back into iIndex.
                    iEditingIndex = iDstIndex
                    .SelectedIndex = iDstIndex
                End If
            End With

            CurrentPage = iTmpPage

            ' The kept page of the moved record, now at the new index, is shown again, and the
            ' scroll position is then restored.
            ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))

            splContBase.Panel2.AutoScrollPosition = New Point(-1 * pntScrollPos.X, -1 * pntScrollPos.Y)
            SetViewFuncStatus(False)
            Me.Refresh()
            Cursor.Current = Cursors.Default

            bEdit = True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '
End Class 'frmKakuninSofuH25
