Partial Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuBuppinGyomuKeireki As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbBuppinGyomuKeireki As System.Windows.Forms.ToolStrip
    Friend WithEvents contMnuBuppinGyomuKeireki As System.Windows.Forms.ContextMenuStrip

	'ファイル(F)メニュー
	Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem

	'編集(E)メニュー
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

	'ツール(T)メニュー
	Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuToolSort As System.Windows.Forms.ToolStripMenuItem

	'終了ボタン
	Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator

	'ツールバー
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
	Friend WithEvents tlbSep5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tlbBtnSort As System.Windows.Forms.ToolStripButton

	'コンテキストメニュー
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
	Friend WithEvents pnlViewPeriod As System.Windows.Forms.Panel
	Friend WithEvents lblViewPeriod As System.Windows.Forms.Label
	Friend WithEvents txtFromDate As System.Windows.Forms.TextBox
	Friend WithEvents lblTo As System.Windows.Forms.Label
	Friend WithEvents txtToDate As System.Windows.Forms.TextBox
	Friend WithEvents btnPrintAll As System.Windows.Forms.Button
End Class
