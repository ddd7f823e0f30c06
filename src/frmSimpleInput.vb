''' <summary>
''' Collects one line of text from the user. OK stays disabled while the box is empty; pressing OK
''' stores the trimmed text and hides the form, and the caller then reads the text through
''' GetInputText.
''' </summary>
Public Class frmSimpleInput
    ''' <summary>
    ''' Only the OK handler assigns this, so Cancel leaves the earlier value in place.
    ''' </summary>
    Dim InputText As String

    Public ReadOnly Property GetInputText As String
        Get
            Return Me.InputText
        End Get
    End Property

    Private Sub frmSimpleInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnOK.Enabled = Len(Me.txtInputText.Text) > 0
    End Sub

    Private Sub txtInputText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInputText.TextChanged
        If Len(Me.txtInputText.Text) > 0 Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Text of only spaces still enables OK, so after trimming it yields an empty string.
        Me.InputText = Trim(Me.txtInputText.Text)
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

End Class
