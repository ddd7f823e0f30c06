' Reads and writes registry values under a root chosen by EnumRegKeyHandle, so callers never
' handle RegistryKey objects. GetKeyValue and SetKeyValue map the enum to a
' Microsoft.Win32.Registry root and open or create the subkey. fncSaveRegSetting and
' fncGetRegSetting build an application-specific path below a fixed software key and call those
' two, giving an INI-style settings store. Errors do not reach callers: reads return Nothing or a
' default, and writes report 0.
Option Explicit On 

Imports Microsoft.Win32
Module basRegCtrl
    ''' <summary>
    ''' Members take the default values 0 to 8 and are used only as Select Case labels below, not as
    ''' Win32 handle values.
    ''' </summary>
    Public Enum EnumRegKeyHandle
        HKEY_CLASSES_ROOT
        HKEY_CURRENT_USER
        HKEY_LOCAL_MACHINE
        HKEY_USERS
        HKEY_PERFORMANCE_DATA
        HKEY_PERFORMANCE_TEXT
        HKEY_PERFORMANCE_NLSTEXT
        HKEY_CURRENT_CONFIG
        HKEY_DYN_DATA
    End Enum

    ''' <summary>
    ''' Both setting helpers read and write under the current user unless another root is passed.
    ''' </summary>
    Public Const DEFAULT_KEYHANDLE As EnumRegKeyHandle = EnumRegKeyHandle.HKEY_CURRENT_USER

    ''' <summary>
    ''' Opens the subkey read-only and returns the named value, or Nothing when the key or value is
    ''' absent. The two performance text roots have no mapping, so reg stays Nothing and the result
    ''' is Nothing.
    ''' </summary>
    Public Function GetKeyValue(ByVal Root As EnumRegKeyHandle, _
                ByVal KeyPath As String, _
                               ByVal ValueName As String) As Object

        Dim reg As RegistryKey = Nothing
        Dim ret As Object = Nothing

        On Error Resume Next

        Select Case Root
            Case EnumRegKeyHandle.HKEY_CLASSES_ROOT
                reg = Registry.ClassesRoot.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_CURRENT_USER
                reg = Registry.CurrentUser.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_LOCAL_MACHINE
                reg = Registry.LocalMachine.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_USERS
                reg = Registry.Users.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_DATA
                reg = Registry.PerformanceData.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_TEXT
                '　指定無し
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_NLSTEXT
                '　指定無し
            Case EnumRegKeyHandle.HKEY_CURRENT_CONFIG
                reg = Registry.CurrentConfig.OpenSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_DYN_DATA
                reg = Registry.DynData.OpenSubKey(KeyPath)
        End Select
        ' The key is closed right after the read, which releases the handle once the value has
        ' been fetched.
        If reg IsNot Nothing Then
            ret = reg.GetValue(ValueName)
            reg.Close()
        End If

        GetKeyValue = ret

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' CreateSubKey opens the key for writing and creates any missing levels. The function returns
    ''' 1 only when the whole sequence raised no error. For an unmapped root, reg is Nothing,
    ''' SetValue fails and the result is 0.
    ''' </summary>
    Public Function SetKeyValue(ByVal Root As EnumRegKeyHandle, _
                ByVal KeyPath As String, _
                                ByVal ValueName As String, _
                                ByVal Value As Object, _
                                Optional ByVal ValueType As RegistryValueKind = RegistryValueKind.String) As Integer
        Dim ret As Integer = 0
        Dim reg As RegistryKey = Nothing

        On Error Resume Next

        Select Case Root
            Case EnumRegKeyHandle.HKEY_CLASSES_ROOT
                reg = Registry.ClassesRoot.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_CURRENT_USER
                reg = Registry.CurrentUser.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_LOCAL_MACHINE
                reg = Registry.LocalMachine.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_USERS
                reg = Registry.Users.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_DATA
                reg = Registry.PerformanceData.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_TEXT
                '　指定無し
            Case EnumRegKeyHandle.HKEY_PERFORMANCE_NLSTEXT
                '　指定無し
            Case EnumRegKeyHandle.HKEY_CURRENT_CONFIG
                reg = Registry.CurrentConfig.CreateSubKey(KeyPath)
            Case EnumRegKeyHandle.HKEY_DYN_DATA
                reg = Registry.DynData.CreateSubKey(KeyPath)
        End Select
        reg.SetValue(ValueName, Value, ValueType)
        reg.Close()

        ' Err.Number still holds any error from the lines above, because On Error Resume Next only
        ' skips the failing statements.
        If Err.Number = 0 Then ret = 1
        SetKeyValue = ret

        On Error GoTo 0

    End Function


    'IniのかわりにRegistry使用
    '------------------------------------------'
    Public Sub fncSaveRegSetting(ByVal AppName As String, ByVal Key As String, ByVal ValueName As String, _
                                    ByVal Value As Object, _
                                    Optional ByVal key_root As EnumRegKeyHandle = DEFAULT_KEYHANDLE, _
                                    Optional ByVal key_name As String = "SOFTWARE\Wise PDS\")

        Try
            ' The default key_name ends in a backslash, so AppName "App" and Key "Window" give
            ' key_name followed by "App\Window". The integer result of SetKeyValue is discarded,
            ' so a failed write goes unreported.
            Dim Path As String = key_name & AppName & "\" & Key
            SetKeyValue(key_root, Path, ValueName, Value)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns DefaultValue only when nothing is stored. An existing empty string or zero is
    ''' returned as it is.
    ''' </summary>
    Public Function fncGetRegSetting(ByVal AppName As String, ByVal Key As String, ByVal ValueName As String, _
                                Optional ByVal DefaultValue As Object = "", _
                                Optional ByVal key_root As EnumRegKeyHandle = DEFAULT_KEYHANDLE, _
                                Optional ByVal key_name As String = "SOFTWARE\Wise PDS\") As Object

        Dim ReturnSetting As Object = Nothing

        Try
            Dim Path As String = key_name & AppName & "\" & Key
            ReturnSetting = GetKeyValue(key_root, Path, ValueName)
        Catch ex As Exception
        End Try

        If ReturnSetting Is Nothing Then
            Return DefaultValue
        End If
        Return ReturnSetting

    End Function
End Module
