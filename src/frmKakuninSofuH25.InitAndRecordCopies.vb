' Fills this form's combo boxes and staff lists from the staff records, lays out the sheet panel,
' and provides helpers that blank-check, reset and copy office data records. ShokuinRec records
' are filtered by ○ marks in their Bunrui slots into the Sennin, Sekininsha and Shiyonin arrays,
' each paired with a count. The Sekininsha and Shiyonin combo fillers read those arrays only up to
' their counts, so LoadKeiShiyoShokuin must run before InitCboSekininsha and InitCboShiyonin.
' SetDefaultEigyoshoDataRec writes the blank values that CheckShuEigyoshoDataExist treats as
' empty, and CopyEigyoshoDataArry resets each target entry before copying into it. Errors are
' swallowed throughout, by On Error Resume Next or by a Try/Catch that exits quietly.
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the permit-authority list with 49 entries: entry 0 is blank, entry 1 is the national
    ''' minister's permit, and entries 2 to 48 are the 47 prefectural governor permits from Hokkaido
    ''' through Okinawa.
    ''' </summary>
    Public Sub InitCboMinCode()
        Dim ComboItems As System.Windows.Forms.ComboBox.ObjectCollection

        ' With Resume Next, a failing call is skipped and the next line runs, so a partly filled
        ' list can remain.
        On Error Resume Next

        With cboMinCode
            ' DropDownList blocks free typing, so the selection is always one of the listed
            ' entries or none.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .MaxDropDownItems = 16
            ComboItems = .Items
            With ComboItems
                .Clear()

                .Add("")
                .Add("国土交通大臣許可")
                .Add("北海道知事許可")
                .Add("青森県知事許可")
                .Add("岩手県知事許可")
                .Add("宮城県知事許可")
                .Add("秋田県知事許可")
                .Add("山形県知事許可")
                .Add("福島県知事許可")
                .Add("茨城県知事許可")
                .Add("栃木県知事許可")
                .Add("群馬県知事許可")
                .Add("埼玉県知事許可")
                .Add("千葉県知事許可")
                .Add("東京都知事許可")
                .Add("神奈川県知事許可")
                .Add("新潟県知事許可")
                .Add("富山県知事許可")
                .Add("石川県知事許可")
                .Add("福井県知事許可")
                .Add("山梨県知事許可")
                .Add("長野県知事許可")
                .Add("岐阜県知事許可")
                .Add("静岡県知事許可")
                .Add("愛知県知事許可")
                .Add("三重県知事許可")
                .Add("滋賀県知事許可")
                .Add("京都府知事許可")
                .Add("大阪府知事許可")
                .Add("兵庫県知事許可")
                .Add("奈良県知事許可")
                .Add("和歌山県知事許可")
                .Add("鳥取県知事許可")
                .Add("島根県知事許可")
                .Add("岡山県知事許可")
                .Add("広島県知事許可")
                .Add("山口県知事許可")
                .Add("徳島県知事許可")
                .Add("香川県知事許可")
                .Add("愛媛県知事許可")
                .Add("高知県知事許可")
                .Add("福岡県知事許可")
                .Add("佐賀県知事許可")
                .Add("長崎県知事許可")
                .Add("熊本県知事許可")
                .Add("大分県知事許可")
                .Add("宮崎県知事許可")
                .Add("鹿児島県知事許可")
                .Add("沖縄県知事許可")
            End With
            'UPGRADE_NOTE: オブジェクト ComboItems をクリーンアップしました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            ComboItems = Nothing
        End With

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds the Sennin array and fills the name combos with staff whose Bunrui slots 0 and 1 both
    ''' hold ○, whose slot 9 does not hold ○, and whose slot 10 is empty.
    ''' </summary>
    Private Sub InitCboSenninName()
        Dim bEigShokuHyo As Boolean

        Dim Index As Integer

        Dim TempSt As String

        Dim TempDt As Date
        Try
            Cursor.Current = Cursors.WaitCursor
            ' DropDown, unlike DropDownList, lets the user type a name that is not in the list, up
            ' to the MaxLength of 50 characters.
            cboSenninName0.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName1.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName2.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName3.DropDownStyle = ComboBoxStyle.DropDown
            cboSenninName0.MaxDropDownItems = 16
            cboSenninName1.MaxDropDownItems = 16
            cboSenninName2.MaxDropDownItems = 16
            cboSenninName3.MaxDropDownItems = 16
            cboSenninName0.MaxLength = 50
            cboSenninName1.MaxLength = 50
            cboSenninName2.MaxLength = 50
            cboSenninName3.MaxLength = 50
            SenninTotal = 0
            bEigShokuHyo = False

            ' Sennin starts with two slots and grows to an upper bound equal to SenninTotal, so
            ' one unused slot always follows the last filled one; e.g. after three matches the
            ' upper bound is 3 and slots 0 to 2 are filled. Readers must use SenninTotal, not the
            ' array length.
            ReDim Sennin(1)

            cboSenninName0.Items.Clear()
            cboSenninName1.Items.Clear()
            cboSenninName2.Items.Clear()
            For Index = 0 To ShokuinRec.Length - 1
                With ShokuinRec(Index)
                    '営業所職員と事業所職員は逆にしていますのでご注意ください
                    If .Bunrui(0) = "○" Then
                        If .Bunrui(1) = "○" Then
                            If (.Bunrui(9) <> "○") Then
                                If Len(.Bunrui(10)) <= 0 Then
                                    bEigShokuHyo = True
                                End If
                            End If
                        End If
                    End If
                    If bEigShokuHyo Then
                        SenninTotal = SenninTotal + 1
                        If SenninTotal > 1 Then
                            ReDim Preserve Sennin(SenninTotal)
                        End If
                        ' The family and given names are joined by a full-width space, and the
                        ' outer Trim applies to the joined result.
                        TempSt = Trim(.Namae(0)) & "　" & Trim(.Namae(1))
                        TempSt = Trim(TempSt)
                        ' A blank or unparseable birth string becomes the default Date, which
                        ' other code compares with Nothing to mean no birthday.
                        If Len(.Born) > 0 AndAlso IsDate2(.Born) Then
                            TempDt = CDate2(.Born)
                        Else
                            TempDt = Nothing
                        End If
                        Sennin(SenninTotal - 1).sName = TempSt
                        Sennin(SenninTotal - 1).dBirthday = TempDt

                        ' Each qualifying name is added to all four combos in the same order, so
                        ' every combo lists the same index for the same person.
                        cboSenninName0.Items.Add(TempSt)
                        cboSenninName1.Items.Add(TempSt)
                        cboSenninName2.Items.Add(TempSt)
                        cboSenninName3.Items.Add(TempSt)
                    End If
                    ' The flag is reset for each record so that one match does not carry over into
                    ' the next record.
                    bEigShokuHyo = False
                End With
            Next Index
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lists the Sekininsha names in order, reading only the first SekininshaTotal entries. It
    ''' depends on LoadKeiShiyoShokuin having filled the array and the count, and it never shows the
    ''' spare slot.
    ''' </summary>
    Private Sub InitCboSekininsha()
        Dim ComboItems As System.Windows.Forms.ComboBox.ObjectCollection

        Dim Index As Integer

        On Error Resume Next

        cboSekininshaName.DropDownStyle = ComboBoxStyle.DropDown
        cboSekininshaName.MaxDropDownItems = 16
        cboSekininshaName.MaxLength = 50
        ComboItems = cboSekininshaName.Items
        With ComboItems

            .Clear()
            For Index = 0 To SekininshaTotal - 1
                .Add(Sekininsha(Index).sName)
            Next Index

        End With
        'UPGRADE_NOTE: オブジェクト ComboItems をクリーンアップしました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        ComboItems = Nothing

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Lists the Shiyonin names, reading only the first ShiyoninTotal entries. LoadKeiShiyoShokuin
    ''' must fill the array and the count first.
    ''' </summary>
    Private Sub InitCboShiyonin()
        Dim ComboItems As System.Windows.Forms.ComboBox.ObjectCollection

        Dim Index As Integer

        On Error Resume Next

        cboShiyoninName.DropDownStyle = ComboBoxStyle.DropDown
        cboShiyoninName.MaxDropDownItems = 16
        cboShiyoninName.MaxLength = 50
        ComboItems = cboShiyoninName.Items
        With ComboItems

            .Clear()
            For Index = 0 To ShiyoninTotal - 1
                .Add(Shiyonin(Index).sName)
            Next Index

        End With
        'UPGRADE_NOTE: オブジェクト ComboItems をクリーンアップしました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        ComboItems = Nothing

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One pass over ShokuinRec fills two independent lists. Bunrui slot 3 qualifies a record for
    ''' Sekininsha and slot 12 qualifies it for Shiyonin, and both also require slot 9 not to hold ○
    ''' and slot 10 to be empty. A record can appear in both lists.
    ''' </summary>
    Private Sub LoadKeiShiyoShokuin()
        Dim bKeiShiyoShok As Boolean

        Dim Index As Integer

        Dim TempSt As String

        Dim TempDt As Date
        Try
            Cursor.Current = Cursors.WaitCursor
            SekininshaTotal = 0
            ShiyoninTotal = 0
            bKeiShiyoShok = False

            ' Both arrays grow the same way as Sennin: two initial slots, an upper bound equal to
            ' the count once it passes 1, and always one spare slot.
            ReDim Sekininsha(1)
            ReDim Shiyonin(1)
            For Index = 0 To ShokuinRec.Length - 1
                With ShokuinRec(Index)
                    '営業所職員と事業所職員は逆にしていますのでご注意ください
                    If .Bunrui(3) = "○" Then
                        If (.Bunrui(9) <> "○") Then
                            If Len(.Bunrui(10)) <= 0 Then
                                bKeiShiyoShok = True
                            End If
                        End If
                    End If
                    If bKeiShiyoShok Then
                        SekininshaTotal = SekininshaTotal + 1
                        If SekininshaTotal > 1 Then
                            ReDim Preserve Sekininsha(SekininshaTotal)
                        End If
                        TempSt = Trim(.Namae(0)) & "　" & Trim(.Namae(1))
                        TempSt = Trim(TempSt)
                        If Len(.Born) > 0 AndAlso IsDate2(.Born) Then
                            TempDt = CDate2(.Born)
                        Else
                            TempDt = Nothing
                        End If
                        Sekininsha(SekininshaTotal - 1).sName = TempSt
                        Sekininsha(SekininshaTotal - 1).dBirthday = TempDt
                    End If
                    ' The flag is reset between the two tests so that the Shiyonin decision does
                    ' not inherit the Sekininsha result.
                    bKeiShiyoShok = False
                    If .Bunrui(12) = "○" Then
                        If (.Bunrui(9) <> "○") Then
                            If Len(.Bunrui(10)) <= 0 Then
                                bKeiShiyoShok = True
                            End If
                        End If
                    End If
                    If bKeiShiyoShok Then
                        ShiyoninTotal = ShiyoninTotal + 1
                        If ShiyoninTotal > 1 Then
                            ReDim Preserve Shiyonin(ShiyoninTotal)
                        End If
                        TempSt = Trim(.Namae(0)) & "　" & Trim(.Namae(1))
                        TempSt = Trim(TempSt)
                        If Len(.Born) > 0 AndAlso IsDate2(.Born) Then
                            TempDt = CDate2(.Born)
                        Else
                            TempDt = Nothing
                        End If
                        Shiyonin(ShiyoninTotal - 1).sName = TempSt
                        Shiyonin(ShiyoninTotal - 1).dBirthday = TempDt
                    End If
                    bKeiShiyoShok = False

                End With
            Next Index
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Maximizes the form, places pnlSheet inside the right-hand split panel with a shadow panel
    ''' behind it, and centers the title over a backdrop panel.
    ''' </summary>
    Private Sub InitPnlSheet()
        splContBase.Dock = DockStyle.Fill

        WindowState = FormWindowState.Maximized

        ' Scrolling is off while positions are computed, and it is turned back on once layout is
        ' done so that an oversized sheet can still be scrolled.
        splContBase.Panel2.AutoScroll = False
        With pnlSheet
            ' An axis is centered only when at least 40 px are spare along it. Otherwise the sheet
            ' sits at a 20 px margin on that axis.
            If splContBase.Panel2.Width > .Width + 40 Then
                .Left = (splContBase.Panel2.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If splContBase.Panel2.Height > .Height + 40 Then
                .Top = (splContBase.Panel2.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            ' When only one axis is centered, that axis is pulled 8 px toward the origin. For
            ' example, a panel 1000 wide, a sheet 800 wide and a sheet too tall to fit give Left
            ' 100 and Top 20, and then Left becomes 92. When neither axis fits, both margins
            ' shrink to 10.
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            ' The shadow has the same size as the sheet and is offset 10 px right and down.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centered across the sheet width when it is narrower than the sheet.
            ' Otherwise it is placed at 20.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backdrop panel matches the label's size and is offset 5 px right and down.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        splContBase.Panel2.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Returns True as soon as any EigyoshoData entry holds a value other than empty or the default
    ''' markers written by SetDefaultEigyoshoDataRec. An empty array, or any exception, returns
    ''' False.
    ''' </summary>
    Private Function CheckShuEigyoshoDataExist() As Boolean
        Dim bEigyoshoDataExist As Boolean

        Dim Index As Integer

        Dim Index2 As Integer
        Try
            bEigyoshoDataExist = False
            For Index = 0 To ShuEigyoshoRec.EigyoshoData.Length - 1
                With ShuEigyoshoRec.EigyoshoData(Index)
                    ' Each text field counts as blank when it is empty or equals its default
                    ' marker, so a freshly reset record counts as blank. For example, a
                    ' sKeiShiyoJuminhyo value of "1#" makes the record count as data.
                    If .dSubmitDate = Nothing _
                    AndAlso Len(.sMinCode) <= 0 _
                    AndAlso .iPmtCheck0 <= 0 _
                    AndAlso .iPmtCheck1 <= 0 _
                    AndAlso Len(.sPmtYear) <= 0 _
                    AndAlso Len(.sPmtNo) <= 0 _
                    AndAlso Len(.sOfficeName) <= 0 _
                    AndAlso Len(.sOfficeAddress) <= 0 _
                    AndAlso Len(.sKeiShiyoName) <= 0 _
                    AndAlso .dKeiShiyoBirthday = Nothing _
                    AndAlso (Len(.sKeiShiyoJuminhyo) <= 0 OrElse .sKeiShiyoJuminhyo = "0#") _
                    AndAlso (Len(.sKeiShiyoHoken) <= 0 OrElse .sKeiShiyoHoken = "0#") _
                    AndAlso (Len(.sKeiShiyoToki) <= 0 OrElse .sKeiShiyoToki = "0#") _
                    AndAlso (Len(.sKeiShiyoKyoka) <= 0 OrElse .sKeiShiyoKyoka = "0#") _
                    AndAlso (Len(.sKeiShiyoIninjo) <= 0 OrElse .sKeiShiyoIninjo = "0") _
                    AndAlso (Len(.sHokenKanyu) <= 0 OrElse .sHokenKanyu = "0#0") _
                    AndAlso (Len(.sOfficeDocument) <= 0 OrElse .sOfficeDocument = "0#0#0#0") Then
                        ' A blank header jumps to the per-slot check. Any non-blank header field
                        ' falls through, sets True and leaves the loop.
                        GoTo CheckShuEigyoshoDataExist_CheckSenninData
                    End If
                    bEigyoshoDataExist = True
                    Exit For
CheckShuEigyoshoDataExist_CheckSenninData:
                    If Not bEigyoshoDataExist Then
                        ' Only the first SenninPageNum slots are checked. If the arrays are
                        ' shorter than that, the index error lands in the Catch, which returns
                        ' False.
                        For Index2 = 0 To SenninPageNum - 1
                            ' The empty Then branch means the slot is blank. The Else branch marks
                            ' data as found.
                            If Len(.sSenninName(Index2)) <= 0 _
                            AndAlso .dSenninBirthday(Index2) = Nothing _
                            AndAlso (Len(.sSenninJuminhyo(Index2)) <= 0 OrElse .sSenninJuminhyo(Index2) = "0#") _
                            AndAlso (Len(.sSenninHoken(Index2)) <= 0 OrElse .sSenninHoken(Index2) = "0#") _
                            AndAlso (Len(.sSenninKeiken(Index2)) <= 0 OrElse .sSenninKeiken(Index2) = "0#0#0#0") Then
                            Else
                                bEigyoshoDataExist = True
                                Exit For
                            End If
                        Next Index2
                    End If
                    ' Ends the outer loop once any slot is found to hold data.
                    If bEigyoshoDataExist Then
                        Exit For
                    End If
                End With
            Next Index
            CheckShuEigyoshoDataExist = bEigyoshoDataExist
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets the record in place to blank values: empty strings, Nothing dates, zero checks and
    ''' marker strings. Its sennin arrays are sized to exactly SenninPageNum slots, or left empty
    ''' when SenninPageNum is 0.
    ''' </summary>
    Private Sub SetDefaultEigyoshoDataRec(ByRef rec As EigyoshoDataRec)
        Dim Index As Integer
        Try
            With rec
                .dSubmitDate = Nothing
                .sMinCode = ""
                .iPmtCheck0 = 0
                .iPmtCheck1 = 0
                .sPmtYear = ""
                .sPmtNo = ""
                .sOfficeName = ""
                .sOfficeAddress = ""
                .sKeiShiyoName = ""
                .dKeiShiyoBirthday = Nothing
                ' These marker strings must match the ones that CheckShuEigyoshoDataExist treats
                ' as blank.
                .sKeiShiyoJuminhyo = "0#"
                .sKeiShiyoHoken = "0#"
                .sKeiShiyoToki = "0#"
                .sKeiShiyoKyoka = "0#"
                .sKeiShiyoIninjo = "0"
                ReDim .sSenninName(0 To SenninPageNum - 1)
                ReDim .dSenninBirthday(0 To SenninPageNum - 1)
                ReDim .sSenninJuminhyo(0 To SenninPageNum - 1)
                ReDim .sSenninHoken(0 To SenninPageNum - 1)
                ReDim .sSenninKeiken(0 To SenninPageNum - 1)
                For Index = 0 To SenninPageNum - 1
                    .sSenninName(Index) = ""
                    .dSenninBirthday(Index) = Nothing
                    .sSenninJuminhyo(Index) = "0#"
                    .sSenninHoken(Index) = "0#"
                    .sSenninKeiken(Index) = "0#0#0#0"
                Next Index
                .sHokenKanyu = "0#0"
                .sOfficeDocument = "0#0#0#0"
            End With
        Catch ex As Exception
            ' On an exception, fields that were already reset stay reset and the remaining fields
            ' keep their old values.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies every field of baseRec into targetRec.
    ''' </summary>
    Private Sub CopyEigyoshoDataRec(ByVal baseRec As EigyoshoDataRec, ByRef targetRec As EigyoshoDataRec)
        Try
            With targetRec
                .dSubmitDate = baseRec.dSubmitDate
                .sMinCode = baseRec.sMinCode
                .iPmtCheck0 = baseRec.iPmtCheck0
                .iPmtCheck1 = baseRec.iPmtCheck1
                .sPmtYear = baseRec.sPmtYear
                .sPmtNo = baseRec.sPmtNo
                .sOfficeName = baseRec.sOfficeName
                .sOfficeAddress = baseRec.sOfficeAddress
                .sKeiShiyoName = baseRec.sKeiShiyoName
                .dKeiShiyoBirthday = baseRec.dKeiShiyoBirthday
                .sKeiShiyoJuminhyo = baseRec.sKeiShiyoJuminhyo
                .sKeiShiyoHoken = baseRec.sKeiShiyoHoken
                .sKeiShiyoToki = baseRec.sKeiShiyoToki
                .sKeiShiyoKyoka = baseRec.sKeiShiyoKyoka
                .sKeiShiyoIninjo = baseRec.sKeiShiyoIninjo
                ' Clone gives the target its own arrays, so writing an element of the target does
                ' not change baseRec. The elements are strings and Date values, so the shallow
                ' Clone separates them fully.
                .sSenninName = baseRec.sSenninName.Clone
                .dSenninBirthday = baseRec.dSenninBirthday.Clone
                .sSenninJuminhyo = baseRec.sSenninJuminhyo.Clone
                .sSenninHoken = baseRec.sSenninHoken.Clone
                .sSenninKeiken = baseRec.sSenninKeiken.Clone
                .sHokenKanyu = baseRec.sHokenKanyu
                .sOfficeDocument = baseRec.sOfficeDocument
            End With
        Catch ex As Exception
            ' If a base array is Nothing, Clone throws, and the fields after it keep whatever
            ' values they held before.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds targetArry.EigyoshoData as an entry-by-entry copy of baseArry.
    ''' </summary>
    Private Sub CopyEigyoshoDataArry(ByVal baseArry As EigyoshoDataArry, ByRef targetArry As EigyoshoDataArry)
        Dim Index As Integer
        Try
            ' ReDim without Preserve discards the old target entries and matches the base length.
            ReDim targetArry.EigyoshoData(0 To baseArry.EigyoshoData.Length - 1)
            For Index = 0 To baseArry.EigyoshoData.Length - 1
                ' Each entry is reset first, so it has sized arrays and default markers even if
                ' the copy stops partway through.
                SetDefaultEigyoshoDataRec(targetArry.EigyoshoData(Index))
                CopyEigyoshoDataRec(baseArry.EigyoshoData(Index), targetArry.EigyoshoData(Index))
            Next Index
        Catch ex As Exception
            ' If baseArry.EigyoshoData is Nothing, reading its Length throws before the ReDim
            ' runs, which leaves the target unchanged.
            Exit Sub
        End Try
    End Sub

End Class
