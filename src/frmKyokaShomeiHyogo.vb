' A partial Windows Forms class that declares the form's labels, date text box and button, along
' with load/edit flags, saved values and names of an OleDb table and its fields. The constructor
' builds the controls through InitializeComponent, and Dispose releases the component container
' before the base form.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions 'V1.4.5.1

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'V1.2.0
    'V1.2.0
    Friend WithEvents lblDoboku As System.Windows.Forms.Label
    Friend WithEvents lblKyokaGyoshu As System.Windows.Forms.Label
    Friend WithEvents lblCheckDate As System.Windows.Forms.Label
    Friend WithEvents txtCheckDate As System.Windows.Forms.TextBox
    Friend WithEvents btnMakeShomeiNegai As System.Windows.Forms.Button

    Private CustID As Long

    Private bLoad As Boolean            'ロード中フラグ
    Private bEdit As Boolean            '編集中フラグ
    Private sOldDate As String          '受付日の更新前情報

    Private sDlgTitle As String

    'V1.3.1
    'ファイルの出力判定用に保存元を残しておくことにした。
    Private sSavedShiyoMokuteki As String
    Private dSavedSubmitDate As DateTime

    ''' <summary>
    ''' Public, so the table name can be used outside this form.
    ''' </summary>
    Public Const tblName_KYOKA_KAKUNINSHOMEI_MAIN As String = "t99_KYOKA_KAKUNINSHOMEI_MAIN"

    ''' <summary>
    ''' Only these two field names are Public; the other field names are Private.
    ''' </summary>
    Public Const tFld_SubmitDate As String = "SubmitDate"
    Public Const tFld_ShiyoMokuteki As String = "ShiyoMokuteki"
    Private Const tFld_TeishutsuSaki As String = "TeishutsuSaki"
    Private Const tFld_Biko As String = "Biko"
    Private Const tFld_KyokaGyoshu As String = "KyokaGyoshu"
    Private Const tFld_CheckDate As String = "CheckDate"

    Private sTemp As String

    ''' <summary>
    ''' The WithEvents controls stay Nothing until InitializeComponent creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
