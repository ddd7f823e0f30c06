Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Friend WithEvents txtAcceptDate As System.Windows.Forms.TextBox
    Friend WithEvents lblKyokaKubun As System.Windows.Forms.Label
    Friend WithEvents cboKyokaKubun As System.Windows.Forms.ComboBox
    Friend WithEvents lblConstruction As System.Windows.Forms.Label
    Friend WithEvents pnlCommon As System.Windows.Forms.Panel
    Friend WithEvents lblOfficeName As System.Windows.Forms.Label
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficeTel As System.Windows.Forms.Label
    Friend WithEvents txtOfficeAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficeAddress As System.Windows.Forms.Label
    Friend WithEvents lblEigyoGyoshu As System.Windows.Forms.Label
    Friend WithEvents txtOfficeTel As System.Windows.Forms.TextBox
    Friend WithEvents pnlEigyoGyoshu As System.Windows.Forms.Panel
    Friend WithEvents txtSeiso As System.Windows.Forms.TextBox
    Friend WithEvents lblSeiso As System.Windows.Forms.Label
    Friend WithEvents txtShobo As System.Windows.Forms.TextBox
    Friend WithEvents lblShobo As System.Windows.Forms.Label
    Friend WithEvents txtSuido As System.Windows.Forms.TextBox
    Friend WithEvents lblSuido As System.Windows.Forms.Label
    Friend WithEvents txtTategu As System.Windows.Forms.TextBox
    Friend WithEvents lblTategu As System.Windows.Forms.Label
    Friend WithEvents txtSakusei As System.Windows.Forms.TextBox
    Friend WithEvents lblSakusei As System.Windows.Forms.Label
    Friend WithEvents txtZoen As System.Windows.Forms.TextBox
    Friend WithEvents lblZoen As System.Windows.Forms.Label
    Friend WithEvents txtDenkiTsushin As System.Windows.Forms.TextBox
    Friend WithEvents lblDenkiTsushin As System.Windows.Forms.Label
    Friend WithEvents txtNetsuZetsuen As System.Windows.Forms.TextBox
    Friend WithEvents lblNetsuZetsuen As System.Windows.Forms.Label
    Friend WithEvents txtKikaiKigu As System.Windows.Forms.TextBox
    Friend WithEvents lblKikaiKigu As System.Windows.Forms.Label
    Friend WithEvents txtNaiso As System.Windows.Forms.TextBox
    Friend WithEvents lblNaiso As System.Windows.Forms.Label
    Friend WithEvents txtBosui As System.Windows.Forms.TextBox
    Friend WithEvents lblBosui As System.Windows.Forms.Label
    Friend WithEvents txtToso As System.Windows.Forms.TextBox
    Friend WithEvents lblToso As System.Windows.Forms.Label
#End Region
End Class
