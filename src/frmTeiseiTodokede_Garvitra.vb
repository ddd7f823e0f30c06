' Declares part of a Windows Forms class. It holds the form's disposal logic, private fields for
' its state, key and page-movement codes, and constants naming two tables and their columns. The
' constructor builds the designer-created controls through InitializeComponent.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmTeiseiTodokede_Garvitra
  Inherits System.Windows.Forms.Form

  'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The Finally block makes MyBase.Dispose run even if disposing the component container throws.
    Try
      ' The container is released only on an explicit dispose (disposing True), and only when it
      ' was actually created.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows フォーム デザイナで必要です。
  Private components As System.ComponentModel.IContainer

  Private CustID As Long
  Private bLoad As Boolean
  Private bEdit As Boolean
  Private bShow As Boolean
  Private sDlgTitle As String
  Private DgvWidth As Integer
  ''' <summary>
  ''' This is the only field given an explicit start value; it begins at 0.
  ''' </summary>
  Private MaxPnlSheetHeight As Integer = 0
  Private CurrentPoint As Point
  Private sOldDate As String
  Private PrefCode As Long
  ''' <summary>
  ''' Declared without bounds, so it is Nothing until it is sized with ReDim.
  ''' </summary>
  Private ColCode() As Integer
  Private MaxColNum As Integer
  Private bPressTab As Boolean
  Private PressKey As Integer
  ''' <summary>
  ''' The codes 1 through 7, one per navigation key, must stay distinct from one another to be told
  ''' apart.
  ''' </summary>
  Private Const pKeyRight As Integer = 1
  Private Const pKeyLeft As Integer = 2
  Private Const pKeyUp As Integer = 3
  Private Const pKeyDown As Integer = 4
  Private Const pKeyTab As Integer = 5
  Private Const pKeyShiftTab As Integer = 6
  Private Const pKeyEnter As Integer = 7
  Private CurrentPage As Integer
  Private Const TodokedeJikoPageRow As Integer = 1
  Private CurrentMaxPage As Integer
  ''' <summary>
  ''' Page-movement codes 0 to 3 stand for top, previous, next and last.
  ''' </summary>
  Private Const ViewTop As Integer = 0
  Private Const ViewPrev As Integer = 1
  Private Const ViewNext As Integer = 2
  Private Const ViewLast As Integer = 3
  Private Const DefMaxPage As Integer = 9999
  ''' <summary>
  ''' An upper bound of 3 gives four elements, indexes 0 through 3, while the sub table's columns
  ''' run SubmitCheck1 to SubmitCheck3.
  ''' </summary>
  Private chkSubmitCheck(3) As System.Windows.Forms.CheckBox
  Private lblSubmitCheck(3) As System.Windows.Forms.Label
  ''' <summary>
  ''' Nothing until it is sized; check for that before indexing it.
  ''' </summary>
  Private TeiseiTodokedePageData() As TeiseiTodokedePageDataRec

#Region "メンバ定数"
  '-- t99_TEISEI_TODOKE_MAIN --
  Private Const tblName_t99_TEISEI_TODOKE_MAIN As String = "t99_TEISEI_TODOKE_MAIN"
  Private Const tFld_SubmitDate As String = "SubmitDate"
  '-- t99_TEISEI_TODOKE_SUB --
  Private Const tblName_t99_TEISEI_TODOKE_SUB As String = "t99_TEISEI_TODOKE_SUB"
  Private Const tFld_SubmitCheck1 As String = "SubmitCheck1"
  Private Const tFld_SubmitCheck2 As String = "SubmitCheck2"
  Private Const tFld_SubmitCheck3 As String = "SubmitCheck3"
  Private Const tFld_ReceptionDate As String = "ReceptionDate"
  ''' <summary>
  ''' Each numbered column family runs from 0 to 4, five columns each.
  ''' </summary>
  Private Const tFld_TodokedeJiko0 As String = "TodokedeJiko0"
  Private Const tFld_TodokedeJiko1 As String = "TodokedeJiko1"
  Private Const tFld_TodokedeJiko2 As String = "TodokedeJiko2"
  Private Const tFld_TodokedeJiko3 As String = "TodokedeJiko3"
  Private Const tFld_TodokedeJiko4 As String = "TodokedeJiko4"
  Private Const tFld_Yoshiki0 As String = "Yoshiki0"
  Private Const tFld_Yoshiki1 As String = "Yoshiki1"
  Private Const tFld_Yoshiki2 As String = "Yoshiki2"
  Private Const tFld_Yoshiki3 As String = "Yoshiki3"
  Private Const tFld_Yoshiki4 As String = "Yoshiki4"
  Private Const tFld_TeiseiNaiyo0 As String = "TeiseiNaiyo0"
  Private Const tFld_TeiseiNaiyo1 As String = "TeiseiNaiyo1"
  Private Const tFld_TeiseiNaiyo2 As String = "TeiseiNaiyo2"
  Private Const tFld_TeiseiNaiyo3 As String = "TeiseiNaiyo3"
  Private Const tFld_TeiseiNaiyo4 As String = "TeiseiNaiyo4"
  Private Const tFld_UsualAccountStart As String = "UsualAccountStart"
  Private Const tFld_UsualAccountEnd As String = "UsualAccountEnd"
  Private Const tFld_UsualAddr As String = "UsualAddr"
  Private Const tFld_UsualCorpName As String = "UsualCorpName"
  Private Const tFld_UsualApfName As String = "UsualApfName"
  Private Const tFld_UsualPost As String = "UsualPost"
  Private Const tFld_UsualPmtCheck0 As String = "UsualPmtCheck0"
  Private Const tFld_UsualPmtCheck1 As String = "UsualPmtCheck1"
  Private Const tFld_UsualPmtYear As String = "UsualPmtYear"
  Private Const tFld_UsualPmtNo As String = "UsualPmtNo"
  Private Const tFld_Naiyo As String = "Naiyo"
#End Region

  ''' <summary>
  ''' InitializeComponent must run first so that the designer controls exist before anything else
  ''' touches them.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

End Class
