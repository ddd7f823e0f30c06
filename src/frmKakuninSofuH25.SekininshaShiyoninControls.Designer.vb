Partial Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblSekininsha As System.Windows.Forms.Label
    Friend WithEvents cboSekininshaName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSekininshaName As System.Windows.Forms.Label
    Friend WithEvents lblSekininshaSei As System.Windows.Forms.Label
    Friend WithEvents txtSekininshaBirthday As System.Windows.Forms.TextBox
    Friend WithEvents lblSekininshaBirthday As System.Windows.Forms.Label
    Friend WithEvents lblSekininshaJokin As System.Windows.Forms.Label
    Friend WithEvents txtSekininshaKyokaOr As System.Windows.Forms.TextBox
    Friend WithEvents lblSekininshaKyokaOr As System.Windows.Forms.Label
    Friend WithEvents chkSekininshaKyoka As System.Windows.Forms.CheckBox
    Friend WithEvents txtSekininshaTokiOr As System.Windows.Forms.TextBox
    Friend WithEvents lblSekininshaTokiOr As System.Windows.Forms.Label
    Friend WithEvents chkSekininshaToki As System.Windows.Forms.CheckBox
    Friend WithEvents lblSekininshaKeiken As System.Windows.Forms.Label
    Friend WithEvents txtSekininshaHokenOr As System.Windows.Forms.TextBox
    Friend WithEvents lblSekininshaHokenOr As System.Windows.Forms.Label
    Friend WithEvents chkSekininshaHoken As System.Windows.Forms.CheckBox
    Friend WithEvents txtSekininshaJuminhyoOr As System.Windows.Forms.TextBox
    Friend WithEvents lblSekininshaJuminhyoOr As System.Windows.Forms.Label
    Friend WithEvents chkSekininshaJuminhyo As System.Windows.Forms.CheckBox
    Friend WithEvents pnlShiyonin As System.Windows.Forms.Panel
    Friend WithEvents chkShiyoninIninjo As System.Windows.Forms.CheckBox
    Friend WithEvents txtShiyoninHokenOr As System.Windows.Forms.TextBox
    Friend WithEvents lblShiyoninHokenOr As System.Windows.Forms.Label
    Friend WithEvents chkShiyoninHoken As System.Windows.Forms.CheckBox
    Friend WithEvents txtShiyoninJuminhyoOr As System.Windows.Forms.TextBox
    Friend WithEvents lblShiyoninJuminhyoOr As System.Windows.Forms.Label
    Friend WithEvents chkShiyoninJuminhyo As System.Windows.Forms.CheckBox
    Friend WithEvents lblShiyoninJokin As System.Windows.Forms.Label
    Friend WithEvents lblShiyoninSei As System.Windows.Forms.Label
    Friend WithEvents txtShiyoninBirthday As System.Windows.Forms.TextBox
    Friend WithEvents lblShiyoninBirthday As System.Windows.Forms.Label
    Friend WithEvents cboShiyoninName As System.Windows.Forms.ComboBox
    Friend WithEvents lblShiyoninName As System.Windows.Forms.Label
    Friend WithEvents lblShiyonin As System.Windows.Forms.Label
    Friend WithEvents tlbKakuninSofu2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnInsertPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeletePage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep4 As System.Windows.Forms.ToolStripSeparator
End Class
