<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKyokaHyoshiHyogo
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaHyoshiHyogo))
		Me.mnuKyokaShinseiHyoshi = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
		Me.tlbKyokaShinseiHyoshi = New System.Windows.Forms.ToolStrip
		Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
		Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
		Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
		Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
		Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
		Me.pnlBase = New System.Windows.Forms.Panel
		Me.pnlSheet = New System.Windows.Forms.Panel
		Me.pnlShoriKeika = New System.Windows.Forms.Panel
		Me.txtTantosha4 = New System.Windows.Forms.TextBox
		Me.txtShoriKeika4 = New System.Windows.Forms.TextBox
		Me.txtShoriDate4 = New System.Windows.Forms.TextBox
		Me.txtTantosha3 = New System.Windows.Forms.TextBox
		Me.txtShoriKeika3 = New System.Windows.Forms.TextBox
		Me.txtShoriDate3 = New System.Windows.Forms.TextBox
		Me.txtTantosha2 = New System.Windows.Forms.TextBox
		Me.txtShoriKeika2 = New System.Windows.Forms.TextBox
		Me.txtShoriDate2 = New System.Windows.Forms.TextBox
		Me.txtTantosha1 = New System.Windows.Forms.TextBox
		Me.txtShoriKeika1 = New System.Windows.Forms.TextBox
		Me.txtShoriDate1 = New System.Windows.Forms.TextBox
		Me.txtTantosha0 = New System.Windows.Forms.TextBox
		Me.txtShoriKeika0 = New System.Windows.Forms.TextBox
		Me.txtShoriDate0 = New System.Windows.Forms.TextBox
		Me.lblTantosha = New System.Windows.Forms.Label
		Me.lblShoriKeika = New System.Windows.Forms.Label
		Me.lblShoriDateTitle = New System.Windows.Forms.Label
		Me.txtShoriJiko = New System.Windows.Forms.TextBox
		Me.lblShoriJiko = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.pnlTitleBack = New System.Windows.Forms.Panel
		Me.pnlShadow = New System.Windows.Forms.Panel
		Me.mnuKyokaShinseiHyoshi.SuspendLayout()
		Me.tlbKyokaShinseiHyoshi.SuspendLayout()
		Me.pnlBase.SuspendLayout()
		Me.pnlSheet.SuspendLayout()
		Me.pnlShoriKeika.SuspendLayout()
		Me.SuspendLayout()
		'
		'mnuKyokaShinseiHyoshi
		'
		Me.mnuKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
		Me.mnuKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 0)
		Me.mnuKyokaShinseiHyoshi.Name = "mnuKyokaShinseiHyoshi"
		Me.mnuKyokaShinseiHyoshi.Size = New System.Drawing.Size(837, 24)
		Me.mnuKyokaShinseiHyoshi.TabIndex = 0
		Me.mnuKyokaShinseiHyoshi.Text = "処理事項（建設業許可申請書の表紙裏）メニュー"
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(66, 20)
		Me.mnuFile.Text = "ファイル(&F)"
		'
		'mnuFileSave
		'
		Me.mnuFileSave.Name = "mnuFileSave"
		Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.mnuFileSave.Size = New System.Drawing.Size(179, 22)
		Me.mnuFileSave.Text = "上書き保存(&S)"
		'
		'mnuSep1
		'
		Me.mnuSep1.Name = "mnuSep1"
		Me.mnuSep1.Size = New System.Drawing.Size(176, 6)
		'
		'mnuFilePrint
		'
		Me.mnuFilePrint.Name = "mnuFilePrint"
		Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
		Me.mnuFilePrint.Size = New System.Drawing.Size(179, 22)
		Me.mnuFilePrint.Text = "印刷(&P)"
		'
		'mnuFilePreview
		'
		Me.mnuFilePreview.Name = "mnuFilePreview"
		Me.mnuFilePreview.Size = New System.Drawing.Size(179, 22)
		Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
		'
		'mnuSep2
		'
		Me.mnuSep2.Name = "mnuSep2"
		Me.mnuSep2.Size = New System.Drawing.Size(176, 6)
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Name = "mnuFileExit"
		Me.mnuFileExit.Size = New System.Drawing.Size(179, 22)
		Me.mnuFileExit.Text = "閉じる(&X)"
		'
		'tlbKyokaShinseiHyoshi
		'
		Me.tlbKyokaShinseiHyoshi.AutoSize = False
		Me.tlbKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
		Me.tlbKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 24)
		Me.tlbKyokaShinseiHyoshi.Name = "tlbKyokaShinseiHyoshi"
		Me.tlbKyokaShinseiHyoshi.Size = New System.Drawing.Size(837, 50)
		Me.tlbKyokaShinseiHyoshi.TabIndex = 1
		Me.tlbKyokaShinseiHyoshi.Text = "処理事項（建設業許可申請書の表紙裏）ツールバー"
		'
		'tlbBtnExit
		'
		Me.tlbBtnExit.AutoSize = False
		Me.tlbBtnExit.Image = CType(resources.GetObject("tlbBtnExit.Image"), System.Drawing.Image)
		Me.tlbBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tlbBtnExit.Name = "tlbBtnExit"
		Me.tlbBtnExit.Size = New System.Drawing.Size(70, 47)
		Me.tlbBtnExit.Text = "閉じる"
		Me.tlbBtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.tlbBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tlbBtnExit.ToolTipText = "入力画面を閉じます"
		'
		'tlbSep1
		'
		Me.tlbSep1.Name = "tlbSep1"
		Me.tlbSep1.Size = New System.Drawing.Size(6, 50)
		'
		'tlbBtnSave
		'
		Me.tlbBtnSave.AutoSize = False
		Me.tlbBtnSave.Image = CType(resources.GetObject("tlbBtnSave.Image"), System.Drawing.Image)
		Me.tlbBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tlbBtnSave.Name = "tlbBtnSave"
		Me.tlbBtnSave.Size = New System.Drawing.Size(70, 47)
		Me.tlbBtnSave.Text = "上書き保存"
		Me.tlbBtnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.tlbBtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tlbBtnSave.ToolTipText = "上書き保存します"
		'
		'tlbSep2
		'
		Me.tlbSep2.Name = "tlbSep2"
		Me.tlbSep2.Size = New System.Drawing.Size(6, 50)
		'
		'tlbBtnPrint
		'
		Me.tlbBtnPrint.AutoSize = False
		Me.tlbBtnPrint.Image = CType(resources.GetObject("tlbBtnPrint.Image"), System.Drawing.Image)
		Me.tlbBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tlbBtnPrint.Name = "tlbBtnPrint"
		Me.tlbBtnPrint.Size = New System.Drawing.Size(70, 47)
		Me.tlbBtnPrint.Text = "印刷"
		Me.tlbBtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.tlbBtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tlbBtnPrint.ToolTipText = "表示している書類を印刷します"
		'
		'tlbBtnPreview
		'
		Me.tlbBtnPreview.AutoSize = False
		Me.tlbBtnPreview.Image = CType(resources.GetObject("tlbBtnPreview.Image"), System.Drawing.Image)
		Me.tlbBtnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tlbBtnPreview.Name = "tlbBtnPreview"
		Me.tlbBtnPreview.Size = New System.Drawing.Size(70, 47)
		Me.tlbBtnPreview.Text = "プレビュー"
		Me.tlbBtnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.tlbBtnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tlbBtnPreview.ToolTipText = "表示している書類の印刷プレビューを表示します"
		'
		'pnlBase
		'
		Me.pnlBase.Controls.Add(Me.pnlSheet)
		Me.pnlBase.Controls.Add(Me.pnlShadow)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(0, 74)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(837, 537)
		Me.pnlBase.TabIndex = 2
		'
		'pnlSheet
		'
		Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
		Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlSheet.Controls.Add(Me.pnlShoriKeika)
		Me.pnlSheet.Controls.Add(Me.txtShoriJiko)
		Me.pnlSheet.Controls.Add(Me.lblShoriJiko)
		Me.pnlSheet.Controls.Add(Me.lblTitle)
		Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
		Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
		Me.pnlSheet.Name = "pnlSheet"
		Me.pnlSheet.Size = New System.Drawing.Size(755, 490)
		Me.pnlSheet.TabIndex = 0
		'
		'pnlShoriKeika
		'
		Me.pnlShoriKeika.Controls.Add(Me.txtTantosha4)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriKeika4)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriDate4)
		Me.pnlShoriKeika.Controls.Add(Me.txtTantosha3)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriKeika3)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriDate3)
		Me.pnlShoriKeika.Controls.Add(Me.txtTantosha2)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriKeika2)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriDate2)
		Me.pnlShoriKeika.Controls.Add(Me.txtTantosha1)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriKeika1)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriDate1)
		Me.pnlShoriKeika.Controls.Add(Me.txtTantosha0)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriKeika0)
		Me.pnlShoriKeika.Controls.Add(Me.txtShoriDate0)
		Me.pnlShoriKeika.Controls.Add(Me.lblTantosha)
		Me.pnlShoriKeika.Controls.Add(Me.lblShoriKeika)
		Me.pnlShoriKeika.Controls.Add(Me.lblShoriDateTitle)
		Me.pnlShoriKeika.Location = New System.Drawing.Point(20, 326)
		Me.pnlShoriKeika.Name = "pnlShoriKeika"
		Me.pnlShoriKeika.Size = New System.Drawing.Size(710, 143)
		Me.pnlShoriKeika.TabIndex = 4
		'
		'txtTantosha4
		'
		Me.txtTantosha4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTantosha4.Location = New System.Drawing.Point(590, 110)
		Me.txtTantosha4.Name = "txtTantosha4"
		Me.txtTantosha4.Size = New System.Drawing.Size(120, 23)
		Me.txtTantosha4.TabIndex = 17
		Me.txtTantosha4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtShoriKeika4
		'
		Me.txtShoriKeika4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriKeika4.Location = New System.Drawing.Point(109, 110)
		Me.txtShoriKeika4.Name = "txtShoriKeika4"
		Me.txtShoriKeika4.Size = New System.Drawing.Size(482, 23)
		Me.txtShoriKeika4.TabIndex = 16
		'
		'txtShoriDate4
		'
		Me.txtShoriDate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriDate4.Location = New System.Drawing.Point(0, 110)
		Me.txtShoriDate4.Name = "txtShoriDate4"
		Me.txtShoriDate4.Size = New System.Drawing.Size(110, 23)
		Me.txtShoriDate4.TabIndex = 15
		Me.txtShoriDate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtTantosha3
		'
		Me.txtTantosha3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTantosha3.Location = New System.Drawing.Point(590, 88)
		Me.txtTantosha3.Name = "txtTantosha3"
		Me.txtTantosha3.Size = New System.Drawing.Size(120, 23)
		Me.txtTantosha3.TabIndex = 14
		Me.txtTantosha3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtShoriKeika3
		'
		Me.txtShoriKeika3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriKeika3.Location = New System.Drawing.Point(109, 88)
		Me.txtShoriKeika3.Name = "txtShoriKeika3"
		Me.txtShoriKeika3.Size = New System.Drawing.Size(482, 23)
		Me.txtShoriKeika3.TabIndex = 13
		'
		'txtShoriDate3
		'
		Me.txtShoriDate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriDate3.Location = New System.Drawing.Point(0, 88)
		Me.txtShoriDate3.Name = "txtShoriDate3"
		Me.txtShoriDate3.Size = New System.Drawing.Size(110, 23)
		Me.txtShoriDate3.TabIndex = 12
		Me.txtShoriDate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtTantosha2
		'
		Me.txtTantosha2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTantosha2.Location = New System.Drawing.Point(590, 66)
		Me.txtTantosha2.Name = "txtTantosha2"
		Me.txtTantosha2.Size = New System.Drawing.Size(120, 23)
		Me.txtTantosha2.TabIndex = 11
		Me.txtTantosha2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtShoriKeika2
		'
		Me.txtShoriKeika2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriKeika2.Location = New System.Drawing.Point(109, 66)
		Me.txtShoriKeika2.Name = "txtShoriKeika2"
		Me.txtShoriKeika2.Size = New System.Drawing.Size(482, 23)
		Me.txtShoriKeika2.TabIndex = 10
		'
		'txtShoriDate2
		'
		Me.txtShoriDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriDate2.Location = New System.Drawing.Point(0, 66)
		Me.txtShoriDate2.Name = "txtShoriDate2"
		Me.txtShoriDate2.Size = New System.Drawing.Size(110, 23)
		Me.txtShoriDate2.TabIndex = 9
		Me.txtShoriDate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtTantosha1
		'
		Me.txtTantosha1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTantosha1.Location = New System.Drawing.Point(590, 44)
		Me.txtTantosha1.Name = "txtTantosha1"
		Me.txtTantosha1.Size = New System.Drawing.Size(120, 23)
		Me.txtTantosha1.TabIndex = 8
		Me.txtTantosha1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtShoriKeika1
		'
		Me.txtShoriKeika1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriKeika1.Location = New System.Drawing.Point(109, 44)
		Me.txtShoriKeika1.Name = "txtShoriKeika1"
		Me.txtShoriKeika1.Size = New System.Drawing.Size(482, 23)
		Me.txtShoriKeika1.TabIndex = 7
		'
		'txtShoriDate1
		'
		Me.txtShoriDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriDate1.Location = New System.Drawing.Point(0, 44)
		Me.txtShoriDate1.Name = "txtShoriDate1"
		Me.txtShoriDate1.Size = New System.Drawing.Size(110, 23)
		Me.txtShoriDate1.TabIndex = 6
		Me.txtShoriDate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtTantosha0
		'
		Me.txtTantosha0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTantosha0.Location = New System.Drawing.Point(590, 22)
		Me.txtTantosha0.Name = "txtTantosha0"
		Me.txtTantosha0.Size = New System.Drawing.Size(120, 23)
		Me.txtTantosha0.TabIndex = 5
		Me.txtTantosha0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtShoriKeika0
		'
		Me.txtShoriKeika0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriKeika0.Location = New System.Drawing.Point(109, 22)
		Me.txtShoriKeika0.Name = "txtShoriKeika0"
		Me.txtShoriKeika0.Size = New System.Drawing.Size(482, 23)
		Me.txtShoriKeika0.TabIndex = 4
		'
		'txtShoriDate0
		'
		Me.txtShoriDate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriDate0.Location = New System.Drawing.Point(0, 22)
		Me.txtShoriDate0.Name = "txtShoriDate0"
		Me.txtShoriDate0.Size = New System.Drawing.Size(110, 23)
		Me.txtShoriDate0.TabIndex = 3
		Me.txtShoriDate0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblTantosha
		'
		Me.lblTantosha.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.lblTantosha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTantosha.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblTantosha.Location = New System.Drawing.Point(590, 0)
		Me.lblTantosha.Name = "lblTantosha"
		Me.lblTantosha.Size = New System.Drawing.Size(120, 23)
		Me.lblTantosha.TabIndex = 2
		Me.lblTantosha.Text = "担　当　者"
		Me.lblTantosha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblShoriKeika
		'
		Me.lblShoriKeika.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.lblShoriKeika.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblShoriKeika.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblShoriKeika.Location = New System.Drawing.Point(109, 0)
		Me.lblShoriKeika.Name = "lblShoriKeika"
		Me.lblShoriKeika.Size = New System.Drawing.Size(482, 23)
		Me.lblShoriKeika.TabIndex = 1
		Me.lblShoriKeika.Text = "処　理　経　過"
		Me.lblShoriKeika.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblShoriDateTitle
		'
		Me.lblShoriDateTitle.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.lblShoriDateTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblShoriDateTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblShoriDateTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblShoriDateTitle.Name = "lblShoriDateTitle"
		Me.lblShoriDateTitle.Size = New System.Drawing.Size(110, 23)
		Me.lblShoriDateTitle.TabIndex = 0
		Me.lblShoriDateTitle.Text = "年　月　日"
		Me.lblShoriDateTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtShoriJiko
		'
		Me.txtShoriJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtShoriJiko.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtShoriJiko.Location = New System.Drawing.Point(20, 97)
		Me.txtShoriJiko.MaxLength = 1000
		Me.txtShoriJiko.Multiline = True
		Me.txtShoriJiko.Name = "txtShoriJiko"
		Me.txtShoriJiko.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtShoriJiko.Size = New System.Drawing.Size(710, 230)
		Me.txtShoriJiko.TabIndex = 3
		'
		'lblShoriJiko
		'
		Me.lblShoriJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.lblShoriJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblShoriJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblShoriJiko.Location = New System.Drawing.Point(20, 75)
		Me.lblShoriJiko.Name = "lblShoriJiko"
		Me.lblShoriJiko.Size = New System.Drawing.Size(710, 23)
		Me.lblShoriJiko.TabIndex = 2
		Me.lblShoriJiko.Text = "処　　理　　事　　項"
		Me.lblShoriJiko.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.Blue
		Me.lblTitle.Location = New System.Drawing.Point(194, 25)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(365, 22)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "処理事項（建設業許可申請書の表紙裏）"
		'
		'pnlTitleBack
		'
		Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
		Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlTitleBack.Location = New System.Drawing.Point(199, 30)
		Me.pnlTitleBack.Name = "pnlTitleBack"
		Me.pnlTitleBack.Size = New System.Drawing.Size(365, 22)
		Me.pnlTitleBack.TabIndex = 1
		'
		'pnlShadow
		'
		Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
		Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlShadow.Location = New System.Drawing.Point(804, 3)
		Me.pnlShadow.Name = "pnlShadow"
		Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
		Me.pnlShadow.TabIndex = 1
		'
		'frmKyokaHyoshiHyogo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ControlDark
		Me.ClientSize = New System.Drawing.Size(837, 611)
		Me.Controls.Add(Me.pnlBase)
		Me.Controls.Add(Me.tlbKyokaShinseiHyoshi)
		Me.Controls.Add(Me.mnuKyokaShinseiHyoshi)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MainMenuStrip = Me.mnuKyokaShinseiHyoshi
		Me.Name = "frmKyokaHyoshiHyogo"
		Me.Text = "処理事項（建設業許可申請書の表紙裏）"
		Me.mnuKyokaShinseiHyoshi.ResumeLayout(False)
		Me.mnuKyokaShinseiHyoshi.PerformLayout()
		Me.tlbKyokaShinseiHyoshi.ResumeLayout(False)
		Me.tlbKyokaShinseiHyoshi.PerformLayout()
		Me.pnlBase.ResumeLayout(False)
		Me.pnlSheet.ResumeLayout(False)
		Me.pnlSheet.PerformLayout()
		Me.pnlShoriKeika.ResumeLayout(False)
		Me.pnlShoriKeika.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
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
	Friend WithEvents pnlShadow As System.Windows.Forms.Panel
	Friend WithEvents pnlSheet As System.Windows.Forms.Panel
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
	Friend WithEvents lblShoriJiko As System.Windows.Forms.Label
	Friend WithEvents txtShoriJiko As System.Windows.Forms.TextBox
	Friend WithEvents pnlShoriKeika As System.Windows.Forms.Panel
	Friend WithEvents lblShoriDateTitle As System.Windows.Forms.Label
	Friend WithEvents lblShoriKeika As System.Windows.Forms.Label
	Friend WithEvents lblTantosha As System.Windows.Forms.Label
	Friend WithEvents txtShoriDate0 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriKeika0 As System.Windows.Forms.TextBox
	Friend WithEvents txtTantosha0 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriDate1 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriKeika1 As System.Windows.Forms.TextBox
	Friend WithEvents txtTantosha1 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriDate2 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriKeika2 As System.Windows.Forms.TextBox
	Friend WithEvents txtTantosha2 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriDate3 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriKeika3 As System.Windows.Forms.TextBox
	Friend WithEvents txtTantosha3 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriDate4 As System.Windows.Forms.TextBox
	Friend WithEvents txtShoriKeika4 As System.Windows.Forms.TextBox
	Friend WithEvents txtTantosha4 As System.Windows.Forms.TextBox
End Class
