''' <summary>
''' Defines the ten columns of the roster grid that frmJitsumuMeibo saves and loads, and opens that
''' form. JitumuMeiboColCode numbers the columns 0 to 9. It is also the set of values that the
''' form's save and load code matches each column Name against. JitumuMeiboColWidth holds each
''' column's width. MakeJitumuMeibo passes the codes in enum order to the form before showing it,
''' and the two lookups turn a code into header text or a width.
''' </summary>
Module mdlJitsumuMeibo

    ''' <summary>
    ''' Changing a value here changes which grid column the save and load Select Case blocks map to
    ''' each database field.
    ''' </summary>
    Enum JitumuMeiboColCode As Integer
        ColName = 0
        ColBirthday = 1
        ColGyoshu = 2
        ColKubun = 3
        ColSchool_Shikaku = 4
        ColKinmu = 5
        ColZaiseki_Start = 6
        ColZaiseki_End = 7
        ColZaiseki_Month = 8
        ColJitsumu_Month = 9
    End Enum

    ''' <summary>
    ''' The values are widths used directly by GetJitumuMeiboColWidth, not indexes.
    ''' </summary>
    Enum JitumuMeiboColWidth As Integer
        ColNameWidth = 120
        ColBirthdayWidth = 90
        ColGyoshuWidth = 45
        ColKubunWidth = 45
        ColSchool_ShikakuWidth = 200
        ColKinmuWidth = 180
        ColZaiseki_StartWidth = 90
        ColZaiseki_EndWidth = 90
        ColZaiseki_MonthWidth = 55
        ColJitsumu_MonthWidth = 55
    End Enum

    ''' <summary>
    ''' Opens the roster form modally for one customer. Exceptions are shown to the user in a message box.
    ''' </summary>
    Public Sub MakeJitumuMeibo(ByVal CustID As Long, ByVal PaperName As String)

        Try
            Dim frmJitsumuMeibo As New frmJitsumuMeibo

            ' arColCode has eleven slots because the bound is the upper index. Slots 0 to 9 are
            ' filled, slot 10 stays 0, and ColCount 10 is passed as the count.
            Dim ColCount As Integer = 10
            Dim arColCode(ColCount) As Integer
            arColCode(0) = JitumuMeiboColCode.ColName
            arColCode(1) = JitumuMeiboColCode.ColBirthday
            arColCode(2) = JitumuMeiboColCode.ColGyoshu
            arColCode(3) = JitumuMeiboColCode.ColKubun
            arColCode(4) = JitumuMeiboColCode.ColSchool_Shikaku
            arColCode(5) = JitumuMeiboColCode.ColKinmu
            arColCode(6) = JitumuMeiboColCode.ColZaiseki_Start
            arColCode(7) = JitumuMeiboColCode.ColZaiseki_End
            arColCode(8) = JitumuMeiboColCode.ColZaiseki_Month
            arColCode(9) = JitumuMeiboColCode.ColJitsumu_Month

            With frmJitsumuMeibo

                .Text = PaperName

                .SetCustID = CustID
                ' Unlike MakeGmeiboKakunin, this form is also given SetPrefCode before the column
                ' codes.
                .SetPrefCode = 45

                .GetColCode(arColCode, ColCount)

                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()

                ' The modal form is not disposed on close, so it is disposed here. An exception
                ' during the dialog skips this line and goes to the message box.
                If Not frmJitsumuMeibo Is Nothing Then .Dispose()
            End With


        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the header text for a column code, using CRLF to stack long headers over several
    ''' lines. An unknown code returns an empty string.
    ''' </summary>
    Public Function GetJitumuMeiboColName(ByVal ColCode As Integer) As String
        Dim strColName As String = ""
        Try
            Select Case ColCode
                Case JitumuMeiboColCode.ColName
                    strColName = "氏名"
                Case JitumuMeiboColCode.ColBirthday
                    strColName = "生年月日"
                Case JitumuMeiboColCode.ColGyoshu
                    strColName = "業種"
                Case JitumuMeiboColCode.ColKubun
                    strColName = "区分"
                Case JitumuMeiboColCode.ColSchool_Shikaku
                    strColName = "学校名及び学科名又は" & Chr(13) & Chr(10) & _
                                "資格・免許の名称"
                Case JitumuMeiboColCode.ColKinmu
                    strColName = "勤務先"
                Case JitumuMeiboColCode.ColZaiseki_Start
                    strColName = "在籍期間(自)"
                Case JitumuMeiboColCode.ColZaiseki_End
                    strColName = "在籍期間(至)"
                Case JitumuMeiboColCode.ColZaiseki_Month
                    strColName = "(ヵ月)"
                Case JitumuMeiboColCode.ColJitsumu_Month
                    strColName = "実務" & Chr(13) & Chr(10) & _
                                "経験" & Chr(13) & Chr(10) & _
                                "月数"
            End Select

            Return strColName

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the width for a column code, or 0 for a code not listed.
    ''' </summary>
    Public Function GetJitumuMeiboColWidth(ByVal ColCode As Integer) As Integer
        Dim intColWidth As Integer = 0
        Try
            Select Case ColCode
                Case JitumuMeiboColCode.ColName
                    intColWidth = JitumuMeiboColWidth.ColNameWidth
                Case JitumuMeiboColCode.ColBirthday
                    intColWidth = JitumuMeiboColWidth.ColBirthdayWidth
                Case JitumuMeiboColCode.ColGyoshu
                    intColWidth = JitumuMeiboColWidth.ColGyoshuWidth
                Case JitumuMeiboColCode.ColKubun
                    intColWidth = JitumuMeiboColWidth.ColKubunWidth
                Case JitumuMeiboColCode.ColSchool_Shikaku
                    intColWidth = JitumuMeiboColWidth.ColSchool_ShikakuWidth
                Case JitumuMeiboColCode.ColKinmu
                    intColWidth = JitumuMeiboColWidth.ColKinmuWidth
                Case JitumuMeiboColCode.ColZaiseki_Start
                    intColWidth = JitumuMeiboColWidth.ColZaiseki_StartWidth
                Case JitumuMeiboColCode.ColZaiseki_End
                    intColWidth = JitumuMeiboColWidth.ColZaiseki_EndWidth
                Case JitumuMeiboColCode.ColZaiseki_Month
                    intColWidth = JitumuMeiboColWidth.ColZaiseki_MonthWidth
                Case JitumuMeiboColCode.ColJitsumu_Month
                    intColWidth = JitumuMeiboColWidth.ColJitsumu_MonthWidth
            End Select

            Return intColWidth

        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
