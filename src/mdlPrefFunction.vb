' Splits Japanese address text into prefecture, city and remainder, and turns postal codes into
' addresses or a hyphenated display form, using the tZipCode table on the shared CNZipcode
' connection that OpenDBZipCode opens. DivideAddress and ConvertZipCodeToAddress both read that
' table in ID order and take the first row that fits, so row order decides ties.
' ConvertZipCodeToAddress and FormatZipCode both pass their input through StrConvZipCode first.
' GetPrefAndCityName cuts by a numeric code alone and uses no database.
Imports ADODB

Module mdlPrefFunction

    Private Const FILE_ZIPCODE = "ZipCode.dat"  '郵便番号データファイル名
    Private Const TABLE_ZIPCODE = "tZipCode"

    Private Const FIELD_ID = "ID"
    Private Const FIELD_ZIPCODE = "ZipCode"
    Private Const FIELD_PREFECTURE = "Prefecture"
    Private Const FIELD_CITY = "City"
    Private Const FIELD_STREET = "Street"

    ''' <summary>
    ''' Cuts by position only. Codes 14, 30 and 46 take a four-character prefecture and every other
    ''' code takes three, with the city being everything after it. For a five-character s and code
    ''' 13, strPref gets characters 1–3 and strCity gets characters 4–5.
    ''' </summary>
    Public Sub GetPrefAndCityName(s As String, lngCode As Long, ByRef strPref As String, ByRef strCity As String)

        ' Errors are ignored, so a failing cut leaves that output as it was. For example, an s
        ' shorter than four characters with code 14 gives Mid a negative length, and strCity keeps
        ' its old value.
        On Error Resume Next
        '　神奈川県、和歌山県、鹿児島県（4文字）取得処理
        If lngCode = 14 Or lngCode = 30 Or lngCode = 46 Then
            strPref = Left(s, 4)
            strCity = Mid(s, 5, Len(s) - 4)
        Else
            strPref = Left(s, 3)
            strCity = Mid(s, 4, Len(s) - 3)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fixes the prefecture by length, then looks for a known city name right after it, then falls
    ''' back to the first city-type suffix; the text after the city goes to sOther. Outputs are
    ''' assigned but never cleared first, so a non-empty sCity on entry skips the suffix fallback
    ''' and counts as a found city.
    ''' </summary>
    Public Sub DivideAddress(srcText As String, ByRef sPref As String, ByRef sCity As String, ByRef sOther As String)
        Dim rs As New Recordset
        Dim i As Integer
        Dim sCityName As String
        Dim bReplace As Boolean
        Dim bEnableInsert As Boolean
        Try
            bReplace = False
            bEnableInsert = True

            ' Empty input returns with all three outputs untouched.
            If Len(srcText) = 0 Then Exit Sub
            Dim iPrefLen As Integer
            ' These prefecture names are searched anywhere in the text, not only at its start.
            If InStr(1, srcText, "神奈川県", CompareMethod.Binary) > 0 Or
                InStr(1, srcText, "和歌山県", CompareMethod.Binary) > 0 Or
                InStr(1, srcText, "鹿児島県", CompareMethod.Binary) > 0 Then
                iPrefLen = 4
            Else
                iPrefLen = 3
            End If
            sPref = Mid(srcText, 1, iPrefLen)

            Dim sLast As String
            sLast = Right(sPref, 1)

            ' If the cut does not end in a prefecture suffix, the address is treated as having no
            ' prefecture. iPrefLen = 0 then makes the city match expected at position 1.
            If sLast <> "都" And sLast <> "道" And sLast <> "府" And sLast <> "県" Then
                sPref = ""
                iPrefLen = 0
            End If

            '●データベースオープン
            If Not OpenDBZipCode() Then Exit Sub


            Dim strSql As String
            Dim searchStartPos As Integer
            If iPrefLen > 0 Then
                strSql = "SELECT Prefecture,City FROM tZipCode WHERE Prefecture = '" & Replace(sPref, "'", "''") & "' ORDER BY ID"
                searchStartPos = iPrefLen
            Else
                strSql = "SELECT Prefecture,City FROM tZipCode ORDER BY ID"
                searchStartPos = 1
            End If

            rs.Open(strSql, CNZipcode, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

            With rs
                If Not .BOF Or Not .EOF Then
                    .MoveFirst()

                    ' A row counts only when its city name begins exactly at iPrefLen + 1, and the
                    ' first such row in ID order wins. With a three-character prefecture and a
                    ' three-character city, the city must start at 4 and sOther starts at 7.
                    Do Until .EOF

                        '最初に見つかったものを処理対象とし、その後のデータは探さない
                        If InStr(searchStartPos, srcText, CStr(rs.Fields(FIELD_CITY).Value)) = iPrefLen + 1 Then
                            sCity = CStr(rs.Fields(FIELD_CITY).Value)
                            sOther = Mid(srcText, iPrefLen + Len(CStr(rs.Fields(FIELD_CITY).Value)) + 1)
                            Exit Do
                        End If
                        .MoveNext()

                    Loop
                End If

            End With
            rs.Close()

            If Len(sCity) = 0 Then
                ' The fallback tries the suffixes in the order 市, 区, 町, 村 and takes the first one
                ' found, not the one nearest the start. The city keeps its suffix. With iPrefLen = 3
                ' and the suffix at position 6, characters 4–6 become the city.
                For i = 1 To 4
                    Select Case i
                        Case 1
                            sCityName = "市"
                        Case 2
                            sCityName = "区"
                        Case 3
                            sCityName = "町"
                        Case 4
                            sCityName = "村"
                    End Select

                    Dim posCity As Integer
                    posCity = 0
                    posCity = InStr(searchStartPos, srcText, sCityName)
                    If posCity > 0 Then
                        sCity = Mid(srcText, iPrefLen + 1, posCity - iPrefLen)
                        sOther = Mid(srcText, posCity + 1)
                        Exit For
                    End If
                Next
            End If

            If Len(sCity) > 0 Then
                '●都道府県・市区町村が取得できた場合、書式デザイン部でそれぞれ取得
            Else

                ' Replace drops every occurrence of the prefecture text, not only the leading one.
                If Len(sPref) > 0 Then
                    sOther = Replace(srcText, sPref, "")
                Else
                    sOther = srcText
                End If

            End If

        Catch ex As Exception
            ' Outputs set before the exception are kept.
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when a row exists for the normalised code; Prefecture, City and a cleaned
    ''' Street are set only in that case, and otherwise the result is False. The master lock is
    ''' released on the open-failure path and at the normal end.
    ''' </summary>
    Public Function ConvertZipCodeToAddress(ZipCode As String, ByRef Prefecture As String,
                                            ByRef City As String, ByRef Street As String) As Boolean

        Dim rsZip As New Recordset
        Dim strSql As String
        Dim sZip As String
        Dim sStreet As String
        Dim sPosition As Integer

        On Error Resume Next

        sZip = StrConvZipCode(ZipCode)

        ' Input with no digits returns False before the lock is taken.
        If Len(sZip) = 0 Then Exit Function

        '●マスターファイルをロック
        LockMasterMDB()

        '郵便番号変換依頼検索
        If Not OpenDBZipCode() Then
            UnLockMasterMDB()
            Exit Function
        End If

        strSql = " SELECT TOP 1 " &
                   "[Prefecture], " &
                   " [City], " &
                   " [Street] " &
                 " FROM [tZipCode]" &
                " WHERE [ZipCode]='" & sZip &
                "' ORDER BY [ID]"
        rsZip.Open(strSql, CNZipcode, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        If Not rsZip Is Nothing Then
            With rsZip
                If Not .BOF Or Not .EOF Then
                    .MoveFirst()

                    Prefecture = rsZip.Fields(FIELD_PREFECTURE).Value
                    City = rsZip.Fields(FIELD_CITY).Value
                    sStreet = CStr(rsZip.Fields(FIELD_STREET).Value)

                    '次に掲載のない場合は中味をクリアする
                    If sStreet = "以下に掲載がない場合" Then
                        sStreet = ""
                    End If

                    '（が含まれている場合は以降をカット(2002/10/16)
                    sPosition = InStr(1, sStreet, "（", CompareMethod.Text)

                    ' Everything from the first full-width opening parenthesis on is dropped, so
                    ' A（B） becomes A.
                    If sPosition > 0 Then
                        sStreet = Left(sStreet, sPosition - 1)
                    End If
                    Street = sStreet
                    ConvertZipCodeToAddress = True
                End If

            End With
        End If
        rsZip.Close()

        On Error GoTo 0

        UnLockMasterMDB()

    End Function

    ''' <summary>
    ''' Keeps only ASCII digits from the narrowed input, up to seven of them. A three-digit result
    ''' is padded with 0000 and a five-digit one with 00; other lengths, including empty, are
    ''' returned as they are. For example, 123-45 gives 12345 and then 1234500.
    ''' </summary>
    Public Function StrConvZipCode(ZipCode As String) As String
        Dim sHan As String
        Dim sResult As String
        Dim sChar As String
        Dim lCharCode As Integer
        Dim i As Integer

        '      ●文字列の削除
        '          全角のハイフンも除去
        sHan = StrConvNarrow(ZipCode)
        sResult = ""

        For i = 1 To Len(sHan)
            sChar = Mid$(sHan, i, 1)
            lCharCode = Asc(sChar)
            Select Case lCharCode
                Case Asc("0") To Asc("9")
                    sResult = sResult & sChar
                    If Len(sResult) >= 7 Then Exit For
            End Select
        Next i

        If Len(sResult) = 3 Then
            sResult = sResult & "0000"
        ElseIf Len(sResult) = 5 Then
            sResult = sResult & "00"
        End If

        StrConvZipCode = sResult
    End Function

    Public Function FormatZipCode(ZipCode As String) As String
        Dim sFormat As String, sLeft As String, sRight As String

        sFormat = StrConvZipCode(ZipCode)

        ' 1234 or 123456 give an empty string, while 123 pads to 1230000 and formats as 123-0000.
        If Len(sFormat) <> 7 Then
            FormatZipCode = ""
            Exit Function
        End If
        sLeft = Left(sFormat, 3)
        sRight = Right(sFormat, 4)
        sFormat = sLeft & "-" & sRight

        FormatZipCode = sFormat

    End Function

End Module
