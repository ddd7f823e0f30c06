''' <summary>
''' Lets the user enter a from/to date period and hands the accepted dates back through GetFromDate
''' and GetToDate. On load, each text box is filled from the first element of KessanDate.DateFrom
''' and DateTo, but only when that value passes IsDate2; it is formatted by ConvertToDateFromNum.
''' Enter, Leave, Click, DoubleClick and key events are shared by both boxes, and sOldDate passes a
''' box's text from its Enter handler to its Leave handler. OK checks each box with IsDate2, stores
''' the text or an empty string, and hides the form; Cancel only hides it.
''' </summary>
Public Class frmInputPeriod

    ''' <summary>
    ''' Written by btnOK_Click or the property setter; after OK it holds either trimmed text that
    ''' passed IsDate2 or an empty string.
    ''' </summary>
    Private FromDate As String

    Private ToDate As String

    ''' <summary>
    ''' Text a box had when it gained focus; textBox_Leave restores it when conversion yields
    ''' nothing. One field serves both boxes.
    ''' </summary>
    Private sOldDate As String

    ''' <summary>
    ''' Load never reads this value, so setting it does not pre-fill txtFromDate; the boxes come
    ''' from KessanDate instead.
    ''' </summary>
    Public Property GetFromDate() As String
        Get
            Return FromDate
        End Get
        Set(ByVal Value As String)
            FromDate = Value
        End Set
    End Property

    Public Property GetToDate() As String
        Get
            Return ToDate
        End Get
        Set(ByVal Value As String)
            ToDate = Value
        End Set
    End Property

    '*********************************************************************************
    '機能      : フォームロード処理
    '
    '返り値    : なし
    '
    '機能説明  : フォームロード処理を行う
    '
    '備考      : 
    '*********************************************************************************
    Private Sub frmInputPeriod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A blank or invalid first element leaves the box empty rather than showing raw text.
            If Len(Trim(KessanDate.DateFrom(0))) > 0 AndAlso IsDate2(Trim(KessanDate.DateFrom(0))) = True Then
                txtFromDate.Text = ConvertToDateFromNum(Trim(KessanDate.DateFrom(0)), False, False, False)
            Else
                txtFromDate.Text = ""
            End If
            If Len(Trim(KessanDate.DateTo(0))) > 0 AndAlso IsDate2(Trim(KessanDate.DateTo(0))) = True Then
                txtToDate.Text = ConvertToDateFromNum(Trim(KessanDate.DateTo(0)), False, False, False)
            Else
                txtToDate.Text = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    '機能  　  : テキストボックス用入力処理
    '
    '返り値    : なし
    '
    '機能説明  : 入力後の処理（全選択）
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtFromDate.Enter,                                       _
                 txtToDate.Enter

        Dim gensen As Windows.Forms.TextBox

        Try
            gensen = CType(sender, Windows.Forms.TextBox)

            With gensen
                ' Turning the IME off means typed digits go straight into the box without
                ' composition.
                .ImeMode = Windows.Forms.ImeMode.Off
                ' Captured before any edit so textBox_Leave can undo a failed conversion.
                sOldDate = .Text
                .SelectAll()
            End With

            gensen = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    '機能  　  : テキストボックス用入力処理
    '
    '返り値    : なし
    '
    '機能説明  : 入力後の処理（和暦変換）
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtFromDate.Leave,                                          _
                txtToDate.Leave

        Dim gensen As Windows.Forms.TextBox

        Try
            gensen = CType(sender, Windows.Forms.TextBox)

            With gensen
                ' An empty box is left empty, so clearing a box is kept as a blank date.
                If Len(.Text) > 0 Then
                    ' If ChangeJpDate returns an empty string, the check below puts back the text
                    ' from entry. For example, a box showing a valid date reverts to that date
                    ' after unreadable input.
                    .Text = ChangeJpDate(.Text)
                    If Len(.Text) <= 0 Then
                        .Text = sOldDate
                    End If
                End If
            End With

            gensen = Nothing
        Catch ex As Exception
        End Try

    End Sub


    '*********************************************************************************
    '機能  　  : テキストボックス用入力処理
    '
    '返り値    : なし
    '
    '機能説明  : クリック後の処理（全選択）
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtFromDate.Click,                                          _
                 txtToDate.Click

        Dim gensen As Windows.Forms.TextBox
        ' Static, so the name survives between calls and is shared by both boxes; it is never
        ' reset on Leave.
        Static sLastBoxName As String

        Try
            gensen = CType(sender, Windows.Forms.TextBox)

            With gensen
                ' The static sLastBoxName holds the name of the last box clicked. Only the first
                ' click into a box selects all its text, so later clicks in the same box can place
                ' the caret.
                If .Name <> sLastBoxName Then
                    sLastBoxName = .Name
                    .SelectAll()
                End If
            End With

            gensen = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    '機能      : テキストボックス用ダブルクリック処理
    '
    '返り値    : なし
    '
    '機能説明  : ダブルクリック後の処理
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtFromDate.DoubleClick,                                          _
                 txtToDate.DoubleClick

        Dim gensen As Windows.Forms.TextBox

        Try
            gensen = CType(sender, Windows.Forms.TextBox)

            With gensen
                ' Whatever SelectDate returns for the current text replaces the box content after
                ' formatting, with no IsDate2 check here; OK performs that check later.
                .Text = ConvertToDateFromNum(SelectDate(gensen.Text, 0, 0, 0, False), False, False, False)
            End With

            gensen = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    '機能      : テキストボックス用入力処理
    '
    '返り値    : なし
    '
    '機能説明  : キー入力後の処理
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
         Handles txtFromDate.KeyDown,                                          _
                 txtToDate.KeyDown

        ControlKeyDown(e, True)

    End Sub

    '*********************************************************************************
    '機能      : テキストボックス用入力処理
    '
    '返り値    : なし
    '
    '機能説明  : キー入力中の処理
    '
    '備考      : 
    '*********************************************************************************
    Private Sub textBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
         Handles txtFromDate.KeyPress,                                          _
                 txtToDate.KeyPress

        ' Marking Enter and Escape characters as handled stops the TextBox from processing them
        ' after ControlKeyDown has dealt with the key.
        Select Case e.KeyChar
            Case Chr(Windows.Forms.Keys.Enter), Chr(Windows.Forms.Keys.Escape)
                e.Handled = True
        End Select

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The stored value is the trimmed box text, not KessanDate's form, so a caller gets what
        ' the user saw or an empty string for an invalid date.
        If IsDate2(Trim(txtFromDate.Text)) = True Then
            FromDate = Trim(txtFromDate.Text)
        Else
            FromDate = ""
        End If
        If IsDate2(Trim(txtToDate.Text)) = True Then
            ToDate = Trim(txtToDate.Text)
        Else
            ToDate = ""
        End If
        ' Hiding instead of closing keeps the instance alive, so the caller can still read
        ' GetFromDate and GetToDate.
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' FromDate and ToDate keep whatever an earlier OK or setter left, so a caller cannot tell
        ' Cancel apart from an unchanged OK by these values alone.
        Me.Hide()
    End Sub
End Class
