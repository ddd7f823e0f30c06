Partial Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaShomeiHyogo))
        Me.mnuKyokaShomei = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbKyokaShomei = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.btnMakeShomeiNegai = New System.Windows.Forms.Button
        Me.txtCheckDate = New System.Windows.Forms.TextBox
        Me.lblCheckDate = New System.Windows.Forms.Label
        Me.pnlKyokaGyoshu = New System.Windows.Forms.Panel
        Me.chkSeiso = New System.Windows.Forms.CheckBox
        Me.lblSeiso = New System.Windows.Forms.Label
        Me.chkShobo = New System.Windows.Forms.CheckBox
        Me.lblShobo = New System.Windows.Forms.Label
        Me.chkSuido = New System.Windows.Forms.CheckBox
        Me.lblSuido = New System.Windows.Forms.Label
        Me.chkTategu = New System.Windows.Forms.CheckBox
        Me.lblTategu = New System.Windows.Forms.Label
        Me.chkSakusei = New System.Windows.Forms.CheckBox
        Me.lblSakusei = New System.Windows.Forms.Label
        Me.chkZoen = New System.Windows.Forms.CheckBox
        Me.lblZoen = New System.Windows.Forms.Label
        Me.chkDenkiTsushin = New System.Windows.Forms.CheckBox
        Me.lblDenkiTsushin = New System.Windows.Forms.Label
        Me.chkNetsuZetsuen = New System.Windows.Forms.CheckBox
        Me.lblNetsuZetsuen = New System.Windows.Forms.Label
        Me.chkKikaiKigu = New System.Windows.Forms.CheckBox
        Me.lblKikaiKigu = New System.Windows.Forms.Label
        Me.chkNaiso = New System.Windows.Forms.CheckBox
        Me.lblNaiso = New System.Windows.Forms.Label
        Me.chkBosui = New System.Windows.Forms.CheckBox
        Me.lblBosui = New System.Windows.Forms.Label
        Me.chkToso = New System.Windows.Forms.CheckBox
        Me.lblToso = New System.Windows.Forms.Label
        Me.chkGlass = New System.Windows.Forms.CheckBox
        Me.lblGlass = New System.Windows.Forms.Label
        Me.chkBankin = New System.Windows.Forms.CheckBox
        Me.lblBankin = New System.Windows.Forms.Label
        Me.chkShunsetsu = New System.Windows.Forms.CheckBox
        Me.lblShunsetsu = New System.Windows.Forms.Label
        Me.chkHoso = New System.Windows.Forms.CheckBox
        Me.lblHoso = New System.Windows.Forms.Label
        Me.chkTekkin = New System.Windows.Forms.CheckBox
        Me.lblTekkin = New System.Windows.Forms.Label
        Me.chkKoKozobutsu = New System.Windows.Forms.CheckBox
        Me.lblKoKozobutsu = New System.Windows.Forms.Label
        Me.chkTile = New System.Windows.Forms.CheckBox
        Me.lblTile = New System.Windows.Forms.Label
        Me.chkKan = New System.Windows.Forms.CheckBox
        Me.lblKan = New System.Windows.Forms.Label
        Me.chkDenki = New System.Windows.Forms.CheckBox
        Me.lblDenki = New System.Windows.Forms.Label
        Me.chkYane = New System.Windows.Forms.CheckBox
        Me.lblYane = New System.Windows.Forms.Label
        Me.chkIshi = New System.Windows.Forms.CheckBox
        Me.lblIshi = New System.Windows.Forms.Label
        Me.chkTobiDoko = New System.Windows.Forms.CheckBox
        Me.lblTobiDoko = New System.Windows.Forms.Label
        Me.chkSakan = New System.Windows.Forms.CheckBox
        Me.lblSakan = New System.Windows.Forms.Label
        Me.chkDaiku = New System.Windows.Forms.CheckBox
        Me.lblDaiku = New System.Windows.Forms.Label
        Me.chkKenchiku = New System.Windows.Forms.CheckBox
        Me.lblKenchiku = New System.Windows.Forms.Label
        Me.chkDoboku = New System.Windows.Forms.CheckBox
        Me.lblDoboku = New System.Windows.Forms.Label
        Me.lblKyokaGyoshu = New System.Windows.Forms.Label
        Me.btnGyoshuSansho = New System.Windows.Forms.Button
        Me.txtBiko = New System.Windows.Forms.TextBox
        Me.lblBiko = New System.Windows.Forms.Label
        Me.txtTeishutsuSaki = New System.Windows.Forms.TextBox
        Me.lblTeishutsuSaki = New System.Windows.Forms.Label
        Me.txtShiyoMokuteki = New System.Windows.Forms.TextBox
        Me.lblShiyoMokuteki = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuKyokaShomei.SuspendLayout()
        Me.tlbKyokaShomei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlKyokaGyoshu.SuspendLayout()
        Me.SuspendLayout()
        'mnuKyokaShomei
        Me.mnuKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKyokaShomei.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaShomei.Name = "mnuKyokaShomei"
        Me.mnuKyokaShomei.Size = New System.Drawing.Size(702, 24)
        Me.mnuKyokaShomei.TabIndex = 0
        Me.mnuKyokaShomei.Text = "許可証明願メニュー"
        'mnuFile
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(66, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        'mnuFileSave
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileSave.Text = "上書き保存(&S)"
        'mnuSep1
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(176, 6)
        'mnuFilePrint
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePrint.Text = "印刷(&P)"
        'mnuFilePreview
        Me.mnuFilePreview.Name = "mnuFilePreview"
        Me.mnuFilePreview.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
        'mnuSep2
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(176, 6)
        'mnuFileExit
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        'tlbKyokaShomei
        Me.tlbKyokaShomei.AutoSize = False
        Me.tlbKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKyokaShomei.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaShomei.Name = "tlbKyokaShomei"
        Me.tlbKyokaShomei.Size = New System.Drawing.Size(702, 50)
        Me.tlbKyokaShomei.TabIndex = 1
        Me.tlbKyokaShomei.Text = "許可証明願ツールバー"
        'tlbBtnExit
        Me.tlbBtnExit.AutoSize = False
        Me.tlbBtnExit.Image = CType(resources.GetObject("tlbBtnExit.Image"), System.Drawing.Image)
        Me.tlbBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnExit.Name = "tlbBtnExit"
        Me.tlbBtnExit.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnExit.Text = "閉じる"
        Me.tlbBtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnExit.ToolTipText = "入力画面を閉じます"
        'tlbSep1
        Me.tlbSep1.Name = "tlbSep1"
        Me.tlbSep1.Size = New System.Drawing.Size(6, 50)
        'tlbBtnSave
        Me.tlbBtnSave.AutoSize = False
        Me.tlbBtnSave.Image = CType(resources.GetObject("tlbBtnSave.Image"), System.Drawing.Image)
        Me.tlbBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnSave.Name = "tlbBtnSave"
        Me.tlbBtnSave.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnSave.Text = "上書き保存"
        Me.tlbBtnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnSave.ToolTipText = "上書き保存します"
        'tlbSep2
        Me.tlbSep2.Name = "tlbSep2"
        Me.tlbSep2.Size = New System.Drawing.Size(6, 50)
        'tlbBtnPrint
        Me.tlbBtnPrint.AutoSize = False
        Me.tlbBtnPrint.Image = CType(resources.GetObject("tlbBtnPrint.Image"), System.Drawing.Image)
        Me.tlbBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPrint.Name = "tlbBtnPrint"
        Me.tlbBtnPrint.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPrint.Text = "印刷"
        Me.tlbBtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPrint.ToolTipText = "表示している書類を印刷します"
        'tlbBtnPreview
        Me.tlbBtnPreview.AutoSize = False
        Me.tlbBtnPreview.Image = CType(resources.GetObject("tlbBtnPreview.Image"), System.Drawing.Image)
        Me.tlbBtnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPreview.Name = "tlbBtnPreview"
        Me.tlbBtnPreview.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPreview.Text = "プレビュー"
        Me.tlbBtnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPreview.ToolTipText = "表示している書類の印刷プレビューを表示します"
        'pnlBase
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(702, 477)
        Me.pnlBase.TabIndex = 2
        'pnlSheet
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.btnMakeShomeiNegai)
        Me.pnlSheet.Controls.Add(Me.txtCheckDate)
        Me.pnlSheet.Controls.Add(Me.lblCheckDate)
        Me.pnlSheet.Controls.Add(Me.pnlKyokaGyoshu)
        Me.pnlSheet.Controls.Add(Me.btnGyoshuSansho)
        Me.pnlSheet.Controls.Add(Me.txtBiko)
        Me.pnlSheet.Controls.Add(Me.lblBiko)
        Me.pnlSheet.Controls.Add(Me.txtTeishutsuSaki)
        Me.pnlSheet.Controls.Add(Me.lblTeishutsuSaki)
        Me.pnlSheet.Controls.Add(Me.txtShiyoMokuteki)
        Me.pnlSheet.Controls.Add(Me.lblShiyoMokuteki)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(620, 425)
        Me.pnlSheet.TabIndex = 0
        'btnMakeShomeiNegai
        Me.btnMakeShomeiNegai.Location = New System.Drawing.Point(217, 360)
        Me.btnMakeShomeiNegai.Name = "btnMakeShomeiNegai"
        Me.btnMakeShomeiNegai.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnMakeShomeiNegai.Size = New System.Drawing.Size(185, 40)
        Me.btnMakeShomeiNegai.TabIndex = 15
        Me.btnMakeShomeiNegai.Text = "証明願を作成する（&M）"
        Me.btnMakeShomeiNegai.UseVisualStyleBackColor = True
        'txtCheckDate
        Me.txtCheckDate.Location = New System.Drawing.Point(354, 317)
        Me.txtCheckDate.Name = "txtCheckDate"
        Me.txtCheckDate.Size = New System.Drawing.Size(145, 23)
        Me.txtCheckDate.TabIndex = 14
        Me.txtCheckDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblCheckDate
        Me.lblCheckDate.AutoSize = True
        Me.lblCheckDate.Location = New System.Drawing.Point(20, 320)
        Me.lblCheckDate.Name = "lblCheckDate"
        Me.lblCheckDate.Size = New System.Drawing.Size(328, 16)
        Me.lblCheckDate.TabIndex = 13
        Me.lblCheckDate.Text = "上記のとおり相違ないことを証明する。　　　証明日"
        'pnlKyokaGyoshu
        Me.pnlKyokaGyoshu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSeiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSeiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShobo)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShobo)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSuido)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSuido)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTategu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTategu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakusei)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakusei)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkZoen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblZoen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenkiTsushin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenkiTsushin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNetsuZetsuen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNetsuZetsuen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKikaiKigu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKikaiKigu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNaiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNaiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBosui)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBosui)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkToso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblToso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkGlass)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblGlass)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBankin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBankin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShunsetsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShunsetsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkHoso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblHoso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTekkin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTekkin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKoKozobutsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKoKozobutsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTile)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTile)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenki)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenki)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkYane)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblYane)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkIshi)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblIshi)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTobiDoko)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTobiDoko)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDaiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDaiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKenchiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKenchiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDoboku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDoboku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKyokaGyoshu)
        Me.pnlKyokaGyoshu.Location = New System.Drawing.Point(20, 226)
        Me.pnlKyokaGyoshu.Name = "pnlKyokaGyoshu"
        Me.pnlKyokaGyoshu.Size = New System.Drawing.Size(575, 75)
        Me.pnlKyokaGyoshu.TabIndex = 12
        'chkSeiso
        Me.chkSeiso.AutoSize = True
        Me.chkSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso.Location = New System.Drawing.Point(551, 51)
        Me.chkSeiso.Name = "chkSeiso"
        Me.chkSeiso.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso.TabIndex = 56
        Me.chkSeiso.UseVisualStyleBackColor = True
        'lblSeiso
        Me.lblSeiso.AutoSize = True
        Me.lblSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso.Location = New System.Drawing.Point(547, 33)
        Me.lblSeiso.Name = "lblSeiso"
        Me.lblSeiso.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso.TabIndex = 55
        Me.lblSeiso.Text = "清"
        'chkShobo
        Me.chkShobo.AutoSize = True
        Me.chkShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo.Location = New System.Drawing.Point(530, 51)
        Me.chkShobo.Name = "chkShobo"
        Me.chkShobo.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo.TabIndex = 54
        Me.chkShobo.UseVisualStyleBackColor = True
        'lblShobo
        Me.lblShobo.AutoSize = True
        Me.lblShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo.Location = New System.Drawing.Point(526, 33)
        Me.lblShobo.Name = "lblShobo"
        Me.lblShobo.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo.TabIndex = 53
        Me.lblShobo.Text = "消"
        'chkSuido
        Me.chkSuido.AutoSize = True
        Me.chkSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido.Location = New System.Drawing.Point(510, 51)
        Me.chkSuido.Name = "chkSuido"
        Me.chkSuido.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido.TabIndex = 52
        Me.chkSuido.UseVisualStyleBackColor = True
        'lblSuido
        Me.lblSuido.AutoSize = True
        Me.lblSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido.Location = New System.Drawing.Point(506, 33)
        Me.lblSuido.Name = "lblSuido"
        Me.lblSuido.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido.TabIndex = 51
        Me.lblSuido.Text = "水"
        'chkTategu
        Me.chkTategu.AutoSize = True
        Me.chkTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu.Location = New System.Drawing.Point(490, 51)
        Me.chkTategu.Name = "chkTategu"
        Me.chkTategu.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu.TabIndex = 50
        Me.chkTategu.UseVisualStyleBackColor = True
        'lblTategu
        Me.lblTategu.AutoSize = True
        Me.lblTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu.Location = New System.Drawing.Point(486, 33)
        Me.lblTategu.Name = "lblTategu"
        Me.lblTategu.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu.TabIndex = 49
        Me.lblTategu.Text = "具"
        'chkSakusei
        Me.chkSakusei.AutoSize = True
        Me.chkSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei.Location = New System.Drawing.Point(470, 51)
        Me.chkSakusei.Name = "chkSakusei"
        Me.chkSakusei.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei.TabIndex = 48
        Me.chkSakusei.UseVisualStyleBackColor = True
        'lblSakusei
        Me.lblSakusei.AutoSize = True
        Me.lblSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei.Location = New System.Drawing.Point(466, 33)
        Me.lblSakusei.Name = "lblSakusei"
        Me.lblSakusei.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei.TabIndex = 47
        Me.lblSakusei.Text = "井"
        'chkZoen
        Me.chkZoen.AutoSize = True
        Me.chkZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen.Location = New System.Drawing.Point(450, 51)
        Me.chkZoen.Name = "chkZoen"
        Me.chkZoen.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen.TabIndex = 46
        Me.chkZoen.UseVisualStyleBackColor = True
        'lblZoen
        Me.lblZoen.AutoSize = True
        Me.lblZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen.Location = New System.Drawing.Point(446, 33)
        Me.lblZoen.Name = "lblZoen"
        Me.lblZoen.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen.TabIndex = 45
        Me.lblZoen.Text = "園"
        'chkDenkiTsushin
        Me.chkDenkiTsushin.AutoSize = True
        Me.chkDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin.Location = New System.Drawing.Point(430, 51)
        Me.chkDenkiTsushin.Name = "chkDenkiTsushin"
        Me.chkDenkiTsushin.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin.TabIndex = 44
        Me.chkDenkiTsushin.UseVisualStyleBackColor = True
        'lblDenkiTsushin
        Me.lblDenkiTsushin.AutoSize = True
        Me.lblDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin.Location = New System.Drawing.Point(426, 33)
        Me.lblDenkiTsushin.Name = "lblDenkiTsushin"
        Me.lblDenkiTsushin.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin.TabIndex = 43
        Me.lblDenkiTsushin.Text = "通"
        'chkNetsuZetsuen
        Me.chkNetsuZetsuen.AutoSize = True
        Me.chkNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen.Location = New System.Drawing.Point(410, 51)
        Me.chkNetsuZetsuen.Name = "chkNetsuZetsuen"
        Me.chkNetsuZetsuen.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen.TabIndex = 42
        Me.chkNetsuZetsuen.UseVisualStyleBackColor = True
        'lblNetsuZetsuen
        Me.lblNetsuZetsuen.AutoSize = True
        Me.lblNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen.Location = New System.Drawing.Point(406, 33)
        Me.lblNetsuZetsuen.Name = "lblNetsuZetsuen"
        Me.lblNetsuZetsuen.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen.TabIndex = 41
        Me.lblNetsuZetsuen.Text = "絶"
        'chkKikaiKigu
        Me.chkKikaiKigu.AutoSize = True
        Me.chkKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu.Location = New System.Drawing.Point(390, 51)
        Me.chkKikaiKigu.Name = "chkKikaiKigu"
        Me.chkKikaiKigu.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu.TabIndex = 40
        Me.chkKikaiKigu.UseVisualStyleBackColor = True
        'lblKikaiKigu
        Me.lblKikaiKigu.AutoSize = True
        Me.lblKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu.Location = New System.Drawing.Point(386, 33)
        Me.lblKikaiKigu.Name = "lblKikaiKigu"
        Me.lblKikaiKigu.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu.TabIndex = 39
        Me.lblKikaiKigu.Text = "機"
        'chkNaiso
        Me.chkNaiso.AutoSize = True
        Me.chkNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso.Location = New System.Drawing.Point(370, 51)
        Me.chkNaiso.Name = "chkNaiso"
        Me.chkNaiso.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso.TabIndex = 38
        Me.chkNaiso.UseVisualStyleBackColor = True
        'lblNaiso
        Me.lblNaiso.AutoSize = True
        Me.lblNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso.Location = New System.Drawing.Point(367, 33)
        Me.lblNaiso.Name = "lblNaiso"
        Me.lblNaiso.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso.TabIndex = 37
        Me.lblNaiso.Text = "内"
        'chkBosui
        Me.chkBosui.AutoSize = True
        Me.chkBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui.Location = New System.Drawing.Point(350, 51)
        Me.chkBosui.Name = "chkBosui"
        Me.chkBosui.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui.TabIndex = 36
        Me.chkBosui.UseVisualStyleBackColor = True
        'lblBosui
        Me.lblBosui.AutoSize = True
        Me.lblBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui.Location = New System.Drawing.Point(346, 33)
        Me.lblBosui.Name = "lblBosui"
        Me.lblBosui.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui.TabIndex = 35
        Me.lblBosui.Text = "防"
        'chkToso
        Me.chkToso.AutoSize = True
        Me.chkToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso.Location = New System.Drawing.Point(330, 51)
        Me.chkToso.Name = "chkToso"
        Me.chkToso.Size = New System.Drawing.Size(15, 14)
        Me.chkToso.TabIndex = 34
        Me.chkToso.UseVisualStyleBackColor = True
        'lblToso
        Me.lblToso.AutoSize = True
        Me.lblToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso.Location = New System.Drawing.Point(326, 33)
        Me.lblToso.Name = "lblToso"
        Me.lblToso.Size = New System.Drawing.Size(22, 15)
        Me.lblToso.TabIndex = 33
        Me.lblToso.Text = "塗"
        'chkGlass
        Me.chkGlass.AutoSize = True
        Me.chkGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass.Location = New System.Drawing.Point(310, 51)
        Me.chkGlass.Name = "chkGlass"
        Me.chkGlass.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass.TabIndex = 32
        Me.chkGlass.UseVisualStyleBackColor = True
        'lblGlass
        Me.lblGlass.AutoSize = True
        Me.lblGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass.Location = New System.Drawing.Point(308, 33)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass.TabIndex = 31
        Me.lblGlass.Text = "ガ"
        'chkBankin
        Me.chkBankin.AutoSize = True
        Me.chkBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin.Location = New System.Drawing.Point(290, 51)
        Me.chkBankin.Name = "chkBankin"
        Me.chkBankin.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin.TabIndex = 30
        Me.chkBankin.UseVisualStyleBackColor = True
        'lblBankin
        Me.lblBankin.AutoSize = True
        Me.lblBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin.Location = New System.Drawing.Point(286, 33)
        Me.lblBankin.Name = "lblBankin"
        Me.lblBankin.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin.TabIndex = 29
        Me.lblBankin.Text = "板"
        'chkShunsetsu
        Me.chkShunsetsu.AutoSize = True
        Me.chkShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu.Location = New System.Drawing.Point(269, 51)
        Me.chkShunsetsu.Name = "chkShunsetsu"
        Me.chkShunsetsu.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu.TabIndex = 28
        Me.chkShunsetsu.UseVisualStyleBackColor = True
        'lblShunsetsu
        Me.lblShunsetsu.AutoSize = True
        Me.lblShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu.Location = New System.Drawing.Point(265, 35)
        Me.lblShunsetsu.Name = "lblShunsetsu"
        Me.lblShunsetsu.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu.TabIndex = 27
        Me.lblShunsetsu.Text = "しゅ"
        'chkHoso
        Me.chkHoso.AutoSize = True
        Me.chkHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso.Location = New System.Drawing.Point(248, 51)
        Me.chkHoso.Name = "chkHoso"
        Me.chkHoso.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso.TabIndex = 26
        Me.chkHoso.UseVisualStyleBackColor = True
        'lblHoso
        Me.lblHoso.AutoSize = True
        Me.lblHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso.Location = New System.Drawing.Point(245, 33)
        Me.lblHoso.Name = "lblHoso"
        Me.lblHoso.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso.TabIndex = 25
        Me.lblHoso.Text = "ほ"
        'chkTekkin
        Me.chkTekkin.AutoSize = True
        Me.chkTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin.Location = New System.Drawing.Point(228, 51)
        Me.chkTekkin.Name = "chkTekkin"
        Me.chkTekkin.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin.TabIndex = 24
        Me.chkTekkin.UseVisualStyleBackColor = True
        'lblTekkin
        Me.lblTekkin.AutoSize = True
        Me.lblTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin.Location = New System.Drawing.Point(224, 33)
        Me.lblTekkin.Name = "lblTekkin"
        Me.lblTekkin.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin.TabIndex = 23
        Me.lblTekkin.Text = "筋"
        'chkKoKozobutsu
        Me.chkKoKozobutsu.AutoSize = True
        Me.chkKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu.Location = New System.Drawing.Point(208, 51)
        Me.chkKoKozobutsu.Name = "chkKoKozobutsu"
        Me.chkKoKozobutsu.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu.TabIndex = 22
        Me.chkKoKozobutsu.UseVisualStyleBackColor = True
        'lblKoKozobutsu
        Me.lblKoKozobutsu.AutoSize = True
        Me.lblKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu.Location = New System.Drawing.Point(204, 33)
        Me.lblKoKozobutsu.Name = "lblKoKozobutsu"
        Me.lblKoKozobutsu.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu.TabIndex = 21
        Me.lblKoKozobutsu.Text = "鋼"
        'chkTile
        Me.chkTile.AutoSize = True
        Me.chkTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile.Location = New System.Drawing.Point(188, 51)
        Me.chkTile.Name = "chkTile"
        Me.chkTile.Size = New System.Drawing.Size(15, 14)
        Me.chkTile.TabIndex = 20
        Me.chkTile.UseVisualStyleBackColor = True
        'lblTile
        Me.lblTile.AutoSize = True
        Me.lblTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile.Location = New System.Drawing.Point(187, 33)
        Me.lblTile.Name = "lblTile"
        Me.lblTile.Size = New System.Drawing.Size(17, 15)
        Me.lblTile.TabIndex = 19
        Me.lblTile.Text = "タ"
        'chkKan
        Me.chkKan.AutoSize = True
        Me.chkKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan.Location = New System.Drawing.Point(168, 51)
        Me.chkKan.Name = "chkKan"
        Me.chkKan.Size = New System.Drawing.Size(15, 14)
        Me.chkKan.TabIndex = 18
        Me.chkKan.UseVisualStyleBackColor = True
        'lblKan
        Me.lblKan.AutoSize = True
        Me.lblKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan.Location = New System.Drawing.Point(164, 33)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(22, 15)
        Me.lblKan.TabIndex = 17
        Me.lblKan.Text = "管"
        'chkDenki
        Me.chkDenki.AutoSize = True
        Me.chkDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki.Location = New System.Drawing.Point(148, 51)
        Me.chkDenki.Name = "chkDenki"
        Me.chkDenki.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki.TabIndex = 16
        Me.chkDenki.UseVisualStyleBackColor = True
        'lblDenki
        Me.lblDenki.AutoSize = True
        Me.lblDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki.Location = New System.Drawing.Point(144, 33)
        Me.lblDenki.Name = "lblDenki"
        Me.lblDenki.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki.TabIndex = 15
        Me.lblDenki.Text = "電"
        'chkYane
        Me.chkYane.AutoSize = True
        Me.chkYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane.Location = New System.Drawing.Point(128, 51)
        Me.chkYane.Name = "chkYane"
        Me.chkYane.Size = New System.Drawing.Size(15, 14)
        Me.chkYane.TabIndex = 14
        Me.chkYane.UseVisualStyleBackColor = True
        'lblYane
        Me.lblYane.AutoSize = True
        Me.lblYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane.Location = New System.Drawing.Point(124, 33)
        Me.lblYane.Name = "lblYane"
        Me.lblYane.Size = New System.Drawing.Size(22, 15)
        Me.lblYane.TabIndex = 13
        Me.lblYane.Text = "屋"
        'chkIshi
        Me.chkIshi.AutoSize = True
        Me.chkIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi.Location = New System.Drawing.Point(108, 51)
        Me.chkIshi.Name = "chkIshi"
        Me.chkIshi.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi.TabIndex = 12
        Me.chkIshi.UseVisualStyleBackColor = True
        'lblIshi
        Me.lblIshi.AutoSize = True
        Me.lblIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi.Location = New System.Drawing.Point(104, 33)
        Me.lblIshi.Name = "lblIshi"
        Me.lblIshi.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi.TabIndex = 11
        Me.lblIshi.Text = "石"
        'chkTobiDoko
        Me.chkTobiDoko.AutoSize = True
        Me.chkTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko.Location = New System.Drawing.Point(88, 51)
        Me.chkTobiDoko.Name = "chkTobiDoko"
        Me.chkTobiDoko.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko.TabIndex = 10
        Me.chkTobiDoko.UseVisualStyleBackColor = True
        'lblTobiDoko
        Me.lblTobiDoko.AutoSize = True
        Me.lblTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko.Location = New System.Drawing.Point(88, 33)
        Me.lblTobiDoko.Name = "lblTobiDoko"
        Me.lblTobiDoko.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko.TabIndex = 9
        Me.lblTobiDoko.Text = "と"
        'chkSakan
        Me.chkSakan.AutoSize = True
        Me.chkSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan.Location = New System.Drawing.Point(68, 51)
        Me.chkSakan.Name = "chkSakan"
        Me.chkSakan.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan.TabIndex = 8
        Me.chkSakan.UseVisualStyleBackColor = True
        'lblSakan
        Me.lblSakan.AutoSize = True
        Me.lblSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan.Location = New System.Drawing.Point(64, 33)
        Me.lblSakan.Name = "lblSakan"
        Me.lblSakan.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan.TabIndex = 7
        Me.lblSakan.Text = "左"
        'chkDaiku
        Me.chkDaiku.AutoSize = True
        Me.chkDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku.Location = New System.Drawing.Point(48, 51)
        Me.chkDaiku.Name = "chkDaiku"
        Me.chkDaiku.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku.TabIndex = 6
        Me.chkDaiku.UseVisualStyleBackColor = True
        'lblDaiku
        Me.lblDaiku.AutoSize = True
        Me.lblDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku.Location = New System.Drawing.Point(44, 33)
        Me.lblDaiku.Name = "lblDaiku"
        Me.lblDaiku.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku.TabIndex = 5
        Me.lblDaiku.Text = "大"
        'chkKenchiku
        Me.chkKenchiku.AutoSize = True
        Me.chkKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku.Location = New System.Drawing.Point(28, 51)
        Me.chkKenchiku.Name = "chkKenchiku"
        Me.chkKenchiku.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku.TabIndex = 4
        Me.chkKenchiku.UseVisualStyleBackColor = True
        'lblKenchiku
        Me.lblKenchiku.AutoSize = True
        Me.lblKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku.Location = New System.Drawing.Point(24, 33)
        Me.lblKenchiku.Name = "lblKenchiku"
        Me.lblKenchiku.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku.TabIndex = 3
        Me.lblKenchiku.Text = "建"
        'chkDoboku
        Me.chkDoboku.AutoSize = True
        Me.chkDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku.Location = New System.Drawing.Point(8, 51)
        Me.chkDoboku.Name = "chkDoboku"
        Me.chkDoboku.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku.TabIndex = 2
        Me.chkDoboku.UseVisualStyleBackColor = True
        'lblDoboku
        Me.lblDoboku.AutoSize = True
        Me.lblDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku.Location = New System.Drawing.Point(4, 33)
        Me.lblDoboku.Name = "lblDoboku"
        Me.lblDoboku.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku.TabIndex = 1
        Me.lblDoboku.Text = "土"
        'lblKyokaGyoshu
        Me.lblKyokaGyoshu.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKyokaGyoshu.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKyokaGyoshu.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKyokaGyoshu.Location = New System.Drawing.Point(0, 0)
        Me.lblKyokaGyoshu.Name = "lblKyokaGyoshu"
        Me.lblKyokaGyoshu.Size = New System.Drawing.Size(573, 25)
        Me.lblKyokaGyoshu.TabIndex = 0
        Me.lblKyokaGyoshu.Text = "許可を受けた建設業の種類"
        Me.lblKyokaGyoshu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnGyoshuSansho
        Me.btnGyoshuSansho.Location = New System.Drawing.Point(20, 190)
        Me.btnGyoshuSansho.Name = "btnGyoshuSansho"
        Me.btnGyoshuSansho.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnGyoshuSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnGyoshuSansho.TabIndex = 11
        Me.btnGyoshuSansho.Text = "許可業種参照（&G）"
        Me.btnGyoshuSansho.UseVisualStyleBackColor = True
        'txtBiko
        Me.txtBiko.Location = New System.Drawing.Point(143, 147)
        Me.txtBiko.Name = "txtBiko"
        Me.txtBiko.Size = New System.Drawing.Size(360, 23)
        Me.txtBiko.TabIndex = 10
        'lblBiko
        Me.lblBiko.AutoSize = True
        Me.lblBiko.Location = New System.Drawing.Point(20, 150)
        Me.lblBiko.Name = "lblBiko"
        Me.lblBiko.Size = New System.Drawing.Size(56, 16)
        Me.lblBiko.TabIndex = 9
        Me.lblBiko.Text = "備　 考"
        'txtTeishutsuSaki
        Me.txtTeishutsuSaki.Location = New System.Drawing.Point(143, 107)
        Me.txtTeishutsuSaki.Name = "txtTeishutsuSaki"
        Me.txtTeishutsuSaki.Size = New System.Drawing.Size(200, 23)
        Me.txtTeishutsuSaki.TabIndex = 8
        'lblTeishutsuSaki
        Me.lblTeishutsuSaki.AutoSize = True
        Me.lblTeishutsuSaki.Location = New System.Drawing.Point(20, 110)
        Me.lblTeishutsuSaki.Name = "lblTeishutsuSaki"
        Me.lblTeishutsuSaki.Size = New System.Drawing.Size(56, 16)
        Me.lblTeishutsuSaki.TabIndex = 7
        Me.lblTeishutsuSaki.Text = "提出先"
        'txtShiyoMokuteki
        Me.txtShiyoMokuteki.Location = New System.Drawing.Point(143, 67)
        Me.txtShiyoMokuteki.Name = "txtShiyoMokuteki"
        Me.txtShiyoMokuteki.Size = New System.Drawing.Size(360, 23)
        Me.txtShiyoMokuteki.TabIndex = 6
        'lblShiyoMokuteki
        Me.lblShiyoMokuteki.AutoSize = True
        Me.lblShiyoMokuteki.Location = New System.Drawing.Point(20, 70)
        Me.lblShiyoMokuteki.Name = "lblShiyoMokuteki"
        Me.lblShiyoMokuteki.Size = New System.Drawing.Size(117, 16)
        Me.lblShiyoMokuteki.TabIndex = 5
        Me.lblShiyoMokuteki.Text = "証明の使用目的"
        'txtSubmitDate
        Me.txtSubmitDate.Location = New System.Drawing.Point(450, 29)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSubmitDate
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(388, 32)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 3
        Me.lblSubmitDate.Text = "申請日"
        'btnInputShinseisha
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 21)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 2
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        'lblTitle
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(253, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(116, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "許可証明願"
        'pnlTitleBack
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(258, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(116, 22)
        Me.pnlTitleBack.TabIndex = 1
        'pnlShadow
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(669, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        'frmKyokaShomeiHyogo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(702, 551)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaShomei)
        Me.Controls.Add(Me.mnuKyokaShomei)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKyokaShomei
        Me.Name = "frmKyokaShomeiHyogo"
        Me.Text = "許可証明願"
        Me.mnuKyokaShomei.ResumeLayout(False)
        Me.mnuKyokaShomei.PerformLayout()
        Me.tlbKyokaShomei.ResumeLayout(False)
        Me.tlbKyokaShomei.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlKyokaGyoshu.ResumeLayout(False)
        Me.pnlKyokaGyoshu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
