' Maps free-form construction trade names to integer codes 1 to 30, and maps codes back to full or
' one-character short names. GetGyoshuCode scans the input for keywords in a fixed order, and the
' first branch that matches wins. The two name functions are plain code-to-string tables, and the
' Convert functions chain them to normalize user text. Every short name fed back into
' GetGyoshuCode returns the same code, so stored abbreviations can be parsed again. Errors inside
' each function are suppressed by On Error Resume Next.
Option Explicit On
Option Strict On

Imports System.Data.OleDb

Module mdlGyoshuFunction

    ''' <summary>
    ''' 建設業の名前からコードを返します
    ''' </summary>
    Public Function GetGyoshuCode(ByVal GyoshuName As String) As Integer

        On Error Resume Next

        ' An empty or Nothing input skips every branch and leaves the Integer default, so the
        ' function returns 0; the name functions turn 0 into an empty string.
        If Len(GyoshuName) > 0 Then
            ' Branch order matters because most checks are substring tests. 'プレストレストコンクリート' is
            ' caught here as code 1 before the 'コンクリート' test for code 5. An input such as
            ' '鉄筋コンクリート' reaches code 5 before the 鉄筋 test for code 12.
            If InStr(GyoshuName, "土木") >= 1 Or _
               GyoshuName = "土" Or _
               InStr(GyoshuName, "プレストレストコンクリート") >= 1 Or _
               InStr(GyoshuName, "PC") >= 1 Then
                GetGyoshuCode = 1   '土木一式工事
            ElseIf InStr(GyoshuName, "建築") >= 1 Or _
                   GyoshuName = "建" Then
                GetGyoshuCode = 2   '建築一式工事
            ElseIf InStr(GyoshuName, "大工") >= 1 Or _
                   GyoshuName = "大" Then
                GetGyoshuCode = 3   '大工
            ElseIf InStr(GyoshuName, "左官") >= 1 Or _
                   GyoshuName = "左" Then
                GetGyoshuCode = 4   '左官
            ElseIf InStr(GyoshuName, "とび") >= 1 Or _
                   InStr(GyoshuName, "土工") >= 1 Or _
                   InStr(GyoshuName, "コンクリート") >= 1 Or _
                   GyoshuName = "と" Or _
                   InStr(GyoshuName, "法面") >= 1 Then
                GetGyoshuCode = 5   'とび・土工・コンクリート
            ElseIf InStr(GyoshuName, "石") >= 1 Then
                GetGyoshuCode = 6   '石工
            ElseIf InStr(GyoshuName, "屋根") >= 1 Or _
                   GyoshuName = "屋" Then
                GetGyoshuCode = 7   '屋根
            ElseIf (InStr(GyoshuName, "電気") >= 1 And InStr(GyoshuName, "通信") = 0) Or _
                    GyoshuName = "電" Then
                GetGyoshuCode = 8   '電気
            ElseIf InStr(GyoshuName, "管") >= 1 Then
                GetGyoshuCode = 9   '管
            ElseIf InStr(GyoshuName, "タイル") >= 1 Or _
                   InStr(GyoshuName, "レンガ") >= 1 Or _
                   InStr(GyoshuName, "ブロック") >= 1 Or _
                   GyoshuName = "タ" Then
                GetGyoshuCode = 10           'タイル・レンガブロック
            ElseIf InStr(GyoshuName, "鋼構造物") >= 1 Or _
                    GyoshuName = "鋼" Or _
                    InStr(GyoshuName, "鋼橋") >= 1 Then
                GetGyoshuCode = 11           '鋼構造物
            ElseIf InStr(GyoshuName, "鉄筋") >= 1 Or _
                    GyoshuName = "筋" Then
                GetGyoshuCode = 12           '鉄筋
            ElseIf InStr(GyoshuName, "ほ装") >= 1 Or _
                   InStr(GyoshuName, "舗装") >= 1 Or _
                   GyoshuName = "ほ" Or _
                   GyoshuName = "舗" Then
                GetGyoshuCode = 13           '舗装
            ElseIf InStr(GyoshuName, "しゅんせつ") >= 1 Or _
                   InStr(GyoshuName, "浚渫") >= 1 Or _
                   GyoshuName = "しゅ" Or _
                   GyoshuName = "しゆ" Then
                GetGyoshuCode = 14           'しゅんせつ
            ElseIf InStr(GyoshuName, "板金") >= 1 Or _
                   GyoshuName = "板" Then
                GetGyoshuCode = 15          '板金
            ElseIf InStr(GyoshuName, "ガラス") >= 1 Or _
                   GyoshuName = "ガ" Then
                GetGyoshuCode = 16          'ガラス
            ElseIf InStr(GyoshuName, "塗装") >= 1 Or _
                   GyoshuName = "塗" Then
                GetGyoshuCode = 17          '塗装
            ElseIf InStr(GyoshuName, "防水") >= 1 Or _
                   GyoshuName = "防" Then
                GetGyoshuCode = 18          '防水
            ElseIf InStr(GyoshuName, "内装") >= 1 Or _
                   GyoshuName = "内" Then
                GetGyoshuCode = 19          '内装
            ElseIf InStr(GyoshuName, "機械") >= 1 Or _
                   GyoshuName = "機" Then
                GetGyoshuCode = 20          '機械
            ElseIf InStr(GyoshuName, "熱絶縁") >= 1 Or _
                   GyoshuName = "絶" Then
                GetGyoshuCode = 21          '熱絶縁
            ElseIf InStr(GyoshuName, "電気") >= 1 Or _
                   InStr(GyoshuName, "通信") >= 1 Or _
                   GyoshuName = "通" Then
                GetGyoshuCode = 22          '電気通信
            ElseIf InStr(GyoshuName, "造園") >= 1 Or _
                   GyoshuName = "園" Then
                GetGyoshuCode = 23          '造園
            ElseIf InStr(GyoshuName, "さく井") >= 1 Or _
                   GyoshuName = "井" Then
                GetGyoshuCode = 24          'さく井
            ElseIf InStr(GyoshuName, "建具") >= 1 Or _
                   GyoshuName = "具" Then
                GetGyoshuCode = 25          '建具
            ElseIf InStr(GyoshuName, "水道") >= 1 Or _
                   GyoshuName = "水" Then
                GetGyoshuCode = 26          '水道施設
            ElseIf InStr(GyoshuName, "消防") >= 1 Or _
                   GyoshuName = "消" Then
                GetGyoshuCode = 27          '消防施設
            ElseIf InStr(GyoshuName, "清掃") >= 1 Or _
                   GyoshuName = "清" Then
                GetGyoshuCode = 28          '清掃施設
            ElseIf InStr(GyoshuName, "解体") >= 1 Or _
                   GyoshuName = "解" Then
                ' Code 30 is tested before the fallback branch below.
                GetGyoshuCode = 30          '解体工事
            Else
                ' 29 is the catch-all for any non-empty name that no branch recognizes, so no
                ' keyword produces 29.
                GetGyoshuCode = 29          'その他
            End If

        End If

        On Error GoTo 0

    End Function

    '建設業名前を返します
    Public Function GetGyoshuName(ByVal GyoshuCode As Integer) As String

        On Error Resume Next

        ' Zero or negative codes give an empty string rather than 'その他'. This includes the 0 that
        ' GetGyoshuCode returns for empty input.
        If GyoshuCode <= 0 Then
            GetGyoshuName = ""
        Else
            Select Case GyoshuCode
                Case 1
                    GetGyoshuName = "土木一式"
                Case 2
                    GetGyoshuName = "建築一式"
                Case 3
                    GetGyoshuName = "大工"
                Case 4
                    GetGyoshuName = "左官"
                Case 5
                    GetGyoshuName = "とび・土工・コンクリート"
                Case 6
                    GetGyoshuName = "石"
                Case 7
                    GetGyoshuName = "屋根"
                Case 8
                    GetGyoshuName = "電気"
                Case 9
                    GetGyoshuName = "管"
                Case 10
                    GetGyoshuName = "タイル・レンガ・ブロック"
                Case 11
                    GetGyoshuName = "鋼構造物"
                Case 12
                    GetGyoshuName = "鉄筋"
                Case 13
                    GetGyoshuName = "舗装"
                Case 14
                    GetGyoshuName = "しゅんせつ"
                Case 15
                    GetGyoshuName = "板金"
                Case 16
                    GetGyoshuName = "ガラス"
                Case 17
                    GetGyoshuName = "塗装"
                Case 18
                    GetGyoshuName = "防水"
                Case 19
                    ' The full name here is longer than the keyword GetGyoshuCode looks for
                    ' ('内装'), and that keyword is a substring of it, so the name still parses back
                    ' to 19.
                    GetGyoshuName = "内装仕上"
                Case 20
                    GetGyoshuName = "機械器具設置"
                Case 21
                    GetGyoshuName = "熱絶縁"
                Case 22
                    GetGyoshuName = "電気通信"
                Case 23
                    GetGyoshuName = "造園"
                Case 24
                    GetGyoshuName = "さく井"
                Case 25
                    GetGyoshuName = "建具"
                Case 26
                    GetGyoshuName = "水道施設"
                Case 27
                    GetGyoshuName = "消防施設"
                Case 28
                    GetGyoshuName = "清掃施設"
                Case 30
                    GetGyoshuName = "解体"
                ' 29 and any unlisted positive code, such as 31, share the 'その他' text.
                Case Else
                    GetGyoshuName = "その他"
            End Select
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Normalizes free text to the full name. For example, '舗装工' gives 13 and then '舗装', and empty
    ''' text gives ''.
    ''' </summary>
    Public Function ConvertGyoshuName(ByVal InputData As String) As String
        Return GetGyoshuName(GetGyoshuCode(InputData))
    End Function

    '建設業名前(短縮名)を返します
    Public Function GetGyoshuNameShort(ByVal GyoshuCode As Integer) As String

        On Error Resume Next

        ' As in GetGyoshuName, non-positive codes map to ''. Unlisted codes map to '他', which
        ' GetGyoshuCode reads back as 29.
        If GyoshuCode <= 0 Then
            GetGyoshuNameShort = ""
        Else
            Select Case GyoshuCode
                Case 1
                    GetGyoshuNameShort = "土"
                Case 2
                    GetGyoshuNameShort = "建"
                Case 3
                    GetGyoshuNameShort = "大"
                Case 4
                    GetGyoshuNameShort = "左"
                Case 5
                    GetGyoshuNameShort = "と"
                Case 6
                    GetGyoshuNameShort = "石"
                Case 7
                    GetGyoshuNameShort = "屋"
                Case 8
                    GetGyoshuNameShort = "電"
                Case 9
                    GetGyoshuNameShort = "管"
                Case 10
                    GetGyoshuNameShort = "タ"
                Case 11
                    GetGyoshuNameShort = "鋼"
                Case 12
                    GetGyoshuNameShort = "筋"
                Case 13
                    GetGyoshuNameShort = "舗"
                Case 14
                    GetGyoshuNameShort = "しゅ"
                Case 15
                    GetGyoshuNameShort = "板"
                Case 16
                    GetGyoshuNameShort = "ガ"
                Case 17
                    GetGyoshuNameShort = "塗"
                Case 18
                    GetGyoshuNameShort = "防"
                Case 19
                    GetGyoshuNameShort = "内"
                Case 20
                    GetGyoshuNameShort = "機"
                Case 21
                    GetGyoshuNameShort = "絶"
                Case 22
                    GetGyoshuNameShort = "通"
                Case 23
                    GetGyoshuNameShort = "園"
                Case 24
                    GetGyoshuNameShort = "井"
                Case 25
                    GetGyoshuNameShort = "具"
                Case 26
                    GetGyoshuNameShort = "水"
                Case 27
                    GetGyoshuNameShort = "消"
                Case 28
                    GetGyoshuNameShort = "清"
                Case 30
                    GetGyoshuNameShort = "解"
                Case Else
                    GetGyoshuNameShort = "他"
            End Select
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Gives the one-character abbreviation for free text. For example, '電気通信工事' skips code 8
    ''' because it contains 通信, matches code 22, and returns '通'.
    ''' </summary>
    Public Function ConvertGyoshuNameShort(ByVal InputData As String) As String
        Return GetGyoshuNameShort(GetGyoshuCode(InputData))
    End Function

End Module
