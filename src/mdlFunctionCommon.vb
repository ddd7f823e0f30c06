''' <summary>
''' Small shared helpers: reading and writing one slot of a separator-delimited string, collecting
''' every nested control under a control, converting full-width digits to ASCII, and checking that
''' text is a decimal whose whole-number form has at most fifteen characters. The two DataSpliter
''' functions use the same slot numbering, so a value written at an index reads back from that
''' index.
''' </summary>
Module mdlFunctionCommon
    ''' <summary>
    ''' Returns slot Index of sData split on sSEP_CHAR. Text without the separator counts as one
    ''' slot and is returned whatever Index is. Example: "a#b#c" with Index 1 gives "b", while Index
    ''' 5 or an empty input gives an empty string.
    ''' </summary>
    Public Function DataSpliterRead(ByVal sData As String, ByVal Index As Integer, Optional ByVal sSEP_CHAR As String = "#") As String
        On Error Resume Next
        Dim sResult As String
        Dim sArryData() As String
        sResult = ""
        If Len(sData) > 0 Then
            If InStr(sData, sSEP_CHAR) > 0 Then
                sArryData = Split(sData, sSEP_CHAR)
                If UBound(sArryData, 1) >= Index Then
                    sResult = sArryData(Index)
                End If
            Else
                sResult = sData
            End If
        End If
        DataSpliterRead = sResult
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Sets slot Index and pads with empty slots as needed. Example: "a" with "x" at Index 2
    ''' becomes "a##x", and an empty sData with Index 1 gives "#x". A negative Index or an empty
    ''' separator returns sData unchanged.
    ''' </summary>
    Public Function DataSpliterWrite(ByVal sData As String, ByVal sWriteData As String, ByVal Index As Integer, Optional ByVal sSEP_CHAR As String = "#") As String
        On Error Resume Next
        If Index < 0 Or Len(sSEP_CHAR) <= 0 Then
            DataSpliterWrite = sData
            Exit Function
        End If
        Dim sResult As String
        Dim sArryOut() As String
        Dim i As Integer
        sResult = ""
        If Len(sData) > 0 Then
            If InStr(sData, sSEP_CHAR) > 0 Then
                sArryOut = Split(sData, sSEP_CHAR)
                If UBound(sArryOut, 1) < Index Then
                    ReDim Preserve sArryOut(Index)
                End If
                sArryOut(Index) = sWriteData
            Else
                ReDim sArryOut(Index)
                sArryOut(0) = sData
                sArryOut(Index) = sWriteData
            End If
        Else
            ReDim sArryOut(Index)
            sArryOut(Index) = sWriteData
        End If
        If UBound(sArryOut, 1) = 0 Then
            sResult = sArryOut(0)
        Else
            For i = 0 To UBound(sArryOut, 1)
                If i = 0 Then
                    sResult = sArryOut(i)
                Else
                    sResult = sResult & sSEP_CHAR & sArryOut(i)
                End If
            Next i
        End If
        DataSpliterWrite = sResult
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Walks the control tree depth-first, listing each control before its children; the starting
    ''' control itself is not included.
    ''' </summary>
    Public Function GetAllControls(ByVal top As System.Windows.Forms.Control) As System.Windows.Forms.Control()

        Dim allControls As New System.Collections.ArrayList()
        Dim box As System.Windows.Forms.Control
        For Each box In top.Controls
            allControls.Add(box)
            allControls.AddRange(GetAllControls(box))
        Next
        Return CType(allControls.ToArray(GetType(System.Windows.Forms.Control)), System.Windows.Forms.Control())

    End Function

    ''' <summary>
    ''' Replaces each full-width digit with the ASCII digit at the same position and leaves other
    ''' characters as they are; a Nothing input returns an empty string.
    ''' </summary>
    Public Function StrConvNarrow(str As String) As String
        Try
            Dim rslt As String = str
            For i As Integer = 0 To "0123456789".Length - 1
                rslt = rslt.Replace("０１２３４５６７８９"(i), "0123456789"(i))
            Next
            Return rslt
        Catch e As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' FormatNumber raises on non-numeric text, which lands in the Catch with bOK still False. The
    ''' length check caps the rounded whole-number text at 15 characters before Decimal.TryParse
    ''' confirms the value; for example, "123.45" formats to "123" and passes.
    ''' </summary>
    Public Function IsDecimal(sVal As String) As Boolean
        Dim bOK As Boolean
        Try
            bOK = False
            If Len(FormatNumber(sVal, 0, TriState.False, TriState.False, TriState.False)) <= 15 Then
                'OK
                Dim val As Decimal
                If Decimal.TryParse(sVal, val) Then
                    bOK = True
                End If
            End If
            IsDecimal = bOK
        Catch e As Exception
            IsDecimal = bOK
        End Try
    End Function
End Module
