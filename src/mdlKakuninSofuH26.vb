' Supplies the column layout of the office list on the confirmation-document cover form and opens
' that form. Two enums fix each column's code and width; the opening routine builds an array
' mapping each column subscript to its code and hands it, with the column bound, to the form
' before showing it modally. Two lookup functions turn a column code into its header text and its
' width, returning an empty string or 0 for codes outside the enum.
Imports System.Reflection

Module mdlKakuninSofuH26
    ''' <summary>
    ''' Codes 0 to 7, used both as column codes and as subscripts of the array built in
    ''' MakeKakuninSofuH26.
    ''' </summary>
    Public Enum EigyousyoIchiranColCode
        colPrint = 0
        colName = 1
        colNameA = 2
        colKeiei = 3
        colRei3 = 4
        colSennin = 5
        colEigyousyo = 6
        colHoken = 7
    End Enum

    ''' <summary>
    ''' Widths for the matching column codes; all eight together add up to 820.
    ''' </summary>
    Public Enum EigyouSyoIchiranColCodeWidth
        colPrintWidth = 25
        colNameWidth = 115
        colNameAWidth = 60
        colKeieiWidth = 120
        colRei3Width = 140
        colSenninWidth = 130
        colEigyousyoWidth = 110
        colHokenWidth = 120
    End Enum


    ''' <summary>
    ''' 確認資料送付状（書類名一覧）作成
    ''' </summary>
    ''' <param name="CustID">専任技術者が所属する会社CustID</param>
    ''' <param name="PrefCode">都道府県コード</param>
    ''' <param name="PaperName">書類名</param>
    ''' <remarks></remarks>
    Public Sub MakeKakuninSofuH26(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)

        Dim col() As Integer
        Dim COLMAX As Integer = 8
        Dim cls As frmKakuninSofuH26 = Nothing
        Try
            cls = New frmKakuninSofuH26
            COLMAX = 8
            ' ReDim col(8) yields subscripts 0 to 8, nine slots; only 0 to 7 are filled, so slot 8
            ' keeps the Integer default 0.
            ReDim col(COLMAX)
            ' Each column is mapped to its own code, so for example col(4) = 4 for colRei3.
            col(EigyousyoIchiranColCode.colPrint) = EigyousyoIchiranColCode.colPrint
            col(EigyousyoIchiranColCode.colName) = EigyousyoIchiranColCode.colName
            col(EigyousyoIchiranColCode.colNameA) = EigyousyoIchiranColCode.colNameA
            col(EigyousyoIchiranColCode.colKeiei) = EigyousyoIchiranColCode.colKeiei
            col(EigyousyoIchiranColCode.colRei3) = EigyousyoIchiranColCode.colRei3
            col(EigyousyoIchiranColCode.colSennin) = EigyousyoIchiranColCode.colSennin
            col(EigyousyoIchiranColCode.colEigyousyo) = EigyousyoIchiranColCode.colEigyousyo
            col(EigyousyoIchiranColCode.colHoken) = EigyousyoIchiranColCode.colHoken

            Dim ufrm As frmKakuninSofuH26 = cls
            ufrm.Text = PaperName
            ufrm.SetCustID = CustID '顧客ID
            ufrm.SetPrefCode = PrefCode
            ' The map and bound are passed before ShowDialog, as the whole dialog runs inside that
            ' call.
            ufrm.GetColCode(col, COLMAX)

            ufrm.StartPosition = FormStartPosition.CenterScreen
            ufrm.ShowDialog()
            ' ShowDialog does not dispose the form on close, so it is disposed here after the
            ' dialog returns.
            If cls IsNot Nothing Then
                ufrm.Dispose()
            End If
            ufrm = Nothing
        Catch ex As Exception
            If cls IsNot Nothing Then
                cls.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    '*****************************************************************************************ｓ
    '営業所一覧表の列幅、見出しのセット
    '
    ''' <summary>
    ''' 営業所一覧表の列名の取得
    ''' </summary>
    ''' <param name="ColCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEigyousyouIchiranColName(ByVal ColCode As Integer) As String
        Try
            Dim ret As String = ""
            ' Two-line headers embed vbCrLf; colName and colEigyousyo both yield 営業所, colNameA has
            ' a blank header, and a code with no case leaves ret as "".
            Select Case ColCode
                Case EigyousyoIchiranColCode.colPrint
                    ret = "印刷"
                Case EigyousyoIchiranColCode.colName
                    ret = "営業所"
                Case EigyousyoIchiranColCode.colNameA
                    ret = ""
                Case EigyousyoIchiranColCode.colKeiei
                    ret = "経営業務の" & vbCrLf & "管理責任者"
                Case EigyousyoIchiranColCode.colRei3
                    ret = "令第3条に" & vbCrLf & "規定する使用人"
                Case EigyousyoIchiranColCode.colSennin
                    ret = "専任技術者"
                Case EigyousyoIchiranColCode.colEigyousyo
                    ret = "営業所"
                Case EigyousyoIchiranColCode.colHoken
                    ret = "健康保険等の" & vbCrLf & "加入状況"
            End Select
            Return ret
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' 一覧表用の各列幅設定
    ''' </summary>
    ''' <param name="ColCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEigyouIchiranColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ret As Integer = 0
            ' Widths come from the width enum, so code 4 (colRei3) returns 140, while a code with
            ' no case keeps the initial 0.
            Select Case ColCode
                Case EigyousyoIchiranColCode.colPrint '印刷 
                    ret = EigyouSyoIchiranColCodeWidth.colPrintWidth ' 25
                Case EigyousyoIchiranColCode.colName '営業所
                    ret = EigyouSyoIchiranColCodeWidth.colNameWidth ' 115
                Case EigyousyoIchiranColCode.colNameA '営業所(A)
                    ret = EigyouSyoIchiranColCodeWidth.colNameAWidth '60
                Case EigyousyoIchiranColCode.colKeiei '経営業務の管理責任者
                    ret = EigyouSyoIchiranColCodeWidth.colKeieiWidth '120
                Case EigyousyoIchiranColCode.colRei3 '令第3条に規定する使用人
                    ret = EigyouSyoIchiranColCodeWidth.colRei3Width '140
                Case EigyousyoIchiranColCode.colSennin '専任技術者
                    ret = EigyouSyoIchiranColCodeWidth.colSenninWidth '130
                Case EigyousyoIchiranColCode.colEigyousyo '営業所
                    ret = EigyouSyoIchiranColCodeWidth.colEigyousyoWidth ' 110
                Case EigyousyoIchiranColCode.colHoken '加入状況
                    ret = EigyouSyoIchiranColCodeWidth.colHokenWidth '120
            End Select
            Return ret
        Catch ex As Exception
            Return 0
        End Try

    End Function
    '*****************************************************************************************ｅ

End Module
