Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkBosui2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBosui2 As System.Windows.Forms.Label
    Friend WithEvents chkToso2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblToso2 As System.Windows.Forms.Label
    Friend WithEvents chkGlass2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblGlass2 As System.Windows.Forms.Label
    Friend WithEvents chkBankin2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBankin2 As System.Windows.Forms.Label
    Friend WithEvents chkShunsetsu2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShunsetsu2 As System.Windows.Forms.Label
    Friend WithEvents chkHoso2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblHoso2 As System.Windows.Forms.Label
    Friend WithEvents chkTekkin2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTekkin2 As System.Windows.Forms.Label
    Friend WithEvents chkKoKozobutsu2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKoKozobutsu2 As System.Windows.Forms.Label
    Friend WithEvents chkTile2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTile2 As System.Windows.Forms.Label
    Friend WithEvents chkKan2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKan2 As System.Windows.Forms.Label
    Friend WithEvents chkDenki2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenki2 As System.Windows.Forms.Label
    Friend WithEvents chkYane2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblYane2 As System.Windows.Forms.Label
    Friend WithEvents chkIshi2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblIshi2 As System.Windows.Forms.Label
    Friend WithEvents chkTobiDoko2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTobiDoko2 As System.Windows.Forms.Label
    Friend WithEvents chkSakan2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakan2 As System.Windows.Forms.Label
    Friend WithEvents chkDaiku2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDaiku2 As System.Windows.Forms.Label
    Friend WithEvents chkKenchiku2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKenchiku2 As System.Windows.Forms.Label
    Friend WithEvents chkDoboku2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDoboku2 As System.Windows.Forms.Label
    Friend WithEvents lblSenninGyoshu2 As System.Windows.Forms.Label
End Class
