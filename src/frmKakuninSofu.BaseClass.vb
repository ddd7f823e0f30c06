Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

End Class
