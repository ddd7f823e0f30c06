' Holds part of a Windows Forms form class. It disposes the form's component container, declares a
' data grid and a date label, and keeps form-wide state. That state covers the column-to-code
' mapping, the input mode, sort keys and directions, the last cursor key, load and edit flags, and
' pre-edit period and amount values. String constants spell out field names such as ReviewDate and
' Daikin.
Option Strict Off
Option Explicit On


Imports ADODB
Imports System.Runtime.InteropServices.Marshal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class Dispose still runs if disposing the
        ' container throws.
        Try
            ' The container is released only on an explicit dispose call, and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvKojiIchiranData As System.Windows.Forms.DataGridView
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label

    Dim CustID As Long
    Dim PrefCode As Long

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is sized with ReDim.
    ''' </summary>
    Dim ColCode() As Integer    '列とコードの対応 [列](値:コード)
    Dim MaxColNum As Integer    'シート列合計数
    Dim InputMode As Integer    '入力モード(1:所管大臣入力, 2:準拠法入力)
    Dim DgvWidth As Integer     'データグリッドビュー幅

    '行入替用
    Dim SortKeys(3) As Integer
    ''' <summary>
    ''' In VB a bound of 3 gives four elements, indexes 0 to 3, for both sort arrays.
    ''' </summary>
    Dim SortDirections(3) As System.Windows.Forms.SortOrder
    Dim MaxPnlSheetHeight As Integer = 0    '施工一覧表データのオートサイズ用

    'カーソルキー　キープ
    Dim CurrentPoint As Point
    Dim PressKey As Integer
    ''' <summary>
    ''' The key codes run from 1 to 6, so a PressKey left at its default 0 matches none of them.
    ''' </summary>
    Const pKeyRight As Integer = 1
    Const pKeyLeft As Integer = 2
    Const pKeyUp As Integer = 3
    Const pKeyDown As Integer = 4
    Const pKeyTab As Integer = 5
    Const pKeyShiftTab As Integer = 6

    '変更点がある場合に使用する
    Dim bLoad As Boolean
    Dim bEdit As Boolean
    Dim sOldDate As String      '変更前の工期(最短最長)
    Dim dOldPrice As Decimal    '前期繰越と合計が一致している額

    Dim bMinister As Boolean
    Dim sDlgTitle As String

    Dim bPressTab As Boolean

    '金額セルの編集状態
    Dim bEditPrice As Boolean
    Dim sTxtPrevClick As String

    Dim bDrag As Boolean

    Dim iClickedRow As Integer
    Dim iClickedColumn As Integer
    Dim bUsedF4 As Boolean

    Const tFld_ReviewDate As String = "ReviewDate"
    Const tFld_InputMode As String = "InputMode"
    Const tFld_SyuruiNo As String = "SyuruiNo"
    Const tFld_Tyumon As String = "Tyumon"
    Const tFld_KojiName As String = "KojiName"
    Const tFld_Daikin As String = "Daikin"
    Const tFld_DaikinK As String = "DaikinK"
    Const tFld_ZenZenkiDaikin As String = "ZenZenkiDaikin"
    Const tFld_ZenZenkiDaikinK As String = "ZenZenkiDaikinK"
    Const tFld_ZenkiDaikin As String = "ZenkiDaikin"
    Const tFld_ZenkiDaikinK As String = "ZenkiDaikinK"
    Const tFld_OldPeriodDaikin As String = "OldPeriodDaikin"
    Const tFld_OldPeriodDaikinK As String = "OldPeriodDaikinK"
    Const tFld_TokiDaikin As String = "TokiDaikin"
    Const tFld_TokiDaikinK As String = "TokiDaikinK"
    Const tFld_MiKeijoDaikin As String = "MiKeijoDaikin"
    Const tFld_MiKeijoDaikinK As String = "MiKeijoDaikinK"

    ''' <summary>
    ''' The constructor does nothing beyond calling InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
