' Runs a form that edits paged records: a header of text boxes and combos, plus two grids with 6
' and 2 rows per page. Load clamps the window to the screen, builds menus and combos, and repairs
' stored dates in three tables before loading them. If names exist but no page data does, it
' creates a first page, then shows the current page. The bLoad flag is set while loading and
' suppresses edit tracking and sheet repositioning. Text changes set bEdit, which FormClosing uses
' to offer a save, and CurrentPoint carries the scroll position from scroll and resize-start
' events into Resize.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmSenninRyakureki
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be assigned before the form is shown, since Load passes CustID to the date repair step.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    Private Sub frmSenninRyakureki_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' While bLoad is True, textBox_TextChanged does not mark edits and Resize exits at
            ' once, so filling the controls is neither an edit nor a layout pass.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False

            ' Shrinks only and never grows: a 1400-pixel-wide form on a 1280-pixel work area
            ' becomes 1280 wide, and a smaller form keeps its size.
            Dim rsc As Rectangle = Screen.PrimaryScreen.WorkingArea
            If Me.Width > rsc.Width Then Me.Width = rsc.Width
            If Me.Height > rsc.Height Then Me.Height = rsc.Height

            ' The bare title is kept in sDlgTitle before the file information is appended to the
            ' caption.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            InitMnu()
            InitTlb()
            InitContMnu()
            InitCboSenninGijutsusha()
            InitCboPost()
            InitPnlSheet()

            ' The grids get exactly one row per page slot, 6 career rows and 2 award rows, each 40
            ' pixels high, and are not resized later here.
            CurrentPage = 1
            ShokurekiPageRow = 6
            ShobatsuPageRow = 2

            DefaultShokurekiRec.dWorkStart = Nothing
            DefaultShokurekiRec.dWorkEnd = Nothing
            DefaultShokurekiRec.sWorkDetail = ""
            DefaultShobatsuRec.dShobatsuDate = Nothing
            DefaultShobatsuRec.sShobatsuDetail = ""

            Dim i As Integer
            For i = 1 To ShokurekiPageRow
                dgvShokurekiData.Rows.Add()
                dgvShokurekiData.Rows(dgvShokurekiData.Rows.Count - 1).Height = 40
            Next
            For i = 1 To ShobatsuPageRow
                dgvShobatsuData.Rows.Add()
                dgvShobatsuData.Rows(dgvShobatsuData.Rows.Count - 1).Height = 40
            Next

            CurrentMaxPage = 1
            ' With CurrentMaxPage = 1, ReDim gives elements 0 and 1, and page 1 lives at index
            ' CurrentMaxPage - 1 = 0, whose dates start empty.
            ReDim SenninRyakurekiPageData(CurrentMaxPage)
            With SenninRyakurekiPageData(CurrentMaxPage - 1)
                .dBirthday = Nothing
                .dCheckDate = Nothing
            End With

            ' Date repair runs before the three loads so they read corrected birth and check
            ' dates.
            Using cnvDate As New ConvertErrorDate
                'エラーデータの生年月日、確認年月日を修正する
                cnvDate.CustID = CustID
                cnvDate.ConvertDate(tblName_SENNINRYAKUREKI_MAIN)
                cnvDate.ConvertDate(tblName_SENNINRYAKUREKI_SHOKUREKI)
                cnvDate.ConvertDate(tblName_SENNINRYAKUREKI_SHOBATSU)
            End Using

            ' A failed load only warns, and loading goes on with the next data set, so the form
            ' can open with partial data.
            If LoadSenninGijutsushaData() = False Then
                MessageBox.Show("専任技術者のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            If LoadShokurekiData() = False Then
                MessageBox.Show("職歴のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Clearing the current cell leaves no grid cell highlighted after filling.
            dgvShokurekiData.CurrentCell = Nothing

            If LoadShobatsuData() = False Then
                MessageBox.Show("賞罰のデータを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            dgvShobatsuData.CurrentCell = Nothing

            ' Cleared before page creation and display, so from here text changes count as edits
            ' unless bShow is set.
            bLoad = False


            '職歴データが無ければ１ページデータ作成
            If cboName.Items.Count > 0 AndAlso CheckPageDataExist() = False Then
                AddSennin(True)
            End If

            ' Menu and toolbar states are refreshed before the current page is drawn.
            SetViewFuncStatus()
            SetPageEditFuncStatus()
            ShowCurrentPageData()

            cboName.SelectAll()

        Catch ex As Exception
            ' Any load error is shown and closes the form without saving, so half-loaded pages
            ' never replace the stored ones.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    Private Sub frmSenninRyakureki_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim rtn As Windows.Forms.DialogResult

        ' Ends any open grid cell edit first so its value is committed before the save decision.
        dgvShokurekiData.EndEdit()
        dgvShobatsuData.EndEdit()
        ' With no edits the form closes silently. Yes saves, No closes and discards, and Cancel
        ' keeps the form open.
        If bEdit Then
            rtn = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If rtn = Windows.Forms.DialogResult.Yes Then
                ' A failed save keeps the form open so the edits are not lost.
                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf rtn = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmSenninRyakureki_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        'リサイズ開始時のスクロール位置を記録
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmSenninRyakureki_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'ウインドウサイズ変更時にシートポジション再設定
        Try
            '最小化の場合は抜ける
            If Me.WindowState = FormWindowState.Minimized Or bLoad Then Exit Sub

            '自動スクロール一時解除
            pnlBase.AutoScroll = False

            With pnlSheet
                ' Maximized uses the fixed start position. Otherwise the sheet is centered when
                ' there is more than 40 pixels of slack: base 1000 and sheet 800 give Left = 100,
                ' while base 820 gives 20.
                If Me.WindowState = FormWindowState.Maximized Then
                    .Left = StartSheetPositionX
                    .Top = StartSheetPositionY
                Else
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
                    ' When only one axis is pinned at 20, the other axis shifts back by 8. When
                    ' both are pinned, the sheet moves to 10,10.
                    If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                    If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                    If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10
                End If
                ' The shadow panel follows the sheet, offset 10 pixels right and down.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            '自動スクロール再設定
            pnlBase.AutoScroll = True

            '自動スクロール再設定でスクロール位置がおかしくなるので再スクロール
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' AutoScrollPosition reads back negative, for example (-50,-120). Resize negates it to
    ''' (50,120) when restoring.
    ''' </summary>
    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        'スクロール位置を記録
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub
    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        'スクロール・ホイール位置を記録
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub


    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Enter, txtAddress.Enter, txtCheckDate.Enter, txtShomeisha.Enter
        Try
            ' The Object sender converts implicitly because Option Strict is Off.
            Dim objTextBox As System.Windows.Forms.TextBox = sender
            With objTextBox
                Select Case .Name
                    ' The date boxes turn the IME off and store their text in sOldDate, which
                    ' Leave uses to undo a failed conversion.
                    Case txtBirthday.Name, txtCheckDate.Name
                        .ImeMode = Windows.Forms.ImeMode.Off
                        sOldDate = .Text

                    Case Else
                        .ImeMode = Windows.Forms.ImeMode.Hiragana
                End Select

                .SelectAll()
            End With

        Catch ex As Exception
        End Try
    End Sub
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Leave, txtCheckDate.Leave
        Try
            Dim objTextBox As System.Windows.Forms.TextBox = sender
            With objTextBox
                ' An empty box stays empty. Otherwise the text is converted, and if conversion
                ' returns an empty string the text from Enter is restored.
                If Len(.Text) <= 0 Then Exit Sub
                .Text = ChangeJpDate(.Text)
                If Len(.Text) <= 0 Then
                    .Text = sOldDate
                End If
            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.Click, txtAddress.Click, txtCheckDate.Click, txtShomeisha.Click
        Try
            Dim objTextBox As System.Windows.Forms.TextBox = sender
            With objTextBox
                ' sTxtPrevClick makes only the first click after moving to another box select all,
                ' so later clicks in the same box place the caret normally.
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.DoubleClick, txtCheckDate.DoubleClick
        Try
            Dim objTextBox As System.Windows.Forms.TextBox = sender
            With objTextBox
                ' The date picker is seeded with the current text, and its result replaces the
                ' text.
                .Text = SelectDate(.Text, 0, 0, 0, False)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBirthday.KeyDown, txtAddress.KeyDown, txtCheckDate.KeyDown, txtShomeisha.KeyDown
        ' Key handling is shared with the other controls through ControlKeyDown.
        ControlKeyDown(e, True)
    End Sub
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBirthday.KeyPress, txtAddress.KeyPress, txtCheckDate.KeyPress, txtShomeisha.KeyPress
        ' Carriage return and escape characters are swallowed so the box does not process them.
        If e.KeyChar = Chr(&HD) OrElse e.KeyChar = Chr(&H1B) Then _
            e.Handled = True
    End Sub
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthday.TextChanged, txtAddress.TextChanged, txtCheckDate.TextChanged, txtShomeisha.TextChanged
        ' Edits are flagged only when neither loading nor bShow is active, so text filled in by
        ' code does not trigger the save prompt.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub cboName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.Enter
        cboName.ImeMode = Windows.Forms.ImeMode.Hiragana
    End Sub
    Private Sub cboPost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.Enter
        cboPost.ImeMode = Windows.Forms.ImeMode.Hiragana
    End Sub

    Private Sub cboName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.Leave
        ' Copies the chosen name into txtShomeisha only when that box is empty and never
        ' overwrites typed text.
        If Len(Me.txtShomeisha.Text) <= 0 Then Me.txtShomeisha.Text = cboName.Text
    End Sub
End Class
