Public Class frmKanriJukoMeiboKoshin

    ' 処理結果
    Private Result As Integer = 2

    Public Sub New()
        Call InitializeComponent()
        Dim bmp As New Bitmap(32 * 9, 32)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.DrawIcon(SystemIcons.Exclamation, 0, 0)
        g.Dispose()
        Me.PictureBox1.Image = bmp
    End Sub


    ' 結果
    Public ReadOnly Property GetFormResult() As Integer
        Get
            ' 0 means replace, 1 means do not replace, 2 means check later. Closing from the title
            ' bar leaves the default 2, the same value as check later.
            GetFormResult = Me.Result
        End Get
    End Property

    ' [置き換える]ボタンクリック
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Me.Result = 0
        Me.Close()
    End Sub

    ' [置き換えない]ボタンクリック
    Private Sub btnNotUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotUpdate.Click
        Me.Result = 1
        Me.Close()
    End Sub

    ' [後で確認]ボタンクリック
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.Result = 2
        Me.Close()
    End Sub

End Class
