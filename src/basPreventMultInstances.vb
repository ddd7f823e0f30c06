' Detects whether another copy of this program is already running by matching processes against
' the current process name. DeterrentApp only reports the result, while ActivePrevInstance brings
' the other copy's main window forward.
Option Strict Off
Option Explicit On
Module basPreventMultInstances
    '複数起動を防止する

    Private Const SW_NORMAL As Integer = 1

    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer

    Public Function DeterrentApp() As Integer
        Dim AppName As String

        On Error Resume Next

        AppName = System.Diagnostics.Process.GetCurrentProcess().ProcessName
        ' The list includes this process, so more than one match means another instance is
        ' running. The function returns -1 in that case and 0 when there is none or an error
        ' occurs.
        If System.Diagnostics.Process.GetProcessesByName(AppName).Length > 1 Then
            DeterrentApp = -1
            Exit Function
        End If
        DeterrentApp = 0
    End Function

    Public Function ActivePrevInstance() As Boolean
        Dim objCProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
        Dim objProcess() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(objCProcess.ProcessName)
        Dim objOtherProcess As System.Diagnostics.Process
        Dim intId As Integer = objCProcess.Id

        ' Only the first process with a different Id is restored and focused. True reports that
        ' one was found; False means this is the only copy.
        For Each objOtherProcess In objProcess
            If objOtherProcess.Id <> intId Then
                ShowWindow(objOtherProcess.MainWindowHandle.ToInt32, SW_NORMAL)
                SetForegroundWindow(objOtherProcess.MainWindowHandle.ToInt32)
                Return True
            End If
        Next

        Return False
    End Function


End Module
