Option Explicit On

Imports cymefen.ClsSubClass
Imports cymefen.ClsCommon.CommonLogic
Imports cymefen.ClsCommon.CommonConst
Imports cymefen.ClsCommon.CommonDataCtrl

Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only, so callers must set the customer id before the form needs CustID. The form
    ''' cannot hand the value back through this property.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property
    ''' <summary>
    ''' Copies the sales grid's column codes into a new UriageColCode array, replacing any earlier
    ''' codes. The array is fresh, so later changes to iColCode do not reach the form.
    ''' </summary>
    Public Sub GetUriageColCode(ByVal iColCode() As Integer,
                                ByVal count As Integer)
        Try
            ' This is set before copying. If iColCode holds fewer than count items, the copy stops
            ' there with no error shown, and the unfilled slots keep 0.
            UriageMaxColNum = count
            ' VB's ReDim takes an upper bound, so count = 5 gives six slots (0 to 5). The loop
            ' fills 0 to 4, and slot 5 stays 0. Count 0 still gives one slot and copies nothing.
            ReDim UriageColCode(UriageMaxColNum)

            Dim i As Integer
            For i = 0 To UriageMaxColNum - 1
                UriageColCode(i) = iColCode(i)
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same rules as GetUriageColCode, for row codes. UriageRowCode gets count + 1 slots with the
    ''' last left 0, and a short iRowCode ends the copy quietly.
    ''' </summary>
    Public Sub GetUriageRowCode(ByVal iRowCode() As Integer,
                                ByVal count As Integer)
        Try

            UriageMaxRowNum = count
            ReDim UriageRowCode(UriageMaxRowNum)

            Dim i As Integer
            For i = 0 To UriageMaxRowNum - 1
                UriageRowCode(i) = iRowCode(i)
            Next

        Catch ex As Exception

        End Try
    End Sub


End Class
