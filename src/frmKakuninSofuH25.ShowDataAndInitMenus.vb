' Fills this form's controls from one office record and puts icons on its menus and toolbar
' buttons. ShowSelectedEigyoshoData copies plain text fields into text and combo boxes and decodes
' the record's "#"-separated fields: a part equal to 1 checks a box, and in some fields a second
' part fills a matching text box. The permit, responsible-person and employee sections are written
' only while their panels are visible. bShow is raised for the whole fill and lowered, with the
' cursor restored, on both the normal and the exception path, and any exception ends the fill
' silently. InitMnu and InitTlb read from the same image list on frmIcon with the same keys, so
' each toolbar button shows the same picture as its matching menu item.
Imports ADODB
Imports Microsoft.Office.Interop


Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

#Region "メソッド"

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' 選択されている営業所の情報を表示する
    ''' </summary>
    ''' <param name="EigyoshoRec">営業所レコード</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub ShowSelectedEigyoshoData(ByVal EigyoshoRec As EigyoshoDataRec)

        ' Holds the parts of whichever "#"-separated field is being decoded. Each Split call below
        ' replaces the previous array, so a block may only index parts of its own field.
        Dim sList() As String

        ' The whole fill sits in one Try. An exception at any step skips every control after it,
        ' so those controls keep the values from the previously shown record, while the controls
        ' already written keep the new ones.
        Try

            ' Paired with the resets at the end of the Try and in the Catch, so the wait cursor
            ' never outlives this call.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '画面に表示する
            bShow = True

            ' Page 1 or lower disables the previous-copy button, and page 2 and above enables it,
            ' so CurrentPage must be set before this method runs.
            If (CurrentPage < 2) Then   '2010.06.04
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            '許可番号パネル
            If (pnlKyokaNum.Visible = True) Then
                ' Permit controls are written only while the panel is visible. When it is hidden
                ' they keep whatever they held before.
                cboMinCode.Text = EigyoshoRec.sMinCode

                ' Only the exact value 1 checks the box. 0, 2 or any other value clears it.
                If (EigyoshoRec.iPmtCheck0 = 1) Then
                    chkPmt0.Checked = True
                Else
                    chkPmt0.Checked = False
                End If

                If (EigyoshoRec.iPmtCheck1 = 1) Then
                    chkPmt1.Checked = True
                Else
                    chkPmt1.Checked = False
                End If

                ' A year is shown only when it is numeric and within 0 to 99, padded to two
                ' digits. For example "5" shows "05", while "120" or "abc" shows blank.
                If (IsNumeric(EigyoshoRec.sPmtYear)) Then
                    ' CInt rounds, so "7.6" becomes 8 and shows "08". A numeric string beyond the
                    ' Integer range, such as "1e20", throws here and ends the whole fill through
                    ' the Catch.
                    If (CInt(EigyoshoRec.sPmtYear) < 0 OrElse CInt(EigyoshoRec.sPmtYear) > 99) Then
                        txtPmtYear.Text = ""
                    Else
                        txtPmtYear.Text = CInt(EigyoshoRec.sPmtYear).ToString("00")
                    End If
                Else
                    txtPmtYear.Text = ""
                End If

                ' Only 0 to 999999 is shown, padded to six digits. "42" shows "000042", and
                ' "1000000" or more shows blank.
                If (IsNumeric(EigyoshoRec.sPmtNo)) Then
                    ' The range test runs on a Double first, so a huge number such as "5000000000"
                    ' is rejected before CInt could overflow. Math.Round and CInt both round
                    ' halves to even, so the test and the displayed value agree: "999999.5" rounds
                    ' to 1000000 and shows blank.
                    If (Math.Round(CDbl(EigyoshoRec.sPmtNo)) < 0 OrElse Math.Round(CDbl(EigyoshoRec.sPmtNo)) > 999999) Then
                        txtPmtNo.Text = ""
                    Else
                        txtPmtNo.Text = CInt(EigyoshoRec.sPmtNo).ToString("000000")
                    End If
                Else
                    txtPmtNo.Text = ""
                End If
            End If

            '営業所情報
            txtOfficeName.Text = EigyoshoRec.sOfficeName
            ' Office name and address are copied unconditionally, whichever panels are visible.
            txtOfficeAddress.Text = EigyoshoRec.sOfficeAddress

            '責任者
            If (pnlSekininsha.Visible = True) Then
                ' This panel reads the same sKeiShiyo fields as the employee panel below, so if
                ' both are visible they show the same person's data.
                cboSekininshaName.Text = EigyoshoRec.sKeiShiyoName
                ' The birthday is compared with Nothing, the default value of its type, so an
                ' unset birthday leaves the box blank instead of going through
                ' ConvertToDateFromNum.
                If (EigyoshoRec.dKeiShiyoBirthday <> Nothing) Then
                    txtSekininshaBirthday.Text = ConvertToDateFromNum(EigyoshoRec.dKeiShiyoBirthday, False, False, False)
                Else
                    txtSekininshaBirthday.Text = ""
                End If
                ' The field is decoded as "flag#text": part 0 drives the checkbox and part 1 fills
                ' the text box. For example "1#copy" checks the box and shows "copy", while
                ' "0#copy" clears it but still shows "copy".
                sList = Split(EigyoshoRec.sKeiShiyoJuminhyo, "#")
                ' A value with no "#" yields fewer than two parts, so both controls are cleared
                ' rather than indexing a missing part. Parts after the second are ignored.
                If (sList.Length < 2) Then
                    chkSekininshaJuminhyo.Checked = False
                    txtSekininshaJuminhyoOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        ' A non-numeric flag falls to the Else and clears the box. CInt also
                        ' rounds, so a flag of "1.4" counts as 1 and checks it.
                        If (CInt(sList(0)) = 1) Then
                            chkSekininshaJuminhyo.Checked = True
                        Else
                            chkSekininshaJuminhyo.Checked = False
                        End If
                    Else
                        chkSekininshaJuminhyo.Checked = False
                    End If
                    ' The text part is shown as stored, even when the flag leaves the box
                    ' unchecked.
                    txtSekininshaJuminhyoOr.Text = sList(1)
                End If
                ' The Hoken, Toki and Kyoka fields below use the same "flag#text" decoding as
                ' Juminhyo, each driving its own checkbox and text box pair.
                sList = Split(EigyoshoRec.sKeiShiyoHoken, "#")
                If (sList.Length < 2) Then
                    chkSekininshaHoken.Checked = False
                    txtSekininshaHokenOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSekininshaHoken.Checked = True
                        Else
                            chkSekininshaHoken.Checked = False
                        End If
                    Else
                        chkSekininshaHoken.Checked = False
                    End If
                    txtSekininshaHokenOr.Text = sList(1)
                End If
                sList = Split(EigyoshoRec.sKeiShiyoToki, "#")
                If (sList.Length < 2) Then
                    chkSekininshaToki.Checked = False
                    txtSekininshaTokiOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSekininshaToki.Checked = True
                        Else
                            chkSekininshaToki.Checked = False
                        End If
                    Else
                        chkSekininshaToki.Checked = False
                    End If
                    txtSekininshaTokiOr.Text = sList(1)
                End If
                sList = Split(EigyoshoRec.sKeiShiyoKyoka, "#")
                If (sList.Length < 2) Then
                    chkSekininshaKyoka.Checked = False
                    txtSekininshaKyokaOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSekininshaKyoka.Checked = True
                        Else
                            chkSekininshaKyoka.Checked = False
                        End If
                    Else
                        chkSekininshaKyoka.Checked = False
                    End If
                    txtSekininshaKyokaOr.Text = sList(1)
                End If
            End If

            '使用人
            If (pnlShiyonin.Visible = True) Then
                ' Fills the employee panel from the same sKeiShiyo fields as the
                ' responsible-person panel. This panel, however, decodes only the Juminhyo and
                ' Hoken pairs and the Ininjo flag.
                cboShiyoninName.Text = EigyoshoRec.sKeiShiyoName
                If (EigyoshoRec.dKeiShiyoBirthday <> Nothing) Then
                    txtShiyoninBirthday.Text = ConvertToDateFromNum(EigyoshoRec.dKeiShiyoBirthday, False, False, False)
                Else
                    txtShiyoninBirthday.Text = ""
                End If
                sList = Split(EigyoshoRec.sKeiShiyoJuminhyo, "#")
                If (sList.Length < 2) Then
                    chkShiyoninJuminhyo.Checked = False
                    txtShiyoninJuminhyoOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkShiyoninJuminhyo.Checked = True
                        Else
                            chkShiyoninJuminhyo.Checked = False
                        End If
                    Else
                        chkShiyoninJuminhyo.Checked = False
                    End If
                    txtShiyoninJuminhyoOr.Text = sList(1)
                End If
                ' Same "flag#text" decoding as the Juminhyo field just above.
                sList = Split(EigyoshoRec.sKeiShiyoHoken, "#")
                If (sList.Length < 2) Then
                    chkShiyoninHoken.Checked = False
                    txtShiyoninHokenOr.Text = ""
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkShiyoninHoken.Checked = True
                        Else
                            chkShiyoninHoken.Checked = False
                        End If
                    Else
                        chkShiyoninHoken.Checked = False
                    End If
                    txtShiyoninHokenOr.Text = sList(1)
                End If
                ' Ininjo is not "#"-separated. The whole value must be numeric and equal to 1 to
                ' check the box.
                If (IsNumeric(EigyoshoRec.sKeiShiyoIninjo)) Then
                    If (CInt(EigyoshoRec.sKeiShiyoIninjo) = 1) Then
                        chkShiyoninIninjo.Checked = True
                    Else
                        chkShiyoninIninjo.Checked = False
                    End If
                Else
                    chkShiyoninIninjo.Checked = False
                End If
            End If

            '専任取扱者
            cboSenninName0.Text = EigyoshoRec.sSenninName(0)
            ' The Sennin arrays are read at indexes 0 to 3, one per row of controls. An array with
            ' fewer than four elements throws when the missing index is read, and the Catch ends
            ' the fill.
            If (EigyoshoRec.dSenninBirthday(0) <> Nothing) Then
                txtSenninBirthday0.Text = ConvertToDateFromNum(EigyoshoRec.dSenninBirthday(0), False, False, False)
            Else
                txtSenninBirthday0.Text = ""
            End If
            ' Same "flag#text" decoding as the responsible-person fields, applied to row 0 of the
            ' Sennin controls.
            sList = Split(EigyoshoRec.sSenninJuminhyo(0), "#")
            If (sList.Length < 2) Then
                chkSenninJuminhyo0.Checked = False
                txtSenninJuminhyoOr0.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninJuminhyo0.Checked = True
                    Else
                        chkSenninJuminhyo0.Checked = False
                    End If
                Else
                    chkSenninJuminhyo0.Checked = False
                End If
                txtSenninJuminhyoOr0.Text = sList(1)
            End If
            sList = Split(EigyoshoRec.sSenninHoken(0), "#")
            If (sList.Length < 2) Then
                chkSenninHoken0.Checked = False
                txtSenninHokenOr0.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninHoken0.Checked = True
                    Else
                        chkSenninHoken0.Checked = False
                    End If
                Else
                    chkSenninHoken0.Checked = False
                End If
                txtSenninHokenOr0.Text = sList(1)
            End If
            ' Keiken is split into flag parts with no text part. Both branches below need at least
            ' four parts, and with fewer they clear the boxes that branch drives.
            sList = Split(EigyoshoRec.sSenninKeiken(0), "#")

            '2010.06.07
            If (PrefCode = 109) Then
                ' When PrefCode is 109, parts 1, 2 and 3 drive three boxes and part 0 is ignored.
                ' For example "1#0#1#1" leaves box _0 unchecked and checks _1 and _2.
                If (sList.Length < 4) Then
                    chkSenninKeiken0_0.Checked = False
                    chkSenninKeiken0_1.Checked = False
                    chkSenninKeiken0_2.Checked = False
                Else
                    If (IsNumeric(sList(1))) Then
                        If (CInt(sList(1)) = 1) Then
                            chkSenninKeiken0_0.Checked = True
                        Else
                            chkSenninKeiken0_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken0_0.Checked = False
                    End If
                    If (IsNumeric(sList(2))) Then
                        If (CInt(sList(2)) = 1) Then
                            chkSenninKeiken0_1.Checked = True
                        Else
                            chkSenninKeiken0_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken0_1.Checked = False
                    End If
                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken0_2.Checked = True
                        Else
                            chkSenninKeiken0_2.Checked = False
                        End If
                    Else
                        chkSenninKeiken0_2.Checked = False
                    End If
                End If
            Else
                ' For any other PrefCode, only parts 0 and 3 are read, into boxes _0 and _1, and
                ' parts 1 and 2 are ignored. For example "1#0#0#1" checks both boxes. Box _2 is
                ' not written in this branch, so it keeps its earlier state.
                If (sList.Length < 4) Then
                    chkSenninKeiken0_0.Checked = False
                    chkSenninKeiken0_1.Checked = False
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSenninKeiken0_0.Checked = True
                        Else
                            chkSenninKeiken0_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken0_0.Checked = False
                    End If

                    ' Part 3, not part 1, feeds box _1 here, so the four-part layout is the same
                    ' in both branches and only the mapping differs.
                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken0_1.Checked = True
                        Else
                            chkSenninKeiken0_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken0_1.Checked = False
                    End If
                End If
            End If

            ' Row 1 repeats row 0's decoding for name, birthday, Juminhyo, Hoken and the
            ' PrefCode-dependent Keiken flags.
            cboSenninName1.Text = EigyoshoRec.sSenninName(1)
            If (EigyoshoRec.dSenninBirthday(1) <> Nothing) Then
                txtSenninBirthday1.Text = ConvertToDateFromNum(EigyoshoRec.dSenninBirthday(1), False, False, False)
            Else
                txtSenninBirthday1.Text = ""
            End If
            sList = Split(EigyoshoRec.sSenninJuminhyo(1), "#")
            If (sList.Length < 2) Then
                chkSenninJuminhyo1.Checked = False
                txtSenninJuminhyoOr1.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninJuminhyo1.Checked = True
                    Else
                        chkSenninJuminhyo1.Checked = False
                    End If
                Else
                    chkSenninJuminhyo1.Checked = False
                End If
                txtSenninJuminhyoOr1.Text = sList(1)
            End If
            sList = Split(EigyoshoRec.sSenninHoken(1), "#")
            If (sList.Length < 2) Then
                chkSenninHoken1.Checked = False
                txtSenninHokenOr1.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninHoken1.Checked = True
                    Else
                        chkSenninHoken1.Checked = False
                    End If
                Else
                    chkSenninHoken1.Checked = False
                End If
                txtSenninHokenOr1.Text = sList(1)
            End If
            ' Same Keiken rules as row 0: three boxes from parts 1 to 3 for PrefCode 109,
            ' otherwise two boxes from parts 0 and 3.
            sList = Split(EigyoshoRec.sSenninKeiken(1), "#")

            '2010.06.07
            If (PrefCode = 109) Then
                If (sList.Length < 4) Then
                    chkSenninKeiken1_0.Checked = False
                    chkSenninKeiken1_1.Checked = False
                    chkSenninKeiken1_2.Checked = False
                Else
                    If (IsNumeric(sList(1))) Then
                        If (CInt(sList(1)) = 1) Then
                            chkSenninKeiken1_0.Checked = True
                        Else
                            chkSenninKeiken1_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken1_0.Checked = False
                    End If
                    If (IsNumeric(sList(2))) Then
                        If (CInt(sList(2)) = 1) Then
                            chkSenninKeiken1_1.Checked = True
                        Else
                            chkSenninKeiken1_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken1_1.Checked = False
                    End If
                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken1_2.Checked = True
                        Else
                            chkSenninKeiken1_2.Checked = False
                        End If
                    Else
                        chkSenninKeiken1_2.Checked = False
                    End If
                End If
            Else
                If (sList.Length < 4) Then
                    chkSenninKeiken1_0.Checked = False
                    chkSenninKeiken1_1.Checked = False
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSenninKeiken1_0.Checked = True
                        Else
                            chkSenninKeiken1_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken1_0.Checked = False
                    End If

                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken1_1.Checked = True
                        Else
                            chkSenninKeiken1_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken1_1.Checked = False
                    End If
                End If
            End If

            ' Row 2 repeats the same decoding as rows 0 and 1.
            cboSenninName2.Text = EigyoshoRec.sSenninName(2)
            If (EigyoshoRec.dSenninBirthday(2) <> Nothing) Then
                txtSenninBirthday2.Text = ConvertToDateFromNum(EigyoshoRec.dSenninBirthday(2), False, False, False)
            Else
                txtSenninBirthday2.Text = ""
            End If
            sList = Split(EigyoshoRec.sSenninJuminhyo(2), "#")
            If (sList.Length < 2) Then
                chkSenninJuminhyo2.Checked = False
                txtSenninJuminhyoOr2.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninJuminhyo2.Checked = True
                    Else
                        chkSenninJuminhyo2.Checked = False
                    End If
                Else
                    chkSenninJuminhyo2.Checked = False
                End If
                txtSenninJuminhyoOr2.Text = sList(1)
            End If
            sList = Split(EigyoshoRec.sSenninHoken(2), "#")
            If (sList.Length < 2) Then
                chkSenninHoken2.Checked = False
                txtSenninHokenOr2.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninHoken2.Checked = True
                    Else
                        chkSenninHoken2.Checked = False
                    End If
                Else
                    chkSenninHoken2.Checked = False
                End If
                txtSenninHokenOr2.Text = sList(1)
            End If
            ' Same Keiken rules as row 0. In the non-109 branch, chkSenninKeiken2_2 is left
            ' untouched.
            sList = Split(EigyoshoRec.sSenninKeiken(2), "#")

            '2010.06.07
            If (PrefCode = 109) Then
                If (sList.Length < 4) Then
                    chkSenninKeiken2_0.Checked = False
                    chkSenninKeiken2_1.Checked = False
                    chkSenninKeiken2_2.Checked = False
                Else
                    If (IsNumeric(sList(1))) Then
                        If (CInt(sList(1)) = 1) Then
                            chkSenninKeiken2_0.Checked = True
                        Else
                            chkSenninKeiken2_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken2_0.Checked = False
                    End If
                    If (IsNumeric(sList(2))) Then
                        If (CInt(sList(2)) = 1) Then
                            chkSenninKeiken2_1.Checked = True
                        Else
                            chkSenninKeiken2_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken2_1.Checked = False
                    End If
                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken2_2.Checked = True
                        Else
                            chkSenninKeiken2_2.Checked = False
                        End If
                    Else
                        chkSenninKeiken2_2.Checked = False
                    End If
                End If
            Else
                If (sList.Length < 4) Then
                    chkSenninKeiken2_0.Checked = False
                    chkSenninKeiken2_1.Checked = False
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSenninKeiken2_0.Checked = True
                        Else
                            chkSenninKeiken2_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken2_0.Checked = False
                    End If

                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken2_1.Checked = True
                        Else
                            chkSenninKeiken2_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken2_1.Checked = False
                    End If
                End If
            End If


            ' Row 3, the last index read from the Sennin arrays, repeats the same decoding.
            cboSenninName3.Text = EigyoshoRec.sSenninName(3)
            If (EigyoshoRec.dSenninBirthday(3) <> Nothing) Then
                txtSenninBirthday3.Text = ConvertToDateFromNum(EigyoshoRec.dSenninBirthday(3), False, False, False)
            Else
                txtSenninBirthday3.Text = ""
            End If
            sList = Split(EigyoshoRec.sSenninJuminhyo(3), "#")
            If (sList.Length < 2) Then
                chkSenninJuminhyo3.Checked = False
                txtSenninJuminhyoOr3.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninJuminhyo3.Checked = True
                    Else
                        chkSenninJuminhyo3.Checked = False
                    End If
                Else
                    chkSenninJuminhyo3.Checked = False
                End If
                txtSenninJuminhyoOr3.Text = sList(1)
            End If
            sList = Split(EigyoshoRec.sSenninHoken(3), "#")
            If (sList.Length < 2) Then
                chkSenninHoken3.Checked = False
                txtSenninHokenOr3.Text = ""
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkSenninHoken3.Checked = True
                    Else
                        chkSenninHoken3.Checked = False
                    End If
                Else
                    chkSenninHoken3.Checked = False
                End If
                txtSenninHokenOr3.Text = sList(1)
            End If
            ' Same Keiken rules as row 0. In the non-109 branch, chkSenninKeiken3_2 is left
            ' untouched.
            sList = Split(EigyoshoRec.sSenninKeiken(3), "#")


            '2010.06.07
            If (PrefCode = 109) Then
                If (sList.Length < 4) Then
                    chkSenninKeiken3_0.Checked = False
                    chkSenninKeiken3_1.Checked = False
                    chkSenninKeiken3_2.Checked = False
                Else
                    If (IsNumeric(sList(1))) Then
                        If (CInt(sList(1)) = 1) Then
                            chkSenninKeiken3_0.Checked = True
                        Else
                            chkSenninKeiken3_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken3_0.Checked = False
                    End If
                    If (IsNumeric(sList(2))) Then
                        If (CInt(sList(2)) = 1) Then
                            chkSenninKeiken3_1.Checked = True
                        Else
                            chkSenninKeiken3_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken3_1.Checked = False
                    End If
                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken3_2.Checked = True
                        Else
                            chkSenninKeiken3_2.Checked = False
                        End If
                    Else
                        chkSenninKeiken3_2.Checked = False
                    End If
                End If
            Else
                If (sList.Length < 4) Then
                    chkSenninKeiken3_0.Checked = False
                    chkSenninKeiken3_1.Checked = False
                Else
                    If (IsNumeric(sList(0))) Then
                        If (CInt(sList(0)) = 1) Then
                            chkSenninKeiken3_0.Checked = True
                        Else
                            chkSenninKeiken3_0.Checked = False
                        End If
                    Else
                        chkSenninKeiken3_0.Checked = False
                    End If

                    If (IsNumeric(sList(3))) Then
                        If (CInt(sList(3)) = 1) Then
                            chkSenninKeiken3_1.Checked = True
                        Else
                            chkSenninKeiken3_1.Checked = False
                        End If
                    Else
                        chkSenninKeiken3_1.Checked = False
                    End If
                End If
            End If

            '報酬額の掲示
            sList = Split(EigyoshoRec.sHokenKanyu, "#")
            ' HokenKanyu holds two flags and no text. Part 0 drives the receipt box and part 1 the
            ' notice box, and both are cleared if there are fewer than two parts.
            If (sList.Length < 2) Then
                chkHokenKanyuRyoshusho.Checked = False
                chkHokenKanyuTsuchisho.Checked = False
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkHokenKanyuRyoshusho.Checked = True
                    Else
                        chkHokenKanyuRyoshusho.Checked = False
                    End If
                Else
                    chkHokenKanyuRyoshusho.Checked = False
                End If
                If (IsNumeric(sList(1))) Then
                    If (CInt(sList(1)) = 1) Then
                        chkHokenKanyuTsuchisho.Checked = True
                    Else
                        chkHokenKanyuTsuchisho.Checked = False
                    End If
                Else
                    chkHokenKanyuTsuchisho.Checked = False
                End If
            End If

            '2010.06.08

            sList = Split(EigyoshoRec.sOfficeDocument, "#")
            ' OfficeDocument holds four flags in a fixed order: Toki, Pic, Chintai, Map. Fewer
            ' than four parts clears all four boxes, even if the first parts are present. For
            ' example "1#1" clears everything.
            If (sList.Length < 4) Then
                chkOfficeDocToki.Checked = False
                chkOfficeDocPic.Checked = False
                chkOfficeDocChintai.Checked = False
                chkOfficeDocMap.Checked = False
            Else
                If (IsNumeric(sList(0))) Then
                    If (CInt(sList(0)) = 1) Then
                        chkOfficeDocToki.Checked = True
                    Else
                        chkOfficeDocToki.Checked = False
                    End If
                Else
                    chkOfficeDocToki.Checked = False
                End If
                If (IsNumeric(sList(1))) Then
                    If (CInt(sList(1)) = 1) Then
                        chkOfficeDocPic.Checked = True
                    Else
                        chkOfficeDocPic.Checked = False
                    End If
                Else
                    chkOfficeDocPic.Checked = False
                End If
                If (IsNumeric(sList(2))) Then
                    If (CInt(sList(2)) = 1) Then
                        chkOfficeDocChintai.Checked = True
                    Else
                        chkOfficeDocChintai.Checked = False
                    End If
                Else
                    chkOfficeDocChintai.Checked = False
                End If
                If (IsNumeric(sList(3))) Then
                    If (CInt(sList(3)) = 1) Then
                        chkOfficeDocMap.Checked = True
                    Else
                        chkOfficeDocMap.Checked = False
                    End If
                Else
                    chkOfficeDocMap.Checked = False
                End If
            End If


            ' bShow is lowered only after every control has been written, so it covers the whole
            ' fill.
            bShow = False

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


        Catch ex As Exception

            ' The exception is swallowed with no message. The flag and cursor are reset here as
            ' well, so a failed fill does not leave bShow raised or the wait cursor showing.
            bShow = False

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' メニュー初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitMnu()

        ' Local reference to the shared image list on frmIcon. Nothing is copied.
        Dim ImageList As System.Windows.Forms.ImageList

        ' Any exception stops the icon assignment at that point and is swallowed, so the items
        ' after it are left without an icon and no error is shown.
        Try
            ' Going through My.Forms uses frmIcon's default instance, creating it on first access,
            ' and reads its imglstMain256 list.
            ImageList = My.Forms.frmIcon.imglstMain256

            'ファイル
            mnuFileSave.Image = ImageList.Images("IDM_MNUFILEOVWRITE")      '上書き
            ' Images are looked up by string key. A key that is not in the list returns Nothing,
            ' so that menu item simply shows no image.
            mnuFilePrint.Image = ImageList.Images("IDM_MNUFILEPRINT")       '印刷
            mnuFilePreview.Image = ImageList.Images("IDM_MNUFILEPREV")      '印刷プレビュー
            mnuFileExit.Image = ImageList.Images("IDM_MNUFILEEXIT")         '終了

            '編集
            mnuEditCut.Image = ImageList.Images("IDM_MNUEDITCUT")           '切り取り
            mnuEditCopy.Image = ImageList.Images("IDM_MNUEDITCOPY")         'コピー
            mnuEditPaste.Image = ImageList.Images("IDM_MNUEDITPASTE")       '貼り付け
            mnuEditDelete.Image = ImageList.Images("IDM_MNUEDITDEL")        '削除

            'ページ編集
            mnuPEditInsertPage.Image = ImageList.Images("IDM_MNUINSPAGE")       'ページ挿入
            ' Insert-page and add-page use different keys, IDM_MNUINSPAGE and IDM_MNUINSADDPAGE,
            ' so they get different icons.
            mnuPEditAddPage.Image = ImageList.Images("IDM_MNUINSADDPAGE")       'ページ追加
            mnuPEditDeletePage.Image = ImageList.Images("IDM_MNUEDITPAGEDEL")   '現在のページを削除

            '画面遷移
            mnuViewTopPage.Image = ImageList.Images("IDM_MNUVIEWTOP")       '先頭ページへ
            mnuViewPrevPage.Image = ImageList.Images("IDM_MNUVIEWPREV")     '前ページへ
            mnuViewNextPage.Image = ImageList.Images("IDM_MNUVIEWNEXT")     '次ページへ
            mnuViewLastPage.Image = ImageList.Images("IDM_MNUVIEWLAST")     '最終ページへ

            ' Clears only the local variable. The image list itself still belongs to frmIcon and
            ' is not disposed.
            ImageList = Nothing
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' ツールバー初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitTlb()

        ' Local reference to the same shared image list that InitMnu uses.
        Dim ImageList As System.Windows.Forms.ImageList

        ' Same silent failure as InitMnu: an exception leaves the remaining toolbar buttons
        ' without images.
        Try
            ' Each toolbar button below uses the same key as its matching menu item in InitMnu, so
            ' the two always show the same picture. Changing a key in one method without the other
            ' makes them differ.
            ImageList = My.Forms.frmIcon.imglstMain256

            '終了
            tlbBtnExit.Image = ImageList.Images("IDM_MNUFILEEXIT")

            '上書き保存
            tlbBtnSave.Image = ImageList.Images("IDM_MNUFILEOVWRITE")

            '印刷
            tlbBtnPrint.Image = ImageList.Images("IDM_MNUFILEPRINT")

            '印刷プレビュー
            tlbBtnPreview.Image = ImageList.Images("IDM_MNUFILEPREV")

            '切り取り
            tlbBtnCut.Image = ImageList.Images("IDM_MNUEDITCUT")

            'コピー
            tlbBtnCopy.Image = ImageList.Images("IDM_MNUEDITCOPY")

            '貼り付け
            tlbBtnPaste.Image = ImageList.Images("IDM_MNUEDITPASTE")

            '削除
            tlbBtnDelete.Image = ImageList.Images("IDM_MNUEDITDEL")

            '先頭ページ
            tlbBtnViewTopPage.Image = ImageList.Images("IDM_MNUVIEWTOP")

            '前ページ
            tlbBtnViewPrevPage.Image = ImageList.Images("IDM_MNUVIEWPREV")

            '次ページ
            tlbBtnViewNextPage.Image = ImageList.Images("IDM_MNUVIEWNEXT")

            '最終ページ
            tlbBtnViewLastPage.Image = ImageList.Images("IDM_MNUVIEWLAST")

            'ページ挿入
            tlbBtnInsertPage.Image = ImageList.Images("IDM_MNUINSPAGE")

            'ページ追加
            tlbBtnAddPage.Image = ImageList.Images("IDM_MNUINSADDPAGE")

            '現在のページを削除
            tlbBtnDeletePage.Image = ImageList.Images("IDM_MNUEDITPAGEDEL")

            ' Clears only the local variable. The list stays owned by frmIcon.
            ImageList = Nothing
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
