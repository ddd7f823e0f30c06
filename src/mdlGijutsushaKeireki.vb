' Opens the Gijutsusha Keireki entry form with a fixed list of nine column codes, and provides the
' header text and width for each code. MakeGijutsushaKeirekisho fills the code array and passes
' it, with the caption and customer ID, to the form, then shows the form modally and disposes it
' after it closes. GetGijutsushaKeirekiColName and GetGijutsushaKeirekiColWidth each map one code
' to its header or width, and return an empty string or 0 for a code outside
' GijutsushaKeirekiColCode.
Option Strict Off
Option Explicit On
Module mdlGijutsushaKeireki

    '技術者経歴書
    Public Sub MakeGijutsushaKeirekisho(ByVal CustID As Long, ByVal PaperName As String)

        Dim ColCode() As Integer
        Dim ItemCount As Integer
        Dim frmLog As frmGijutsushaKeireki

        ' Any exception is shown in a message box.
        Try

            frmLog = New frmGijutsushaKeireki()

            '取得項目数
            ItemCount = 9

            ' Upper bound 9 creates ten slots. Only 0–8 are filled below, so index 9 keeps the
            ' default 0 (the ColName value) while the form is told there are nine codes.
            ReDim ColCode(ItemCount)

            '取得項目設定
            ColCode(0) = GijutsushaKeirekiColCode.ColName
            ColCode(1) = GijutsushaKeirekiColCode.ColAge
            ColCode(2) = GijutsushaKeirekiColCode.ColSchool
            ColCode(3) = GijutsushaKeirekiColCode.ColSenko
            ColCode(4) = GijutsushaKeirekiColCode.ColLicenseInput
            ColCode(5) = GijutsushaKeirekiColCode.ColKeireki
            ColCode(6) = GijutsushaKeirekiColCode.ColJitsumuNen
            ColCode(7) = GijutsushaKeirekiColCode.ColLicenseName
            ColCode(8) = GijutsushaKeirekiColCode.ColLicenseDate

            With frmLog
                .Text = PaperName
                .SetCustID = CustID

                ' Unlike the Buppin/Gyomu sheet, there is no SetTargetTable check here; once the
                ' codes are passed, the form is shown directly.
                Call .GetColCode(ColCode, ItemCount)

                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog returns only after the user closes the form, and a modally shown form
                ' is not disposed on close, so the Dispose below releases it.
                .ShowDialog()

                If Not frmLog Is Nothing Then
                    .Dispose()
                End If

            End With

        Catch ex As Exception
            ' PaperName serves as the message box caption, so the error names the sheet that
            ' failed.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the header for one column code, with vbCrLf splitting multi-line headers. There is
    ''' no Case Else, so any other code returns the empty string set first. These codes share the
    ''' numbers 0–8 with BuppinKeirekiColCode, so a Buppin code passed here returns a header from
    ''' this sheet.
    ''' </summary>
    Public Function GetGijutsushaKeirekiColName(ByVal ColCode As Integer) As String

        Dim TitleName As String

        Try

            TitleName = ""

            Select Case ColCode
                Case GijutsushaKeirekiColCode.ColName
                    TitleName = "氏　　　名"
                Case GijutsushaKeirekiColCode.ColAge
                    TitleName = "年齢"
                Case GijutsushaKeirekiColCode.ColSchool
                    TitleName = "最終学校" & vbCrLf & "学校名"
                Case GijutsushaKeirekiColCode.ColSenko
                    TitleName = "最終学校" & vbCrLf & "専攻学科"
                Case GijutsushaKeirekiColCode.ColLicenseInput
                    TitleName = "法令による免許"
                Case GijutsushaKeirekiColCode.ColKeireki
                    TitleName = "実　務　経　歴"
                Case GijutsushaKeirekiColCode.ColJitsumuNen
                    TitleName = "経験年数"
                Case GijutsushaKeirekiColCode.ColLicenseName
                    TitleName = "法令による" & vbCrLf & "免許等の名称"
                Case GijutsushaKeirekiColCode.ColLicenseDate
                    TitleName = "法令による" & vbCrLf & "免許等の" & vbCrLf & "取得年月日"

            End Select

            GetGijutsushaKeirekiColName = TitleName

        Catch ex As Exception

            GetGijutsushaKeirekiColName = ""

        End Try

    End Function

    ''' <summary>
    ''' Width lookup for the same codes; an unknown code gives 0. The nine widths total
    ''' 120+45+140+125+115+225+100+110+95 = 1075.
    ''' </summary>
    Public Function GetGijutsushaKeirekiColWidth(ByVal ColCode As Integer) As Integer

        Dim ColWidth As Integer

        Try

            ColWidth = 0

            Select Case ColCode
                Case GijutsushaKeirekiColCode.ColName
                    ColWidth = GijutsushaKeirekiColWidth.ColNameWidth

                Case GijutsushaKeirekiColCode.ColAge
                    ColWidth = GijutsushaKeirekiColWidth.ColAgeWidth

                Case GijutsushaKeirekiColCode.ColSchool
                    ColWidth = GijutsushaKeirekiColWidth.ColSchoolWidth

                Case GijutsushaKeirekiColCode.ColSenko
                    ColWidth = GijutsushaKeirekiColWidth.ColSenkoWidth

                Case GijutsushaKeirekiColCode.ColLicenseInput
                    ColWidth = GijutsushaKeirekiColWidth.ColLicenseInputWidth

                Case GijutsushaKeirekiColCode.ColKeireki
                    ColWidth = GijutsushaKeirekiColWidth.ColKeirekiWidth

                Case GijutsushaKeirekiColCode.ColJitsumuNen
                    ColWidth = GijutsushaKeirekiColWidth.ColJitsumuNenWidth

                Case GijutsushaKeirekiColCode.ColLicenseName
                    ColWidth = GijutsushaKeirekiColWidth.ColLicenseNameWidth

                Case GijutsushaKeirekiColCode.ColLicenseDate
                    ColWidth = GijutsushaKeirekiColWidth.ColLicenseDateWidth

            End Select

            GetGijutsushaKeirekiColWidth = ColWidth

        Catch ex As Exception

            GetGijutsushaKeirekiColWidth = 0

        End Try

    End Function

    ''' <summary>
    ''' Each value is also the array index at which MakeGijutsushaKeirekisho places it, ColCode(0)
    ''' through ColCode(8).
    ''' </summary>
    Public Enum GijutsushaKeirekiColCode
        ColName = 0
        ColAge = 1
        ColSchool = 2
        ColSenko = 3
        ColLicenseInput = 4
        ColKeireki = 5
        ColJitsumuNen = 6
        ColLicenseName = 7
        ColLicenseDate = 8
    End Enum

    Public Enum GijutsushaKeirekiColWidth
        ColNameWidth = 120
        ColAgeWidth = 45
        ColSchoolWidth = 140
        ColSenkoWidth = 125
        ColLicenseInputWidth = 115
        ColKeirekiWidth = 225
        ColJitsumuNenWidth = 100
        ColLicenseNameWidth = 110
        ColLicenseDateWidth = 95
    End Enum

End Module
