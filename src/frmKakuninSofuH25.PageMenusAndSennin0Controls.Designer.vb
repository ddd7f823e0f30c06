Partial Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlbBtnViewTopPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewPrevPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewNextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditInsertPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditAddPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditDeletePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTopPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPrevPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewNextPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLastPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSennin0 As System.Windows.Forms.Panel
    Friend WithEvents chkSenninKeiken0_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken0_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken0_0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninKeiken0 As System.Windows.Forms.Label
    Friend WithEvents txtSenninHokenOr0 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninHokenOr0 As System.Windows.Forms.Label
    Friend WithEvents chkSenninHoken0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSenninJuminhyoOr0 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninJuminhyoOr0 As System.Windows.Forms.Label
    Friend WithEvents chkSenninJuminhyo0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninJokin0 As System.Windows.Forms.Label
    Friend WithEvents lblSenninSei0 As System.Windows.Forms.Label
    Friend WithEvents txtSenninBirthday0 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninBirthday0 As System.Windows.Forms.Label
    Friend WithEvents cboSenninName0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenninName0 As System.Windows.Forms.Label
    Friend WithEvents lblSennin0 As System.Windows.Forms.Label
    Friend WithEvents pnlSennin1 As System.Windows.Forms.Panel
    Friend WithEvents chkSenninKeiken1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninKeiken1_0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninKeiken1 As System.Windows.Forms.Label
    Friend WithEvents txtSenninHokenOr1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninHokenOr1 As System.Windows.Forms.Label
    Friend WithEvents chkSenninHoken1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSenninJuminhyoOr1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSenninJuminhyoOr1 As System.Windows.Forms.Label
    Friend WithEvents chkSenninJuminhyo1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSenninJokin1 As System.Windows.Forms.Label
    Friend WithEvents lblSenninSei1 As System.Windows.Forms.Label
End Class
