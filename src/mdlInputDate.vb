' Converts free-form Japanese date text into Gregorian dates and formatted era strings, and opens
' the single-date and date-range entry dialogs. Accepted input includes era names or letters with
' numbers, compact digit runs, slashes, dots, kanji year/month/day markers and full-width
' characters. Text passes through DateConvNarrow and separator cleanup; CreateDate and GetADYear
' expand digit runs into a Gregorian year/month/day string; IsDate2 decides whether a string is
' usable; CDate2 turns it into a Date; GetNengo and GetJpYear render a Date back as an era name
' and era year. Two module-level flags, bYearMonthStyle and bYearStyle, are shared state: the
' converters reset them and set them to record year-only or year-month input, and the dialog
' functions read them as the previous checkbox state and write the user's choice back. Inside this
' module an unqualified Format resolves to the module's own Format, so every formatting call first
' passes through IsDate2 and CDate2.
Imports System.Runtime.InteropServices

Module mdlInputDate

    ''' <summary>
    ''' Win32 call that fills a tagRECT with a window's screen rectangle; the structure is passed by
    ''' reference so the API can write into it.
    ''' </summary>
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As tagRECT) As Integer

    ''' <summary>
    ''' Sentinel meaning no position was given. SelectDate passes it for all four edge arguments,
    ''' and it is the default of the Left/Top/Right/Bottom parameters of InputDate and
    ''' InputDatePeriod.
    ''' </summary>
    Private Const DEF_POSVALUE As Integer = -99999

    ''' <summary>
    ''' Four 32-bit integers in left, top, right, bottom order, which is the layout the Win32 RECT
    ''' expects.
    ''' </summary>
    Private Structure tagRECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' Full era names, oldest first. GetNengo builds an array from them and indexes it with the
    ''' JapaneseCalendar era number minus one, so the order must stay Meiji through Reiwa.
    ''' </summary>
    Public Const GENGO_01 As String = "明治"
    Public Const GENGO_02 As String = "大正"
    Public Const GENGO_03 As String = "昭和"
    Public Const GENGO_04 As String = "平成"
    Public Const GENGO_05 As String = "令和"
    ''' <summary>
    ''' One-letter era abbreviations in the same order as the full names. CDate2,
    ''' ConvertToDateFromNum and GetADYear recognise these letters as era prefixes.
    ''' </summary>
    Public Const GENGO_S01 As String = "M"
    Public Const GENGO_S02 As String = "T"
    Public Const GENGO_S03 As String = "S"
    Public Const GENGO_S04 As String = "H"
    Public Const GENGO_S05 As String = "R"
    ''' <summary>
    ''' Full-width form of the newest era letter.
    ''' </summary>
    Public Const GENGO_SW05 As String = "Ｒ"

    ''' <summary>
    ''' Year offsets for the rule Gregorian year = era year + base. Heisei 31 is 1988 + 31 = 2019
    ''' and Reiwa 1 is 2018 + 1 = 2019. GetADYear and CDate2 add these bases; GetJpYear subtracts
    ''' them.
    ''' </summary>
    Public Const ERABASE_R As Integer = 2018
    Public Const ERABASE_H As Integer = 1988
    Public Const ERABASE_S As Integer = 1925
    Public Const ERABASE_T As Integer = 1911
    Public Const ERABASE_M As Integer = 1867

    ''' <summary>
    ''' First day of the newest era, parsed once when the module initialises. GetNengo and GetJpYear
    ''' ask JapaneseCalendar for the era of this date; a result of 5 means the runtime knows that
    ''' era, so its own era and year lookup is used instead of the fixed boundary table.
    ''' </summary>
    Private ERABASE_X_DATE As Date = ToDate("2019/05/01")

    ''' <summary>
    ''' 日付の入力(年月形式)の入力モード
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property YearMonthStyle() As Boolean
        Get
            Return bYearMonthStyle
        End Get
        Set(ByVal value As Boolean)
            bYearMonthStyle = value
        End Set
    End Property
    ''' <summary>
    ''' Shared year-month mode flag. The converters set it when input had no day (for example
    ''' "R5/4"), and the dialogs read it as the initial checkbox state and overwrite it with the
    ''' user's choice after OK. Converters clear it on their failure paths.
    ''' </summary>
    Private bYearMonthStyle As Boolean

    ''' <summary>
    ''' 日付の入力(年形式)の入力モード
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property YearStyle() As Boolean
        Get
            Return bYearStyle
        End Get
        Set(ByVal value As Boolean)
            bYearStyle = value
        End Set
    End Property
    ''' <summary>
    ''' Shared year-only mode flag with the same life cycle as bYearMonthStyle. It is set for input
    ''' that has only a year, such as "H31" or "平成31年". Only the single-date dialog reads and stores
    ''' it.
    ''' </summary>
    Private bYearStyle As Boolean

    ' 単一日付の入力画面
    Public Function SelectDate(ByVal sDate As String, Optional ByVal nShowType As Integer = 0, _
                               Optional ByVal nInputYearMonth As Integer = 0, _
                               Optional ByVal nInputYear As Integer = 0, _
                               Optional ByRef bCancel As Boolean = False) As String

        Try
            ' The input is assigned to the function's own return variable, and that variable is
            ' passed ByRef. InputDate can therefore overwrite it with the dialog's result, while a
            ' cancel leaves the padded input in place.
            SelectDate = sDate
            ' All four edge positions are passed as the sentinel, so the dialog is placed only by
            ' CenterFormForInputDate.
            InputDate(SelectDate, nShowType, nInputYearMonth, DEF_POSVALUE, DEF_POSVALUE, DEF_POSVALUE, DEF_POSVALUE, nInputYear, bCancel)
            ' A result that parses is reformatted to the long era form; a dialog result of
            ' 2019/05/01 becomes "令和01年05月01日". An empty or unparseable result is returned as it
            ' is.
            If IsDate2(SelectDate) = True Then
                SelectDate = GetWareki(CDate2(SelectDate))
            End If

        Catch ex As Exception
            ' Any exception falls back to the caller's original text.
            SelectDate = sDate
        End Try
    End Function

    ' 単一日付の入力画面
    Public Function InputDate(ByRef OriginalDate As String, Optional ByVal ShowType As Integer = 0, Optional ByVal InputYearMonth As Integer = 0, _
                              Optional ByVal Left As Double = DEF_POSVALUE, Optional ByVal Top As Double = DEF_POSVALUE, _
                              Optional ByVal Right As Double = DEF_POSVALUE, Optional ByVal Bottom As Double = DEF_POSVALUE, _
                              Optional ByVal InputYear As Integer = 0, Optional ByRef bCancel As Boolean = False) As Boolean

        Try
            ' A new dialog instance is created on each call. Remembered checkbox state lives in
            ' the module flags, not in the form.
            Dim frm As New frmInputDate
            With frm
                ' Dots are accepted as separators, so "R5.4" is handled like "R5/4". Because
                ' OriginalDate is ByRef, the caller also sees this rewritten and padded text if
                ' the dialog is cancelled.
                If InStr(OriginalDate, ".") <> 0 Then
                    OriginalDate = Replace(OriginalDate, ".", "/")
                End If
                ' Partial input is padded to a full date before it reaches the form. A lone
                ' non-numeric token such as "R5" gets "/01/01". Two slash parts get "/01" when the
                ' first is not numeric ("R5/4" → "R5/4/01") or when the pair cannot be a month and
                ' day ("2023/4" → "2023/4/01"); "4/15" is left as a month and day. Kanji year and
                ' month without a day gets "01日".
                Dim dDates() As String = Split(OriginalDate, "/")
                ' A numeric lone token, such as a compact digit run, is passed to the form
                ' unpadded.
                If dDates.Length = 1 AndAlso Len(dDates(0)) > 0 AndAlso OriginalDate.IndexOf("月") < 0 AndAlso OriginalDate.IndexOf("日") < 0 Then
                    If Not IsNumeric(dDates(0)) Then
                        OriginalDate = OriginalDate + "/01/01"
                    End If
                ElseIf dDates.Length = 2 AndAlso Len(dDates(0)) > 0 AndAlso Len(dDates(1)) > 0 Then
                    If Not IsNumeric(dDates(0)) Then
                        OriginalDate = OriginalDate + "/01"
                    Else
                        ' CInt on a non-numeric second part throws. The outer Catch swallows the
                        ' exception, so the function returns False without showing the dialog.
                        If CInt(dDates(0)) < 1 OrElse CInt(dDates(0)) > 12 OrElse CInt(dDates(1)) < 1 OrElse CInt(dDates(1)) > 31 Then
                            OriginalDate = OriginalDate + "/01"
                        End If
                    End If
                ElseIf Len(OriginalDate) > 0 AndAlso OriginalDate.IndexOf("年") >= 0 AndAlso OriginalDate.IndexOf("月") >= 0 AndAlso OriginalDate.IndexOf("日") < 0 Then
                    OriginalDate = OriginalDate + "01日"
                End If
                .SetDate = OriginalDate
                .ShowType = ShowType
                ' InputYearMonth and InputYear follow one convention. Zero or less hides the
                ' checkbox and forces that mode off. A value of 2 also hides it but forces the
                ' mode on, with the checkbox checked and disabled. Any other positive value shows
                ' the checkbox with its remembered state.
                If InputYearMonth <= 0 OrElse InputYearMonth = 2 Then
                    .chkYearMonthStyle.Visible = False
                End If
                If InputYear <= 0 OrElse InputYear = 2 Then
                    .chkYearStyle.Visible = False
                End If
                Dim fX As Integer
                If InputYearMonth <= 0 OrElse InputYearMonth = 2 Then
                    fX = 1
                Else
                    fX = 0
                End If
                Dim fY As Integer
                If InputYear <= 0 OrElse InputYear = 2 Then
                    fY = 1
                Else
                    fY = 0
                End If
                ' This is an Integer And: 1 And 1 gives 1 (True), and anything involving 0 gives 0
                ' (False). The buttons move up to 155 and the form shrinks to 230 only when both
                ' checkboxes are hidden.
                If fX And fY Then
                    .lblLine.Top = 138
                    .btnOK.Top = 155
                    .btnCancel.Top = 155
                    .btnToday.Top = 155
                    .btnDelete.Top = 155
                    .Height = 230
                End If

                ' Forced modes overwrite the remembered flags before the flags are applied to the
                ' checkboxes.
                If InputYearMonth <= 0 Then
                    bYearMonthStyle = False
                End If
                If InputYear <= 0 Then
                    bYearStyle = False
                End If
                ' When both arguments are 2, the ElseIf means only year-month mode is forced and
                ' the title shows that mode.
                If InputYearMonth = 2 Then
                    bYearMonthStyle = True
                    .Text = "日付の入力（年月形式）"
                    .chkYearMonthStyle.Checked = True
                    .chkYearMonthStyle.Enabled = False
                ElseIf InputYear = 2 Then
                    bYearStyle = True
                    .Text = "日付の入力（年形式）"
                    .chkYearStyle.Checked = True
                    .chkYearStyle.Enabled = False
                End If

                ' Centering runs after all size changes, so the compact height is used in the
                ' vertical calculation.
                frm = CenterFormForInputDate(frm)

                ' タスクバーに独自アプリケーションのアイコンを表示しない
                .ShowInTaskbar = False

                ' 前回の状態を適用
                .chkYearMonthStyle.Checked = bYearMonthStyle
                ' Year-month and year-only modes are kept exclusive. A checked year-month box
                ' clears the year box; otherwise the remembered year flag is restored.
                If .chkYearMonthStyle.Checked = True Then
                    .chkYearStyle.Checked = False
                Else
                    .chkYearStyle.Checked = bYearStyle
                End If

                ' 画面を再表示
                .ShowDialog()
                ' Edit is the form's signal that the user confirmed. Only then are the date and
                ' both checkbox states copied back and the function returns True. Otherwise
                ' bCancel is set and OriginalDate keeps its padded input.
                If .Edit = True Then
                    If .GetDate = Nothing Then
                        OriginalDate = ""
                    Else
                        OriginalDate = .GetDate
                    End If
                    bYearMonthStyle = .chkYearMonthStyle.Checked ' 月表示を記録
                    bYearStyle = .chkYearStyle.Checked ' 年入力記録
                    InputDate = True
                Else
                    bCancel = True
                End If
            End With
            ' The form is disposed only after Edit, GetDate and the checkboxes have been read,
            ' since those values live on the form.
            If Not frm Is Nothing Then frm.Dispose()
        Catch ex As Exception
        End Try

    End Function

    ' 日付範囲の入力画面
    Public Function SelectDatePeriod(ByVal sDate As String, _
                                     Optional ByVal nShowType As Integer = 0, _
                                     Optional ByVal nInputYearMonth As Integer = 0) As String

        Try
            ' The return variable is passed ByRef as OriginalDate, so on OK it becomes the range
            ' text "start～end" built by InputDatePeriod. The separate start and end values written
            ' to sDate1 and sDate2 are not returned from this overload.
            SelectDatePeriod = sDate
            Dim sDate1 As String = ""
            Dim sDate2 As String = ""
            ' 日付範囲を年月で入力する
            InputDatePeriod(SelectDatePeriod, nShowType, nInputYearMonth, sDate1, sDate2)

        Catch ex As Exception
            ' Any exception falls back to the caller's original text.
            SelectDatePeriod = sDate
        End Try
    End Function

    ' 日付範囲の入力画面
    Public Sub SelectDatePeriod(ByVal sDate As String, ByRef sDate1 As String, ByRef sDate2 As String, _
                                Optional ByVal AutoCallPeriod As Boolean = False, _
                                Optional ByVal nShowType As Integer = 0, _
                                Optional ByVal nInputYearMonth As Integer = 0)

        Try
            ' A copy is passed so the caller's sDate is not rewritten. The chosen start and end
            ' come back only through sDate1 and sDate2, and AutoCallPeriod is forwarded to the
            ' form.
            Dim sVal As String = sDate
            ' 日付範囲を年月で入力する
            InputDatePeriod(sVal, nShowType, nInputYearMonth, sDate1, sDate2, AutoCallPeriod)

        Catch ex As Exception

        End Try
    End Sub

    ' 日付範囲の入力画面
    Public Function InputDatePeriod(ByRef OriginalDate As String, Optional ByVal ShowType As Integer = 0, Optional ByVal InputYearMonth As Integer = 0, _
                   Optional ByRef ReturnDate1 As String = "", Optional ByRef ReturnDate2 As String = "", _
                   Optional ByVal AutoCallPeriod As Boolean = False, _
                   Optional ByVal Left As Double = DEF_POSVALUE, Optional ByVal Top As Double = DEF_POSVALUE, _
                   Optional ByVal Right As Double = DEF_POSVALUE, Optional ByVal Bottom As Double = DEF_POSVALUE) As Boolean

        Try
            Dim frm As New frmInputDatePeriod
            With frm
                Dim nPoint As Integer
                Dim sDate1 As String = ""
                Dim sDate2 As String = ""
                If InStr(OriginalDate, ".") <> 0 Then
                    OriginalDate = Replace(OriginalDate, ".", "/")
                End If
                ' The range separator is the full-width tilde. InStr is 1-based, so nPoint = 1
                ' means the text starts with "～" and only an end date was given; no tilde makes
                ' the whole text the start date. "R5/4～R6/3" gives nPoint 5, start "R5/4" and end
                ' "R6/3".
                nPoint = InStr(OriginalDate, "～")
                If nPoint <> 0 Then
                    If nPoint > 1 Then
                        sDate1 = Mid(OriginalDate, 1, nPoint - 1)
                    End If
                    sDate2 = Mid(OriginalDate, nPoint + 1)
                Else
                    sDate1 = OriginalDate
                End If
                ' Each side is first run through ChangeJpDateShort, which on success yields a
                ' three-part short era form such as "H31/04/01". These calls also reset and set
                ' the shared style flags. When InputYearMonth is 1, the checkbox therefore starts
                ' from the flags left by converting the end date.
                Dim dDates1() As String = Split(ChangeJpDateShort(sDate1), "/")
                Dim dDates2() As String = Split(ChangeJpDateShort(sDate2), "/")
                ' The padding rules match InputDate, but the tests read the split of the converted
                ' text while the padding is appended to the original side text.
                If dDates1.Length = 2 AndAlso Len(dDates1(0)) > 0 AndAlso Len(dDates1(1)) > 0 Then
                    If Not IsNumeric(dDates1(0)) Then
                        sDate1 = sDate1 & "/01"
                    Else
                        If CInt(dDates1(0)) < 1 OrElse CInt(dDates1(0)) > 12 OrElse CInt(dDates1(1)) < 1 OrElse CInt(dDates1(1)) > 31 Then
                            sDate1 = sDate1 & "/01"
                        End If
                    End If
                ElseIf Len(sDate1) > 0 AndAlso sDate1.IndexOf("年") >= 0 AndAlso sDate1.IndexOf("月") >= 0 AndAlso sDate1.IndexOf("日") < 0 Then
                    sDate1 = sDate1 + "01日"
                End If
                If dDates2.Length = 2 AndAlso Len(dDates2(0)) > 0 AndAlso Len(dDates2(1)) > 0 Then
                    If Not IsNumeric(dDates2(0)) Then
                        sDate2 = sDate2 & "/01"
                    Else
                        If CInt(dDates2(0)) < 1 OrElse CInt(dDates2(0)) > 12 OrElse CInt(dDates2(1)) < 1 OrElse CInt(dDates2(1)) > 31 Then
                            sDate2 = sDate2 & "/01"
                        End If
                    End If
                ElseIf Len(sDate2) > 0 AndAlso sDate2.IndexOf("年") >= 0 AndAlso sDate2.IndexOf("月") >= 0 AndAlso sDate2.IndexOf("日") < 0 Then
                    sDate2 = sDate2 + "01日"
                End If
                .SetDate1 = sDate1
                .SetDate2 = sDate2
                .ShowType = ShowType
                ' Same convention as InputDate for the year-month argument; date ranges have no
                ' year-only mode.
                If InputYearMonth <= 0 OrElse InputYearMonth = 2 Then
                    .chkYearMonthStyle.Visible = False
                End If

                If InputYearMonth <= 0 Then
                    bYearMonthStyle = False
                End If
                If InputYearMonth = 2 Then
                    bYearMonthStyle = True
                    .Text = "日付の入力（年月形式）"
                    .chkYearMonthStyle.Checked = True
                    .chkYearMonthStyle.Enabled = False
                End If

                frm = CenterFormForInputDate(frm)

                ' Passed to the form unchanged.
                .SetAutoCallPeriod = AutoCallPeriod

                ' タスクバーに独自アプリケーションのアイコンを表示しない
                .ShowInTaskbar = False

                '前回の状態を適用
                .chkYearMonthStyle.Checked = bYearMonthStyle

                ' 画面を再表示
                .ShowDialog()
                ' On OK, each non-empty side is rendered in long era form and the result is
                ' rebuilt. Two sides give "start～end". One side gives just that date in
                ' OriginalDate, with the other return value empty. No sides clear everything. On
                ' cancel nothing is written back and the function returns False.
                If .Edit = True Then
                    If .GetDate1 = Nothing Then
                        sDate1 = ""
                    Else
                        sDate1 = GetWareki(.GetDate1)
                    End If
                    If .GetDate2 = Nothing Then
                        sDate2 = ""
                    Else
                        sDate2 = GetWareki(.GetDate2)
                    End If
                    If sDate1.Length > 0 And sDate2.Length > 0 Then
                        OriginalDate = sDate1 & "～" & sDate2
                        ReturnDate1 = sDate1
                        ReturnDate2 = sDate2
                    ElseIf sDate1.Length > 0 Then
                        OriginalDate = sDate1
                        ReturnDate1 = sDate1
                        ReturnDate2 = ""
                    ElseIf sDate2.Length > 0 Then
                        OriginalDate = sDate2
                        ReturnDate1 = ""
                        ReturnDate2 = sDate2
                    Else
                        OriginalDate = ""
                        ReturnDate1 = ""
                        ReturnDate2 = ""
                    End If
                    bYearMonthStyle = .chkYearMonthStyle.Checked ' 月表示を記録
                    InputDatePeriod = True
                End If
            End With
            If Not frm Is Nothing Then frm.Dispose()
        Catch ex As Exception
        End Try

    End Function

    Private Function CenterFormForInputDate(ByVal obj As Object) As Object
        Dim pfrmWk As New Form

        Try
            If TypeOf obj Is Form Then
                pfrmWk = obj
                ' Moves the form without resizing it, because only X and Y are specified and the
                ' width and height arguments are ignored. X centres the form with integer
                ' division. Y places it at the free height divided by 2.5, so it sits above the
                ' middle: (1080 - 230) / 2.5 = 340. Anything that is not a Form is returned
                ' unchanged.
                pfrmWk.SetBounds((Screen.PrimaryScreen.Bounds.Width - pfrmWk.Width) \ 2, _
                                 ((Screen.PrimaryScreen.Bounds.Height - pfrmWk.Height) / 2.5), _
                                 0, 0, BoundsSpecified.X Or BoundsSpecified.Y) 'X軸と Y軸に設定を適用
                Return pfrmWk
            Else
                Return obj
            End If
        Catch ex As Exception
            Return obj
        End Try
    End Function

    ''' <summary>
    ''' 日付を和暦年月日に変換する（YYYYをなし）
    ''' </summary>
    ''' <param name="Text">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertToDateFromNumShort(ByVal Text As String) As String
        Try
            Dim x As String
            x = Text
            ' Both mode flags are cleared first so they describe this call's input. The fallback
            ' converter below clears and sets them again.
            bYearMonthStyle = False
            bYearStyle = False
            If InStr(x, ".") <> 0 Then
                x = Replace(x, ".", "/")
            End If
            Dim dDates() As String = Split(x, "/")
            ' Partial input is padded so it can be parsed, and the mode it implies is recorded. A
            ' one- or two-character token gets "/01/01" and the era letter of the resulting date
            ' in front. A token of up to three characters that starts with an ASCII letter, such
            ' as "H31", gets "/01/01". Two slash parts are a year and month unless they read as a
            ' month and day. Kanji year alone, or year and month, sets the matching flag without
            ' padding.
            If dDates.Length = 1 AndAlso Len(dDates(0)) > 0 AndAlso x.IndexOf("月") < 0 AndAlso x.IndexOf("日") < 0 Then
                If Len(dDates(0)) <= 2 Then
                    x = x & "/01/01"
                    x = GetNengo(CDate2(x), True) & x
                    bYearStyle = True
                ElseIf Len(dDates(0)) <= 3 AndAlso _
                        (Left(dDates(0), 1) >= "A" And Left(dDates(0), 1) <= "Z" Or _
                        Left(dDates(0), 1) >= "a" And Left(dDates(0), 1) <= "z") Then
                    x = x & "/01/01"
                    bYearStyle = True
                End If
            ElseIf dDates.Length = 2 AndAlso Len(dDates(0)) > 0 AndAlso Len(dDates(1)) > 0 Then
                If Not IsNumeric(dDates(0)) Then
                    x = x & "/01"
                    bYearMonthStyle = True
                Else
                    If CInt(dDates(0)) < 1 OrElse CInt(dDates(0)) > 12 OrElse CInt(dDates(1)) < 1 OrElse CInt(dDates(1)) > 31 Then
                        x = x & "/01"
                        bYearMonthStyle = True
                    End If
                End If
            ElseIf Len(x) > 0 AndAlso x.IndexOf("年") >= 0 AndAlso x.IndexOf("月") < 0 AndAlso x.IndexOf("日") < 0 Then
                bYearStyle = True
            ElseIf Len(x) > 0 AndAlso x.IndexOf("年") >= 0 AndAlso x.IndexOf("月") >= 0 AndAlso x.IndexOf("日") < 0 Then
                bYearMonthStyle = True
            End If
            ' Anything the quick padding could not make parseable is retried from the original
            ' Text through the full converter, which returns a long era string or "".
            If Not IsDate2(x) Then
                x = ConvertToDateFromNum(Text, False, False, False)
            End If

            ' A successful result is always in short era form: "H31/4" → "H31/4/01" → 2019/04/01 →
            ' "H31/04/01". Unparseable input yields "", and an exception also clears the
            ' year-month flag.
            If IsDate2(x) Then
                Return GetWarekiShort(CDate2(x))

            Else
                Return ""

            End If
        Catch ex As Exception
            If bYearMonthStyle Then bYearMonthStyle = False
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 日付を和暦年月日に変換する
    ''' </summary>
    ''' <param name="x">日付文字列</param>
    ''' <param name="bMonthDate">月日だけの場合変換を実施するか</param>
    ''' <param name="bForBirthDate">生年月日の場合</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertToDateFromNum(ByVal x As String, Optional ByVal bMonthDate As Boolean = False, Optional ByVal bForBirthDate As Boolean = False, Optional ByVal bYearDate As Boolean = False) As String
        ' Produces the long era form (for example "平成31年04月01日") from almost any date text, or ""
        ' when nothing fits. The steps run in order and the first that yields a date wins: slash
        ' and kanji forms padded for year or year-month input, then any form IsDate2 accepts, then
        ' bare digit runs with an optional leading era letter handed to CreateDate.
        Dim sRet As String
        Dim sHead As String
        Dim sDate As String
        Try
            bYearMonthStyle = False
            bYearStyle = False
            If Len(x) > 0 Then
                ' Full-width digits, era letters and slashes become ASCII before any test, so
                ' "Ｈ３１／４" is treated like "H31/4".
                x = DateConvNarrow(x)

                If InStr(x, ".") <> 0 Then
                    x = Replace(x, ".", "/")

                End If
                ' A leading two-character era name is collapsed to its letter, so later steps only
                ' need to recognise one-letter prefixes; "令和5/4" becomes "R5/4".
                sHead = UCase(Left(x, 2))
                Select Case sHead

                    Case GENGO_05
                        x = GENGO_S05 & Mid(x, 3)

                    Case GENGO_04
                        x = GENGO_S04 & Mid(x, 3)

                    Case GENGO_03
                        x = GENGO_S03 & Mid(x, 3)

                    Case GENGO_02
                        x = GENGO_S02 & Mid(x, 3)

                    Case GENGO_01
                        x = GENGO_S01 & Mid(x, 3)

                End Select
                Dim dDates() As String = Split(x, "/")
                ' A single token returns early in year-only mode when it is one or two characters
                ' long, or up to three characters starting with a letter: "H31" → "H31/01/01" →
                ' "平成31年01月01日". Longer tokens fall through to the digit handling below.
                If dDates.Length = 1 AndAlso Len(dDates(0)) > 0 Then
                    sDate = x & "/01/01"
                    If Len(x) <= 2 And IsDate2(sDate) = True Then
                        sDate = GetNengo(CDate2(sDate), True) & sDate
                        bYearStyle = True
                        Return GetWareki(CDate2(sDate))
                    ElseIf Len(x) <= 3 AndAlso _
                            (Left(x, 1) >= "A" And Left(x, 1) <= "Z" Or _
                            Left(dDates(0), 1) >= "a" And Left(dDates(0), 1) <= "z") Then
                        bYearStyle = True
                        Return GetWareki(CDate2(sDate))
                    End If
                End If
                ' Two parts become a year and month on day 1 unless they fit as a month and day.
                ' In that case sDate stays empty, fails IsDate2, and the text goes on to the
                ' general IsDate2 test.
                If dDates.Length = 2 AndAlso Len(dDates(0)) > 0 AndAlso Len(dDates(1)) > 0 Then
                    sDate = ""
                    If Not IsNumeric(dDates(0)) Then
                        sDate = x & "/01"

                    Else
                        If CInt(dDates(0)) < 1 OrElse CInt(dDates(0)) > 12 OrElse CInt(dDates(1)) < 1 OrElse CInt(dDates(1)) > 31 Then
                            sDate = x & "/01"

                        End If
                    End If
                    If IsDate2(sDate) = True Then
                        bYearMonthStyle = True
                        Return GetWareki(CDate2(sDate))
                    End If

                ElseIf Len(x) > 0 AndAlso x.IndexOf("年") >= 0 AndAlso x.IndexOf("月") < 0 AndAlso x.IndexOf("日") < 0 Then
                    bYearStyle = True

                ElseIf Len(x) > 0 AndAlso x.IndexOf("年") >= 0 AndAlso x.IndexOf("月") >= 0 AndAlso x.IndexOf("日") < 0 Then
                    bYearMonthStyle = True

                End If
                ' Covers full dates with separators or kanji markers, including era-prefixed ones,
                ' because IsDate2 and CDate2 understand era names and letters.
                If IsDate2(x) Then
                    Return GetWareki(CDate2(x))

                End If

                ' Last resort for compact digits: an optional leading era letter is stripped and
                ' passed to CreateDate as the era. "H310401" gives era "H" and digits "310401" →
                ' "2019/04/01" → "平成31年04月01日".
                sHead = UCase(Left(x, 1))
                If sHead = "R" Or sHead = "H" Or sHead = "S" Or sHead = "T" Or sHead = "M" Then
                    x = Mid(x, 2)

                Else
                    sHead = ""

                End If

                If IsNumeric(x) Then
                    sRet = CreateDate(x, sHead, bMonthDate, bForBirthDate, bYearDate)
                    If IsDate2(sRet) Then
                        Return GetWareki(CDate2(sRet))
                    Else
                        ' The year-month flag is cleared on these failure paths so callers do not
                        ' see it set for input that produced no date.
                        If bYearMonthStyle Then bYearMonthStyle = False
                        Return ""
                    End If
                Else
                    If bYearMonthStyle Then bYearMonthStyle = False
                    Return ""

                End If

            Else
                Return ""

            End If

        Catch ex As Exception
            If bYearMonthStyle Then bYearMonthStyle = False
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' 日付を和暦年月日に変換する
    ''' </summary>
    ''' <param name="x">日付文字列</param>
    ''' <param name="g">元号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateDate(ByVal x As String, ByVal g As String, Optional ByVal bMonthDate As Boolean = False, Optional ByVal bForBirthDate As Boolean = False, Optional ByVal bYearDate As Boolean = False) As String
        Dim sRet As String
        Dim str1 As String
        Dim sDate As String
        Dim nM As Integer
        ' Turns a digit run into a year/month/day string, choosing the split by its length and
        ' using g as the era for one- or two-digit years via GetADYear. Several branches try
        ' splits in order and return the last attempt even if it is not a valid date, so callers
        ' check the result with IsDate2. Branches that yield only a year and month use day 01 and
        ' set the shared year-month flag.
        Try
            ' More than eight digits cannot be a date.
            If Len(x) > 8 Then
                Return ""

            ElseIf Len(x) >= 7 Then
                sRet = ""
                str1 = Right(x, 8)
                If IsDate2(sRet) = False Then
                    sRet = Mid$(str1, 1, 4) & "/" & Mid$(str1, 5, 2) & "/" & Mid$(str1, 7, 2)
                End If
                If IsDate2(sRet) = False Then
                    sRet = Mid$(str1, 1, 2) & "/" & Mid$(str1, 3, 2) & "/" & Mid$(str1, 5, 4)
                End If
                Return sRet

            ElseIf Len(x) >= 6 Then
                Return GetADYear(Val(Mid$(x, 1, 2)), g, bForBirthDate) & "/" & Mid$(x, 3, 2) & "/" & Mid$(x, 5, 2)

            ElseIf Len(x) >= 5 Then
                sRet = ""
                If IsDate2(sRet) = False Then
                    sRet = GetADYear(Val(Mid$(x, 1, 2)), g, bForBirthDate) & "/" & Mid$(x, 3, 2) & "/" & Mid$(x, 5, 1)
                End If
                If IsDate2(sRet) = False Then
                    sRet = GetADYear(Val(Mid$(x, 1, 2)), g, bForBirthDate) & "/" & Mid$(x, 3, 1) & "/" & Mid$(x, 4, 2)
                End If
                If IsDate2(sRet) = False Then
                    sRet = GetADYear(Val(Mid$(x, 1, 1)), g, bForBirthDate) & "/" & Mid$(x, 2, 2) & "/" & Mid$(x, 4, 2)
                End If
                Return sRet

            ElseIf bMonthDate And Len(g) = 0 And Len(x) >= 1 And Len(x) <= 4 Then
                If Len(x) >= 3 Then
                    x = Left(x, 2) & "/" & Mid$(x, 3)

                ElseIf Len(x) = 2 Then
                    x = Left(x, 1) & "/" & Mid$(x, 2)

                ElseIf Len(x) = 1 Then
                    x = x & "/01"

                End If

                Return Format(Year(Now), "0000") & "/" & x

            ElseIf Len(x) >= 4 Then
                nM = Val(Mid$(x, 3))
                If nM >= 1 And nM <= 12 Then
                    sDate = GetADYear(Val(Mid$(x, 1, 2)), g, False) & "/" & Mid$(x, 3, 2) & "/01"
                    bYearMonthStyle = True
                    Return sDate

                Else
                    sRet = ""
                    If IsDate2(sRet) = False Then
                        sRet = GetADYear(Val(Mid$(x, 1, 2)), g, bForBirthDate) & "/" & Mid$(x, 3, 1) & "/" & Mid$(x, 4, 1)
                    End If
                    If IsDate2(sRet) = False Then
                        sRet = GetADYear(Val(Mid$(x, 1, 1)), g, bForBirthDate) & "/" & Mid$(x, 3, 2) & "/" & Mid$(x, 4, 1)
                    End If
                    If IsDate2(sRet) = False Then
                        sRet = GetADYear(Val(Mid$(x, 1, 1)), g, bForBirthDate) & "/" & Mid$(x, 2, 1) & "/" & Mid$(x, 3, 2)
                    End If
                    Return sRet
                End If

            ElseIf Len(x) >= 3 Then
                nM = Val(Mid$(x, 2))
                If nM >= 1 And nM <= 12 Then
                    sDate = GetADYear(Val(Mid$(x, 1, 1)), g, bForBirthDate) & "/" & Mid$(x, 2, 2) & "/01"

                Else
                    sDate = GetADYear(Val(Mid$(x, 1, 2)), g, bForBirthDate) & "/" & Mid$(x, 3, 1) & "/01"

                End If
                bYearMonthStyle = True
                Return sDate

            ElseIf Len(x) >= 2 Then
                nM = Val(Mid$(x, 2))
                If nM >= 1 And nM <= 12 Then
                    sDate = GetADYear(Val(Mid$(x, 1, 1)), g, bForBirthDate) & "/" & Mid$(x, 2, 1) & "/01"

                Else
                    sDate = Format(Year(Now), "0000") & "/" & x & "/01"

                End If
                bYearMonthStyle = True
                Return sDate

            Else
                sDate = Format(Year(Now), "0000") & "/" & x & "/01"
                bYearMonthStyle = True
                Return sDate

            End If

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' 日付を和暦年月日(西暦で4ケタ)に変換する
    ''' </summary>
    ''' <param name="sVal">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeJpDateShort(ByVal sVal As String) As String
        ' Trims the text and drops CR/LF pairs before conversion, so text pasted from a multi-line
        ' cell is accepted. The result is the short era form or "", and the shared style flags are
        ' set as a side effect.
        Dim sRet As String
        sRet = sVal
        sRet = Trim(sRet)
        sRet = Replace(sRet, vbCrLf, "")
        Return ConvertToDateFromNumShort(sRet)
    End Function

    ''' <summary>
    ''' 日付を和暦年月日(西暦で4ケタ)に変換する
    ''' </summary>
    ''' <param name="sVal">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeJpDate(ByVal sVal As String) As String
        ' Same cleanup, then the long era form with default options: no month/day-only reading and
        ' no birth-date bias.
        Dim sRet As String
        sRet = sVal
        sRet = Trim(sRet)
        sRet = Replace(sRet, vbCrLf, "")
        Return ConvertToDateFromNum(sRet)
    End Function

    ''' <summary>
    ''' 日付を和暦年月(西暦で4ケタ)に変換する
    ''' </summary>
    ''' <param name="sVal">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeJpDateYearMonthShort(ByVal sVal As String) As String
        Dim sRet As String
        sRet = sVal
        sRet = Trim(sRet)
        sRet = Replace(sRet, vbCrLf, "")
        sRet = ConvertToDateFromNumShort(sRet)
        ' Cuts the short form at its last slash, so "H31/04/01" becomes "H31/04". IsDate2 accepts
        ' the era letter, so a successful conversion passes this check.
        If IsDate2(sRet) Then
            Return Left(sRet, InStrRev(sRet, "/") - 1)

        Else
            Return ""

        End If
    End Function

    ''' <summary>
    ''' 日付を和暦年月に変換する
    ''' </summary>
    ''' <param name="sVal">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeJpDateYearMonth(ByVal sVal As String) As String
        Dim sRet As String
        sRet = sVal
        sRet = Trim(sRet)
        sRet = Replace(sRet, vbCrLf, "")
        sRet = ConvertToDateFromNum(sRet)
        ' Keeps everything up to and including 月, so "平成31年04月01日" becomes "平成31年04月".
        If IsDate2(sRet) Then
            Return Left(sRet, sRet.IndexOf("月") + 1)

        Else
            Return ""

        End If
    End Function

    ''' <summary>
    ''' 日付範囲を和暦年月日〜和暦年月日に変換する
    ''' </summary>
    ''' <param name="sVal">日付範囲文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeJpDatePeriod(ByVal sVal As String) As String
        Try
            Dim nCnt As Integer
            Dim sTemp As String
            Dim sRet As String
            Dim sDate1 As String
            Dim sDate2 As String
            ' Characters treated as range separators: space, ASCII hyphen, tilde and caret,
            ' full-width space, and several full-width dash-like marks. Each is replaced by the
            ' full-width tilde. Trimming happens first, so only inner spaces become separators.
            sTemp = " -~^　－―ー‐"
            sRet = sVal
            sRet = Trim(sRet)
            sRet = Replace(sRet, vbCrLf, "")
            For nCnt = 0 To sTemp.Length - 1
                sRet = Replace(sRet, sTemp(nCnt), "～")
            Next
            ' Tildes are counted by the length difference. More than one, as in "R1 5 1" with
            ' inner spaces, means the text is not a simple range and yields "".
            If sRet.Length - sRet.Replace("～", "").Length <= 1 Then
                If sRet.IndexOf("～") >= 0 Then
                    ' IndexOf is 0-based and Mid is 1-based, so + 2 starts just after the tilde.
                    ' Each side is converted independently: "H31/4/1-R1/5/1" →
                    ' "平成31年04月01日～令和01年05月01日". A side that fails becomes "" but the tilde is
                    ' kept.
                    sDate1 = ConvertToDateFromNum(Left(sRet, sRet.IndexOf("～")))
                    sDate2 = ConvertToDateFromNum(Mid(sRet, sRet.IndexOf("～") + 2))
                    Return sDate1 & "～" & sDate2
                Else
                    ' Without a separator, a single date is accepted and returned in long form.
                    sRet = ConvertToDateFromNum(sRet)
                    If IsDate2(sRet) Then
                        Return sRet

                    Else
                        Return ""

                    End If
                End If
            Else
                Return ""

            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' 和暦から西暦に変換する（非表示） 
    ''' </summary>
    ''' <param name="nY"></param>
    ''' <param name="sG">元号</param>
    ''' <param name="bForBirthDate">生年月日の場合</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetADYear(ByVal nY As Integer, _
                     ByVal sG As String, Optional ByVal bForBirthDate As Boolean = False) As Integer
        ' Resolves a one- or two-digit year to a Gregorian year. Cases are tested top to bottom
        ' and the first true one wins. An explicit era letter always decides; without one, the
        ' ranges are effectively 1–15, 16–31, 32–64, then below 1, then 65 and up. For birth dates
        ' the two lowest ranges move back one era. An exception leaves the Integer default of 0.
        Try

            '''''元号判定ロジック''''''
            Select Case True
                Case sG = "R"
                    Return nY + ERABASE_R

                Case sG = "H"
                    Return nY + ERABASE_H

                Case sG = "S"
                    Return nY + ERABASE_S

                Case sG = "T"
                    Return nY + ERABASE_T

                Case sG = "M"
                    Return nY + ERABASE_M

                ' No era: 5 becomes Reiwa 5 = 2023, or Heisei 5 = 1993 for a birth date.
                Case nY >= 1 And nY <= 15
                    If Not bForBirthDate Then
                        Return nY + ERABASE_R

                    Else
                        Return nY + ERABASE_H

                    End If

                ' Reached only for 16–31: 20 becomes Heisei 20 = 2008, or Showa 20 = 1945 for a
                ' birth date.
                Case nY >= 1 And nY <= 31
                    If Not bForBirthDate Then
                        Return nY + ERABASE_H

                    Else
                        Return nY + ERABASE_S

                    End If

                ' 32–64 are always Showa: 45 becomes 1925 + 45 = 1970.
                Case nY >= 1 And nY <= 64
                    Return nY + ERABASE_S

                ' Zero or negative years land here (0 → 2000). Values of 65 and above are
                ' two-digit Gregorian years in the 1900s (85 → 1985).
                Case nY < 40
                    Return nY + 2000

                Case Else
                    Return nY + 1900

            End Select

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 日付を和暦年月日に変換する
    ''' </summary>
    ''' <param name="d">日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetWareki(ByVal d As Date) As String
        ' Long form: full era name, two-digit era year, then month and day with kanji markers;
        ' 1989/01/08 becomes "平成01年01月08日". Dates the era lookup cannot name give "".
        Try
            If IsDate2(d) = False Then
                Return ""

            Else
                If Len(GetNengo(d, True)) > 0 Then
                    Return GetNengo(d) & Format(GetJpYear(d), "00") & "年" & Format(d, "MM") & "月" & Format(d, "dd") & "日"

                Else
                    Return ""

                End If
            End If

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' 日付を和暦年月日（短縮）に変換する
    ''' </summary>
    ''' <param name="d">日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetWarekiShort(ByVal d As Date) As String
        ' Short form with the era letter and slashes; 1989/01/07 becomes "S64/01/07". This is the
        ' form ConvertToDateFromNumShort returns and the form IsDate2 and CDate2 read back.
        Try
            If IsDate2(d) = False Then
                Return ""

            Else
                If Len(GetNengo(d, True)) > 0 Then
                    Return GetNengo(d, True) & Format(GetJpYear(d), "00") & "/" & Format(d, "MM") & "/" & Format(d, "dd")

                Else
                    Return ""

                End If
            End If

        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' 日付を元号に変換する
    ''' </summary>
    ''' <param name="dDate">日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNengo(ByVal dDate As Date, Optional ByVal bShort As Boolean = False) As String
        Dim lY As Long
        Dim lM As Long
        Dim lD As Long
        Dim str1 As String
        Dim cal As System.Globalization.JapaneseCalendar
        Dim sNen() As String = {GENGO_01, GENGO_02, GENGO_03, GENGO_04, GENGO_05}
        Dim sNenS() As String = {GENGO_S01, GENGO_S02, GENGO_S03, GENGO_S04, GENGO_S05}

        ' Returns the era name, or the era letter when bShort is set, for a date. It returns ""
        ' for rejected dates, years before 1868, and any exception from the calendar, which the
        ' Catch handles.
        Try
            If IsDate2(dDate) = False Then Return ""

            lY = dDate.Year
            lM = dDate.Month
            lD = dDate.Day
            If CInt(Format(dDate, "yyyy")) < 1868 Then Return ""

            cal = New System.Globalization.JapaneseCalendar
            ' When the runtime's JapaneseCalendar knows the newest era, its era number 1–5 indexes
            ' the arrays above. 2019/04/30 is era 4, index 3, giving "平成" or "H".
            If cal.GetEra(ERABASE_X_DATE) = 5 Then
                If bShort Then
                    str1 = sNenS(cal.GetEra(dDate) - 1)
                Else
                    str1 = sNen(cal.GetEra(dDate) - 1)
                End If
            Else
                ' Fallback boundary table, used when the runtime lacks the newest era: Reiwa from
                ' 2019/05/01, Heisei from 1989/01/08, Showa from 1926/12/25, Taisho from
                ' 1912/07/30, and Meiji before that. Whole years are tested first, then each
                ' transition year is split by month and day.
                Select Case lY
                    Case Is > 2019
                        If bShort Then
                            str1 = GENGO_S05
                        Else
                            str1 = GENGO_05
                        End If

                    Case 2019
                        If lM < 5 Then
                            If bShort Then
                                str1 = GENGO_S04
                            Else
                                str1 = GENGO_04
                            End If
                        Else
                            If bShort Then
                                str1 = GENGO_S05
                            Else
                                str1 = GENGO_05
                            End If
                        End If

                    Case Is > 1989
                        If bShort Then
                            str1 = GENGO_S04
                        Else
                            str1 = GENGO_04
                        End If

                    Case 1989
                        ' 1989/01/01 through 01/07 are still Showa.
                        If lM = 1 And lD < 8 Then
                            If bShort Then
                                str1 = GENGO_S03
                            Else
                                str1 = GENGO_03
                            End If
                        Else
                            If bShort Then
                                str1 = GENGO_S04
                            Else
                                str1 = GENGO_04
                            End If
                        End If

                    Case Is > 1926
                        If bShort Then
                            str1 = GENGO_S03
                        Else
                            str1 = GENGO_03
                        End If

                    Case 1926
                        ' Dates in 1926 before 12/25 are Taisho.
                        If (lM = 12 And lD < 25) Or (lM < 12) Then
                            If bShort Then
                                str1 = GENGO_S02
                            Else
                                str1 = GENGO_02
                            End If
                        Else
                            If bShort Then
                                str1 = GENGO_S03
                            Else
                                str1 = GENGO_03
                            End If
                        End If

                    Case Is > 1912
                        If bShort Then
                            str1 = GENGO_S02
                        Else
                            str1 = GENGO_02
                        End If

                    Case 1912
                        ' Dates in 1912 before 07/30 are Meiji.
                        If (lM = 7 And lD < 30) Or (lM < 7) Then
                            If bShort Then
                                str1 = GENGO_S01
                            Else
                                str1 = GENGO_01
                            End If
                        Else
                            If bShort Then
                                str1 = GENGO_S02
                            Else
                                str1 = GENGO_02
                            End If
                        End If

                    Case Else
                        If bShort Then
                            str1 = GENGO_S01
                        Else
                            str1 = GENGO_01
                        End If

                End Select
            End If
            cal = Nothing
            Return str1

        Catch ex As Exception
            cal = Nothing
            GetNengo = ""

        End Try
    End Function

    ''' <summary>
    ''' 日付を和暦年に変換する
    ''' </summary>
    ''' <param name="dDate">日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetJpYear(ByVal dDate As Date) As Integer
        Dim lY As Integer
        Dim lM As Integer
        Dim lD As Integer
        Dim nRet As Integer
        Dim cal As System.Globalization.JapaneseCalendar

        ' Era year for a date. It returns 0 when the date is rejected, falls before 1868, or
        ' raises an error.
        Try
            If IsDate2(dDate) = False Then Return 0

            lY = dDate.Year
            lM = dDate.Month
            lD = dDate.Day
            If CInt(Format(dDate, "yyyy")) < 1868 Then Return 0

            cal = New System.Globalization.JapaneseCalendar
            ' Same probe as GetNengo. With the runtime's era data, the calendar's own year is
            ' used; otherwise the fallback table subtracts the era base.
            If cal.GetEra(ERABASE_X_DATE) = 5 Then
                nRet = cal.GetYear(dDate)
            Else
                Select Case lY
                    ' For example, 2020 gives 2020 - 2018 = 2.
                    Case Is > 2019
                        nRet = lY - ERABASE_R

                    Case 2019
                        If lM < 5 Then
                            nRet = lY - ERABASE_H
                        Else
                            nRet = lY - ERABASE_R
                        End If

                    Case Is > 1989
                        nRet = lY - ERABASE_H

                    Case 1989
                        ' Transition-year example: 1989/01/07 gives 1989 - 1925 = 64 (Showa 64),
                        ' and 1989/01/08 gives 1989 - 1988 = 1 (Heisei 1).
                        If lM = 1 And lD < 8 Then
                            nRet = lY - ERABASE_S
                        Else
                            nRet = lY - ERABASE_H
                        End If

                    Case Is > 1926
                        nRet = lY - ERABASE_S

                    Case 1926
                        If (lM = 12 And lD < 25) Or (lM < 12) Then
                            nRet = lY - ERABASE_T
                        Else
                            nRet = lY - ERABASE_S
                        End If

                    Case Is > 1912
                        nRet = lY - ERABASE_T

                    Case 1912
                        If (lM = 7 And lD < 30) Or (lM < 7) Then
                            nRet = lY - ERABASE_M
                        Else
                            nRet = lY - ERABASE_T
                        End If

                    Case Else
                        nRet = lY - ERABASE_M

                End Select
            End If
            cal = Nothing
            Return nRet

        Catch ex As Exception
            cal = Nothing
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' 文字列を日付に変換できるか判定する
    ''' </summary>
    ''' <param name="o">日付型オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TryDate(ByVal o As Object) As Boolean
        ' Runs Date.TryParse on the object's string form under the current culture. The Object
        ' argument is converted to String implicitly, and any conversion exception gives False.
        Try
            Dim dtDate As Date
            If Date.TryParse(o, dtDate) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 文字列を日付に変換できるか判定する
    ''' </summary>
    ''' <param name="o">日付型オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsDate2(ByVal o As Object) As Boolean
        Dim bRet As Boolean = False
        Dim nYear As Long = 0
        Dim nMonth As Long = 0
        Dim nDay As Long = 0
        Dim nHour As Long = 0
        Dim nMinute As Long = 0
        Dim nSecond As Long = 0
        Dim sGen As String = ""
        Dim sSplitDate As String = ""
        Dim sRest As String = ""
        Dim sTime() As String
        Dim sEOD As String
        Dim h As Integer
        Dim k As Integer
        sEOD = ""
        ' Accepts everything .NET can parse, plus Japanese forms it cannot: era names or letters
        ' in the year, kanji year/month/day markers, a year and month without a day, and a month
        ' and day without a year. Partial forms are completed, the year is converted to Gregorian,
        ' and the rebuilt year/month/day string is checked with TryDate.
        Try
            ' ToString on Nothing throws, and the Catch turns that into False. Empty text is never
            ' a date.
            If Len(o.ToString()) <= 0 Then Return False


            ' フォームデザイナでタイトルバーの初期値に 「System.DateTime」が入り込む（サイズ変更でも発生）
            ' のを回避するために解析前にチェックする 2015/8/11
            If TryDate(o) = True Then Return True

            sEOD = o.ToString()

            ' VB And binds tighter than Or, so this requires year and month markers, or month and
            ' day markers, or at least one slash. Anything else is rejected.
            If InStr(sEOD, "年") > 0 And InStr(sEOD, "月") > 0 Or _
            InStr(sEOD, "月") > 0 And InStr(sEOD, "日") > 0 Or _
            InStr(sEOD, "/") > 0 Then

                ' Completion: "令和5年4月" gets "1日" appended, and "4月1日" gets the current year in
                ' front.
                If InStr(sEOD, "年") > 0 And InStr(sEOD, "月") > 0 And InStr(sEOD, "日") = 0 Then
                    sEOD = sEOD & "1日"
                ElseIf InStr(sEOD, "月") > 0 And InStr(sEOD, "日") > 0 And InStr(sEOD, "年") = 0 Then
                    sEOD = Year(Today) & "年" & sEOD
                ElseIf InStr(sEOD, "/") > 0 Then
                    sTime = Split(sEOD, "/")
                    sRest = Mid(sEOD, InStr(sEOD, "/") + 1)
                    If InStr(sRest, "/") = 0 Then
                        If Not IsNumeric(sTime(0)) Then
                            sEOD = sEOD + "/1"
                        ElseIf Len(sTime(0)) = 4 Then
                            sEOD = sEOD + "/1"
                        Else
                            sEOD = Year(Today) & "/" & sEOD
                        End If
                    End If
                End If
                sEOD = Replace(sEOD, "年", "/")
                sEOD = Replace(sEOD, "月", "/")
                sEOD = Replace(sEOD, "日", "")
                bRet = False
                ' There must be at least three parts, and each must contain a digit; with fewer
                ' than three parts bRet stays False.
                sTime = Split(sEOD, "/")
                If UBound(sTime) >= 2 Then
                    For h = 0 To UBound(sTime)
                        bRet = False
                        For k = 1 To Len(sTime(h))
                            If Asc(Mid(sTime(h), k, 1)) >= Asc("0") And Asc(Mid(sTime(h), k, 1)) <= Asc("9") Then
                                bRet = True
                                Exit For
                            End If
                        Next
                        If bRet = False Then
                            Exit For
                        End If
                    Next
                End If
                ' Any full-width tilde means a range, which is never a single date.
                If Len(sEOD) <> Len(Replace(sEOD, "～", "")) Then
                    bRet = False
                End If

                If bRet = True Then
                    ' SplitDate returns the year part as text, so an era prefix survives; month
                    ' and day come back as numbers.
                    SplitDate(sEOD, sSplitDate, nMonth, nDay, nHour, nMinute, nSecond)
                    ' The year part decides the route: two leading non-digits are a full era name,
                    ' one leading non-digit is an era letter, and a leading digit is a Gregorian
                    ' year.
                    If Not IsNumeric(Mid(sSplitDate, 1, 1)) Then
                        ' 先頭が数字以外
                        If Not IsNumeric(Mid(sSplitDate, 2, 1)) Then
                            ' 元号入力時は最低3文字(３ケタ以上)なければエラー
                            If Len(sSplitDate) >= 3 Then
                                ' Ⅰ．元号入力で月がない場合
                                sGen = Left(sSplitDate, 2)
                                ' Only the five full names map to letters; other two-character
                                ' prefixes reach GetADYear unchanged and fall into its no-era
                                ' ranges. The remaining text goes to an Integer parameter, so a
                                ' non-numeric remainder throws and IsDate2 returns False.
                                ' "令和1年5月1日" → "令和1/5/1" → "R" with year 1 → 2019/5/1.
                                Select Case sGen
                                    Case GENGO_01
                                        sGen = GENGO_S01
                                    Case GENGO_02
                                        sGen = GENGO_S02
                                    Case GENGO_03
                                        sGen = GENGO_S03
                                    Case GENGO_04
                                        sGen = GENGO_S04
                                    Case GENGO_05
                                        sGen = GENGO_S05
                                End Select
                                sSplitDate = Mid(sSplitDate, 3)
                                nYear = GetADYear(sSplitDate, sGen)
                                ' Month and day were already split out, so only the year needs
                                ' converting before the recheck.
                                sEOD = nYear & "/" & nMonth & "/" & nDay

                                ' 再判定
                                bRet = TryDate(sEOD)
                            Else
                                bRet = False
                            End If
                        ElseIf Len(sSplitDate) >= 2 Then
                            ' 先頭１ケタが元号、２・３ケタ目が数字であればＯＫ

                            ' Ⅱ．元号入力で月がある場合
                            sGen = UCase(Left(sSplitDate, 1))
                            ' For example, "H31/4/1" gives letter "H" and year 31 → 2019, so the
                            ' recheck uses "2019/4/1".
                            sSplitDate = Mid(sSplitDate, 2)
                            ' 年を判定
                            nYear = GetADYear(sSplitDate, sGen)
                            sEOD = nYear & "/" & nMonth & "/" & nDay

                            ' 再判定
                            bRet = TryDate(sEOD)
                        Else
                            bRet = False
                        End If
                    Else
                        ' 先頭に数字が入力されていたらそのままそれを年とする
                        sEOD = sSplitDate & "/" & nMonth & "/" & nDay

                        ' 再判定
                        bRet = TryDate(sEOD)
                    End If
                End If
            Else
                bRet = False
            End If
            Return bRet

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 文字列を日付範囲に変換できるか判定する
    ''' </summary>
    ''' <param name="o">日付型オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TryDatePeriod(ByVal o As Object, Optional ByVal SingleDate As Boolean = False) As Boolean
        Try
            Dim bValid As Boolean
            Dim sDate1 As String
            Dim sDate2 As String
            Dim sEOD As String
            sEOD = CStr(o)
            bValid = False
            ' A range is valid only when both sides pass IsDate2, so an open range such as
            ' "～R5/4/1" fails on its empty side. Text without a tilde counts only when SingleDate
            ' is True.
            If sEOD.IndexOf("～") >= 0 Then
                sDate1 = Left(sEOD, sEOD.IndexOf("～"))
                sDate2 = Mid(sEOD, sEOD.IndexOf("～") + 2)
                If IsDate2(sDate1) And IsDate2(sDate2) = True Then
                    bValid = True
                End If
            ElseIf SingleDate Then
                If IsDate2(sEOD) Then
                    bValid = True
                End If
            End If

            Return bValid

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 日付文字列の数字の文字を全角から半角へして返却する
    ''' </summary>
    ''' <param name="sDate">日付文字列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DateConvNarrow(ByVal sDate As String) As String
        Dim ii As Integer
        Dim sTemp As String
        Try
            sTemp = ""
            sTemp = sDate
            ' Maps character i of the full-width list to character i of the ASCII list: digits, H
            ' S T M, slash, lowercase h s t m to uppercase, and R. Both lists have 20 characters,
            ' so the loop bound taken from the ASCII list covers both. Other characters pass
            ' through unchanged.
            For ii = 0 To ("0123456789HSTM/HSTMR".Length - 1) Step 1
                sTemp = sTemp.Replace("０１２３４５６７８９ＨＳＴＭ／ｈｓｔｍＲ".Chars(ii), _
                                      "0123456789HSTM/HSTMR".Chars(ii))
            Next
            Return sTemp
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 文字列を日付に変換する
    ''' </summary>
    ''' <param name="Text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ToDate(ByVal Text As String) As Date
        ' A failed parse returns Nothing, which for Date is the type's default (minimum) value
        ' rather than an error. Callers that must tell these apart check with TryDate or IsDate2
        ' first.
        Dim rtn As Date
        If Date.TryParse(Text, rtn) Then
            Return rtn
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' オブジェクトを日付に変換する
    ''' </summary>
    ''' <param name="Text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ToDate(ByVal Text As Object) As Date
        Try
            ' Nothing, DBNull and empty text all give the default Date. A value CDate rejects is
            ' retried through a parse of its string form, which again gives the default Date on
            ' failure.
            If Text Is Nothing OrElse Text Is DBNull.Value OrElse Text.ToString.Length = 0 Then Return Nothing
            Return CDate(Text)
        Catch ex As Exception
            Return ToDate(Text.ToString)
        End Try
    End Function

    ''' <summary>
    ''' 文字列をDate型に変換する
    ''' </summary>
    ''' <param name="o">日付オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CDate2(ByVal o As Object) As Date
        Dim sEOD As String
        Dim nGen As Integer
        Dim sGengo As String
        Dim lMonth As Long
        Dim lDay As Long
        Dim lHour As Long
        Dim lMinute As Long
        Dim lSecond As Long
        Dim sMonth As String
        Dim sDay As String
        Dim sYear As String
        sEOD = ""
        nGen = 0
        Try
            ' A value .NET can already parse is returned directly, and Japanese forms continue
            ' below. ToString on Nothing throws, and the Catch returns the default Date.
            If Len(o.ToString()) >= 0 AndAlso TryDate(o) Then Return ToDate(o)

            If Len(o.ToString()) = 0 Then Return Nothing

            sEOD = o.ToString()

            Dim sSplitDate As String
            Dim nWareki2 As Integer
            Dim sGen2 As String
            sSplitDate = ""
            nWareki2 = 0
            lMonth = 0
            lDay = 0
            lHour = 0
            lMinute = 0
            lSecond = 0
            sGen2 = ""
            sGengo = ""

            ' 全角の場合半角へ変換する
            sEOD = DateConvNarrow(sEOD)
            ' Dots, hyphens and the kanji year and month markers all become slashes, and the day
            ' marker is dropped, so "令和1年5月1日" becomes "令和1/5/1".
            If InStr(sEOD, ".") <> 0 Then
                sEOD = Replace(sEOD, ".", "/")
            End If
            If InStr(sEOD, "-") <> 0 Then
                sEOD = Replace(sEOD, "-", "/")
            End If
            If InStr(sEOD, "年") <> 0 Then
                sEOD = Replace(sEOD, "年", "/")
            End If
            If InStr(sEOD, "月") <> 0 Then
                sEOD = Replace(sEOD, "月", "/")
            End If
            If InStr(sEOD, "日") <> 0 Then
                sEOD = Replace(sEOD, "日", "")
            End If
            ' 区切り文字がない場合
            If InStr(sEOD, "/") = 0 Then
                ' Compact input: an optional era letter is stripped and CreateDate expands the
                ' digits, so "H310401" becomes "2019/04/01". The era is then already applied, so
                ' sGengo is cleared. CreateDate may also set the shared year-month flag here.
                sGengo = UCase(Left(sEOD, 1))
                Select Case sGengo
                    Case "R", "H", "S", "T", "M"
                        sEOD = Mid(sEOD, 2)
                    Case Else
                        sGengo = ""
                End Select
                sEOD = CreateDate(sEOD, sGengo)
                sGengo = ""
            End If
            ' Time parts are read but not used; only the year text, month and day go into the
            ' result.
            SplitDate(sEOD, sSplitDate, lMonth, lDay, lHour, lMinute, lSecond)
            If Not IsNumeric(sSplitDate) Then
                ' 年が入力されていない場合
                If Len(sSplitDate) = 0 Then Exit Try

                ' ２ケタ以上入力されている
                If Len(sSplitDate) >= 2 Then
                    ' Two leading non-digits are taken as a full era name followed by its number.
                    ' Otherwise the first character is an era letter, upper-cased, and the rest is
                    ' the number.
                    If Not IsNumeric(Mid(sSplitDate, 2, 1)) Then
                        sGengo = Left(sSplitDate, 2)
                        If Len(sSplitDate) >= 3 Then
                            sGen2 = Mid(sSplitDate, 3)
                        Else
                            sGen2 = ""
                        End If
                    Else
                        sGengo = UCase(Left(sSplitDate, 1))
                        sGen2 = Mid(sSplitDate, 2)
                    End If
                Else
                    sGengo = UCase(sSplitDate)
                    sGen2 = ""
                End If
                ' A missing or non-numeric era number counts as year 1 of that era.
                If Len(sGen2) = 0 Or (Not IsNumeric(sGen2)) Then
                    nWareki2 = 1
                Else
                    nWareki2 = CInt(sGen2)
                End If
                ' The era matches by full name, ASCII letter, or the first kanji of the name, and
                ' its base is added to the era year.
                Select Case sGengo
                    Case GENGO_01, "M", Left(GENGO_01, 1)
                        nGen = nWareki2 + ERABASE_M
                    Case GENGO_02, "T", Left(GENGO_02, 1)
                        nGen = nWareki2 + ERABASE_T
                    Case GENGO_03, "S", Left(GENGO_03, 1)
                        nGen = nWareki2 + ERABASE_S
                    Case GENGO_04, "H", Left(GENGO_04, 1)
                        nGen = nWareki2 + ERABASE_H
                    Case GENGO_05, "R", Left(GENGO_05, 1)
                        nGen = nWareki2 + ERABASE_R
                End Select
            Else
                ' A numeric year part is used as the Gregorian year as it is.
                nGen = CInt(sSplitDate)
            End If

            sYear = CStr(nGen)
            sMonth = Format(lMonth, "00")
            sDay = Format(lDay, "00")
            ' The date is rebuilt as year/MM/dd and parsed; a string that still fails gives the
            ' default Date.
            sEOD = sYear & "/" & sMonth & "/" & sDay
            Return ToDate(sEOD)

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' 日付を年月日に分割する
    ''' </summary>
    ''' <param name="sDate">日付文字列</param>
    ''' <param name="Y"></param>
    ''' <param name="m"></param>
    ''' <param name="d"></param>
    ''' <param name="h"></param>
    ''' <param name="n"></param>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SplitDate(ByVal sDate As String, ByRef Y As String, ByRef m As Long, _
                              ByRef d As Long, ByRef h As Long, ByRef n As Long, _
                              ByRef s As Long) As Boolean
        Try
            ' Splits the text on slashes into a year string, a numeric month and day, and an
            ' optional time. The outputs stay untouched when the text is empty or has no slash.
            If Len(sDate) = 0 Then Exit Try

            Dim sTimes() As String

            Dim sTime() As String = Split(sDate, "/")
            If UBound(sTime) < 1 Then Exit Try

            Dim sTimes2(2) As String
            ' Two parts: a numeric head longer than four characters, or a non-numeric (era) head,
            ' means year and month with day 1. A numeric head of up to four characters is read as
            ' a month and day; the year is then the first slash field of today's date as the
            ' current culture formats it.
            If UBound(sTime) = 1 Then
                ReDim Preserve sTime(2)
                Dim sHead As String = UCase(Left(sTime(0), 1))
                If IsNumeric(sHead) Then
                    If Len(sTime(0)) > 4 Then
                        sTime(2) = "1"
                    Else
                        sTimes = Split(CStr(Today), "/")
                        sTime(2) = sTime(1)
                        sTime(1) = sTime(0)
                        sTime(0) = sTimes(0)
                    End If
                Else
                    sTime(2) = "1"
                End If
            ElseIf UBound(sTime) >= 2 Then
                ' Three or more parts: a space in the day field separates an "h:m:s" time, which
                ' fills sTimes2.
                sTimes = Split(sTime(2), " ")
                If UBound(sTimes) >= 0 Then sTime(2) = sTimes(0)
                If UBound(sTimes) >= 1 Then sTimes2 = Split(sTimes(1), ":")
            End If

            ' Defaults are the current year, month 1, day 1 and midnight; each non-empty numeric
            ' field then overrides its default. The year is kept as text so an era prefix reaches
            ' the caller.
            Y = CStr(Year(Today))
            m = 1
            d = 1
            h = 0
            n = 0
            s = 0

            If Len(sTime(0)) > 0 Then Y = sTime(0)
            If Len(sTime(1)) > 0 And IsNumeric(sTime(1)) Then m = CLng(sTime(1))
            If Len(sTime(2)) > 0 And IsNumeric(sTime(2)) Then d = CLng(sTime(2))

            ' Year, month and day are already assigned when the time fields are read. An exception
            ' from a time value with fewer than three fields therefore still leaves them set.
            If Len(sTimes2(0)) > 0 And IsNumeric(sTimes2(0)) Then h = CLng(sTimes2(0))
            If Len(sTimes2(1)) > 0 And IsNumeric(sTimes2(1)) Then n = CLng(sTimes2(1))
            If Len(sTimes2(2)) > 0 And IsNumeric(sTimes2(2)) Then s = CLng(sTimes2(2))

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 日付文字列を整形する
    ''' </summary>
    ''' <param name="o"></param>
    ''' <param name="sFormat"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Format(ByVal o As Object, ByVal sFormat As String) As String
        ' Values IsDate2 accepts, including era strings such as "H31/04/01", are converted with
        ' CDate2 first, so a date format string applies to them. Other values use the standard
        ' Format. Every unqualified Format call in this module resolves here.
        If IsDate2(o) Then
            Return Strings.Format(CDate2(o), sFormat)
        Else
            Return Strings.Format(o, sFormat)
        End If
    End Function

End Module
