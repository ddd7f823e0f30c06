' Drives the technical-staff list form: it loads the header fields and list, sizes and centres the
' sheet panel as the window changes, and asks before discarding edits. Load resets the shared
' flags, converts stored dates, fills the header boxes (falling back to stored defaults when all
' four are blank), and then loads the list. bLoad and bEdit are shared by every handler here.
' bLoad keeps text and layout handlers quiet during loading. bEdit decides whether closing or
' printing first offers to save. CurrentPoint carries the scroll offset from the scroll and
' resize-begin handlers into Resize.
Imports System.Data.OleDb

Partial Public Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

#Region " コントロールの宣言 "
#End Region

#Region " フォームの変数を宣言 "
    'フォームサイズ変更用
#End Region

#Region " プロパティ "
    ''' <summary>
    ''' Stores the value Load passes to the date conversion and Print passes to the preview, so it
    ''' has to be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' Read only by Print, where the value 19 turns bPrintToKyotu off.
    ''' </summary>
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal value As Long)
            PrefCode = value
        End Set
    End Property
#End Region

#Region " フォーム読込時の処理 "
    Private Sub frmGijutsuShokuinIchiran_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' bLoad stops TextChanged from setting bEdit while the fields are filled in. It is
            ' also cleared in Catch, where a failed load is shown and closes the form without
            ' saving, so a half-loaded list never replaces the stored one.
            bLoad = True
            ' The flags are reset on every load so that a reopened form does not inherit key, drag
            ' or F4 state from an earlier session.
            bEdit = False
            PressKey = 0
            bPressTab = False
            bDrag = False
            bUsedF4 = False

            ' Clamping to the primary screen's working area keeps a designer-sized form from
            ' opening larger than the usable desktop.
            Dim rectWork As Rectangle = Screen.PrimaryScreen.WorkingArea
            If Me.Width > rectWork.Width Then
                Me.Width = rectWork.Width
            End If
            If Me.Height > rectWork.Height Then
                Me.Height = rectWork.Height
            End If

            ' The bare title is kept in sDlgTitle before the file info is appended, so dialogs can
            ' use the title without that suffix.
            sDlgTitle = Text
            Text = Text & mdlInputShinseisha.GetFileInfoString()

            InitMnu()
            InitTlb()
            InitContMnu()
            InitPnlSheet()
            ' Mono はフォームの BindingContext を最初にコンボボックスのセルを編集するときに作り、そのとき一覧表が
            ' 編集中のセルを空で確定して先頭のセルに移るので、一覧表を使う前に作っておく
            Me.BindingContext = New BindingContext()

            Using convDate As New ConvertErrorDate
                convDate.CustID = CustID
                convDate.ConvertDate(tblName_001_002_GIJUTSUSHOKUIN_MAIN)
                convDate.ConvertDate(tblName_001_002_GIJUTSUSHOKUIN_SUB)
                convDate.ConvertDateString(tblName_001_002_GIJUTSUSHOKUIN_SUB, tFld_SotsugyoDate)
            End Using

            If LoadIchiranShomeishaData() = False Then
                MessageBox.Show("審査基準日、証明者を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Defaults are used only when all four header boxes came back empty. A partly filled
            ' header is kept as stored.
            If Len(txtReviewDate.Text) <= 0 AndAlso Len(txtShomeisha.Text) <= 0 AndAlso Len(txtCorpName.Text) <= 0 AndAlso Len(txtYakusyoku.Text) <= 0 Then
                With mdlVB6DtType.Bun(0)
                    ' Each of the three Hi parts must be numeric and above zero. For example, a
                    ' zero month skips this date, and the KessanDate fallback below is tried
                    ' instead.
                    If IsNumeric(.Hi(0)) AndAlso .Hi(0) > 0 AndAlso IsNumeric(.Hi(1)) AndAlso .Hi(1) > 0 AndAlso IsNumeric(.Hi(2)) AndAlso .Hi(2) > 0 Then
                        If mdlInputDate.IsDate2(mdlVB6DtType.Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2))) Then
                            txtReviewDate.Text = mdlInputDate.ConvertToDateFromNum(mdlVB6DtType.Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2)), False, False, False)
                        End If
                    End If
                End With
                ' This runs only when the Bun date above produced nothing, so the review date is
                ' never overwritten by the fallback.
                If Len(txtReviewDate.Text) <= 0 AndAlso mdlInputDate.IsDate2(mdlKihon.KessanDate.DateTo(0)) Then
                    txtReviewDate.Text = mdlInputDate.ConvertToDateFromNum(mdlKihon.KessanDate.DateTo(0), False, False, False)
                End If
                txtShomeisha.Text = mdlKihon.KihonWisRec2004.Shin_name(0)
                txtCorpName.Text = mdlKihon.KihonWisRec2004.Kaisha(0)
                txtYakusyoku.Text = mdlKihon.KihonWisRec2004.Yaku(0)
                txtAddress.Text = mdlKihon.KihonWisRec2004.Jusho(0) & mdlKihon.KihonWisRec2004.Jusho(1) & " " & mdlKihon.KihonWisRec2004.Jusho(2)
                ' bLoad blocks TextChanged here, so the defaults are marked as edits explicitly,
                ' and closing will offer to save them.
                bEdit = True
            End If

            If LoadGijutsuShokuinIchiranData() = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            txtReviewDate.Select()
            ' bLoad is cleared before the automatic add, so handlers that check bLoad treat the
            ' added rows as user changes.
            bLoad = False

            ' Staff are added automatically only when the roster has qualifying staff and
            ' CheckDataExist reports that the list has no data yet. A list that already holds rows
            ' is left alone.
            If CheckTargetGijutsuShokuinExist() AndAlso Not CheckDataExist() Then
                LoadGMeiboRecData()
                AddShokuin()
            End If

            ' Clearing the current cell leaves the grid with no selected cell after loading.
            dgvGijutsuShokuinData.CurrentCell = Nothing
        Catch ex As Exception
            bLoad = False
            MessageBox.Show("データの読込中にエラーが発生しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub
#End Region

#Region " フォームを閉じる時の処理 "
    Private Sub frmGijutsuShokuinIchiran_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' EndEdit commits a cell that is still being edited, so SaveData sees its value.
        dgvGijutsuShokuinData.EndEdit()
        If bEdit Then
            Dim res As DialogResult = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If res = Windows.Forms.DialogResult.Yes Then
                ' A failed save cancels the close, so the user stays on the form with the edits
                ' intact. Choosing No closes the form without saving.
                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf res = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region " フォームサイズ変更時の処理 "
    Private Sub frmGijutsuShokuinIchiran_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Resize reapplies this offset after it turns AutoScroll off and back on.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub frmGijutsuShokuinIchiran_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim iOldHeight As Integer
        Try
            ' Minimizing or loading skips layout, since a minimized client area would shrink the
            ' sheet to its 420 floor.
            If WindowState = FormWindowState.Minimized Or bLoad Then
                Return
            End If

            pnlBase.AutoScroll = False
            With pnlSheet
                iOldHeight = .Height
                If WindowState = FormWindowState.Maximized Then
                    ' When maximized, the sheet takes MaxPnlSheetHeight but leaves a 40-pixel
                    ' margin. For example, a max of 900 inside a 700-high pnlBase gives 660.
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then
                        .Height = pnlBase.Height - 40
                    End If
                Else
                    ' When not maximized, the sheet fills pnlBase less 40, with a floor of 420 and
                    ' a cap of MaxPnlSheetHeight when that is positive. For example, 500 gives
                    ' 460, and 300 gives 420.
                    .Height = pnlBase.Height - 40
                    If .Height < 420 Then
                        .Height = 420
                    ElseIf MaxPnlSheetHeight > 0 AndAlso .Height > MaxPnlSheetHeight Then
                        .Height = MaxPnlSheetHeight
                    End If
                End If
                pnlShadow.Height = .Height
                ' The grid grows or shrinks by the same amount as the sheet, so its bottom margin
                ' inside the sheet stays fixed.
                dgvGijutsuShokuinData.Height = dgvGijutsuShokuinData.Height + (.Height - iOldHeight)

                If pnlBase.Width > .Width + 40 Then
                    ' The sheet is centred only when there is more than 20 pixels of room on each
                    ' side. For example, a width of 1000 and a sheet of 900 give Left 50;
                    ' otherwise Left is pinned at 20.
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis is pinned at 20, the centred axis is moved back 8 pixels.
                ' When both are pinned, both move to 10.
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
                ' The shadow panel follows the sheet with a 10-pixel offset on each axis.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
            With pnlBase
                ' AutoScrollPosition reads back as negative offsets but is set with positive ones,
                ' so the saved point is negated. For example, a saved (0,-120) is set as (0,120).
                .AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub
#End Region

#Region " テキストボックスのイベント "
    Private Sub textBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Enter, txtYakusyoku.Enter, txtCorpName.Enter, txtShomeisha.Enter, txtAddress.Enter
        Dim txtTarget As TextBox
        Try
            txtTarget = CType(sender, TextBox)
            With txtTarget
                If .Name = txtReviewDate.Name Then
                    .ImeMode = Windows.Forms.ImeMode.Off
                    ' The date on entry is kept so that Leave can restore it when the new text
                    ' cannot be converted.
                    sOldDate = .Text
                Else
                    .ImeMode = Windows.Forms.ImeMode.Hiragana
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Leave
        Dim txtTarget As TextBox
        Try
            txtTarget = CType(sender, TextBox)
            With txtTarget
                If Len(.Text) <= 0 Then
                    Return
                End If
                ' Empty text is left empty. Otherwise ChangeJpDate rewrites the entry, and an
                ' empty result brings back the text the box had on Enter.
                .Text = mdlInputDate.ChangeJpDate(.Text)
                If Len(.Text) <= 0 Then
                    .Text = sOldDate
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.Click, txtYakusyoku.Click, txtCorpName.Click, txtShomeisha.Click, txtAddress.Click
        Dim txtTarget As TextBox
        Try
            txtTarget = CType(sender, TextBox)
            With txtTarget
                If .Name <> a Then
                    a = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.DoubleClick
        Dim txtTarget As TextBox
        Try
            txtTarget = CType(sender, TextBox)
            With txtTarget
                ' The picker starts from the current text, and its result replaces the box's text.
                .Text = mdlInputDate.SelectDate(txtTarget.Text, 0, 0, 0, False)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReviewDate.KeyDown, txtYakusyoku.KeyDown, txtCorpName.KeyDown, txtShomeisha.KeyDown, txtAddress.KeyDown
        basKeyBoardEvents.ControlKeyDown(e, True)
    End Sub

    Private Sub textBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReviewDate.KeyPress, txtYakusyoku.KeyPress, txtCorpName.KeyPress, txtShomeisha.KeyPress, txtAddress.KeyPress
        ' Carriage return (13) and escape (27) are marked handled so they are not typed into the
        ' boxes. Key navigation is left to ControlKeyDown in KeyDown.
        If e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(27) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReviewDate.TextChanged, txtYakusyoku.TextChanged, txtCorpName.TextChanged, txtShomeisha.TextChanged, txtAddress.TextChanged
        If Not bLoad Then
            bEdit = True
        End If
    End Sub
#End Region

#Region " 申請者情報入力 "
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' The input dialog receives the customer, this form's Name and the fixed code 103.
        mdlInputShinseisha.InputShinseishaData(CustID, Me.Name, 103)
    End Sub
#End Region

#Region " フォーム終了時の処理 "
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " 保存処理 "
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        dgvGijutsuShokuinData.EndEdit()
        ' The save result is ignored here. bEdit handling after a save is left to SaveData.
        SaveData()
    End Sub
#End Region

#Region " 印刷処理 "
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        dgvGijutsuShokuinData.EndEdit()

        Dim res As DialogResult
        If bEdit Then
            res = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If res = Windows.Forms.DialogResult.Yes Then
                ' Yes prints only after a successful save. No prints the unsaved edits, and Cancel
                ' stops without printing.
                If SaveData() = False Then
                    Return
                End If
            ElseIf res = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        Dim bPrintToKyotu As Boolean
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = CustID
        ' Only PrefCode 19 passes False as the last PrintPreview argument. Every other code,
        ' including zero, passes True.
        Select Case PrefCode
            Case 19
                bPrintToKyotu = False
            Case Else
                bPrintToKyotu = True
        End Select
        mdlPrintPreview.PrintPreview(True, "*技術職員名簿一覧表*", "*技術職員名簿一覧表*", bPrintToKyotu)
    End Sub
#End Region

#Region " 証明に使用した職員を追加 "
    Private Sub btnGetShokuin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetShokuin.Click
        Try
            ' The same check-load-add sequence as the automatic add in Load runs here, but it
            ' ignores whether the list already has data.
            If CheckTargetGijutsuShokuinExist() Then
                LoadGMeiboRecData()
                AddShokuin()
            Else
                MessageBox.Show("技術職員名簿に有資格区分コードが001、002及び099の技術者が登録されていません。　", "技術経歴書参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " 頁・通番順で並べ替え "
    Private Sub btnSortPageNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSortPageNo.Click
        Try
            If MessageBox.Show("頁・通番順で並べ替えを行いますか？　", "並べ替え実行", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Dim scRow As Integer
            Dim scColumn As Integer
            Dim sExistData As Boolean

            Cursor.Current = Cursors.WaitCursor
            With dgvGijutsuShokuinData
                ' Both loops stop one row short of Rows.Count, so the grid's last row is never
                ' marked, sorted by these loops or cleared.
                For scRow = 0 To .Rows.Count - 2
                    sExistData = False
                    For scColumn = 0 To .Columns.Count - 1
                        Select Case scColumn
                            ' Columns 6 and 7 count as data only when they hold "1". Any other
                            ' column counts when its trimmed text is non-empty.
                            Case 6, 7
                                If .Rows(scRow).Cells(scColumn).Value IsNot Nothing AndAlso CType(.Rows(scRow).Cells(scColumn).Value, String) = "1" Then
                                    sExistData = True
                                    Exit For
                                End If
                            Case Else
                                If .Rows(scRow).Cells(scColumn).Value IsNot Nothing AndAlso Len(Trim(CType(.Rows(scRow).Cells(scColumn).Value, String))) > 0 Then
                                    sExistData = True
                                    Exit For
                                End If
                        End Select
                    Next
                    ' Rows with a blank page (column 0) and blank number (column 1) get a
                    ' temporary page key before sorting. For example, a row that has only a name
                    ' gets "998", and a row with nothing gets "999".
                    If .Rows(scRow).Cells(0) Is Nothing OrElse Len(Trim(CType(.Rows(scRow).Cells(0).Value, String))) <= 0 Then
                        If .Rows(scRow).Cells(1) Is Nothing OrElse Len(Trim(CType(.Rows(scRow).Cells(1).Value, String))) <= 0 Then
                            If sExistData Then
                                .Rows(scRow).Cells(0).Value = "998"
                            Else
                                .Rows(scRow).Cells(0).Value = "999"
                            End If
                        End If
                    End If
                Next

                ' RowComparer orders the rows using these keys. The second loop then blanks every
                ' "998" and "999" page cell, so the keys never stay in the data.
                dgvGijutsuShokuinData.Sort(New RowComparer)

                ' 並べ替え用に頁・通番にセットした文字列を削除
                For scRow = 0 To .Rows.Count - 2
                    If CType(.Rows(scRow).Cells(0).Value, String) = "998" OrElse CType(.Rows(scRow).Cells(0).Value, String) = "999" Then
                        .Rows(scRow).Cells(0).Value = ""
                    End If
                Next
            End With

            ' Reordering counts as an edit, so close and print will offer to save the new order.
            bEdit = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
