' Orders DataGridView rows by up to three key columns whose indexes come from keyColNumber,
' scaling each key's outcome by the matching sortOrderModifier entry. Compare reads each key cell
' as text and rewrites certain columns through GetGyoshuCode or ConvertToDateFromNum, depending on
' prefCode. It then compares the pair as dates, then as numbers, then as plain strings. Later keys
' are consulted only while earlier ones tie.
Option Strict Off
Option Explicit On

Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

#Region "RowComparer - Inner Class"
    Partial Private Class RowComparer : Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim result As Integer
            Dim DgvRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DgvRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' A negative first key index means no sort key is set, so every pair is reported
            ' equal.
            If keyColNumber(0) < 0 Then
                Return 0
            End If

            Dim index As Integer
            For index = 0 To 2
                Dim s1 As String
                Dim s2 As String

                ' A missing value becomes an empty string. For prefCode 107, column 1 goes through
                ' GetGyoshuCode and columns 11 and 12 through ConvertToDateFromNum; for 109 and 42
                ' the date columns are 14 and 15.
                If DgvRow1.Cells(keyColNumber(index)).Value IsNot Nothing Then
                    s1 = DgvRow1.Cells(keyColNumber(index)).Value.ToString()
                    Select Case prefCode
                        Case 107
                            Select Case keyColNumber(index)
                                Case 1
                                    s1 = CStr(GetGyoshuCode(s1))
                                Case 11, 12
                                    s1 = ConvertToDateFromNum(s1, False, False, False)
                            End Select
                        Case 109, 42
                            Select Case keyColNumber(index)
                                Case 1
                                    s1 = CStr(GetGyoshuCode(s1))
                                Case 14, 15
                                    s1 = ConvertToDateFromNum(s1, False, False, False)
                            End Select
                    End Select
                Else
                    s1 = ""
                End If

                ' The second row gets the same conversion, so both sides are compared in the same
                ' form.
                If DgvRow2.Cells(keyColNumber(index)).Value IsNot Nothing Then
                    s2 = DgvRow2.Cells(keyColNumber(index)).Value.ToString()
                    Select Case prefCode
                        Case 107
                            Select Case keyColNumber(index)
                                Case 1
                                    s2 = CStr(GetGyoshuCode(s2))
                                Case 11, 12
                                    s2 = ConvertToDateFromNum(s2, False, False, False)
                            End Select
                        Case 109, 42
                            Select Case keyColNumber(index)
                                Case 1
                                    s2 = CStr(GetGyoshuCode(s2))
                                Case 14, 15
                                    s2 = ConvertToDateFromNum(s2, False, False, False)
                            End Select
                    End Select
                Else
                    s2 = ""
                End If

                If IsDate2(s1) AndAlso IsDate2(s2) Then
                    Dim diffDay As Long
                    ' DateDiff counts days from s1 to s2, so s1 five days after s2 gives -5 and
                    ' result 1.
                    diffDay = DateDiff(DateInterval.Day, CDate2(s1), CDate2(s2))
                    If diffDay < 0 Then
                        result = 1
                    ElseIf diffDay = 0 Then
                        result = 0
                    Else
                        result = -1
                    End If
                ElseIf IsNumeric(s1) AndAlso IsNumeric(s2) Then
                    ' Numeric comparison puts "2.5" before "10", where String.Compare would put
                    ' "10" first.
                    If CDec(s1) * 1000 > CDec(s2) * 1000 Then
                        result = 1
                    ElseIf CDec(s1) * 1000 = CDec(s2) * 1000 Then
                        result = 0
                    Else
                        result = -1
                    End If
                Else
                    result = String.Compare(s1, s2)
                End If

                ' Returns on the first unequal key, or as soon as the next key index is negative;
                ' the index < 2 guard keeps index + 1 within the three keys.
                If result <> 0 Or (index < 2 AndAlso keyColNumber(index + 1) < 0) Then
                    Return result * sortOrderModifier(index)
                End If
            Next index
            ' Reached only when all three keys tie.
            Return 0
        End Function

    End Class
#End Region
End Class
