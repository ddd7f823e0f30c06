Partial Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuGijutsuShokuinIchiran As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbGijutsuShokuinIchiran As System.Windows.Forms.ToolStrip
    Friend WithEvents contMnuGijutsuShokuinIchiran As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnInsertRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeleteRow As System.Windows.Forms.ToolStripButton

    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contMnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDeleteRow As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label

    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents txtReviewDate As System.Windows.Forms.TextBox
    Friend WithEvents lblReviewDate As System.Windows.Forms.Label
    Friend WithEvents lblShomeisha As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
