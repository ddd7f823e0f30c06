''' <summary>
''' A form type with no members or handlers of its own.
''' </summary>
Public Class frmWait

End Class
