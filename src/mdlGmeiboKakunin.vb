''' <summary>
''' Describes the six columns of the confirmation roster grid and opens that grid's form.
''' GmeiboKakuninColCode gives each column a code and GmeiboKakuninColWidth a width. The two lookup
''' functions map a code to its header text and to its width. MakeGmeiboKakunin passes the codes in
''' display order to the form through GetColCode and then shows the form modally.
''' </summary>
Module mdlGmeiboKakunin

    Enum GmeiboKakuninColCode As Integer
        ColName = 0
        ColSaiyo = 1
        ColKanriShikaku_Start = 2
        ColKanriShikaku_End = 3
        ColKanriKoshu_Start = 4
        ColKanriKoshu_End = 5
    End Enum

    ''' <summary>
    ''' The enum values are the widths themselves, not indexes. They are read through
    ''' GetGmeiboKakuninColWidth.
    ''' </summary>
    Enum GmeiboKakuninColWidth As Integer
        ColNameWidth = 150
        ColSaiyoWidth = 150
        ColKanriShikaku_StartWidth = 120
        ColKanriShikaku_EndWidth = 120
        ColKanriKoshu_StartWidth = 120
        ColKanriKoshu_EndWidth = 120
    End Enum

    ''' <summary>
    ''' Shows the confirmation roster modally for one customer with PaperName as its title. Any
    ''' exception is shown to the user and not rethrown, so callers get no signal of failure.
    ''' </summary>
    Public Sub MakeGmeiboKakunin(ByVal CustID As Long, ByVal PaperName As String)

        Try
            Dim frmGmeiboKakunin As New frmGmeiboKakunin

            ' A VB array bound is the upper index, so arColCode has seven slots. Only slots 0 to 5
            ' are filled, slot 6 stays 0, and ColCount 6 is passed as the count.
            Dim ColCount As Integer = 6
            Dim arColCode(ColCount) As Integer
            arColCode(0) = GmeiboKakuninColCode.ColName
            arColCode(1) = GmeiboKakuninColCode.ColSaiyo
            arColCode(2) = GmeiboKakuninColCode.ColKanriShikaku_Start
            arColCode(3) = GmeiboKakuninColCode.ColKanriShikaku_End
            arColCode(4) = GmeiboKakuninColCode.ColKanriKoshu_Start
            arColCode(5) = GmeiboKakuninColCode.ColKanriKoshu_End

            With frmGmeiboKakunin

                .Text = PaperName

                .SetCustID = CustID

                .GetColCode(arColCode, ColCount)

                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()

                ' ShowDialog does not dispose the form when it closes, so it is disposed here. An
                ' exception raised during the dialog skips this line and goes to the message box.
                If Not frmGmeiboKakunin Is Nothing Then .Dispose()
            End With


        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the header text for a column code, with CRLF splitting long headers over several
    ''' lines. An unknown code returns an empty string.
    ''' </summary>
    Public Function GetGmeiboKakuninColName(ByVal ColCode As Integer) As String
        Dim strColName As String = ""
        Try
            Select Case ColCode
                Case GmeiboKakuninColCode.ColName
                    strColName = "氏名"
                Case GmeiboKakuninColCode.ColSaiyo
                    strColName = "社会保険証の" & Chr(13) & Chr(10) & _
                                "資格取得日又は" & Chr(13) & Chr(10) & _
                                "雇用開始年月日"
                Case GmeiboKakuninColCode.ColKanriShikaku_Start
                    strColName = "資格者証有効期間(自)"
                Case GmeiboKakuninColCode.ColKanriShikaku_End
                    strColName = "資格者証有効期間(至)"
                Case GmeiboKakuninColCode.ColKanriKoshu_Start
                    strColName = "講習修了証有効期間(自)"
                Case GmeiboKakuninColCode.ColKanriKoshu_End
                    strColName = "講習修了証有効期間(至)"
            End Select

            Return strColName

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the width for a column code, or 0 for an unknown code.
    ''' </summary>
    Public Function GetGmeiboKakuninColWidth(ByVal ColCode As Integer) As Integer
        Dim intColWidth As Integer = 0
        Try
            Select Case ColCode
                Case GmeiboKakuninColCode.ColName
                    intColWidth = GmeiboKakuninColWidth.ColNameWidth
                Case GmeiboKakuninColCode.ColSaiyo
                    intColWidth = GmeiboKakuninColWidth.ColSaiyoWidth
                Case GmeiboKakuninColCode.ColKanriShikaku_Start
                    intColWidth = GmeiboKakuninColWidth.ColKanriShikaku_StartWidth
                Case GmeiboKakuninColCode.ColKanriShikaku_End
                    intColWidth = GmeiboKakuninColWidth.ColKanriShikaku_EndWidth
                Case GmeiboKakuninColCode.ColKanriKoshu_Start
                    intColWidth = GmeiboKakuninColWidth.ColKanriKoshu_StartWidth
                Case GmeiboKakuninColCode.ColKanriKoshu_End
                    intColWidth = GmeiboKakuninColWidth.ColKanriKoshu_EndWidth
            End Select

            Return intColWidth

        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
