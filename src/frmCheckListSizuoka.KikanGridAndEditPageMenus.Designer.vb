Partial Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvKikanKeisan As System.Windows.Forms.DataGridView
    Friend WithEvents pnlDoboku As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtGoukeiTuki2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGoukeiNen2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGoukeiTuki3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGoukeiNen3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGoukeiTuki1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGoukeiNen1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboSennin As System.Windows.Forms.ComboBox
    Friend WithEvents cboKeikan As System.Windows.Forms.ComboBox
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnInsertPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeletePage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnViewTopPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewPrevPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewNextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditInsertPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditAddPage As System.Windows.Forms.ToolStripMenuItem
End Class
