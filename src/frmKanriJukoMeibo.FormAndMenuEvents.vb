' Event handlers for a Windows Forms editor of one customer's roster: a review date text box above
' a grid of people. Load sets the shared flags (bLoad, bEdit and others), sets up menus, fixes
' stored dates, loads the header and detail data, then may pull rows from the technician roster.
' Resize keeps the sheet panel centred with a shadow offset, and restores the scroll offset
' captured in CurrentPoint by the scroll and wheel handlers. Edit commands act on the active text
' box or the grid, whose copy and paste use tab-separated text. Close, print and preview first
' offer to save whenever bEdit is set.
Option Strict Off
Option Explicit On

Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form


#Region "定数の定義"



#End Region

#Region "変数の宣言"

    ''' <summary>
    ''' Name of the last text box that got a select-all from a click; textBox_Click compares against
    ''' it so that a repeated click on the same box keeps the caret where the user clicked.
    ''' </summary>
    Private j As String

#End Region

#Region "コントロールの宣言"
#End Region

#Region "プロパティの定義"
    ''' <summary>
    ''' Load passes CustID to the date conversion, and the print and applicant-input calls also use
    ''' it, so this must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only in Load: when no roster is pulled automatically because the grid already has data,
    ''' a True value still makes Load call LoadGMeiboRecData(False, False).
    ''' </summary>
    Public WriteOnly Property SetGijutsuSansyo() As Boolean
        Set(ByVal Value As Boolean)
            bGijutsuSansyo = Value
        End Set
    End Property
#End Region

#Region "フォーム関連のイベントおよび関数"

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ロードイベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub frmKanriJukoMeibo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Steps run in a fixed order: flags first, then UI setup, date conversion, header load,
        ' detail load, and the optional roster pull last, after bLoad is cleared.
        Try
            'ロード中 → True
            bLoad = True

            '変更なし
            bEdit = False
            '何も押されていない
            PressKey = 0

            'Tabキーなし
            bPressTab = False

            'ﾄﾞﾗｯｸﾞなし
            bDrag = False

            ' Shrinks the designer size to the primary screen's working area, so the form never
            ' opens larger than the usable desktop. Example: a 1200-pixel-high form on a
            ' 1040-pixel working area becomes 1040 high.
            Dim r As Rectangle
            r = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            If Me.Width > r.Width Then
                Me.Width = r.Width
            End If
            If Me.Height > r.Height Then
                Me.Height = r.Height
            End If

            'マスターページタイトルキャプション格納
            sDlgTitle = Me.Text
            ' sDlgTitle keeps the bare caption from the line above; the visible caption gets the
            ' GetFileInfoString text appended.
            Me.Text = Me.Text & GetFileInfoString()

            'メニュー初期化
            Call InitMnu()

            'ツールバー初期化
            Call InitTlb()

            'コンテキストメニュー初期化
            Call InitContMnu()

            ' Mono はコンボボックスのセルの Items を初めて読むとき（最初の編集の開始時）にフォームの BindingContext を作り、
            ' そのときグリッドの編集を空の値で確定して業種コードを消すので、先に作っておく
            Me.BindingContext = New BindingContext()

            ' Called only after the menus, toolbar and BindingContext are set up. The Resize
            ' handler returns early while bLoad is True, so this sizing code is not interrupted by
            ' resize events during setup.
            Call InitPnlSheet()

            ' ConvertErrorDate is disposed by Using once both tables are converted. Both tables
            ' are processed for the current CustID before any data is read from them, so the loads
            ' below see converted dates.
            Using cvDate As New ConvertErrorDate
                cvDate.CustID = CustID
                cvDate.ConvertDate(tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN)
                cvDate.ConvertDate(tblName_t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB)
            End Using

            '１．データーをテーブルからLOADし表示する
            '（データが登録されていない場合はSUBデータからロード）

            ' '審査基準日データ格納
            If LoadKanriJukoMain() = False Then
                ' A failed header load only warns; the form keeps loading, and the review date is
                ' still normalized on the next line.
                MessageBox.Show("審査基準日を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Round-trips the loaded review date through GetReviewDate and ConvertToDateFromNum,
            ' so the text box shows it in the form's display format.
            Me.txtReviewDate.Text = ConvertToDateFromNum(GetReviewDate(txtReviewDate.Text), False, False, False)


            '全員用の明細データ読込
            '（ 技術者データ参照の場合、データがある場合は技術者データから読み込む）
            If LoadKanriJukoSub() = False Then
                ' As with the header, a failed detail load warns but does not abort, so the user
                ' can still enter rows by hand.
                MessageBox.Show("名簿データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Gives the review date box the focus; its Enter handler then records sOldDate, which
            ' the Leave handler compares against.
            txtReviewDate.Select()

            'ロード中 → False
            bLoad = False
            'データグリッドにデータが存在しない場合、技術者名簿のデータをロード
            If CheckTargetGijutsuShokuinExist() = True AndAlso CheckDataExist() = False Then
                ' Runs only when the technician roster has target staff and the grid is empty; it
                ' is placed after bLoad is cleared.
                Call LoadGMeiboRecData(True, True)
            ElseIf bGijutsuSansyo = True Then
                ' Reached only when the grid already has data or no target staff exist, and the
                ' caller asked for technician-data reference through SetGijutsuSansyo.
                Call LoadGMeiboRecData(False, False)
            End If

            '初期フォーカス
            dgvKanriJukoData.CurrentCell = Nothing
        Catch ex As System.Exception
            ' Any load error is shown and closes the form without saving, so a half-loaded roster
            ' never replaces the stored one.
            bLoad = False
            ' Shows the exception text to the user.
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' FormClosing shows its save prompt only when bEdit is True, so clearing it here makes
            ' the Close below skip the prompt.
            bEdit = False
            Me.Close()
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：フォームクローズ直前イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub frmKanriJukoMeibo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires for every close path, including the Exit command and the Close call in
        ' Load's error branch.
        Dim result As DialogResult

        'データグリッドの編集を確定する
        dgvKanriJukoData.EndEdit()

        ' EndEdit just above commits a cell still in edit mode before bEdit is read, so an
        ' unfinished edit still counts when deciding whether to prompt.
        If bEdit = True Then
            ' Yes saves, No closes without saving, and Cancel keeps the form open.
            result = MessageBox.Show("編集されたデータを保存しますか？　", _
                                     "データ保存", _
                                     MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Exclamation)
            If result = DialogResult.Yes Then
                ' A failed save also cancels the close, so unsaved edits stay on screen instead of
                ' being lost.
                If SaveData() = False Then e.Cancel = True
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
                ' Nothing follows in this method, so this exit only skips to the end; the form
                ' stays open because e.Cancel is set.
                Exit Sub
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ﾘｻｲｽﾞ開始イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub frmKanriJukoMeibo_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        '現在の座標を格納
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ﾘｻｲｽﾞ中イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub frmKanriJukoMeibo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Holds the sheet panel's height before resizing, so the grid can be grown or shrunk by
        ' the same amount.
        Dim lngBuff As Integer
        Dim p As Point

        ' Any layout error is swallowed, leaving the panels where they were.
        Try
            ''最小化、またはロード中は処理を行わない
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then
                ' Skipped while minimized because pnlBase then reports a near-zero size, and
                ' skipped during Load so sizing is left to InitPnlSheet.
                Exit Sub
            End If

            ' AutoScroll is off while panels move and is turned back on before the saved scroll
            ' offset is restored.
            pnlBase.AutoScroll = False

            With Me.pnlSheet
                lngBuff = .Height
                ' Maximized: use MaxPnlSheetHeight, capped to pnlBase's height minus a 40-pixel
                ' margin. Example: a max of 900 and a pnlBase 800 high give 760.
                If Me.WindowState = FormWindowState.Maximized Then
                    'フォーム最大化時
                    .Height = MaxPnlSheetHeight

                    If .Height > pnlBase.Height - 40 Then
                        .Height = pnlBase.Height - 40
                    End If
                Else
                    'フォーム通常時
                    .Height = pnlBase.Height - 40

                    ' Normal window: fill pnlBase minus 40, with a floor of 420 and a ceiling of
                    ' MaxPnlSheetHeight when that is positive. Example: pnlBase 700 high with a
                    ' max of 600 gives 660, then 600.
                    If .Height < 420 Then
                        .Height = 420
                    ElseIf MaxPnlSheetHeight > 0 AndAlso .Height > MaxPnlSheetHeight Then
                        .Height = MaxPnlSheetHeight
                    End If
                End If

                'pnlShadowのサイズを合わせる
                pnlShadow.Height = .Height

                '明細部もそれにあわせる
                dgvKanriJukoData.Height = dgvKanriJukoData.Height + (.Height - lngBuff)

                'Panelの位置を調整
                If pnlBase.Width > .Width + 40 Then
                    ' Centres horizontally when there is more than a 40-pixel margin. Example:
                    ' pnlBase 1000 wide and a sheet 800 wide give Left = 100. Otherwise the sheet
                    ' is pinned at 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                If pnlBase.Height > .Height + 40 Then
                    ' Same centring rule vertically, pinning Top at 20 when pnlBase is too short.
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                '影用調整
                If .Left > 20 And .Top = 20 Then
                    ' When centred horizontally but pinned at the top, moves the sheet 8 pixels
                    ' left; the next check does the same vertically. This leaves room for the
                    ' shadow offset.
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If

                ' When pinned on both axes, moves the sheet closer to the corner at (10, 10), so
                ' the shadow's 10-pixel offset stays inside the scrollable area.
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                ' The shadow always sits 10 pixels right of and below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            '座標を戻す
            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones, so
            ' the saved point is negated. Example: a read of (-30, -120) restores as (30, 120).
            p = New Point(CurrentPoint.X * (-1), CurrentPoint.Y * (-1))
            pnlBase.AutoScrollPosition = p

        Catch ex As System.Exception
            'エラー時
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ｽｸﾛｰﾙイベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        '現在の座標を格納
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ﾏｳｽﾎｲｰﾙ押下イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        '現在の座標を格納
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

#End Region

#Region "個別テキストボックス関連のイベントおよび関数"

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックス入場イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Enter
        ' Errors here are ignored, so a failed select-all never blocks focus entry.
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt

                'IMEを無効にする
                .ImeMode = ImeMode.Off
                'テキストを範囲選択する
                sOldDate = .Text
                ' sOldDate is captured on every entry, so Leave compares against the value the box
                ' had when focus arrived.
                .SelectAll()

            End With
        Catch ex As System.Exception
            'エラー時の処理

        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックス退場イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Leave
        ' Ages are recomputed only when the box is left empty or its normalized value differs from
        ' sOldDate; leaving an unchanged date does no work.
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt

                ' Non-empty input is normalized by ChangeJpDate; if that yields empty text, the
                ' value from entry is put back instead of leaving the box blank.
                If Len(.Text) > 0 Then
                    '日付チェック
                    .Text = ChangeJpDate(.Text)
                    If Len(.Text) <= 0 Then
                        .Text = sOldDate
                    End If

                    '内容が変更されていた場合
                    If .Text <> sOldDate Then
                        ' CalcAllAge(False) is the same call used by the recompute-all-ages
                        ' button.
                        Call CalcAllAge(False)
                    End If
                Else
                    ' An empty review date always triggers a recompute, even if the box was
                    ' already empty on entry.
                    Call CalcAllAge(False)

                End If

            End With

        Catch ex As System.Exception
            'エラー時の処理
        End Try

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックスクリックイベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Click
        ' The first click on a box selects all of its text; later clicks on the same box behave
        ' normally, because j then matches its name.
        Try
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            With txt

                'クリック時に選択されているテキスト　
                If .Name <> j Then

                    ' j is updated before selecting, so the next click on this box skips the
                    ' select-all.
                    j = .Name

                    'テキストを範囲選択する
                    .SelectAll()

                End If

            End With

        Catch ex As System.Exception
            'エラー時の処理

        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックスダブルクリックイベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.DoubleClick
        ' SelectDate opens the calendar starting from the current text; the returned text replaces
        ' it, and existsErrorTextMessage is filled by reference.
        Try
            Dim txt As TextBox
            Dim sBuffer As String = ""
            Dim existsErrorTextMessage As Boolean

            txt = CType(sender, TextBox)

            With txt

                '表示部クリック時に選択されているテキスト(DoubleClickはClick、EnterState後に捕らえるイベント)　
                sBuffer = .Text

                'カレンダーを表示,最大作成月リミット設定なし、最少作成月リミット設定なし、最大作成日リミット設定なし,
                'エラーメッセージ無し,右クリックメニュー無し,初期選択日付
                .Text = SelectDate(.Text, 0, 0, 0, existsErrorTextMessage)

                '内容が変更された場合かエラーの場合のみ全てのデータ更新をかける
                If sBuffer <> .Text Or Not (existsErrorTextMessage) Then
                    ' Recomputes ages when the date text changed or when the flag is False.
                    Call CalcAllAge(False)
                End If

            End With

        Catch ex As System.Exception
            'エラー時の処理

        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックスキー押下イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReviewDate.KeyDown
        ' Key handling is shared with the rest of the form through ControlKeyDown; the True
        ' argument is passed as is.
        Call ControlKeyDown(e, True)
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：テキストボックスキープレスイベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReviewDate.KeyPress
        'KeyChar = Chr(13)：ENTER,Chr(27)：ESCAPE
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then
            ' Marking Enter and Escape as handled keeps the TextBox from acting on them as typed
            ' characters; KeyDown has already routed the keys.
            e.Handled = True
        End If

    End Sub

#End Region

#Region "個別ボタン関連のイベントおよび関数"

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：申請者情報入力ボタンクリック時イベント
    '　　　　申請書COREシステムの表「申請者」から参照しデータを取得する
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Passes the form's CustID with an empty string and zero.
        Call InputShinseishaData(CustID, "", 0)
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：現在表に登録されている所属の技術者名簿を参照
    '　　　　基準日時点３か月以上在籍している方をピックアップする
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnGetShokuin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetShokuin.Click
        ' Same routine as Load's automatic pull, called with the arguments (False, True).
        Call LoadGMeiboRecData(False, True)
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：「全員生年月日から年齢を計算」ボタンクリック時イベント
    '　　　生年月日から年齢を全行算定する
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnCalcAllAge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcAllAge.Click
        ' Same call as the review date handlers make after a date change.
        Call CalcAllAge(False)
    End Sub

#End Region

#Region "ツールバー・メニュー関連のイベントおよび関数"
    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ファイルメニュー・終了ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        ' Closing goes through FormClosing, which handles the unsaved-changes prompt.
        Me.Close()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ファイルメニュー・上書保存ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click

        'データグリッドの編集を確定する
        dgvKanriJukoData.EndEdit()

        ' The result is ignored here; SaveData is expected to report failures itself.
        Call SaveData()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ファイルメニュー・印刷ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click

        ' Print and preview share this flow; only PrintPreview's first argument differs (True
        ' here, False in preview).
        Dim result As DialogResult

        'データグリッドの編集を確定する
        dgvKanriJukoData.EndEdit()

        ' Yes saves and stops if the save fails; No goes ahead with the data as it stands; Cancel
        ' stops.
        If bEdit = True Then
            result = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                MessageBoxButtons.YesNoCancel, _
                MessageBoxIcon.Exclamation)

            If result = DialogResult.Yes Then
                'データ保存
                If SaveData() = False Then
                    Exit Sub
                End If

            ElseIf result = DialogResult.Cancel Then

                'キャンセル時は、何もしない
                Exit Sub
            End If
        End If

        ' The print module is handed this form and the customer ID before printing starts.
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(True, "*１級監理受講者名簿*", "*1級監理受講者名簿*", True)

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：ファイルメニュー・印刷プレビューボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuFilePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPreview.Click, mnuFilePreview.Click

        ' Same save-before-output flow as print; PrintPreview is called with False.
        Dim result As DialogResult
        'データグリッドの編集を確定する
        dgvKanriJukoData.EndEdit()

        If bEdit = True Then
            result = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                "印刷プレビュー前データ保存", _
                MessageBoxButtons.YesNoCancel, _
                MessageBoxIcon.Exclamation)

            If result = DialogResult.Yes Then
                'データ保存
                If SaveData() = False Then
                    Exit Sub
                End If

            ElseIf result = DialogResult.Cancel Then

                'キャンセル時は、何もしない
                Exit Sub
            End If

        End If

        ' Same setup as for printing.
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        mdlPrintPreview.PrintPreview(False, "*１級監理受講者名簿*", "*1級監理受講者名簿*", True)

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・切取ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCut.Click, mnuEditCut.Click, contMnuCut.Click

        ' The command applies to whichever control has focus; any other kind of control ignores
        ' it.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox = CType(Me.ActiveControl, TextBox)
            txt.Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'データグリッドの切り取り（コピー→削除）
            Call dgvCut()
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・切取ボタンクリック時処理
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub dgvCut()

        'コピーをかける
        Call dgvCopy()

        '削除をかける
        Call dgvDelete()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・コピーボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnCopy.Click, mnuEditCopy.Click, contMnuCopy.Click
        ' A text box uses its own clipboard copy; the grid builds tab-separated text through
        ' dgvCopy.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox = CType(Me.ActiveControl, TextBox)
            txt.Copy()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'データグリッドのコピー
            Call dgvCopy()
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・コピーボタンクリック時処理
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub dgvCopy()

        'クリップボードに貼り付ける文字列を作成する
        On Error Resume Next
        ' Any clipboard error is skipped because of On Error Resume Next, so a busy clipboard
        ' makes copy do nothing instead of raising.
        Clipboard.SetDataObject(dgvGetClipboard())
        ' Reads the text just placed on the clipboard and sets it again as the clipboard object.
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        On Error GoTo 0

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：クリップボードに転送するためのTEXTをステージする
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Function dgvGetClipboard() As String

        ' The local j here hides the form field j.
        Dim j As Integer
        Dim k As Integer
        Dim RtnStr As String
        Dim CellValue As String
        Dim minCol As Integer
        Dim maxCol As Integer
        Dim minRow As Integer
        Dim maxRow As Integer


        ' Any exception resets the cursor and returns an empty string, so a failed copy puts empty
        ' text on the clipboard.
        Try
            '選択されているセルがあれば
            If dgvKanriJukoData.SelectedCells.Count > 0 Then

                'カーソルを砂時計にする
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                '初期化
                RtnStr = ""

                '選択した行インデックスの最大、最小を格納する
                Call CountSelectedRows(dgvKanriJukoData, minRow, maxRow)

                '選択した列インデックスの最大、最小を格納する
                Call CountSelectedColumns(dgvKanriJukoData, minCol, maxCol)

                ' Walks the bounding box from the two Count helpers, so every cell between the
                ' outermost selected rows and columns is exported, whether or not it is selected;
                ' column order follows the column index.
                With dgvKanriJukoData
                    '各行に対してループ
                    For j = minRow To maxRow

                        '各列に対してループ
                        For k = minCol To maxCol

                            'DataGridセルの値をTEXTに転送する
                            If .Rows(j).Cells(k).Value IsNot Nothing Then
                                CellValue = CStr(.Rows(j).Cells(k).Value)
                            Else
                                CellValue = ""
                            End If

                            Select Case .Columns(k).Name
                                ' Check columns export "○" when the value's text is "True", and
                                ' nothing otherwise. The cell is still tab-terminated, so columns
                                ' stay aligned.
                                Case CStr(colDgvPrint)
                                    '直接コード入力(GrdComboBoxColumn)
                                    If CellValue = CStr(True) Then
                                        RtnStr = RtnStr & "○" & vbTab
                                    Else
                                        RtnStr = RtnStr & vbTab
                                    End If
                                Case CStr(colDgvShinkiKeisai)
                                    '直接コード入力(GrdComboBoxColumn)
                                    If CellValue = CStr(True) Then
                                        RtnStr = RtnStr & "○" & vbTab
                                    Else
                                        RtnStr = RtnStr & vbTab
                                    End If
                                Case Else
                                    ' Multi-line text is quoted for spreadsheets: CRLF becomes LF,
                                    ' quotes are doubled, and the whole value is wrapped in
                                    ' quotes. Example: a"b CRLF c becomes "a""b LF c". dgvPaste
                                    ' reverses this.
                                    If CellValue.IndexOf(vbCrLf) >= 0 Then
                                        CellValue = Replace(CellValue, vbCrLf, vbLf)
                                        CellValue = Replace(CellValue, """", """""")
                                        RtnStr = RtnStr & """" & CellValue & """" & vbTab

                                    Else
                                        RtnStr = RtnStr & CellValue & vbTab

                                    End If
                            End Select

                        Next

                        ' Every cell ends with a tab, so the last tab is the row's trailing one;
                        ' it is replaced by CRLF. Example: a TAB b TAB becomes a TAB b CRLF.
                        RtnStr = Strings.Left(RtnStr, RtnStr.LastIndexOf(vbTab)) + vbCrLf

                    Next
                End With

                'カーソルをもとに戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default

            Else
                ' With no selection, the clipboard text becomes empty.
                RtnStr = String.Empty
            End If

            Return RtnStr

        Catch ex As System.Exception

            'カーソルをもとに戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return String.Empty

        End Try

    End Function


    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・貼付ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnPaste.Click, mnuEditPaste.Click, contMnuPaste.Click
        ' Paste follows the same dispatch as copy and cut.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox = CType(Me.ActiveControl, TextBox)
            txt.Paste()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'データグリッドへの貼り付け
            Call dgvPaste()
        End If
    End Sub


    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・貼付ボタンクリック時処理
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub dgvPaste()

        ' The local j here hides the form field j.
        Dim j As Integer
        Dim k As Integer
        Dim endCol As Integer
        Dim endRow As Integer
        Dim RowSt As Integer
        Dim ColSt As Integer
        Dim CopyData As String
        Dim alCopyData As ArrayList

        ' Exceptions reset the cursor and are swallowed; cells written before the error keep their
        ' new values.
        Try

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '初期化
            alCopyData = New ArrayList

            'クリップボードからデータの取得
            Dim w_aryPast As String() = Split(Clipboard.GetText, vbCrLf)
            ' The split is on CRLF only, so LF inside quoted multi-line cells stays within one
            ' cell. A trailing empty element is dropped. Example: a TAB b CRLF splits into ["a TAB
            ' b", ""] and keeps one row.
            For j = 0 To w_aryPast.Length - 1
                If j < w_aryPast.Length - 1 OrElse Len(w_aryPast(j)) > 0 Then
                    Dim w_aryPastRow As String() = Split(w_aryPast(j), vbTab)
                    Call alCopyData.Add(w_aryPastRow)
                End If
            Next

            With dgvKanriJukoData

                '選択した行インデックスの最小を取得する
                Call CountSelectedRows(dgvKanriJukoData, RowSt, endRow)

                'コピーしようとしている最大列数を求める。
                Call CountSelectedColumns(dgvKanriJukoData, ColSt, endCol)

                ' Clearing and then resetting CurrentCell to the top-left selected cell ends any
                ' cell edit; the paste starts at that cell.
                .CurrentCell = Nothing
                .CurrentCell = .Item(ColSt, RowSt)

                '必要であれば行を増やす
                If RowSt + alCopyData.Count - 1 >= .Rows.Count - 1 Then
                    For j = 0 To RowSt + alCopyData.Count - .Rows.Count - 1
                        Call .Rows.Add()
                    Next
                    Call .Rows.Add()
                End If

                ' Pasted rows and columns that still fall outside the grid are dropped, not
                ' wrapped.
                For j = 0 To alCopyData.Count - 1

                    '表からはみ出てしまう場合、処理を中断する
                    If RowSt + j > .Rows.Count - 1 Then
                        Exit For
                    End If

                    Dim w_aryPastCol As String() = CType(alCopyData(j), String())
                    For k = 0 To w_aryPastCol.Length - 1

                        If ColSt + k > .Columns.Count - 1 Then
                            Exit For
                        End If

                        'クリップボードの１値をカットする
                        CopyData = w_aryPastCol(k).ToString

                        '改行が含まれる場合
                        If CopyData.IndexOf(ControlChars.Lf) >= 0 Then
                            CopyData = Replace(CopyData, vbLf, vbCrLf)
                            ' Undoes the quoting done on copy: LF becomes CRLF, the outer quotes
                            ' are stripped and doubled quotes collapse, so "a<LF>b" pastes as a,
                            ' CRLF, b. Only values containing a line feed and quoted at both ends
                            ' get this treatment.
                            If Len(CopyData) >= 2 AndAlso CopyData.StartsWith("""") AndAlso CopyData.EndsWith("""") Then
                                CopyData = Strings.Right(CopyData, Len(CopyData) - CopyData.IndexOf("""") - 1)
                                CopyData = Strings.Left(CopyData, CopyData.LastIndexOf(""""))
                                CopyData = Replace(CopyData, """""", """")
                            End If
                        End If

                        'データグリッドへの貼付
                        '列ごとの最大サイズに注意する
                        'データの最適化を行う
                        Select Case .Columns(ColSt + k).Name
                            ' Any non-empty text checks the box and empty text clears it, so "○"
                            ' from dgvGetClipboard pastes back as checked.
                            Case CStr(colDgvPrint), CStr(colDgvShinkiKeisai)
                                '直接コード入力(GrdComboBoxColumn)
                                If Len(CopyData) > 0 Then
                                    .Item(ColSt + k, RowSt + j).Value = True
                                Else
                                    .Item(ColSt + k, RowSt + j).Value = False
                                End If
                            Case CStr(colDgvNumber)
                                '番号(半角英数最大3文字)
                                CopyData = Trim(CopyData)
                                CopyData = Replace(CopyData, vbCrLf, "")
                                If IsNumeric(CopyData) Then
                                    ' The value must round to between 1 and 99. Example: "12.4"
                                    ' rounds to 12 and is accepted; "0" and "150" clear the cell,
                                    ' as does non-numeric text.
                                    If Math.Round(CDbl(CopyData)) > 0 And Math.Round(CDbl(CopyData)) < 100 Then
                                        .Item(ColSt + k, RowSt + j).Value = CInt(CopyData)
                                    Else
                                        .Item(ColSt + k, RowSt + j).Value = ""
                                    End If
                                Else
                                    .Item(ColSt + k, RowSt + j).Value = ""
                                End If

                            ' Date columns take whatever ChangeJpDateShort returns for the pasted
                            ' text.
                            Case CStr(colDgvBirth), CStr(colDgvKanriShikakuLimit), CStr(colDgvJukoDate)
                                '日付項目(1)
                                .Item(ColSt + k, RowSt + j).Value = ChangeJpDateShort(CopyData)

                            Case CStr(colDgvGyoshuCode0), CStr(colDgvGyoshuCode1)
                                '数値(半角数字2文字)
                                CopyData = Trim(CopyData)
                                CopyData = Replace(CopyData, vbCrLf, "")
                                If IsNumeric(CopyData) Then
                                    ' Accepts values that round to 1 through 99 and stores them
                                    ' zero-padded to two digits. Example: "7" becomes "07".
                                    If Math.Round(CDbl(CopyData)) > 0 And Math.Round(CDbl(CopyData)) <= 99 Then
                                        .Item(ColSt + k, RowSt + j).Value = CInt(CopyData).ToString("00")
                                    Else
                                        .Item(ColSt + k, RowSt + j).Value = ""
                                    End If
                                Else
                                    .Item(ColSt + k, RowSt + j).Value = ""
                                End If
                                If Len(.Item(ColSt + k, RowSt + j).Value) > 0 Then
                                    ' After a non-empty code is written, it is compared with the
                                    ' other code column in the same row; if they are equal, the
                                    ' user is warned and only the just-pasted cell is cleared.
                                    If CStr(dgvKanriJukoData.Item(CStr(colDgvGyoshuCode0), RowSt + j).Value) = CStr(dgvKanriJukoData.Item(CStr(colDgvGyoshuCode1), RowSt + j).Value) Then
                                        MessageBox.Show(CStr(RowSt + j + 1) & "行目に同じ業種コードが貼り付けられました。　" & _
                                                        "同じ業種コードは重複して設定できません。　", _
                                                        "業種コード重複", _
                                                        MessageBoxButtons.OK, _
                                                        MessageBoxIcon.Exclamation)
                                        .Item(ColSt + k, RowSt + j).Value = ""
                                    End If
                                End If


                            Case CStr(colDgvShikakuCode0), CStr(colDgvShikakuCode1)
                                '数値(半角数字3文字)
                                CopyData = Trim(CopyData)
                                CopyData = Replace(CopyData, vbCrLf, "")
                                If IsNumeric(CopyData) Then
                                    ' Any numeric value is rounded and padded to three digits with
                                    ' no range check. Example: "5" becomes "005".
                                    .Item(ColSt + k, RowSt + j).Value = Math.Round(CDbl(CopyData)).ToString("000")
                                Else
                                    .Item(ColSt + k, RowSt + j).Value = ""
                                End If

                            Case CStr(colDgvKoshuJuko0), CStr(colDgvKoshuJuko1)
                                '数値(1BYTE)
                                CopyData = Trim(CopyData)
                                CopyData = Replace(CopyData, vbCrLf, "")
                                If IsNumeric(CopyData) Then
                                    ' Only values that round to 1 or 2 are kept; the trimmed text
                                    ' is stored as is, not the rounded number.
                                    If Math.Round(CDbl(CopyData)) = 1 OrElse Math.Round(CDbl(CopyData)) = 2 Then
                                        .Item(ColSt + k, RowSt + j).Value = CopyData
                                    Else
                                        .Item(ColSt + k, RowSt + j).Value = ""
                                    End If
                                Else
                                    .Item(ColSt + k, RowSt + j).Value = ""
                                End If

                            Case Else
                                '貼り付けのセット
                                .Item(ColSt + k, RowSt + j).Value = CopyData

                        End Select

                        ' Each written cell is marked selected, so the pasted block is left as the
                        ' selection.
                        .Item(ColSt + k, RowSt + j).Selected = True

                    Next
                Next

            End With

            'カーソルをもとに戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As System.Exception

            'カーソルをもとに戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・削除ボタンクリック時イベント
    '
    '　引数：sender：発生したイベントの発生元
    '　　　：e：イベントハンドラに渡されるイベント発生元
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbBtnDelete.Click, mnuEditDelete.Click, contMnuDelete.Click

        ' For a text box, only the selected text is removed; for the grid, every selected cell is
        ' cleared.
        If TypeOf Me.ActiveControl Is TextBox Then

            Dim txt As TextBox
            txt = CType(Me.ActiveControl, TextBox)
            txt.SelectedText = ""

        ElseIf TypeOf Me.ActiveControl Is DataGridView Then

            'データグリッドの削除
            Call dgvDelete()

        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：編集メニュー・削除ボタンクリック時処理
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub dgvDelete()

        ' Errors are swallowed after the cursor is reset; cells cleared before the error stay
        ' cleared.
        Try

            Dim c As DataGridViewCell

            'カーソルを砂時計にする
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Only the selected cells are cleared and rows are never removed. Check columns become
            ' False instead of empty so they stay valid booleans; every other column gets an empty
            ' string.
            For Each c In dgvKanriJukoData.SelectedCells
                Select Case dgvKanriJukoData.Columns(c.ColumnIndex).Name
                    Case CStr(colDgvPrint), CStr(colDgvShinkiKeisai)
                        c.Value = False

                    Case CStr(colDgvGyoshuCode0), CStr(colDgvGyoshuCode1)
                        c.Value = ""

                    Case CStr(colDgvShikakuCode0), CStr(colDgvShikakuCode1)
                        c.Value = ""
                    Case Else
                        c.Value = String.Empty

                End Select

            Next
            'データグリッドの編集を解除する
            dgvKanriJukoData.EndEdit()

            'カーソルをもとに戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As System.Exception

            'カーソルをもとに戻す
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

#End Region

End Class
