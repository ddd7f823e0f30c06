' Moves the form's 28 permit-category text boxes between three forms: the Kyo_Rec.Kyo array, two
' "#"-joined lists of category codes 1 to 28, and the boxes themselves, where "1" marks a code on
' the first list and "2" a code on the second (特定) list. LoadShomeiKofuNegaiData locks and opens
' the PrefCustom database, reads the first active t99_KYOKA_KAKUNINSHOMEI_MAIN row for the current
' data file, fills the submission and payment dates, and passes the two stored lists to
' SetKyokaGyoshu. GetKyokaGyoshu turns the boxes back into one list, so calling it with "1" and
' "2" gives the pair SetKyokaGyoshu takes. LoadKyo_RecGyoshu fills the same boxes from Kyo_Rec
' instead and can validate them through CheckInputKyokaGyoshu before setting bEdit.
Imports ADODB
Partial Public Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the 28 category boxes from row 1 of Kyo_Rec.Kyo, then optionally validates them and
    ''' marks the form as edited through bEdit; it never touches the database.
    ''' </summary>
    Private Sub LoadKyo_RecGyoshu()
        ' Keeps the payment date as it was on entry, because the box is blanked below and is put
        ' back only when validation fails.
        Dim sPmtDate As String

        Try
            ' Shows the wait cursor while the boxes are rewritten; it is reset on the normal path
            ' and in the Catch, but not on the early Exit Sub below.
            Cursor.Current = Cursors.WaitCursor

            ' Every box is blanked first, so a category whose Kyo value is neither 1 nor 2 ends up
            ' empty instead of keeping text from an earlier load.
            Me.txtDoboku.Text = ""
            Me.txtKenchiku.Text = ""
            Me.txtDaiku.Text = ""
            Me.txtSakan.Text = ""
            Me.txtTobiDoko.Text = ""
            Me.txtIshi.Text = ""
            Me.txtYane.Text = ""
            Me.txtDenki.Text = ""
            Me.txtKan.Text = ""
            Me.txtTile.Text = ""
            Me.txtKoKozobutsu.Text = ""
            Me.txtTekkin.Text = ""                      '12．鉄筋工事業         '64"
            Me.txtHoso.Text = ""                        '13．舗装工事業         '65"
            Me.txtShunsetsu.Text = ""                   '14．しゅんせつ工事業   '66"
            Me.txtBankin.Text = ""                      '15．板金工事業         '67"
            Me.txtGlass.Text = ""                       '16．ガラス工事業       '68"
            Me.txtToso.Text = ""                        '17．塗装工事業         '69"
            Me.txtBosui.Text = ""                       '18．防水工事業         '70"
            Me.txtNaiso.Text = ""                       '19．内装仕上工事業     '71"
            Me.txtKikaiKigu.Text = ""                   '20．機械器具設置工事業 '72"
            Me.txtNetsuZetsuen.Text = ""                '21．熱絶縁工事業       '73"
            Me.txtDenkiTsushin.Text = ""                '22．電気通信工事業     '74"
            Me.txtZoen.Text = ""                        '23．造園工事業         '75"
            Me.txtSakusei.Text = ""                     '24．さく井工事業       '76"
            Me.txtTategu.Text = ""                      '25．建具工事業         '77"
            Me.txtSuido.Text = ""                       '26．水道施設工事業     '78"
            Me.txtShobo.Text = ""                       '27．消防施設工事業     '79"
            Me.txtSeiso.Text = ""

            ' The date is captured before the clear on the next line; on the successful path
            ' txtPmtDate is left blank when the method returns.
            sPmtDate = Me.txtPmtDate.Text
            Me.txtPmtDate.Text = "" '20100910
            ' Kyo(1, k) for k from 0 to 27 feeds the box that SetKyokaGyoshu and GetKyokaGyoshu
            ' use for code k + 1; a value of 1 writes "1", 2 writes "2", and any other value
            ' leaves the box blank. Example: Kyo(1, 11) = 2 puts "2" in txtTekkin, which
            ' GetKyokaGyoshu("2") then reports as code 12.
            If Kyo_Rec.Kyo(1, 0) = 1 Then Me.txtDoboku.Text = "1"                       '01．土木工事業
            If Kyo_Rec.Kyo(1, 0) = 2 Then Me.txtDoboku.Text = "2"                       '01．土木工事業 特定
            If Kyo_Rec.Kyo(1, 1) = 1 Then Me.txtKenchiku.Text = "1"                     '02．建築工事業
            If Kyo_Rec.Kyo(1, 1) = 2 Then Me.txtKenchiku.Text = "2"                     '02．建築工事業 特定
            If Kyo_Rec.Kyo(1, 2) = 1 Then Me.txtDaiku.Text = "1"                        '03．大工工事業
            If Kyo_Rec.Kyo(1, 2) = 2 Then Me.txtDaiku.Text = "2"                        '03．大工工事業 特定
            If Kyo_Rec.Kyo(1, 3) = 1 Then Me.txtSakan.Text = "1"                        '04．左官工事業
            If Kyo_Rec.Kyo(1, 3) = 2 Then Me.txtSakan.Text = "2"                        '04．左官工事業 特定
            If Kyo_Rec.Kyo(1, 4) = 1 Then Me.txtTobiDoko.Text = "1"                     '05．とび・土工工事業
            If Kyo_Rec.Kyo(1, 4) = 2 Then Me.txtTobiDoko.Text = "2"                     '05．とび・土工工事業 特定
            If Kyo_Rec.Kyo(1, 5) = 1 Then Me.txtIshi.Text = "1"                         '06．石工事業
            If Kyo_Rec.Kyo(1, 5) = 2 Then Me.txtIshi.Text = "2"                         '06．石工事業 特定
            If Kyo_Rec.Kyo(1, 6) = 1 Then Me.txtYane.Text = "1"                         '07．屋根工事業
            If Kyo_Rec.Kyo(1, 6) = 2 Then Me.txtYane.Text = "2"                         '07．屋根工事業 特定
            If Kyo_Rec.Kyo(1, 7) = 1 Then Me.txtDenki.Text = "1"                        '08．電気工事業
            If Kyo_Rec.Kyo(1, 7) = 2 Then Me.txtDenki.Text = "2"                        '08．電気工事業 特定
            If Kyo_Rec.Kyo(1, 8) = 1 Then Me.txtKan.Text = "1"                          '09．管工事業
            If Kyo_Rec.Kyo(1, 8) = 2 Then Me.txtKan.Text = "2"                          '09．管工事業 特定
            If Kyo_Rec.Kyo(1, 9) = 1 Then Me.txtTile.Text = "1"                         '10．タイル・れんが・ブロック工事業
            If Kyo_Rec.Kyo(1, 9) = 2 Then Me.txtTile.Text = "2"                         '10．タイル・れんが・ブロック工事業 特定
            If Kyo_Rec.Kyo(1, 10) = 1 Then Me.txtKoKozobutsu.Text = "1"                 '11．鋼構造物工事業
            If Kyo_Rec.Kyo(1, 10) = 2 Then Me.txtKoKozobutsu.Text = "2"                 '11．鋼構造物工事業 特定
            ' From index 11 on, the trailing numbers in the comments are not the code; the code is
            ' still the index plus one, so index 11 is code 12.
            If Kyo_Rec.Kyo(1, 11) = 1 Then Me.txtTekkin.Text = "1"                      '64"
            If Kyo_Rec.Kyo(1, 11) = 2 Then Me.txtTekkin.Text = "2"                      '64" 特定
            If Kyo_Rec.Kyo(1, 12) = 1 Then Me.txtHoso.Text = "1"                        '65"
            If Kyo_Rec.Kyo(1, 12) = 2 Then Me.txtHoso.Text = "2"                        '65" 特定
            If Kyo_Rec.Kyo(1, 13) = 1 Then Me.txtShunsetsu.Text = "1"                   '66"
            If Kyo_Rec.Kyo(1, 13) = 2 Then Me.txtShunsetsu.Text = "2"                   '66" 特定
            If Kyo_Rec.Kyo(1, 14) = 1 Then Me.txtBankin.Text = "1"                      '67"
            If Kyo_Rec.Kyo(1, 14) = 2 Then Me.txtBankin.Text = "2"                      '67" 特定
            If Kyo_Rec.Kyo(1, 15) = 1 Then Me.txtGlass.Text = "1"                       '68"
            If Kyo_Rec.Kyo(1, 15) = 2 Then Me.txtGlass.Text = "2"                       '68" 特定
            If Kyo_Rec.Kyo(1, 16) = 1 Then Me.txtToso.Text = "1"                        '69"
            If Kyo_Rec.Kyo(1, 16) = 2 Then Me.txtToso.Text = "2"                        '69" 特定
            If Kyo_Rec.Kyo(1, 17) = 1 Then Me.txtBosui.Text = "1"                       '70"
            If Kyo_Rec.Kyo(1, 17) = 2 Then Me.txtBosui.Text = "2"                       '70" 特定
            If Kyo_Rec.Kyo(1, 18) = 1 Then Me.txtNaiso.Text = "1"                       '71"
            If Kyo_Rec.Kyo(1, 18) = 2 Then Me.txtNaiso.Text = "2"                       '71" 特定
            If Kyo_Rec.Kyo(1, 19) = 1 Then Me.txtKikaiKigu.Text = "1"                   '72"
            If Kyo_Rec.Kyo(1, 19) = 2 Then Me.txtKikaiKigu.Text = "2"                   '72" 特定
            If Kyo_Rec.Kyo(1, 20) = 1 Then Me.txtNetsuZetsuen.Text = "1"                '73"
            If Kyo_Rec.Kyo(1, 20) = 2 Then Me.txtNetsuZetsuen.Text = "2"                '73" 特定
            If Kyo_Rec.Kyo(1, 21) = 1 Then Me.txtDenkiTsushin.Text = "1"                '74"
            If Kyo_Rec.Kyo(1, 21) = 2 Then Me.txtDenkiTsushin.Text = "2"                '74" 特定
            If Kyo_Rec.Kyo(1, 22) = 1 Then Me.txtZoen.Text = "1"                        '75"
            If Kyo_Rec.Kyo(1, 22) = 2 Then Me.txtZoen.Text = "2"                        '75" 特定
            If Kyo_Rec.Kyo(1, 23) = 1 Then Me.txtSakusei.Text = "1"                     '76"
            If Kyo_Rec.Kyo(1, 23) = 2 Then Me.txtSakusei.Text = "2"                     '76" 特定
            If Kyo_Rec.Kyo(1, 24) = 1 Then Me.txtTategu.Text = "1"                      '77"
            If Kyo_Rec.Kyo(1, 24) = 2 Then Me.txtTategu.Text = "2"                      '77" 特定
            If Kyo_Rec.Kyo(1, 25) = 1 Then Me.txtSuido.Text = "1"                       '78"
            If Kyo_Rec.Kyo(1, 25) = 2 Then Me.txtSuido.Text = "2"                       '78" 特定
            If Kyo_Rec.Kyo(1, 26) = 1 Then Me.txtShobo.Text = "1"                       '79"
            If Kyo_Rec.Kyo(1, 26) = 2 Then Me.txtShobo.Text = "2"                       '79" 特定
            ' Index 27 is the last slot read and matches code 28, txtSeiso, the only category
            ' without a label comment.
            If Kyo_Rec.Kyo(1, 27) = 1 Then Me.txtSeiso.Text = "1"
            If Kyo_Rec.Kyo(1, 27) = 2 Then Me.txtSeiso.Text = "2"

            ' When bLoad is True and CheckInputKyokaGyoshu returns False, the method restores
            ' txtPmtDate and leaves here, and bEdit keeps its previous value.
            If bLoad = True Then
                ' CheckInputKyokaGyoshu runs only after every box has been filled, so it checks
                ' the values just copied from Kyo_Rec and not the earlier ones.
                If CheckInputKyokaGyoshu() = False Then
                    Me.txtPmtDate.Text = sPmtDate
                    Exit Sub
                End If
            End If

            ' Reached when bLoad is False, or when bLoad is True and the check passes; an
            ' exception raised above skips it, so bEdit is not set in that case.
            bEdit = True

            ' The wait cursor set at the start is cleared here on the path that finishes normally.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Exceptions are swallowed, so a failure part way through leaves some boxes filled and
            ' others blank, and the caller is not told.
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the 28 boxes from two "#"-separated code lists: HanGyoshu marks codes with "1" and
    ''' TokuGyoshu marks codes with "2". It is the inverse of GetKyokaGyoshu and is called by
    ''' LoadShomeiKofuNegaiData with the two stored fields.
    ''' </summary>
    Private Sub SetKyokaGyoshu(ByVal HanGyoshu As String, ByVal TokuGyoshu As String)
        Dim i As Integer
        Dim HanKyokaGyoshu() As String
        Dim TokuKyokaGyoshu() As String
        ' Any exception is swallowed by the empty Catch, leaving the boxes as far as they were
        ' filled.
        Try
            ' Each list becomes an array of code tokens, for example "1#12#28" gives "1", "12" and
            ' "28"; the tokens are not checked for order or duplicates.
            HanKyokaGyoshu = Split(HanGyoshu, "#")
            TokuKyokaGyoshu = Split(TokuGyoshu, "#")

            ' All boxes are cleared before either list is applied, so a code missing from both
            ' lists always ends blank.
            Me.txtDoboku.Text = ""
            Me.txtKenchiku.Text = ""
            Me.txtDaiku.Text = ""
            Me.txtSakan.Text = ""
            Me.txtTobiDoko.Text = ""
            Me.txtIshi.Text = ""
            Me.txtYane.Text = ""
            Me.txtDenki.Text = ""
            Me.txtKan.Text = ""
            Me.txtTile.Text = ""
            Me.txtKoKozobutsu.Text = ""
            Me.txtTekkin.Text = ""                      '12．鉄筋工事業         '64"
            Me.txtHoso.Text = ""                        '13．舗装工事業         '65"
            Me.txtShunsetsu.Text = ""                   '14．しゅんせつ工事業   '66"
            Me.txtBankin.Text = ""                      '15．板金工事業         '67"
            Me.txtGlass.Text = ""                       '16．ガラス工事業       '68"
            Me.txtToso.Text = ""                        '17．塗装工事業         '69"
            Me.txtBosui.Text = ""                       '18．防水工事業         '70"
            Me.txtNaiso.Text = ""                       '19．内装仕上工事業     '71"
            Me.txtKikaiKigu.Text = ""                   '20．機械器具設置工事業 '72"
            Me.txtNetsuZetsuen.Text = ""                '21．熱絶縁工事業       '73"
            Me.txtDenkiTsushin.Text = ""                '22．電気通信工事業     '74"
            Me.txtZoen.Text = ""                        '23．造園工事業         '75"
            Me.txtSakusei.Text = ""                     '24．さく井工事業       '76"
            Me.txtTategu.Text = ""                      '25．建具工事業         '77"
            Me.txtSuido.Text = ""                       '26．水道施設工事業     '78"
            Me.txtShobo.Text = ""                       '27．消防施設工事業     '79"
            Me.txtSeiso.Text = ""

            ' Walks the first list; tokens that fail IsNumeric, such as an empty piece between two
            ' "#" signs, are skipped instead of raising an error in CInt.
            For i = 0 To HanKyokaGyoshu.Length - 1
                If IsNumeric(HanKyokaGyoshu(i)) Then
                    ' Codes 1 to 28 each select one box; a duplicate code only writes the same "1"
                    ' again.
                    Select Case CInt(HanKyokaGyoshu(i))
                        Case 1
                            Me.txtDoboku.Text = "1"                                             '01．土木工事業
                        Case 2
                            Me.txtKenchiku.Text = "1"                                           '02．建築工事業
                        Case 3
                            Me.txtDaiku.Text = "1"                                              '03．大工工事業
                        Case 4
                            Me.txtSakan.Text = "1"                                              '04．左官工事業
                        Case 5
                            Me.txtTobiDoko.Text = "1"                                           '05．とび・土工工事業
                        Case 6
                            Me.txtIshi.Text = "1"                                               '06．石工事業
                        Case 7
                            Me.txtYane.Text = "1"                                               '07．屋根工事業
                        Case 8
                            Me.txtDenki.Text = "1"                                              '08．電気工事業
                        Case 9
                            Me.txtKan.Text = "1"                                                '09．管工事業
                        Case 10
                            Me.txtTile.Text = "1"                                               '10．タイル・れんが・ブロック工事業
                        Case 11
                            Me.txtKoKozobutsu.Text = "1"                                        '11．鋼構造物工事業
                        Case 12
                            Me.txtTekkin.Text = "1"                                             '64"
                        Case 13
                            Me.txtHoso.Text = "1"                                               '65"
                        Case 14
                            Me.txtShunsetsu.Text = "1"                                          '66"
                        Case 15
                            Me.txtBankin.Text = "1"                                             '67"
                        Case 16
                            Me.txtGlass.Text = "1"                                              '68"
                        Case 17
                            Me.txtToso.Text = "1"                                               '69"
                        Case 18
                            Me.txtBosui.Text = "1"                                              '70"
                        Case 19
                            Me.txtNaiso.Text = "1"                                              '71"
                        Case 20
                            Me.txtKikaiKigu.Text = "1"                                          '72"
                        Case 21
                            Me.txtNetsuZetsuen.Text = "1"                                       '73"
                        Case 22
                            Me.txtDenkiTsushin.Text = "1"                                       '74"
                        Case 23
                            Me.txtZoen.Text = "1"                                               '75"
                        Case 24
                            Me.txtSakusei.Text = "1"                                            '76"
                        Case 25
                            Me.txtTategu.Text = "1"                                             '77"
                        Case 26
                            Me.txtSuido.Text = "1"                                              '78"
                        Case 27
                            Me.txtShobo.Text = "1"                                              '79"
                        Case 28
                            Me.txtSeiso.Text = "1"
                        ' Numbers outside 1 to 28 match no box and are ignored without error.
                        Case Else
                    End Select

                End If
            Next

            ' The second list is applied after the first, so a code present in both ends as "2".
            ' Example: Han "1#3" and Toku "3" leave txtDoboku at "1" and txtDaiku at "2".
            For i = 0 To TokuKyokaGyoshu.Length - 1
                If IsNumeric(TokuKyokaGyoshu(i)) Then
                    ' Uses the same code-to-box mapping as the first loop; only the written value
                    ' differs.
                    Select Case CInt(TokuKyokaGyoshu(i))
                        Case 1
                            Me.txtDoboku.Text = "2"                                             '01．土木工事業
                        Case 2
                            Me.txtKenchiku.Text = "2"                                           '02．建築工事業
                        Case 3
                            Me.txtDaiku.Text = "2"                                              '03．大工工事業
                        Case 4
                            Me.txtSakan.Text = "2"                                              '04．左官工事業
                        Case 5
                            Me.txtTobiDoko.Text = "2"                                           '05．とび・土工工事業
                        Case 6
                            Me.txtIshi.Text = "2"                                               '06．石工事業
                        Case 7
                            Me.txtYane.Text = "2"                                               '07．屋根工事業
                        Case 8
                            Me.txtDenki.Text = "2"                                              '08．電気工事業
                        Case 9
                            Me.txtKan.Text = "2"                                                '09．管工事業
                        Case 10
                            Me.txtTile.Text = "2"                                               '10．タイル・れんが・ブロック工事業
                        Case 11
                            Me.txtKoKozobutsu.Text = "2"                                        '11．鋼構造物工事業
                        Case 12
                            Me.txtTekkin.Text = "2"                                             '64"
                        Case 13
                            Me.txtHoso.Text = "2"                                               '65"
                        Case 14
                            Me.txtShunsetsu.Text = "2"                                          '66"
                        Case 15
                            Me.txtBankin.Text = "2"                                             '67"
                        Case 16
                            Me.txtGlass.Text = "2"                                              '68"
                        Case 17
                            Me.txtToso.Text = "2"                                               '69"
                        Case 18
                            Me.txtBosui.Text = "2"                                              '70"
                        Case 19
                            Me.txtNaiso.Text = "2"                                              '71"
                        Case 20
                            Me.txtKikaiKigu.Text = "2"                                          '72"
                        Case 21
                            Me.txtNetsuZetsuen.Text = "2"                                       '73"
                        Case 22
                            Me.txtDenkiTsushin.Text = "2"                                       '74"
                        Case 23
                            Me.txtZoen.Text = "2"                                               '75"
                        Case 24
                            Me.txtSakusei.Text = "2"                                            '76"
                        Case 25
                            Me.txtTategu.Text = "2"                                             '77"
                        Case 26
                            Me.txtSuido.Text = "2"                                              '78"
                        Case 27
                            Me.txtShobo.Text = "2"                                              '79"
                        Case 28
                            Me.txtSeiso.Text = "2"
                        ' As with the first list, codes outside 1 to 28 are ignored.
                        Case Else
                    End Select

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds a "#"-joined list of the codes whose box text equals Kubun, checking boxes in code
    ''' order 1 to 28, so the result is always ascending and never repeats a code. Example: with
    ''' Kubun "2", and txtKenchiku and txtTile holding "2", the result is "2#10".
    ''' </summary>
    Private Function GetKyokaGyoshu(ByVal Kubun As String) As String
        Try
            Dim KyokaGyoshu As String

            ' The list starts empty, and each step adds "#" only when something is already
            ' present, so the result never starts or ends with "#"; when no box matches, the
            ' result stays empty.
            KyokaGyoshu = ""

            ' This is an exact string comparison, so a box holding " 1" or "１" does not count as a
            ' match for "1".
            If Me.txtDoboku.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "1"                               '01．土木工事業
            End If

            If Me.txtKenchiku.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "2"                               '02．建築工事業
            End If

            If Me.txtDaiku.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "3"                               '03．大工工事業
            End If

            If Me.txtSakan.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "4"                               '04．左官工事業
            End If

            If Me.txtTobiDoko.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "5"                               '05．とび・土工工事業
            End If

            If Me.txtIshi.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "6"                               '06．石工事業
            End If

            If Me.txtYane.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "7"                               '07．屋根工事業
            End If

            If Me.txtDenki.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "8"                               '08．電気工事業
            End If

            If Me.txtKan.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "9"                               '09．管工事業
            End If

            If Me.txtTile.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                ' From code 10 on the tokens have two digits and are not padded, and
                ' SetKyokaGyoshu reads them back as numbers, so the two methods agree.
                KyokaGyoshu = KyokaGyoshu & "10"                              '10．タイル・れんが・ブロック工事業
            End If

            If Me.txtKoKozobutsu.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "11"                              '11．鋼構造物工事業
            End If

            If Me.txtTekkin.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "12"                              '12．鉄筋工事業
            End If

            If Me.txtHoso.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "13"                              '13．舗装工事業
            End If

            If Me.txtShunsetsu.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "14"                              '14．しゅんせつ工事業
            End If

            If Me.txtBankin.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "15"                              '15．板金工事業
            End If

            If Me.txtGlass.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "16"                              '16．ガラス工事業
            End If

            If Me.txtToso.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "17"                              '17．塗装工事業
            End If

            If Me.txtBosui.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "18"                              '18．防水工事業
            End If

            If Me.txtNaiso.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "19"                              '19．内装仕上工事業
            End If

            If Me.txtKikaiKigu.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "20"                              '20．機械器具設置工事業
            End If

            If Me.txtNetsuZetsuen.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "21"                              '21．熱絶縁工事業
            End If

            If Me.txtDenkiTsushin.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "22"                              '22．電気通信工事業
            End If

            If Me.txtZoen.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "23"                              '23．造園工事業
            End If

            If Me.txtSakusei.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "24"                              '24．さく井工事業
            End If

            If Me.txtTategu.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "25"                              '25．建具工事業
            End If

            If Me.txtSuido.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "26"                              '26．水道施設工事業
            End If

            If Me.txtShobo.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                KyokaGyoshu = KyokaGyoshu & "27"                              '27．消防施設工事業
            End If

            If Me.txtSeiso.Text = Kubun Then
                If Len(KyokaGyoshu) > 0 Then KyokaGyoshu = KyokaGyoshu & "#"
                ' Code 28 belongs to txtSeiso and is the last code checked.
                KyokaGyoshu = KyokaGyoshu & "28"
            End If

            ' The assembled list is returned unchanged; nothing is trimmed or sorted here, because
            ' the check order already gives ascending codes.
            GetKyokaGyoshu = KyokaGyoshu
        Catch ex As Exception
            ' On any exception the function returns an empty list, which a caller cannot tell
            ' apart from "no box matched".
            GetKyokaGyoshu = ""
        End Try
    End Function


    ''' <summary>
    ''' 許可証明申請書情報を読込む
    ''' </summary>
    ''' <returns>True - 正常終了、False - 異常終了</returns>
    Private Function LoadShomeiKofuNegaiData() As Boolean

        ' Raw first-list string read from the record and passed to SetKyokaGyoshu.
        Dim strHan As String
        ' Raw second-list (特定) string read from the record; its codes become "2" in the boxes.
        Dim strToku As String
        Dim varDataID As Double

        Try
            ' Wait cursor for the duration of the lock, open and read; every exit path below
            ' resets it.
            Cursor.Current = Cursors.WaitCursor

            '// LANの共有設定から紐付くデータパスを切り替える
            gstrDataPath = DataFolderPath

            ' データベースロック
            Dim lngRet As Long
            ' The database is locked before it is opened; a return value of zero or below is
            ' treated as failure.
            lngRet = LockPrefCustomMDB()
            '//　排他制御に失敗した場合はエラーとする
            If lngRet <= 0 Then
                ' The user is asked again and again until the lock succeeds or they choose Cancel,
                ' so this loop can only leave with a positive lngRet or through Exit Function.
                Dim result As DialogResult
                Do
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' Choosing anything other than OK calls UnLockPrefCustomMDB, resets the cursor
                    ' and returns False before any attempt to open the database.
                    If (result <> Windows.Forms.DialogResult.OK) Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        LoadShomeiKofuNegaiData = False
                        Exit Function
                    End If
                    ' Each OK retries the lock, and the loop condition checks the new result.
                    lngRet = LockPrefCustomMDB()
                Loop While (lngRet <= 0)
            End If

            '// データベースをオープン
            If OpenDBPrefCustom() = False Then

                ' 再度、データベースをアンロックする
                UnLockPrefCustomMDB()

                ' An open failure returns False after unlocking; the boxes and dates are not
                ' changed.
                Cursor.Current = Cursors.Default
                LoadShomeiKofuNegaiData = False

                Exit Function
            End If

            ' The recordset is created before the UseID check but is opened only when UseID is 1
            ' or 2.
            Dim rsMain As Recordset
            rsMain = New Recordset

            '-- データID取得
            varDataID = GetDataFileID()

            ' Only UseID values 1 and 2 read data; any other value closes and unlocks the database
            ' and returns False without reading.
            If UseID = 1 OrElse UseID = 2 Then
                'その他ファイルの読込
                Dim strMain As String = "SELECT * FROM t99_KYOKA_KAKUNINSHOMEI_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Selects the rows for the current data file whose disabled flag is 0; the WHERE
                ' section from MakeWHERESection is followed directly by " AND", so it must end
                ' with a full condition. The cursor is read-only, so nothing is written back.
                rsMain.Open(strMain, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                ' The database is closed before it is unlocked, which is the same order used on
                ' the success path and in the Catch.
                CloseDBPrefCustom()
                ' 再度、データベースをアンロックする
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadShomeiKofuNegaiData = False
                Exit Function
            End If

            'データが存在する時
            If rsMain.BOF = False And rsMain.EOF = False Then
                ' Only the first matching row is read, even when several rows match.
                rsMain.MoveFirst()
                '提出日
                If IsDBNull(rsMain.Fields(tFld_SubmitDate).Value) = False Then
                    ' Stored dates are converted from their numeric form to display text; a NULL
                    ' value leaves the box with whatever it held before.
                    txtSubmitDate.Text = ConvertToDateFromNum(CStr(rsMain.Fields(tFld_SubmitDate).Value), False, False, False)
                End If
                If IsDBNull(rsMain.Fields(tFld_PmtDate).Value) = False Then
                    '--- 入金予定日
                    txtPmtDate.Text = ConvertToDateFromNum(CStr(rsMain.Fields(tFld_PmtDate).Value), False, False, False)
                End If
                ''許可業種
                strHan = LoadData(rsMain, tFld_KyokaGyoshu_Han)
                ' Both category fields are read through LoadData before SetKyokaGyoshu runs, and
                ' SetKyokaGyoshu clears all 28 boxes itself before applying them.
                strToku = LoadData(rsMain, tFld_KyokaGyoshu_Toku)
                SetKyokaGyoshu(strHan, strToku)
            End If

            ' Reached whether or not a row was found; with no row, the dates and boxes keep their
            ' earlier values.
            rsMain.Close()
            ' The connection is closed before the unlock that follows, so the lock is held for the
            ' whole read.
            CloseDBPrefCustom()

            ' データベースをアンロック
            UnLockPrefCustomMDB()

            ' The wait cursor is cleared once the lock has been released.
            Cursor.Current = Cursors.Default

            ' True means the read finished, not that a row was found; a data file with no active
            ' row also returns True.
            LoadShomeiKofuNegaiData = True

        Catch ex As Exception

            ' データベースをクローズ
            CloseDBPrefCustom()

            ' データベースをアンロック
            UnLockPrefCustomMDB()

            ' The Catch closes and unlocks whatever step failed, including a failure before the
            ' database was opened.
            Cursor.Current = Cursors.Default

            ' Any exception, including one raised inside SetKyokaGyoshu's caller chain or the date
            ' conversion, makes the function return False.
            LoadShomeiKofuNegaiData = False
        End Try

    End Function

End Class
