Partial Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnGyoshuSansho As System.Windows.Forms.Button
    Friend WithEvents pnlTaishoGyoshu As System.Windows.Forms.Panel
    Friend WithEvents chkSeiso As System.Windows.Forms.CheckBox
    Friend WithEvents lblSeiso As System.Windows.Forms.Label
    Friend WithEvents chkShobo As System.Windows.Forms.CheckBox
    Friend WithEvents lblShobo As System.Windows.Forms.Label
    Friend WithEvents chkSuido As System.Windows.Forms.CheckBox
    Friend WithEvents lblSuido As System.Windows.Forms.Label
    Friend WithEvents chkKengu As System.Windows.Forms.CheckBox
    Friend WithEvents lblKengu As System.Windows.Forms.Label
    Friend WithEvents chkSakui As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakui As System.Windows.Forms.Label
    Friend WithEvents chkZoen As System.Windows.Forms.CheckBox
    Friend WithEvents lblZoen As System.Windows.Forms.Label
    Friend WithEvents chkDenkiTsushin As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenkiTsushin As System.Windows.Forms.Label
    Friend WithEvents chkNetsuZetsuen As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetsuZetsuen As System.Windows.Forms.Label
    Friend WithEvents chkKikaiKigu As System.Windows.Forms.CheckBox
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
End Class
