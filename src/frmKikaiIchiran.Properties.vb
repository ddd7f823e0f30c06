' Gives callers two write-only properties that store a Long into the form's CustID and PrefCode;
' neither value can be read back through them.
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            PrefCode = Value
        End Set
    End Property

End Class
