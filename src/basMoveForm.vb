''' <summary>
''' Places a form inside the working area of the screen it is on. MoveForm splits the spare space on
''' each axis by a ratio, and CenterForm uses a ratio of 2 on both axes. MoveWorkArea clamps an
''' explicit position and optional size so that the form stays inside the working area. Both
''' routines act only on forms in the Normal window state and ignore errors.
''' </summary>
Module basMoveForm
    'コントロールの移動単位
    Private Const STD_RATIO_X As Single = 2
    Private Const STD_RATIO_Y As Single = 2.8F

    '----------------------------------------------------------------------------------------------------------------
    Public Sub MoveForm(ByVal Target As System.Windows.Forms.Form, _
                        Optional ByVal psngRatioX As Single = STD_RATIO_X, _
                        Optional ByVal psngRatioY As Single = STD_RATIO_Y)

        Dim fl As Single
        Dim ft As Single
        Dim ww As Integer
        Dim wh As Integer
        Dim tx As Single
        Dim ty As Single

        On Error Resume Next

        If Target Is Nothing Then Exit Sub

        If TypeOf Target Is System.Windows.Forms.Form Then
            If Target.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ww = Screen.GetWorkingArea(Target).Width
                wh = Screen.GetWorkingArea(Target).Height

                ' Worked example: a 1920 by 1040 working area and an 800 by 600 form give tx 1120
                ' and fl 560, then ty 440 and ft Int(157.1) = 157. A zero ratio falls back to the
                ' default so that nothing is divided by zero.
                tx = ww - Target.Width
                If psngRatioX <> 0 Then
                    fl = Int(tx / psngRatioX)
                Else
                    fl = Int(tx / STD_RATIO_X)
                End If
                ' A ratio below 1 would push the form past the spare space, and a form larger than
                ' the area makes tx negative. The two clamps keep the left edge between 0 and tx.
                If fl > tx Then fl = tx
                If fl < 0 Then fl = 0
                ty = wh - Target.Height
                If psngRatioY <> 0 Then
                    ft = Int(ty / psngRatioY)
                Else
                    ft = Int(ty / STD_RATIO_Y)
                End If
                If ft > ty Then ft = ty
                If ft < 0 Then ft = 0
                Target.SetDesktopLocation(CInt(fl), CInt(ft))
            End If
        End If

        On Error GoTo 0

    End Sub

    Public Sub CenterForm(ByVal Target As System.Windows.Forms.Form)

        MoveForm(Target, 2, 2)

    End Sub

    '----------------------------------------------------------------------------------------------------------------
    Public Sub MoveWorkArea(ByVal Target As System.Windows.Forms.Form, _
                            ByVal l As Single, _
                            Optional ByVal t As Single = 0, _
                            Optional ByVal w As Single = 0, _
                            Optional ByVal h As Single = 0)

        Dim ww As Integer
        Dim wh As Integer

        On Error Resume Next

        If Target Is Nothing Then Exit Sub

        If TypeOf Target Is System.Windows.Forms.Form Then
            With Target
                If .WindowState = System.Windows.Forms.FormWindowState.Normal Then
                    ww = Screen.GetWorkingArea(Target).Width
                    wh = Screen.GetWorkingArea(Target).Height
                    ' The size is capped at the working area first. The position is then pulled
                    ' back so the right and bottom edges fit, using the new size when one is given
                    ' and the current size otherwise. Example: area width 1920, form width 800 and
                    ' l 1500 give l 1120.
                    If w > ww Then w = ww
                    If h > wh Then h = wh
                    If l > ww - If(w > 0, w, .Width) Then l = ww - If(w > 0, w, .Width)
                    If t > wh - If(h > 0, h, .Height) Then t = wh - If(h > 0, h, .Height)
                    ' Negative values, or a form bigger than the area, put the form at the
                    ' top-left corner.
                    If l < 0 Then l = 0
                    If t < 0 Then t = 0
                    ' The first true case wins, so any height passes both width and height; when
                    ' w is 0 the current width is kept.
                    Select Case True
                        Case h > 0
                            '幅・高さ指定
                            .SetDesktopBounds(CInt(l), CInt(t), If(w > 0, CInt(w), .Width), CInt(h))
                        Case w > 0
                            '幅指定
                            .SetDesktopBounds(CInt(l), CInt(t), CInt(w), .Height)
                        Case t > 0
                            '高さ以外指定
                            .SetDesktopBounds(CInt(l), CInt(t), .Width, .Height)
                        Case Else
                            '幅・高さ以外指定
                            .SetDesktopBounds(CInt(l), CInt(t), .Width, .Height)
                    End Select
                End If
            End With
        End If

        On Error GoTo 0

    End Sub

End Module
