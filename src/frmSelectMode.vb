''' <summary>
''' Two-button dialog that returns one of two mode numbers. The caller sets them through Mode1 and
''' Mode2 before showing the dialog, then reads GetSelectedMode after ShowDialog.
''' </summary>
Public Class frmSelectMode
    Dim SelectedMode As Integer
    Dim iMode1 As Integer
    Dim iMode2 As Integer

    Public ReadOnly Property GetSelectedMode As Integer
        Get
            Return SelectedMode
        End Get
    End Property

    Public WriteOnly Property Mode1 As Integer
        Set(value As Integer)
            iMode1 = value
        End Set
    End Property

    Public WriteOnly Property Mode2 As Integer
        Set(value As Integer)
            iMode2 = value
        End Set
    End Property

    Private Sub frmSelectMode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The value is reset on load, so closing without pressing a button reports 0.
        SelectedMode = 0
    End Sub

    Private Sub btnMode1_Click(sender As Object, e As EventArgs) Handles btnMode1.Click
        SelectedMode = iMode1
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnMode2_Click(sender As Object, e As EventArgs) Handles btnMode2.Click
        SelectedMode = iMode2
        DialogResult = DialogResult.OK
    End Sub
End Class
