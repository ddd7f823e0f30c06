''' <summary>
''' Dialog that turns the user's choice of print order into a mode number and then closes, so the
''' caller can read that number through GetSelectedMode afterwards.
''' </summary>
Public Class frmSelectPrintModeNagasaki

    ''' <summary>
    ''' Reset to 0 on load, so it stays 0 when the form closes without either button being pressed.
    ''' </summary>
    Private SelectedMode As Integer
    Public ReadOnly Property GetSelectedMode() As Integer
        Get
            Return SelectedMode
        End Get
    End Property

    Private Sub frmSelectPrintModeNagasaki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 初期化
        SelectedMode = 0
    End Sub

    Private Sub btnInputOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputOrder.Click

        ' A ticked checkbox gives 1 or 2, and a clear one gives 3 or 4; the input-order button
        ' always yields an odd mode.
        If chkGyoshuSort.Checked = True Then
            SelectedMode = 1    ' 業種別入力順
        Else
            SelectedMode = 3    ' 入力順
        End If

        ' Closing ends the dialog but keeps GetSelectedMode readable (a modal form is not disposed).
        Me.Close()
    End Sub

    Private Sub btnKeirekiOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeirekiOrder.Click

        ' Mirrors the input-order button, yielding the even mode of each pair.
        If chkGyoshuSort.Checked = True Then
            SelectedMode = 2    ' 業種別経歴順
        Else
            SelectedMode = 4    ' 経歴順
        End If

        Me.Close()
    End Sub
End Class
