Partial Public Class frmKanriJukoMeibo
    Inherits System.Windows.Forms.Form

    Private Function GetReviewDate(Optional ByVal s As String = "") As String
        '----------------------------------------------------------------------------
        ' 機能      : 評価実施日を返す
        '
        ' 返り値    : String  評価実施日
        '
        '----------------------------------------------------------------------------
        Dim work As String

        work = ""
        ' With no argument, the date is built from Bun(0).Hi. Each of the three parts must be
        ' numeric and above zero before they are joined as prefix & part0/part1/part2 and
        ' checked with IsDate2.
        If Len(s) <= 0 Then
            With Bun(0)
                If IsNumeric(.Hi(0)) = True AndAlso .Hi(0) > 0 Then
                    If IsNumeric(.Hi(1)) = True AndAlso .Hi(1) > 0 Then
                        If IsNumeric(.Hi(2)) = True AndAlso .Hi(2) > 0 Then
                            If IsDate2(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)) = True Then
                                work = Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)
                            End If
                        End If
                    End If
                End If
            End With
            ' Falls back to KessanDate.DateTo(0) only when no date was built above. If that
            ' also fails, an empty string is returned.
            If Len(work) <= 0 Then
                If IsDate2(KessanDate.DateTo(0)) = True Then
                    work = KessanDate.DateTo(0)
                End If
            End If
        Else
            ' A passed string is returned only if IsDate2 accepts it. There is no fallback
            ' here, so an invalid argument yields an empty string.
            If IsDate2(s) = True Then
                work = s
            End If
        End If
        Return work
    End Function

    ' 行の並べ替え
    Private Class RowComparer
        Implements System.Collections.IComparer

        Private sortOrderModifier1 As Integer = 1
        Private sortOrderModifier2 As Integer = 1
        Private keyColNumber1 As Integer = 0
        Private keyColNumber2 As Integer = 0

        Public Sub New()
            sortOrderModifier1 = 1
            sortOrderModifier2 = 1
            keyColNumber1 = 1
            keyColNumber2 = 3
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim compareResult As Integer
            Dim row1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim row2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' 第1キー
            Dim value1 As String
            If row1.Cells(keyColNumber1).Value IsNot Nothing Then
                value1 = row1.Cells(keyColNumber1).Value.ToString()
            Else
                value1 = ""
            End If
            Dim value2 As String
            If row2.Cells(keyColNumber1).Value IsNot Nothing Then
                value2 = row2.Cells(keyColNumber1).Value.ToString()
            Else
                value2 = ""
            End If

            ' Empty cells sort after filled ones in both keys, because both modifiers are 1.
            If Len(value1) <= 0 Then
                If Len(value2) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = 1
                End If
            ElseIf Len(value2) <= 0 Then
                If Len(value1) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = -1
                End If
            ElseIf IsNumeric(value1) AndAlso IsNumeric(value2) Then
                If CInt(value1) > CInt(value2) Then
                    compareResult = 1
                ElseIf CInt(value1) = CInt(value2) Then
                    compareResult = 0
                Else
                    compareResult = -1
                End If
            Else
                compareResult = String.Compare(value1, value2)
            End If

            ' A negative second key column would end the comparison here. The constructor sets
            ' column 3, so ties on column 1 always go on to it.
            If Not (compareResult = 0) Or keyColNumber2 < 0 Then
                Return compareResult * sortOrderModifier1
            End If

            ' 第2キー
            If row1.Cells(keyColNumber2).Value IsNot Nothing Then
                value1 = row1.Cells(keyColNumber2).Value.ToString()
            Else
                value1 = ""
            End If
            If row2.Cells(keyColNumber2).Value IsNot Nothing Then
                value2 = row2.Cells(keyColNumber2).Value.ToString()
            Else
                value2 = ""
            End If

            ' The second key always compares as text, so "10" sorts before "9".
            If Len(value1) <= 0 Then
                If Len(value2) <= 0 Then
                    compareResult = 0
                Else
                    compareResult = 1
                End If
            ElseIf Len(value2) <= 0 Then
                compareResult = -1
            Else
                compareResult = String.Compare(value1, value2)
            End If
            Return compareResult * sortOrderModifier2
        End Function
    End Class

End Class
