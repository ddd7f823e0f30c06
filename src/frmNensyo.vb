' Holds the per-instance state of frmNensyo: customer, prefecture and paper-type codes, column
' layout and sheet positioning values, load/edit/show flags, and the last navigation key pressed.
' String constants gather the names of two tables, t12_NENSYO_MAIN and t12_NENSYO_SUB, and their
' fields in one place. The constructor builds the designer controls, and Dispose releases the
' component container before the base form.
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNensyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tlbBtnDeleteRow As System.Windows.Forms.ToolStripButton

#Region "Declare Variables ***************"
#Region "Class Public Variables"
    Dim CustID As Long
    Dim PrefCode As Long
    Dim PaperType As Long
    Dim ColCode() As Integer
    Dim MaxColNum As Integer
    Dim DgvWidth As Integer
    ''' <summary>
    ''' Only this field starts with an explicit 0; the other Integer fields take the default, which
    ''' is also 0.
    ''' </summary>
    Dim MaxPnlSheetHeight As Integer = 0
    Dim StartSheetPositionX As Integer
    Dim StartSheetPositionY As Integer
    Dim bLoad As Boolean
    Dim bEdit As Boolean
    Dim bShow As Boolean
    Dim sDlgTitle As String
    Dim bPressTab As Boolean
    Dim bCboUpDown As Boolean
    Dim PressKey As Integer   '最終に押したキー情報を退避用
    ''' <summary>
    ''' PressKey holds one of these six distinct codes, so a comparison tells which of the arrow
    ''' keys, Tab or Shift+Tab was pressed last.
    ''' </summary>
    Private Const pKeyRight As Integer = 1
    Private Const pKeyLeft As Integer = 2
    Private Const pKeyUp As Integer = 3
    Private Const pKeyDown As Integer = 4
    Private Const pKeyTab As Integer = 5
    Private Const pKeyShiftTab As Integer = 6
    Dim CurrentPoint As Point
    Dim sOldDate As String
#End Region
#End Region

#Region "Public Const ***************"
    Private Const tblName_NENSYO_MAIN As String = "t12_NENSYO_MAIN"
    Private Const tblName_NENSYO_SUB As String = "t12_NENSYO_SUB"
    '申請書類提出日 (t12_NENSYO_MAIN)日付用
    Private Const tFld_SubmitDate As String = "SubmitDate"
    '印刷 (t12_NENSYO_SUB)
    Private Const tFld_Print As String = "Print"
    Private Const tFld_Name As String = "Name"
    '所在地 (t12_NENSYO_SUB)
    Private Const tFld_Address As String = "Address"
    Private Const tFld_Seiyaku As String = "Seiyaku"
    Private Const tFld_Jyokin As String = "Jyokin"
    Private Const tFld_Eigyosyo As String = "Eigyosyo"

    ' ADD 2013/05/01 BEGIN
    Private Const tFld_PaperType As String = "PaperType"
    Private Const tFld_YakuType As String = "YakuType"
    Private Const tFld_YakuSeiyaku As String = "YakuSeiyaku"
    Private Const tFld_YakuAddr As String = "YakuAddr"
    ' ADD 2013/05/01 END

    Private Const tFld_YakuName As String = "YakuName"
    Private Const tFld_ShinType As String = "ShinType"
#End Region

    ''' <summary>
    ''' InitializeComponent runs first so that controls such as tlbBtnDeleteRow exist before any
    ''' other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on a finalizer run, when managed members must not be touched, and
            ' components stays Nothing if no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
