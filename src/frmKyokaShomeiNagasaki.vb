' Partial Windows Forms class declaring a text box, two labels and a combo box, a customer ID,
' state fields, and column-name constants for the t99_KYOKA_KAKUNINSHOMEI_MAIN table; the
' constructor builds the controls through InitializeComponent and Dispose releases the component
' container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents txtDoboku As System.Windows.Forms.TextBox
    Friend WithEvents lblDoboku As System.Windows.Forms.Label
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    Private CustID As Long  '顧客ID

    '変数
    Private bLoad As Boolean    'フォーム動作用のロード制御フラグ
    Private bEdit As Boolean
    Private sDlgTitle As String

    Private sOldDate As String

    'テーブル名定数
    Private Const tblName_KYOKA_KAKUNINSHOMEI_MAIN As String = "t99_KYOKA_KAKUNINSHOMEI_MAIN"

    '-------------------------------------
    'DB項目名：KYOKA_KAKUNINSHOMEI_MAIN
    '-------------------------------------
    Private Const tFld_SubmitDate As String = "SubmitDate"
    ''' <summary>
    ''' Column names are kept as constants so field lookups on the table use one spelling.
    ''' </summary>
    Private Const tFld_PmtDate As String = "PmtDate"
    Private Const tFld_KyokaGyoshu_Han As String = "KyokaGyoshu_Han"
    Private Const tFld_KyokaGyoshu_Toku As String = "KyokaGyoshu_Toku"

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' The components container is disposed only during explicit disposal and only when it
            ' was assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
