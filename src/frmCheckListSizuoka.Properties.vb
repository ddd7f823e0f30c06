' Three write-only properties let callers pass Long values into the form, each stored unchanged in
' the member CustID, ViewMode or PrefCode.
Imports Microsoft.Office.Interop
Imports ADODB

Partial Public Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no getter, callers can set these values but cannot read them back.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal lngCustID As Long)
            CustID = lngCustID
        End Set
    End Property
    Public WriteOnly Property SetViewMode() As Long
        Set(ByVal lngViewMode As Long)
            ViewMode = lngViewMode
        End Set
    End Property

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal lngPref As Long)
            PrefCode = lngPref
        End Set
    End Property

End Class
