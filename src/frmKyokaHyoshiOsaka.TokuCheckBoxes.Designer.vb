Partial Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkDenkiTsushin_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkNetsuZetsuen_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKikaiKigu_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkNaiso_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkBosui_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkToso_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkGlass_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkBankin_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkShunsetsu_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkHoso_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkTekkin_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKoKozobutsu_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkTile_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKan_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkDenki_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkYane_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkIshi_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkTobiDoko_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSakan_Toku As System.Windows.Forms.CheckBox
End Class
