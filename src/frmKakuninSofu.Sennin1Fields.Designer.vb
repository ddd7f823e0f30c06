Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkSakusei1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSakusei1 As System.Windows.Forms.Label
    Friend WithEvents chkZoen1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblZoen1 As System.Windows.Forms.Label
    Friend WithEvents chkDenkiTsushin1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenkiTsushin1 As System.Windows.Forms.Label
    Friend WithEvents chkNetsuZetsuen1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetsuZetsuen1 As System.Windows.Forms.Label
    Friend WithEvents chkKikaiKigu1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKikaiKigu1 As System.Windows.Forms.Label
    Friend WithEvents chkNaiso1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNaiso1 As System.Windows.Forms.Label
    Friend WithEvents chkBosui1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBosui1 As System.Windows.Forms.Label
    Friend WithEvents chkToso1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblToso1 As System.Windows.Forms.Label
    Friend WithEvents chkGlass1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblGlass1 As System.Windows.Forms.Label
    Friend WithEvents chkBankin1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblBankin1 As System.Windows.Forms.Label
    Friend WithEvents chkShunsetsu1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblShunsetsu1 As System.Windows.Forms.Label
    Friend WithEvents chkHoso1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblHoso1 As System.Windows.Forms.Label
    Friend WithEvents chkTekkin1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTekkin1 As System.Windows.Forms.Label
    Friend WithEvents chkKoKozobutsu1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKoKozobutsu1 As System.Windows.Forms.Label
    Friend WithEvents chkTile1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTile1 As System.Windows.Forms.Label
    Friend WithEvents chkKan1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKan1 As System.Windows.Forms.Label
    Friend WithEvents chkDenki1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDenki1 As System.Windows.Forms.Label
    Friend WithEvents chkYane1 As System.Windows.Forms.CheckBox
End Class
