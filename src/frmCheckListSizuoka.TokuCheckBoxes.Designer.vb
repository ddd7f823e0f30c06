Partial Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkSeiso_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkShobo_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuido_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkTategu_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSakusei_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoen_Toku As System.Windows.Forms.CheckBox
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
End Class
