Option Strict Off
Option Explicit On
Module mdlTeiseiTodokedesho

    ''' <summary>
    ''' The three widths add up to 705 (220 + 105 + 380), and each is reached only through
    ''' GetTodokedeJikoColWidth.
    ''' </summary>
    Public Enum TodokedeJikoColWidth
        ColTodokedeJikoWidth = 220
        ColYoshikiNumWidth = 105
        ColTeiseiNaiyoWidth = 380
    End Enum

    Public Enum TodokedeJikoColCode
        ColTodokedeJiko = 0
        ColYoshikiNum
        ColTeiseiNaiyo
    End Enum

    ''' <summary>
    ''' Opens the correction-notice dialog modally for one customer. Exceptions are shown to the
    ''' user in a message box.
    ''' </summary>
    Public Sub MakeTeiseiTodokedesho(ByVal CustID As Long, ByVal PaperName As String)

        Try

            Dim frmTeiseiTodokede As New frmTeiseiTodokede_Garvitra
            Dim ColNumMax As Integer
            Dim ColNum() As Integer


            ' ColNumMax is the ReDim upper bound and is passed with the array to GetColCode; slots
            ' 0 to 2 receive the codes in enum order.
            ColNumMax = 3
            ReDim ColNum(ColNumMax)
            ColNum(0) = TodokedeJikoColCode.ColTodokedeJiko
            ColNum(1) = TodokedeJikoColCode.ColYoshikiNum
            ColNum(2) = TodokedeJikoColCode.ColTeiseiNaiyo

            With frmTeiseiTodokede

                .Text = PaperName
                ' Name is overwritten with a fixed string after construction, so any code that
                ' finds this form by Name sees this value.
                .Name = "frmTeiseiTodokedesho"
                .SetCustID = CustID
                ' SetPrefCode gets a fixed value rather than one from the caller, so every dialog
                ' opened through this method gets the same code.
                .SetPrefCode = 27
                Call .GetColCode(ColNum, ColNumMax)
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the user closes the form; a modal form is not disposed
                ' on close, hence the Dispose that follows.
                .ShowDialog()
                If Not frmTeiseiTodokede Is Nothing Then
                    .Dispose()
                End If

            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Codes 0 to 2 return their header text; any other code, or an exception, returns an empty
    ''' string.
    ''' </summary>
    Public Function GetTodokedeJikoColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String
            ColName = ""

            Select Case ColCode
                Case TodokedeJikoColCode.ColTodokedeJiko
                    ColName = "届出事項"
                Case TodokedeJikoColCode.ColYoshikiNum
                    ColName = "様式番号"
                Case TodokedeJikoColCode.ColTeiseiNaiyo
                    ColName = "訂　正　の　内　容"
            End Select


            GetTodokedeJikoColName = ColName
        Catch ex As Exception
            GetTodokedeJikoColName = ""
        End Try
    End Function

    ''' <summary>
    ''' Code 2 gives 380, the widest column. An unmatched code or an exception gives 0.
    ''' </summary>
    Public Function GetTodokedeJikoColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer
            ColWidth = 0

            Select Case ColCode
                Case TodokedeJikoColCode.ColTodokedeJiko
                    ColWidth = TodokedeJikoColWidth.ColTodokedeJikoWidth
                Case TodokedeJikoColCode.ColYoshikiNum
                    ColWidth = TodokedeJikoColWidth.ColYoshikiNumWidth
                Case TodokedeJikoColCode.ColTeiseiNaiyo
                    ColWidth = TodokedeJikoColWidth.ColTeiseiNaiyoWidth
            End Select

            GetTodokedeJikoColWidth = ColWidth
        Catch ex As Exception
            GetTodokedeJikoColWidth = 0
        End Try
    End Function

End Module
