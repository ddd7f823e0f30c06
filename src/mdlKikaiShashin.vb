' Builds the machine and vehicle photo form for a given PrefCode and shows it as a modal dialog.
' MakeKikaiShashin picks an ordered list of KikaiShashinColCode values from PrefCode, and from
' ShowType when PrefCode is 33. It then hands that list and its count to frmKikaiShashin, lays out
' the button and panel under the grid, shows the form and disposes it. GetKikaiShashinColName and
' GetKikaiShashinColWidth turn a column code plus PrefCode into a header label and a width. They
' keep no state and can be called in any order.
Imports cymefen.mdlKikaiShashin
Module mdlKikaiShashin

#Region "機械車両写真票作成"
    ''' <summary>
    ''' Picks the column layout for PrefCode, then configures and shows the form. A PrefCode other
    ''' than 106, 26, 27, 33 or 36 leaves through Case Else before the form is shown. Any exception
    ''' inside is caught and dropped, so the caller gets no error back.
    ''' </summary>
    Public Sub MakeKikaiShashin(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String, Optional ByVal ShowType As Integer = 0)
        '機械車両写真票作成
        Try
            Dim FormKikaiShashin As New frmKikaiShashin
            ' intColCode holds column codes in display order. intColCount is used as the upper
            ' bound in ReDim, so the array has intColCount + 1 slots.
            Dim intColCode() As Int32
            Dim intColCount As Int32

            Select Case PrefCode
            Case 106
                ' For 106 the count is 8, which gives 9 slots. Indices 0 to 7 are filled below,
                ' and index 8 keeps the default value 0.
                intColCount = 3 + 4 + 1 '予備
                ReDim intColCode(intColCount)
                intColCode(0) = KikaiShashinColCode.ColNo
                intColCode(1) = KikaiShashinColCode.ColCheckSubmitPic
                intColCode(2) = KikaiShashinColCode.ColTakePicDate
                intColCode(3) = KikaiShashinColCode.ColMachineNum
                intColCode(4) = KikaiShashinColCode.ColMachineType
                intColCode(5) = KikaiShashinColCode.ColMaker
                intColCode(6) = KikaiShashinColCode.ColModel
                intColCode(7) = KikaiShashinColCode.ColSerialNum
            Case 26
                ' A count of 7 gives 8 slots, and indices 0 to 6 are filled. This layout has no
                ' machine number or machine type column, and it ends with ColBiko.
                intColCount = 3 + 3 + 1 '予備
                ReDim intColCode(intColCount)
                intColCode(0) = KikaiShashinColCode.ColNo
                intColCode(1) = KikaiShashinColCode.ColCheckSubmitPic
                intColCode(2) = KikaiShashinColCode.ColTakePicDate
                intColCode(3) = KikaiShashinColCode.ColMaker
                intColCode(4) = KikaiShashinColCode.ColModel
                intColCode(5) = KikaiShashinColCode.ColSerialNum
                intColCode(6) = KikaiShashinColCode.ColBiko

            Case 27
                intColCount = 3 + 3 + 1 '予備
                ReDim intColCode(intColCount)
                ' Unlike 26, this layout has no ColNo and starts with the submit check column. It
                ' includes ColMachineType instead.
                intColCode(0) = KikaiShashinColCode.ColCheckSubmitPic
                intColCode(1) = KikaiShashinColCode.ColTakePicDate
                intColCode(2) = KikaiShashinColCode.ColMachineType
                intColCode(3) = KikaiShashinColCode.ColMaker
                intColCode(4) = KikaiShashinColCode.ColModel
                intColCode(5) = KikaiShashinColCode.ColSerialNum
                intColCode(6) = KikaiShashinColCode.ColBiko


            Case 33
                ' ShowType 1 replaces model and serial number with maximum load and total vehicle
                ' weight, and both branches keep the count of 7. ColMachineType appears in both
                ' branches, but GetKikaiShashinColWidth returns 0 for it when PrefCode is 33.
                If ShowType = 1 Then
                    intColCount = 3 + 3 + 1  '予備
                    ReDim intColCode(intColCount)
                    intColCode(0) = KikaiShashinColCode.ColNo
                    intColCode(1) = KikaiShashinColCode.ColCheckSubmitPic
                    intColCode(2) = KikaiShashinColCode.ColTakePicDate
                    intColCode(3) = KikaiShashinColCode.ColMachineType
                    intColCode(4) = KikaiShashinColCode.ColMaker
                    intColCode(5) = KikaiShashinColCode.ColMaxLoad
                    intColCode(6) = KikaiShashinColCode.ColCarWeight
                Else
                    intColCount = 3 + 3 + 1 '予備
                    ReDim intColCode(intColCount)
                    intColCode(0) = KikaiShashinColCode.ColNo
                    intColCode(1) = KikaiShashinColCode.ColCheckSubmitPic
                    intColCode(2) = KikaiShashinColCode.ColTakePicDate
                    intColCode(3) = KikaiShashinColCode.ColMachineType
                    intColCode(4) = KikaiShashinColCode.ColMaker
                    intColCode(5) = KikaiShashinColCode.ColModel
                    intColCode(6) = KikaiShashinColCode.ColSerialNum
                End If
            Case 36
                ' Same codes and count as the 106 layout.
                intColCount = 3 + 4 + 1
                ReDim intColCode(intColCount)
                intColCode(0) = KikaiShashinColCode.ColNo
                intColCode(1) = KikaiShashinColCode.ColCheckSubmitPic
                intColCode(2) = KikaiShashinColCode.ColTakePicDate
                intColCode(3) = KikaiShashinColCode.ColMachineNum
                intColCode(4) = KikaiShashinColCode.ColMachineType
                intColCode(5) = KikaiShashinColCode.ColMaker
                intColCode(6) = KikaiShashinColCode.ColModel
                intColCode(7) = KikaiShashinColCode.ColSerialNum

            Case Else

                Exit Sub
            End Select

            ' The array and its count go to the form's GetColCode only after Text and the Set
            ' properties have been assigned.
            With FormKikaiShashin
                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = PrefCode
                .SetShowType = ShowType
                .GetColCode(intColCode, intColCount)
                .StartPosition = FormStartPosition.CenterScreen
                ' The button is placed 25 below the grid, and then the panel is sized to end 25
                ' below the button. Keep this order, because the panel height reads the button's
                ' updated Bottom.
                .btnMakeKikaiIchiran.Top = .dgvKikaiShashinData.Bottom + 25
                .pnlSheet.Height = .btnMakeKikaiIchiran.Bottom + 25
                ' ShowDialog blocks until the user closes the form, and only then is the form
                ' disposed.
                .ShowDialog()
                If Not FormKikaiShashin Is Nothing Then
                    .Dispose()
                End If
            End With


        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "列コードから列名を返す"
    ''' <summary>
    ''' Returns the header text for a column. vbCrLf splits some labels over two lines. PrefCode
    ''' changes the wording for three codes; for example, ColSerialNum gives one label for 26 or 27,
    ''' another for 33, and a third for every other value.
    ''' </summary>
    Public Function GetKikaiShashinColName(ByVal ColCode As Integer, ByVal PrefCode As Long) As String
        Try
            ' Set first so that a code matching no Case, or an exception, returns an empty string.
            GetKikaiShashinColName = ""
            Select Case ColCode
                Case KikaiShashinColCode.ColNo
                    GetKikaiShashinColName = "一覧表" & vbCrLf & "の番号"
                Case KikaiShashinColCode.ColCheckSubmitPic
                    GetKikaiShashinColName = "写真を" & vbCrLf & "提出する"
                Case KikaiShashinColCode.ColTakePicDate
                    GetKikaiShashinColName = "撮影年月日"
                Case KikaiShashinColCode.ColMachineNum
                    GetKikaiShashinColName = "車両番号等"
                Case KikaiShashinColCode.ColMachineType
                    Select Case PrefCode
                        Case 26, 27
                            GetKikaiShashinColName = "建設機械の名称"
                        Case Else
                            GetKikaiShashinColName = "建設機械の区分"
                    End Select

                Case KikaiShashinColCode.ColMaker
                    GetKikaiShashinColName = "メーカー名"
                Case KikaiShashinColCode.ColModel
                    Select Case PrefCode
                        Case 26, 27
                            GetKikaiShashinColName = "型式・年式"
                        Case Else
                            GetKikaiShashinColName = "型式"
                    End Select
                Case KikaiShashinColCode.ColSerialNum
                    Select Case PrefCode
                        Case 26, 27
                            GetKikaiShashinColName = "車体番号・" & vbCrLf & "機番"
                        Case 33
                            GetKikaiShashinColName = "製造番号"
                        Case Else
                            GetKikaiShashinColName = "車体番号"
                    End Select
                Case KikaiShashinColCode.ColBiko
                    GetKikaiShashinColName = "その他"
                Case KikaiShashinColCode.ColMaxLoad
                    GetKikaiShashinColName = "最大積載量"
                Case KikaiShashinColCode.ColCarWeight
                    GetKikaiShashinColName = "車両総重量"
            End Select

        Catch ex As Exception
            GetKikaiShashinColName = ""

        End Try

    End Function
#End Region
#Region "列コードから列幅を返す"
    ''' <summary>
    ''' Looks up a width from KikaiShashinColWidth. An unknown code or an exception returns Nothing,
    ''' which as an Integer is 0. Example: ColMaker gives 130 for any PrefCode, while ColMachineType
    ''' gives 0 under 33 and 150 otherwise.
    ''' </summary>
    Public Function GetKikaiShashinColWidth(ByVal ColCode As Integer, ByVal PrefCode As Long) As Integer
        Try
            GetKikaiShashinColWidth = Nothing
            Select Case ColCode
                Case KikaiShashinColCode.ColNo
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColNoWidth
                Case KikaiShashinColCode.ColCheckSubmitPic
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColCheckSubmitPicWidth
                Case KikaiShashinColCode.ColTakePicDate
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColTakePicDateWidth
                Case KikaiShashinColCode.ColMachineNum
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColMachineNumWidth
                Case KikaiShashinColCode.ColMachineType
                    Select Case PrefCode
                    Case 33
                        GetKikaiShashinColWidth = 0
                    Case Else
                        GetKikaiShashinColWidth = KikaiShashinColWidth.ColMachineTypeWidth
                    End Select
                Case KikaiShashinColCode.ColMaker
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColMakerWidth
                Case KikaiShashinColCode.ColModel
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColModelWidth
                Case KikaiShashinColCode.ColSerialNum
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColSerialNumWidth
                Case KikaiShashinColCode.ColBiko
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColBikoWidth
                Case KikaiShashinColCode.ColMaxLoad
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColMaxLoadWidth
                Case KikaiShashinColCode.ColCarWeight
                    GetKikaiShashinColWidth = KikaiShashinColWidth.ColCarWeightWidth
            End Select

        Catch ex As Exception
            GetKikaiShashinColWidth = Nothing
        End Try

    End Function
#End Region

#Region "列コード・列幅"
    ''' <summary>
    ''' These values are what MakeKikaiShashin stores in intColCode and what both lookup functions
    ''' switch on. They identify columns only; the display order comes from the array position.
    ''' </summary>
    Public Enum KikaiShashinColCode As Integer
        ColNo = 0
        ColCheckSubmitPic = 1
        ColTakePicDate = 2
        ColMachineNum = 3
        ColMachineType = 4
        ColMaker = 5
        ColModel = 6
        ColSerialNum = 7
        ColBiko = 8
        ColMaxLoad = 9
        ColCarWeight = 10
    End Enum

    ''' <summary>
    ''' Fixed widths per column, read only through GetKikaiShashinColWidth. Example: the eight
    ''' columns of the 106 layout add up to 70 + 80 + 95 + 100 + 150 + 130 + 100 + 100 = 825.
    ''' </summary>
    Public Enum KikaiShashinColWidth As Integer
        ColNoWidth = 70
        ColCheckSubmitPicWidth = 80
        ColTakePicDateWidth = 95
        ColMachineNumWidth = 100
        ColMachineTypeWidth = 150
        ColMakerWidth = 130
        ColModelWidth = 100
        ColSerialNumWidth = 100
        ColBikoWidth = 150
        ColMaxLoadWidth = 95
        ColCarWeightWidth = 95
    End Enum
#End Region

End Module
