' This partial form class prepares the data behind the form's office and staff inputs.
' LoadShokuinRecData turns staff records into two name lists. LoadEigyoMstData copies office
' master records into ShuEigyoshoRec and into the lstJuEigyosho list; on a reload it merges
' instead of replacing. Codes move between records and the form as "#"-joined strings:
' SetEigyoGyoshu spreads them over 28 text boxes as "1" or "2", and GetEigyoGyoshu collects them
' back. InitPnlSheet centres the sheet panel, and CheckShuEigyoshoDataExist reports whether
' ShuEigyoshoRec holds anything.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Sekininsha and Shiyonin from ShokuinRec, with SekininshaTotal and ShiyoninTotal as
    ''' their counts; the arrays are replaced on every call, so earlier contents are lost. Any
    ''' exception, including one raised when ShokuinRec is Nothing, is swallowed after the cursor is
    ''' reset, and the totals then reflect only the records processed before the failure.
    ''' </summary>
    Private Sub LoadShokuinRecData()

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Counts are reset before the arrays so that a rebuild never adds to the previous
            ' run's numbers.
            SekininshaTotal = 0
            ShiyoninTotal = 0

            Dim bFind As Boolean
            Dim i As Integer
            bFind = False

            ' ReDim (1) gives two slots, indexes 0 and 1, so the first match needs no resize;
            ' later matches use ReDim Preserve to the new total, so the array always has one slot
            ' more than the count. For example, three matches leave upper bound 3 with entries 0
            ' to 2 filled.
            ReDim Sekininsha(1)
            ReDim Shiyonin(1)

            For i = 0 To ShokuinRec.Length - 1
                With ShokuinRec(i)
                    ' A record qualifies only if Bunrui(3) is the circle mark, Bunrui(9) is not,
                    ' and Bunrui(10) is empty; both Bunrui(9) and Bunrui(10) are checked again for
                    ' the second list.
                    If .Bunrui(3) = "○" And _
                        .Bunrui(9) <> "○" And Len(.Bunrui(10)) <= 0 Then bFind = True

                    If bFind = True Then
                        '責任者の時
                        SekininshaTotal = SekininshaTotal + 1
                        If SekininshaTotal > 1 Then
                            ReDim Preserve Sekininsha(SekininshaTotal)
                        End If
                        ' The two name parts are trimmed and joined with a full-width space, so
                        ' the stored entry never has leading or trailing blanks from either part.
                        Sekininsha(SekininshaTotal - 1) = VB.Trim(.Namae(0)) & "　" & VB.Trim(.Namae(1))
                    End If
                    ' bFind is cleared after each test so that a match for the first list cannot
                    ' carry over into the second list's test, or into the next record.
                    bFind = False

                    ' The same record can qualify for both lists independently; only the
                    ' Bunrui(12) mark differs from the first test.
                    If .Bunrui(12) = "○" And _
                        .Bunrui(9) <> "○" And Len(.Bunrui(10)) <= 0 Then bFind = True

                    If bFind = True Then
                        ShiyoninTotal = ShiyoninTotal + 1
                        If ShiyoninTotal > 1 Then
                            ReDim Preserve Shiyonin(ShiyoninTotal)
                        End If
                        Shiyonin(ShiyoninTotal - 1) = VB.Trim(.Namae(0)) & "　" & VB.Trim(.Namae(1))
                    End If
                    bFind = False
                End With
            Next i
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Positions pnlSheet inside the maximised right-hand split panel. The sheet is centred on an
    ''' axis only when there is more than 40 pixels to spare on that axis; otherwise it is pinned at
    ''' 20. For example, a Panel2 width of 1000 with a sheet width of 800 gives Left 100, while a
    ''' sheet width of 980 gives Left 20.
    ''' </summary>
    Private Sub InitPnlSheet()
        'splContBaseのDock属性を変更
        splContBase.Dock = System.Windows.Forms.DockStyle.Fill
        '表示サイズとウィンドウの幅、高さにより大きさを調整
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Panel2's Width and Height are read below while AutoScroll is off; the position math
        ' depends on the size of that panel.
        splContBase.Panel2.AutoScroll = False '一度スクロールバーは表示しない

        With pnlSheet
            '申請書本体の位置を設定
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

            ' When exactly one axis is pinned at 20, the other, centred axis is pulled back by 8
            ' pixels. When both are pinned, the sheet moves further in to 10,10.
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            If .Left = 20 And .Top = 20 Then
                .Left = 10 : .Top = 10
            End If

            ' The shadow panel copies the sheet's size and sits 10 pixels right and down, so it
            ' must be updated after the sheet's final position is known.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

            'ラベルの位置を設定
            With lblTitle
                .Text = sDlgTitle
                ' The title label is centred relative to pnlSheet's width, not to the window, and
                ' falls back to 20 if it is wider than the sheet.
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                ' pnlTitleBack takes the label's size, offset 5 pixels right and down, which gives
                ' the title a backing effect matching the sheet's shadow.
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With
        End With

        splContBase.Panel2.AutoScroll = True '自動スクロール

    End Sub

    ''' <summary>
    ''' Returns True unless ShuEigyoshoRec is entirely blank. Blank means all of these are true: the
    ''' submit date and accept date both hold the default date that CDate(Nothing) produces; sPmtNo
    ''' and sPrefName are empty; and each of the thirteen string fields tested below is empty.
    ''' Fields such as sMinCode, sPmtYear and the iPmtCheck flags are not examined.
    ''' </summary>
    Private Function CheckShuEigyoshoDataExist() As Boolean

        CheckShuEigyoshoDataExist = True

        With ShuEigyoshoRec
            If .dSubmitDate = CDate(Nothing) And _
                Len(.sPmtNo) <= 0 And _
                Len(.sPrefName) <= 0 Then

                ' A set accept date alone is enough to count as existing data, so the function
                ' leaves with its default True.
                If .dAcceptDate = CDate(Nothing) Then
                Else : Exit Function
                End If

                If Len(.sKyokaKubun) <= 0 And _
                    Len(.sOfficeName) <= 0 And _
                    Len(.sOfficeAddress) <= 0 And _
                    Len(.sOfficeTel) <= 0 And _
                    Len(.sTokuGyoshu) <= 0 And _
                    Len(.sHanGyoshu) <= 0 And _
                    Len(.sKeikanShiyoninName) <= 0 And _
                    Len(.sSenninName0) <= 0 And _
                    Len(.sSenninGyoshu0) <= 0 And _
                    Len(.sSenninName1) <= 0 And _
                    Len(.sSenninGyoshu1) <= 0 And _
                    Len(.sSenninName2) <= 0 And _
                    Len(.sSenninGyoshu2) <= 0 Then

                    CheckShuEigyoshoDataExist = False 'データは無い
                    Exit Function

                End If
            End If
        End With

    End Function


    ''' <summary>
    ''' Fills ShuEigyoshoRec and lstJuEigyosho from MstEigyoRec, entries 0 to MstEigyoNum - 1. When
    ''' bFirstLoad is True, the main office record is replaced outright and sub-offices are
    ''' appended. When it is False, only the five master-derived fields are refreshed, and
    ''' sub-offices are merged by name. The form always ends up showing the main office, and bEdit
    ''' is set only if no exception occurs.
    ''' </summary>
    Private Sub LoadEigyoMstData(ByVal bFirstLoad As Boolean)

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim EigyoshoMstRec As EigyoshoDataRec
            Dim CheckEigyoshoMstRec As EigyoshoDataRec
            Dim CheckEigyoshoName As String
            Dim NewRecEigyoshoName As String

            Dim ListSubCount As Integer
            Dim i As Integer
            Dim j As Integer
            Dim bFind As Boolean

            Dim item As DictionaryEntry

            ' The bound is taken before any items are added, so a reload searches only entries
            ' that existed before this call; two master records with the same name are not merged
            ' with each other.
            ListSubCount = lstJuEigyosho.Items.Count - 1

            For i = 0 To MstEigyoNum - 1

                ' Each record starts from DefaultNewRec, so fields the master does not supply come
                ' from that default.
                EigyoshoMstRec = DefaultNewRec

                EigyoshoMstRec.sOfficeName = MstEigyoRec(i).Name
                ' Prefecture, city and address are concatenated with no separator between them.
                EigyoshoMstRec.sOfficeAddress = String.Concat(MstEigyoRec(i).PrefName, _
                                                  MstEigyoRec(i).CityName, _
                                                  MstEigyoRec(i).Address)

                EigyoshoMstRec.sOfficeTel = MstEigyoRec(i).Tel.FNo & "-" & _
                                            MstEigyoRec(i).Tel.MNo & "-" & _
                                            MstEigyoRec(i).Tel.LNo

                ' When all three phone parts are empty, the joined value is just the two hyphens,
                ' and it is stored as an empty string instead.
                If EigyoshoMstRec.sOfficeTel = "--" Then _
                    EigyoshoMstRec.sOfficeTel = ""

                ' Gyosyu has 28 slots; the value 1 puts code j + 1 into sHanGyoshu and the value 2
                ' puts it into sTokuGyoshu, and other values are ignored. Since + binds tighter
                ' than &, the number appended is j + 1. For example, Gyosyu(0)=1, Gyosyu(7)=2 and
                ' Gyosyu(12)=1 give "1#13" and "8".
                For j = 0 To 27
                    If MstEigyoRec(i).Gyosyu(j) = 1 Then
                        If Len(EigyoshoMstRec.sHanGyoshu) > 0 Then _
                            EigyoshoMstRec.sHanGyoshu = EigyoshoMstRec.sHanGyoshu & "#"
                        EigyoshoMstRec.sHanGyoshu = EigyoshoMstRec.sHanGyoshu & j + 1
                    ElseIf MstEigyoRec(i).Gyosyu(j) = 2 Then
                        If Len(EigyoshoMstRec.sTokuGyoshu) > 0 Then _
                            EigyoshoMstRec.sTokuGyoshu = EigyoshoMstRec.sTokuGyoshu & "#"
                        EigyoshoMstRec.sTokuGyoshu = EigyoshoMstRec.sTokuGyoshu & j + 1
                    End If
                Next j

                If MstEigyoRec(i).MainEigyo = True Then

                    ' On the first load the whole main record is replaced; on later loads the
                    ' existing ShuEigyoshoRec is kept, so any values edited on the form survive
                    ' apart from the fields assigned below.
                    If bFirstLoad = True Then ShuEigyoshoRec = EigyoshoMstRec

                    ' These fields from KihonWisRec2004 are applied on every load, whether or not
                    ' it is the first.
                    If IsDate2(KihonWisRec2004.Hiduke(4)) = True Then _
                        ShuEigyoshoRec.dSubmitDate = CDate2(KihonWisRec2004.Hiduke(4))

                    If IsNumeric(KihonWisRec2004.Ban(0)) = True Then
                        ' Ban(0) equal to 0 selects the fixed minister permit text; any other
                        ' number is passed to GetShinseiSaki, with "許可" appended. A non-numeric
                        ' Ban(0) leaves sMinCode unchanged.
                        If CLng(KihonWisRec2004.Ban(0)) = 0 Then
                            ShuEigyoshoRec.sMinCode = "国土交通大臣許可"
                        Else
                            ShuEigyoshoRec.sMinCode = GetShinseiSaki(CLng(KihonWisRec2004.Ban(0))) & "許可"
                        End If
                    End If

                    ShuEigyoshoRec.iPmtCheck0 = KihonWisRec2004.chk(0)
                    ShuEigyoshoRec.iPmtCheck1 = KihonWisRec2004.chk(1)

                    ShuEigyoshoRec.sPmtYear = KihonWisRec2004.Ban(1)

                    ShuEigyoshoRec.sPmtNo = KihonWisRec2004.Gou
                    ShuEigyoshoRec.sPrefName = KihonWisRec2004.Jusho(0)

                    If ShuEigyoshoRec.sPmtNo = "-" Then _
                        ShuEigyoshoRec.sPmtNo = ""

                    ' Both check flags set gives the combined class, and one flag gives that class
                    ' alone. If neither flag is 1, sKyokaKubun keeps its previous or default
                    ' value.
                    If KihonWisRec2004.chk(0) = 1 And KihonWisRec2004.chk(1) = 1 Then
                        ShuEigyoshoRec.sKyokaKubun = "一般・特定"
                    ElseIf KihonWisRec2004.chk(0) = 1 Then
                        ShuEigyoshoRec.sKyokaKubun = "一般"
                    ElseIf KihonWisRec2004.chk(1) = 1 Then
                        ShuEigyoshoRec.sKyokaKubun = "特定"
                    End If
                    If bFirstLoad = False Then
                        '住所から読み込んだ情報で上書き
                        ShuEigyoshoRec.sOfficeName = EigyoshoMstRec.sOfficeName
                        ShuEigyoshoRec.sOfficeAddress = EigyoshoMstRec.sOfficeAddress
                        ShuEigyoshoRec.sOfficeTel = EigyoshoMstRec.sOfficeTel
                        ShuEigyoshoRec.sHanGyoshu = EigyoshoMstRec.sHanGyoshu
                        ShuEigyoshoRec.sTokuGyoshu = EigyoshoMstRec.sTokuGyoshu
                    End If
                Else 'Sub Eigyosho
                    If bFirstLoad = True Then
                        ' Each sub-office is stored as a DictionaryEntry, with the office name as
                        ' the key and the whole record as the value; lstJuEigyosho.Items is read
                        ' back with this shape elsewhere in the method.
                        lstJuEigyosho.Items.Add(New System.Collections.DictionaryEntry(EigyoshoMstRec.sOfficeName, EigyoshoMstRec))
                    Else
                        'まず追加するレコードが既存_EigyoshoRecListに
                        '含まれていないかを確認
                        bFind = False
                        For j = 0 To ListSubCount
                            item = lstJuEigyosho.Items.Item(j)
                            CheckEigyoshoMstRec = item.Value
                            'スペースを除去して比較
                            CheckEigyoshoName = VB.Replace(CheckEigyoshoMstRec.sOfficeName, "　", " ")
                            CheckEigyoshoName = VB.Replace(CheckEigyoshoName, " ", "")
                            NewRecEigyoshoName = VB.Replace(EigyoshoMstRec.sOfficeName, "　", " ")
                            NewRecEigyoshoName = VB.Replace(NewRecEigyoshoName, " ", "")
                            If CheckEigyoshoName = NewRecEigyoshoName Then
                                ' The handler is detached so that replacing the item, which can
                                ' move the selection, does not run
                                ' lstJuEigyosho_SelectedIndexChanged partway through the merge.
                                RemoveHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
                                ' Only the five master-derived fields are overwritten; the other
                                ' fields of the listed record are carried into the new entry
                                ' unchanged.
                                CheckEigyoshoMstRec.sOfficeName = EigyoshoMstRec.sOfficeName
                                CheckEigyoshoMstRec.sOfficeAddress = EigyoshoMstRec.sOfficeAddress
                                CheckEigyoshoMstRec.sOfficeTel = EigyoshoMstRec.sOfficeTel
                                CheckEigyoshoMstRec.sHanGyoshu = EigyoshoMstRec.sHanGyoshu
                                CheckEigyoshoMstRec.sTokuGyoshu = EigyoshoMstRec.sTokuGyoshu
                                ' The new entry is inserted after the old one, and the old one is
                                ' then removed, so the refreshed record ends up at index j and
                                ' list order is kept.
                                lstJuEigyosho.Items.Insert(j + 1, New System.Collections.DictionaryEntry(CheckEigyoshoMstRec.sOfficeName, CheckEigyoshoMstRec))
                                lstJuEigyosho.Items.RemoveAt(j)
                                AddHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
                                bFind = True
                                Exit For
                            End If
                        Next j

                        If bFind = False Then
                            ' An office with no name match is appended at the end. Entries already
                            ' in the list that have no master record are never removed here.
                            lstJuEigyosho.Items.Add(New System.Collections.DictionaryEntry(EigyoshoMstRec.sOfficeName, EigyoshoMstRec))
                        End If
                    End If
                End If

            Next i

            If lstJuEigyosho.Items.Count > 0 Then
                lblInfo.Visible = False
                If bFirstLoad = True Then
                    ' On the first load no list item is selected; iEditingIndex is only
                    ' initialised to 0.
                    iEditingIndex = 0
                Else
                    ' On a reload the previous selection index is restored without firing the
                    ' change handler, since the item at that index may have just been replaced.
                    RemoveHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
                    lstJuEigyosho.SelectedIndex = iEditingIndex
                    AddHandler lstJuEigyosho.SelectedIndexChanged, AddressOf lstJuEigyosho_SelectedIndexChanged
                End If
            End If

            ' This runs whether or not the list is empty, and it always displays the main office
            ' record.
            Call ShowSelectedEigyoshoData(ShuEigyoshoRec)
            lblEditingOffice.Visible = True
            lblEditingOffice.Text = "主たる営業所を編集中"

            splContBase.ActiveControl = txtSubmitDate
            splContBase.Panel2.AutoScrollPosition = New System.Drawing.Point(0, 0)

            Cursor.Current = System.Windows.Forms.Cursors.Default

            ' bEdit is set only after every step above has succeeded; if an exception occurs, the
            ' catch resets the cursor and bEdit keeps its old value.
            bEdit = True

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clears the 28 code text boxes and then writes "1" for each code in HanGyoshu and "2" for
    ''' each code in TokuGyoshu. Any error is swallowed, which can leave the boxes partly filled.
    ''' </summary>
    Private Sub SetEigyoGyoshu(ByVal HanGyoshu As String, ByVal TokuGyoshu As String)

        Try
            Dim hangyo() As String
            Dim tokugyo() As String
            Dim i As Integer

            ' Split on an empty string yields one empty element, which fails IsNumeric below, so
            ' an empty list simply leaves every box blank.
            hangyo = VB.Split(HanGyoshu, "#")
            tokugyo = VB.Split(TokuGyoshu, "#")

            txtDoboku.Text = ""
            txtKenchiku.Text = ""
            txtDaiku.Text = ""
            txtSakan.Text = ""
            txtTobiDoko.Text = ""
            txtIshi.Text = ""
            txtYane.Text = ""
            txtDenki.Text = ""
            txtKan.Text = ""
            txtTile.Text = ""                   'タイル・レンガ・ブロック工事業
            txtKoKozobutsu.Text = ""
            txtTekkin.Text = ""
            txtHoso.Text = ""
            txtShunsetsu.Text = ""              'しゅんせつ
            txtBankin.Text = ""
            txtGlass.Text = ""
            txtToso.Text = ""
            txtBosui.Text = ""
            txtNaiso.Text = ""
            txtKikaiKigu.Text = ""
            txtNetsuZetsuen.Text = ""
            txtDenkiTsushin.Text = ""
            txtZoen.Text = ""
            txtSakusei.Text = ""
            txtTategu.Text = ""
            txtSuido.Text = ""
            txtShobo.Text = ""
            txtSeiso.Text = ""

            ' Codes outside 1 to 28, and parts that are not numeric, are skipped.
            For i = 0 To hangyo.Length - 1

                If IsNumeric(hangyo(i)) = True Then

                    Select Case CInt(hangyo(i))

                        Case 1
                            txtDoboku.Text = "1" 'DOBOKU
                        Case 2
                            txtKenchiku.Text = "1" 'KENCHIKU
                        Case 3
                            txtDaiku.Text = "1"  'DAIKU
                        Case 4
                            txtSakan.Text = "1"
                        Case 5
                            txtTobiDoko.Text = "1"
                        Case 6
                            txtIshi.Text = "1" 'ISHI_KAWARA
                        Case 7
                            txtYane.Text = "1"
                        Case 8
                            txtDenki.Text = "1"
                        Case 9
                            txtKan.Text = "1"
                        Case 10
                            txtTile.Text = "1"
                            'タイル・レンガ・ブロック工事業
                        Case 11
                            txtKoKozobutsu.Text = "1"
                        Case 12
                            txtTekkin.Text = "1"
                        Case 13
                            txtHoso.Text = "1"
                        Case 14
                            txtShunsetsu.Text = "1"
                            'しゅんせつ
                        Case 15
                            txtBankin.Text = "1"
                        Case 16
                            txtGlass.Text = "1"
                        Case 17
                            txtToso.Text = "1"
                        Case 18
                            txtBosui.Text = "1"
                        Case 19
                            txtNaiso.Text = "1" 'NAISO
                        Case 20
                            txtKikaiKigu.Text = "1"
                        Case 21
                            txtNetsuZetsuen.Text = "1"
                        Case 22
                            txtDenkiTsushin.Text = "1"
                        Case 23
                            txtZoen.Text = "1"
                        Case 24
                            txtSakusei.Text = "1"
                        Case 25
                            txtTategu.Text = "1"
                        Case 26
                            txtSuido.Text = "1"
                        Case 27
                            txtShobo.Text = "1"
                        Case 28
                            txtSeiso.Text = "1"
                    End Select
                End If

            Next i

            ' TokuGyoshu is applied after HanGyoshu, so a code present in both lists ends as "2".
            ' For example, "3#10" and "8" give txtDaiku "1", txtTile "1" and txtDenki "2".
            For i = 0 To tokugyo.Length - 1
                If IsNumeric(tokugyo(i)) = True Then
                    Select Case CInt(tokugyo(i))

                        Case 1
                            txtDoboku.Text = "2"          'DOBOKU
                        Case 2
                            txtKenchiku.Text = "2"          'KENCHIKU
                        Case 3
                            txtDaiku.Text = "2"        'DAIKU
                        Case 4
                            txtSakan.Text = "2"
                        Case 5
                            txtTobiDoko.Text = "2"          'TOBI_DOKO
                        Case 6
                            txtIshi.Text = "2"      'ISHI_KAWARA
                        Case 7
                            txtYane.Text = "2"
                        Case 8
                            txtDenki.Text = "2"              'DENKI
                        Case 9
                            txtKan.Text = "2"              'Kan
                        Case 10
                            txtTile.Text = "2"              'TILE
                        Case 11
                            txtKoKozobutsu.Text = "2" 'KO_KOZOBUTSU
                        Case 12
                            txtTekkin.Text = "2" 'TEKKIN
                        Case 13
                            txtHoso.Text = "2" 'HOSO

                        Case 14
                            txtShunsetsu.Text = "2" 'シュンセツ
                        Case 15
                            txtBankin.Text = "2"         'BANKIN
                        Case 16
                            txtGlass.Text = "2"          'GLASS
                        Case 17
                            txtToso.Text = "2" 'TOSO
                        Case 18
                            txtBosui.Text = "2"           'BOSUI
                        Case 19
                            txtNaiso.Text = "2"
                        Case 20
                            txtKikaiKigu.Text = "2"
                        Case 21
                            txtNetsuZetsuen.Text = "2"              'NETSU ZETUENN
                        Case 22
                            txtDenkiTsushin.Text = "2" 'DENKI_TSUSHIN
                        Case 23
                            txtZoen.Text = "2" 'ZOEN
                        Case 24
                            txtSakusei.Text = "2" 'SAKUSEI
                        Case 25
                            txtTategu.Text = "2"
                        Case 26
                            txtSuido.Text = "2"
                        Case 27
                            txtShobo.Text = "2"
                        Case 28
                            txtSeiso.Text = "2"
                    End Select
                End If
            Next i

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds a "#"-joined list, in ascending order, of the codes 1 to 28 whose text box text
    ''' exactly equals Kubun. Used with "1" and "2", it reverses SetEigyoGyoshu; for example, Kubun
    ''' "2" with only txtDenki and txtZoen set to "2" gives "8#23".
    ''' </summary>
    Private Function GetEigyoGyoshu(ByVal Kubun As String) As String

        Try
            Dim GyoshuList As String
            GyoshuList = ""

            ' The comparison is an exact string match, so text such as " 1" or a full-width digit
            ' is not collected.
            If txtDoboku.Text = Kubun Then
                ' A separator is added only when something is already in the list, so the result
                ' never starts or ends with "#".
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "1" 'DOBOKU
            End If

            If txtKenchiku.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "2" 'KENCHIKU
            End If

            If txtDaiku.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "3" 'DAIKU
            End If

            If txtSakan.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "4"
            End If

            If txtTobiDoko.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "5" 'TOBI_DOKO
            End If

            If txtIshi.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "6" 'ISHI_KAWARA
            End If

            If txtYane.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "7"
            End If

            If txtDenki.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "8" 'DENKI
            End If

            If txtKan.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "9" 'Kan
            End If

            If txtTile.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "10" 'TILE
            End If

            If txtKoKozobutsu.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "11" 'KO_KOZOBUTSU
            End If

            If txtTekkin.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "12" 'TEKKIN
            End If

            If txtHoso.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "13" 'HOSO
            End If

            If txtShunsetsu.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "14" 'SHUNSETSU
            End If

            If txtBankin.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "15" 'BANKIN
            End If

            If txtGlass.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "16" 'GLASS
            End If

            If txtToso.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "17" 'TOSO
            End If

            If txtBosui.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "18" 'BOSUI
            End If

            If txtNaiso.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "19" 'NAISO
            End If

            If txtKikaiKigu.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "20"
            End If

            If txtNetsuZetsuen.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "21" 'NETSU ZETUENN
            End If

            If txtDenkiTsushin.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "22" 'DENKI_TSUSHIN
            End If

            If txtZoen.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "23" 'ZOEN
            End If

            If txtSakusei.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "24" 'SAKUSEI
            End If

            If txtTategu.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "25"
            End If

            If txtSuido.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "26"
            End If

            If txtShobo.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "27"
            End If

            If txtSeiso.Text = Kubun Then
                If Len(GyoshuList) > 0 Then GyoshuList = GyoshuList & "#"
                GyoshuList = GyoshuList & "28"
            End If

            ' If no box matches, the result is an empty string, which SetEigyoGyoshu reads back as
            ' no codes.
            GetEigyoGyoshu = GyoshuList

        Catch ex As Exception
            ' Any exception returns an empty string, the same value as a list with no matches.
            GetEigyoGyoshu = ""
        End Try

    End Function


End Class
