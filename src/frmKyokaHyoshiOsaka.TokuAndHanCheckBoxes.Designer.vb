Partial Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    Friend WithEvents chkDaiku_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKenchiku_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoboku_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeiso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkShobo_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuido_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTategu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkSakusei_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoen_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkDenkiTsushin_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkNetsuZetsuen_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkKikaiKigu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkNaiso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkBosui_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkToso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkGlass_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkBankin_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkShunsetsu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkHoso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTekkin_Han As System.Windows.Forms.CheckBox
#End Region
End Class
