' Edits two staff lists held in the grids dgvAccMeibo and dgvOthersMeibo, together with a review
' date box and several headcount boxes, and asks whether to save on close. Load sets bLoad, builds
' the menus, toolbar and sheet, converts stored dates for the three tables and loads the three
' data sets, then clears bLoad. While bLoad is set, the change handlers do not mark the form as
' edited. After that, CellValueChanged and TextChanged set bEdit, and FormClosing reads it.
' Navigation keys pressed inside a cell editor are stored in PressKey by PreviewKeyDown and
' replayed by SelectionChanged. The scroll position is kept in CurrentPoint and restored when a
' cell edit starts.
Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

#Region "Procedure"

    ''' <summary>
    ''' Load passes CustID to the date conversion, so this has to be set before the form loads.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal value As Long)
            PrefCode = value
        End Set
    End Property


    'その他シート：取得した列コードを代入
    Public Sub GetKeiriColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            Dim i As Integer

            ' The array gets upper bound count, so it holds count + 1 elements, and only indices 0
            ' to count - 1 are filled from iColCode. If iColCode has fewer than count elements,
            ' the exception is swallowed and the entries copied so far remain.
            KeiriMaxColNum = count
            ReDim KeiriColCode(KeiriMaxColNum)

            For i = 0 To KeiriMaxColNum - 1
                KeiriColCode(i) = iColCode(i)
            Next i

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as GetKeiriColCode, but fills SonotaMaxColNum and SonotaColCode for the
    ''' second list.
    ''' </summary>
    Public Sub GetSonotaColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Try
            Dim i As Integer

            SonotaMaxColNum = count
            ReDim SonotaColCode(SonotaMaxColNum)

            For i = 0 To SonotaMaxColNum - 1
                SonotaColCode(i) = iColCode(i)
            Next i

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Event"

#Region "FormClosing"


    Private Sub frmSonotaShokuinKakuninHyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' While bLoad is True, Resize does nothing, and the change handlers leave bEdit alone,
            ' so filling the grids and boxes here is not counted as an edit.
            bLoad = True
            bEdit = False

            ' The bare title is saved in sDlgTitle before the file information is appended to the
            ' caption.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            ' Mono makes the form's BindingContext on first use and every grid then rebinds, ending
            ' the edit under way: the first edit of a 保有資格 cell (whose Items asks for it) would
            ' end at once, with no editing control and its empty text committed. Made here instead.
            Me.BindingContext = New BindingContext()

            '各項目の初期化
            InitContMnu()
            InitMnu()
            InitTlb()
            InitPnlSheet()

            CurrentPage = 1
            CurrentMaxPage = 1

            ' The same CustID is used to convert dates in the main table and in both list tables
            ' before any of them is read. The converter is disposed when the Using block ends.
            Using objErrorDate As New ConvertErrorDate
                objErrorDate.CustID = CustID
                objErrorDate.ConvertDate(tblName_SONOTASHOKUIN_KAKUNIN_MAIN)
                objErrorDate.ConvertDate(tblName_SONOTASHOKUIN_KAKUNIN_KEIRI)
                objErrorDate.ConvertDate(tblName_SONOTASHOKUIN_KAKUNIN_SONOTA)

            End Using

            btnShokuinSansyo1.Tag = DataRecNum.KeiriShikakuSyaMeibo        '参照ボタンのタグに「会計参与資格者名簿データファイルレコード数」を代入
            btnShokuinSansyo2.Tag = DataRecNum.SonotaShokuinMeibo         '参照ボタンのタグに「その他職員名簿データファイルレコード数」を代入

            btnNinzu1.Tag = DataRecNum.KeiriShikakuSyaMeibo               '計算ボタンのタグに「会計参与資格者名簿データファイルレコード数」を代入
            btnNinzu2.Tag = DataRecNum.SonotaShokuinMeibo                 '計算ボタンのタグに「その他職員名簿データファイルレコード数」を代入


            ' Each of the three loads reports its own failure and loading continues with the next
            ' one, so one failed set does not stop the others from being shown.
            If LoadSonotaShokuinDataMain() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '会計参与資格者名簿のデータを読み込み
            If LoadSonotaShokuinDataKeiri() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


            'その他職員名簿のデータを読み込み
            If LoadSonotaShokuinDataSonota() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' The loaded review date goes through GetReviewDate and is converted back to display
            ' text, so the box always shows the converter's format.
            txtReviewDate.Text = mdlInputDate.ConvertToDateFromNum(GetReviewDate(txtReviewDate.Text), False, False, False)

            '職員数（その他）を取得
            If Len(txtGmeiboNum.Text) <= 0 OrElse IsNumeric(txtGmeiboNum.Text) = False Then
                txtGmeiboNum.Text = CStr(CountGmeiboNum())
            End If

            ' Row insert, add and delete act on the grid that has a CurrentCell, so clearing both
            ' means neither grid is targeted until the user picks a cell.
            dgvAccMeibo.CurrentCell = Nothing      '会計参与資格者名簿
            dgvOthersMeibo.CurrentCell = Nothing   'その他職員名簿

            txtReviewDate.Select()

            ' bLoad is cleared last. The text written at the two steps above happened while it was
            ' still True, so it does not set bEdit.
            bLoad = False

        Catch ex As Exception
            ' Any load error is shown and closes the form without saving, so half-loaded lists
            ' never replace the stored ones.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' bEdit is cleared before Me.Close so the FormClosing handler does not offer to save
            ' the half-loaded data.
            bEdit = False
            Me.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub frmSonotaShokuinKakuninHyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Ending the edits first commits any cell still being edited, and its CellValueChanged
        ' sets bEdit before the check below.
        dgvAccMeibo.EndEdit()    '会計参与資格者名簿
        dgvOthersMeibo.EndEdit() 'その他職員名簿

        If bEdit Then

            ' Yes saves and closes, No closes without saving, and Cancel or a failed save keeps the
            ' form open.
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If result = Windows.Forms.DialogResult.Yes Then

                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub frmSonotaShokuinKakuninHyo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            ' Positions are not recalculated while the form is minimized or still loading.
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub

            ' AutoScroll is switched off while the sheet is moved and switched back on at the end.
            pnlBase.AutoScroll = False

            With pnlSheet

                '横位置調整
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                '縦位置調整
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' When only one axis is centred and the other is pinned at 20, the centred axis is
                ' moved back by 8 px. When both are pinned, both become 10.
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

            End With

            ' The shadow panel follows the sheet, offset 10 px right and down.
            pnlShadow.Left = pnlSheet.Left + 10
            pnlShadow.Top = pnlSheet.Top + 10

            pnlBase.AutoScroll = True

        Catch ex As Exception
        End Try

    End Sub

#End Region

    'DataGridView共通
    Private Sub DataGridView_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvOthersMeibo.CellBeginEdit, dgvAccMeibo.CellBeginEdit
        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            '現在のスクロール位置を取得
            Dim point As New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            '現在のスクロール位置を元にスクロール
            pnlBase.AutoScrollPosition = New System.Drawing.Point(point.X, point.Y)

            ' sOldDate is reset and then filled only for birthday cells that have a value, so
            ' CellEndEdit restores an empty value when an empty birthday is given an invalid date.
            ' Column names are compared with the enum values passed through CStr.
            sOldDate = ""
            Dim c As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
            If Not dgv.Item(c.Name, e.RowIndex).Value Is Nothing Then
                If (c.Name = CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday) Or c.Name = CStr(SonotaSyokuinMeiboColCode.ColBirthday)) Then
                    sOldDate = CStr(dgv.Item(c.Name, e.RowIndex).Value)
                End If
            End If
            c = Nothing

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOthersMeibo.CellEndEdit, dgvAccMeibo.CellEndEdit
        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            Dim c As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
            ' Only non-empty birthday cells are checked. An empty value is left as entered.
            If Not dgv.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
                If (c.Name = CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday) Or c.Name = CStr(SonotaSyokuinMeiboColCode.ColBirthday)) Then
                    If Len(dgv.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                        ' The typed text is normalised to the short Japanese date form. If IsDate2
                        ' rejects the result, the value from before the edit, kept in sOldDate, is
                        ' put back.
                        Dim sDate As String = mdlInputDate.ChangeJpDateShort(CStr(dgv.Item(e.ColumnIndex, e.RowIndex).Value))
                        If mdlInputDate.IsDate2(sDate) Then
                            dgv(e.ColumnIndex, e.RowIndex).Value = sDate
                        Else
                            dgv(e.ColumnIndex, e.RowIndex).Value = sOldDate
                        End If

                    End If
                End If

            End If
            c = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOthersMeibo.CellDoubleClick, dgvAccMeibo.CellDoubleClick

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' Header cells report index -1 and are ignored.
            If e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub

            ' Cells painted with SystemColors.AppWorkspace do not respond to a double-click.
            If dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SystemColors.AppWorkspace Then
                Exit Sub
            End If

            If dgv.Columns(e.ColumnIndex).Name = CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday) Or dgv.Columns(e.ColumnIndex).Name = CStr(SonotaSyokuinMeiboColCode.ColBirthday) Then
                Dim c As DataGridViewCell = dgv.Item(e.ColumnIndex, e.RowIndex)
                ' The date picker opens on the cell's current value, and its result is stored in
                ' short Japanese form. RefreshEdit pushes the new value into the open editor
                ' before EndEdit commits it.
                c.Value = mdlInputDate.ChangeJpDateShort(mdlInputDate.SelectDate(CStr(dgv.Item(e.ColumnIndex, e.RowIndex).Value), 0, 0, 0, False))
                dgv.RefreshEdit()
                dgv.EndEdit()
            End If

            '現在のスクロール位置を取得
            Dim point As New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

            '現在のスクロール位置を元にスクロール
            pnlBase.AutoScrollPosition = New System.Drawing.Point(point.X, point.Y)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOthersMeibo.CellEnter, dgvAccMeibo.CellEnter
        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)
            With dgv
                ' The IME mode is chosen by column name: name columns get Hiragana, and the listed
                ' date, qualification and check columns get Off. A column not listed keeps
                ' whatever mode the grid had before.
                Select Case .Columns(e.ColumnIndex).Name
                    Case CStr(KeiriShikakuHoyuuMeiboColCode.ColName)  'ひらがな入力可に設定
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday)  'ローマ字入力可に設定
                        .ImeMode = ImeMode.Off
                    Case CStr(KeiriShikakuHoyuuMeiboColCode.ColQualification)
                        .ImeMode = ImeMode.Off
                    Case CStr(KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya)
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColName)  'ひらがな入力可に設定
                        .ImeMode = ImeMode.Hiragana
                    Case CStr(SonotaSyokuinMeiboColCode.ColBirthday)  'ローマ字入力可に設定
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColYakuinCheck)  'ローマ字入力可に設定
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColSyomuCheck)
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColKeiriCheck)
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColEigyoCheck)
                        .ImeMode = ImeMode.Off
                    Case CStr(SonotaSyokuinMeiboColCode.ColOthersCheck)
                        .ImeMode = ImeMode.Off
                End Select
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOthersMeibo.CellClick, dgvAccMeibo.CellClick
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Clicking a header ends any edit in progress.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            dgv.EndEdit()
        ElseIf TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
            ' チェックボックスはクリックした時点で確定し、CellValueChanged を発生させる
            dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub DataGridView_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOthersMeibo.CellValueChanged, dgvAccMeibo.CellValueChanged
        ' bShow also suppresses edit tracking, in the same way as bLoad.
        If Not bLoad And Not bShow Then bEdit = True
    End Sub

    Private Sub DataGridView_Leave(sender As Object, e As System.EventArgs) Handles dgvOthersMeibo.Leave, dgvAccMeibo.Leave
        ' 行の挿入・追加・削除は CurrentCell のある表を対象にするので、離れた表の CurrentCell は消す
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.EndEdit()
        dgv.CurrentCell = Nothing
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvOthersMeibo.EditingControlShowing, dgvAccMeibo.EditingControlShowing
        ' The editing control is reused between cells, so the handler is removed before it is added.
        RemoveHandler e.Control.PreviewKeyDown, AddressOf EditingControl_PreviewKeyDown
        AddHandler e.Control.PreviewKeyDown, AddressOf EditingControl_PreviewKeyDown
    End Sub

    Private Sub EditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' PressKey is reset on every key, so any key other than the listed unshifted keys and
        ' Shift+Tab leaves it at 0 and SelectionChanged then does nothing extra.
        PressKey = 0
        If (Not e.Shift) And (e.KeyCode = Keys.Return) Then
            PressKey = pKeyEnter
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Right) Then
            PressKey = pKeyRight
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Left) Then
            PressKey = pKeyLeft
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Up) Then
            PressKey = pKeyUp
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Down) Then
            PressKey = pKeyDown
        ElseIf (Not e.Shift) And (e.KeyCode = Keys.Tab) Then
            PressKey = pKeyTab
        ElseIf e.Shift And (e.KeyCode = Keys.Tab) Then
            PressKey = pKeyShiftTab
        End If
    End Sub

    Private Sub DataGridView_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvOthersMeibo.SelectionChanged, dgvAccMeibo.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' 編集中のキーで移動した時は、そのキーの方向へもう一度移動する
            Select Case PressKey
                Case pKeyEnter
                    ' Enter は右のセルへ（表が下へ移った分を戻してから Tab）
                    SendKeys.Send("{Up}")
                    SendKeys.Send("{Tab}")
                Case pKeyRight
                    SendKeys.Send("{Right}")
                    MoveCellRight(dgv, True)
                Case pKeyLeft
                    SendKeys.Send("{Left}")
                    MoveCellLeft(dgv, True)
                Case pKeyUp
                    SendKeys.Send("{Up}")
                    MoveCellAbove(dgv, True)
                Case pKeyDown
                    SendKeys.Send("{Down}")
                    MoveCellBelow(dgv, True)
            End Select
            ' Whether Tab or Shift+Tab caused the move is captured before PressKey is cleared, and
            ' passed to DispCell. Clearing PressKey keeps the next selection change from repeating
            ' the move.
            bPressTab = (PressKey = pKeyTab Or PressKey = pKeyShiftTab)
            PressKey = 0
            DispCell(dgv, bPressTab, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvOthersMeibo.KeyDown, dgvAccMeibo.KeyDown
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Delete clears the selected cells through dgvDelete. Backspace also clears them and then
        ' opens the current cell for editing with its text selected.
        If e.KeyCode = Keys.Delete Then
            dgvDelete(dgv)
        ElseIf e.KeyCode = Keys.Back Then
            dgvDelete(dgv)
            dgv.BeginEdit(True)
        ElseIf (e.Shift = False) And (e.KeyCode = Keys.Enter) Then
            EnterKeyDown(e)
        End If
    End Sub

    Private Sub frmSonotaShokuinKakuninHyo_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' CurrentPoint is refreshed whenever the panel's scroll position may change here, so
        ' CellBeginEdit and CellDoubleClick can scroll back to it.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    '人数欄
    Private Sub txtNum_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGmeiboNum.Enter, txtCPANum.Enter, txtAccNum.Enter, txtOthersNum.Enter, txtAllNum.Enter
        With CType(sender, TextBox)
            ' KeyPress accepts only digits in these boxes, so the IME is disabled and the whole
            ' value is selected for overwriting.
            .ImeMode = ImeMode.Disable
            .SelectAll()
        End With
    End Sub

    '審査基準日
    Private Sub txtReviewDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Enter
        txtReviewDate.ImeMode = ImeMode.Off
        ' The text on entry is kept in sOldDate so Leave can restore it when an invalid date is
        ' typed. This field is shared with the birthday cells of the grids.
        sOldDate = txtReviewDate.Text
        txtReviewDate.SelectAll()
    End Sub

    Private Sub txtReviewDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.DoubleClick
        ' The date picker opens on the current text and writes its result straight back. The
        ' result is checked again when the box is left.
        txtReviewDate.Text = SelectDate(txtReviewDate.Text, 0, 0, 0, False)
    End Sub

    Private Sub txtReviewDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Leave
        With txtReviewDate
            ' An empty box is allowed and left empty. Only non-empty text is converted and
            ' checked.
            If Len(.Text) > 0 Then
                .Text = ChangeJpDate(.Text)
                ' 日付でなければ入力前に戻す
                If Len(.Text) <= 0 Then .Text = sOldDate
            End If
        End With
    End Sub

    '人数欄・審査基準日共通
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.Click, txtGmeiboNum.Click, txtCPANum.Click, txtAccNum.Click, txtOthersNum.Click, txtAllNum.Click
        With CType(sender, TextBox)
            ' 最初のクリックだけ全選択する
            If .Name <> sTxtPrevClick Then
                sTxtPrevClick = .Name
                .SelectAll()
            End If
        End With
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReviewDate.KeyDown, txtGmeiboNum.KeyDown, txtCPANum.KeyDown, txtAccNum.KeyDown, txtOthersNum.KeyDown, txtAllNum.KeyDown
        ControlKeyDown(e, True)
    End Sub

    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReviewDate.KeyPress, txtGmeiboNum.KeyPress, txtCPANum.KeyPress, txtAccNum.KeyPress, txtOthersNum.KeyPress, txtAllNum.KeyPress
        ' Enter and Escape are marked handled so they put no character into the box.
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
        ' 人数欄は数字と BackSpace のみ入力できる
        If sender IsNot txtReviewDate AndAlso (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.TextChanged, txtGmeiboNum.TextChanged, txtCPANum.TextChanged, txtAccNum.TextChanged, txtOthersNum.TextChanged, txtAllNum.TextChanged
        ' Any text change after loading marks the form as edited, including changes made by the
        ' date picker or by the date conversion on Leave.
        If Not bLoad Then bEdit = True
    End Sub

#End Region

End Class
