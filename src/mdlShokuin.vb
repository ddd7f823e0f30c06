' Holds the staff list (ShokuinRec) and the engineer roster tools, where
' GMeiboRec_RowData(n).Row(row, page) stores pages of 30 rows. Roster searches match a person by
' name, with half- and full-width spaces removed from both sides, and then by a birth date that
' IsDate2 accepts. GetGMeiboShokuinRec turns roster rows into ShokuinDataRec entries and takes
' school and major from the matching ShokuinRec entry, so ShokuinRec should be loaded before it
' runs. A roster row counts as deleted when DataSpliterRead returns "1" for field 7 of Other(6)
' split on "#". CountGmeiboNum, the first CheckSameNameGmeibo and GetGMeiboShokuinRec skip deleted
' rows, and ReMakeGMeiboRec drops them when it packs the roster.
Option Strict Off
Option Explicit On
Module mdlShokuin

    ''' <summary>
    ''' Selection record built by GetGMeiboShokuinRec; its arrays are Nothing until Initialize runs,
    ''' so Initialize must come before any element is assigned.
    ''' </summary>
    Structure ShokuinDataRec
        Dim bTarget As Boolean
        Dim sName As String
        Dim sFurigana As String
        Dim dBirthday As Date
        Dim sAddress As String
        Dim sPost As String
        Dim Bunrui() As String
        Dim Other() As String
        Dim KeikenCode() As Short
        Dim SikakuCode() As Integer
        Dim sSchool As String
        Dim sSenkou As String
        '作成時点では変更画面および報告単位画面との兼ね合いで仮のカラムになっている
        '2014/02/19にカラム確定予定
        '分類統合により二次元配列→一次元配列に変更
        '業種２項変更によりサイズを2から→10へ　2014/03/14
        Dim SelGyosyu() As String
        Dim SelSikaku() As String
        Public Sub Initialize()
            ' ReDim n gives n+1 elements, so Bunrui has 16, Other 10, KeikenCode 31, SikakuCode
            ' 151, SelGyosyu and SelSikaku 10 each; GetGMeiboShokuinRec copies source arrays up to
            ' the source's own bound, so a longer source throws and ends that scan.
            ReDim Bunrui(15)
            ReDim Other(9)
            ReDim KeikenCode(30)
            ReDim SikakuCode(150)
            ReDim SelGyosyu(9)
            ReDim SelSikaku(9)
        End Sub
    End Structure

    '2012/6/29 所在地追加
    Structure SHOKUIN_DATA_REC_G6
        ''' <summary>
        ''' Staff record kept in ShokuinRec; the VBFixedArray bounds give the fixed sizes for VB
        ''' file record I/O, while Initialize allocates the same bounds at run time, so both places
        ''' must change together.
        ''' </summary>
        Dim No As String
        ''' <summary>
        ''' The name searches join Namae(0) and Namae(1) as the full name.
        ''' </summary>
        <VBFixedArray(3)> Dim Namae() As String
        ''' <summary>
        ''' Birthday held as text; searches use it only when it is non-empty and IsDate2 accepts it.
        ''' </summary>
        Dim Born As String
        Dim Saiyo As String
        '分類統合により保有資格一番号を追加
        <VBFixedArray(150)> Dim SikakuCode() As Integer
        Dim KoufuCode As String
        Dim Seibetu As String
        '区分統合によりGyosyu追加
        <VBFixedArray(1)> Dim Gyosyu() As Integer
        Dim Yakusyoku As String
        Dim School As String
        Dim Senkou As String
        <VBFixedArray(4)> Dim LicenceName() As String
        <VBFixedArray(4)> Dim LicenceDate() As String
        Dim Keireki As String
        <VBFixedArray(3)> Dim JitsumuNen() As String
        Dim Syokusyu As String
        Dim Bikou As String
        <VBFixedArray(15)> Dim Bunrui() As String
        Dim Jokin As Short
        Dim Eigyo As String
        Dim Jusyo As String
        <VBFixedArray(9)> Dim Other() As String
        '技術者用項目######################
        '専任の技術者(職員)の状況
        '2012-01-11 専任技術者（職員）区分追加
        <VBFixedArray(30)> Dim SenninGyosyuN() As Byte
        <VBFixedArray(30)> Dim SenninGyosyu() As Byte
        <VBFixedArray(7)> Dim SenninSikakuCode() As Short
        '同一の営業所で管理建設工事を施工する技術者
        <VBFixedArray(30)> Dim KanriKosyu() As Short
        <VBFixedArray(30)> Dim KanriKosyuDate() As String
        '当該入札に関する建設工事に配置する主任技術者又は監理技術者
        <VBFixedArray(30)> Dim KikanKosyu() As Short
        <VBFixedArray(30)> Dim KikanKosyuDate() As String
        '企業の立場としての経験からの適格確認
        <VBFixedArray(30)> Dim KeikenCode() As Short
        'ＣＰＤ
        Dim CPD As String
        <VBFixedArray(30)> Dim CPDNum() As String
        Dim CPDSelIndex As Short
        '保佐人
        <VBFixedArray(30)> Dim Hosa() As Short

        ''' <summary>
        ''' Must be called on each element before its arrays are used, since a declared structure
        ''' starts with every array Nothing.
        ''' </summary>
        Public Sub Initialize()
            ReDim Namae(3)
            ReDim SikakuCode(150)
            ReDim Gyosyu(1)
            ReDim LicenceName(4)
            ReDim LicenceDate(4)
            ReDim JitsumuNen(3)
            ReDim Bunrui(15)
            ReDim Other(9)
            ReDim SenninGyosyuN(30)
            ReDim SenninGyosyu(30)
            ReDim SenninSikakuCode(7)
            ReDim KanriKosyu(30)
            ReDim KanriKosyuDate(30)
            ReDim KikanKosyu(30)
            ReDim KikanKosyuDate(30)
            ReDim KeikenCode(30)
            ReDim CPDNum(30)
            ReDim Hosa(30)
        End Sub
    End Structure
    ''' <summary>
    ''' Searched by CheckSameNameShokuinMeibo from 0 to UBound; if the array was never allocated,
    ''' UBound throws and that search returns -1.
    ''' </summary>
    Public ShokuinRec() As SHOKUIN_DATA_REC_G6

    Public ShokuinRec_Temp As SHOKUIN_DATA_REC_G6

    Public ShokuinNum As Integer

    '------------------------------------------------------------
    '
    '   機能      :同一名前、同一生年月日をもつデータを検索する
    '
    '   返り値    :該当するデータの位置(index)
    '
    '------------------------------------------------------------
    '2015/09/25生年月日請求対応
    Public Function CheckSameNameShokuinMeibo(ByVal Name As String, ByVal Birthday As Date) As Integer
        Dim counter As Integer
        Dim NameTemp1 As String
        Dim NameTemp2 As String

        Try

            ' Returns the first index whose joined name matches and whose Born date is zero days
            ' from Birthday, so later duplicates are never reported; for example "山田 太郎" and Namae
            ' "山田","太郎" both reduce to "山田太郎".
            Dim FOR_LOOP_END As Integer = UBound(ShokuinRec)
            For counter = 0 To FOR_LOOP_END
                '2012/6/29 改行による空データが入っていた場合はとばす
                '2012/7/13 スペースを除去した時の名前も比較するよう変更
                '2015-09-18 スペース除去処理もれ対応
                NameTemp1 = Replace(Name, " ", "")
                NameTemp1 = Replace(NameTemp1, "　", "")

                NameTemp2 = Replace((ShokuinRec(counter).Namae(0) + ShokuinRec(counter).Namae(1)), " ", "")
                NameTemp2 = Replace(NameTemp2, "　", "")

                If NameTemp1 = NameTemp2 _
                    AndAlso Len(ShokuinRec(counter).Born) > 0 Then
                    If IsDate2(ShokuinRec(counter).Born) Then
                        If DateDiff(DateInterval.Day, Birthday, CDate2(ShokuinRec(counter).Born)) = 0 Then
                            Return (counter)
                        End If
                    End If
                End If
            Next counter
        Catch ex As Exception
            ' Any exception while scanning gives -1, the same value as no match.
            Return (-1)
        End Try

        Return (-1)

    End Function

    'G建設業許可申請書--技術者一覧表（様式第８号の３）
    Public Function CheckSameNameGmeibo(ByVal sName As String, ByVal dBirthday As Date) As Boolean
        Dim iii As Integer
        Dim jjj As Integer
        Dim flg As Boolean
        Dim temp1 As String
        Dim temp2 As String


        Try

            flg = False
            ' Meibo_Maxpage(0) is the page count of roster 0; each page holds rows 0 to 29.
            For iii = 0 To Meibo_Maxpage(0) - 1

                '１ページ上に３０人が記載されてあるから
                For jjj = 0 To 29

                    '2012/6/29 スペースを除去して比較する
                    '2015-09-18 スペース除去処理もれ対応
                    temp1 = Replace(sName, " ", "")
                    temp1 = Replace(temp1, "　", "")
                    temp2 = Replace(GMeiboRec_RowData(0).Row(jjj, iii).Namae(0) + GMeiboRec_RowData(0).Row(jjj, iii).Namae(1), " ", "")
                    temp2 = Replace(temp2, "　", "")

                    '同じ名前をみつけたなら
                    If temp1 = temp2 Then
                        '生年月日があり
                        If Len(GMeiboRec_RowData(0).Row(jjj, iii).Born) > 0 Then
                            If IsDate2(GMeiboRec_RowData(0).Row(jjj, iii).Born) Then

                                '誕生日も同じなら
                                If DateDiff(DateInterval.Day, dBirthday, CDate2(GMeiboRec_RowData(0).Row(jjj, iii).Born)) = 0 Then

                                    '2008/01/31 該当者削除時は過去の削除者を検索しない
                                    If DataSpliterRead(GMeiboRec_RowData(0).Row(jjj, iii).Other(6), 7, "#") <> "1" Then
                                        flg = True
                                    End If
                                End If

                            End If

                        End If

                    End If

                    ' Leaves both loops on the first live match.
                    If flg Then GoTo exit_function

                Next jjj

            Next iii


exit_function:
            CheckSameNameGmeibo = flg
            Exit Function
        Catch ex As Exception
            ' Any exception is reported as not found.
            CheckSameNameGmeibo = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Gives the match position through Row and Page, which stay unchanged when nothing matches;
    ''' unlike the first overload it does not test the deleted flag.
    ''' </summary>
    Public Function CheckSameNameGmeibo(ByVal sName As String, ByVal dBirthday As Date, ByRef Row As Integer, ByRef Page As Integer) As Boolean
        Dim iii As Integer
        Dim jjj As Integer
        Dim flg As Boolean
        Dim temp1 As String
        Dim temp2 As String


        Try

            flg = False
            For iii = 0 To Meibo_Maxpage(0) - 1

                '１ページ上に３０人が記載されてあるから
                For jjj = 0 To 29

                    '2012/6/29 スペースを除去して比較する
                    temp1 = Replace(sName, " ", "")
                    temp1 = Replace(temp1, "　", "")
                    temp2 = Replace(GMeiboRec_RowData(0).Row(jjj, iii).Namae(0) + GMeiboRec_RowData(0).Row(jjj, iii).Namae(1), " ", "")
                    temp2 = Replace(temp2, "　", "")

                    '同じ名前をみつけたなら
                    If temp1 = temp2 Then
                        '生年月日があり
                        If Len(GMeiboRec_RowData(0).Row(jjj, iii).Born) > 0 Then
                            If IsDate2(GMeiboRec_RowData(0).Row(jjj, iii).Born) Then

                                '誕生日も同じなら
                                If DateDiff(DateInterval.Day, dBirthday, CDate2(GMeiboRec_RowData(0).Row(jjj, iii).Born)) = 0 Then
                                    Row = jjj
                                    Page = iii
                                    Return True
                                End If
                            End If

                        End If

                    End If

                Next jjj

            Next iii

            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

    '------------------------------------------------------------
    '
    '   機能      :技術職員名簿から、有資格区分コードが sSikaku のいずれかの技術者
    '              （bKeiken が True なら実務経験の業種がある技術者も。sSikaku が Nothing なら全員）を取得する
    '
    '   返り値    :職員選択用のデータ（最後の要素は予備。該当者がいなければ要素0の氏名が空）
    '
    '------------------------------------------------------------
    Public Function GetGMeiboShokuinRec(ByVal sSikaku() As String, ByVal bKeiken As Boolean) As ShokuinDataRec()
        Dim rec() As ShokuinDataRec
        Dim Born As Date
        Dim index As Integer
        Dim indexRow As Integer
        Dim indexCol As Integer
        Dim iRet As Integer
        Dim bTarget As Boolean
        Dim g As Integer

        ' g counts hits. rec starts with two elements and each later hit grows it to g+1, so one
        ' spare element always remains at the end; for 3 hits rec has 4 elements, 0 to 2 filled,
        ' and with no hits rec(0) is left with no name.
        g = 0
        ReDim rec(1)
        Try
            ' Page count comes from the array size, Row(29, pages) giving 30 cells per page,
            ' rather than from Meibo_Maxpage, so every allocated page is scanned.
            For indexCol = 0 To GMeiboRec_RowData(0).Row.Length \ 30 - 1
                For indexRow = 0 To 30 - 1
                    With GMeiboRec_RowData(0).Row(indexRow, indexCol)
                        '削除された技術者は対象外
                        If DataSpliterRead(.Other(6), 7, "#") = "1" Then Continue For
                        ' Rows with both name parts blank after Trim are skipped.
                        If Len(Trim(.Namae(0))) <= 0 AndAlso Len(Trim(.Namae(1))) <= 0 Then Continue For

                        '有資格区分コードの指定がなければ全員
                        bTarget = (sSikaku Is Nothing)
                        For index = 0 To UBound(.SelSikaku)
                            If sSikaku IsNot Nothing AndAlso Array.IndexOf(sSikaku, .SelSikaku(index)) >= 0 Then bTarget = True
                        Next
                        If bKeiken Then
                            For index = 0 To UBound(.KeikenCode)
                                If .KeikenCode(index) > 0 Then bTarget = True
                            Next
                        End If
                        If bTarget = False Then Continue For

                        If Len(.Born) > 0 AndAlso IsDate2(.Born) Then
                            Born = CDate2(.Born)
                        Else
                            ' An unreadable birthday becomes Date.MinValue, and that value is both
                            ' stored in the record and used for the staff lookup below.
                            Born = Date.MinValue
                        End If

                        g = g + 1
                        If g > 1 Then
                            ' Grows to g+1 elements so the spare last element is kept.
                            ReDim Preserve rec(g)
                        End If
                        ' Initialize allocates the new element's arrays before they are filled.
                        rec(g - 1).Initialize()
                        ' Name parts are joined with a full-width space; CheckSameNameShokuinMeibo
                        ' removes it again, so the joined form still matches the staff entry.
                        rec(g - 1).sName = Trim(Trim(.Namae(0)) & "　" & Trim(.Namae(1)))
                        rec(g - 1).sFurigana = Trim(Trim(.Namae(2)) & "　" & Trim(.Namae(3)))
                        rec(g - 1).dBirthday = Born
                        ' SelGyosyu is copied with SelSikaku's bound, so both are assumed to have
                        ' the same length.
                        For index = 0 To UBound(.SelSikaku)
                            rec(g - 1).SelSikaku(index) = .SelSikaku(index)
                            rec(g - 1).SelGyosyu(index) = .SelGyosyu(index)
                        Next
                        For index = 0 To UBound(.KeikenCode)
                            rec(g - 1).KeikenCode(index) = .KeikenCode(index)
                        Next
                        For index = 0 To UBound(.Code)
                            rec(g - 1).SikakuCode(index) = .Code(index)
                        Next
                        '学校名・学科名は職員データから
                        iRet = CheckSameNameShokuinMeibo(rec(g - 1).sName, Born)
                        If iRet >= 0 Then
                            rec(g - 1).sSchool = Trim(ShokuinRec(iRet).School)
                            rec(g - 1).sSenkou = Trim(ShokuinRec(iRet).Senkou)
                        End If
                    End With
                Next
            Next
        Catch ex As Exception
        End Try

        ' The Catch is empty, so an exception partway through returns the entries filled up to
        ' that point.
        Return rec
    End Function

    ''' <summary>
    ''' Counts live roster-0 rows whose two name parts are non-empty once spaces are removed, across
    ''' Meibo_Maxpage(0) pages.
    ''' </summary>
    Public Function CountGmeiboNum() As Integer
        Dim jjj As Integer
        Dim iii As Integer
        Dim count As Integer
        Dim stTemp As String

        Try

            count = 0
            For iii = 0 To Meibo_Maxpage(0) - 1

                '１ページ上に３０人が記載されてあるから
                For jjj = 0 To 29

                    stTemp = GMeiboRec_RowData(0).Row(jjj, iii).Namae(0) + GMeiboRec_RowData(0).Row(jjj, iii).Namae(1)
                    stTemp = Replace(stTemp, "　", "")
                    stTemp = Replace(stTemp, " ", "")
                    If Len(stTemp) > 0 Then

                        '2008/01/31 該当者削除時は過去の削除者を検索しない
                        If DataSpliterRead(GMeiboRec_RowData(0).Row(jjj, iii).Other(6), 7, "#") <> "1" Then

                            count = count + 1
                        End If

                    End If

                Next jjj

            Next iii

            Return count
        Catch ex As Exception
            ' Any exception makes the count 0.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns a copy of roster Year_flg with deleted and nameless rows removed and the rest packed
    ''' from the top in their original order.
    ''' </summary>
    Public Function ReMakeGMeiboRec(Optional ByVal Year_flg As Integer = 0) As GIJYUTUMEIBO_RECORD_G8
        Dim Counter As Integer
        Dim Counter_Page As Integer
        Dim Counter_Row As Integer
        Dim iLastPage As Integer
        Dim iFreeRow As Integer

        Dim ReMakeGMeiboRec2 As GIJYUTUMEIBO_RECORD_G8


        Try

            '------------------------------------------------
            '初期化
            ReMakeGMeiboRec2 = New GIJYUTUMEIBO_RECORD_G8

            '2010/09/08 高速化 既に並べ替えされているか？
            If Year_flg >= 3 Then
                ' For Year_flg 3 and above the stored roster is returned as it is, being treated
                ' as already arranged.
                ReMakeGMeiboRec = GMeiboRec_RowData(Year_flg)
                Exit Function
            End If
            '------------------------------------------------

            iLastPage = 0
            iFreeRow = 0
            ' Starts with one page of 30 initialized rows, so the result has at least one page
            ' even when no row is kept.
            ReDim ReMakeGMeiboRec2.Row(29, iLastPage)

            For Counter_Page = 0 To iLastPage

                For Counter_Row = 0 To 29
                    ReMakeGMeiboRec2.Row(Counter_Row, Counter_Page).Initialize()
                Next

            Next

            For Counter_Page = 0 To (Meibo_Maxpage(Year_flg) - 1)


                For Counter_Row = 0 To 29

                    ' Uses And, not AndAlso, so the input check runs even for deleted rows.
                    If DataSpliterRead(GMeiboRec_RowData(Year_flg).Row(Counter_Row, Counter_Page).Other(6), 7, "#") <> "1" And ReMakeGMeiboRecSubInputCheck(GMeiboRec_RowData(Year_flg).Row(Counter_Row, Counter_Page)) Then

                        ' iFreeRow is the next free row on page iLastPage; when it reaches 30 a new
                        ' page is added and initialized. For example, 65 kept entries fill pages 0
                        ' and 1 and rows 0 to 4 of page 2, and the rest of page 2 stays initialized
                        ' and empty.
                        If iFreeRow = 30 Then

                            iLastPage = iLastPage + 1
                            iFreeRow = 0
                            ' ReDim Preserve may only change the last dimension, which is why
                            ' pages come last in Row(row, page).
                            ReDim Preserve ReMakeGMeiboRec2.Row(29, iLastPage)

                            For Counter = 0 To 29
                                ReMakeGMeiboRec2.Row(Counter, iLastPage).Initialize()
                            Next
                        End If
                        ReMakeGMeiboRec2.Row(iFreeRow, iLastPage) = GMeiboRec_RowData(Year_flg).Row(Counter_Row, Counter_Page)
                        iFreeRow = iFreeRow + 1
                    End If
                Next Counter_Row
            Next Counter_Page

            ReMakeGMeiboRec = ReMakeGMeiboRec2

            Exit Function
        Catch ex As Exception
            ' On any exception the unpacked roster Year_flg is returned instead.
            ReMakeGMeiboRec = GMeiboRec_RowData(Year_flg)
        End Try


    End Function

    ''' <summary>
    ''' A row is kept when its four Namae parts, furigana included, joined without removing spaces,
    ''' are non-empty, so a row of spaces alone is kept here though CountGmeiboNum does not count
    ''' it.
    ''' </summary>
    Public Function ReMakeGMeiboRecSubInputCheck(ByRef GMeiboRow As GIJYUTUMEIBO_ROW_RECORD_G7) As Boolean
        '2012/6/29 GMeiboRowを参照に変更

        '入力チェック
        On Error Resume Next

        Dim namae_temp As String
        namae_temp = ""
        namae_temp = namae_temp + GMeiboRow.Namae(0) + GMeiboRow.Namae(1) + GMeiboRow.Namae(2) + GMeiboRow.Namae(3)

        If Len(namae_temp) > 0 Then
            ReMakeGMeiboRecSubInputCheck = True
        Else
            ReMakeGMeiboRecSubInputCheck = False
        End If

        On Error GoTo 0
        Exit Function
    End Function

End Module
