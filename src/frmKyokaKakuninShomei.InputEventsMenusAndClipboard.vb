' Handles the input, menu and clipboard events of the certificate request form. Most editing
' handlers set the shared bEdit flag, but only when neither bLoad nor bShow is set, and the save,
' print and preview commands read that flag before they run. The resize handler restores the
' scroll position that the scroll and wheel handlers keep in CurrentPoint. Grid copy and paste use
' tab-separated text: dgvGetClipboard turns codes into display words, and dgvPaste turns such
' words back into codes. The issuer, date, type, year and number columns are handled by name in
' both directions.
Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centres pnlSheet inside pnlBase when there is more than 40 pixels to spare, and otherwise
    ''' pins it at 20. It then pulls the sheet in by 8 pixels on the axis that still has room, so a
    ''' 1000-wide base with an 800-wide sheet gives Left 100, then 92 if Top was pinned. When both
    ''' axes are pinned it uses 10,10.
    ''' </summary>
    Private Sub frmKyokaKakuninShomei_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            'フォームの状態にかかわらず呼び出されるため．
            If (Me.WindowState = FormWindowState.Minimized) Or (bLoad = True) Then Exit Sub

            ' Scrolling is switched off while the panels move so that Left and Top are set against
            ' an unscrolled origin. It is switched back on afterwards.
            pnlBase.AutoScroll = False

            With pnlSheet
                ' The 40 is a 20-pixel margin on each side, so the sheet is only centred when both
                ' margins fit.
                If pnlBase.Width > (.Width + 40) Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                If pnlBase.Height > (.Height + 40) Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' Each of these three adjustments tests the values left by the previous line. A
                ' sheet pinned on both axes fails the first two tests and reaches the 10,10 case.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                ' The shadow panel follows the sheet at a fixed 10-pixel offset down and to the
                ' right, so it must be moved after the sheet's final Left and Top are known.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With

            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back negative offsets but takes positive ones when set. The
            ' stored CurrentPoint is therefore negated to return to the same place.
            pnlBase.AutoScrollPosition = New Point((CurrentPoint.X * -1), (CurrentPoint.Y * -1))
        Catch ex As Exception
            ' --- エラー出たらしゃあないわな
        End Try

    End Sub

    ''' <summary>
    ''' Keeps CurrentPoint current so that the next Resize can restore this scroll position.
    ''' </summary>
    Private Sub pnlBase_Scroll(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.ScrollEventArgs)
        'スクロール位置を記憶しておく．
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    ''' <summary>
    ''' Mouse-wheel scrolling also updates CurrentPoint, so a resize after wheel scrolling restores
    ''' the wheel position.
    ''' </summary>
    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'スクロール位置を記憶しておく．
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    'テキストボックス共通のEnterイベントハンドラ
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter, txtNeedNum.Enter, _
                                                                                             txtKyokaCorpName.Enter, _
                                                                                             txtKyokaAddress.Enter, _
                                                                                             txtKyokaApfName.Enter

        ' Shared by the five text boxes. The sender's Name picks the IME mode, and every box then
        ' has its text selected.
        Dim txtBoxSender As TextBox

        Try
            'イベントの発生元（テキストボックス）を取得
            txtBoxSender = CType(sender, TextBox)

            With txtBoxSender
                ' The count box gets ImeMode.Disable, which stops the IME from being turned on.
                ' The date box only starts with it off.
                If .Name = txtNeedNum.Name Then
                    'イベントの発生元のテキストボックスIMEモードをOFFにする。
                    .ImeMode = ImeMode.Disable
                ElseIf .Name = txtSubmitDate.Name Then
                    '提出年月日記入欄
                    .ImeMode = ImeMode.Off
                    ' Keeps the date as it was on entry so that Leave can put it back if the typed
                    ' text cannot be converted.
                    sOldDate = .Text
                Else
                    'それ以外のテキストボックスはIMEモードをひらがなにする。
                    .ImeMode = ImeMode.Hiragana
                End If

                'テキスト全選択
                .SelectAll()

            End With

        Catch ex As Exception
            '何もしない
        End Try

    End Sub

    '共通のLeaveイベントハンドラ
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave, _
                                                                                            txtNeedNum.Leave

        ' Cleans up the value when the count box or the date box loses focus. Any exception leaves
        ' the text as it stood.
        Dim txtBoxSender As TextBox

        Try
            'イベントの発生元（テキストボックス）を取得
            txtBoxSender = CType(sender, TextBox)

            With txtBoxSender
                If .Name = txtNeedNum.Name Then
                    '数値でなければ空にする。
                    If Not IsNumeric(.Text) Then
                        ' Text that IsNumeric rejects, such as "abc", is cleared rather than kept.
                        .Text = ""
                    Else
                        ' Rewrites a numeric entry in canonical form. "007" becomes "7", and a
                        ' decimal such as "3.6" is rounded by CInt to "4".
                        .Text = CInt(.Text).ToString
                    End If
                ' An empty date is left empty and the print example is not refreshed. Otherwise
                ' the text is converted with ChangeJpDate, an empty result puts back sOldDate from
                ' Enter, and the example label is redrawn from the final text.
                ElseIf .Name = txtSubmitDate.Name Then
                    '提出年月日記入欄
                    'テキストボックスに何か入っていなければ
                    If Len(.Text) <= 0 Then Exit Sub

                    '日付のフォーマット
                    .Text = mdlInputDate.ChangeJpDate(.Text)

                    '提出年月日記入欄
                    If Len(.Text) <= 0 Then .Text = sOldDate

                    '***◆印刷例の表示変更対応◆
                    mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)

                End If
            End With

        Catch ex As Exception
            '何もしない
        End Try

    End Sub

    'Clickイベントハンドラ
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click, _
                                                                                           txtNeedNum.Click, _
                                                                                           txtKyokaCorpName.Click, _
                                                                                           txtKyokaAddress.Click, _
                                                                                           txtKyokaApfName.Click

        ' Static, so it keeps its value between calls and is shared by all five boxes. It holds
        ' the name of the box that was clicked last.
        Static strLastName As String
        Dim txtBoxSender As TextBox
        Dim strName As String

        Try
            'イベントの発生元（テキストボックス）を取得
            txtBoxSender = CType(sender, TextBox)

            With txtBoxSender
                strName = .Name
                ' A second click in the same box does nothing, so the user can place the caret.
                ' Only the first click after coming from another box selects all text.
                If strName = strLastName Then Exit Sub

                strLastName = strName
                '別のテキストボックスから移ってきた場合は全選択とする。
                .SelectAll()
            End With

        Catch ex As Exception
            '何もしない
        End Try

    End Sub

    '提出日をダブルクリックした際に表示する．
    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick
        ' Passes the current text to SelectDate and writes its return value back. It then
        ' refreshes the print example just as Leave does.
        Dim txtBoxSender As TextBox

        Try
            'イベントの発生元（テキストボックス）を取得
            txtBoxSender = CType(sender, TextBox)

            txtBoxSender.Text = SelectDate(txtBoxSender.Text, 0, 0, 0, False)

            '***◆印刷例の表示変更対応◆
            mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)


        Catch ex As Exception
            '何もしない
        End Try

    End Sub

    'KeyDownイベントハンドラ
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown, _
                                                                                                               txtNeedNum.KeyDown, _
                                                                                                               txtKyokaCorpName.KeyDown, _
                                                                                                               txtKyokaAddress.KeyDown, _
                                                                                                               txtKyokaApfName.KeyDown

        ' All five text boxes pass True to ControlKeyDown, and the print-date combo passes False.
        ControlKeyDown(e, True)

    End Sub

    '共通のKeyPressイベントハンドラ
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress, _
                                                                                                                   txtKyokaCorpName.KeyPress, _
                                                                                                                   txtKyokaAddress.KeyPress, _
                                                                                                                   txtKyokaApfName.KeyPress

        '不正キーを排除
        If e.KeyChar = vbCr Then
            ' Marking Enter and Esc as handled keeps those characters out of the box. The count
            ' box has its own KeyPress handler with these same checks.
            e.Handled = True    'キャリッジリターン
        ElseIf e.KeyChar = Chr(27) Then
            e.Handled = True    'ESC
        End If

    End Sub

    'txtNeedNum_KeyPressイベントハンドラ
    '申請種類数
    Private Sub txtNeedNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNeedNum.KeyPress
        ' nLen is used as a flag: nonzero means reject. The boolean tests below are combined with
        ' And, where True is -1 and False is 0.
        Dim nLen As Integer

        '不正キーを排除する（数字と少数点，BackSpace 以外）
        If e.KeyChar = vbCr Then
            ' Enter and Esc are swallowed and the method returns before the digit test runs.
            e.Handled = True    'キャリッジリターン
            Exit Sub
        ElseIf e.KeyChar = Chr(27) Then
            e.Handled = True    'ESC
            Exit Sub
        End If

        '数字判定を行い，数字でない文字の入力すべてをキャンセル
        If (Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57) Then
            ' Character codes 48 to 57 are the digits 0 to 9, which start as allowed (0). Every
            ' other character starts as rejected (1).
            nLen = 0
        Else
            ' For "a": 1 And (True = -1) stays 1 after the period test and after the backspace
            ' test, so it is rejected. For ".": 1 And False gives 0, so it is allowed. For
            ' backspace: 1 And -1 gives 1, then 1 And Not True gives 0, so it is allowed.
            nLen = 1
        End If

        '小数点でないかチェック
        nLen = nLen And (e.KeyChar <> ".")

        'Backspaceでないかチェック
        nLen = nLen And Not (e.KeyChar = Chr(8))

        ' Only a nonzero nLen cancels the key. A period can still be typed, and Leave later rounds
        ' it away.
        If nLen Then e.Handled = True

    End Sub

    'TextChangedイベントハンドラ
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, _
                                                                                                 txtNeedNum.TextChanged, _
                                                                                                 txtKyokaCorpName.TextChanged, _
                                                                                                 txtKyokaAddress.TextChanged, _
                                                                                                 txtKyokaApfName.TextChanged


        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True

    End Sub

    '選択変更イベントハンドラ
    Private Sub cboKakuninShomei_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKakuninShomei.SelectedIndexChanged
        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True
    End Sub

    '選択変更イベントハンドラ
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        '***◆印刷例の表示変更対応◆
        mdlPrtSubmitDate.SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)

        'プリンター側に保存させる
        mdlPrtSubmitDate.SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub

    '文字が入力された時に行われる
    Private Sub cboKakuninShomei_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKakuninShomei.TextChanged
        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True
    End Sub
    '確認者
    'KeyDownイベントハンドラ
    Private Sub cboKakuninShomei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKakuninShomei.KeyDown
        ' The issuer combo goes through EnterKeyDown, like the two check boxes, rather than
        ' ControlKeyDown.
        EnterKeyDown(e)
    End Sub
    '印刷上の申請日付指定欄
    'KeyDownイベントハンドラ
    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        ControlKeyDown(e, False)
    End Sub

    'KeyPressイベントハンドラ
    Private Sub cboKakuninShomei_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboKakuninShomei.KeyPress _
                                                                                                                           , cboPrtShinseiDate.KeyPress

        ' Shared by both combos and swallows Enter and Esc, like the text box KeyPress handler.
        If e.KeyChar = vbCr Then
            e.Handled = True    'キャリッジリターン
        ElseIf e.KeyChar = Chr(27) Then
            e.Handled = True    'ESC
        End If

    End Sub

    '略語を使用するのチェックボックスを操作した場合
    Private Sub chkPrintRyakugo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintRyakugo.CheckedChanged
        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True

        '有効無効
        If chkPrintRyakugo.Checked = True Then
            ' The middle-dot option only applies when abbreviations are printed, so it can be
            ' changed only while that box is ticked.
            chkWithRound.Enabled = True
        Else
            chkWithRound.Enabled = False
        End If

    End Sub

    '中点を含めるのチェックボックスを操作した場合
    Private Sub chkWithRound_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWithRound.CheckedChanged
        '編集状態に設定する(編集中でなければ)
        If (bLoad = False) And (bShow = False) Then bEdit = True
    End Sub

    'チェックボックス共通のKeyDownイベントハンドラ
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPrintRyakugo.KeyDown, _
                                                                                                                chkWithRound.KeyDown

        ' Both check boxes send their KeyDown to EnterKeyDown.
        EnterKeyDown(e)
    End Sub

    ''' <summary>
    ''' Copies the previous page's record onto the current page after the user confirms. The permit
    ''' table is the exception: every row is reset to DefaultKyokaGyoshuRec. The screen is then
    ''' redrawn.
    ''' </summary>
    Private Sub btnPrevCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevCopy.Click
        Dim Row As Integer
        Dim Res As DialogResult
        Dim strMessage As String

        ' CurrentPage counts from 1 while the record array counts from 0. On page 3, index 2
        ' receives a copy of index 1, and page 1 has nothing before it.
        Try
            '1ページ目は処理を行わない
            If CurrentPage < 2 Then Exit Sub

            strMessage = "前のページのデータをこのページにコピーします。よろしいですか？　" & vbCrLf & vbCrLf & _
                         "<注意>" & vbCrLf & _
                         "次の項目はコピーされません。" & vbCrLf & _
                         "・許可業種の内容（表の部分）"

            Res = MessageBox.Show(strMessage, "データのコピー", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

            If Res = Windows.Forms.DialogResult.OK Then

                Cursor.Current = Cursors.WaitCursor

                '１つ前のページをコピー
                KyokaKakuninShomeiPageRec(CurrentPage - 1) = KyokaKakuninShomeiPageRec(CurrentPage - 2)

                ' The current page gets a new array with upper bound PageRow, created after the
                ' page copy. The loop below then fills indexes 0 to PageRow-1 with the default
                ' row.
                ReDim KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(PageRow)

                For Row = 0 To PageRow - 1
                    'ユーザー方針により「コピーしない」ことに．
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(Row) = DefaultKyokaGyoshuRec
                Next Row

                'コピーしたデータを表示する．
                ShowCurrentPageData()

                Cursor.Current = Cursors.Default

            End If

        Catch ex As Exception
            ' If an exception interrupts the copy, the wait cursor is cleared here. The error is
            ' not reported.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click

        ' Passes CustID with an empty string and zero to InputShinseishaData.
        InputShinseishaData(CustID, "", 0)

    End Sub

    Private Sub btnGyoshuSansho_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGyoshuSansho.Click

        ' The page on screen is saved first so that unsaved edits are part of the permit data
        ' being gathered.
        Try
            'いま表示しているデータを保存する．
            SaveCurrentPageData()

            '許可業種データがあれば参照先にまとめて格納する
            If bExistGyoshu = True Then
                '入力データチェック
                If CheckInputKyokaGyoshuData() = False Then
                    '処理続行(申請先及び申請業種を更新する)
                    RegistPermitDateRecData(True)
                Else
                    '処理続行(申請先及び申請業種を更新する)
                    RegistPermitDateRecData(False)
                End If

            Else
                ' When bExistGyoshu is False, the user is warned and the status and display
                ' refresh below is skipped.
                MessageBox.Show("申請先・許可業種が入力されていません。　", "許可業種参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Both status refreshes run before the page is redrawn. Any exception ends the handler
            ' without a message.
            SetViewFuncStatus()

            SetPageEditFuncStatus()

            ShowCurrentPageData()


        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this handler. Close raises the form's normal
    ''' closing events.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        '画面を閉じる
        Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' Commits any cell the user is still typing in, so that SaveData sees the grid's final
        ' values.
        dgvKyokaGyoshuData.EndEdit()
        SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim answer As DialogResult

        ' Commits a pending grid edit before bEdit is tested and before anything is saved or
        ' printed.
        dgvKyokaGyoshuData.EndEdit()

        If bEdit Then
            ' Yes saves first and stops if SaveData returns False. No prints without saving, and
            ' Cancel stops.
            answer = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If answer = vbYes Then
                'データー保存
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf answer = vbCancel Then
                Exit Sub
            End If
        End If


        '印刷処理

        PrintRootForm = Me
        PrintCustID = CustID
        ' PrintRootForm and PrintCustID must be set before this call. True here and False in the
        ' preview handler is the only argument that differs between the two commands.
        PrintPreview(True, "*許可*証明願*", "*許可*証明*願*", bMinister)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim answer As DialogResult

        ' Follows the same commit, prompt and save rules as the print handler before the preview
        ' opens.
        dgvKyokaGyoshuData.EndEdit()

        If bEdit Then
            answer = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If answer = vbYes Then
                'データー保存
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf answer = vbCancel Then
                Exit Sub
            End If
        End If

        PrintRootForm = Me
        PrintCustID = CustID
        ' Passes the same two title patterns and bMinister as printing does, with False as the
        ' first argument.
        PrintPreview(False, "*許可*証明願*", "*許可*証明*願*", bMinister)

    End Sub

    ''' <summary>
    ''' Sends the command to whichever control has focus. A TextBox cuts its own selection, a
    ''' DataGridView uses dgvCut, and any other control is ignored.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, contMnuCut.Click, tlbBtnCut.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                .Cut()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()
        End If

    End Sub

    Private Sub dgvCut()
        ' The copy runs first and its clipboard errors are skipped. The delete then runs whether
        ' or not the clipboard was updated.
        dgvCopy()
        dgvDelete()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, contMnuCopy.Click, tlbBtnCopy.Click

        ' The copy command is routed in the same way as the cut command.
        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                .Copy()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()
        End If

    End Sub

    Private Sub dgvCopy()
        'クリップボードの操作に失敗することがあるため、エラーは無視する
        On Error Resume Next
        ' On Error Resume Next skips any failure here, such as the clipboard being held by another
        ' process. The second call reads the text format back and sets it again on its own.
        Clipboard.SetDataObject(dgvGetClipboard)
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds tab-separated text from the selected rectangle, using the start and end rows and
    ''' columns from CountSelectedRows and CountSelectedColumns. Rows end with CRLF, and any
    ''' exception returns an empty string.
    ''' </summary>
    Private Function dgvGetClipboard() As String
        Dim i As Integer, j As Integer
        Dim sRow As Integer, eRow As Integer
        Dim sCol As Integer, eCol As Integer
        Dim str As String, str1 As String

        Try

            ' With nothing selected the result is String.Empty.
            If dgvKyokaGyoshuData.SelectedCells.Count > 0 Then '選択されているかチェック

                Cursor.Current = Cursors.WaitCursor

                'クリップボード用文字列
                str = ""

                Call CountSelectedRows(dgvKyokaGyoshuData, sRow, eRow) '開始・終了行
                Call CountSelectedColumns(dgvKyokaGyoshuData, sCol, eCol) '開始・終了列

                With dgvKyokaGyoshuData
                    '選択行分ループ
                    For i = sRow To eRow
                        '選択開始列から終了列まで、１列ずつクリップボードへコピー
                        For j = sCol To eCol

                            ' An empty cell contributes an empty field, so the columns stay
                            ' aligned.
                            If .Rows(i).Cells(j).Value IsNot Nothing Then
                                str1 = CType(.Rows(i).Cells(j).Value, String) 'セルの内容をバッファへ
                            Else
                                str1 = ""
                            End If

                            Select Case .Columns(j).Name

                                ' The issuer column is only written while it is visible, and a
                                ' hidden issuer column adds no field at all. Code 1 becomes the
                                ' minister title, code 2 becomes the name from GetShinseiSaki for
                                ' PrefCode, and any other value gives an empty field.
                                Case "0" '許可者の列は内容で判定
                                    If .Columns(j).Visible = True Then
                                        If IsNumeric(str1) Then
                                            If CInt(str1) = 1 Then
                                                'NOTE: 許可者が大臣の場合は"国土交通大臣"に置換する
                                                str = str & "国土交通大臣" & vbTab
                                            ElseIf CInt(str1) = 2 Then
                                                'NOTE: 許可者が"知事"の場合は"○○県知事"に置換する
                                                str = str & mdlPrefConst.GetShinseiSaki(PrefCode) & vbTab
                                            Else
                                                str = str & vbTab
                                            End If
                                        Else
                                            str = str & vbTab
                                        End If
                                    End If
                                ' Free-text columns "1" to "4" follow the spreadsheet quoting
                                ' style. A cell holding a newline has its CRLF turned into LF and
                                ' its quotes doubled, and is wrapped in quotes. For example, a
                                ' cell with the lines a and b becomes "a LF b" in quotes, so the
                                ' row still breaks only at CRLF.
                                Case "1", "2", "3", "4"
                                    '改行を含む分はダブルコーテーションで挟む
                                    If str1.IndexOf(vbCrLf) >= 0 Then
                                        str1 = Replace(str1, vbCrLf, vbLf, , , CompareMethod.Binary)
                                        str1 = Replace(str1, """", """""", , , CompareMethod.Binary)
                                        str = str & """" & str1 & """" & vbTab
                                    Else
                                        str = str & str1 & vbTab
                                    End If

                                ' All remaining columns are flags, and only code 1 is written, as
                                ' "○".
                                Case Else

                                    If IsNumeric(str1) Then
                                        If CInt(str1) = 1 Then
                                            str = str & "○" & vbTab
                                        Else
                                            str = str & vbTab
                                        End If
                                    Else
                                        str = str & vbTab
                                    End If
                            End Select

                        Next j 'コピー終了

                        '末尾のタブを削除して改行
                        str = Microsoft.VisualBasic.Left(str, str.LastIndexOf(vbTab)) & vbCrLf

                    Next i '行のコピー終了

                End With

                ' The cursor is reset on the normal path here, and on the error path in the Catch
                ' block.
                Cursor.Current = Cursors.Default

            Else

                '選択されていなければ空白
                str = String.Empty

            End If

            dgvGetClipboard = str

        Catch ex As Exception

            Cursor.Current = Cursors.Default
            dgvGetClipboard = String.Empty

        End Try

    End Function

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click, contMnuPaste.Click, tlbBtnPaste.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                .Paste()
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvPaste()
        End If

    End Sub

    ''' <summary>
    ''' Reverses dgvGetClipboard. It splits the clipboard text into rows and fields and writes them
    ''' from the top-left selected cell, turning each word back into a code according to the column
    ''' name. Anything that falls outside the grid is dropped.
    ''' </summary>
    Private Sub dgvPaste()

        Dim i As Integer, j As Integer
        Dim sRow As Integer, eRow As Integer
        Dim sCol As Integer, eCol As Integer
        Dim bufStr As String
        Dim objArray As ArrayList
        Dim RList() As String, CList() As String

        Try

            Cursor.Current = Cursors.WaitCursor

            objArray = New ArrayList

            '貼付データ作成
            RList = Split(Clipboard.GetText, vbCrLf)
            ' Splitting at CRLF leaves an empty last item when the text ends in CRLF. That item
            ' alone is skipped, so "a TAB b CRLF c TAB d CRLF" gives two rows of two fields.
            For i = 0 To RList.Length - 1

                If (i < RList.Length - 1) Or Len(RList(i)) > 0 Then
                    CList = Split(RList(i), vbTab)
                    objArray.Add(CList)
                End If

            Next i

            With dgvKyokaGyoshuData  'DataGrid

                Call CountSelectedRows(dgvKyokaGyoshuData, sRow, eRow)
                Call CountSelectedColumns(dgvKyokaGyoshuData, sCol, eCol)

                'add 20101115
                '***********************************************************************************************************
                '行が選択されている場合
                If .SelectedRows.Count > 0 Then
                    '選択されている列が非表示の列ならば、表示可能な列の先頭にカーソル位置を変更する
                    If dgvKyokaGyoshuData.Columns("0").Visible = False Then
                        ' When whole rows are selected and the issuer column is hidden, the paste
                        ' starts one column to the right, at the first visible column.
                        sCol = sCol + 1
                    End If
                End If
                '***********************************************************************************************************
                'add end

                .CurrentCell = Nothing
                ' CurrentCell is cleared before it is set, which moves focus to the start cell
                ' (sCol, sRow).
                .CurrentCell = dgvKyokaGyoshuData(sCol, sRow)

                'ペースト処理
                For i = 0 To objArray.Count - 1

                    '貼付行の末端を越えた場合終了
                    If (sRow + i) > (.Rows.Count - 1) Then Exit For

                    CList = objArray.Item(i)

                    ' A row stops at the last grid column, and the outer loop stops at the last
                    ' grid row.
                    For j = 0 To CList.Length - 1
                        '貼付列の末端を越えた場合終了
                        If sCol + j > .Columns.Count - 1 Then Exit For

                        bufStr = CList(j).ToString

                        'セル内改行を含む(クリップボード内で"～"に囲われている)場合
                        If bufStr.IndexOf(Chr(10)) >= 0 Then
                            '改行を置き換え
                            bufStr = Replace(bufStr, Chr(10), vbCrLf, , , CompareMethod.Binary)
                            ' This runs only for fields that contain LF, which is how
                            ' dgvGetClipboard marks multi-line cells. The LF is turned back into
                            ' CRLF, the outer quotes are stripped and doubled quotes are undone. A
                            ' quoted single-line field keeps its quotes.
                            If Len(bufStr) >= 2 AndAlso bufStr.StartsWith(Chr(34)) AndAlso bufStr.EndsWith(Chr(34)) Then
                                bufStr = Microsoft.VisualBasic.Right(bufStr, Len(bufStr) - bufStr.IndexOf(Chr(34)) - 1)
                                bufStr = Microsoft.VisualBasic.Left(bufStr, bufStr.LastIndexOf(Chr(34)))
                                bufStr = Replace(bufStr, """""", """", , , CompareMethod.Binary)
                            End If
                        End If

                        '貼付文字列の型チェック
                        Select Case .Columns(sCol + j).Name

                            ' CStr of the enum member gives its number as text, which matches the
                            ' numeric column names.
                            Case CStr(colKyokaGyoshu.Min)
                                If .Columns(j).Visible = True Then
                                    'NOTE: 大臣に関する文字列が含まれるかチェックし、含まれる場合はcboのvalue:1をセットする
                                    If bufStr.IndexOf("大臣") >= 0 OrElse _
                                            bufStr.IndexOf("国土") >= 0 OrElse _
                                            bufStr.IndexOf("交通") >= 0 OrElse _
                                            bufStr.IndexOf("国交省") >= 0 Then
                                        ' Any minister wording sets code 1. Otherwise prefecture
                                        ' wording sets code 2, so "東京都知事" gives 2, and text with
                                        ' neither gives 0.
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = 1

                                        'NOTE: 知事に関する文字列が含まれるかチェックし、含まれる場合はcboのvalue:2をセットする
                                    ElseIf bufStr.IndexOf("知事") >= 0 OrElse _
                                            bufStr.IndexOf("都") >= 0 OrElse _
                                            bufStr.IndexOf("道") >= 0 OrElse _
                                            bufStr.IndexOf("府") >= 0 OrElse _
                                            bufStr.IndexOf("県") >= 0 Then
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = 2

                                        'NOTE: 大臣・知事ともに含まない場合はcboのvalue:0をセットする
                                    Else
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = 0
                                    End If
                                End If

                            ' The date is stored in the short Japanese form produced by
                            ' ChangeJpDateShort.
                            Case CStr(colKyokaGyoshu.PmtDate)
                                '和暦変換
                                Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ChangeJpDateShort(bufStr)

                            Case CStr(colKyokaGyoshu.PmtType)
                                '般・特の区分
                                If bufStr = "般特" OrElse (bufStr.IndexOf("般") >= 0 And bufStr.IndexOf("特") >= 0) Then
                                    ' Text containing both 般 and 特, such as "一般・特定", is stored as
                                    ' "般特". Text naming only one of them is stored as that one,
                                    ' and anything else leaves the cell empty.
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = "般特"
                                ElseIf bufStr = "般" OrElse bufStr.IndexOf("一般") >= 0 Then
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = "般"
                                ElseIf bufStr = "特" OrElse bufStr.IndexOf("特定") >= 0 Then
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = "特"
                                Else
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ""    '値を空にする．
                                End If

                            Case CStr(colKyokaGyoshu.PmtYear)
                                bufStr = Trim(bufStr)
                                bufStr = Replace(bufStr, vbCrLf, "", , , CompareMethod.Binary)
                                '0～99の数値を設定可
                                If IsNumeric(bufStr) Then
                                    ' The value is rounded before the range test. "5" is stored as
                                    ' "05", while "99.6" rounds to 100 and "120" is above 99, so
                                    ' both leave the cell empty.
                                    If Math.Round(CDbl(bufStr)) >= 0 And Math.Round(CDbl(bufStr)) < 100 Then
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = (CInt(bufStr)).ToString("00")
                                    Else
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ""
                                    End If
                                Else
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ""
                                End If

                            Case CStr(colKyokaGyoshu.PmtNo)
                                bufStr = Trim(bufStr)
                                bufStr = Replace(bufStr, vbCrLf, "", , , CompareMethod.Binary)
                                '0～999999の数値を設定可
                                If IsNumeric(bufStr) Then
                                    If Math.Round(CDbl(bufStr)) >= 0 And Math.Round(CDbl(bufStr)) < 1000000 Then
                                        ' Numbers from 0 to 999999 are padded to six digits, so
                                        ' "123" is stored as "000123". Values outside that range,
                                        ' and text that is not a number, leave the cell empty.
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = (CInt(bufStr)).ToString("000000")
                                    Else
                                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ""
                                    End If
                                Else
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = ""
                                End If

                            Case Else

                                ' Flag columns store "1" for any non-empty text and "2" for an
                                ' empty field. This is coarser than copy, which writes "○" only
                                ' for code 1.
                                If Len(bufStr) > 0 Then
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = "1"
                                Else
                                    Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Value = "2"
                                End If

                        End Select

                        ' Each written cell is selected, so after the paste the selection shows
                        ' the area that was filled.
                        Me.dgvKyokaGyoshuData((sCol + j), sRow + i).Selected = True

                    Next j '行のペースト終了

                Next i 'ペースト終了

            End With

            'add 20101110-------------------------------------
            Me.dgvKyokaGyoshuData.EndEdit()
            'add end------------------------------------------

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' An exception only resets the cursor. Cells written before it keep their new values.
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click, contMnuDelete.Click, tlbBtnDelete.Click

        If TypeOf Me.ActiveControl Is TextBox Then
            With CType(Me.ActiveControl, TextBox)
                ' For a TextBox, replacing the selection with an empty string removes the selected
                ' text. A DataGridView uses dgvDelete instead.
                .SelectedText = ""
            End With
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvDelete()
        End If

    End Sub
End Class
