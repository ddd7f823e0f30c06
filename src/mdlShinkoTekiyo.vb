Option Strict Off
Option Explicit On
''' <summary>
''' 工事進行基準適用工事一覧表の画面を開き、列コードごとの見出しと幅を返す
''' </summary>
Module mdlShinkoTekiyo

    '工事進行基準適用工事一覧表
    Public Sub MakeShinkoTekiyo(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)

        ' frmLog stays Nothing until the constructor returns, which the Catch block relies on.
        Dim ColCode() As Integer
        Dim frmLog As frmShinkoTekiyo

        Try
            frmLog = New frmShinkoTekiyo()

            ' The column list is fixed by PrefCode before the form exists and is handed over
            ' together with its length.
            ColCode = GetShinkoTekiyoColCode(PrefCode)

            With frmLog
                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = PrefCode
                Call .GetColCode(ColCode, ColCode.Length)
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the user closes the form, and a form shown this way is
                ' not disposed on close, so it is disposed here.
                .ShowDialog()

                If Not frmLog Is Nothing Then
                    .Dispose()
                End If
            End With

        Catch ex As Exception

            ' This runs when the constructor, the column lookup or the dialog throws; frmLog is
            ' Nothing only if the constructor failed. The error ends here as a message box, so the
            ' caller never sees it.
            If Not frmLog Is Nothing Then
                frmLog.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    '列の並び（並べ替えと工事経歴書参照は、この並びの列位置を使う）
    Public Function GetShinkoTekiyoColCode(ByVal PrefCode As Long) As Integer()
        ' Case 107 yields 13 columns, without 注文者 (RosenNo) and the 前々期 pair; every other code
        ' yields 16. Adding or removing a column shifts the position of every column after it.
        Select Case PrefCode
            Case 107    '注文者・前々期なし
                Return {IchiranColumnCode.koujiNichiji, IchiranColumnCode.gskClass, IchiranColumnCode.shobunhiName,
                        IchiranColumnCode.depthActual, IchiranColumnCode.depthSinkou,
                        IchiranColumnCode.kassetsuActual, IchiranColumnCode.kassetsuSinkou,
                        IchiranColumnCode.teihiActual, IchiranColumnCode.teihiSinkou,
                        IchiranColumnCode.mizuheikiActual, IchiranColumnCode.mizuheikiSinkou,
                        IchiranColumnCode.syokunohyoukaKoutei, IchiranColumnCode.syokunohyoukaKouji}
            Case Else   '109, 42 ほか
                Return {IchiranColumnCode.koujiNichiji, IchiranColumnCode.gskClass, IchiranColumnCode.RosenNo, IchiranColumnCode.shobunhiName,
                        IchiranColumnCode.depthActual, IchiranColumnCode.depthSinkou,
                        IchiranColumnCode.kumiageActual, IchiranColumnCode.kumiageSinkou,
                        IchiranColumnCode.kassetsuActual, IchiranColumnCode.kassetsuSinkou,
                        IchiranColumnCode.teihiActual, IchiranColumnCode.teihiSinkou,
                        IchiranColumnCode.mizuheikiActual, IchiranColumnCode.mizuheikiSinkou,
                        IchiranColumnCode.syokunohyoukaKoutei, IchiranColumnCode.syokunohyoukaKouji}
        End Select
    End Function

    ''' <summary>
    ''' 列見出し。金額は偶数コードが税抜き・奇数コードが税込み、単位は入力モード 1,3 が千円・2,4 が円
    ''' </summary>
    Public Function GetKojiIchiranColName(ByVal ColCode As Integer, ByVal PrefCode As Long, ByVal InputMode As Integer) As String

        Dim TitleName As String
        Dim Unit As String

        Try
            ' Only the two yen constants give 円; any other mode, including an unexpected value,
            ' falls to 千円.
            If InputMode = YEN_ZEINUKI OrElse InputMode = YEN_ZEIKOMI Then
                Unit = "円"
            Else
                Unit = "千円"
            End If
            ' The tax label comes from the column code's parity, not from InputMode. For example,
            ' ColCode 9 (kassetsuSinkou) in a yen mode gives 前期代金, a line break, then （円・税込）.
            ' Non-amount columns build a label here too, but their titles below never use it.
            If ColCode Mod 2 = 0 Then
                Unit = "（" & Unit & "・税抜）"
            Else
                Unit = "（" & Unit & "・税込）"
            End If

            ' The title depends only on ColCode and the unit label; a code outside the enum gives
            ' an empty title.
            Select Case ColCode
                Case IchiranColumnCode.koujiNichiji
                    TitleName = "基準"
                Case IchiranColumnCode.gskClass
                    TitleName = "業種"
                Case IchiranColumnCode.RosenNo
                    TitleName = "注　文　者"
                Case IchiranColumnCode.shobunhiName
                    TitleName = "工　事　名"
                Case IchiranColumnCode.depthActual, IchiranColumnCode.depthSinkou
                    TitleName = "代金" & vbCrLf & Unit
                Case IchiranColumnCode.kumiageActual, IchiranColumnCode.kumiageSinkou
                    TitleName = "前々期代金" & vbCrLf & Unit
                Case IchiranColumnCode.kassetsuActual, IchiranColumnCode.kassetsuSinkou
                    TitleName = "前期代金" & vbCrLf & Unit
                Case IchiranColumnCode.teihiActual, IchiranColumnCode.teihiSinkou
                    TitleName = "旧期代金" & vbCrLf & Unit
                Case IchiranColumnCode.mizuheikiActual, IchiranColumnCode.mizuheikiSinkou
                    TitleName = "当期代金" & vbCrLf & Unit
                Case IchiranColumnCode.tankahiActual, IchiranColumnCode.tankahiSinkou
                    TitleName = "未計上代金" & vbCrLf & Unit
                Case IchiranColumnCode.syokunohyoukaKoutei
                    TitleName = "着工年月"
                Case IchiranColumnCode.syokunohyoukaKouji
                    TitleName = "完成予定" & vbCrLf & "年月"
                Case Else
                    TitleName = ""
            End Select

            GetKojiIchiranColName = TitleName

        Catch ex As Exception

            ' Any exception gives an empty title rather than reaching the caller.
            GetKojiIchiranColName = ""

        End Try

    End Function

    ''' <summary>
    ''' 列幅。注文者のない 107 は工事名を広くとる
    ''' </summary>
    Public Function GetKojiIchiranColWidth(ByVal ColCode As Integer, ByVal PrefCode As Long) As Integer

        Select Case ColCode
            Case IchiranColumnCode.koujiNichiji
                Return 85
            Case IchiranColumnCode.gskClass
                Return 55
            Case IchiranColumnCode.RosenNo
                Return 150
            Case IchiranColumnCode.shobunhiName
                ' Only 107 has no 注文者 column, so its 工事名 column is widened from 200 to 300.
                If PrefCode = 107 Then Return 300
                Return 200
            Case IchiranColumnCode.syokunohyoukaKoutei, IchiranColumnCode.syokunohyoukaKouji
                Return 80
            ' Codes 4 through 15 cover every amount column in both tax forms. The date codes 16
            ' and 17 are matched by the earlier case, and unknown codes get width 0.
            Case IchiranColumnCode.depthActual To IchiranColumnCode.tankahiSinkou
                Return 100
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' 一覧表の列コード（偶数の金額は税抜き、奇数は税込み）
    ''' </summary>
    Public Enum IchiranColumnCode
        ''' <summary>
        ''' GetKojiIchiranColName reads tax from even or odd values, and GetKojiIchiranColWidth uses
        ''' the range depthActual To tankahiSinkou, so renumbering these members changes titles and
        ''' widths.
        ''' </summary>
        koujiNichiji = 0            '基準（工事進行・部分完成）
        gskClass = 1                '業種
        RosenNo = 2                 '注文者
        shobunhiName = 3            '工事名
        depthActual = 4             '代金
        depthSinkou = 5
        kumiageActual = 6           '前々期代金
        kumiageSinkou = 7
        kassetsuActual = 8          '前期代金
        kassetsuSinkou = 9
        teihiActual = 10            '旧期代金
        teihiSinkou = 11
        mizuheikiActual = 12        '当期代金
        mizuheikiSinkou = 13
        tankahiActual = 14          '未計上代金
        tankahiSinkou = 15
        syokunohyoukaKoutei = 16    '着工年月
        syokunohyoukaKouji = 17     '完成予定年月
    End Enum

End Module
