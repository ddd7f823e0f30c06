' Translates navigation keys in a KeyDown handler into synthetic Tab or Shift+Tab keystrokes, so
' Enter and arrow keys move focus between controls the way Tab does. Each routine marks the
' original key as handled and calls DoEvents so the injected keys are processed before the handler
' returns. Any exception is swallowed, leaving the key unchanged.
Option Strict Off
Option Explicit On
Module basKeyBoardEvents
    ' キーイベント定数
    Private Const VK_SHIFT As Integer = &H10 'SHIFTキー
    Private Const VK_TAB As Integer = &H9 'TABキー
    Private Const VK_END As Integer = &H23 'ENDキー
    Private Const KEYEVENTF_KEYDOWN As Integer = &H0 'キーを押す
    Private Const KEYEVENTF_KEYUP As Integer = &H2 '離す

    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, _
    ByVal bScan As Byte, ByVal dwFlags As Integer, _
    ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' With bUpDown True, Enter and Down move forward and Up moves back. With False, Enter and
    ''' Right move forward and Left moves back. Any key pressed with Shift held is left alone, so
    ''' Shift+Enter and Shift+arrow keep their normal behaviour.
    ''' </summary>
    Public Sub ControlKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal bUpDown As Boolean = True)

        Try

            If bUpDown Then
                If ((e.KeyCode = Windows.Forms.Keys.Enter) Or (e.KeyCode = Windows.Forms.Keys.Down)) And (e.Shift = False) Then
                    'ENTERキーおよび下矢印キーかつSHIFTキーが押されていない場合
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYUP, 0)
                    e.Handled = True
                    System.Windows.Forms.Application.DoEvents()
                ElseIf ((e.KeyCode = Windows.Forms.Keys.Up) And (e.Shift = False)) Then
                    '上矢印キーかつSHIFTキーが押されていない場合
                    keybd_event(VK_SHIFT, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYUP, 0)
                    keybd_event(VK_SHIFT, 0, KEYEVENTF_KEYUP, 0)
                    e.Handled = True
                    System.Windows.Forms.Application.DoEvents()
                End If
            Else
                If ((e.KeyCode = Windows.Forms.Keys.Enter) Or (e.KeyCode = Windows.Forms.Keys.Right)) And (e.Shift = False) Then
                    'ENTERキーおよび右矢印キーかつSHIFTキーが押されていない場合
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYUP, 0)
                    e.Handled = True
                    System.Windows.Forms.Application.DoEvents()
                ElseIf ((e.KeyCode = Windows.Forms.Keys.Left) And (e.Shift = False)) Then
                    '左矢印キーかつSHIFTキーが押されていない場合
                    keybd_event(VK_SHIFT, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYDOWN, 0)
                    keybd_event(VK_TAB, 0, KEYEVENTF_KEYUP, 0)
                    keybd_event(VK_SHIFT, 0, KEYEVENTF_KEYUP, 0)
                    e.Handled = True
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Enter-only variant; arrow keys keep their normal behaviour here.
    ''' </summary>
    Public Sub EnterKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        Try

            'ENTERキーかつSHIFTキーが押されていない場合
            If ((e.KeyCode = Windows.Forms.Keys.Enter) And (e.Shift = False)) Then
                keybd_event(VK_TAB, 0, KEYEVENTF_KEYDOWN, 0)
                keybd_event(VK_TAB, 0, KEYEVENTF_KEYUP, 0)
                e.Handled = True
                Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
        End Try

    End Sub

End Module
