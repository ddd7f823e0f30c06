' Handles the form's lifecycle and the input events of its text boxes, combo boxes and
' permit-trade labels, feeding edits into one shared dirty flag. Load runs with bLoad set: it sets
' up menus, combo boxes and the sheet panel, fits the window to the screen, builds a blank
' DefaultNewRec, loads the main and branch office data for CustID, and then shows the main office.
' The TextChanged and SelectedIndexChanged handlers set bEdit only while neither bLoad nor bShow
' is set. FormClosing checks bEdit to offer a save. Enter and Leave handlers pick the IME mode for
' each field, then check and reformat its value on exit.
Option Strict Off
Option Explicit On

Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

#Region "テーブル名定数"
    '印刷

#End Region


    '顧客番号

    '

    '顧客番号のセット（tCUS_CUSTOMER.CUS_ID）
    Public WriteOnly Property SetCustID As Long
        Set(ByVal Value As Long)
            ' CustID must be set through this property before the form loads, because Load passes
            ' it to ConvertErrorDate and the data loaders.
            CustID = Value
        End Set
    End Property

#Region "フォームのイベント"

    '起動時の初期処理（共通）
    Private Sub frmKakuninSofu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The steps run in a fixed order: controls and combo lists are set up first, then the
        ' default record is built, then stored data is read, and only then is the main office
        ' displayed.
        Try
            ' While bLoad is True, the change handlers below do not mark the form as edited and
            ' Resize does nothing. This keeps programmatic filling from triggering the save
            ' prompt.
            bLoad = True
            bEdit = False

            ' -1 means no list entry is being edited yet.
            Me.iEditingIndex = -1

            '画面サイズの設定　作業領域より大きい場合は作業領域に合わせる
            Dim ScrArea As Rectangle
            ' WorkingArea excludes the taskbar, so a designer size larger than the usable desktop
            ' is clipped to fit it.
            ScrArea = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            If Me.Width > ScrArea.Width Then
                Me.Width = ScrArea.Width
            End If
            If Me.Height > ScrArea.Height Then
                Me.Height = ScrArea.Height
            End If

            ' The plain caption is kept in sDlgTitle before GetFileInfoString's text is added to
            ' the title bar.
            Me.sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            Call InitMnu()
            Call InitTlb()

            Call InitCboMinCode()       'コンボボックス関連の初期化
            Call InitCboPrefName()      '        〃
            Call InitCboKyokaKubun()
            Call InitCboSenninName()

            Call InitPnlSheet()     'パネル関連の初期化
            Call LoadShokuinRecData()

            Call InitCboSekininsha()    '責任者役職

            'デフォルトでは入力営業所数は1なので主たる営業所を選択しておく
            Me.rdoEditShuEigyosho.Checked = True
            Me.rdoEditJuEigyosho.Checked = False
            ' When the main-office radio is selected, the branch list and its add, delete and
            ' reorder buttons are disabled. The list is also greyed out with the Control colour so
            ' it looks inactive.
            Me.lstJuEigyosho.Enabled = False
            Me.lstJuEigyosho.BackColor = System.Drawing.SystemColors.Control
            Me.btnAdd.Enabled = False
            Me.btnDelete.Enabled = False
            Me.btnUp.Enabled = False
            Me.btnDown.Enabled = False

            '履歴省略
            Me.chkPrintRyakugo.Checked = False
            ' The second option only applies when the first is on, so it starts unchecked and
            ' disabled along with chkPrintRyakugo.
            Me.chkWithRound.Checked = False
            '省略者末尾カッコ書き部分をマルかっこで
            Me.chkWithRound.Enabled = False

            '説明ラベルの非表示
            Me.lblInfo.Visible = False
            '警告パネルの非表示
            Me.pnlCaution.Visible = False

            Dim g As Graphics
            g = Me.CreateGraphics
            ' The splitter position is scaled by DpiX/96. For example, a distance of 300 at 120
            ' DPI becomes 375, and because DpiY is above 96 it then gets 20 more, giving 395.
            ' Option Strict Off lets the Double result go into the Integer property without a
            ' cast.
            Me.splContBase.SplitterDistance = Me.splContBase.SplitterDistance * (g.DpiX / 96)
            If g.DpiY > 96 Then '120：125% 144：150%
                Me.splContBase.SplitterDistance = Me.splContBase.SplitterDistance + 20
            End If

            If g.DpiY > 96 Then '120：125% 144：150%
                ' Above 96 DPI the branch list gets a fixed height of 350.
                Me.lstJuEigyosho.Height = 350
            End If
            ' The Graphics object from CreateGraphics is only needed to read the DPI, so it is
            ' disposed right away.
            g.Dispose()

            'デフォルト初期データの読込
            '提出日
            DefaultNewRec.dSubmitDate = Nothing

            '会社指定項目
            '   証明番号も含む
            DefaultNewRec.sMinCode = ""
            '   判定基準
            DefaultNewRec.iPmtCheck0 = 0
            DefaultNewRec.iPmtCheck1 = 0
            '   都道府県及び許可番号（都道府県別番号と許可年月日）
            DefaultNewRec.sPmtYear = ""
            DefaultNewRec.sPmtNo = ""
            DefaultNewRec.sPrefName = ""
            DefaultNewRec.dAcceptDate = Nothing
            DefaultNewRec.sKyokaKubun = ""
            '   届出者「名称」
            DefaultNewRec.sOfficeName = ""
            '   届出者「主たる事務所の所在地」「電話番号」
            DefaultNewRec.sOfficeAddress = ""
            DefaultNewRec.sOfficeTel = ""
            '   主な営業品目一般土木建築
            DefaultNewRec.sTokuGyoshu = ""
            '   主な営業品目建設関連業以外
            DefaultNewRec.sHanGyoshu = ""
            '   所属経管名
            DefaultNewRec.sKeikanShiyoninName = ""
            '   専任技術者氏名
            DefaultNewRec.sSenninName0 = ""
            ' DefaultNewRec is the blank template: empty strings, zero flags, Nothing dates and
            ' all three technician name and trade slots (0 to 2) cleared. ShuEigyoshoRec starts
            ' from it, so a customer with no stored main office shows empty fields.
            DefaultNewRec.sSenninGyoshu0 = ""
            DefaultNewRec.sSenninName1 = ""
            DefaultNewRec.sSenninGyoshu1 = ""
            DefaultNewRec.sSenninName2 = ""
            DefaultNewRec.sSenninGyoshu2 = ""


            '会社（主たる営業所／主たる1つだけ）指定項目
            Me.ShuEigyoshoRec = Me.DefaultNewRec
            ' ConvertDate runs on both the main and sub tables for this CustID before either one
            ' is read. A failure inside it reaches the Catch below and closes the form.
            Using eConv As New ConvertErrorDate
                eConv.CustID = Me.CustID
                eConv.ConvertDate(tblName_KAKUNINSOFU_MAIN)
                eConv.ConvertDate(tblName_KAKUNINSOFU_SUB)
            End Using
            '主たる営業所が見つからないときは（互換性のない古い時のデータなど）メッセージを発生
            If LoadShuEigyoshoData() = False Then
                '【メッセージ 12】
                MessageBox.Show("主たる営業所のデータを読み込めませんでした。　", _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '   従たる営業所
            If LoadJuEigyoshoData() = False Then
                '【メッセージ 12】
                MessageBox.Show("従たる営業所のデータを読み込めませんでした。　", _
                        "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' bLoad is cleared here, before the master-data fallback and the first display. From
            ' this point, change events are suppressed only by bShow.
            bLoad = False

            'データが見つからないときは営業所マスタからデータを読み込む
            If Me.lstJuEigyosho.Items.Count <= 0 Then
                ' Offices are filled from the office master only when three things are true: the
                ' branch list is empty, CheckShuEigyoshoDataExist reports no main office, and
                ' MstEigyoNum is above zero. With zero master entries the form stays on the blank
                ' default.
                If CheckShuEigyoshoDataExist() = False Then
                    If MstEigyoNum > 0 Then
                        LoadEigyoMstData(True)
                    End If
                End If
            End If

            '表示
            '問題なく表示できたときは初期値を表示（新規のときは空白）
            Call ShowSelectedEigyoshoData(Me.ShuEigyoshoRec)
            ' The main office is always the first record shown, so the status label starts in its
            ' main-office text.
            Me.lblEditingOffice.Visible = True
            Me.lblEditingOffice.Text = "主たる営業所を編集中"

            'フォーカス
            Me.splContBase.ActiveControl = Me.txtSubmitDate
            ' The sheet panel scrolls back to its top-left corner so the newly focused submit-date
            ' box is in view.
            Me.splContBase.Panel2.AutoScrollPosition = New Point(0, 0)

        Catch ex As Exception
            ' On any error the rest of initialization is skipped, a message is shown and the form
            ' closes without saving, so half-loaded offices never replace the stored ones.
            bLoad = False
            ' ex.Message goes on a new line under the fixed text, so the user sees which step
            ' failed.
            MessageBox.Show("画面の初期化中にエラーが発生しました。　" & vbCrLf & ex.Message, _
                    "初期化", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is cleared before Close so FormClosing does not offer to save partly loaded
            ' data.
            bEdit = False
            Me.Close()
        Finally
        End Try
    End Sub

    '終了処理（共通）
    Private Sub frmKakuninSofu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only after a user edit. Yes saves and then closes (a failed save keeps
        ' the form open), No closes without saving, and Cancel keeps the form open.
        If bEdit Then
            Dim res As DialogResult
            '【メッセージ 16】
            res = MessageBox.Show("編集されたデータを保存しますか？　", _
                    "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If res = DialogResult.Yes Then
                ' Setting e.Cancel when SaveData returns False keeps the form open, so the user
                ' can correct the data instead of losing it.
                If Me.SaveData() = False Then e.Cancel = True
            ElseIf res = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    '最大化、最小化、標準化処理
    Private Sub frmKakuninSofu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Resize also fires while minimising and during Load's size adjustments. Positioning
            ' is skipped in both cases because the panel sizes are not final yet.
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then
                Exit Sub
            End If

            '一時的に中央寄せの自動スクロールを解除して、紙面を中央部に移動
            Me.splContBase.Panel2.AutoScroll = False

            ' The paper sheet is centred only when the panel has more than 40 pixels to spare on
            ' that axis; otherwise it sits at a 20-pixel margin. Example: a Panel2 width of 900
            ' and a sheet width of 700 give Left = (900 - 700) \ 2 = 100. A height of 500 against
            ' 600 gives Top = 20, so the next rule shifts Left to 92.
            With Me.pnlSheet
                If Me.splContBase.Panel2.Width > .Width + 40 Then
                    .Left = (Me.splContBase.Panel2.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.splContBase.Panel2.Height > .Height + 40 Then
                    .Top = (Me.splContBase.Panel2.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis is centred, that axis is moved 8 pixels back. When neither is
                ' centred, both margins become 10.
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
                '影の移動
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10

            End With

            '警告パネルを中央部に移動
            With Me.pnlCaution
                If .Visible Then
                    ' The caution panel is re-centred only while it is visible. Integer division
                    ' (\) keeps the result whole.
                    .Left = (Me.splContBase.Panel2.Width - .Width) \ 2
                    .Top = (Me.splContBase.Panel2.Height - .Height) \ 2
                End If
            End With

            ' AutoScroll was turned off while the sheet moved and is turned back on here, so the
            ' scroll range fits the new position.
            Me.splContBase.Panel2.AutoScroll = True

        Catch ex As Exception
        Finally
        End Try
    End Sub

#End Region

#Region "テキストボックス汎用イベント処理"

    '全てのテキストボックスのEnterイベント
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter, txtPmtYear.Enter, txtPmtNo.Enter, _
                                                                                        txtAcceptDate.Enter, txtOfficeName.Enter, txtOfficeAddress.Enter, txtOfficeTel.Enter
        '全てのテキストボックスのEnterイベント
        Try
            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)
            With txtWork
                ' Each box is matched by its Name. The permit year and number get IME Disable, the
                ' phone and date boxes get Off, and the office name and address fall through to
                ' Hiragana.
                Select Case .Name
                    'IMEをオフにするテキストボックス
                    Case Me.txtPmtYear.Name, Me.txtPmtNo.Name
                        '許可行政庁と、許可番号は半角（数字のみ）
                        .ImeMode = System.Windows.Forms.ImeMode.Disable
                    Case Me.txtOfficeTel.Name
                        '前後にスペースが入って日付代入をしてしまうので半角英数字に変更
                        .ImeMode = System.Windows.Forms.ImeMode.Off
                    Case Me.txtSubmitDate.Name, Me.txtAcceptDate.Name
                        .ImeMode = System.Windows.Forms.ImeMode.Off
                        '古い値を一時記憶
                        sOldDate = .Text
                    Case Else
                        '許可行政庁以降、全てのテキストボックスのデフォルトはひらがな
                        .ImeMode = System.Windows.Forms.ImeMode.Hiragana
                End Select
                ' Selecting all text on entry means typing replaces the old value.
                .SelectAll()
            End With
            txtWork = Nothing
        Catch ex As Exception
        Finally
        End Try
    End Sub

    '全てのテキストボックスのLeaveイベント
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave, txtPmtYear.Leave, _
                                                                                            txtPmtNo.Leave, txtAcceptDate.Leave
        '全てのテキストボックスのLeaveイベント
        Try
            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)

            With txtWork
                Select Case .Name
                    Case Me.txtPmtYear.Name
                        '許可行政庁
                        If Not IsNumeric(.Text) OrElse CInt(.Text) < 0 OrElse CInt(.Text) > 99 Then
                            .Text = ""
                        Else
                            .Text = CInt(.Text).ToString("00")
                        End If
                    Case Me.txtPmtNo.Name
                        '許可番号
                        If Not IsNumeric(.Text) OrElse Math.Round(CDbl(.Text)) < 0 OrElse Math.Round(CDbl(.Text)) > 999999 Then
                            .Text = ""
                        Else
                            .Text = CInt(.Text).ToString("000000")
                        End If
                    Case Me.txtSubmitDate.Name, Me.txtAcceptDate.Name
                        '提出年月/許可年月日
                        '入力がなければ何もしない
                        If Len(.Text) <= 0 Then Exit Sub

                        ' ChangeJpDate's result replaces the text. An empty result is treated as a
                        ' failed conversion and brings back the value saved on Enter.
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then
                            '変換で戻ってこなかったら一時記憶した古い値を表示
                            .Text = sOldDate
                        End If
                End Select
            End With
            txtWork = Nothing
        Catch ex As Exception
        Finally
        End Try
    End Sub

    '全てテキストボックスのクリックイベント
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click, txtPmtYear.Click, txtPmtNo.Click, _
                txtAcceptDate.Click, txtOfficeName.Click, txtOfficeAddress.Click, txtOfficeTel.Click, _
                txtSeiso.Click, txtShobo.Click, txtSuido.Click, txtTategu.Click, txtSakusei.Click, txtZoen.Click, _
                txtDenkiTsushin.Click, txtNetsuZetsuen.Click, txtKikaiKigu.Click, txtNaiso.Click, txtBosui.Click, _
                txtToso.Click, txtGlass.Click, txtBankin.Click, txtShunsetsu.Click, txtHoso.Click, txtTekkin.Click, _
                txtKoKozobutsu.Click, txtTile.Click, txtKan.Click, txtDenki.Click, txtYane.Click, txtIshi.Click, _
                txtTobiDoko.Click, txtSakan.Click, txtDaiku.Click, txtKenchiku.Click, txtDoboku.Click
        '日付かそれ以外かに関わらず全てテキストボックスのクリックイベント
        Static sClickedName As String
        Try
            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)
            With txtWork
                If .Name <> sClickedName Then
                    sClickedName = .Name
                    .SelectAll()
                End If
            End With
            txtWork = Nothing
        Catch ex As Exception
        Finally
        End Try
    End Sub

    '全てのテキストボックスのダブルクリックイベント
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick, _
                                            txtAcceptDate.DoubleClick
        '日付かそれ以外かに関わらず全てのテキストボックスのダブルクリックイベント
        Try
            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)
            With txtWork
                ' A double-click sends the current text to SelectDate and puts its result back in
                ' the box, which lets a date be picked instead of typed.
                .Text = _
                    SelectDate(.Text, 0, 0, 0, False)
            End With
            txtWork = Nothing
        Catch ex As Exception
        Finally
        End Try
    End Sub

    '全てのテキストボックスのキーダウンイベント
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown, txtPmtYear.KeyDown, txtPmtNo.KeyDown, _
                                                                                                            txtAcceptDate.KeyDown, txtOfficeName.KeyDown, txtOfficeAddress.KeyDown, txtOfficeTel.KeyDown
        '日付かそれ以外かに関わらず全てのテキストボックスのキーダウンイベント
        ControlKeyDown(e, True)
    End Sub

    '全てのテキストボックスのKeyPressイベント
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress, txtAcceptDate.KeyPress, _
                                                                                                                    txtOfficeName.KeyPress, txtOfficeAddress.KeyPress
        '全てのテキストボックスのKeyPressイベント
        If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    '許可行政庁、許可番号のKeyPressイベント
    Private Sub pmtTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPmtYear.KeyPress, txtPmtNo.KeyPress, txtOfficeTel.KeyPress
        '許可行政庁と許可番号のKeyPressイベント
        Try

            If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Escape) Then
                e.Handled = True
                Exit Sub
            End If
            '入力を数字に制限
            Dim txtWork As System.Windows.Forms.TextBox
            Dim errFlg As Integer
            txtWork = CType(sender, TextBox)

            ' Keys.D0 to Keys.D9 have the same codes as the characters '0' to '9', so this
            ' compares the typed character against digit keys.
            If Asc(e.KeyChar) >= Keys.D0 AndAlso Asc(e.KeyChar) <= Keys.D9 Then
                errFlg = 0
            Else
                errFlg = 1
            End If

            ' The flags are combined with a bitwise And on Integers, so the key is blocked only
            ' when all three are 1. That means a non-digit that is also not a period and not
            ' Backspace. A period still gets through, and the Leave checks handle it later.
            If errFlg And If(e.KeyChar <> "."c, 1, 0) And If(e.KeyChar <> Chr(Keys.Back), 1, 0) Then
                '例外処理
                If Not (txtWork.Name = "txtOfficeTel") OrElse Not (Asc(e.KeyChar) = 45) Then '45は"-"(Hyphen:ハイフン)を表す
                    '45は"-"(Hyphen:ハイフン)を表す
                    e.Handled = True
                End If
            End If

        Catch ex As Exception
        Finally
        End Try
    End Sub

    '全てのテキストボックスのTextChangedイベント
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, txtPmtYear.TextChanged, _
                    txtPmtNo.TextChanged, txtAcceptDate.TextChanged, txtOfficeName.TextChanged, txtOfficeAddress.TextChanged, txtOfficeTel.TextChanged
        '全てのテキストボックスのTextChangedイベント
        If Not bLoad And Not bShow Then
            ' Text changes count as user edits only outside loading and display. This flag decides
            ' whether FormClosing asks to save.
            Me.bEdit = True
        End If
    End Sub

#End Region

#Region "申請者情報・許可を受けている都道府県・許可業種区分イベント"

    '許可業種テキストボックスのEnterイベント
    Private Sub txtGyoshu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txtSeiso.Enter, txtShobo.Enter, txtSuido.Enter, txtTategu.Enter, txtSakusei.Enter, txtZoen.Enter, _
                txtDenkiTsushin.Enter, txtNetsuZetsuen.Enter, txtKikaiKigu.Enter, txtNaiso.Enter, txtBosui.Enter, _
                txtToso.Enter, txtGlass.Enter, txtBankin.Enter, txtShunsetsu.Enter, txtHoso.Enter, txtTekkin.Enter, _
                txtKoKozobutsu.Enter, txtTile.Enter, txtKan.Enter, txtDenki.Enter, txtYane.Enter, txtIshi.Enter, _
                txtTobiDoko.Enter, txtSakan.Enter, txtDaiku.Enter, txtKenchiku.Enter, txtDoboku.Enter
        Try

            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)
            ' The trade boxes only accept the half-width digits 1 or 2, so the IME is disabled on
            ' entry.
            txtWork.ImeMode = Windows.Forms.ImeMode.Disable
            txtWork.SelectAll()
        Catch ex As Exception
        Finally
        End Try

    End Sub

    '許可業種テキストボックスのLeaveイベント
    Private Sub txtGyoshu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txtSeiso.Leave, txtShobo.Leave, txtSuido.Leave, txtTategu.Leave, txtSakusei.Leave, txtZoen.Leave, _
                txtDenkiTsushin.Leave, txtNetsuZetsuen.Leave, txtKikaiKigu.Leave, txtNaiso.Leave, txtBosui.Leave, _
                txtToso.Leave, txtGlass.Leave, txtBankin.Leave, txtShunsetsu.Leave, txtHoso.Leave, txtTekkin.Leave, _
                txtKoKozobutsu.Leave, txtTile.Leave, txtKan.Leave, txtDenki.Leave, txtYane.Leave, txtIshi.Leave, _
                txtTobiDoko.Leave, txtSakan.Leave, txtDaiku.Leave, txtKenchiku.Leave, txtDoboku.Leave
        '許可業種テキストボックスのLeaveイベント
        Try
            Dim txtWork As System.Windows.Forms.TextBox
            txtWork = CType(sender, TextBox)
            With txtWork
                If Len(.Text) <= 0 Then Exit Sub

                ' Any value other than exactly "1" or "2" is cleared when the box is left. A
                ' period that KeyPress let through is removed here, so "1." becomes empty.
                If .Text <> "1" AndAlso .Text <> "2" Then
                    .Text = ""
                End If
            End With
            txtWork = Nothing
        Catch ex As Exception
        Finally
        End Try
    End Sub

    '許可業種区分コード以降全てのテキストボックスのKeyDownイベント
    Private Sub txtGyoshu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
                txtSeiso.KeyDown, txtShobo.KeyDown, txtSuido.KeyDown, txtTategu.KeyDown, txtSakusei.KeyDown, txtZoen.KeyDown, _
                txtDenkiTsushin.KeyDown, txtNetsuZetsuen.KeyDown, txtKikaiKigu.KeyDown, txtNaiso.KeyDown, txtBosui.KeyDown, _
                txtToso.KeyDown, txtGlass.KeyDown, txtBankin.KeyDown, txtShunsetsu.KeyDown, txtHoso.KeyDown, txtTekkin.KeyDown, _
                txtKoKozobutsu.KeyDown, txtTile.KeyDown, txtKan.KeyDown, txtDenki.KeyDown, txtYane.KeyDown, txtIshi.KeyDown, _
                txtTobiDoko.KeyDown, txtSakan.KeyDown, txtDaiku.KeyDown, txtKenchiku.KeyDown, txtDoboku.KeyDown
        '許可業種区分コード以降全てのテキストボックスのKeyDownイベント
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            ' Only Left and Right go to ControlKeyDown with False; every other key uses True, the
            ' same as the general text boxes.
            ControlKeyDown(e, False)
        Else
            ControlKeyDown(e, True)
        End If
    End Sub

    '許可業種テキストボックスのKeyPressイベント
    Private Sub txtGyoshu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
                txtSeiso.KeyPress, txtShobo.KeyPress, txtSuido.KeyPress, txtTategu.KeyPress, txtSakusei.KeyPress, txtZoen.KeyPress, _
                txtDenkiTsushin.KeyPress, txtNetsuZetsuen.KeyPress, txtKikaiKigu.KeyPress, txtNaiso.KeyPress, txtBosui.KeyPress, _
                txtToso.KeyPress, txtGlass.KeyPress, txtBankin.KeyPress, txtShunsetsu.KeyPress, txtHoso.KeyPress, txtTekkin.KeyPress, _
                txtKoKozobutsu.KeyPress, txtTile.KeyPress, txtKan.KeyPress, txtDenki.KeyPress, txtYane.KeyPress, txtIshi.KeyPress, _
                txtTobiDoko.KeyPress, txtSakan.KeyPress, txtDaiku.KeyPress, txtKenchiku.KeyPress, txtDoboku.KeyPress
        '許可業種区分コード以降全てのテキストボックスのKeyPressイベント
        If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

        'テキストボックスに入力可能とする文字を制限（１または２）
        Dim errFlg As Integer
        ' Keys.D1 and Keys.D2 equal the character codes of '1' and '2', so only those two digits
        ' count as valid.
        If Asc(e.KeyChar) >= Keys.D1 AndAlso Asc(e.KeyChar) <= Keys.D2 Then
            errFlg = 0
        Else
            errFlg = 1
        End If
        ' As in the permit-number handler, the bitwise And blocks a key only when it is not 1 or
        ' 2, not a period and not Backspace.
        If errFlg And If(e.KeyChar <> "."c, 1, 0) And If(e.KeyChar <> Chr(Keys.Back), 1, 0) Then
            e.Handled = True
        End If

    End Sub

    '許可業種テキストボックスの値が変更されたときのイベント
    Private Sub txtGyoshu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txtSeiso.TextChanged, txtShobo.TextChanged, txtSuido.TextChanged, txtTategu.TextChanged, txtSakusei.TextChanged, txtZoen.TextChanged, _
                txtDenkiTsushin.TextChanged, txtNetsuZetsuen.TextChanged, txtKikaiKigu.TextChanged, txtNaiso.TextChanged, txtBosui.TextChanged, _
                txtToso.TextChanged, txtGlass.TextChanged, txtBankin.TextChanged, txtShunsetsu.TextChanged, txtHoso.TextChanged, txtTekkin.TextChanged, _
                txtKoKozobutsu.TextChanged, txtTile.TextChanged, txtKan.TextChanged, txtDenki.TextChanged, txtYane.TextChanged, txtIshi.TextChanged, _
                txtTobiDoko.TextChanged, txtSakan.TextChanged, txtDaiku.TextChanged, txtKenchiku.TextChanged, txtDoboku.TextChanged
        '許可業種テキストボックスの値が変更されたときのイベント
        If Not bLoad And Not bShow Then
            ' Trade-box changes update the same bEdit flag as the other inputs and follow the same
            ' bLoad/bShow suppression.
            Me.bEdit = True
        End If
    End Sub
#End Region

#Region "コンボボックス汎用イベント処理"

    'コンボボックス（リストからの選択可能）のEnterイベント
    Private Sub comboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrefName.Enter, _
                            cboKyokaKubun.Enter, cboKeikanShiyonin.Enter, _
                            cboSenninName0.Enter, cboSenninName1.Enter, cboSenninName2.Enter
        'コンボボックス（リストからの選択可能）のEnterイベント
        Try

            Dim cboWork As System.Windows.Forms.ComboBox
            cboWork = CType(sender, ComboBox)
            With cboWork
                ' Only the list combos switch to Hiragana on entry. cboMinCode has no handler
                ' here, so it keeps its own IME setting.
                .ImeMode = Windows.Forms.ImeMode.Hiragana
            End With
            cboWork = Nothing
        Catch ex As Exception
        Finally
        End Try

    End Sub

    'コンボボックス（リストからの選択可能）のSelectedIndexChangedイベント
    Private Sub comboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMinCode.SelectedIndexChanged, _
                    cboPrefName.SelectedIndexChanged, cboKyokaKubun.SelectedIndexChanged, cboKeikanShiyonin.SelectedIndexChanged, _
                    cboSenninName0.SelectedIndexChanged, cboSenninName1.SelectedIndexChanged, cboSenninName2.SelectedIndexChanged

        'コンボボックス（リストからの選択可能）のSelectedIndexChangedイベント
        If Not bLoad And Not bShow Then
            ' cboMinCode is wired to this handler but not to TextChanged, so it marks an edit only
            ' when its selected index changes.
            Me.bEdit = True
        End If
    End Sub

    'コンボボックス（リストからの選択可能）のTextChangedイベント
    Private Sub comboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrefName.TextChanged, _
                    cboKyokaKubun.TextChanged, cboKeikanShiyonin.TextChanged, _
                    cboSenninName0.TextChanged, cboSenninName1.TextChanged, cboSenninName2.TextChanged

        'コンボボックス（リストからの選択可能）のTextChangedイベント
        If Not bLoad And Not bShow Then
            ' A typed change in the other combos marks an edit even when it matches no list entry.
            Me.bEdit = True
        End If
    End Sub

    'コンボボックス（リストからの選択可能）のKeyDownイベント
    Private Sub comboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinCode.KeyDown, _
                            cboPrefName.KeyDown, cboKyokaKubun.KeyDown, cboKeikanShiyonin.KeyDown, _
            cboSenninName0.KeyDown, cboSenninName1.KeyDown, cboSenninName2.KeyDown
        'コンボボックス（リストからの選択可能）のKeyDownイベント
        EnterKeyDown(e)

    End Sub

    'コンボボックス（リストからの選択可能）のKeyPressイベント
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMinCode.KeyPress, _
                cboPrefName.KeyPress, cboKyokaKubun.KeyPress, cboKeikanShiyonin.KeyPress, _
              cboSenninName0.KeyPress, cboSenninName1.KeyPress, cboSenninName2.KeyPress
        'コンボボックス（リストからの選択可能）のKeyPressイベント
        If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Escape) Then
            ' Swallowing Enter and Escape here stops them from being inserted or changing the
            ' combo's text.
            e.Handled = True
            Exit Sub
        End If
    End Sub

#End Region

#Region "ラベルクリック処理"
    '常勤役員、專任技術者：一般土木建築、專任技術者：建設関連業以外
    Private Sub lblSenninGyoshu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                lblSeiso0.Click, lblShobo0.Click, lblSuido0.Click, lblTategu0.Click, lblSakusei0.Click, lblZoen0.Click, _
                lblDenkiTsushin0.Click, lblNetsuZetsuen0.Click, lblKikaiKigu0.Click, lblNaiso0.Click, lblBosui0.Click, _
                lblToso0.Click, lblGlass0.Click, lblBankin0.Click, lblShunsetsu0.Click, lblHoso0.Click, lblTekkin0.Click, _
                lblKoKozobutsu0.Click, lblTile0.Click, lblKan0.Click, lblDenki0.Click, lblYane0.Click, lblIshi0.Click, _
                lblTobiDoko0.Click, lblSakan0.Click, lblDaiku0.Click, lblKenchiku0.Click, lblDoboku0.Click, _
                lblSeiso1.Click, lblShobo1.Click, lblSuido1.Click, lblTategu1.Click, lblSakusei1.Click, lblZoen1.Click, _
                lblDenkiTsushin1.Click, lblNetsuZetsuen1.Click, lblKikaiKigu1.Click, lblNaiso1.Click, lblBosui1.Click, _
                lblToso1.Click, lblGlass1.Click, lblBankin1.Click, lblShunsetsu1.Click, lblHoso1.Click, lblTekkin1.Click, _
                lblKoKozobutsu1.Click, lblTile1.Click, lblKan1.Click, lblDenki1.Click, lblYane1.Click, lblIshi1.Click, _
                lblTobiDoko1.Click, lblSakan1.Click, lblDaiku1.Click, lblKenchiku1.Click, lblDoboku1.Click, _
                lblSeiso2.Click, lblShobo2.Click, lblSuido2.Click, lblTategu2.Click, lblSakusei2.Click, lblZoen2.Click, _
                lblDenkiTsushin2.Click, lblNetsuZetsuen2.Click, lblKikaiKigu2.Click, lblNaiso2.Click, lblBosui2.Click, _
                lblToso2.Click, lblGlass2.Click, lblBankin2.Click, lblShunsetsu2.Click, lblHoso2.Click, lblTekkin2.Click, _
                lblKoKozobutsu2.Click, lblTile2.Click, lblKan2.Click, lblDenki2.Click, lblYane2.Click, lblIshi2.Click, _
                lblTobiDoko2.Click, lblSakan2.Click, lblDaiku2.Click, lblKenchiku2.Click, lblDoboku2.Click
        '常勤役員、專任技術者：一般土木建築、專任技術者：建設関連業以外
        Try
            Dim lblWork As Label
            ' The clicked label's Name is all that ChangeChkSenninGyoshuChecked receives. Its
            ' trailing 0, 1 or 2 tells apart the three rows of 28 trade labels handled here, 84
            ' labels in all.
            lblWork = CType(sender, Label)
            '専任技術者１、２、３の業種チェックマーク変更
            ChangeChkSenninGyoshuChecked(lblWork.Name)
        Catch ex As Exception
        Finally
        End Try
    End Sub

#End Region

End Class
