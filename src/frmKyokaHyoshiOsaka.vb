' Declares the form's record state, its checkbox arrays and the names of one table and its
' columns, plus its disposal and construction. CustID holds the key of the record being handled,
' and bLoad and bEdit are flags for whether the initial load has happened and whether anything has
' changed. The column names come in three groups: nine application-kind names, then two runs of 29
' trade columns. One run ends in _Han and the other in _Toku, and both use the same trade stems in
' the same order.
Imports ADODB
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the component
        ' container throws, so the form's own handle is always released.
        Try
            ' The container is disposed only on an explicit Dispose, where disposing is True, and
            ' only if it was created. On the finalizer path, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

#Region "クラス変数"

    '処理対象を表すキー
    Private CustID As Int64 'CustomerID
    ''' <summary>
    ''' Both flags start as False, the Boolean default, until code sets them.
    ''' </summary>
    Private bLoad As Boolean '初期ロード済か
    Private bEdit As Boolean '変更されたか？

    Private sDlgTitle As String


    ''' <summary>
    ''' An upper bound of 9 gives ten slots, indices 0 to 9. Each slot stays Nothing until a
    ''' CheckBox is assigned, so reading a slot before that gives Nothing.
    ''' </summary>
    Dim chkShinseiKubun(9) As CheckBox
    ''' <summary>
    ''' An upper bound of 58 gives 59 slots, indices 0 to 58. Each slot is Nothing until it is
    ''' filled.
    ''' </summary>
    Dim chkKyokaGyoshu(58) As CheckBox

#End Region

#Region "定数宣言"

    ''' <summary>
    ''' This is the single table name; every column constant below names a field in it.
    ''' </summary>
    Private Const tblName_KYOKA_SHINSEI_HYOSHI As String = "t27_KYOKA_SHINSEI_HYOSHI"
    ''' <summary>
    ''' These are the nine application-kind columns: new, reissue, combined new, trade addition,
    ''' renewal, and their combinations.
    ''' </summary>
    Private Const tFld_Shinki As String = "Shinki"
    Private Const tFld_KyokaGaeShinki As String = "KyokaGaeShinki"
    Private Const tFld_HanTokuShinki As String = "HanTokuShinki"
    Private Const tFld_GyoshuTsuika As String = "GyoshuTsuika"
    Private Const tFld_Koshin As String = "Koshin"
    Private Const tFld_HanToku_Gyoshu As String = "HanToku_Gyoshu"
    Private Const tFld_HanToku_Koshin As String = "HanToku_Koshin"
    Private Const tFld_Gyoshu_Koshin As String = "Gyoshu_Koshin"
    Private Const tFld_HanToku_Gyoshu_Koshin As String = "HanToku_Gyoshu_Koshin"

    ''' <summary>
    ''' The _Han run has 29 trade columns, one per trade stem.
    ''' </summary>
    Private Const tFld_Doboku_Han As String = "Doboku_Han"
    Private Const tFld_Kenchiku_Han As String = "Kenchiku_Han"
    Private Const tFld_Daiku_Han As String = "Daiku_Han"
    Private Const tFld_Sakan_Han As String = "Sakan_Han"
    Private Const tFld_TobiDoko_Han As String = "TobiDoko_Han"
    Private Const tFld_Ishi_Han As String = "Ishi_Han"
    Private Const tFld_Yane_Han As String = "Yane_Han"
    Private Const tFld_Denki_Han As String = "Denki_Han"
    Private Const tFld_Kan_Han As String = "Kan_Han"
    Private Const tFld_Tile_Han As String = "Tile_Han"
    Private Const tFld_KoKozobutsu_Han As String = "KoKozobutsu_Han"
    Private Const tFld_Tekkin_Han As String = "Tekkin_Han"
    Private Const tFld_Hoso_Han As String = "Hoso_Han"
    Private Const tFld_Shunsetsu_Han As String = "Shunsetsu_Han"
    Private Const tFld_Bankin_Han As String = "Bankin_Han"
    Private Const tFld_Glass_Han As String = "Glass_Han"
    Private Const tFld_Toso_Han As String = "Toso_Han"
    Private Const tFld_Bosui_Han As String = "Bosui_Han"
    Private Const tFld_Naiso_Han As String = "Naiso_Han"
    Private Const tFld_KikaiKigu_Han As String = "KikaiKigu_Han"
    Private Const tFld_NetsuZetsuen_Han As String = "NetsuZetsuen_Han"
    Private Const tFld_DenkiTsushin_Han As String = "DenkiTsushin_Han"
    Private Const tFld_Zoen_Han As String = "Zoen_Han"
    Private Const tFld_Sakusei_Han As String = "Sakusei_Han"
    Private Const tFld_Tategu_Han As String = "Tategu_Han"
    Private Const tFld_Suido_Han As String = "Suido_Han"
    Private Const tFld_Shobo_Han As String = "Shobo_Han"
    Private Const tFld_Seiso_Han As String = "Seiso_Han"
    Private Const tFld_Kaitai_Han As String = "Kaitai_Han"

    ''' <summary>
    ''' The _Toku run repeats the _Han stems in the same order, so the two runs can be paired by
    ''' position, for example Doboku_Han with Doboku_Toku.
    ''' </summary>
    Private Const tFld_Doboku_Toku As String = "Doboku_Toku"
    Private Const tFld_Kenchiku_Toku As String = "Kenchiku_Toku"
    Private Const tFld_Daiku_Toku As String = "Daiku_Toku"
    Private Const tFld_Sakan_Toku As String = "Sakan_Toku"
    Private Const tFld_TobiDoko_Toku As String = "TobiDoko_Toku"
    Private Const tFld_Ishi_Toku As String = "Ishi_Toku"
    Private Const tFld_Yane_Toku As String = "Yane_Toku"
    Private Const tFld_Denki_Toku As String = "Denki_Toku"
    Private Const tFld_Kan_Toku As String = "Kan_Toku"
    Private Const tFld_Tile_Toku As String = "Tile_Toku"
    Private Const tFld_KoKozobutsu_Toku As String = "KoKozobutsu_Toku"
    Private Const tFld_Tekkin_Toku As String = "Tekkin_Toku"
    Private Const tFld_Hoso_Toku As String = "Hoso_Toku"
    Private Const tFld_Shunsetsu_Toku As String = "Shunsetsu_Toku"
    Private Const tFld_Bankin_Toku As String = "Bankin_Toku"
    Private Const tFld_Glass_Toku As String = "Glass_Toku"
    Private Const tFld_Toso_Toku As String = "Toso_Toku"
    Private Const tFld_Bosui_Toku As String = "Bosui_Toku"
    Private Const tFld_Naiso_Toku As String = "Naiso_Toku"
    Private Const tFld_KikaiKigu_Toku As String = "KikaiKigu_Toku"
    Private Const tFld_NetsuZetsuen_Toku As String = "NetsuZetsuen_Toku"
    Private Const tFld_DenkiTsushin_Toku As String = "DenkiTsushin_Toku"
    Private Const tFld_Zoen_Toku As String = "Zoen_Toku"
    Private Const tFld_Sakusei_Toku As String = "Sakusei_Toku"
    Private Const tFld_Tategu_Toku As String = "Tategu_Toku"
    Private Const tFld_Suido_Toku As String = "Suido_Toku"
    Private Const tFld_Shobo_Toku As String = "Shobo_Toku"
    Private Const tFld_Seiso_Toku As String = "Seiso_Toku"
    Private Const tFld_Kaitai_Toku As String = "Kaitai_Toku"


#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer controls, so any code that touches the
    ''' form's controls must run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
