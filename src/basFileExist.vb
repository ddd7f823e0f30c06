' Wraps file-system queries and path-string handling used across the program: existence and
' attribute tests, trailing-backslash normalisation, splitting a full name into folder, title and
' extension, building temp names, creating nested folders, and converting between short and long
' path forms through kernel32. Nearly every routine runs under On Error Resume Next, so a failure
' comes back as a default value (False, empty or Nothing) rather than an exception.
' CreateFolderReflexive relies on IsFolder, GetLongPath on StripTerminator and GetAppPath on
' AddPath; the other routines stand alone and share no state.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module basFileExist
    Public Const FILE_EXT_KEISIN As String = ".wdt"
    Public Const FILE_EXT_KYOKA As String = ".wkd"
    Public Const FILE_EXT_KOJIKEIREKI As String = ".wdk"

    Private Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" _
        (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer

    Private Declare Function OSGetLongPathName Lib "kernel32" Alias "GetLongPathNameA" _
        (ByVal lpszShortPath As String, ByVal lpszLongPath As String, ByVal cchBuffer As Integer) As Integer

    Public Const SHIFT_JIS As Integer = 932
    Private Const TEMP_BUFFER As Short = 1024
    Private Declare Function GetTempPath Lib "kernel32" _
       Alias "GetTempPathA" (ByVal nBufferLength As Integer, _
       ByVal lpBuffer As String) As Integer

    ''' <summary>
    ''' Converts the Boolean from IsExist with CInt, so a present file or folder yields -1, while an
    ''' absent one or an empty name yields 0.
    ''' </summary>
    Public Function GetFileExist(ByVal lpFileName As String) As Integer
        GetFileExist = CInt(IsExist(lpFileName))
    End Function

    ''' <summary>
    ''' True when the name is an existing file or an existing folder; an empty name or any error
    ''' leaves the default False. The 0 and 1 assigned below are converted to False and True.
    ''' </summary>
    Public Function IsExist(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        If Len(lpFileName) > 0 Then
            If Not IO.File.Exists(lpFileName) AndAlso Not IO.Directory.Exists(lpFileName) Then
                IsExist = 0
            Else
                IsExist = 1
            End If
        End If

        On Error GoTo 0

    End Function

    Public Function IsFile(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        ' File.Exists is False for a folder and Directory.Exists is False for a file, so IsFile
        ' and IsFolder split the two cases that IsExist merges.
        If Len(lpFileName) > 0 Then _
            IsFile = IO.File.Exists(lpFileName)

        On Error GoTo 0

    End Function

    Public Function IsFolder(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        If Len(lpFileName) > 0 Then _
            IsFolder = IO.Directory.Exists(lpFileName)

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' IsReadOnly, IsHidden and IsSystem each read the attributes and test one flag. If the path
    ''' does not exist, GetAttributes throws, the error is skipped and the result stays False.
    ''' </summary>
    Public Function IsReadOnly(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        If Len(lpFileName) > 0 Then
            Dim FlgAtr As FileAttribute = IO.File.GetAttributes(lpFileName)
            IsReadOnly = (FlgAtr And FileAttribute.ReadOnly) <> 0
        End If

        On Error GoTo 0

    End Function

    Public Function IsHidden(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        If Len(lpFileName) > 0 Then
            Dim FlgAtr As FileAttribute = IO.File.GetAttributes(lpFileName)
            IsHidden = (FlgAtr And FileAttribute.Hidden) <> 0
        End If

        On Error GoTo 0

    End Function

    Public Function IsSystem(ByVal lpFileName As String) As Boolean

        On Error Resume Next

        If Len(lpFileName) > 0 Then
            Dim FlgAtr As FileAttribute = IO.File.GetAttributes(lpFileName)
            IsSystem = (FlgAtr And FileAttribute.System) <> 0
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Ensures one trailing backslash: "C:\Data" becomes "C:\Data\" and "C:\Data\" is unchanged. An
    ''' empty string stays empty rather than becoming a root.
    ''' </summary>
    Public Function AddPath(ByVal PName As String) As String

        On Error Resume Next

        If Len(PName) > 0 Then _
            If Strings.Right(PName, 1) <> "\" Then _
                PName = PName & "\"
        AddPath = PName

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Inverse of AddPath: removes a single trailing backslash, so a name ending in two backslashes
    ''' loses only the last one.
    ''' </summary>
    Public Function CutPath(ByVal PName As String) As String

        On Error Resume Next

        If Len(PName) > 0 Then _
            If Strings.Right(PName, 1) = "\" Then _
                PName = Mid(PName, 1, Len(PName) - 1)
        CutPath = PName

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Creates every missing folder along sPath, one level at a time, and returns True once the
    ''' full path has been reached. An empty path skips the If block and falls through into L_ERR,
    ''' so it returns False, as does any MkDir failure.
    ''' </summary>
    Public Function CreateFolderReflexive(ByVal sPath As String) As Boolean

        Dim objFlg As Object
        Dim intPos As Integer
        Dim bExist As Boolean
        Dim Temp As String

        On Error GoTo L_ERR
        If Len(sPath) > 0 Then
            ' For a UNC path the scan starts past the server and share, so the first prefix tried
            ' is \\server\share\. For a local path it starts after the first folder, so "C:\a\b"
            ' first tries "C:\a\".
            If Left(sPath, 2) = "\\" Then
                intPos = InStr(3, sPath, "\", CompareMethod.Text)
                intPos = InStr(intPos + 1, sPath, "\", CompareMethod.Text)
            Else
                intPos = InStr(1, sPath, "\", CompareMethod.Text)
                intPos = InStr(intPos + 1, sPath, "\", CompareMethod.Text)
                ' A path with no second backslash, such as "C:\a", is handled in one pass using
                ' the whole string.
                If intPos = 0 Then _
                    intPos = Len(sPath)
            End If
            bExist = False
            objFlg = CreateObject("Scripting.FileSystemObject")
            ' Trace for "C:\a\b": Temp is "C:\a\" first. The next backslash is not found, so
            ' intPos becomes 6 and Temp becomes the whole path, which ends the loop.
            Do Until bExist
                Temp = Mid(sPath, 1, intPos)
                If Not IsFolder(Temp) Then _
                    MkDir(Temp)
                ' The comparison ignores case. A path ending in a backslash finishes when the
                ' prefix that includes that backslash matches.
                If StrComp(Temp, sPath, CompareMethod.Text) = 0 Then
                    bExist = True
                Else
                    intPos = InStr(intPos + 1, sPath, "\", CompareMethod.Text)
                    If intPos = 0 Then _
                        intPos = Len(sPath)
                End If
            Loop
            objFlg = Nothing
            CreateFolderReflexive = True
            On Error GoTo 0
            Exit Function
        End If
L_ERR:

        CreateFolderReflexive = False
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Returns everything before the last backslash, without the backslash: "C:\a\b.txt" gives
    ''' "C:\a". With no backslash the whole input comes back, so a bare file name is returned as its
    ''' own folder.
    ''' </summary>
    Public Function GetFilePath(ByVal FileName As String) As String

        Dim intPos As Integer

        On Error Resume Next

        intPos = InStrRev(FileName, "\", , CompareMethod.Binary)
        If intPos <= 0 Then
            GetFilePath = FileName
        Else
            GetFilePath = Left(FileName, intPos - 1)
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Returns the text after the last dot, including the dot when bAddComma is set. For "a.txt",
    ''' intPos is 2 and intLen is 3, giving "txt", or ".txt" with the flag. With no dot intPos is 0
    ''' and the result is empty.
    ''' </summary>
    Public Function GetFileExt(ByVal FileName As String, Optional ByVal bAddComma As Boolean = False) As String

        Dim intPos As Integer
        Dim intLen As Integer

        On Error Resume Next

        intPos = 0
        intPos = InStrRev(FileName, ".", , CompareMethod.Binary)
        intLen = Len(FileName) - intPos
        If bAddComma Then _
            intLen = intLen + 1
        If intLen < 0 Or intPos <= 0 Then _
            intLen = 0
        GetFileExt = Right(FileName, intLen)

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Returns the file name after the last backslash, optionally cut at its last dot:
    ''' "C:\a\b.tar.gz" with NoExt gives "b.tar".
    ''' </summary>
    Public Function GetFileTitle(ByVal FileName As String, Optional ByVal NoExt As Boolean = False) As String

        Dim intPos As Integer
        Dim sPath As String

        On Error Resume Next

        intPos = 0
        intPos = InStrRev(FileName, "\", , CompareMethod.Binary)
        If intPos <= 0 Then
            sPath = FileName
        Else
            sPath = Right(FileName, Len(FileName) - intPos)
        End If

        If NoExt Then
            intPos = 0
            intPos = InStrRev(sPath, ".", , CompareMethod.Binary)
            If intPos > 0 Then _
                sPath = Left(sPath, intPos - 1)
        End If

        GetFileTitle = sPath

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Builds a name in the temporary folder without creating the file. GetSpecialFolder(2) is the
    ''' FileSystemObject temporary folder; when it yields nothing, the application folder is used
    ''' instead. The random name from GetTempName loses its ".tmp" ending so that sExt can replace
    ''' it: "abc.tmp" with ".csv" becomes "abc.csv".
    ''' </summary>
    Public Function GetTempFile(Optional ByVal sExt As String = ".tmp") As String

        Dim obj As Object
        Dim sFile As String
        Dim sPath As String

        On Error Resume Next

        obj = CreateObject("Scripting.FileSystemObject")
        sPath = obj.GetSpecialFolder(2)
        If Len(sPath) = 0 Then _
            sPath = My.Application.Info.DirectoryPath
        If Right(sPath, 1) <> "\" Then _
            sPath = sPath & "\"
        sFile = obj.GetTempName
        If UCase(Right(sFile, 4)) = UCase(".tmp") Then _
            sFile = Left(sFile, Len(sFile) - 4)
        sFile = sFile & sExt
        GetTempFile = sPath & sFile

        On Error GoTo 0

    End Function

    Public Function GetAppPath() As String

        On Error GoTo L_ERR

        ' Returns the application folder with a trailing backslash added by AddPath.
        GetAppPath = AddPath(My.Application.Info.DirectoryPath)
        Exit Function
L_ERR:

        Error_Trap()

    End Function

    ''' <summary>
    ''' Expands a short-form path through GetLongPathNameA into a 500-character buffer and trims the
    ''' result at the first null. A zero return yields an empty string. The raised error 53 is
    ''' cleared straight away, so callers see no error.
    ''' </summary>
    Public Function GetLongPath(ByVal strShortPath As String) As String

        Dim dwLen As Integer
        Dim strLongPath As String

        On Error Resume Next

        If Len(strShortPath) = 0 Then
            GetLongPath = ""
            Exit Function
        Else
            strLongPath = New String(Chr(0), 500)
            dwLen = OSGetLongPathName(strShortPath, strLongPath, 500)
            If dwLen = 0 Then
                '--取得できなかった...たぶんファイルが存在しない
                Err.Raise(53)
                Err.Clear()
                GetLongPath = ""
            Else
                GetLongPath = StripTerminator(strLongPath)
            End If
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Converts a path to its short form using a 260-character buffer. On failure the input is
    ''' returned unchanged, so callers get back a path either way.
    ''' </summary>
    Public Function GetShortPath(ByVal lpszLongPath As String) As String

        Dim dwLen As Integer
        Dim lpszShortPath As String = New String(Chr(0), 260)

        On Error Resume Next

        dwLen = GetShortPathName(lpszLongPath & Chr(0), lpszShortPath, 260) 'MAX_PATH
        If dwLen > 0 Then
            ' The API writes a null after the path, and Left keeps only the characters before it.
            GetShortPath = Left(lpszShortPath, InStr(lpszShortPath, Chr(0)) - 1)
        Else
            GetShortPath = lpszLongPath 'エラーの時は元のパスを返す
        End If

        On Error GoTo 0

    End Function

    ' 最後に終端子があればそれ以降を除去
    Private Function StripTerminator(ByVal strString As String) As String

        Dim intZeroPos As Short

        On Error Resume Next

        intZeroPos = InStr(strString, Chr(0))
        If intZeroPos > 0 Then
            StripTerminator = Left(strString, intZeroPos - 1)
        Else
            StripTerminator = strString
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Asks the system for the temporary folder and cuts the buffer at the first null. Any error
    ''' jumps to L_Exit, and the function then returns Nothing.
    ''' </summary>
    Public Function GetTempFolder(Optional ByVal nBuffer As Integer = TEMP_BUFFER) As String

        Dim strBuffer As String
        Dim r As Integer

        On Error GoTo L_Exit

        strBuffer = New String(Chr(0), nBuffer)
        r = GetTempPath(nBuffer, strBuffer)
        GetTempFolder = Left(strBuffer, InStr(1, strBuffer, Chr(0)) - 1)
        On Error GoTo 0
        Exit Function

L_Exit:
        On Error GoTo 0
    End Function

End Module
