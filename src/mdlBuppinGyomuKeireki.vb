' Opens the entry form for one of two history sheets, chosen by KeirekiType (BUPPIN or GYOMU), and
' supplies the header text and width for each of that sheet's columns. MakeBuppinGyomuKeireki
' builds an ordered array of column codes and hands it, with the caption and customer ID, to the
' form. It shows the form modally only if SetTargetTable accepts the type.
' GetBuppinGyomuKeirekiColName and GetBuppinGyomuKeirekiColWidth each turn one code into a header
' or a width, and one Select Case serves both sheets because BuppinKeirekiColCode uses 0–8 and
' GyomuKeirekiColCode uses 9–19. The remaining enums give those same code values other names.
Option Strict Off
Option Explicit On
Module mdlBuppinGyomuKeireki

    ''' <summary>
    ''' These are the values accepted for KeirekiType; MakeBuppinGyomuKeireki passes the chosen
    ''' value on to SetTargetTable, and BuppinGyomuKeirekiCodes.GyomuKeireki reuses both numbers.
    ''' </summary>
    Public Const BUPPIN As Integer = 1
    Public Const GYOMU As Integer = 2
    Public Const WINDOW_FORMAT As Integer = 1
    Public Const JISSEKI_FORMAT As Integer = 2

    '物品・業務経歴書
    Public Sub MakeBuppinGyomuKeireki(ByVal CustID As Long, ByVal PaperName As String, ByVal KeirekiType As Integer)

        ' Holds the column codes in the order they are handed to the form; each Case below sets
        ' its size with ReDim.
        Dim ColCode() As Integer
        Dim ItemCount As Integer
        Dim frmLog As frmBuppinGyomuKeireki

        ' Any exception is shown in a message box and the form is disposed; the caller still gets
        ' no error.
        Try
            frmLog = New frmBuppinGyomuKeireki()

            Select Case KeirekiType

                ' Each code placed here is a BuppinKeirekiColCode value from 0–8, and the array
                ' order is the order the form receives.
                Case BUPPIN  '物品

                    ItemCount = 9

                    ' ReDim with upper bound ItemCount creates ItemCount + 1 slots. With ItemCount
                    ' = 9, indices 0–8 are filled below, and index 9 keeps the Integer default 0
                    ' (the ColOrderer value) while the form is told there are 9 codes.
                    ReDim ColCode(ItemCount)

                    ColCode(0) = BuppinKeirekiColCode.ColOrderer
                    ColCode(1) = BuppinKeirekiColCode.ColKenmei
                    ColCode(2) = BuppinKeirekiColCode.ColPrefName
                    ColCode(3) = BuppinKeirekiColCode.ColItakuPrice
                    ColCode(4) = BuppinKeirekiColCode.ColSupplyDate
                    ColCode(5) = BuppinKeirekiColCode.ColContractDate
                    ColCode(6) = BuppinKeirekiColCode.ColCheckPrint
                    ColCode(7) = BuppinKeirekiColCode.ColSupplyDateNoDayFlag
                    ColCode(8) = BuppinKeirekiColCode.ColContractDateNoDayFlag

                Case GYOMU  '業務

                    ' The Gyomu sheet uses 11 codes (9–19) with the three NoDayFlag codes last; as
                    ' in the Buppin case, ReDim leaves index 11 at 0.
                    ItemCount = 11

                    ReDim ColCode(ItemCount)

                    ColCode(0) = GyomuKeirekiColCode.ColOrderer
                    ColCode(1) = GyomuKeirekiColCode.ColKenmei
                    ColCode(2) = GyomuKeirekiColCode.ColPrefName
                    ColCode(3) = GyomuKeirekiColCode.ColItakuPrice
                    ColCode(4) = GyomuKeirekiColCode.ColChakkoDate
                    ColCode(5) = GyomuKeirekiColCode.ColFinishDate
                    ColCode(6) = GyomuKeirekiColCode.ColContractDate
                    ColCode(7) = GyomuKeirekiColCode.ColCheckPrint
                    ColCode(8) = GyomuKeirekiColCode.ColChakkoDateNoDayFlag
                    ColCode(9) = GyomuKeirekiColCode.ColFinishDateNoDayFlag
                    ColCode(10) = GyomuKeirekiColCode.ColContractDateNoDayFlag
                ' Any KeirekiType other than BUPPIN or GYOMU returns here without showing a form
                ' or a message.
                Case Else
                    Exit Sub
            End Select

            With frmLog

                ' Form.Text is the window caption; CustID is stored on the form before the column
                ' codes are handed over.
                .Text = PaperName
                .SetCustID = CustID

                ' ItemCount is passed with the array as the number of codes filled from index 0,
                ' not the array length.
                Call .GetColCode(ColCode, ItemCount)

                ' This check runs after GetColCode, so the form already holds the codes and the
                ' customer ID when SetTargetTable sees the type. A False result disposes the form
                ' and returns without showing it.
                If .SetTargetTable(KeirekiType) = False Then
                    If Not frmLog Is Nothing Then
                        .Dispose()
                    End If
                    Exit Sub
                End If

                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the user closes the form, and a form shown modally is
                ' not disposed on close, so the Dispose below releases it.
                .ShowDialog()

                If Not frmLog Is Nothing Then
                    .Dispose()
                End If

            End With

        Catch ex As Exception

            ' frmLog is still Nothing if the form's constructor threw, so it is checked before
            ' Dispose.
            If Not frmLog Is Nothing Then
                frmLog.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the grid header for a code from either sheet, with vbCrLf splitting multi-line
    ''' headers. The NoDayFlag codes get an empty header, and a code in neither enum falls through
    ''' Case Else and also returns an empty string. Select Case takes the first matching Case, so
    ''' the Gyomu branches are reachable only while the Buppin and Gyomu code values stay distinct.
    ''' </summary>
    Public Function GetBuppinGyomuKeirekiColName(ByVal ColCode As Integer) As String

        Dim TitleName As String

        Try

            TitleName = ""

            Select Case ColCode
                Case BuppinKeirekiColCode.ColOrderer
                    TitleName = "注　文　者"

                Case BuppinKeirekiColCode.ColKenmei
                    TitleName = "件　　　　　　名"

                Case BuppinKeirekiColCode.ColPrefName
                    TitleName = "納入場所の" & vbCrLf & "ある都道府" & vbCrLf & "県名"

                Case BuppinKeirekiColCode.ColItakuPrice
                    TitleName = "契約金額" & vbCrLf & "　　　（千円）"

                Case BuppinKeirekiColCode.ColSupplyDate
                    TitleName = "納入年月日"

                Case BuppinKeirekiColCode.ColContractDate
                    TitleName = "契約締結" & vbCrLf & "年月日"

                Case BuppinKeirekiColCode.ColCheckPrint
                    TitleName = "印" & vbCrLf & "刷"

                Case BuppinKeirekiColCode.ColSupplyDateNoDayFlag
                    TitleName = ""

                Case BuppinKeirekiColCode.ColContractDateNoDayFlag
                    TitleName = ""

                Case GyomuKeirekiColCode.ColOrderer
                    TitleName = "注　文　者"

                Case GyomuKeirekiColCode.ColKenmei
                    TitleName = "件　　　　　　名"

                Case GyomuKeirekiColCode.ColPrefName
                    ' Of the columns the two sheets share, this prefecture header is the only one
                    ' whose wording differs from the Buppin version (first line 委託 instead of 納入).
                    TitleName = "委託場所の" & vbCrLf & "ある都道府" & vbCrLf & "県名"

                Case GyomuKeirekiColCode.ColItakuPrice
                    TitleName = "契約金額" & vbCrLf & "　　　（千円）"

                Case GyomuKeirekiColCode.ColChakkoDate
                    TitleName = "着工年月日"

                Case GyomuKeirekiColCode.ColFinishDate
                    TitleName = "完成又は" & vbCrLf & "完成予定" & vbCrLf & "年月日"

                Case GyomuKeirekiColCode.ColContractDate
                    TitleName = "契約締結" & vbCrLf & "年月日"

                Case GyomuKeirekiColCode.ColCheckPrint
                    TitleName = "印" & vbCrLf & "刷"

                Case GyomuKeirekiColCode.ColChakkoDateNoDayFlag
                    TitleName = ""

                Case GyomuKeirekiColCode.ColFinishDateNoDayFlag
                    TitleName = ""

                Case GyomuKeirekiColCode.ColContractDateNoDayFlag
                    TitleName = ""

                Case Else
            End Select

            GetBuppinGyomuKeirekiColName = TitleName

        Catch ex As Exception

            ' This is reached only if the body throws; the caller then gets an empty header, the
            ' same result as an unknown code.
            GetBuppinGyomuKeirekiColName = ""

        End Try

    End Function

    ''' <summary>
    ''' Returns the width for a code from either sheet, taking named widths from the two width enums
    ''' and a literal 20 for each NoDayFlag column; an unknown code gives 0. For example, ColKenmei
    ''' gives 300 for Buppin (code 1) but 240 for Gyomu (code 10).
    ''' </summary>
    Public Function GetBuppinGyomuKeirekiColWidth(ByVal ColCode As Integer) As Integer

        Dim ColWidth As Integer

        Try

            ColWidth = 0

            Select Case ColCode
                Case BuppinKeirekiColCode.ColOrderer
                    ColWidth = BuppinKeirekiColWidth.ColOrdererWidth

                Case BuppinKeirekiColCode.ColKenmei
                    ColWidth = BuppinKeirekiColWidth.ColKenmeiWidth

                Case BuppinKeirekiColCode.ColPrefName
                    ColWidth = BuppinKeirekiColWidth.ColPrefNameWidth

                Case BuppinKeirekiColCode.ColItakuPrice
                    ColWidth = BuppinKeirekiColWidth.ColItakuPriceWidth

                Case BuppinKeirekiColCode.ColSupplyDate
                    ColWidth = BuppinKeirekiColWidth.ColSupplyDateWidth

                Case BuppinKeirekiColCode.ColContractDate
                    ColWidth = BuppinKeirekiColWidth.ColContractDateWidth

                Case BuppinKeirekiColCode.ColCheckPrint
                    ColWidth = BuppinKeirekiColWidth.ColCheckPrintWidth

                Case BuppinKeirekiColCode.ColSupplyDateNoDayFlag
                    ' No width enum has a member for the NoDayFlag columns, so all five of them
                    ' (two Buppin, three Gyomu) use this fixed 20.
                    ColWidth = 20

                Case BuppinKeirekiColCode.ColContractDateNoDayFlag
                    ColWidth = 20

                Case GyomuKeirekiColCode.ColOrderer
                    ColWidth = GyomuKeirekiColWidth.ColOrdererWidth

                Case GyomuKeirekiColCode.ColKenmei
                    ColWidth = GyomuKeirekiColWidth.ColKenmeiWidth

                Case GyomuKeirekiColCode.ColPrefName
                    ColWidth = GyomuKeirekiColWidth.ColPrefNameWidth

                Case GyomuKeirekiColCode.ColItakuPrice
                    ColWidth = GyomuKeirekiColWidth.ColItakuPriceWidth

                Case GyomuKeirekiColCode.ColChakkoDate
                    ColWidth = GyomuKeirekiColWidth.ColChakkoDateWidth

                Case GyomuKeirekiColCode.ColFinishDate
                    ColWidth = GyomuKeirekiColWidth.ColFinishDateWidth

                Case GyomuKeirekiColCode.ColContractDate
                    ColWidth = GyomuKeirekiColWidth.ColContractDateWidth

                Case GyomuKeirekiColCode.ColCheckPrint
                    ColWidth = GyomuKeirekiColWidth.ColCheckPrintWidth

                Case GyomuKeirekiColCode.ColChakkoDateNoDayFlag
                    ColWidth = 20

                Case GyomuKeirekiColCode.ColFinishDateNoDayFlag
                    ColWidth = 20

                Case GyomuKeirekiColCode.ColContractDateNoDayFlag
                    ColWidth = 20

                Case Else
            End Select

            ' Summed over the nine Buppin codes the widths are 135+300+95+110+95+100+25+20+20 =
            ' 900. Over the eleven Gyomu codes they are 105+240+95+110+95+95+100+25+20+20+20 =
            ' 925.
            GetBuppinGyomuKeirekiColWidth = ColWidth

        Catch ex As Exception

            GetBuppinGyomuKeirekiColWidth = 0

        End Try

    End Function

    ''' <summary>
    ''' These values are both the Buppin column codes and, in MakeBuppinGyomuKeireki, their array
    ''' positions 0–8. They must stay below 9, where GyomuKeirekiColCode begins, or the shared
    ''' lookups would match the wrong Case.
    ''' </summary>
    Public Enum BuppinKeirekiColCode
        ColOrderer = 0
        ColKenmei = 1
        ColPrefName = 2
        ColItakuPrice = 3
        ColSupplyDate = 4
        ColContractDate = 5
        ColCheckPrint = 6
        ColSupplyDateNoDayFlag = 7
        ColContractDateNoDayFlag = 8
    End Enum

    Public Enum BuppinKeirekiColWidth
        ColOrdererWidth = 135
        ColKenmeiWidth = 300
        ColPrefNameWidth = 95
        ColItakuPriceWidth = 110
        ColSupplyDateWidth = 95
        ColContractDateWidth = 100
        ColCheckPrintWidth = 25
    End Enum

    ''' <summary>
    ''' The Gyomu codes continue from 9 to 19 so that one Select Case can tell them apart from the
    ''' Buppin codes; a Buppin code of 9 or higher would collide with ColOrderer here.
    ''' </summary>
    Public Enum GyomuKeirekiColCode
        ColOrderer = 9
        ColKenmei = 10
        ColPrefName = 11
        ColItakuPrice = 12
        ColChakkoDate = 13
        ColFinishDate = 14
        ColContractDate = 15
        ColCheckPrint = 16
        ColChakkoDateNoDayFlag = 17
        ColFinishDateNoDayFlag = 18
        ColContractDateNoDayFlag = 19
    End Enum

    ''' <summary>
    ''' Compared with the Buppin widths, ColOrdererWidth is 105 instead of 135 and ColKenmeiWidth is
    ''' 240 instead of 300; the other shared columns keep the same width.
    ''' </summary>
    Public Enum GyomuKeirekiColWidth
        ColOrdererWidth = 105
        ColKenmeiWidth = 240
        ColPrefNameWidth = 95
        ColItakuPriceWidth = 110
        ColChakkoDateWidth = 95
        ColFinishDateWidth = 95
        ColContractDateWidth = 100
        ColCheckPrintWidth = 25
    End Enum

    '入力画面の列コード（上の物品・業務の列コードと同じ値）
    Public Enum enumBuppinGyomuKeirekiInputColCode
        ''' <summary>
        ''' Each member is equal to a grid code above. For example, nendo_1 is Buppin ColItakuPrice
        ''' = 3 and nendo_2 is Gyomu ColItakuPrice = 12, so renumbering a code enum renumbers these
        ''' too. Neither sheet's ColOrderer or ColKenmei has a member here.
        ''' </summary>
        hokoumu_chihou = BuppinKeirekiColCode.ColPrefName
        wagakuni_gaikoku_tasankoku = GyomuKeirekiColCode.ColPrefName
        nendo_1 = BuppinKeirekiColCode.ColItakuPrice
        nendo_2 = GyomuKeirekiColCode.ColItakuPrice
        buppin_gyoumu_keireki_meisaku_toiawase_kai_1 = BuppinKeirekiColCode.ColSupplyDate
        buppin_gyoumu_keireki_meisaku_toiawase_kai_2 = BuppinKeirekiColCode.ColContractDate
        buppin_gyoumu_keireki_meisaku_noukou_kai_1 = GyomuKeirekiColCode.ColChakkoDate
        buppin_gyoumu_keireki_meisaku_noukou_kai_2 = GyomuKeirekiColCode.ColFinishDate
        wagakuni_koyuu_gijutsuka = BuppinKeirekiColCode.ColCheckPrint
        kokusai_koyuu_gijutsuka = GyomuKeirekiColCode.ColCheckPrint
        naiyou_2 = BuppinKeirekiColCode.ColSupplyDateNoDayFlag
        naiyou_3 = BuppinKeirekiColCode.ColContractDateNoDayFlag
        kishu_2 = GyomuKeirekiColCode.ColChakkoDateNoDayFlag
        kishu_3 = GyomuKeirekiColCode.ColFinishDateNoDayFlag
        kishu_4 = GyomuKeirekiColCode.ColContractDateNoDayFlag
    End Enum

End Module

'経歴書の種類・列コード・押されたキー（クラスにまとめ、入れ子の名前がフォームの PressKey などと重ならないようにする）
Friend NotInheritable Class BuppinGyomuKeirekiCodes

    '作成する一覧表（MakeSheet の値）
    Public Enum GyomuKeireki
        業務経歴 = BUPPIN
        その他業種の経歴 = GYOMU
    End Enum

    '物品納入経歴書の列コード
    Public Enum BuppinGyomuKeirekiData
        郵便番号 = BuppinKeirekiColCode.ColOrderer
        所在地語句１ = BuppinKeirekiColCode.ColKenmei
        所在地県名 = BuppinKeirekiColCode.ColPrefName
        業務請負収入 = BuppinKeirekiColCode.ColItakuPrice
        開始年月 = BuppinKeirekiColCode.ColSupplyDate
        終了年月 = BuppinKeirekiColCode.ColContractDate
        金額確認 = BuppinKeirekiColCode.ColCheckPrint
        開始年月確認 = BuppinKeirekiColCode.ColSupplyDateNoDayFlag
        終了年月確認 = BuppinKeirekiColCode.ColContractDateNoDayFlag
    End Enum

    '業務委託経歴書の列コード
    Public Enum SonotaBuppinGyomuKeirekiData
        その他郵便番号 = GyomuKeirekiColCode.ColOrderer
        その他所在地語句１ = GyomuKeirekiColCode.ColKenmei
        その他所在地県名 = GyomuKeirekiColCode.ColPrefName
        その他業務請負収入 = GyomuKeirekiColCode.ColItakuPrice
        その他開始年月 = GyomuKeirekiColCode.ColChakkoDate
        その他終了年月 = GyomuKeirekiColCode.ColFinishDate
        その他年月 = GyomuKeirekiColCode.ColContractDate
        その他金額確認 = GyomuKeirekiColCode.ColCheckPrint
        その他開始年月確認 = GyomuKeirekiColCode.ColChakkoDateNoDayFlag
        その他終了年月確認 = GyomuKeirekiColCode.ColFinishDateNoDayFlag
        その他年月確認 = GyomuKeirekiColCode.ColContractDateNoDayFlag
    End Enum

    '最後に押したキー
    Public Enum PressKey
        ''' <summary>
        ''' None is 0, so an unassigned PressKey variable reads as None; the other six members name
        ''' the four arrow keys, Tab and Shift+Tab.
        ''' </summary>
        None = 0
        Right = 1
        Left = 2
        Up = 3
        Down = 4
        Tab = 5
        ShiftTab = 6
    End Enum

End Class
