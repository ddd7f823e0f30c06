' Holds the designer-side declarations of a Windows Forms form: its controls, the state fields the
' rest of the partial class shares, and constant codes for keys, page views and table names. The
' constructor builds the controls through InitializeComponent, and Dispose releases the components
' container before the base form cleans up. Since the fields are class-level, every part of this
' partial class reads and writes the same values.
Imports ADODB
Imports System.Runtime.InteropServices.Marshal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSenninRyakureki
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls' events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents btnPrevCopy As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents lblBirthday As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPost As System.Windows.Forms.Label
    Friend WithEvents cboPost As System.Windows.Forms.ComboBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblShokureki As System.Windows.Forms.Label
    Friend WithEvents dgvShokurekiData As System.Windows.Forms.DataGridView
    Friend WithEvents lblShobatsu As System.Windows.Forms.Label
    Friend WithEvents dgvShobatsuData As System.Windows.Forms.DataGridView
    Friend WithEvents pnlShomei As System.Windows.Forms.Panel
    Friend WithEvents lblSoiNashi As System.Windows.Forms.Label
    Friend WithEvents lblCheckDate As System.Windows.Forms.Label
    Friend WithEvents txtCheckDate As System.Windows.Forms.TextBox
    Friend WithEvents lblShomeisha As System.Windows.Forms.Label
    Friend WithEvents txtShomeisha As System.Windows.Forms.TextBox
    Friend WithEvents btnAddSennin As System.Windows.Forms.Button
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label

    Private CustID As Long

    ''' <summary>
    ''' The two column-code arrays pair with the two grids, each with its own maximum column count.
    ''' </summary>
    Private ShokuColCode() As Integer
    Private MaxShokuColNum As Integer
    Private ShoColCode() As Integer
    Private MaxShoColNum As Integer
    Private DgvWidth As Integer

    Private StartSheetPositionX As Integer
    Private StartSheetPositionY As Integer
    Private CurrentPoint As Point


    Private PressKey As Integer
    ''' <summary>
    ''' Distinct codes from 1 to 6, one per navigation key. A PressKey left at zero matches none of
    ''' them.
    ''' </summary>
    Const pKeyRight As Integer = &H1
    Const pKeyLeft As Integer = &H2
    Const pKeyUp As Integer = &H3
    Const pKeyDown As Integer = &H4
    Const pKeyTab As Integer = &H5
    Const pKeyShiftTab As Integer = &H6


    ''' <summary>
    ''' The page counters change together, so a new page count should be reflected in CurrentPage as
    ''' well.
    ''' </summary>
    Private CurrentPage As Integer
    Private ShokurekiPageRow As Integer
    Private ShobatsuPageRow As Integer
    Private CurrentMaxPage As Integer

    ''' <summary>
    ''' ViewTop is zero, so an Integer that was never assigned already equals ViewTop.
    ''' </summary>
    Const ViewTop As Integer = &H0
    Const ViewPrev As Integer = &H1
    Const ViewNext As Integer = &H2
    Const ViewLast As Integer = &H3

    Private SenninGijutsushaRec() As ShokuinDataRec
    Private SenninRyakurekiPageData() As SenninRyakurekiPageDataRec
    Private DefaultShokurekiRec As ShokurekiDataRec
    Private DefaultShobatsuRec As ShobatsuDataRec

    ''' <summary>
    ''' All three flags start False until code sets them.
    ''' </summary>
    Private bLoad As Boolean
    Private bEdit As Boolean
    Private bShow As Boolean

    Private sOldDate As String
    Private sDlgTitle As String
    Private bPressTab As Boolean
    Private sTxtPrevClick As String

    ''' <summary>
    ''' The three table names share the t12_SENNINRYAKUREKI_ prefix.
    ''' </summary>
    Const tblName_SENNINRYAKUREKI_MAIN As String = "t12_SENNINRYAKUREKI_MAIN"

    Const tblName_SENNINRYAKUREKI_SHOKUREKI As String = "t12_SENNINRYAKUREKI_SHOKUREKI"

    Const tblName_SENNINRYAKUREKI_SHOBATSU As String = "t12_SENNINRYAKUREKI_SHOBATSU"

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the components
        ' throws. When disposing is False, only the base Dispose runs.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
