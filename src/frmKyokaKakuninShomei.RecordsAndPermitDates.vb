' Turns the company's per-trade permit entries into grouped permit records, lays them out as pages
' of this form, and saves the form's data. LoadPermitDateRec reads the 29 trade slots of
' PermitDate, collects the distinct permit dates, sorts them, and builds KyokaGyoshuRec with one
' record per date and permit code. RegistPermitDateRecData assumes KyokaGyoshuRec is already
' filled and copies it into KyokaKakuninShomeiPageRec, PageRow rows per page, updating
' CurrentMaxPage, CurrentPage and bEdit. SaveData stores the current page first, then writes the
' paper and permit tables, and clears bEdit only when every step succeeds.
Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

#Region " 構造体変数定義 "
    ''' <summary>
    ''' One page of the form. KyokaGyoshuData is sized with ReDim (PageRow), so it has PageRow + 1
    ''' slots, but only the first PageRow are initialised and filled.
    ''' </summary>
    Private Structure KyokaKakuninShomeiPageDataRec
        ''' <summary>
        ''' Set only when PrefCode is 27, from whether KihonWisRec2004.Ban(0) is numeric zero.
        ''' </summary>
        Dim iKakuninShomei As Integer  '0:空白 1:確認,肯定 2:確認,否定
        Dim iNeedNum As Integer
        Dim dSubmitDate As DateTime '申請日
        Dim sKyokaApfName As String
        Dim sKyokaAddress As String
        Dim sKyokaCorpName As String
        Dim KyokaGyoshuData() As KyokaGyoshuDataRec
    End Structure

    ''' <summary>
    ''' One row holds one permit date and one permit code. Each trade field is 1 when trade slot k
    ''' of PermitDate carries that date and that code.
    ''' </summary>
    Private Structure KyokaGyoshuDataRec
        ''' <summary>
        ''' Set to 1 or 2 from KihonWisRec2004.Ban(0) unless PrefCode is 42. It is unrelated to the
        ''' local iMinCode in LoadPermitDateRec, which holds a year.
        ''' </summary>
        Dim iMinCode As Integer
        Dim dPmtDate As DateTime
        Dim sPmtType As String  'sPmtType = 般|特|般特
        ''' <summary>
        ''' Two-digit value from GetJpYear, lowered by one for January to March dates; with no
        ''' permit date it is not set.
        ''' </summary>
        Dim sPmtYear As String
        Dim sPmtNo As String
        ''' <summary>
        ''' The trade fields from iDoboku to iKaitai follow PermitDate slot indices 0 to 28 in this
        ''' order, matching the Select Case in LoadPermitDateRec.
        ''' </summary>
        Dim iDoboku As Integer
        Dim iKenchiku As Integer
        Dim iDaiku As Integer
        Dim iSakan As Integer
        Dim iTobiDoko As Integer
        Dim iIshi As Integer
        Dim iYane As Integer
        Dim iDenki As Integer
        Dim iKan As Integer
        Dim iTile As Integer
        Dim iKoKozobutsu As Integer
        Dim iTekkin As Integer
        Dim iHoso As Integer
        Dim iShunsetsu As Integer
        Dim iBankin As Integer
        Dim iGlass As Integer
        Dim iToso As Integer
        Dim iBosui As Integer
        Dim iNaiso As Integer
        Dim iKikaiKigu As Integer
        Dim iNetsuZetsuen As Integer
        Dim iDenkiTsushin As Integer
        Dim iZoen As Integer
        Dim iSakusei As Integer
        Dim iTategu As Integer
        Dim iSuido As Integer
        Dim iShobo As Integer
        Dim iSeiso As Integer
        Dim iKaitai As Integer
    End Structure
#End Region

#Region "会社情報の許可業種データを読み込む"
    '-------------------------------------------------------------------------------
    '　会社情報の[許可業種]を読み込む
    '
    '　戻り値　True:データあり False:データなし
    '-------------------------------------------------------------------------------
    Private Function LoadPermitDateRec() As Boolean
        Dim i, j, k, sIdx As Integer
        Dim EqualF, NewDateF, DataF As Boolean
        Dim Tcnt, iMinCode As Integer
        ' Permit codes are tried in the order 1, 2, 0. For each date, code 1 records therefore
        ' come before code 2 records, and code 2 records before code 0 records.
        Dim arCD(2) As Integer
        ' Holds the distinct non-empty dates in slots 0 to sIdx - 1. ReDim Preserve to sIdx always
        ' keeps one spare slot past the last date; for example, three dates give sIdx 3 and upper
        ' bound 3.
        Dim EPmtDate() As String
        Dim DtEq As String

        Try
            Cursor.Current = Cursors.WaitCursor
            arCD(0) = 1
            arCD(1) = 2
            arCD(2) = 0     '新規
            DataF = False

            '許可日付を配列に格納
            sIdx = 0
            ReDim EPmtDate(1)
            ' Dates are de-duplicated by exact string equality, so one date written two different
            ' ways counts as two dates.
            For i = 0 To 28
                If Len(PermitDate.EPmtDate(i)) > 0 Then
                    EqualF = False
                    For j = 0 To sIdx - 1
                        If PermitDate.EPmtDate(i) = EPmtDate(j) Then
                            EqualF = True
                            Exit For
                        End If
                    Next
                    If Not EqualF Then
                        sIdx = sIdx + 1
                        If sIdx > 1 Then ReDim Preserve EPmtDate(sIdx)
                        EPmtDate(sIdx - 1) = PermitDate.EPmtDate(i)
                        DataF = True
                    End If
                End If
            Next
            ' With no dates at all, a code of 1 or 2 on any trade still counts as data. A trade
            ' that only has code 0 and no date returns False.
            If Not DataF Then '日付によるデータなし
                '一般/特殊/新規のデータが存在するか
                For i = 0 To 28
                    If PermitDate.EPmtCheck(i) = 1 OrElse PermitDate.EPmtCheck(i) = 2 Then
                        DataF = True
                        Exit For
                    End If
                Next
            End If

            If DataF Then
                '許可日付を日付順にソート
                If sIdx > 0 Then
                    '日付順に日付をソート
                    For i = 0 To sIdx - 2
                        For j = i To sIdx - 1
                            If IsDate2(EPmtDate(i)) AndAlso IsDate2(EPmtDate(j)) Then
                                If DateDiff(DateInterval.Day, CDate2(EPmtDate(i)), CDate2(EPmtDate(j))) < 0 Then
                                    '入れ替え
                                    DtEq = EPmtDate(i)
                                    EPmtDate(i) = EPmtDate(j)
                                    EPmtDate(j) = DtEq
                                End If
                            End If
                        Next
                    Next
                End If

                '一般・新規・特殊をキーに許可業種レコードを作成
                Tcnt = 0
                ' Starts with one slot. Each new record is written after ReDim Preserve to Tcnt -
                ' 1, so the array length equals Tcnt once a record exists.
                ReDim KyokaGyoshuRec(0)

                ' i runs to sIdx, one pass past the sorted dates. That pass compares against the
                ' spare slot, and its records get no dPmtDate because of the i < sIdx guard below.
                For i = 0 To sIdx
                    For j = 0 To 2 '一般・特殊・新規
                        ' The first trade that matches the current date and code creates a record.
                        ' Later matches only set flags on that same record.
                        NewDateF = True
                        '読込−会社情報[許可業種]
                        For k = 0 To 28 ' 1つの日付につき最大29種目
                            If (PermitDate.EPmtCheck(k) = arCD(j) AndAlso PermitDate.EPmtDate(k) = EPmtDate(i)) Then  '一般|特殊|新規
                                If NewDateF Then

                                    Tcnt = Tcnt + 1
                                    ReDim Preserve KyokaGyoshuRec(Tcnt - 1)
                                    ' Starting from DefaultKyokaGyoshuRec keeps fields that no
                                    ' trade matches at their default values.
                                    KyokaGyoshuRec(Tcnt - 1) = DefaultKyokaGyoshuRec
                                    With KyokaGyoshuRec(Tcnt - 1)
                                        If PrefCode <> 42 Then
                                            If IsNumeric(KihonWisRec2004.Ban(0)) Then
                                                ' Ban(0) equal to numeric zero gives 1 and any other
                                                ' number gives 2. A non-numeric Ban(0) leaves the
                                                ' default value.
                                                If CInt(KihonWisRec2004.Ban(0)) = 0 Then
                                                    .iMinCode = 1
                                                Else
                                                    .iMinCode = 2
                                                End If
                                            End If
                                        End If
                                        If i < sIdx AndAlso IsDate2(EPmtDate(i)) Then
                                            .dPmtDate = CDate2(EPmtDate(i))
                                        End If
                                        ' An unset DateTime equals Nothing, so records from the
                                        ' undated pass skip the year calculation.
                                        If .dPmtDate <> Nothing Then
                                            iMinCode = GetJpYear(.dPmtDate)
                                            ' A January to March date counts toward the previous
                                            ' year. If GetJpYear returns 5 for a February date,
                                            ' sPmtYear becomes "04".
                                            If CInt(Format(.dPmtDate, "MM")) >= 1 AndAlso CInt(Format(.dPmtDate, "MM")) <= 3 Then
                                                iMinCode = iMinCode - 1
                                            End If
                                            .sPmtYear = Format(iMinCode, "00")
                                        End If
                                        ' Every record gets the same permit number from
                                        ' KihonWisRec2004.Gou.
                                        .sPmtNo = KihonWisRec2004.Gou
                                    End With
                                    NewDateF = False
                                End If

                                With KyokaGyoshuRec(Tcnt - 1)
                                    ' k is the trade slot index. Each slot sets exactly one trade
                                    ' field to 1.
                                    Select Case k
                                        Case 0
                                            .iDoboku = 1
                                        Case 1
                                            .iKenchiku = 1
                                        Case 2
                                            .iDaiku = 1
                                        Case 3
                                            .iSakan = 1
                                        Case 4
                                            .iTobiDoko = 1
                                        Case 5
                                            .iIshi = 1
                                        Case 6
                                            .iYane = 1
                                        Case 7
                                            .iDenki = 1
                                        Case 8
                                            .iKan = 1
                                        Case 9
                                            .iTile = 1
                                        Case 10
                                            .iKoKozobutsu = 1
                                        Case 11
                                            .iTekkin = 1
                                        Case 12
                                            .iHoso = 1
                                        Case 13
                                            .iShunsetsu = 1
                                        Case 14
                                            .iBankin = 1
                                        Case 15
                                            .iGlass = 1
                                        Case 16
                                            .iToso = 1
                                        Case 17
                                            .iBosui = 1
                                        Case 18
                                            .iNaiso = 1
                                        Case 19
                                            .iKikaiKigu = 1
                                        Case 20
                                            .iNetsuZetsuen = 1
                                        Case 21
                                            .iDenkiTsushin = 1
                                        Case 22
                                            .iZoen = 1
                                        Case 23
                                            .iSakusei = 1
                                        Case 24
                                            .iTategu = 1
                                        Case 25
                                            .iSuido = 1
                                        Case 26
                                            .iShobo = 1
                                        Case 27
                                            .iSeiso = 1
                                        Case 28
                                            .iKaitai = 1
                                    End Select

                                    ' The type is set on the first match: code 1 gives 般 and code
                                    ' 2 gives 特. For code 0 neither branch assigns, so sPmtType
                                    ' keeps the value from DefaultKyokaGyoshuRec.
                                    If Len(.sPmtType) <= 0 Then
                                        '新規
                                        If PermitDate.EPmtCheck(k) = 1 Then
                                            .sPmtType = "般"
                                        ElseIf PermitDate.EPmtCheck(k) = 2 Then
                                            .sPmtType = "特"
                                        End If
                                    ElseIf (.sPmtType = "般" AndAlso PermitDate.EPmtCheck(k) = 2) OrElse (.sPmtType = "特" AndAlso PermitDate.EPmtCheck(k) = 1) Then
                                        .sPmtType = "般特"
                                    End If
                                End With
                            End If
                        Next
                    Next
                Next
            End If

            Cursor.Current = Cursors.Default
            Return DataF

        Catch ex As Exception
            ' Any exception returns False. KyokaGyoshuRec may then be left partly built.
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' With bFirstLoad, an OK/Cancel prompt decides whether to continue. Otherwise a mode dialog
    ''' does: mode 0 cancels, mode 2 appends pages after the existing ones, and any other mode
    ''' replaces all pages.
    ''' </summary>
    Private Sub RegistPermitDateRecData(ByVal bFirstLoad As Boolean)
        Dim Idx, i, LastPageNo, j, Kcnt As Integer
        Dim ExMessage As String
        Dim bNewAppend As Boolean
        Dim frmSelectGyoshuSanshoMode As frmSelectGyoshuSanshoMode

        Try
            bNewAppend = False

            If bFirstLoad Then
                Dim ans As DialogResult
                ans = MessageBox.Show("会社情報の申請先・許可業種のデータを読み込みますか？　", "許可業種参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If ans <> DialogResult.OK Then
                    Exit Sub
                End If
            Else
                frmSelectGyoshuSanshoMode = New frmSelectGyoshuSanshoMode

                With frmSelectGyoshuSanshoMode
                    Kcnt = 0
                    .ShowInTaskbar = False
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog()
                    ' The selected mode is read before Dispose, because the dialog's state is not
                    ' used after it is disposed.
                    Kcnt = .GetSelectedMode

                    If Not (frmSelectGyoshuSanshoMode Is Nothing) Then
                        .Dispose()
                    End If
                End With
                frmSelectGyoshuSanshoMode = Nothing

                If Kcnt = 0 Then
                    Exit Sub
                ElseIf Kcnt = 2 Then
                    bNewAppend = True
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            '許可業種参照の表示レコードを構造体へ格納
            If bNewAppend Then
                ' Appending adds a page and keeps earlier pages, while replacing resets to a
                ' single page. Page n sits at index n - 1, and one spare slot is kept past the
                ' last page.
                CurrentMaxPage = CurrentMaxPage + 1
                ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)
            Else
                CurrentMaxPage = 1
                ReDim KyokaKakuninShomeiPageRec(CurrentMaxPage)

            End If

            With KyokaKakuninShomeiPageRec(CurrentMaxPage - 1)
                .dSubmitDate = Nothing
                .iKakuninShomei = 0
                ' Same Ban(0) rule as iMinCode in LoadPermitDateRec, applied only when PrefCode is
                ' 27.
                If PrefCode = 27 Then
                    If IsNumeric(KihonWisRec2004.Ban(0)) Then
                        If CInt(KihonWisRec2004.Ban(0)) = 0 Then
                            .iKakuninShomei = 1
                        Else
                            .iKakuninShomei = 2
                        End If
                    End If
                End If
                .iNeedNum = 1
                ReDim .KyokaGyoshuData(PageRow)
                For Idx = 0 To PageRow - 1
                    .KyokaGyoshuData(Idx) = DefaultKyokaGyoshuRec
                Next
            End With

            ' Called for every new page, including pages opened inside the loop below, so each
            ' page's header is filled the same way.
            Call LoadWsKihonData(KyokaKakuninShomeiPageRec(CurrentMaxPage - 1))

            ' Remembers the first page filled in this run. When appending after two pages,
            ' LastPageNo is 3, and CurrentPage later shows that page rather than the last one.
            LastPageNo = CurrentMaxPage
            Kcnt = 0

            ' Copies KyokaGyoshuRec entries 0 to Length - 2 in order, PageRow rows per page.
            For i = 0 To KyokaGyoshuRec.Length - 2
                KyokaKakuninShomeiPageRec(CurrentMaxPage - 1).KyokaGyoshuData(Kcnt) = KyokaGyoshuRec(i)
                Kcnt = Kcnt + 1

                ' The i < Length - 2 test opens a page only when more entries remain. With PageRow
                ' 10 and i from 0 to 24, pages open after i = 9 and i = 19, giving three pages
                ' with 5 rows on the last.
                If Kcnt = PageRow And i < KyokaGyoshuRec.Length - 2 Then
                    CurrentMaxPage = CurrentMaxPage + 1
                    ReDim Preserve KyokaKakuninShomeiPageRec(CurrentMaxPage)

                    With KyokaKakuninShomeiPageRec(CurrentMaxPage - 1)
                        .dSubmitDate = Nothing
                        .iKakuninShomei = 0
                        If PrefCode = 27 Then
                            If IsNumeric(KihonWisRec2004.Ban(0)) Then
                                If CInt(KihonWisRec2004.Ban(0)) = 0 Then
                                    .iKakuninShomei = 1
                                Else
                                    .iKakuninShomei = 2
                                End If
                            End If
                        End If
                        .iNeedNum = 1
                        ReDim .KyokaGyoshuData(PageRow)
                        For j = 0 To PageRow - 1
                            .KyokaGyoshuData(j) = DefaultKyokaGyoshuRec
                        Next
                    End With

                    Call LoadWsKihonData(KyokaKakuninShomeiPageRec(CurrentMaxPage - 1))


                    Kcnt = 0
                End If
            Next

            Cursor.Current = Cursors.Default
            CurrentPage = LastPageNo
            ' Marks the form as changed; SaveData clears this flag only after a fully successful
            ' save.
            bEdit = True

            ExMessage = "会社情報の申請先・許可業種に入力されているデータを読み込みました。" & vbCrLf & vbCrLf & "許可年月日・般特別にまとめて読み込んでいますが、内容に間違いがないか必ずご確認ください。　"
            ' The page-navigation hint is added only when more than one page exists.
            If CurrentMaxPage > 1 Then
                ExMessage = ExMessage & vbCrLf & vbCrLf & "※表示するページの切り替えは[先頭ページ]、[次のページ]、[前のページ]、[最終ページ]で行います。　"
            End If
            MessageBox.Show(ExMessage, "許可業種参照", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Errors are swallowed, so pages may be left partly built with CurrentPage unchanged.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the page save and both table saves succeed.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim blnResult As Boolean = True

        Try
            ' If the current page cannot be stored, no table write is attempted.
            SaveCurrentPageData()
        Catch ex As Exception
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

        '作成書類テーブルへ確定データを登録
        If Not SaveMakePaperData() Then
            MessageBox.Show("作成書類のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            blnResult = False
        End If

        '許可業種テーブルへ確定データを登録
        If Not SaveKyokaGyoshuData() Then
            MessageBox.Show("許可業種のデータを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            blnResult = False
        End If

        If blnResult Then
            ' SaveRegFlag runs only after both tables were written.
            bEdit = False
            SaveRegFlag()
        End If

        SaveData = blnResult
    End Function

End Class
