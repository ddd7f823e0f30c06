''' <summary>
''' A dialog for editing up to five license entries, each a name with a date, exchanged with the
''' caller as two strings whose lines are joined by CRLF. On load, LicenseName and LicenseDate are
''' split into ten text boxes: names in slots 1-5 and dates in slots 6-10. Enter, Leave, Click and
''' arrow-key handlers share the slot numbers kept in each box's Tag and the date text saved in
''' sOldDate. OK rebuilds both strings row by row, while Cancel only hides the form and leaves the
''' properties as they were.
''' </summary>
Public Class frmInputLicense
    Private sLicenseName As String
    Private sLicenseDate As String
    ''' <summary>
    ''' Holds a date box's text as it was when the box got focus, so Leave can put it back if the
    ''' new entry fails conversion.
    ''' </summary>
    Private sOldDate As String

    Private Const sDlgTitle As String = "法令による免許の入力"

    ''' <summary>
    ''' 免許の名称
    ''' </summary>
    Public Property LicenseName() As String
        Get
            Return sLicenseName
        End Get
        Set(ByVal Value As String)
            ' A Nothing value is stored as an empty string, so the Load and OK code always has a
            ' string to split or join.
            sLicenseName = Value
            If sLicenseName Is Nothing Then sLicenseName = ""
        End Set
    End Property

    ''' <summary>
    ''' 取得年月日
    ''' </summary>
    Public Property LicenseDate() As String
        Get
            Return sLicenseDate
        End Get
        Set(ByVal Value As String)
            ' As with LicenseName, a Nothing value becomes an empty string.
            sLicenseDate = Value
            If sLicenseDate Is Nothing Then sLicenseDate = ""
        End Set
    End Property

    'テキストボックスの配列
    Private txtLicenseData(10) As TextBox

    Private Sub frmInputLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'テキストボックスの配列に設定
            txtLicenseData(1) = txtLicenseName0
            txtLicenseData(2) = txtLicenseName1
            txtLicenseData(3) = txtLicenseName2
            txtLicenseData(4) = txtLicenseName3
            txtLicenseData(5) = txtLicenseName4
            txtLicenseData(6) = txtLicenseDate0
            txtLicenseData(7) = txtLicenseDate1
            txtLicenseData(8) = txtLicenseDate2
            txtLicenseData(9) = txtLicenseDate3
            txtLicenseData(10) = txtLicenseDate4

            Dim i As Integer

            'テキストボックスのTagにIndexを設定する（矢印キーで移動するために必要）
            For i = 1 To 10
                txtLicenseData(i).Tag = i
            Next

            'タイトル
            Me.Text = sDlgTitle
            ' Gives the first name box the initial focus.
            txtLicenseName0.Select()

            Dim Cnt As Integer = 0
            ' Only the first five lines fill name boxes 1-5, so a name string of six lines loses
            ' its sixth line in the dialog.
            Dim sWork() As String = Split(sLicenseName, vbCrLf)
            For i = 0 To sWork.Length - 1
                txtLicenseData(i + 1).Text = sWork(i)
                Cnt += 1
                If Cnt >= 5 Then Exit For
            Next

            Cnt = 0
            sWork = Split(sLicenseDate, vbCrLf)
            For i = 0 To sWork.Length - 1
                ' Dates go into slots 6-10 after passing through ConvertToDateFromNumShort, and
                ' are limited to five lines in the same way as names.
                txtLicenseData(i + 6).Text = ConvertToDateFromNumShort(sWork(i))
                Cnt += 1
                If Cnt >= 5 Then Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtLicenseName0.Enter, txtLicenseDate0.Enter, txtLicenseName1.Enter, txtLicenseDate1.Enter, _
        txtLicenseName2.Enter, txtLicenseDate2.Enter, txtLicenseName3.Enter, txtLicenseDate3.Enter, _
        txtLicenseName4.Enter, txtLicenseDate4.Enter
        Try
            With CType(sender, System.Windows.Forms.TextBox)
                '改元対応　Textboxの名称に"Date"と入っていれば全部対象
                If .Name.IndexOf("Date") >= 0 Then
                    .ImeMode = Windows.Forms.ImeMode.Off
                    sOldDate = .Text
                Else
                    .ImeMode = Windows.Forms.ImeMode.Hiragana
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtLicenseDate0.Leave, txtLicenseDate1.Leave, txtLicenseDate2.Leave, txtLicenseDate3.Leave, txtLicenseDate4.Leave
        Try
            With CType(sender, System.Windows.Forms.TextBox)
                If Len(.Text) <= 0 Then Exit Sub
                ' Non-empty text is rewritten through ChangeJpDateShort. An empty result means the
                ' entry could not be converted, so the text saved on Enter is restored. A box
                ' cleared by the user stays empty.
                .Text = ChangeJpDateShort(.Text)
                If Len(.Text) <= 0 Then .Text = sOldDate
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtLicenseName0.Click, txtLicenseDate0.Click, txtLicenseName1.Click, txtLicenseDate1.Click, _
        txtLicenseName2.Click, txtLicenseDate2.Click, txtLicenseName3.Click, txtLicenseDate3.Click, _
        txtLicenseName4.Click, txtLicenseDate4.Click
        ' Static, so the last clicked box name survives between calls. Text is selected only on
        ' the first click into a different box, which lets later clicks in the same box place the
        ' caret.
        Static sLastCtrl As String

        Try
            With CType(sender, System.Windows.Forms.TextBox)
                If sLastCtrl <> .Name Then
                    sLastCtrl = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtLicenseDate0.DoubleClick, txtLicenseDate1.DoubleClick, txtLicenseDate2.DoubleClick, _
        txtLicenseDate3.DoubleClick, txtLicenseDate4.DoubleClick
        Dim txtThisYear As TextBox

        Try
            txtThisYear = CType(sender, TextBox)
            With txtThisYear
                ' Passes the current text to SelectDate and writes back its result after
                ' formatting it with ChangeJpDateShort.
                .Text = ChangeJpDateShort(SelectDate(txtThisYear.Text, 0, 0, 0, False))
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles _
        txtLicenseName0.PreviewKeyDown, txtLicenseDate0.PreviewKeyDown, _
        txtLicenseName1.PreviewKeyDown, txtLicenseDate1.PreviewKeyDown, _
        txtLicenseName2.PreviewKeyDown, txtLicenseDate2.PreviewKeyDown, _
        txtLicenseName3.PreviewKeyDown, txtLicenseDate3.PreviewKeyDown, _
        txtLicenseName4.PreviewKeyDown, txtLicenseDate4.PreviewKeyDown
        Try
            Dim txtA As TextBox
            Dim Tag As Integer

            txtA = CType(sender, TextBox)

            '右矢印キーはカーソルが一番右にあれば右に移動
            If e.KeyCode = Keys.Right _
                AndAlso txtA.SelectionStart = txtA.Text.Length _
                AndAlso txtA.SelectionLength = 0 Then

                ' Marking the arrow as an input key lets this handler act on it. Right moves focus
                ' forward with Tab only when the caret sits at the end of the text with nothing
                ' selected.
                e.IsInputKey = True
                SendKeys.Send("{Tab}")

                '左矢印キーはカーソルが一番左にあれば左に移動
            ElseIf e.KeyCode = Keys.Left _
                AndAlso txtA.SelectionStart = 0 _
                AndAlso txtA.SelectionLength = 0 Then

                e.IsInputKey = True
                ' Left at position 0 with no selection moves focus backward with Shift+Tab.
                SendKeys.Send("+{Tab}")

            ElseIf e.KeyCode = Keys.Up Then
                e.IsInputKey = True
                '上矢印キーは上に移動
                Tag = GetTxtTag(sender)
                ' Up and Down walk the slots by Tag and wrap around: Up from 1 goes to 10 and Down
                ' from 10 goes to 1. Down from the last name box (Tag 5) lands on the first date
                ' box (Tag 6).
                If 2 <= Tag And Tag <= 10 Then
                    txtLicenseData(Tag - 1).Select()
                ElseIf Tag = 1 Then
                    txtLicenseData(10).Select()
                End If

            ElseIf e.KeyCode = Keys.Down Then
                e.IsInputKey = True
                '下矢印キーは下に移動
                Tag = GetTxtTag(sender)
                If 1 <= Tag And Tag <= 9 Then
                    txtLicenseData(Tag + 1).Select()
                ElseIf Tag = 10 Then
                    txtLicenseData(1).Select()
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetTxtTag(ByVal sender As Object) As Integer
        Try
            Dim txt As TextBox = DirectCast(sender, TextBox)
            ' Returns 0 when the Tag can't be read as an integer, and 0 matches neither movement
            ' branch, so focus stays put.
            Return CInt(txt.Tag)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtLicenseName0.KeyDown, txtLicenseDate0.KeyDown, _
        txtLicenseName1.KeyDown, txtLicenseDate1.KeyDown, _
        txtLicenseName2.KeyDown, txtLicenseDate2.KeyDown, _
        txtLicenseName3.KeyDown, txtLicenseDate3.KeyDown, _
        txtLicenseName4.KeyDown, txtLicenseDate4.KeyDown

        EnterKeyDown(e)

    End Sub

    '入力されたキーをチェック
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _
        txtLicenseName0.KeyPress, txtLicenseDate0.KeyPress, _
        txtLicenseName1.KeyPress, txtLicenseDate1.KeyPress, _
        txtLicenseName2.KeyPress, txtLicenseDate2.KeyPress, _
        txtLicenseName3.KeyPress, txtLicenseDate3.KeyPress, _
        txtLicenseName4.KeyPress, txtLicenseDate4.KeyPress

        '禁止するキー入力
        If (e.KeyChar = ChrW(Keys.Enter)) _
                OrElse e.KeyChar = Chr(Keys.Escape) Then
            ' Suppresses the carriage-return and escape characters so they are not inserted into
            ' the boxes.
            e.Handled = True
        End If

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim MaxIdx, Idx As Integer
        Try
            '最大Index
            MaxIdx = 0
            'データのある最大Indexを求める
            For Idx = 0 To 4
                ' Finds the last row where either the name or the date is filled. For example,
                ' with rows 0 and 2 filled, MaxIdx becomes 3.
                If Len(txtLicenseData(Idx + 1).Text) > 0 OrElse Len(txtLicenseData(Idx + 6).Text) > 0 Then
                    MaxIdx = Idx + 1
                End If
            Next
            sLicenseName = ""
            sLicenseDate = ""
            ' Rows up to MaxIdx are joined with CRLF, blank rows included, so line n of the names
            ' always pairs with line n of the dates. In the example above, row 1 becomes an empty
            ' middle line in both strings. Dates are stored as the text shown in the boxes.
            For Idx = 0 To MaxIdx - 1
                If Idx > 0 Then
                    sLicenseName = sLicenseName & vbCrLf & txtLicenseData(Idx + 1).Text
                    sLicenseDate = sLicenseDate & vbCrLf & txtLicenseData(Idx + 6).Text
                Else
                    sLicenseName = txtLicenseData(Idx + 1).Text
                    sLicenseDate = txtLicenseData(Idx + 6).Text
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Only hides the form; the property values set before the dialog was shown are left
        ' untouched.
        Me.Hide()
    End Sub
End Class
