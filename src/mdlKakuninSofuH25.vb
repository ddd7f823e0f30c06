''' <summary>
''' Opens the modal confirmation-document cover form for one customer and one prefecture code, after
''' reshaping its designer layout for that code. The single routine edits the form's check-box
''' captions, visibility and positions, then passes the caption, customer ID and prefecture code to
''' the form through its Set properties and shows it modally. The form instance is created and
''' disposed within the same call, and the module keeps no fields of its own.
''' </summary>
Module mdlKakuninSofuH25

    ''' <summary>
    ''' 確認資料送付状（書類名一覧）作成
    ''' </summary>
    ''' <param name="CustID">専任技術者が所属する会社CustID</param>
    ''' <param name="PrefCode">都道府県コード</param>
    ''' <param name="PaperName">書類名</param>
    ''' <remarks></remarks>
    Public Sub MakeKakuninSofuH25(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)

        ' Only prefecture codes 103 and 109 get a form; any other code returns before a form is
        ' shown. Any exception is shown in a message box and the form is disposed; the caller still
        ' gets no error.
        Dim cls As frmKakuninSofuH25 = Nothing
        Try
            ' A new instance is created on every call, so each relative shift below starts from
            ' the designer position and is applied exactly once.
            cls = New frmKakuninSofuH25
            Select Case PrefCode
                Case 103
                    '健康保険証
                    cls.chkSekininshaHoken.Text = "健康保険証被保険者証"
                    cls.lblSekininshaBirthday.Left = cls.lblSekininshaBirthday.Left - 20
                    cls.txtSekininshaBirthday.Left = cls.txtSekininshaBirthday.Left - 20
                    cls.lblSekininshaSei.Left = cls.lblSekininshaSei.Left - 20
                    cls.lblSekininshaJuminhyoOr.Left = cls.lblSekininshaJuminhyoOr.Left - 20
                    cls.txtSekininshaJuminhyoOr.Left = cls.txtSekininshaJuminhyoOr.Left - 20
                    cls.lblSekininshaHokenOr.Left = cls.lblSekininshaHokenOr.Left - 20
                    cls.txtSekininshaHokenOr.Left = cls.txtSekininshaHokenOr.Left - 20
                    cls.lblSekininshaTokiOr.Left = cls.lblSekininshaTokiOr.Left - 20
                    cls.txtSekininshaTokiOr.Left = cls.txtSekininshaTokiOr.Left - 20
                    cls.lblSekininshaKyokaOr.Left = cls.lblSekininshaKyokaOr.Left - 20
                    cls.txtSekininshaKyokaOr.Left = cls.txtSekininshaKyokaOr.Left - 20

                    ' 所属の使用人（監査）１
                    cls.chkShiyoninHoken.Text = "健康保険証被保険者証"
                    ' The employee block follows the same pattern but has only the resident-record
                    ' and insurance alternatives, so fewer controls move than in the block above.
                    cls.lblShiyoninBirthday.Left = cls.lblShiyoninBirthday.Left - 20
                    cls.txtShiyoninBirthday.Left = cls.txtShiyoninBirthday.Left - 20
                    cls.lblShiyoninSei.Left = cls.lblShiyoninSei.Left - 20
                    cls.lblShiyoninJuminhyoOr.Left = cls.lblShiyoninJuminhyoOr.Left - 20
                    cls.txtShiyoninJuminhyoOr.Left = cls.txtShiyoninJuminhyoOr.Left - 20
                    cls.lblShiyoninHokenOr.Left = cls.lblShiyoninHokenOr.Left - 20
                    cls.txtShiyoninHokenOr.Left = cls.txtShiyoninHokenOr.Left - 20

                    '増設画面
                    ' 専任技術者1
                    cls.chkSenninHoken0.Text = "健康保険証被保険者証"
                    cls.lblSenninBirthday0.Left = cls.lblSenninBirthday0.Left - 20
                    cls.txtSenninBirthday0.Left = cls.txtSenninBirthday0.Left - 20
                    cls.lblSenninSei0.Left = cls.lblSenninSei0.Left - 20
                    cls.lblSenninJuminhyoOr0.Left = cls.lblSenninJuminhyoOr0.Left - 20
                    cls.txtSenninJuminhyoOr0.Left = cls.txtSenninJuminhyoOr0.Left - 20
                    cls.lblSenninHokenOr0.Left = cls.lblSenninHokenOr0.Left - 20
                    cls.txtSenninHokenOr0.Left = cls.txtSenninHokenOr0.Left - 20

                    '専任技術者1実務経験
                    cls.chkSenninKeiken0_0.Text = "許可通知書"
                    cls.chkSenninKeiken0_1.Text = "契約書等"
                    cls.chkSenninKeiken0_2.Visible = False

                    ' 専任技術者1
                    cls.chkSenninHoken1.Text = "健康保険証被保険者証"
                    cls.lblSenninBirthday1.Left = cls.lblSenninBirthday1.Left - 20
                    cls.txtSenninBirthday1.Left = cls.txtSenninBirthday1.Left - 20
                    cls.lblSenninSei1.Left = cls.lblSenninSei1.Left - 20
                    cls.lblSenninJuminhyoOr1.Left = cls.lblSenninJuminhyoOr1.Left - 20
                    cls.txtSenninJuminhyoOr1.Left = cls.txtSenninJuminhyoOr1.Left - 20
                    cls.lblSenninHokenOr1.Left = cls.lblSenninHokenOr1.Left - 20
                    cls.txtSenninHokenOr1.Left = cls.txtSenninHokenOr1.Left - 20

                    '専任技術者1実務経験
                    cls.chkSenninKeiken1_0.Text = "許可通知書"
                    cls.chkSenninKeiken1_1.Text = "契約書等"
                    cls.chkSenninKeiken1_2.Visible = False

                    ' 専任技術者2
                    cls.chkSenninHoken2.Text = "健康保険証被保険者証"
                    cls.lblSenninBirthday2.Left = cls.lblSenninBirthday2.Left - 20
                    cls.txtSenninBirthday2.Left = cls.txtSenninBirthday2.Left - 20
                    cls.lblSenninSei2.Left = cls.lblSenninSei2.Left - 20
                    cls.lblSenninJuminhyoOr2.Left = cls.lblSenninJuminhyoOr2.Left - 20
                    cls.txtSenninJuminhyoOr2.Left = cls.txtSenninJuminhyoOr2.Left - 20
                    cls.lblSenninHokenOr2.Left = cls.lblSenninHokenOr2.Left - 20
                    cls.txtSenninHokenOr2.Left = cls.txtSenninHokenOr2.Left - 20

                    cls.chkSenninKeiken2_0.Text = "許可通知書"
                    cls.chkSenninKeiken2_1.Text = "契約書等"
                    cls.chkSenninKeiken2_2.Visible = False

                    ' Hiding the panel with suffix 3 limits code 103 to the three technician
                    ' blocks adjusted above.
                    cls.pnlSennin3.Visible = False
                Case 109
                    '責任者
                    cls.chkSekininshaToki.Text = "登記簿謄本等"
                    ' 所属の使用人（監査）１
                    cls.lblShiyonin.Text = "令第３条の使用人"
                    cls.lblShiyoninJokin.Text = "常勤性の確認資料"
                    ' ChrW(&H3000) is the full-width ideographic space, so the caption keeps
                    ' full-width spacing on both sides of 又は.
                    cls.chkShiyoninIninjo.Text = "委任状" & ChrW(&H3000) & "又は" & ChrW(&H3000) & "辞令の写し"
                    ' Moves this label up 15 units from its designer Top, so a Top of 120 becomes
                    ' 105.
                    cls.lblShiyoninJokin.Top = cls.lblShiyoninJokin.Top - 15
                    cls.lblOfficeDocument.Text = "営業所の存在・所有関係"
                    cls.chkOfficeDocChintai.Text = "賃貸契約書の写し"
                    cls.chkOfficeDocMap.Text = "所在地図"
                Case Else
                    Exit Sub
            End Select

            Dim ufrm As frmKakuninSofuH25 = cls
            ' Caption and IDs are set before ShowDialog because ShowDialog blocks until the user
            ' closes the form.
            ufrm.Text = PaperName
            ufrm.SetCustID = CustID '顧客ID
            ufrm.SetPrefCode = PrefCode
            ufrm.StartPosition = FormStartPosition.CenterScreen
            ufrm.ShowDialog()
            If cls IsNot Nothing Then
                ' A form shown with ShowDialog is not disposed automatically when closed, so it is
                ' disposed here once the dialog returns.
                ufrm.Dispose()
            End If

            ufrm = Nothing
        Catch ex As Exception
            If cls IsNot Nothing Then
                ' Disposes whatever form was created before the failure; cls is still Nothing only
                ' when the constructor itself threw.
                cls.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Module
