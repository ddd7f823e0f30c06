''' <summary>
''' Shows a modal form for one customer in one of two view modes, chosen by the paper name, and
''' disposes of the form afterwards.
''' </summary>
Module mdlEtsurantaisyogai
    Public Sub MakeEtsuranTaisyogai(ByVal CustID As Long, ByVal PaperName As String)
        Dim frm As New frmEtsurantaisyogai

        Try
            With frm
                ' Only this exact title selects mode 0; any other name selects mode 1.
                If PaperName = "閲覧対象外法定書類（申請用）" Then
                    '閲覧対象外書類を作成
                    .SetViewMode = 0
                Else
                    '閲覧対象書類を作成
                    .SetViewMode = 1
                End If

                '顧客IDを設定
                .SetCustID = CustID

                'フォーム起動
                .StartPosition = FormStartPosition.CenterScreen
                ' Blocks until the dialog closes; an exception is shown below.
                .ShowDialog()
                If Not frm Is Nothing Then
                    .Dispose()
                End If
            End With
        Catch ex As Exception
            ' Handles exceptions raised before the normal dispose is reached.
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Module
