' Sets up and runs a data-entry form for a submission sheet: callers pass a customer ID and
' prefecture code through the write-only properties before the form loads, and Load uses both to
' convert stored dates, read the existing record and fill defaults. bLoad is True while Load runs,
' so the Resize handler skips layout until initialisation ends. bEdit is cleared on load and
' decides whether FormClosing asks to save. The Enter and Leave handlers share sOldDate: Enter
' stores the review date and Leave restores it when the typed text can't be converted. Year and
' reference-number boxes are normalised to fixed-width zero-padded text both on load and when
' focus leaves them.
Partial Public Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

#Region " SET/GET プロパティ "
    '============================================================================
    ' 処理名　：SetCustID
    '
    ' 処理説明：CustIDを設定するアクセサ（書き込み専用）
    '
    ' 戻り値　：なし
    ' 　引数　：なし
    '============================================================================
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            ' Load reads this value and passes it to ConvertErrorDate, so it must be set before
            ' the form is shown.
            Me.CustID = value
        End Set
    End Property

    '============================================================================
    ' 処理名　：SetPrefCode
    '
    ' 処理説明：PrefCodeを設定するアクセサ（書き込み専用）
    '
    ' 戻り値　：なし
    ' 　引数　：なし
    '============================================================================
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal value As Long)
            ' Load reads this value to set bMinister, so it must be set before the form is shown.
            Me.PrefCode = value
        End Set
    End Property

#End Region

#Region " フォーム イベントプロシージャ "
    '============================================================================
    ' 処理名　：KeishinTeishutsuhyo_Load
    '
    ' 処理説明：ロードイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - イベントオブジェクト
    '============================================================================
    Private Sub frmKeishinTeishutsuhyo_Load(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles MyBase.Load
        ' bLoad is raised first, so any Resize fired by the initialisation below exits early
        ' instead of laying out half-built panels.
        Try
            'フォームロード中
            bLoad = True

            '編集フラグを初期化
            bEdit = False

            '知事特認用ダイアログかどうか判定
            Select Case PrefCode
                ' The range is inclusive: a code of 100 or 109 sets bMinister True, while 99 or
                ' 110 sets it False.
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            'タイトルバー情報を設定
            sDlgTitle = Me.Text
            ' The bare title is kept in sDlgTitle before the file info is appended, so the
            ' original text stays available.
            Me.Text = Me.Text & GetFileInfoString()

            'コントロールを初期化
            InitMnu()
            InitTlb()
            InitCboPost()
            InitCboMinCode()
            InitPnlSheet()

            '全てのラジオボタンをオフにする
            rdoShinsei_Seikyu.Checked = False
            rdoHyokaShinsei.Checked = False
            rdoHyoteichiSeikyu.Checked = False
            rdoMoshitate_Seikyu.Checked = False
            rdoSaishinsaMoshitate.Checked = False
            rdoMoshitate_Seikyu_Kaisei.Checked = False
            rdoSaishinsaMoshitate_Kaisei.Checked = False

            ' These defaults are set before the data-loading calls below, so any value those calls
            ' set wins over them.
            rdoAri.Checked = False
            rdoNashi.Checked = True

            ' Stored dates for this customer in the submission table are converted before the
            ' record is read; the Using block disposes the converter afterwards.
            Using objCvtErrDate As New ConvertErrorDate
                objCvtErrDate.CustID = Me.CustID
                objCvtErrDate.ConvertDate(tblName_KEISHIN_TEISHUTSUHYO)
            End Using

            '既存の提出票データを読み込む
            If Not LoadKeishinTeishutsuhyoData() Then
                ' A failed read only warns; the form stays open with its defaults and the steps
                ' below still run.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '基本情報をWSデータベースから取り込む
            If Not CheckInputKihonData() Then LoadWsKihonData()

            '★対象業種セット（既存データがない場合のみ）
            If Not CheckInputTaishoGyoshu() Then
                ' Target industries are fetched only when CheckInputTaishoGyoshu reports none, so
                ' data already entered is not overwritten.
                LoadKeishinShinseiTaishoGyoshu()
            End If

            '基本タブ
            '年度 
            With txtPmtYear
                ' A stored year of "5" becomes "05"; text that isn't numeric, or is outside 0 to
                ' 99, is cleared.
                If Not IsNumeric(.Text) OrElse CInt(.Text) < 0 OrElse CInt(.Text) > 99 Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("00")
                End If
            End With

            '整理番号
            With txtPmtNo
                ' The range test rounds the Double, so "12.4" passes and CInt turns it into 12,
                ' giving "000012"; "1000000" or "abc" is cleared.
                If Not IsNumeric(.Text) OrElse Math.Round(CDbl(.Text)) < 0 OrElse Math.Round(CDbl(.Text)) > 999999 Then
                    .Text = ""
                Else
                    .Text = CInt(.Text).ToString("000000")
                End If
            End With

            '法人名
            txtCorpName.Select()

            'フォームロード完了
            bLoad = False

        Catch ex As Exception
            'フォームロード完了
            bLoad = False
            ' A partly loaded form is closed without saving, so its defaults never replace the
            ' stored record.
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Clearing bEdit stops FormClosing from asking to save the half-loaded data.
            bEdit = False
            Me.Close()

        End Try
    End Sub

    '============================================================================
    ' 処理名　：KeishinTeishutsuhyo_FormClosing
    '
    ' 処理説明：フォームクローズイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - システムイベントオブジェクト
    '============================================================================
    Private Sub frmKeishinTeishutsuhyo_FormClosing(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                               Handles Me.FormClosing
        Dim Res As DialogResult

        'データを変更している場合、保存しますか？
        If bEdit Then
            ' Yes saves and then closes (a failed save keeps the form open), No closes without
            ' saving, and Cancel keeps the form open. No prompt appears while bEdit is False.
            Res = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Res = Windows.Forms.DialogResult.Yes Then
                ' A failed save cancels the close, so the user doesn't lose the edits.
                If SaveData() = False Then e.Cancel = True
            ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    '============================================================================
    ' 処理名　：KeishinTeishutsuhyo_Resize
    '
    ' 処理説明：フォームリサイズイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - イベントオブジェクト
    '============================================================================
    Private Sub frmKeishinTeishutsuhyo_Resize(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles Me.Resize
        Dim L As Integer
        Dim T As Integer

        ' Layout is skipped while minimised, because the panel sizes are not usable then, and also
        ' during Load; the empty Catch hides layout errors.
        Try
            'ロードが終わっていない場合は抜け番
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Try

            '表示フォーム位置を調整する
            With pnlBase
                '自動スクロールOFF
                .AutoScroll = False
            End With
            With pnlSheet
                ' When maximised, the sheet returns to its fixed start position instead of being
                ' centred.
                If Me.WindowState = FormWindowState.Maximized Then
                    .Left = StartSheetPositionX
                    .Top = StartSheetPositionY
                Else
                    ' Example: base width 1000 and sheet width 800 gives 1000 > 840, so L = (1000
                    ' - 800) \ 2 = 100; with a base width of 830 the sheet sits at the 20-pixel
                    ' margin.
                    If pnlBase.Width > .Width + 40 Then
                        L = (pnlBase.Width - .Width) \ 2
                    Else
                        L = 20
                    End If
                    .Left = L
                    If pnlBase.Height > .Height + 40 Then
                        T = (pnlBase.Height - .Height) \ 2
                    Else
                        T = 20
                    End If
                    .Top = T
                    'サイズを戻したときに、影と被らないようにする処理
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
                ' The shadow always follows the sheet, offset 10 pixels right and 10 pixels down.
                With pnlShadow
                    .Left = pnlSheet.Left + 10
                    .Top = pnlSheet.Top + 10
                End With
            End With
            ' AutoScroll is off while the panels move and is turned back on afterwards, so the
            ' scroll area is recalculated from the new positions.
            With pnlBase
                '自動スクロールON
                .AutoScroll = True
            End With

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " コントロール イベントプロシージャ "
    '============================================================================
    ' 処理名　：textBox_Enter
    '
    ' 処理説明：入力欄：エンターイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - システムイベントオブジェクト
    '============================================================================
    Private Sub textBox_Enter(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
                              Handles txtCorpName.Enter, _
                                      txtApfName.Enter, _
                                      txtAddress.Enter, _
                                      txtPmtNo.Enter, _
                                      txtPmtYear.Enter, _
                                      txtReviewDate.Enter
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt
                ' The year and number boxes disable the IME so only direct digits go in, the date
                ' box turns the IME off, and every other box starts in Hiragana.
                If .Name = txtPmtYear.Name Or .Name = txtPmtNo.Name Then
                    .ImeMode = ImeMode.Disable
                ElseIf .Name = txtReviewDate.Name Then
                    .ImeMode = ImeMode.Off
                    ' The date as it was on entry is kept, so Leave can put it back if the new
                    ' text can't be converted.
                    sOldDate = txt.Text
                Else
                    .ImeMode = ImeMode.Hiragana
                End If
                ' The whole text is selected on entry so typing replaces it.
                .SelectAll()
            End With
            txt = Nothing

        Catch ex As Exception
        End Try
    End Sub

    '============================================================================
    ' 処理名　：textBox_Leave
    '
    ' 処理説明：入力欄：リーブイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - システムイベントオブジェクト
    '============================================================================
    Private Sub textBox_Leave(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
                              Handles txtPmtYear.Leave, _
                                      txtPmtNo.Leave, _
                                      txtReviewDate.Leave
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt
                ' Leave repeats the checks from Load but rounds the year as well: "3.6" rounds to
                ' 4, and CInt gives 4, so it becomes "04".
                If .Name = txtPmtYear.Name Then
                    '年度
                    If Not IsNumeric(.Text) OrElse Math.Round(CDbl(.Text)) < 0 OrElse Math.Round(CDbl(.Text)) > 99 Then
                        .Text = ""
                    Else
                        .Text = CInt(.Text).ToString("00")
                    End If
                ElseIf .Name = txtPmtNo.Name Then
                    '整理番号
                    If Not IsNumeric(.Text) OrElse Math.Round(CDbl(.Text)) < 0 OrElse Math.Round(CDbl(.Text)) > 999999 Then
                        .Text = ""
                    Else
                        .Text = CInt(.Text).ToString("000000")
                    End If
                ElseIf .Name = txtReviewDate.Name Then
                    '日付は変換してから保持
                    If Len(.Text) > 0 Then
                        ' Non-empty text is converted by ChangeJpDate; an empty result restores
                        ' the value saved on Enter, and an empty box is left empty.
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then
                            .Text = sOldDate
                        End If
                    End If
                End If
            End With
            txt = Nothing

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Holds the name of the last text box that got a click handled below, so a repeat click in the
    ''' same box can be told apart.
    ''' </summary>
    Private sTxtPrevClick As String
    '============================================================================
    ' 処理名　：textBox_Click
    '
    ' 処理説明：入力欄：クリックイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - システムイベントオブジェクト
    '============================================================================
    Private Sub textBox_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
                              Handles txtCorpName.Click, _
                                      txtApfName.Click, _
                                      txtAddress.Click, _
                                      txtPmtNo.Click, _
                                      txtPmtYear.Click, _
                                      txtReviewDate.Click
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt
                'SelectAllをClickごとにかけてしまうとキャレットの位置が移動できない
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    .SelectAll()
                End If
            End With
            txt = Nothing

        Catch ex As Exception
        End Try
    End Sub

    '============================================================================
    ' 処理名　：txtReviewDate_DoubleClick
    '
    ' 処理説明：入力欄ダブルクリック（カレンダー）
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - システムイベントオブジェクト
    '============================================================================
    Private Sub txtReviewDate_DoubleClick(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles txtReviewDate.DoubleClick
        ' The current text is passed to SelectDate and its return value replaces the box's
        ' contents.
        txtReviewDate.Text = SelectDate(txtReviewDate.Text, 0, 0, 0, False)
    End Sub

    '============================================================================
    ' 処理名　：textBox_KeyDown
    '
    ' 処理説明：入力欄：キーダウンイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - キーイベントオブジェクト
    '============================================================================
    Private Sub textBox_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles txtCorpName.KeyDown, _
                                        txtApfName.KeyDown, _
                                        txtPmtNo.KeyDown, _
                                        txtAddress.KeyDown, _
                                        txtPmtYear.KeyDown, _
                                        txtReviewDate.KeyDown
        ' Every text box hands its key handling to ControlKeyDown with the same True argument.
        ControlKeyDown(e, True)
    End Sub

    '============================================================================
    ' 処理名　：textBox_KeyPress
    '
    ' 処理説明：入力欄：キープレスイベント
    '
    ' 戻り値　：なし
    ' 　引数　：sender - オブジェクト
    '　　　　　e - キーイベントオブジェクト
    '============================================================================
    Private Sub textBox_KeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles txtCorpName.KeyPress, _
                                         txtApfName.KeyPress, _
                                         txtAddress.KeyPress, _
                                         txtReviewDate.KeyPress
        'エンターキー、入力禁止キー
        If e.KeyChar = ChrW(Keys.Return) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            ' Marking Return and Escape as handled stops the text box from taking them as typed
            ' characters; the year and number boxes are not wired to this handler.
            e.Handled = True
        End If
    End Sub
#End Region

End Class
