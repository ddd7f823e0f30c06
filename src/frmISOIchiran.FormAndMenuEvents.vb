' Drives the ISO9001/ISO14001 list form: it takes the customer ID, prefecture code, column codes
' and certification type from the caller, loads company and list data on open, and tracks unsaved
' edits. The bLoad flag is held True for the whole load so that change events fired while fields
' are filled do not set bEdit. Every input handler sets bEdit only outside loading. Closing,
' printing and previewing check bEdit and offer to save first. Resizing re-centres the sheet panel
' and its shadow inside pnlBase, and restores the scroll position recorded by the scroll, wheel
' and resize-begin handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmISOIchiran
    Inherits System.Windows.Forms.Form

#Region "プロパティー"
	Public WriteOnly Property SetCustID() As Long
		Set(ByVal Value As Long)
			' Only stores the value; the load handler and the print and preview handlers read
			' CustID later, so it must be set before the form is shown.
			CustID = Value
		End Set
	End Property
	
	Public WriteOnly Property SetPrefCode() As Long
		Set(ByVal Value As Long)
			' Read once in the load handler to decide bMinister, so it must be set before the form
			' is shown.
			PrefCode = Value
		End Set
	End Property

    '一覧表の列コードを取得
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        ' Any exception, such as iColCode holding fewer than count entries, is swallowed, leaving
        ' ColCode filled only up to the failing index.
        Try
            MaxColNum = count
            ' VB ReDim takes an upper bound, so ColCode gets count + 1 slots. Only indexes 0 to
            ' count - 1 are copied; for count = 3, ColCode(3) stays 0.
            ReDim ColCode(MaxColNum)
            For i As Integer = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '認証制度（ISO9001/ISO14001）から対象テーブルを設定
    Public Function SetTargetTable(ByVal ISOType As Integer) As Boolean
        ' Points the shared MAIN/SUB table names at the pair for the chosen standard; the caller
        ' should call this before load so the list reads the right tables.
        Select Case ISOType
            Case ISO9001
                tblName_ISOICHIRAN_MAIN = tblName_ISO9001ICHIRAN_MAIN
                tblName_ISOICHIRAN_SUB = tblName_ISO9001ICHIRAN_SUB
            Case ISO14001
                tblName_ISOICHIRAN_MAIN = tblName_ISO14001ICHIRAN_MAIN
                tblName_ISOICHIRAN_SUB = tblName_ISO14001ICHIRAN_SUB
            Case Else
                ' An unknown type returns False and leaves both table names and mISOType as they
                ' were.
                Return False
        End Select
        mISOType = ISOType
        Return True
    End Function
#End Region
#Region "フォームロード"
    Private Sub frmISOIchiran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Raised first so that the TextChanged, SelectedIndexChanged and CheckedChanged
            ' handlers ignore the programmatic fills below.
            bLoad = True
            bEdit = False
            PressKey = 0
            bPressTab = False
            Select Case PrefCode
                ' Codes 100 through 109 inclusive set bMinister, which is later passed to
                ' PrintPreview; every other code clears it.
                Case 100 To 109
                    bMinister = True
                Case Else
                    bMinister = False
            End Select

            '画面サイズをディスプレイに収まるよう設定
            With Screen.PrimaryScreen.WorkingArea
                ' Shrinks the form to the primary screen's working area so that its edges stay on
                ' screen; a smaller form keeps its designed size.
                If Me.Width > .Width Then Me.Width = .Width
                If Me.Height > .Height Then Me.Height = .Height
            End With

            ' Keeps the bare title before the file information is appended.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            Call InitMnu()
            Call InitTlb()
            Call InitContMnu()

            Call InitCboPost()
            Call InitCboMinCode()

            Call InitPnlSheet()

            ' The date conversion runs on all four tables, whatever ISO type was selected, and the
            ' Using block disposes the converter afterwards.
            Using convDate As New ConvertErrorDate
                convDate.CustID = CustID
                convDate.ConvertDate(tblName_ISO9001ICHIRAN_MAIN)
                convDate.ConvertDate(tblName_ISO9001ICHIRAN_SUB)
                convDate.ConvertDate(tblName_ISO14001ICHIRAN_MAIN)
                convDate.ConvertDate(tblName_ISO14001ICHIRAN_SUB)
            End Using

            '入力フォームに会社情報を転記
            If LoadISOIchiranKihonData() = False Then
                MessageBox.Show("会社情報を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Worksheet basic data is loaded only when CheckInputKihonData returns False;
            ' otherwise the values already placed by the company-data load are kept.
            If CheckInputKihonData() = False Then   '会社情報からの読込でない場合
                Call LoadWsKihonData()
            End If

            ' Normalises the loaded year to two digits, for example "5" becomes "05", while "123"
            ' or non-numeric text becomes empty. This is the same rule the Leave handler applies.
            With Me.txtPmtYear
                If IsNumeric(.Text) = True Then
                    If CInt(.Text) >= 0 And CInt(.Text) <= 99 Then
                        .Text = CInt(.Text).ToString("00")
                    Else
                        .Text = ""
                    End If
                Else
                    .Text = ""
                End If
            End With

            With Me.txtPmtNo
                If IsNumeric(.Text) = True Then
                    ' The range test uses the rounded value, so "12.4" passes as 12 and CInt then
                    ' gives "000012"; anything above 999999 or non-numeric is cleared.
                    If Math.Round(CDbl(.Text)) >= 0 And Math.Round(CDbl(.Text)) <= 999999 Then
                        .Text = CInt(.Text).ToString("000000")
                    Else
                        .Text = ""
                    End If
                Else
                    .Text = ""
                End If
            End With
            If LoadISOIchiranData() = False Then
                MessageBox.Show("一覧表を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Clears the grid selection so that no cell appears selected after loading.
            dgvISOIchiranData.CurrentCell = Nothing

            If Me.txtCorpName.Visible = True Then Me.txtCorpName.Select()

            bLoad = False

        Catch ex As Exception
            ' On any load failure bEdit is reset before Close, so FormClosing does not ask to save
            ' a half-loaded form.
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub
#End Region
#Region "フォームクローズ"
    Private Sub frmISOIchiran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commits a cell still in edit mode before bEdit is checked, so a pending grid edit is
        ' handled by the prompt below.
        dgvISOIchiranData.EndEdit()

        If bEdit = True Then
            Dim ans As DialogResult
            ans = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = System.Windows.Forms.DialogResult.Yes Then
                ' Yes saves, and a failed save cancels the close; No closes without saving; Cancel
                ' keeps the form open.
                If SaveData() = False Then e.Cancel = True
            ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region
#Region "フォームリサイズ"
    Private Sub frmISOIchiran_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Records the scroll offset before resizing so that the Resize handler can restore it.
        CurrentPoint = pnlBase.AutoScrollPosition '現在地点を記録
    End Sub

    Private Sub frmISOIchiran_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Skipped while minimised, when the panel sizes are meaningless, and during load.
            If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or bLoad = True Then
                Exit Sub
            End If

            Dim iOldHeight As Integer

            ' AutoScroll is off while the sheet is moved and resized, then switched back on at the
            ' end.
            pnlBase.AutoScroll = False

            With pnlSheet
                iOldHeight = .Height

                ' When maximised the sheet takes MaxPnlSheetHeight but never exceeds pnlBase less
                ' a 40 px margin. Otherwise it fills pnlBase less 40, with a floor of 420 and a
                ' ceiling of MaxPnlSheetHeight when that is positive. Example: pnlBase height 600
                ' gives 560, capped to 500 if MaxPnlSheetHeight is 500.
                If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
                    .Height = MaxPnlSheetHeight
                    If .Height > pnlBase.Height - 40 Then .Height = pnlBase.Height - 40

                Else
                    .Height = pnlBase.Height - 40
                    If .Height < 420 Then
                        .Height = 420
                    ElseIf MaxPnlSheetHeight > 0 Then
                        If .Height > MaxPnlSheetHeight Then .Height = MaxPnlSheetHeight
                    End If
                End If

                pnlShadow.Height = .Height

                With dgvISOIchiranData
                    ' The grid grows or shrinks by the same amount as the sheet; a sheet going
                    ' from 500 to 560 adds 60 px to the grid.
                    .Height = .Height + (pnlSheet.Height - iOldHeight)
                End With

                ' Centres horizontally when there is more than 40 px of room, else pins to 20.
                ' Example: pnlBase 1000 wide and sheet 800 gives Left = 100.
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If

                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If

                ' When only one axis is pinned, the centred axis is shifted 8 px, and when both
                ' are pinned the sheet moves to 10,10. Example: Left 100 and Top 20 become Left
                ' 92.
                If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

                ' The shadow panel trails the sheet by 10 px on both axes.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With

            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones,
            ' hence the sign flip on the saved point.
            pnlBase.AutoScrollPosition = New Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        CurrentPoint = pnlBase.AutoScrollPosition '現在地点を記録
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition '現在地点を記録
    End Sub
#End Region
#Region "入力フォーム："
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtCorpName.Enter, txtApfName.Enter, txtPmtYear.Enter, txtPmtNo.Enter, txtAddress.Enter, txtReviewDate.Enter
        Try
            Dim txtObject As TextBox
            txtObject = CType(sender, TextBox)
            With txtObject
                Select Case .Name
                    ' The permit year and number fields disable the IME, the review date has the
                    ' IME off, and text fields use Hiragana input.
                    Case Me.txtPmtYear.Name, Me.txtPmtNo.Name
                        .ImeMode = ImeMode.Disable
                    Case Me.txtReviewDate.Name
                        .ImeMode = ImeMode.Off
                        ' Remembers the date on entry so that Leave can restore it when the typed
                        ' text cannot be converted.
                        sOldDate = .Text
                    Case Else
                        .ImeMode = ImeMode.Hiragana
                End Select
                .SelectAll()
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtPmtYear.Leave, txtPmtNo.Leave, txtReviewDate.Leave
        Try
            Dim txtObject As TextBox
            txtObject = CType(sender, TextBox)
            With txtObject
                If .Name = Me.txtPmtYear.Name Then
                    If IsNumeric(.Text) = True Then
                        If CInt(.Text) >= 0 And CInt(.Text) <= 99 Then
                            .Text = CInt(.Text).ToString("00")
                        Else
                            .Text = ""
                        End If
                    Else
                        .Text = ""
                    End If
                ElseIf .Name = Me.txtPmtNo.Name Then
                    If IsNumeric(.Text) = True Then
                        If CInt(.Text) >= 0 And CInt(.Text) <= 999999 Then
                            .Text = CInt(.Text).ToString("000000")
                        Else
                            .Text = ""
                        End If
                    Else
                        .Text = ""
                    End If
                ' A non-empty date is passed through ChangeJpDate. An empty result puts back the
                ' text held when the field was entered, and a blank field is left blank.
                ElseIf .Name = Me.txtReviewDate.Name Then
                    If Len(.Text) > 0 Then
                        .Text = ChangeJpDate(.Text)
                        If Len(.Text) <= 0 Then .Text = sOldDate
                    Else
                        Exit Sub
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtCorpName.Click, txtApfName.Click, txtPmtYear.Click, txtPmtNo.Click, txtAddress.Click, txtReviewDate.Click
        Try
            Dim txtObject As TextBox
            txtObject = CType(sender, TextBox)
            With txtObject
                ' SelectAll runs only when the clicked box differs from the name last stored in
                ' sLastClickedTextBox, so later clicks in the same box place the caret instead of reselecting.
                If sLastClickedTextBox <> .Name Then
                    sLastClickedTextBox = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReviewDate.DoubleClick
        Try
            Dim txtObject As TextBox
            txtObject = CType(sender, TextBox)
            With txtObject
                ' Opens the date picker seeded with the current text, and its return value
                ' replaces the field.
                .Text = SelectDate(.Text, 0, 0, 0, False)
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    txtCorpName.KeyDown, txtApfName.KeyDown, txtPmtYear.KeyDown, txtPmtNo.KeyDown, txtAddress.KeyDown, txtReviewDate.KeyDown
        ' Text boxes pass True to ControlKeyDown, cboMinCode passes False, and cboPost and the
        ' check boxes use EnterKeyDown instead.
        ControlKeyDown(e, True)
    End Sub
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtCorpName.KeyPress, txtApfName.KeyPress, txtAddress.KeyPress, txtReviewDate.KeyPress
        ' Marking Enter (13) and Escape (27) as handled stops their default key processing in the
        ' box.
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    Private Sub pmtTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtPmtYear.KeyPress, txtPmtNo.KeyPress
        Dim i As Integer
        ' Enter and Escape are suppressed here as in the other boxes, before the digit filter
        ' runs.
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then e.Handled = True : Exit Sub
        ' Digits 0 to 9 (codes 48 to 57), "." and Backspace (8) get through, and every other
        ' character is swallowed. Example: typing "a" sets i to 1 and is blocked.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then i = 0 Else i = 1
        If i And (e.KeyChar <> ".") And (e.KeyChar <> Chr(8)) Then e.Handled = True
    End Sub
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtCorpName.TextChanged, txtApfName.TextChanged, txtPmtYear.TextChanged, txtPmtNo.TextChanged, txtAddress.TextChanged, txtReviewDate.TextChanged
        ' Any change after loading marks the form dirty, which drives the save prompts on close,
        ' print and preview.
        If bLoad = False Then
            bEdit = True
        End If
    End Sub
#End Region
#Region "コンボボックス"

    Private Sub cboPost_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPost.Enter
        Me.cboPost.ImeMode = ImeMode.Hiragana
    End Sub

    Private Sub comboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cboMinCode.SelectedIndexChanged, cboPost.SelectedIndexChanged
        If bLoad = False Then
            bEdit = True
        End If
    End Sub

    Private Sub cboPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPost.TextChanged
        If bLoad = False Then
            bEdit = True
        End If
    End Sub
    Private Sub cboPost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPost.KeyDown
        EnterKeyDown(e)
    End Sub
    Private Sub cboMinCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinCode.KeyDown
        ControlKeyDown(e, False)
    End Sub
    Private Sub comboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    cboMinCode.KeyPress, cboPost.KeyPress
        If e.KeyChar = Chr(13) OrElse e.KeyChar = Chr(27) Then e.Handled = True
    End Sub

#End Region
#Region "CheckBox"
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPmt1.CheckedChanged, chkPmt0.CheckedChanged
        If bLoad = False Then
            bEdit = True
        End If
    End Sub
    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPmt1.KeyDown, chkPmt0.KeyDown
        EnterKeyDown(e)
    End Sub
#End Region
#Region "会社基本情報参照"
    Private Sub btnKihonSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKihonSansho.Click
        Try
            Dim sTitle As String = ""

            Dim ans As DialogResult

            ' Lists only the visible fields in the confirmation text, in fixed order.
            If txtCorpName.Visible = True Then sTitle = sTitle & "「商号又は名称」"
            If txtApfName.Visible = True Then sTitle = sTitle & "「申請者名（代表者名）」"
            If cboPost.Visible = True Then sTitle = sTitle & "「役職」"
            If txtPmtNo.Visible = True Then sTitle = sTitle & "「許可番号」"
            If txtAddress.Visible = True Then sTitle = sTitle & "「所在地」"
            If txtReviewDate.Visible = True Then sTitle = sTitle & "「審査基準日」"

            ' With no visible field, nothing is offered and no dialog is shown.
            If Len(sTitle) <= 0 Then Exit Sub

            sTitle = "貼り付ける項目：" & sTitle & "　"
            ' Puts a separator between adjacent bracketed names, so 「A」「B」 becomes 「A」、「B」.
            sTitle = Replace(sTitle, "」「", "」、「")

            sTitle = "会社情報から以下の情報を貼り付けます。よろしいですか？　" & vbCrLf & vbCrLf & sTitle

            ans = MessageBox.Show(sTitle, "会社情報参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

            If ans = System.Windows.Forms.DialogResult.OK Then
                ' Overwrites the visible fields from the company data only after the user confirms
                ' with OK.
                Call LoadWsKihonData()
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "メニュー"
    Private Sub mnuFileExit_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    mnuFileSave.Click, tlbBtnSave.Click
        ' Commits any cell in edit mode so that SaveData sees the latest grid value.
        dgvISOIchiranData.EndEdit()

        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        dgvISOIchiranData.EndEdit()

        ' Yes saves first and stops if the save fails; No prints the unsaved data as shown; Cancel
        ' aborts.
        If bEdit = True Then
            Dim ans As DialogResult
            ans = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = System.Windows.Forms.DialogResult.Yes Then '保存する

                If SaveData() = False Then
                    Exit Sub
                End If

            ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' PrintRootForm and PrintCustID are set before PrintPreview is called; the call here
        ' passes True, while the preview handler passes False.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(True, "*取得状況一覧表*", "*取得状況一覧表*", bMinister)

    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        dgvISOIchiranData.EndEdit()

        If bEdit = True Then
            Dim ans As DialogResult
            ans = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ans = System.Windows.Forms.DialogResult.Yes Then '保存する

                If SaveData() = False Then
                    Exit Sub
                End If

            ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Same hand-off as printing, but PrintPreview receives False as its first argument.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*取得状況一覧表*", "*取得状況一覧表*", bMinister)

    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click, contMnuCut.Click, tlbBtnCut.Click
        ' Acts on whichever control has focus: a text box uses its own Cut, the grid goes through
        ' dgvCut, and any other control is ignored.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim ActiveTextBox As TextBox = CType(Me.ActiveControl, TextBox)

            ActiveTextBox.Cut()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCut()
        End If
    End Sub

    Private Sub dgvCut()
        ' Copies before deleting; in the reverse order the clipboard would receive the
        ' already-cleared cells.
        dgvCopy()
        dgvDelete()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, contMnuCopy.Click, tlbBtnCopy.Click
        ' Mirrors the cut handler's dispatch, with no delete step.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim ActiveTextBox As TextBox = CType(Me.ActiveControl, TextBox)

            ActiveTextBox.Copy()
        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            dgvCopy()
        End If
    End Sub

#End Region
End Class
