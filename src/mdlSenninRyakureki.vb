' Opens the Sennin Ryakureki form with two column sets held in one two-dimensional code array: row
' 0 holds the three ShokurekiColCode columns (period start, period end, duties) and row 1 the two
' ShobatsuColCode columns (date, details). MakeSenninRyakureki fills those rows and their counts
' and passes both arrays, with the caption and customer ID, to the form. It then shows the form
' modally and disposes it afterwards. GetShokurekiShobatsuColName and GetShokurekiShobatsuColWidth
' serve both sets through one Select Case because the two code ranges, 0–2 and 3–4, do not
' overlap.
Option Strict Off
Option Explicit On
Module mdlSenninRyakureki

    '主体職歴事業
    Public Sub MakeSenninRyakureki(ByVal CustID As Long, ByVal PaperName As String)

        ' ColCode(2, 5) is 3 × 6. Row 0 uses cells 0–2 and row 1 uses cells 0–1, and every other
        ' cell, including all of row 2, stays 0.
        Dim ColCode(2, 5) As Integer
        ' ItemCount(r) is the number of cells of ColCode row r filled from column 0: 3 for row 0,
        ' 2 for row 1, and ItemCount(2) stays 0.
        Dim ItemCount(2) As Integer
        Dim frmLog As frmSenninRyakureki

        ' Any exception is shown to the user in a message box.
        Try

            frmLog = New frmSenninRyakureki()

            ItemCount(0) = 3
            ColCode(0, 0) = ShokurekiColCode.ColWorkStart
            ColCode(0, 1) = ShokurekiColCode.ColWorkEnd
            ColCode(0, 2) = ShokurekiColCode.ColWorkDetail

            ItemCount(1) = 2
            ColCode(1, 0) = ShobatsuColCode.ColShobatsuDate
            ColCode(1, 1) = ShobatsuColCode.ColShobatsuDetail

            With frmLog

                .Text = PaperName
                .SetCustID = CustID

                .GetColCode(ColCode, ItemCount)

                .StartPosition = FormStartPosition.CenterScreen
                ' The form is shown modally and is not disposed on close, so the Dispose below
                ' releases it after ShowDialog returns.
                .ShowDialog()

                If Not frmLog Is Nothing Then
                    .Dispose()
                End If

            End With

        Catch ex As Exception
            ' PaperName is the message box caption, identifying the sheet that failed.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '主体職歴事業　職歴、賞罰列名取得
    Public Function GetShokurekiShobatsuColName(ByVal ColCode As Integer) As String

        Dim TitleName As String

        Try

            TitleName = ""

            ' Codes 0–2 and 3–4 come from two enums, but because they do not overlap, one Select
            ' Case resolves both grids; any other code leaves the empty string.
            Select Case ColCode
                Case ShokurekiColCode.ColWorkStart
                    TitleName = "期間（自）"

                Case ShokurekiColCode.ColWorkEnd
                    TitleName = "期間（至）"

                Case ShokurekiColCode.ColWorkDetail
                    TitleName = "従　事　し　た　職　務　内　容"

                Case ShobatsuColCode.ColShobatsuDate
                    TitleName = "年月日"

                Case ShobatsuColCode.ColShobatsuDetail
                    TitleName = "賞　　 罰　　 の　　 内　　 容"
            End Select

            GetShokurekiShobatsuColName = TitleName

        Catch ex As Exception

            GetShokurekiShobatsuColName = ""

        End Try

    End Function

    '主体職歴事業　職歴、賞罰列幅取得
    Public Function GetShokurekiShobatsuColWidth(ByVal ColCode As Integer) As Integer

        Dim ColWidth As Integer

        Try

            ColWidth = 0

            ' Each grid totals 700: 95 + 95 + 510 for row 0 and 95 + 605 for row 1.
            Select Case ColCode
                Case ShokurekiColCode.ColWorkStart
                    ColWidth = ShokurekiColWidth.ColWorkStartWidth

                Case ShokurekiColCode.ColWorkEnd
                    ColWidth = ShokurekiColWidth.ColWorkEndWidth

                Case ShokurekiColCode.ColWorkDetail
                    ColWidth = ShokurekiColWidth.ColWorkDetailWidth

                Case ShobatsuColCode.ColShobatsuDate
                    ColWidth = ShobatsuColWidth.ColShobatsuDateWidth

                Case ShobatsuColCode.ColShobatsuDetail
                    ColWidth = ShobatsuColWidth.ColShobatsuDetailWidth
            End Select

            GetShokurekiShobatsuColWidth = ColWidth

        Catch ex As Exception

            GetShokurekiShobatsuColWidth = 0

        End Try

    End Function

    Public Enum ShokurekiColWidth
        ColWorkStartWidth = 95
        ColWorkEndWidth = 95
        ColWorkDetailWidth = 510
    End Enum

    Public Enum ShokurekiColCode
        ColWorkStart = 0
        ColWorkEnd = 1
        ColWorkDetail = 2
    End Enum

    Public Enum ShobatsuColWidth
        ColShobatsuDateWidth = 95
        ColShobatsuDetailWidth = 605
    End Enum

    Public Enum ShobatsuColCode
        ''' <summary>
        ''' The codes start at 3, right after ShokurekiColCode's last value 2, so the shared name
        ''' and width lookups can tell the two sets apart.
        ''' </summary>
        ColShobatsuDate = 3
        ColShobatsuDetail = 4
    End Enum

End Module
