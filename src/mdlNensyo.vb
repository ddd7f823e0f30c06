' Opens the Nensyo entry form for one of three paper types and provides per-column headers and
' widths. MakeNensyo chooses a list of ten column codes from PaperType, then hands the caption,
' customer ID, prefecture code, the codes and the paper type to the form before showing it
' modally. GetNensyoColName maps a code to its header, and for the three Yaku columns the header
' also depends on PaperType. GetNensyoColWidth maps a code to its width. An unrecognised PaperType
' shows nothing, and an unknown code yields an empty header or width 0.
Option Strict Off
Option Explicit On
Friend Module mdlNensyo

    '年少者誓約書
    Public Sub MakeNensyo(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String, ByVal PaperType As Long)

        ' Every list starts with colPaperType, colPrint, colShinType, colName, colJusho and
        ' colSeiyaku and ends with colYakuSeiyaku, colYakuAddr and colYakuName; the three lists
        ' differ only at index 6.
        Dim ColCode() As Integer
        Dim ItemCount As Integer
        Dim frmLog As frmNensyo

        ' Any exception is shown in a message box and the form is disposed; the caller still gets
        ' no error.
        Try
            frmLog = New frmNensyo()

            With frmLog
                '取得項目設定
                Select Case PaperType

                    ' Only the Keikan list puts colYakuType at index 6.
                    Case NensyoTypeCode.typeKeikan

                        ItemCount = 10

                        ' Upper bound 10 creates eleven slots. Indices 0–9 are filled, and index
                        ' 10 keeps the default 0 (the colPrint value) while the form is given
                        ' ItemCount = 10.
                        ReDim ColCode(ItemCount)

                        ColCode(0) = NensyoColCode.colPaperType
                        ColCode(1) = NensyoColCode.colPrint
                        ColCode(2) = NensyoColCode.colShinType
                        ColCode(3) = NensyoColCode.colName
                        ColCode(4) = NensyoColCode.colJusho
                        ColCode(5) = NensyoColCode.colSeiyaku
                        ColCode(6) = NensyoColCode.colYakuType
                        ColCode(7) = NensyoColCode.colYakuSeiyaku
                        ColCode(8) = NensyoColCode.colYakuAddr
                        ColCode(9) = NensyoColCode.colYakuName

                    ' The Rei3 and Sennin lists are identical, with colEigyosyo at index 6 in
                    ' place of colYakuType.
                    Case NensyoTypeCode.typeRei3   '令第3条使用人

                        ItemCount = 10

                        ReDim ColCode(ItemCount)

                        ColCode(0) = NensyoColCode.colPaperType
                        ColCode(1) = NensyoColCode.colPrint
                        ColCode(2) = NensyoColCode.colShinType
                        ColCode(3) = NensyoColCode.colName
                        ColCode(4) = NensyoColCode.colJusho
                        ColCode(5) = NensyoColCode.colSeiyaku
                        ColCode(6) = NensyoColCode.colEigyosyo
                        ColCode(7) = NensyoColCode.colYakuSeiyaku
                        ColCode(8) = NensyoColCode.colYakuAddr
                        ColCode(9) = NensyoColCode.colYakuName

                    Case NensyoTypeCode.typeSennin  '専任技術者

                        ItemCount = 10

                        ReDim ColCode(ItemCount)

                        ColCode(0) = NensyoColCode.colPaperType
                        ColCode(1) = NensyoColCode.colPrint
                        ColCode(2) = NensyoColCode.colShinType
                        ColCode(3) = NensyoColCode.colName
                        ColCode(4) = NensyoColCode.colJusho
                        ColCode(5) = NensyoColCode.colSeiyaku
                        ColCode(6) = NensyoColCode.colEigyosyo
                        ColCode(7) = NensyoColCode.colYakuSeiyaku
                        ColCode(8) = NensyoColCode.colYakuAddr
                        ColCode(9) = NensyoColCode.colYakuName

                    ' Any other PaperType returns here without showing the form or a message.
                    Case Else
                        Exit Sub
                End Select
                .Text = PaperName
                .SetCustID = CustID
                ' PrefCode reaches the form before GetColCode and is assigned again after
                ' SetPaperType; the paper type itself is set only after the codes have been
                ' passed.
                .SetPrefCode = PrefCode
                Call .GetColCode(ColCode, ItemCount)
                .SetPaperType = PaperType
                .SetPrefCode = PrefCode
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the form is closed, and a modal form is not disposed on
                ' close, hence the explicit Dispose.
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
    ''' Returns a column header; PaperType matters only for colYakuSeiyaku, colYakuAddr and
    ''' colYakuName, where each of the three types gets its own wording. For those three columns, a
    ''' PaperType outside 1–3 matches no inner Case and leaves the empty string.
    ''' </summary>
    Public Function GetNensyoColName(ByVal ColCode As Integer, ByVal PrefCode As Long, ByVal PaperType As Long) As String

        Dim TitleName As String

        Try

            TitleName = ""

            Select Case ColCode
                Case NensyoColCode.colPrint
                    TitleName = "印刷"

                Case NensyoColCode.colName
                    TitleName = "氏名"

                Case NensyoColCode.colJusho
                    TitleName = "住所"

                Case NensyoColCode.colSeiyaku
                    TitleName = "誓約日"

                Case NensyoColCode.colJyokin '常勤
                    TitleName = "常勤開始日"

                Case NensyoColCode.colEigyosyo
                    TitleName = "営業所名"

                ' colPaperType has no heading and, in GetNensyoColWidth, the grid's minimum width (the load hides it).
                Case NensyoColCode.colPaperType
                    TitleName = ""

                Case NensyoColCode.colYakuType
                    ' Of the three lists that MakeNensyo builds, only the typeKeikan list includes
                    ' this two-line column.
                    TitleName = "常勤役員等又は常勤役員" & vbCrLf & "等を直接に補佐する者"

                ' For example, code 8 with PaperType 2 (typeRei3) matches the second inner Case
                ' and returns the two-line Rei3 heading.
                Case NensyoColCode.colYakuSeiyaku

                    Select Case PaperType
                        Case NensyoTypeCode.typeKeikan
                            TitleName = "役員等" & vbCrLf & "の誓約日"

                        Case NensyoTypeCode.typeRei3
                            TitleName = "令3条使用人" & vbCrLf & "の誓約日"

                        Case NensyoTypeCode.typeSennin
                            TitleName = "専任技術者" & vbCrLf & "の誓約日"
                    End Select

                Case NensyoColCode.colYakuAddr

                    Select Case PaperType
                        Case NensyoTypeCode.typeKeikan
                            TitleName = "役員等の住所"
                        Case NensyoTypeCode.typeRei3
                            TitleName = "令3条使用人の住所"
                        Case NensyoTypeCode.typeSennin
                            TitleName = "専任技術者の住所"
                    End Select

                Case NensyoColCode.colYakuName

                    Select Case PaperType
                        Case NensyoTypeCode.typeKeikan
                            TitleName = "役員等の氏名"
                        Case NensyoTypeCode.typeRei3
                            TitleName = "令3条使用人の氏名"
                        Case NensyoTypeCode.typeSennin
                            TitleName = "専任技術者の氏名"
                    End Select

                Case NensyoColCode.colShinType
                    TitleName = "申請者又" & vbCrLf & "は届出者"

                Case Else
            End Select

            GetNensyoColName = TitleName

        Catch ex As Exception

            GetNensyoColName = ""

        End Try

    End Function

    ''' <summary>
    ''' Width does not depend on PaperType, so a column has the same width on every paper type; a
    ''' code not listed gives 0.
    ''' </summary>
    Public Function GetNensyoColWidth(ByVal ColCode As Integer) As Integer

        Dim ColWidth As Integer

        Try

            ColWidth = 0

            Select Case ColCode
                Case NensyoColCode.colPrint
                    ColWidth = NensyoColCodeWidth.colPrintWidth

                Case NensyoColCode.colName
                    ColWidth = NensyoColCodeWidth.colNameWidth

                Case NensyoColCode.colJusho
                    ColWidth = NensyoColCodeWidth.colJushoWidth

                Case NensyoColCode.colSeiyaku
                    ColWidth = NensyoColCodeWidth.colSeiyakuWidth

                Case NensyoColCode.colJyokin
                    ColWidth = NensyoColCodeWidth.colJyokinWidth

                Case NensyoColCode.colEigyosyo
                    ColWidth = NensyoColCodeWidth.colEigyosyoWidth

                Case NensyoColCode.colPaperType
                    ColWidth = NensyoColCodeWidth.colPaperTypeWidth

                Case NensyoColCode.colYakuType
                    ColWidth = NensyoColCodeWidth.colYakuTypeWidth

                Case NensyoColCode.colYakuSeiyaku
                    ColWidth = NensyoColCodeWidth.colYakuSeiyakuWidth

                Case NensyoColCode.colYakuAddr
                    ColWidth = NensyoColCodeWidth.colYakuAddrWidth

                Case NensyoColCode.colYakuName
                    ColWidth = NensyoColCodeWidth.colYakuNameWidth

                Case NensyoColCode.colShinType
                    ColWidth = NensyoColCodeWidth.colShinTypeWidth

            End Select

            GetNensyoColWidth = ColWidth

        Catch ex As Exception

            GetNensyoColWidth = 0

        End Try

    End Function

    ''' <summary>
    ''' These codes start at 0 like the other sheets' codes, so a Nensyo code has to be looked up
    ''' with GetNensyoColName and GetNensyoColWidth rather than another sheet's lookup.
    ''' </summary>
    Public Enum NensyoColCode
        colPrint = 0
        colName = 1
        colJusho = 2
        colSeiyaku = 3
        colJyokin = 4
        colEigyosyo = 5
        colPaperType = 6   ' 書類区分
        colYakuType = 7
        colYakuSeiyaku = 8
        colYakuAddr = 9
        colYakuName = 10
        colShinType = 11   ' 届出者区分
    End Enum

    ''' <summary>
    ''' Each of the three lists totals 5+25+90+120+400+120+200+120+400+120 = 1600. colYakuType and
    ''' colEigyosyo are both 200, so swapping them keeps that total.
    ''' </summary>
    Public Enum NensyoColCodeWidth
        colPrintWidth = 25
        colNameWidth = 120
        colJushoWidth = 400
        colSeiyakuWidth = 120
        colJyokinWidth = 120
        colEigyosyoWidth = 200
        colPaperTypeWidth = 5   '列幅の最小値（0 は設定できない）
        colYakuTypeWidth = 200
        colYakuSeiyakuWidth = 120
        colYakuAddrWidth = 400
        colYakuNameWidth = 120
        colShinTypeWidth = 90
    End Enum

    ''' <summary>
    ''' These are the PaperType values; MakeNensyo returns early for any other value, and the Yaku
    ''' headers stay empty for it.
    ''' </summary>
    Public Enum NensyoTypeCode
        typeKeikan = 1
        typeRei3 = 2   '政令第3条に規定する使用人
        typeSennin = 3
    End Enum

End Module
