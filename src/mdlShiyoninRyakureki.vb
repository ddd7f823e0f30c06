''' <summary>
''' Holds the column layout for the career grid of the 使用人略歴書 form and opens that form.
''' MakeShiyoninRyakureki hands the list of column codes to the form through GetColCode.
''' GetShiyoninRyakurekiColName and GetShiyoninRyakurekiColWidth then map each code to its header
''' text and width. The two day-flag columns get an empty header and a fixed width of 20.
''' </summary>
Module mdlShiyoninRyakureki
#Region " 定数定義 "

    ''' <summary>
    ''' Widths returned by GetShiyoninRyakurekiColWidth for the seven columns that have headers.
    ''' </summary>
    Enum ShiyoRyakurekiColWidth
        ColFromDateWidth = 95
        ColToDateWidth = 95
        ColOfficeWidth = 150
        ColPostWidth = 80
        ColSyuruiNoWidth = 130
        ColTotalYearWidth = 100
        ColTotalMonthWidth = 100
    End Enum

    ''' <summary>
    ''' Codes run from 0 to 8 in grid order; the last two match the day flags stored with each date.
    ''' </summary>
    Enum ShiyoRyakurekiColCode
        ColFromDate = 0
        ColToDate
        ColOffice
        ColPost
        ColSyuruiNo
        ColTotalYear
        ColTotalMonth
        ColFromDateNoDayFlag
        ColToDateNoDayFlag
    End Enum

    ' 並び方１（入力順）
    Public Const GYOSHU_INPUT_ORDER As Integer = 1
    ' 並び方２（職歴順）
    Public Const GYOSHU_KEIREKI_ORDER As Integer = 2
    ' 並び方３（入力順）
    Public Const INPUT_ORDER As Integer = 3
    ' 並び方４（職歴順）
    Public Const KEIREKI_ORDER As Integer = 4

#End Region

    ''' <summary>
    ''' 使用人略歴書の画面を表示する
    ''' </summary>
    Public Sub MakeShiyoninRyakureki(ByVal CustID As Long, ByVal PaperName As String)
        Dim ColCode() As Integer
        Dim ColCount As Integer
        Dim frm As frmShiyoninRyakureki

        ' Any failure while building or showing the form is shown to the user in a message box.
        Try
            frm = New frmShiyoninRyakureki
            ' ReDim ColCode(9) allocates ten elements, 0 to 9. Codes fill 0 to 8, and ColCount = 9
            ' is passed along as the number of columns.
            ColCount = 9
            ReDim ColCode(ColCount)
            ColCode(0) = ShiyoRyakurekiColCode.ColFromDate
            ColCode(1) = ShiyoRyakurekiColCode.ColToDate
            ColCode(2) = ShiyoRyakurekiColCode.ColOffice
            ColCode(3) = ShiyoRyakurekiColCode.ColPost
            ColCode(4) = ShiyoRyakurekiColCode.ColSyuruiNo
            ColCode(5) = ShiyoRyakurekiColCode.ColTotalYear
            ColCode(6) = ShiyoRyakurekiColCode.ColTotalMonth
            ColCode(7) = ShiyoRyakurekiColCode.ColFromDateNoDayFlag
            ColCode(8) = ShiyoRyakurekiColCode.ColToDateNoDayFlag

            With frm
                .Text = PaperName
                .SetCustID = CustID
                .GetColCode(ColCode, ColCount)
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the form closes. A form shown modally is not disposed on
                ' close, so it is disposed here.
                .ShowDialog()
                If Not frm Is Nothing Then .Dispose()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 列の見出しを取得する
    ''' </summary>
    Public Function GetShiyoninRyakurekiColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String = ""
            ' Codes not listed fall through and return an empty string, the same as the two flag
            ' columns. vbCrLf splits the longer headers onto two lines.
            Select Case ColCode
                Case ShiyoRyakurekiColCode.ColFromDate
                    ColName = "職歴（自）"
                Case ShiyoRyakurekiColCode.ColToDate
                    ColName = "職歴（至）"
                Case ShiyoRyakurekiColCode.ColOffice
                    ColName = "勤務先等"
                Case ShiyoRyakurekiColCode.ColPost
                    ColName = "職名"
                Case ShiyoRyakurekiColCode.ColSyuruiNo
                    ColName = "実務経験のある" & vbCrLf & "建設工事種類"
                Case ShiyoRyakurekiColCode.ColTotalYear
                    ColName = "実務経験" & vbCrLf & "年数（満）・年"
                Case ShiyoRyakurekiColCode.ColTotalMonth
                    ColName = "実務経験" & vbCrLf & "年数（満）・月"
                Case ShiyoRyakurekiColCode.ColFromDateNoDayFlag, ShiyoRyakurekiColCode.ColToDateNoDayFlag
                    ColName = ""
            End Select
            Return ColName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 列の幅を取得する
    ''' </summary>
    Public Function GetShiyoninRyakurekiColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer = 0
            ' Codes not listed return 0, and the flag columns get 20.
            Select Case ColCode
                Case ShiyoRyakurekiColCode.ColFromDate
                    ColWidth = ShiyoRyakurekiColWidth.ColFromDateWidth
                Case ShiyoRyakurekiColCode.ColToDate
                    ColWidth = ShiyoRyakurekiColWidth.ColToDateWidth
                Case ShiyoRyakurekiColCode.ColOffice
                    ColWidth = ShiyoRyakurekiColWidth.ColOfficeWidth
                Case ShiyoRyakurekiColCode.ColPost
                    ColWidth = ShiyoRyakurekiColWidth.ColPostWidth
                Case ShiyoRyakurekiColCode.ColSyuruiNo
                    ColWidth = ShiyoRyakurekiColWidth.ColSyuruiNoWidth
                Case ShiyoRyakurekiColCode.ColTotalYear
                    ColWidth = ShiyoRyakurekiColWidth.ColTotalYearWidth
                Case ShiyoRyakurekiColCode.ColTotalMonth
                    ColWidth = ShiyoRyakurekiColWidth.ColTotalMonthWidth
                Case ShiyoRyakurekiColCode.ColFromDateNoDayFlag, ShiyoRyakurekiColCode.ColToDateNoDayFlag
                    ColWidth = 20
            End Select
            Return ColWidth
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Module
