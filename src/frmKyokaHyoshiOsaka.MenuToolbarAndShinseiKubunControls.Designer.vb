Partial Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuKyokaShinseiHyoshi As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbKyokaShinseiHyoshi As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents pnlShinseiKubun As System.Windows.Forms.Panel
    Friend WithEvents chkHanToku_Gyoshu_Koshin As System.Windows.Forms.CheckBox
    Friend WithEvents chkGyoshu_Koshin As System.Windows.Forms.CheckBox
    Friend WithEvents chkHanToku_Koshin As System.Windows.Forms.CheckBox
    Friend WithEvents chkHanToku_Gyoshu As System.Windows.Forms.CheckBox
    Friend WithEvents chkKoshin As System.Windows.Forms.CheckBox
    Friend WithEvents chkGyoshuTsuika As System.Windows.Forms.CheckBox
    Friend WithEvents chkHanTokuShinki As System.Windows.Forms.CheckBox
    Friend WithEvents chkKyokaGaeShinki As System.Windows.Forms.CheckBox
    Friend WithEvents chkShinki As System.Windows.Forms.CheckBox
    Friend WithEvents lblShinseiKubun As System.Windows.Forms.Label
    Friend WithEvents btnGyoshuSansho As System.Windows.Forms.Button
    Friend WithEvents pnlKyokaGyoshu As System.Windows.Forms.Panel
    Friend WithEvents chkSeiso_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkShobo_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuido_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkTategu_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSakusei_Toku As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoen_Toku As System.Windows.Forms.CheckBox
End Class
