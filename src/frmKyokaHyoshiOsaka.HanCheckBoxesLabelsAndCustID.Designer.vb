Partial Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkKoKozobutsu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTile_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkKan_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkDenki_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkYane_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkIshi_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTobiDoko_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkSakan_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkDaiku_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkKenchiku_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoboku_Han As System.Windows.Forms.CheckBox
    Friend WithEvents lblToku As System.Windows.Forms.Label
    Friend WithEvents lblHan As System.Windows.Forms.Label
    Friend WithEvents lblSeiso As System.Windows.Forms.Label
    Friend WithEvents lblShobo As System.Windows.Forms.Label
    Friend WithEvents lblSuido As System.Windows.Forms.Label
    Friend WithEvents lblTategu As System.Windows.Forms.Label
    Friend WithEvents lblSakusei As System.Windows.Forms.Label
    Friend WithEvents lblZoen As System.Windows.Forms.Label
    Friend WithEvents lblDenkiTsushin As System.Windows.Forms.Label
    Friend WithEvents lblNetsuZetsuen As System.Windows.Forms.Label
    Friend WithEvents lblKikaiKigu As System.Windows.Forms.Label
    Friend WithEvents lblNaiso As System.Windows.Forms.Label
    Friend WithEvents lblBosui As System.Windows.Forms.Label
    Friend WithEvents lblToso As System.Windows.Forms.Label
    Friend WithEvents lblGlass As System.Windows.Forms.Label
    Friend WithEvents lblBankin As System.Windows.Forms.Label
    Friend WithEvents lblShunsetsu As System.Windows.Forms.Label
    Friend WithEvents lblHoso As System.Windows.Forms.Label
    Friend WithEvents lblTekkin As System.Windows.Forms.Label
    Friend WithEvents lblKoKozobutsu As System.Windows.Forms.Label
    Friend WithEvents lblTile As System.Windows.Forms.Label
    Friend WithEvents lblKan As System.Windows.Forms.Label
    Friend WithEvents lblDenki As System.Windows.Forms.Label
    Friend WithEvents lblYane As System.Windows.Forms.Label
    Friend WithEvents lblIshi As System.Windows.Forms.Label
    Friend WithEvents lblTobiDoko As System.Windows.Forms.Label
    Friend WithEvents lblSakan As System.Windows.Forms.Label
    Friend WithEvents lblDaiku As System.Windows.Forms.Label
    Friend WithEvents lblKenchiku As System.Windows.Forms.Label
    Friend WithEvents lblDoboku As System.Windows.Forms.Label
    Friend WithEvents lblKubun As System.Windows.Forms.Label
    Friend WithEvents lblKyokaGyoshu As System.Windows.Forms.Label
    Friend WithEvents chkKaitai_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkKaitai_Han As System.Windows.Forms.CheckBox
    Friend WithEvents lblKaitai As System.Windows.Forms.Label

    Public WriteOnly Property SetCustID As Long
        Set(value As Long)
            CustID = value
        End Set
    End Property
End Class
