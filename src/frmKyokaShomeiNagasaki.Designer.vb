Partial Class frmKyokaShomeiNagasaki
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaShomeiNagasaki))
        Me.mnuKyokaShomei = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbKyokaShomei = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label()
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox()
        Me.pnlKyokaGyoshu = New System.Windows.Forms.Panel()
        Me.txtSeiso = New System.Windows.Forms.TextBox()
        Me.lblSeiso = New System.Windows.Forms.Label()
        Me.txtShobo = New System.Windows.Forms.TextBox()
        Me.lblShobo = New System.Windows.Forms.Label()
        Me.txtSuido = New System.Windows.Forms.TextBox()
        Me.lblSuido = New System.Windows.Forms.Label()
        Me.txtTategu = New System.Windows.Forms.TextBox()
        Me.lblTategu = New System.Windows.Forms.Label()
        Me.txtSakusei = New System.Windows.Forms.TextBox()
        Me.lblSakusei = New System.Windows.Forms.Label()
        Me.txtZoen = New System.Windows.Forms.TextBox()
        Me.lblZoen = New System.Windows.Forms.Label()
        Me.txtDenkiTsushin = New System.Windows.Forms.TextBox()
        Me.lblDenkiTsushin = New System.Windows.Forms.Label()
        Me.txtNetsuZetsuen = New System.Windows.Forms.TextBox()
        Me.lblNetsuZetsuen = New System.Windows.Forms.Label()
        Me.txtKikaiKigu = New System.Windows.Forms.TextBox()
        Me.lblKikaiKigu = New System.Windows.Forms.Label()
        Me.txtNaiso = New System.Windows.Forms.TextBox()
        Me.lblNaiso = New System.Windows.Forms.Label()
        Me.txtBosui = New System.Windows.Forms.TextBox()
        Me.lblBosui = New System.Windows.Forms.Label()
        Me.txtToso = New System.Windows.Forms.TextBox()
        Me.lblToso = New System.Windows.Forms.Label()
        Me.txtGlass = New System.Windows.Forms.TextBox()
        Me.lblGlass = New System.Windows.Forms.Label()
        Me.txtBankin = New System.Windows.Forms.TextBox()
        Me.lblBankin = New System.Windows.Forms.Label()
        Me.txtShunsetsu = New System.Windows.Forms.TextBox()
        Me.lblShunsetsu = New System.Windows.Forms.Label()
        Me.txtHoso = New System.Windows.Forms.TextBox()
        Me.lblHoso = New System.Windows.Forms.Label()
        Me.txtTekkin = New System.Windows.Forms.TextBox()
        Me.lblTekkin = New System.Windows.Forms.Label()
        Me.txtKoKozobutsu = New System.Windows.Forms.TextBox()
        Me.lblKoKozobutsu = New System.Windows.Forms.Label()
        Me.txtTile = New System.Windows.Forms.TextBox()
        Me.lblTile = New System.Windows.Forms.Label()
        Me.txtKan = New System.Windows.Forms.TextBox()
        Me.lblKan = New System.Windows.Forms.Label()
        Me.txtDenki = New System.Windows.Forms.TextBox()
        Me.lblDenki = New System.Windows.Forms.Label()
        Me.txtYane = New System.Windows.Forms.TextBox()
        Me.lblYane = New System.Windows.Forms.Label()
        Me.txtIshi = New System.Windows.Forms.TextBox()
        Me.lblIshi = New System.Windows.Forms.Label()
        Me.txtTobiDoko = New System.Windows.Forms.TextBox()
        Me.lblTobiDoko = New System.Windows.Forms.Label()
        Me.txtSakan = New System.Windows.Forms.TextBox()
        Me.lblSakan = New System.Windows.Forms.Label()
        Me.txtDaiku = New System.Windows.Forms.TextBox()
        Me.lblDaiku = New System.Windows.Forms.Label()
        Me.txtKenchiku = New System.Windows.Forms.TextBox()
        Me.lblKenchiku = New System.Windows.Forms.Label()
        Me.txtDoboku = New System.Windows.Forms.TextBox()
        Me.lblDoboku = New System.Windows.Forms.Label()
        Me.lblKyokaGyoshu = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtPmtDate = New System.Windows.Forms.TextBox()
        Me.lblPmtDate = New System.Windows.Forms.Label()
        Me.btnGyoshuSansho = New System.Windows.Forms.Button()
        Me.txtSubmitDate = New System.Windows.Forms.TextBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuKyokaShomei.SuspendLayout()
        Me.tlbKyokaShomei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlKyokaGyoshu.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKyokaShomei
        '
        Me.mnuKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKyokaShomei.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaShomei.Name = "mnuKyokaShomei"
        Me.mnuKyokaShomei.Size = New System.Drawing.Size(832, 24)
        Me.mnuKyokaShomei.TabIndex = 0
        Me.mnuKyokaShomei.Text = "建設業許可証明書交付願メニュー"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(70, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(195, 22)
        Me.mnuFileSave.Text = "上書き保存(&S)"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(192, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(195, 22)
        Me.mnuFilePrint.Text = "印刷(&P)"
        '
        'mnuFilePreview
        '
        Me.mnuFilePreview.Name = "mnuFilePreview"
        Me.mnuFilePreview.Size = New System.Drawing.Size(195, 22)
        Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(192, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(195, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        '
        'tlbKyokaShomei
        '
        Me.tlbKyokaShomei.AutoSize = False
        Me.tlbKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKyokaShomei.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaShomei.Name = "tlbKyokaShomei"
        Me.tlbKyokaShomei.Size = New System.Drawing.Size(832, 50)
        Me.tlbKyokaShomei.TabIndex = 1
        Me.tlbKyokaShomei.Text = "建設業許可証明書交付願ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(832, 282)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.pnlKyokaGyoshu)
        Me.pnlSheet.Controls.Add(Me.lblKyokaGyoshu)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.txtPmtDate)
        Me.pnlSheet.Controls.Add(Me.lblPmtDate)
        Me.pnlSheet.Controls.Add(Me.btnGyoshuSansho)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(755, 230)
        Me.pnlSheet.TabIndex = 0
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(527, 85)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 12
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(584, 58)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 5
        '
        'pnlKyokaGyoshu
        '
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtSeiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSeiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtShobo)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShobo)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtSuido)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSuido)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtTategu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTategu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtSakusei)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakusei)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtZoen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblZoen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtDenkiTsushin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenkiTsushin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtNetsuZetsuen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNetsuZetsuen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtKikaiKigu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKikaiKigu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtNaiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNaiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtBosui)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBosui)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtToso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblToso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtGlass)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblGlass)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtBankin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBankin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtShunsetsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShunsetsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtHoso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblHoso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtTekkin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTekkin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtKoKozobutsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKoKozobutsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtTile)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTile)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtKan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtDenki)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenki)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtYane)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblYane)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtIshi)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblIshi)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtTobiDoko)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTobiDoko)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtSakan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtDaiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDaiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtKenchiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKenchiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.txtDoboku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDoboku)
        Me.pnlKyokaGyoshu.Location = New System.Drawing.Point(190, 155)
        Me.pnlKyokaGyoshu.Name = "pnlKyokaGyoshu"
        Me.pnlKyokaGyoshu.Size = New System.Drawing.Size(545, 50)
        Me.pnlKyokaGyoshu.TabIndex = 10
        '
        'txtSeiso
        '
        Me.txtSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeiso.Location = New System.Drawing.Point(519, 23)
        Me.txtSeiso.MaxLength = 1
        Me.txtSeiso.Name = "txtSeiso"
        Me.txtSeiso.Size = New System.Drawing.Size(20, 22)
        Me.txtSeiso.TabIndex = 55
        Me.txtSeiso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSeiso
        '
        Me.lblSeiso.AutoSize = True
        Me.lblSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso.Location = New System.Drawing.Point(518, 5)
        Me.lblSeiso.Name = "lblSeiso"
        Me.lblSeiso.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso.TabIndex = 54
        Me.lblSeiso.Text = "清"
        '
        'txtShobo
        '
        Me.txtShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShobo.Location = New System.Drawing.Point(500, 23)
        Me.txtShobo.MaxLength = 1
        Me.txtShobo.Name = "txtShobo"
        Me.txtShobo.Size = New System.Drawing.Size(20, 22)
        Me.txtShobo.TabIndex = 53
        Me.txtShobo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblShobo
        '
        Me.lblShobo.AutoSize = True
        Me.lblShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo.Location = New System.Drawing.Point(499, 5)
        Me.lblShobo.Name = "lblShobo"
        Me.lblShobo.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo.TabIndex = 52
        Me.lblShobo.Text = "消"
        '
        'txtSuido
        '
        Me.txtSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuido.Location = New System.Drawing.Point(481, 23)
        Me.txtSuido.MaxLength = 1
        Me.txtSuido.Name = "txtSuido"
        Me.txtSuido.Size = New System.Drawing.Size(20, 22)
        Me.txtSuido.TabIndex = 51
        Me.txtSuido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSuido
        '
        Me.lblSuido.AutoSize = True
        Me.lblSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido.Location = New System.Drawing.Point(480, 5)
        Me.lblSuido.Name = "lblSuido"
        Me.lblSuido.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido.TabIndex = 50
        Me.lblSuido.Text = "水"
        '
        'txtTategu
        '
        Me.txtTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTategu.Location = New System.Drawing.Point(462, 23)
        Me.txtTategu.MaxLength = 1
        Me.txtTategu.Name = "txtTategu"
        Me.txtTategu.Size = New System.Drawing.Size(20, 22)
        Me.txtTategu.TabIndex = 49
        Me.txtTategu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTategu
        '
        Me.lblTategu.AutoSize = True
        Me.lblTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu.Location = New System.Drawing.Point(461, 5)
        Me.lblTategu.Name = "lblTategu"
        Me.lblTategu.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu.TabIndex = 48
        Me.lblTategu.Text = "具"
        '
        'txtSakusei
        '
        Me.txtSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSakusei.Location = New System.Drawing.Point(443, 23)
        Me.txtSakusei.MaxLength = 1
        Me.txtSakusei.Name = "txtSakusei"
        Me.txtSakusei.Size = New System.Drawing.Size(20, 22)
        Me.txtSakusei.TabIndex = 47
        Me.txtSakusei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSakusei
        '
        Me.lblSakusei.AutoSize = True
        Me.lblSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei.Location = New System.Drawing.Point(442, 5)
        Me.lblSakusei.Name = "lblSakusei"
        Me.lblSakusei.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei.TabIndex = 46
        Me.lblSakusei.Text = "井"
        '
        'txtZoen
        '
        Me.txtZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZoen.Location = New System.Drawing.Point(424, 23)
        Me.txtZoen.MaxLength = 1
        Me.txtZoen.Name = "txtZoen"
        Me.txtZoen.Size = New System.Drawing.Size(20, 22)
        Me.txtZoen.TabIndex = 45
        Me.txtZoen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblZoen
        '
        Me.lblZoen.AutoSize = True
        Me.lblZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen.Location = New System.Drawing.Point(423, 5)
        Me.lblZoen.Name = "lblZoen"
        Me.lblZoen.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen.TabIndex = 44
        Me.lblZoen.Text = "園"
        '
        'txtDenkiTsushin
        '
        Me.txtDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenkiTsushin.Location = New System.Drawing.Point(405, 23)
        Me.txtDenkiTsushin.MaxLength = 1
        Me.txtDenkiTsushin.Name = "txtDenkiTsushin"
        Me.txtDenkiTsushin.Size = New System.Drawing.Size(20, 22)
        Me.txtDenkiTsushin.TabIndex = 43
        Me.txtDenkiTsushin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenkiTsushin
        '
        Me.lblDenkiTsushin.AutoSize = True
        Me.lblDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin.Location = New System.Drawing.Point(404, 5)
        Me.lblDenkiTsushin.Name = "lblDenkiTsushin"
        Me.lblDenkiTsushin.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin.TabIndex = 42
        Me.lblDenkiTsushin.Text = "通"
        '
        'txtNetsuZetsuen
        '
        Me.txtNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNetsuZetsuen.Location = New System.Drawing.Point(386, 23)
        Me.txtNetsuZetsuen.MaxLength = 1
        Me.txtNetsuZetsuen.Name = "txtNetsuZetsuen"
        Me.txtNetsuZetsuen.Size = New System.Drawing.Size(20, 22)
        Me.txtNetsuZetsuen.TabIndex = 41
        Me.txtNetsuZetsuen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNetsuZetsuen
        '
        Me.lblNetsuZetsuen.AutoSize = True
        Me.lblNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen.Location = New System.Drawing.Point(385, 5)
        Me.lblNetsuZetsuen.Name = "lblNetsuZetsuen"
        Me.lblNetsuZetsuen.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen.TabIndex = 40
        Me.lblNetsuZetsuen.Text = "絶"
        '
        'txtKikaiKigu
        '
        Me.txtKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKikaiKigu.Location = New System.Drawing.Point(367, 23)
        Me.txtKikaiKigu.MaxLength = 1
        Me.txtKikaiKigu.Name = "txtKikaiKigu"
        Me.txtKikaiKigu.Size = New System.Drawing.Size(20, 22)
        Me.txtKikaiKigu.TabIndex = 39
        Me.txtKikaiKigu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKikaiKigu
        '
        Me.lblKikaiKigu.AutoSize = True
        Me.lblKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu.Location = New System.Drawing.Point(366, 5)
        Me.lblKikaiKigu.Name = "lblKikaiKigu"
        Me.lblKikaiKigu.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu.TabIndex = 38
        Me.lblKikaiKigu.Text = "機"
        '
        'txtNaiso
        '
        Me.txtNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNaiso.Location = New System.Drawing.Point(348, 23)
        Me.txtNaiso.MaxLength = 1
        Me.txtNaiso.Name = "txtNaiso"
        Me.txtNaiso.Size = New System.Drawing.Size(20, 22)
        Me.txtNaiso.TabIndex = 37
        Me.txtNaiso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNaiso
        '
        Me.lblNaiso.AutoSize = True
        Me.lblNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso.Location = New System.Drawing.Point(347, 5)
        Me.lblNaiso.Name = "lblNaiso"
        Me.lblNaiso.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso.TabIndex = 36
        Me.lblNaiso.Text = "内"
        '
        'txtBosui
        '
        Me.txtBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBosui.Location = New System.Drawing.Point(329, 23)
        Me.txtBosui.MaxLength = 1
        Me.txtBosui.Name = "txtBosui"
        Me.txtBosui.Size = New System.Drawing.Size(20, 22)
        Me.txtBosui.TabIndex = 35
        Me.txtBosui.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBosui
        '
        Me.lblBosui.AutoSize = True
        Me.lblBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui.Location = New System.Drawing.Point(328, 5)
        Me.lblBosui.Name = "lblBosui"
        Me.lblBosui.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui.TabIndex = 34
        Me.lblBosui.Text = "防"
        '
        'txtToso
        '
        Me.txtToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToso.Location = New System.Drawing.Point(310, 23)
        Me.txtToso.MaxLength = 1
        Me.txtToso.Name = "txtToso"
        Me.txtToso.Size = New System.Drawing.Size(20, 22)
        Me.txtToso.TabIndex = 33
        Me.txtToso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblToso
        '
        Me.lblToso.AutoSize = True
        Me.lblToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso.Location = New System.Drawing.Point(309, 5)
        Me.lblToso.Name = "lblToso"
        Me.lblToso.Size = New System.Drawing.Size(22, 15)
        Me.lblToso.TabIndex = 32
        Me.lblToso.Text = "塗"
        '
        'txtGlass
        '
        Me.txtGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGlass.Location = New System.Drawing.Point(291, 23)
        Me.txtGlass.MaxLength = 1
        Me.txtGlass.Name = "txtGlass"
        Me.txtGlass.Size = New System.Drawing.Size(20, 22)
        Me.txtGlass.TabIndex = 31
        Me.txtGlass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGlass
        '
        Me.lblGlass.AutoSize = True
        Me.lblGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass.Location = New System.Drawing.Point(292, 5)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass.TabIndex = 30
        Me.lblGlass.Text = "ガ"
        '
        'txtBankin
        '
        Me.txtBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBankin.Location = New System.Drawing.Point(272, 23)
        Me.txtBankin.MaxLength = 1
        Me.txtBankin.Name = "txtBankin"
        Me.txtBankin.Size = New System.Drawing.Size(20, 22)
        Me.txtBankin.TabIndex = 29
        Me.txtBankin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBankin
        '
        Me.lblBankin.AutoSize = True
        Me.lblBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin.Location = New System.Drawing.Point(271, 5)
        Me.lblBankin.Name = "lblBankin"
        Me.lblBankin.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin.TabIndex = 28
        Me.lblBankin.Text = "板"
        '
        'txtShunsetsu
        '
        Me.txtShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShunsetsu.Location = New System.Drawing.Point(253, 23)
        Me.txtShunsetsu.MaxLength = 1
        Me.txtShunsetsu.Name = "txtShunsetsu"
        Me.txtShunsetsu.Size = New System.Drawing.Size(20, 22)
        Me.txtShunsetsu.TabIndex = 27
        Me.txtShunsetsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblShunsetsu
        '
        Me.lblShunsetsu.AutoSize = True
        Me.lblShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu.Location = New System.Drawing.Point(252, 7)
        Me.lblShunsetsu.Name = "lblShunsetsu"
        Me.lblShunsetsu.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu.TabIndex = 26
        Me.lblShunsetsu.Text = "しゅ"
        '
        'txtHoso
        '
        Me.txtHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoso.Location = New System.Drawing.Point(234, 23)
        Me.txtHoso.MaxLength = 1
        Me.txtHoso.Name = "txtHoso"
        Me.txtHoso.Size = New System.Drawing.Size(20, 22)
        Me.txtHoso.TabIndex = 25
        Me.txtHoso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHoso
        '
        Me.lblHoso.AutoSize = True
        Me.lblHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso.Location = New System.Drawing.Point(234, 5)
        Me.lblHoso.Name = "lblHoso"
        Me.lblHoso.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso.TabIndex = 24
        Me.lblHoso.Text = "ほ"
        '
        'txtTekkin
        '
        Me.txtTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTekkin.Location = New System.Drawing.Point(215, 23)
        Me.txtTekkin.MaxLength = 1
        Me.txtTekkin.Name = "txtTekkin"
        Me.txtTekkin.Size = New System.Drawing.Size(20, 22)
        Me.txtTekkin.TabIndex = 23
        Me.txtTekkin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTekkin
        '
        Me.lblTekkin.AutoSize = True
        Me.lblTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin.Location = New System.Drawing.Point(214, 5)
        Me.lblTekkin.Name = "lblTekkin"
        Me.lblTekkin.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin.TabIndex = 22
        Me.lblTekkin.Text = "筋"
        '
        'txtKoKozobutsu
        '
        Me.txtKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKoKozobutsu.Location = New System.Drawing.Point(196, 23)
        Me.txtKoKozobutsu.MaxLength = 1
        Me.txtKoKozobutsu.Name = "txtKoKozobutsu"
        Me.txtKoKozobutsu.Size = New System.Drawing.Size(20, 22)
        Me.txtKoKozobutsu.TabIndex = 21
        Me.txtKoKozobutsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKoKozobutsu
        '
        Me.lblKoKozobutsu.AutoSize = True
        Me.lblKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu.Location = New System.Drawing.Point(195, 5)
        Me.lblKoKozobutsu.Name = "lblKoKozobutsu"
        Me.lblKoKozobutsu.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu.TabIndex = 20
        Me.lblKoKozobutsu.Text = "鋼"
        '
        'txtTile
        '
        Me.txtTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTile.Location = New System.Drawing.Point(177, 23)
        Me.txtTile.MaxLength = 1
        Me.txtTile.Name = "txtTile"
        Me.txtTile.Size = New System.Drawing.Size(20, 22)
        Me.txtTile.TabIndex = 19
        Me.txtTile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTile
        '
        Me.lblTile.AutoSize = True
        Me.lblTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile.Location = New System.Drawing.Point(179, 5)
        Me.lblTile.Name = "lblTile"
        Me.lblTile.Size = New System.Drawing.Size(17, 15)
        Me.lblTile.TabIndex = 18
        Me.lblTile.Text = "タ"
        '
        'txtKan
        '
        Me.txtKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKan.Location = New System.Drawing.Point(158, 23)
        Me.txtKan.MaxLength = 1
        Me.txtKan.Name = "txtKan"
        Me.txtKan.Size = New System.Drawing.Size(20, 22)
        Me.txtKan.TabIndex = 17
        Me.txtKan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKan
        '
        Me.lblKan.AutoSize = True
        Me.lblKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan.Location = New System.Drawing.Point(157, 5)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(22, 15)
        Me.lblKan.TabIndex = 16
        Me.lblKan.Text = "管"
        '
        'txtDenki
        '
        Me.txtDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenki.Location = New System.Drawing.Point(139, 23)
        Me.txtDenki.MaxLength = 1
        Me.txtDenki.Name = "txtDenki"
        Me.txtDenki.Size = New System.Drawing.Size(20, 22)
        Me.txtDenki.TabIndex = 15
        Me.txtDenki.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenki
        '
        Me.lblDenki.AutoSize = True
        Me.lblDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki.Location = New System.Drawing.Point(138, 5)
        Me.lblDenki.Name = "lblDenki"
        Me.lblDenki.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki.TabIndex = 14
        Me.lblDenki.Text = "電"
        '
        'txtYane
        '
        Me.txtYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYane.Location = New System.Drawing.Point(120, 23)
        Me.txtYane.MaxLength = 1
        Me.txtYane.Name = "txtYane"
        Me.txtYane.Size = New System.Drawing.Size(20, 22)
        Me.txtYane.TabIndex = 13
        Me.txtYane.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblYane
        '
        Me.lblYane.AutoSize = True
        Me.lblYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane.Location = New System.Drawing.Point(119, 5)
        Me.lblYane.Name = "lblYane"
        Me.lblYane.Size = New System.Drawing.Size(22, 15)
        Me.lblYane.TabIndex = 12
        Me.lblYane.Text = "屋"
        '
        'txtIshi
        '
        Me.txtIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIshi.Location = New System.Drawing.Point(101, 23)
        Me.txtIshi.MaxLength = 1
        Me.txtIshi.Name = "txtIshi"
        Me.txtIshi.Size = New System.Drawing.Size(20, 22)
        Me.txtIshi.TabIndex = 11
        Me.txtIshi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIshi
        '
        Me.lblIshi.AutoSize = True
        Me.lblIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi.Location = New System.Drawing.Point(100, 5)
        Me.lblIshi.Name = "lblIshi"
        Me.lblIshi.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi.TabIndex = 10
        Me.lblIshi.Text = "石"
        '
        'txtTobiDoko
        '
        Me.txtTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTobiDoko.Location = New System.Drawing.Point(82, 23)
        Me.txtTobiDoko.MaxLength = 1
        Me.txtTobiDoko.Name = "txtTobiDoko"
        Me.txtTobiDoko.Size = New System.Drawing.Size(20, 22)
        Me.txtTobiDoko.TabIndex = 9
        Me.txtTobiDoko.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTobiDoko
        '
        Me.lblTobiDoko.AutoSize = True
        Me.lblTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko.Location = New System.Drawing.Point(86, 5)
        Me.lblTobiDoko.Name = "lblTobiDoko"
        Me.lblTobiDoko.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko.TabIndex = 8
        Me.lblTobiDoko.Text = "と"
        '
        'txtSakan
        '
        Me.txtSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSakan.Location = New System.Drawing.Point(63, 23)
        Me.txtSakan.MaxLength = 1
        Me.txtSakan.Name = "txtSakan"
        Me.txtSakan.Size = New System.Drawing.Size(20, 22)
        Me.txtSakan.TabIndex = 7
        Me.txtSakan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSakan
        '
        Me.lblSakan.AutoSize = True
        Me.lblSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan.Location = New System.Drawing.Point(62, 5)
        Me.lblSakan.Name = "lblSakan"
        Me.lblSakan.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan.TabIndex = 6
        Me.lblSakan.Text = "左"
        '
        'txtDaiku
        '
        Me.txtDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDaiku.Location = New System.Drawing.Point(44, 23)
        Me.txtDaiku.MaxLength = 1
        Me.txtDaiku.Name = "txtDaiku"
        Me.txtDaiku.Size = New System.Drawing.Size(20, 22)
        Me.txtDaiku.TabIndex = 5
        Me.txtDaiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDaiku
        '
        Me.lblDaiku.AutoSize = True
        Me.lblDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku.Location = New System.Drawing.Point(43, 5)
        Me.lblDaiku.Name = "lblDaiku"
        Me.lblDaiku.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku.TabIndex = 4
        Me.lblDaiku.Text = "大"
        '
        'txtKenchiku
        '
        Me.txtKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenchiku.Location = New System.Drawing.Point(25, 23)
        Me.txtKenchiku.MaxLength = 1
        Me.txtKenchiku.Name = "txtKenchiku"
        Me.txtKenchiku.Size = New System.Drawing.Size(20, 22)
        Me.txtKenchiku.TabIndex = 3
        Me.txtKenchiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKenchiku
        '
        Me.lblKenchiku.AutoSize = True
        Me.lblKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku.Location = New System.Drawing.Point(24, 5)
        Me.lblKenchiku.Name = "lblKenchiku"
        Me.lblKenchiku.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku.TabIndex = 2
        Me.lblKenchiku.Text = "建"
        '
        'txtDoboku
        '
        Me.txtDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDoboku.Location = New System.Drawing.Point(6, 23)
        Me.txtDoboku.MaxLength = 1
        Me.txtDoboku.Name = "txtDoboku"
        Me.txtDoboku.Size = New System.Drawing.Size(20, 22)
        Me.txtDoboku.TabIndex = 1
        Me.txtDoboku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDoboku
        '
        Me.lblDoboku.AutoSize = True
        Me.lblDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku.Location = New System.Drawing.Point(5, 5)
        Me.lblDoboku.Name = "lblDoboku"
        Me.lblDoboku.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku.TabIndex = 0
        Me.lblDoboku.Text = "土"
        '
        'lblKyokaGyoshu
        '
        Me.lblKyokaGyoshu.AutoSize = True
        Me.lblKyokaGyoshu.Location = New System.Drawing.Point(20, 164)
        Me.lblKyokaGyoshu.Name = "lblKyokaGyoshu"
        Me.lblKyokaGyoshu.Size = New System.Drawing.Size(170, 32)
        Me.lblKyokaGyoshu.TabIndex = 9
        Me.lblKyokaGyoshu.Text = "許可をした建設業の種類" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "〔 1：一般" & Global.Microsoft.VisualBasic.ChrW(12288) & "2：特定 〕"
        Me.lblKyokaGyoshu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(275, 120)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(416, 17)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "※許可をした建設業の中で最も古い許可年月日を入力してください。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPmtDate
        '
        Me.txtPmtDate.Location = New System.Drawing.Point(114, 117)
        Me.txtPmtDate.Name = "txtPmtDate"
        Me.txtPmtDate.Size = New System.Drawing.Size(145, 23)
        Me.txtPmtDate.TabIndex = 7
        Me.txtPmtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPmtDate
        '
        Me.lblPmtDate.AutoSize = True
        Me.lblPmtDate.Location = New System.Drawing.Point(20, 120)
        Me.lblPmtDate.Name = "lblPmtDate"
        Me.lblPmtDate.Size = New System.Drawing.Size(88, 16)
        Me.lblPmtDate.TabIndex = 6
        Me.lblPmtDate.Text = "許可年月日"
        '
        'btnGyoshuSansho
        '
        Me.btnGyoshuSansho.Location = New System.Drawing.Point(20, 70)
        Me.btnGyoshuSansho.Name = "btnGyoshuSansho"
        Me.btnGyoshuSansho.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnGyoshuSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnGyoshuSansho.TabIndex = 6
        Me.btnGyoshuSansho.Text = "許可業種参照（&G）"
        Me.btnGyoshuSansho.UseVisualStyleBackColor = True
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(584, 29)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(522, 32)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 3
        Me.lblSubmitDate.Text = "申請日"
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 21)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 2
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(255, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(242, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可証明書交付願"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(260, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(242, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(799, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKyokaShomeiNagasaki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(832, 356)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaShomei)
        Me.Controls.Add(Me.mnuKyokaShomei)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKyokaShomei
        Me.Name = "frmKyokaShomeiNagasaki"
        Me.Text = "建設業許可証明書交付願"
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
