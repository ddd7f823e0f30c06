Partial Class frmCheckListSizuoka
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkToso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents chkGlass_Han As System.Windows.Forms.CheckBox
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
    Friend WithEvents pnlShinseiKubun As System.Windows.Forms.Panel
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents chkBankin_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkShunsetsu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbKyokaShinseiHyoshi As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkHoso_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTekkin_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkKoKozobutsu_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkTile_Han As System.Windows.Forms.CheckBox
    Friend WithEvents chkKan_Han As System.Windows.Forms.CheckBox

End Class
