' Creates the form for one customer, changes its layout according to PrefCode, then shows it
' modally and disposes it. For code 12, several fields are hidden and the remaining controls are
' moved up. Each new position is computed from a control placed just before it, so these
' assignments must stay in order. Code 23 keeps the layout as designed. The title, customer ID and
' prefecture code are set only after the layout step and before ShowDialog.
Option Strict Off
Option Explicit On

Module mdlKeishinTeishutsuhyo

	''' <summary>
	''' Only PrefCode 12 and 23 open the form. Any other code returns without showing it, and
	''' exceptions are shown in a message box.
	''' </summary>
	Public Sub MakeKeishinTeishutsuhyo(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)
        Try
            Dim frm As frmKeishinTeishutsuhyo

            frm = New frmKeishinTeishutsuhyo()
            With frm
                Select Case PrefCode
                    Case 12
                        With frm
                            .lblApfName.Visible = False
                            .txtApfName.Visible = False
                            .lblPost.Visible = False
                            .cboPost.Visible = False
                            ' Moves the minimum-code controls into the slots of the hidden
                            ' applicant-name controls; the review date then sits 40 below them and
                            ' the class panel 40 below that.
                            .lblMinCode.Top = .lblApfName.Top
                            .cboMinCode.Top = .txtApfName.Top
                            .pnlPermit.Visible = False
                            .lblPmtNo.Top = .lblMinCode.Top
                            ' The permit label is placed 15 right of the hidden permit panel's
                            ' left edge, and the text box 22 further right.
                            .lblPmtNo.Left = .pnlPermit.Left + 15
                            .txtPmtNo.Top = .cboMinCode.Top
                            .txtPmtNo.Left = .lblPmtNo.Left + 22

                            .lblAddress.Visible = False
                            .txtAddress.Visible = False
                            .lblReviewDate.Top = .lblMinCode.Top + 40
                            .txtReviewDate.Top = .cboMinCode.Top + 40
                            .pnlShinseiKubun.Top = .lblReviewDate.Top + 40

                            ' The gaps are 20 above the button, 5 above the trade panel and 20
                            ' above the last panel, and the sheet height is that panel's bottom
                            ' plus 25, so the sheet ends just past it.
                            .btnGyoshuSansho.Top = .pnlShinseiKubun.Bottom + 20
                            .pnlTaishoGyoshu.Top = .btnGyoshuSansho.Bottom + 5
                            .pnlTsumiageUmu.Top = .pnlTaishoGyoshu.Bottom + 20

                            .pnlSheet.Height = .pnlTsumiageUmu.Bottom + 25

                        End With

                    Case 23
                        With frm
                        End With

                    Case Else
                        ' Returns before the title is set or the form is shown.
                        Exit Sub
                End Select

                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = PrefCode

                .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                .ShowDialog()
                If Not frm Is Nothing Then
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here after the dialog returns.
                    .Dispose()
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
