Partial Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkKan_Toku As CheckBox
    Friend WithEvents chkDenki_Toku As CheckBox
    Friend WithEvents chkYane_Toku As CheckBox
    Friend WithEvents chkIshi_Toku As CheckBox
    Friend WithEvents chkTobiDoko_Toku As CheckBox
    Friend WithEvents chkSakan_Toku As CheckBox
    Friend WithEvents chkDaiku_Toku As CheckBox
    Friend WithEvents chkKenchiku_Toku As CheckBox
    Friend WithEvents chkDoboku_Toku As CheckBox
    Friend WithEvents chkSeiso_Han As CheckBox
    Friend WithEvents chkShobo_Han As CheckBox
    Friend WithEvents chkSuido_Han As CheckBox
    Friend WithEvents chkTategu_Han As CheckBox
    Friend WithEvents chkSakusei_Han As CheckBox
    Friend WithEvents chkZoen_Han As CheckBox
    Friend WithEvents chkDenkiTsushin_Han As CheckBox
    Friend WithEvents chkNetsuZetsuen_Han As CheckBox
    Friend WithEvents chkKikaiKigu_Han As CheckBox
    Friend WithEvents chkNaiso_Han As CheckBox
    Friend WithEvents chkBosui_Han As CheckBox
End Class
