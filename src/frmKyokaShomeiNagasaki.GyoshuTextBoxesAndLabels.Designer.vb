Partial Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form

#Region " コンポーネント デザイナで生成されたコード "

    Friend WithEvents txtNaiso As System.Windows.Forms.TextBox
    Friend WithEvents lblNaiso As System.Windows.Forms.Label
    Friend WithEvents txtBosui As System.Windows.Forms.TextBox
    Friend WithEvents lblBosui As System.Windows.Forms.Label
    Friend WithEvents txtToso As System.Windows.Forms.TextBox
    Friend WithEvents lblToso As System.Windows.Forms.Label
    Friend WithEvents txtGlass As System.Windows.Forms.TextBox
    Friend WithEvents lblGlass As System.Windows.Forms.Label
    Friend WithEvents txtBankin As System.Windows.Forms.TextBox
    Friend WithEvents lblBankin As System.Windows.Forms.Label
    Friend WithEvents txtShunsetsu As System.Windows.Forms.TextBox
    Friend WithEvents lblShunsetsu As System.Windows.Forms.Label
    Friend WithEvents txtHoso As System.Windows.Forms.TextBox
    Friend WithEvents lblHoso As System.Windows.Forms.Label
    Friend WithEvents txtTekkin As System.Windows.Forms.TextBox
    Friend WithEvents lblTekkin As System.Windows.Forms.Label
    Friend WithEvents txtKoKozobutsu As System.Windows.Forms.TextBox
    Friend WithEvents lblKoKozobutsu As System.Windows.Forms.Label
    Friend WithEvents txtTile As System.Windows.Forms.TextBox
    Friend WithEvents lblTile As System.Windows.Forms.Label
    Friend WithEvents txtKan As System.Windows.Forms.TextBox
    Friend WithEvents lblKan As System.Windows.Forms.Label
    Friend WithEvents txtDenki As System.Windows.Forms.TextBox
    Friend WithEvents lblDenki As System.Windows.Forms.Label
    Friend WithEvents txtYane As System.Windows.Forms.TextBox
    Friend WithEvents lblYane As System.Windows.Forms.Label
    Friend WithEvents txtIshi As System.Windows.Forms.TextBox
    Friend WithEvents lblIshi As System.Windows.Forms.Label
    Friend WithEvents txtTobiDoko As System.Windows.Forms.TextBox
    Friend WithEvents lblTobiDoko As System.Windows.Forms.Label
    Friend WithEvents txtSakan As System.Windows.Forms.TextBox
    Friend WithEvents lblSakan As System.Windows.Forms.Label
    Friend WithEvents txtDaiku As System.Windows.Forms.TextBox
    Friend WithEvents lblDaiku As System.Windows.Forms.Label
    Friend WithEvents txtKenchiku As System.Windows.Forms.TextBox
    Friend WithEvents lblKenchiku As System.Windows.Forms.Label
#End Region

End Class
