Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblYane1 As System.Windows.Forms.Label
    Friend WithEvents chkIshi1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblIshi1 As System.Windows.Forms.Label
    Friend WithEvents chkTobiDoko1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTobiDoko1 As System.Windows.Forms.Label
    Friend WithEvents chkSakan1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakan1 As System.Windows.Forms.Label
    Friend WithEvents chkDaiku1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDaiku1 As System.Windows.Forms.Label
    Friend WithEvents chkKenchiku1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKenchiku1 As System.Windows.Forms.Label
    Friend WithEvents chkDoboku1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoboku1 As System.Windows.Forms.Label
    Friend WithEvents lblSenninGyoshu1 As System.Windows.Forms.Label

    Friend WithEvents lblSenninName2 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSenninGyoshu2 As System.Windows.Forms.Panel

    Friend WithEvents chkSeiso2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSeiso2 As System.Windows.Forms.Label
    Friend WithEvents chkShobo2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShobo2 As System.Windows.Forms.Label
    Friend WithEvents chkSuido2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSuido2 As System.Windows.Forms.Label
    Friend WithEvents chkTategu2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTategu2 As System.Windows.Forms.Label
    Friend WithEvents chkSakusei2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakusei2 As System.Windows.Forms.Label
    Friend WithEvents chkZoen2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblZoen2 As System.Windows.Forms.Label
    Friend WithEvents chkDenkiTsushin2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenkiTsushin2 As System.Windows.Forms.Label
    Friend WithEvents chkNetsuZetsuen2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetsuZetsuen2 As System.Windows.Forms.Label
    Friend WithEvents chkKikaiKigu2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKikaiKigu2 As System.Windows.Forms.Label
    Friend WithEvents chkNaiso2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNaiso2 As System.Windows.Forms.Label
End Class
