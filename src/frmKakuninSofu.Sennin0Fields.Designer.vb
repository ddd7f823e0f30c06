Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboKeikanShiyonin As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenninName0 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName0 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSenninGyoshu0 As System.Windows.Forms.Panel
    Friend WithEvents chkSeiso0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSeiso0 As System.Windows.Forms.Label
    Friend WithEvents chkShobo0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShobo0 As System.Windows.Forms.Label
    Friend WithEvents chkSuido0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSuido0 As System.Windows.Forms.Label
    Friend WithEvents chkTategu0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTategu0 As System.Windows.Forms.Label
    Friend WithEvents chkSakusei0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakusei0 As System.Windows.Forms.Label
    Friend WithEvents chkZoen0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblZoen0 As System.Windows.Forms.Label
    Friend WithEvents chkDenkiTsushin0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenkiTsushin0 As System.Windows.Forms.Label
    Friend WithEvents chkNetsuZetsuen0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetsuZetsuen0 As System.Windows.Forms.Label
    Friend WithEvents chkKikaiKigu0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKikaiKigu0 As System.Windows.Forms.Label
    Friend WithEvents chkNaiso0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNaiso0 As System.Windows.Forms.Label
    Friend WithEvents chkBosui0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBosui0 As System.Windows.Forms.Label
    Friend WithEvents chkToso0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblToso0 As System.Windows.Forms.Label
    Friend WithEvents chkGlass0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblGlass0 As System.Windows.Forms.Label
    Friend WithEvents chkBankin0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBankin0 As System.Windows.Forms.Label
    Friend WithEvents chkShunsetsu0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShunsetsu0 As System.Windows.Forms.Label
    Friend WithEvents chkHoso0 As System.Windows.Forms.CheckBox
End Class
