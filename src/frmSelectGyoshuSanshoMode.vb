''' <summary>
''' Asks how to bring in the application destination and trade data, and records the choice in
''' SelectedMode for the caller to read through GetSelectedMode after ShowDialog returns. The
''' replace and add buttons each confirm with OK/Cancel first; a Cancel there leaves the dialog open
''' with the mode unchanged.
''' </summary>
Public Class frmSelectGyoshuSanshoMode

    ''' <summary>
    ''' 0 means cancelled or closed, 1 means replace the entered data, 2 means add a page; closing
    ''' from the title bar keeps the 0 set in Load.
    ''' </summary>
    Private SelectedMode As Integer

    Public ReadOnly Property GetSelectedMode() As Integer
        Get
            Return SelectedMode
        End Get
    End Property
    Private Sub frmSelectGyoshuSanshoMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every Load so a reused instance never reports an earlier choice.
        SelectedMode = 0
    End Sub


    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If MessageBox.Show("入力済みのデータを削除して会社情報の申請先・許可業種のデータを読み込みますか？　", "許可業種参照", _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK _
                           Then Exit Sub
        ' Set only after the user confirms with OK.
        SelectedMode = 1
        ' Close ends ShowDialog; a modal form is only hidden, not disposed, so the caller can still
        ' read GetSelectedMode (Hide would leave the owner disabled under Mono).
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If MessageBox.Show("ページを追加して会社情報の申請先・許可業種のデータを参照しますか？　" & System.Environment.NewLine & System.Environment.NewLine & _
                           "※参照後は追加したページが表示されます。", "許可業種参照", _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK _
                           Then Exit Sub
        SelectedMode = 2
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SelectedMode = 0
        Me.Close()
    End Sub

End Class
