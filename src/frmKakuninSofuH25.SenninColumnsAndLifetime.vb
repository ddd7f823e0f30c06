' Keeps five parallel five-entry field-name arrays for the Sennin columns, and disposes the
' designer components before the base form.
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim tFld_SenninName() As String = {"SenninName0", "SenninName1", "SenninName2", "SenninName3", "SenninName4"}
    ''' <summary>
    ''' Index i picks the same row in each array, so all five arrays must stay the same length.
    ''' </summary>
    Dim tFld_SenninBirthday() As String = {"SenninBirthday0", "SenninBirthday1", "SenninBirthday2", "SenninBirthday3", "SenninBirthday4"}
    Dim tFld_SenninJuminhyo() As String = {"SenninJuminhyo0", "SenninJuminhyo1", "SenninJuminhyo2", "SenninJuminhyo3", "SenninJuminhyo4"}
    Dim tFld_SenninHoken() As String = {"SenninHoken0", "SenninHoken1", "SenninHoken2", "SenninHoken3", "SenninHoken4"}
    Dim tFld_SenninKeiken() As String = {"SenninKeiken0", "SenninKeiken1", "SenninKeiken2", "SenninKeiken3", "SenninKeiken4"}

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, only the base cleanup below runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
