' Manages four Jet database files through ADODB and builds the SQL text and field values that pass
' through them. The data folder is read once from the current user's registry and cached. The
' customer, preference and master files are found under that folder, while the zip code file is
' found under the application path. Each Open function creates a module-level connection; the
' matching CN property hands it out and the matching Close function closes and clears it, so
' callers open before use and close when done. Text is stored with bare line feeds and read back
' with CR/LF, and check boxes are stored as 1 or 2.
Option Strict Off
Option Explicit On

Imports ADODB
Module mdlDBMain
    Public Const DB_CONN_PROVIDER As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
    Public Const DB_CONN_SRC As String = "Data Source="
    Public Const DB_CONNMODE_READ As String = "Mode=Read;"
    Public Const DB_CONNMODE_EXCLUSIVE As String = "Mode=Share Exclusive;"
    Public Const DB_CONNMODE_SHARE As String = "Mode=Share Deny None;"
    
    ''' <summary>
    ''' File names appended directly to DataFolderPath, except conDBZipcode, which OpenDBZipCode
    ''' appends to GetAppPath instead.
    ''' </summary>
    Public Const conDBCustomer As String = "customer.dat"
    Public Const conDBPrefCustom As String = "prefcustom.dat"
    Public Const conDBMaster As String = "master.dat"
    Public Const conDBZipcode As String = "ZipCode.dat"
    
    '** SQL文関連
    Private mcnCustomer As ADODB.Connection
    Private mcnPrefCustom As ADODB.Connection
    Private mcnMaster As ADODB.Connection
    Private mcnZipcode As ADODB.Connection
    
    ''' <summary>
    ''' Cache for DataFolderPath; it stays empty until the first read of the property.
    ''' </summary>
    Private mDataFolderPath As String
    Public ReadOnly Property DataFolderPath() As String
        Get
            ' The registry lookup runs only while the cached value has zero length; once a
            ' non-empty path is stored, it is reused for the rest of the process.
            If Len(mDataFolderPath) <= 0 Then
                Dim sRegPath As String
                sRegPath = "SOFTWARE\Wise Corporation\書式デザイン\Options"
                ' DataSavePath takes priority; DataPath is read only when DataSavePath yields an
                ' empty string.
                mDataFolderPath = CStr(GetKeyValue(basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, sRegPath, "DataSavePath"))
                If Len(mDataFolderPath) <= 0 Then
                    mDataFolderPath = CStr(GetKeyValue(basRegCtrl.EnumRegKeyHandle.HKEY_CURRENT_USER, sRegPath, "DataPath"))
                End If
                ' Callers append file names straight onto this value, so it passes through
                ' AddPathBackslash once, before it is cached.
                mDataFolderPath = mdlPathFunction.AddPathBackslash(mDataFolderPath)
            End If
            DataFolderPath = mDataFolderPath
        End Get
    End Property
    
    Public ReadOnly Property DBPrefCustomPath() As String
        Get
            DBPrefCustomPath = DataFolderPath & conDBPrefCustom
        End Get
    End Property
    
    ''' <summary>
    ''' Builds a connection string for prefcustom.dat without opening anything. When the file is
    ''' missing, it calls Error_Trap and, since nothing is assigned, the property returns Nothing.
    ''' </summary>
    Public ReadOnly Property DBPrefCustomConnStr() As String
        Get
            On Error Resume Next
            Dim sPath As String
            sPath = DBPrefCustomPath()
            If GetFileExist(sPath) Then
                DBPrefCustomConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath
            Else
                'ファイルが見つかりませんでした。
                Error_Trap()
            End If
            On Error GoTo 0
        End Get
    End Property
    
    ''' <summary>
    ''' Creates a new connection in mcnCustomer and reports whether it reached the open state.
    ''' Because of On Error Resume Next, a failing Open does not raise; the state check that follows
    ''' then sees a closed connection and returns False. Any earlier connection held in the field is
    ''' replaced here, not closed; only CloseDBCustomer closes it.
    ''' </summary>
    Public Function OpenDBCustomer() As Boolean
        On Error Resume Next
        Dim sPath As String
        sPath = DataFolderPath & conDBCustomer
        ' A missing file goes to Error_Trap and returns False without creating a connection, so
        ' mcnCustomer keeps whatever it held before.
        If GetFileExist(sPath) Then
            mcnCustomer = New ADODB.Connection
            mcnCustomer.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath
            mcnCustomer.Open()
            OpenDBCustomer = (mcnCustomer.State = ObjectStateEnum.adStateOpen)
        Else
            'ファイルが見つかりませんでした。
            Error_Trap()
            OpenDBCustomer = False
        End If
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Same pattern as OpenDBCustomer, applied to prefcustom.dat and mcnPrefCustom.
    ''' </summary>
    Public Function OpenDBPrefCustom() As Boolean
        On Error Resume Next
        Dim sPath As String
        sPath = DataFolderPath & conDBPrefCustom
        If GetFileExist(sPath) Then
            mcnPrefCustom = New ADODB.Connection
            mcnPrefCustom.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath
            mcnPrefCustom.Open()
            OpenDBPrefCustom = (mcnPrefCustom.State = ObjectStateEnum.adStateOpen)
        Else
            'ファイルが見つかりませんでした。
            Error_Trap()
            OpenDBPrefCustom = False
        End If
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Same pattern as OpenDBCustomer, applied to master.dat and mcnMaster.
    ''' </summary>
    Public Function OpenDBMaster() As Boolean
        On Error Resume Next
        Dim sPath As String
        sPath = DataFolderPath & conDBMaster
        If GetFileExist(sPath) Then
            mcnMaster = New ADODB.Connection
            mcnMaster.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath
            mcnMaster.Open()
            OpenDBMaster = (mcnMaster.State = ObjectStateEnum.adStateOpen)
        Else
            'ファイルが見つかりませんでした。
            Error_Trap()
            OpenDBMaster = False
        End If
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Unlike the other Open functions, this one looks for the zip code file beside the application
    ''' through GetAppPath, not in the registry data folder.
    ''' </summary>
    Public Function OpenDBZipCode() As Boolean
        On Error Resume Next
        Dim sPath As String
        sPath = GetAppPath() & conDBZipcode
        If GetFileExist(sPath) Then
            mcnZipcode = New ADODB.Connection
            mcnZipcode.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath
            mcnZipcode.Open()
            OpenDBZipCode = (mcnZipcode.State = ObjectStateEnum.adStateOpen)
        Else
            'ファイルが見つかりませんでした。
            Error_Trap()
            OpenDBZipCode = False
        End If
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' Returns the shared field as it is: Nothing before the matching Open succeeds or after the
    ''' matching Close, and possibly a closed connection if Open failed.
    ''' </summary>
    Public ReadOnly Property CNCustomer() As ADODB.Connection
        Get
            CNCustomer = mcnCustomer
        End Get
    End Property
    
    Public ReadOnly Property CNPrefCustom() As ADODB.Connection
        Get
            CNPrefCustom = mcnPrefCustom
        End Get
    End Property
    
    Public ReadOnly Property CNMaster() As ADODB.Connection
        Get
            CNMaster = mcnMaster
        End Get
    End Property
    
    Public ReadOnly Property CNZipcode() As ADODB.Connection
        Get
            CNZipcode = mcnZipcode
        End Get
    End Property
    
    ''' <summary>
    ''' Does nothing when no connection exists. Errors from Close are ignored, and the field is
    ''' still cleared, so a later Open starts from a new object.
    ''' </summary>
    Public Sub CloseDBCustomer()
        On Error Resume Next
        If mcnCustomer Is Nothing Then
            Exit Sub
        End If
        mcnCustomer.Close()
        mcnCustomer = Nothing
        On Error GoTo 0
    End Sub
    
    Public Sub CloseDBPrefCustom()
        On Error Resume Next
        If mcnPrefCustom Is Nothing Then
            Exit Sub
        End If
        mcnPrefCustom.Close()
        mcnPrefCustom = Nothing
        On Error GoTo 0
    End Sub
    
    Public Sub CloseDBMaster()
        On Error Resume Next
        If mcnMaster Is Nothing Then
            Exit Sub
        End If
        mcnMaster.Close()
        mcnMaster = Nothing
        On Error GoTo 0
    End Sub
    
    Public Sub CloseDBZipcode()
        On Error Resume Next
        If mcnZipcode Is Nothing Then
            Exit Sub
        End If
        mcnZipcode.Close()
        mcnZipcode = Nothing
        On Error GoTo 0
    End Sub
    
    ''' <summary>
    ''' Turns stored bare line feeds into CR/LF for display; for example, "a" &amp; vbLf &amp; "b"
    ''' becomes "a" &amp; vbCrLf &amp; "b". A Nothing input makes IndexOf throw, and the Catch
    ''' returns an empty string.
    ''' </summary>
    Public Function ConvertChr10ToVbCrLf(ByVal sData As String) As String
        Try
            Dim sTmp As String
            sTmp = sData
            If sTmp.IndexOf(vbLf) >= 0 Then
                sTmp = Replace(sTmp, vbLf, vbCrLf)
            End If
            ConvertChr10ToVbCrLf = sTmp
        Catch ex As Exception
            ConvertChr10ToVbCrLf = ""
        End Try
    End Function
    
    ''' <summary>
    ''' Converts text to its storage form: by default it trims outer spaces, then collapses each
    ''' CR/LF pair to LF and leaves lone CRs in place. Nothing ends up as an empty string, either
    ''' through Trim or through the Catch.
    ''' </summary>
    Public Function ConvertVbCrLfToChr10(ByVal sData As String, Optional ByVal bTrim As Boolean = True) As String
        Try
            Dim sTmp As String
            If bTrim Then
                sTmp = Trim(sData)
            Else
                sTmp = sData
            End If
            If sTmp.IndexOf(vbCrLf) >= 0 Then
                sTmp = Replace(sTmp, vbCrLf, vbLf)
            End If
            ConvertVbCrLfToChr10 = sTmp
        Catch ex As Exception
            ConvertVbCrLfToChr10 = ""
        End Try
    End Function
    
    ''' <summary>
    ''' Reads one field as display text. DBNull, an unknown field name or a failed conversion all
    ''' give an empty string. Line feeds become CR/LF, so text saved by UpdateData comes back in
    ''' CR/LF form, minus the outer spaces that were trimmed.
    ''' </summary>
    Public Function LoadData(ByRef rs As ADODB.Recordset, ByVal tFldName As String) As String
        Try
            If IsDBNull(rs.Fields(tFldName).Value) = False Then
                LoadData = ConvertChr10ToVbCrLf(CType(rs.Fields(tFldName).Value, String))
            Else
                LoadData = ""
            End If
        Catch ex As Exception
            LoadData = ""
        End Try
    End Function
    
    ''' <summary>
    ''' Only a stored value of 1 reads as checked; 2 (what SaveCheckState writes for unchecked), any
    ''' other number and DBNull all read as False. On an exception nothing is assigned, so the
    ''' function returns its default of False.
    ''' </summary>
    Public Function LoadCheckState(ByRef rs As ADODB.Recordset, ByVal tFldName As String) As Boolean
        Try
            If IsDBNull(rs.Fields(tFldName).Value) = False Then
                If CType(rs.Fields(tFldName).Value, Integer) = 1 Then
                    LoadCheckState = True
                Else
                    LoadCheckState = False
                End If
            Else
                LoadCheckState = False
            End If
        Catch ex As Exception
        End Try
    End Function
    
    ''' <summary>
    ''' Writes one field in storage form: it trims the text, turns CR/LF into LF, then passes the
    ''' field name and value to Recordset.Update for the current record. Any failure is swallowed,
    ''' so the caller gets no signal that the write did not happen.
    ''' </summary>
    Public Sub UpdateData(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal sData As String)
        Try
            Dim sTmp As String
            sTmp = Trim(sData)
            If sTmp.IndexOf(vbCrLf) >= 0 Then sTmp = Replace(sTmp, vbCrLf, vbLf)
            rs.Update(tFldName, sTmp)
        Catch ex As Exception
        End Try
    End Sub
    
    ''' <summary>
    ''' Unchecked is stored as 2 rather than 0, which matches LoadCheckState treating only 1 as
    ''' True.
    ''' </summary>
    Public Sub SaveCheckState(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal bChecked As Boolean)
        Try
            If bChecked Then
                rs.Update(tFldName, 1)
            Else
                rs.Update(tFldName, 2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    
    ''' <summary>
    ''' String form of the same 1/2 encoding that SaveCheckState writes.
    ''' </summary>
    Public Function GetCheckState(ByVal bChecked As Boolean) As String
        If bChecked Then
            GetCheckState = "1"
        Else
            GetCheckState = "2"
        End If
    End Function
    
    ''' <summary>
    ''' Computes the next ID as the current highest ID plus one by reading only the top row in
    ''' descending ID order; for example, a highest ID of 41 gives 42. It returns 1 for an empty
    ''' table and -1 when the top ID is DBNull, not numeric, or not above zero. When the query
    ''' itself fails, it calls Error_Trap and returns -1.
    ''' </summary>
    Public Function GetNewID(ByVal sTblName As String, ByRef conn As ADODB.Connection) As Long
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        Try
            Dim sSQL As String
            sSQL = "SELECT TOP 1 ID FROM " & sTblName & " ORDER BY ID DESC"
            rs.Open(sSQL, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            If rs.BOF = False And rs.EOF = False Then
                ' CDec checks the sign before CLng converts, so a top ID of 0 or a negative number
                ' gives -1, not 1.
                If IsDBNull(rs.Fields("ID").Value) = False AndAlso IsNumeric(rs.Fields("ID").Value) AndAlso CDec(rs.Fields("ID").Value) > 0 Then
                    GetNewID = CLng(rs.Fields("ID").Value) + 1
                Else
                    GetNewID = -1
                End If
                rs.Close()
                Exit Function
            End If
            GetNewID = 1
            rs.Close()
        Catch ex As Exception
            Error_Trap()
            GetNewID = -1
            ' Closes the recordset only when it is not already closed, so a failure before or
            ' during Open does not cause a second error here.
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
        End Try
    End Function

    ''' <summary>
    ''' Leading column list shared by both MakeStrSQL_Insert overloads. Each overload supplies six
    ''' matching leading values, and the caller's field names are appended after the trailing comma
    ''' and space.
    ''' </summary>
    Public Const INSERTFieldID As String = "disabled, CustomerID, DataFileID, DataFileID_KY, DataFileIDStr, DataFileIDStr_KY, "

    ''' <summary>
    ''' Builds an INSERT from parallel arrays: field names, raw values, and flags saying which
    ''' values get single quotes with embedded quotes doubled; unflagged values go in verbatim. An
    ''' empty string comes back unless Table_Name is non-empty, all three arrays share an upper
    ''' bound, and UseID is 1 or 2. Example: with UseID 1, ID 5, CustID 7, fields Name and Age,
    ''' values O'Neil and 30, and flags True and False, the values become (0, 7, 5, 0, '', '',
    ''' 'O''Neil',  30 ).
    ''' </summary>
    Public Function MakeStrSQL_Insert(ByVal Table_Name As String, ByRef FieldsArry() As String, ByRef ValuesArry() As String, ByRef NeedQuotes() As Boolean, ByVal ID As Double, ByVal CustID As Long) As String
        On Error Resume Next
        If Len(Table_Name) <= 0 Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If FieldsArry Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If ValuesArry Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If NeedQuotes Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(ValuesArry, 1) Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(NeedQuotes, 1) Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        Dim i As Integer
        Dim sFields As String = ""
        Dim sSQLText As String
        Dim sValues As String = ""
        sSQLText = ""
        sFields = INSERTFieldID
        ' UseID decides which ID column receives the number: 1 fills DataFileID and 2 fills
        ' DataFileID_KY. The other column of the pair gets 0, disabled gets 0, and both string ID
        ' columns are empty.
        If UseID = 1 Then
            sValues = "0, " & CStr(CustID) & ", " & CStr(ID) & ", 0, '', '', "
        ElseIf UseID = 2 Then
            sValues = "0, " & CStr(CustID) & ", 0," & CStr(ID) & ",  '', '', "
        Else
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        ' The last element gets no trailing comma and every other element gets one, which keeps
        ' both lists valid SQL.
        For i = 0 To UBound(FieldsArry, 1)
            If i = UBound(FieldsArry, 1) Then
                sFields = sFields & " " & FieldsArry(i) & " "
                If NeedQuotes(i) = True Then
                    sValues = sValues & " '" & EscapeSQLText(ValuesArry(i)) & "' "
                Else
                    sValues = sValues & " " & ValuesArry(i) & " "
                End If
            Else
                sFields = sFields & " " & FieldsArry(i) & ", "
                If NeedQuotes(i) = True Then
                    sValues = sValues & " '" & EscapeSQLText(ValuesArry(i)) & "', "
                Else
                    sValues = sValues & " " & ValuesArry(i) & ", "
                End If
            End If
        Next i
        sSQLText = "INSERT INTO " & Table_Name & "(" & sFields & ") VALUES (" & sValues & ")"
        MakeStrSQL_Insert = sSQLText
        On Error GoTo 0
    End Function
    
    ''' <summary>
    ''' String-ID overload: CustomerID and both numeric ID columns are written as 0, and sID goes,
    ''' quoted and escaped, into DataFileIDStr for UseID 1 or DataFileIDStr_KY for UseID 2.
    ''' Validation and the field loop match the numeric overload.
    ''' </summary>
    Public Function MakeStrSQL_Insert(ByVal Table_Name As String, ByRef FieldsArry() As String, ByRef ValuesArry() As String, ByRef NeedQuotes() As Boolean, ByVal sID As String) As String
        On Error Resume Next
        If Len(Table_Name) <= 0 Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If FieldsArry Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If ValuesArry Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If NeedQuotes Is Nothing Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(ValuesArry, 1) Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(NeedQuotes, 1) Then
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        Dim i As Integer
        Dim sFields As String = ""
        Dim sSQLText As String
        Dim sValues As String = ""
        sSQLText = ""
        sFields = INSERTFieldID
        If UseID = 1 Then
            sValues = "0, 0, 0, 0, '" & EscapeSQLText(sID) & "', '', "
        ElseIf UseID = 2 Then
            sValues = "0, 0, 0, 0, '', '" & EscapeSQLText(sID) & "', "
        Else
            MakeStrSQL_Insert = ""
            Exit Function
        End If
        For i = 0 To UBound(FieldsArry, 1)
            If i = UBound(FieldsArry, 1) Then
                sFields = sFields & " " & FieldsArry(i) & " "
                If NeedQuotes(i) = True Then
                    sValues = sValues & " '" & EscapeSQLText(ValuesArry(i)) & "' "
                Else
                    sValues = sValues & " " & ValuesArry(i) & " "
                End If
            Else
                sFields = sFields & " " & FieldsArry(i) & ", "
                If NeedQuotes(i) = True Then
                    sValues = sValues & " '" & EscapeSQLText(ValuesArry(i)) & "', "
                Else
                    sValues = sValues & " " & ValuesArry(i) & ", "
                End If
            End If
        Next i
        sSQLText = "INSERT INTO " & Table_Name & "(" & sFields & ") VALUES (" & sValues & ")"
        MakeStrSQL_Insert = sSQLText
        On Error GoTo 0
    End Function
    
    
    ''' <summary>
    ''' Builds an UPDATE with the same parallel-array rules as MakeStrSQL_Insert, plus a required
    ''' non-empty condition. The condition may start with or without Where, because FixNoWhereString
    ''' strips a leading one before WHERE is added. Example: field Name, quoted value O'Neil and
    ''' condition "Where ID = 3" give UPDATE T SET  Name = 'O''Neil'  WHERE  ID = 3.
    ''' </summary>
    Public Function MakeStrSQL_Update(ByVal Table_Name As String, ByRef FieldsArry() As String, ByRef ValuesArry() As String, ByRef NeedQuotes() As Boolean, ByVal sWhere As String) As String
        On Error Resume Next
        If Len(Table_Name) <= 0 Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If Len(sWhere) <= 0 Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If FieldsArry Is Nothing Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If ValuesArry Is Nothing Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If NeedQuotes Is Nothing Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(ValuesArry, 1) Then
            MakeStrSQL_Update = ""
            Exit Function
        End If
        If UBound(FieldsArry, 1) <> UBound(NeedQuotes, 1) Then
            MakeStrSQL_Update = ""
            Exit Function
        End If

        Dim i As Integer
        Dim sSet As String = ""
        Dim sSQLText As String
        sSQLText = ""
        For i = 0 To UBound(FieldsArry, 1)
            If i = UBound(FieldsArry, 1) Then
                If NeedQuotes(i) = True Then
                    sSet = sSet & " " & FieldsArry(i) & " = '" & EscapeSQLText(ValuesArry(i)) & "' "
                Else
                    sSet = sSet & " " & FieldsArry(i) & " = " & ValuesArry(i) & " "
                End If
            Else
                If NeedQuotes(i) = True Then
                    sSet = sSet & " " & FieldsArry(i) & " = '" & EscapeSQLText(ValuesArry(i)) & "', "
                Else
                    sSet = sSet & " " & FieldsArry(i) & " = " & ValuesArry(i) & ", "
                End If
            End If
        Next i
        sSQLText = "UPDATE " & Table_Name & " SET " & sSet & " WHERE " & FixNoWhereString(sWhere)
        MakeStrSQL_Update = sSQLText
        On Error GoTo 0
    End Function
    
    
    ''' <summary>
    ''' Doubles single quotes for use inside a quoted SQL literal. Nothing becomes an empty string,
    ''' so a Nothing value is written as ''.
    ''' </summary>
    Private Function EscapeSQLText(ByVal sText As String) As String
        If sText Is Nothing Then
            Return ""
        End If
        Return sText.Replace("'", "''")
    End Function
    
    ''' <summary>
    ''' Replaces one leading Where, in any letter case and with or without a single leading space,
    ''' with a space; for example, " where ID=1" becomes "  ID=1". Text without a leading Where is
    ''' returned unchanged.
    ''' </summary>
    Private Function FixNoWhereString(ByVal Where As String) As String
        On Error Resume Next
        If InStr(Where, " Where ", vbTextCompare) = 1 OrElse InStr(Where, "Where ", vbTextCompare) = 1 Then
            Where = Replace(Where, "Where ", " ", 1, 1, vbTextCompare)
        End If
        FixNoWhereString = Where
        On Error GoTo 0
    End Function
    
End Module
