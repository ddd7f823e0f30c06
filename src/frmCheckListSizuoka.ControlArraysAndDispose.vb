' Holds a checklist form's checkbox arrays and string buffers, builds its designer controls on
' construction, and frees the component container before the base form on disposal.
Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    '申請区分のチェックボックスのコントロール配列
    Private chkShinseiKubun(9) As CheckBox
    '許可業種のチェックボックスのコントロール配列
    Private chkKyokaGyoshu(58) As CheckBox

    ''' <summary>
    ''' The bound is the upper index, so 16 - 1 gives 16 elements, 0 through 15.
    ''' </summary>
    Private tFld_Kikan_Gyosyu(16 - 1) As String
    Private tFld_Kikan_Date(16 - 1) As String
    Private tFld_KikanSUM_Year(4 - 1) As String
    Private tFld_KikanSUM_Month(4 - 1) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
