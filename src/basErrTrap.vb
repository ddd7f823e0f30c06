' Error numbers the program compares against, plus Error_Trap, a shared handler that reports
' whatever error is pending in the Err object. Error_Trap reads Err itself, so it must be called
' before Err is cleared or replaced by another error. It shows the message, clears Err and
' restores the default cursor.
Option Strict Off
Option Explicit On

Module basErrTrap
    Public Const errNothing As Short = 0 '発生しなかった

    '一般エラー
    Public Const errBadFileNameOrNumber As Short = 52
    Public Const errFileNotFound As Short = 53
    Public Const errBadFileMode As Short = 54
    Public Const errFileAlreadyOpen As Short = 55
    Public Const errDeviceIO As Short = 57
    Public Const errFileAlreadyExists As Short = 58
    Public Const errDiskFull As Short = 61
    Public Const errInputPastEndOfFile As Short = 62
    Public Const errBadFileName As Short = 64
    Public Const errTooManyFiles As Short = 67
    Public Const errDeviceUnavailable As Short = 68
    Public Const errDiskNotReady As Short = 71
    Public Const errRenameAcrossDisks As Short = 74
    Public Const errPathFileAccessError As Short = 75
    Public Const errPathDoesNotExist As Short = 76
    Public Const errBadFileFormat As Short = 321

    'Jetエラー
    Public Const errJetFileNotFound As Short = 3024
    Public Const errJetObjNotExistInCollection As Short = 3265
    Public Const errJetTableOrQueryNotFound As Short = 3078
    Public Const errJetIndexAlradyExist As Short = 3284

    '独自エラー
    Public Const errDlgCancelClicked As Short = 32512 + 243
    ''' <summary>
    ''' Err.Number is read only once; a value of zero means no error is pending.
    ''' </summary>
    Public Sub Error_Trap()
        Dim strErrDescription As String
        Dim lngErrNumber As Integer
        lngErrNumber = Err.Number
        Select Case lngErrNumber
            Case errNothing
                ' With no pending error the sub returns before the cursor reset at the end, so the
                ' cursor is left as it was.
                Exit Sub
            Case Else
                strErrDescription = Err.Description
                MsgBox(strErrDescription & " (#" & lngErrNumber & ")", MsgBoxStyle.Exclamation, Err.Source)
                ' Err is cleared after reporting, so a second call reports nothing until a new
                ' error is raised.
                Err.Clear()
        End Select
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
End Module
