' Saves the form's data and drives the txtReceptDate box and the cboPrtReceptDate combo box.
' SaveData calls SaveBetsutojiHyoshiData and shows a warning if it fails. Only when the save
' succeeds does it clear bEdit and call SaveRegFlag. The date box's handlers normalize typed dates
' and restore the previous value when needed. Both controls refresh lblPrtReceptDate through
' SetInputSubmitExample, using the date text and the combo box's selected index.
Option Explicit On

Imports ADODB
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Partial Public Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when saving fails; in that case bEdit stays True and SaveRegFlag is not
    ''' called.
    ''' </summary>
    Private Function SaveData() As Boolean
        SaveData = True

        If SaveBetsutojiHyoshiData() = False Then
            MessageBox.Show("データを保存できませんでした。" & ChrW(12288), _
                    "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If
        If SaveData = True Then
            bEdit = False
            Call SaveRegFlag()
        End If
    End Function

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    ''' <summary>
    ''' Holds the name of the last text box clicked, so only the first click after moving to a
    ''' different box selects all its text; later clicks in the same box place the caret normally.
    ''' </summary>
    Private sTxtPrevClick As String
    Private Sub txtReceptDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceptDate.Click
        Try
            Dim w As TextBox = CType(sender, TextBox)
            With w
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtReceptDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceptDate.DoubleClick
        Try
            With txtReceptDate
                ' The text returned by SelectDate replaces the box's contents, then the preview
                ' label is rebuilt from the new text.
                .Text = SelectDate(txtReceptDate.Text, 0, 0, 0, False)
                Call SetInputSubmitExample(lblPrtReceptDate, txtReceptDate.Text, cboPrtReceptDate.SelectedIndex)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtReceptDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceptDate.Enter
        Try
            Dim w As TextBox = CType(sender, TextBox)
            With w
                .ImeMode = ImeMode.Off
                ' Saved here so the Leave handler can put it back if conversion fails.
                sOldDate = .Text
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtReceptDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReceptDate.KeyDown
        ControlKeyDown(e, True)
    End Sub

    Private Sub txtReceptDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceptDate.KeyPress
        ' Enter and Escape are marked handled so the text box does not process them as typed
        ' characters.
        If e.KeyChar = vbCr Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtReceptDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceptDate.Leave
        Try
            With txtReceptDate
                ' An empty box stays empty and skips the preview refresh.
                If Len(.Text) <= 0 Then Exit Sub

                .Text = ChangeJpDate(.Text)
                ' If ChangeJpDate returns an empty string, the text from when the box was entered
                ' is restored. For example, if the box held X on entry and the user typed
                ' something that does not convert, the box shows X again.
                If Len(.Text) <= 0 Then .Text = sOldDate
                Call SetInputSubmitExample(lblPrtReceptDate, txtReceptDate.Text, cboPrtReceptDate.SelectedIndex)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtReceptDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceptDate.TextChanged
        Try
            ' Changes made while bLoad is True (during loading) are not counted as user edits.
            If bLoad = False Then bEdit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPrtReceptDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtReceptDate.KeyDown
        Try
            ControlKeyDown(e, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPrtReceptDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrtReceptDate.KeyPress
        Try
            If e.KeyChar = vbCr Or e.KeyChar = Chr(27) Then
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPrtReceptDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtReceptDate.SelectedIndexChanged
        Try
            Call SetInputSubmitExample(lblPrtReceptDate, txtReceptDate.Text, cboPrtReceptDate.SelectedIndex)
            ' The label is refreshed first, then the combo box itself is passed to
            ' SavePrtSubmitDate.
            Call SavePrtSubmitDate(cboPrtReceptDate)
        Catch ex As Exception
        End Try
    End Sub
End Class
