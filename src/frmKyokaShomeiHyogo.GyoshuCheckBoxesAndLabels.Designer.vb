Partial Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblKikaiKigu As System.Windows.Forms.Label
    Friend WithEvents chkNaiso As System.Windows.Forms.CheckBox
    Friend WithEvents lblNaiso As System.Windows.Forms.Label
    Friend WithEvents chkBosui As System.Windows.Forms.CheckBox
    Friend WithEvents lblBosui As System.Windows.Forms.Label
    Friend WithEvents chkToso As System.Windows.Forms.CheckBox
    Friend WithEvents lblToso As System.Windows.Forms.Label
    Friend WithEvents chkGlass As System.Windows.Forms.CheckBox
    Friend WithEvents lblGlass As System.Windows.Forms.Label
    Friend WithEvents chkBankin As System.Windows.Forms.CheckBox
    Friend WithEvents lblBankin As System.Windows.Forms.Label
    Friend WithEvents chkShunsetsu As System.Windows.Forms.CheckBox
    Friend WithEvents lblShunsetsu As System.Windows.Forms.Label
    Friend WithEvents chkHoso As System.Windows.Forms.CheckBox
    Friend WithEvents lblHoso As System.Windows.Forms.Label
    Friend WithEvents chkTekkin As System.Windows.Forms.CheckBox
    Friend WithEvents lblTekkin As System.Windows.Forms.Label
    Friend WithEvents chkKoKozobutsu As System.Windows.Forms.CheckBox
    Friend WithEvents lblKoKozobutsu As System.Windows.Forms.Label
    Friend WithEvents chkTile As System.Windows.Forms.CheckBox
    Friend WithEvents lblTile As System.Windows.Forms.Label
    Friend WithEvents chkKan As System.Windows.Forms.CheckBox
    Friend WithEvents lblKan As System.Windows.Forms.Label
    Friend WithEvents chkDenki As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenki As System.Windows.Forms.Label
    Friend WithEvents chkYane As System.Windows.Forms.CheckBox
    Friend WithEvents lblYane As System.Windows.Forms.Label
    Friend WithEvents chkIshi As System.Windows.Forms.CheckBox
    Friend WithEvents lblIshi As System.Windows.Forms.Label
    Friend WithEvents chkTobiDoko As System.Windows.Forms.CheckBox
    Friend WithEvents lblTobiDoko As System.Windows.Forms.Label
    Friend WithEvents chkSakan As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakan As System.Windows.Forms.Label
    Friend WithEvents chkDaiku As System.Windows.Forms.CheckBox
    Friend WithEvents lblDaiku As System.Windows.Forms.Label
    Friend WithEvents chkKenchiku As System.Windows.Forms.CheckBox
    Friend WithEvents lblKenchiku As System.Windows.Forms.Label
    Friend WithEvents chkDoboku As System.Windows.Forms.CheckBox
End Class
