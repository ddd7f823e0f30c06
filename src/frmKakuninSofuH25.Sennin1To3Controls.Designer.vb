Partial Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSenninBirthday1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninBirthday1 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenninName1 As System.Windows.Forms.Label
    Friend WithEvents lblSennin1 As System.Windows.Forms.Label
    Friend WithEvents pnlSennin2 As System.Windows.Forms.Panel
    Friend WithEvents chkSenninKeiken2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken2_0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninKeiken2 As System.Windows.Forms.Label
    Friend WithEvents txtSenninHokenOr2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninHokenOr2 As System.Windows.Forms.Label
    Friend WithEvents chkSenninHoken2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSenninJuminhyoOr2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninJuminhyoOr2 As System.Windows.Forms.Label
    Friend WithEvents chkSenninJuminhyo2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninJokin2 As System.Windows.Forms.Label
    Friend WithEvents lblSenninSei2 As System.Windows.Forms.Label
    Friend WithEvents txtSenninBirthday2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninBirthday2 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenninName2 As System.Windows.Forms.Label
    Friend WithEvents lblSennin2 As System.Windows.Forms.Label
    Friend WithEvents pnlSennin3 As System.Windows.Forms.Panel
    Friend WithEvents chkSenninKeiken3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken3_0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninKeiken3 As System.Windows.Forms.Label
    Friend WithEvents txtSenninHokenOr3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninHokenOr3 As System.Windows.Forms.Label
    Friend WithEvents chkSenninHoken3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSenninJuminhyoOr3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninJuminhyoOr3 As System.Windows.Forms.Label
    Friend WithEvents chkSenninJuminhyo3 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninJokin3 As System.Windows.Forms.Label
    Friend WithEvents lblSenninSei3 As System.Windows.Forms.Label
    Friend WithEvents txtSenninBirthday3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninBirthday3 As System.Windows.Forms.Label
End Class
