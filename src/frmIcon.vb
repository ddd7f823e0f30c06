''' <summary>
''' This window holds the icon sets; callers read its public image lists by key name.
''' </summary>
Friend Class frmIcon

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

End Class
