' Part of a Windows Forms dialog class, holding the designer's disposal code, four designer
' controls and the form-level state. That state covers a customer ID and prefecture code, load,
' edit and show flags, the current point and key-press tracking, and two structures: one for the
' main office's out-of-table fields and one for each row of the office table.
Imports System.Math

Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKakuninSofuH26
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form's Dispose runs even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing is True), not from
            ' the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnMast As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "グローバル変数"

    '加入者ID
    Private CustID As Long
    '都道府県コード
    Private PrefCode As Long

    Private ColCode() As Integer
    Private MaxColNum As Integer

    'ロードフラグ
    Private bLoad As Boolean

    '変更箇所
    Private bEdit As Boolean

    '表示
    Private bShow As Boolean

    Private sOldDate As String

    Private sDlgTitle As String

    ''Tab処理
    Private bPressTab As Boolean

    'カレント座標をキープ
    Private CurrentPoint As Point

    'TABKEYの処理
    Private PressKey As Integer
    ''' <summary>
    ''' Distinct codes 1 to 6 tell the right, left, up, down, Tab and Shift+Tab presses apart; they
    ''' sit alongside PressKey.
    ''' </summary>
    Const pKeyRight = 1
    Const pKeyLeft = 2
    Const pKeyUp = 3
    Const pKeyDown = 4
    Const pKeyTab = 5
    Const pKeyShiftTab = 6

    '主たる営業所（表外部分）
    Private Structure MainEigyoshoDataRec
        ''' <summary>
        ''' Date fields left unset hold Date.MinValue, so an empty record cannot be told apart from
        ''' that date.
        ''' </summary>
        Dim dSubmitDate As Date
        Dim dAccepteDate As Date
        Dim sMinCode As Integer     'cboMinCode の SelectedIndex
        Dim iPmtCheck0 As Integer
        Dim iPmtCheck1 As Integer
        Dim sPmtYear As String
        Dim sPmtNo As String
        Dim ShuCheck0 As Integer
        Dim ShuCheck1 As Integer
    End Structure

    '営業所一覧（表部分）の1行
    Private Structure SubEigyoshoDataRec
        Dim print As Integer
        Dim sOfficeName As String
        Dim Kanrisekininsya As Integer
        Dim Rei3shiyounin As Integer
        Dim Sennin As Integer
        Dim Eigyousyo As Integer
        Dim HokenKanyu As Integer
    End Structure

    Private MainEigyoshoRec As MainEigyoshoDataRec
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until a ReDim gives it elements.
    ''' </summary>
    Private SubEigyoshoRec() As SubEigyoshoDataRec

    Private EigyoshoNum As Integer

#End Region

#Region "定数宣言"
    Const tblName_KAKUNINSOFULIGHT_MAIN As String = "tKAN_KAKUNINSOFULIGHT_MAIN"                '点検結果表ライト用テーブル
    Const tblName_KAKUNINSOFULIGHT_SUB As String = "tKAN_KAKUNINSOFULIGHT_SUB"                '点検結果表ライト用テーブル

    'めやす一覧表区分
    'めやす一覧表年月
    'チェック対象
    '印刷

#End Region

End Class
