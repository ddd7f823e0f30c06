Partial Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeishinTeishutsuhyo))
        Me.mnuKeishinTeishutsuhyo = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbKeishinTeishutsuhyo = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.pnlTsumiageUmu = New System.Windows.Forms.Panel
        Me.rdoNashi = New System.Windows.Forms.RadioButton
        Me.rdoAri = New System.Windows.Forms.RadioButton
        Me.lblKanko = New System.Windows.Forms.Label
        Me.pnlTaishoGyoshu = New System.Windows.Forms.Panel
        Me.chkKaitai = New System.Windows.Forms.CheckBox
        Me.lblKaitai = New System.Windows.Forms.Label
        Me.chkSeiso = New System.Windows.Forms.CheckBox
        Me.lblSeiso = New System.Windows.Forms.Label
        Me.chkShobo = New System.Windows.Forms.CheckBox
        Me.lblShobo = New System.Windows.Forms.Label
        Me.chkSuido = New System.Windows.Forms.CheckBox
        Me.lblSuido = New System.Windows.Forms.Label
        Me.chkKengu = New System.Windows.Forms.CheckBox
        Me.lblKengu = New System.Windows.Forms.Label
        Me.chkSakui = New System.Windows.Forms.CheckBox
        Me.lblSakui = New System.Windows.Forms.Label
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
        Me.lblHyokaTaisho = New System.Windows.Forms.Label
        Me.btnGyoshuSansho = New System.Windows.Forms.Button
        Me.pnlShinseiKubun = New System.Windows.Forms.Panel
        Me.rdoSaishinsaMoshitate_Kaisei = New System.Windows.Forms.RadioButton
        Me.rdoMoshitate_Seikyu_Kaisei = New System.Windows.Forms.RadioButton
        Me.rdoSaishinsaMoshitate = New System.Windows.Forms.RadioButton
        Me.rdoMoshitate_Seikyu = New System.Windows.Forms.RadioButton
        Me.rdoHyoteichiSeikyu = New System.Windows.Forms.RadioButton
        Me.rdoHyokaShinsei = New System.Windows.Forms.RadioButton
        Me.rdoShinsei_Seikyu = New System.Windows.Forms.RadioButton
        Me.lblKubun = New System.Windows.Forms.Label
        Me.txtReviewDate = New System.Windows.Forms.TextBox
        Me.lblReviewDate = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtPmtNo = New System.Windows.Forms.TextBox
        Me.lblPmtNo = New System.Windows.Forms.Label
        Me.pnlPermit = New System.Windows.Forms.Panel
        Me.txtPmtYear = New System.Windows.Forms.TextBox
        Me.lblHyphen = New System.Windows.Forms.Label
        Me.chkPmt1 = New System.Windows.Forms.CheckBox
        Me.chkPmt0 = New System.Windows.Forms.CheckBox
        Me.lblRounds = New System.Windows.Forms.Label
        Me.cboMinCode = New System.Windows.Forms.ComboBox
        Me.lblMinCode = New System.Windows.Forms.Label
        Me.cboPost = New System.Windows.Forms.ComboBox
        Me.lblPost = New System.Windows.Forms.Label
        Me.txtApfName = New System.Windows.Forms.TextBox
        Me.lblApfName = New System.Windows.Forms.Label
        Me.txtCorpName = New System.Windows.Forms.TextBox
        Me.lblCorpName = New System.Windows.Forms.Label
        Me.btnKihonSansho = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuKeishinTeishutsuhyo.SuspendLayout()
        Me.tlbKeishinTeishutsuhyo.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlTsumiageUmu.SuspendLayout()
        Me.pnlTaishoGyoshu.SuspendLayout()
        Me.pnlShinseiKubun.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKeishinTeishutsuhyo
        '
        Me.mnuKeishinTeishutsuhyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKeishinTeishutsuhyo.Location = New System.Drawing.Point(0, 0)
        Me.mnuKeishinTeishutsuhyo.Name = "mnuKeishinTeishutsuhyo"
        Me.mnuKeishinTeishutsuhyo.Size = New System.Drawing.Size(744, 24)
        Me.mnuKeishinTeishutsuhyo.TabIndex = 0
        Me.mnuKeishinTeishutsuhyo.Text = "経営規模等評価申請等提出票メニュー"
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
        'tlbKeishinTeishutsuhyo
        '
        Me.tlbKeishinTeishutsuhyo.AutoSize = False
        Me.tlbKeishinTeishutsuhyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKeishinTeishutsuhyo.Location = New System.Drawing.Point(0, 24)
        Me.tlbKeishinTeishutsuhyo.Name = "tlbKeishinTeishutsuhyo"
        Me.tlbKeishinTeishutsuhyo.Size = New System.Drawing.Size(744, 50)
        Me.tlbKeishinTeishutsuhyo.TabIndex = 1
        Me.tlbKeishinTeishutsuhyo.Text = "経営規模等評価申請等提出票ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(744, 817)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.pnlTsumiageUmu)
        Me.pnlSheet.Controls.Add(Me.pnlTaishoGyoshu)
        Me.pnlSheet.Controls.Add(Me.btnGyoshuSansho)
        Me.pnlSheet.Controls.Add(Me.pnlShinseiKubun)
        Me.pnlSheet.Controls.Add(Me.txtReviewDate)
        Me.pnlSheet.Controls.Add(Me.lblReviewDate)
        Me.pnlSheet.Controls.Add(Me.txtAddress)
        Me.pnlSheet.Controls.Add(Me.lblAddress)
        Me.pnlSheet.Controls.Add(Me.txtPmtNo)
        Me.pnlSheet.Controls.Add(Me.lblPmtNo)
        Me.pnlSheet.Controls.Add(Me.pnlPermit)
        Me.pnlSheet.Controls.Add(Me.cboMinCode)
        Me.pnlSheet.Controls.Add(Me.lblMinCode)
        Me.pnlSheet.Controls.Add(Me.cboPost)
        Me.pnlSheet.Controls.Add(Me.lblPost)
        Me.pnlSheet.Controls.Add(Me.txtApfName)
        Me.pnlSheet.Controls.Add(Me.lblApfName)
        Me.pnlSheet.Controls.Add(Me.txtCorpName)
        Me.pnlSheet.Controls.Add(Me.lblCorpName)
        Me.pnlSheet.Controls.Add(Me.btnKihonSansho)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(648, 775)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlTsumiageUmu
        '
        Me.pnlTsumiageUmu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTsumiageUmu.Controls.Add(Me.rdoNashi)
        Me.pnlTsumiageUmu.Controls.Add(Me.rdoAri)
        Me.pnlTsumiageUmu.Controls.Add(Me.lblKanko)
        Me.pnlTsumiageUmu.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTsumiageUmu.Location = New System.Drawing.Point(23, 695)
        Me.pnlTsumiageUmu.Name = "pnlTsumiageUmu"
        Me.pnlTsumiageUmu.Size = New System.Drawing.Size(170, 60)
        Me.pnlTsumiageUmu.TabIndex = 22
        '
        'rdoNashi
        '
        Me.rdoNashi.AutoSize = True
        Me.rdoNashi.Location = New System.Drawing.Point(96, 32)
        Me.rdoNashi.Name = "rdoNashi"
        Me.rdoNashi.Size = New System.Drawing.Size(42, 20)
        Me.rdoNashi.TabIndex = 2
        Me.rdoNashi.TabStop = True
        Me.rdoNashi.Text = "無"
        Me.rdoNashi.UseVisualStyleBackColor = True
        '
        'rdoAri
        '
        Me.rdoAri.AutoSize = True
        Me.rdoAri.Checked = True
        Me.rdoAri.Location = New System.Drawing.Point(36, 32)
        Me.rdoAri.Name = "rdoAri"
        Me.rdoAri.Size = New System.Drawing.Size(42, 20)
        Me.rdoAri.TabIndex = 1
        Me.rdoAri.TabStop = True
        Me.rdoAri.Text = "有"
        Me.rdoAri.UseVisualStyleBackColor = True
        '
        'lblKanko
        '
        Me.lblKanko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKanko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKanko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKanko.Location = New System.Drawing.Point(0, 0)
        Me.lblKanko.Name = "lblKanko"
        Me.lblKanko.Size = New System.Drawing.Size(168, 25)
        Me.lblKanko.TabIndex = 0
        Me.lblKanko.Text = "完成工事高積上の有無"
        Me.lblKanko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTaishoGyoshu
        '
        Me.pnlTaishoGyoshu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKaitai)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKaitai)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkSeiso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblSeiso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkShobo)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblShobo)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkSuido)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblSuido)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKengu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKengu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkSakui)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblSakui)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkZoen)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblZoen)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkDenkiTsushin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblDenkiTsushin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkNetsuZetsuen)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblNetsuZetsuen)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKikaiKigu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKikaiKigu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkNaiso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblNaiso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkBosui)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblBosui)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkToso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblToso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkGlass)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblGlass)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkBankin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblBankin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkShunsetsu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblShunsetsu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkHoso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblHoso)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkTekkin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblTekkin)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKoKozobutsu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKoKozobutsu)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkTile)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblTile)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKan)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKan)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkDenki)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblDenki)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkYane)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblYane)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkIshi)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblIshi)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkTobiDoko)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblTobiDoko)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkSakan)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblSakan)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkDaiku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblDaiku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkKenchiku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblKenchiku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.chkDoboku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblDoboku)
        Me.pnlTaishoGyoshu.Controls.Add(Me.lblHyokaTaisho)
        Me.pnlTaishoGyoshu.Location = New System.Drawing.Point(23, 600)
        Me.pnlTaishoGyoshu.Name = "pnlTaishoGyoshu"
        Me.pnlTaishoGyoshu.Size = New System.Drawing.Size(596, 75)
        Me.pnlTaishoGyoshu.TabIndex = 21
        '
        'chkKaitai
        '
        Me.chkKaitai.AutoSize = True
        Me.chkKaitai.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKaitai.Location = New System.Drawing.Point(571, 51)
        Me.chkKaitai.Name = "chkKaitai"
        Me.chkKaitai.Size = New System.Drawing.Size(15, 14)
        Me.chkKaitai.TabIndex = 58
        Me.chkKaitai.UseVisualStyleBackColor = True
        '
        'lblKaitai
        '
        Me.lblKaitai.AutoSize = True
        Me.lblKaitai.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKaitai.Location = New System.Drawing.Point(567, 33)
        Me.lblKaitai.Name = "lblKaitai"
        Me.lblKaitai.Size = New System.Drawing.Size(22, 15)
        Me.lblKaitai.TabIndex = 57
        Me.lblKaitai.Text = "解"
        '
        'chkSeiso
        '
        Me.chkSeiso.AutoSize = True
        Me.chkSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso.Location = New System.Drawing.Point(551, 51)
        Me.chkSeiso.Name = "chkSeiso"
        Me.chkSeiso.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso.TabIndex = 56
        Me.chkSeiso.UseVisualStyleBackColor = True
        '
        'lblSeiso
        '
        Me.lblSeiso.AutoSize = True
        Me.lblSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso.Location = New System.Drawing.Point(547, 33)
        Me.lblSeiso.Name = "lblSeiso"
        Me.lblSeiso.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso.TabIndex = 55
        Me.lblSeiso.Text = "清"
        '
        'chkShobo
        '
        Me.chkShobo.AutoSize = True
        Me.chkShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo.Location = New System.Drawing.Point(530, 51)
        Me.chkShobo.Name = "chkShobo"
        Me.chkShobo.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo.TabIndex = 54
        Me.chkShobo.UseVisualStyleBackColor = True
        '
        'lblShobo
        '
        Me.lblShobo.AutoSize = True
        Me.lblShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo.Location = New System.Drawing.Point(526, 33)
        Me.lblShobo.Name = "lblShobo"
        Me.lblShobo.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo.TabIndex = 53
        Me.lblShobo.Text = "消"
        '
        'chkSuido
        '
        Me.chkSuido.AutoSize = True
        Me.chkSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido.Location = New System.Drawing.Point(510, 51)
        Me.chkSuido.Name = "chkSuido"
        Me.chkSuido.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido.TabIndex = 52
        Me.chkSuido.UseVisualStyleBackColor = True
        '
        'lblSuido
        '
        Me.lblSuido.AutoSize = True
        Me.lblSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido.Location = New System.Drawing.Point(506, 33)
        Me.lblSuido.Name = "lblSuido"
        Me.lblSuido.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido.TabIndex = 51
        Me.lblSuido.Text = "水"
        '
        'chkKengu
        '
        Me.chkKengu.AutoSize = True
        Me.chkKengu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKengu.Location = New System.Drawing.Point(490, 51)
        Me.chkKengu.Name = "chkKengu"
        Me.chkKengu.Size = New System.Drawing.Size(15, 14)
        Me.chkKengu.TabIndex = 50
        Me.chkKengu.UseVisualStyleBackColor = True
        '
        'lblKengu
        '
        Me.lblKengu.AutoSize = True
        Me.lblKengu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKengu.Location = New System.Drawing.Point(486, 33)
        Me.lblKengu.Name = "lblKengu"
        Me.lblKengu.Size = New System.Drawing.Size(22, 15)
        Me.lblKengu.TabIndex = 49
        Me.lblKengu.Text = "具"
        '
        'chkSakui
        '
        Me.chkSakui.AutoSize = True
        Me.chkSakui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakui.Location = New System.Drawing.Point(470, 51)
        Me.chkSakui.Name = "chkSakui"
        Me.chkSakui.Size = New System.Drawing.Size(15, 14)
        Me.chkSakui.TabIndex = 48
        Me.chkSakui.UseVisualStyleBackColor = True
        '
        'lblSakui
        '
        Me.lblSakui.AutoSize = True
        Me.lblSakui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakui.Location = New System.Drawing.Point(466, 33)
        Me.lblSakui.Name = "lblSakui"
        Me.lblSakui.Size = New System.Drawing.Size(22, 15)
        Me.lblSakui.TabIndex = 47
        Me.lblSakui.Text = "井"
        '
        'chkZoen
        '
        Me.chkZoen.AutoSize = True
        Me.chkZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen.Location = New System.Drawing.Point(450, 51)
        Me.chkZoen.Name = "chkZoen"
        Me.chkZoen.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen.TabIndex = 46
        Me.chkZoen.UseVisualStyleBackColor = True
        '
        'lblZoen
        '
        Me.lblZoen.AutoSize = True
        Me.lblZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen.Location = New System.Drawing.Point(446, 33)
        Me.lblZoen.Name = "lblZoen"
        Me.lblZoen.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen.TabIndex = 45
        Me.lblZoen.Text = "園"
        '
        'chkDenkiTsushin
        '
        Me.chkDenkiTsushin.AutoSize = True
        Me.chkDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin.Location = New System.Drawing.Point(430, 51)
        Me.chkDenkiTsushin.Name = "chkDenkiTsushin"
        Me.chkDenkiTsushin.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin.TabIndex = 44
        Me.chkDenkiTsushin.UseVisualStyleBackColor = True
        '
        'lblDenkiTsushin
        '
        Me.lblDenkiTsushin.AutoSize = True
        Me.lblDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin.Location = New System.Drawing.Point(426, 33)
        Me.lblDenkiTsushin.Name = "lblDenkiTsushin"
        Me.lblDenkiTsushin.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin.TabIndex = 43
        Me.lblDenkiTsushin.Text = "通"
        '
        'chkNetsuZetsuen
        '
        Me.chkNetsuZetsuen.AutoSize = True
        Me.chkNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen.Location = New System.Drawing.Point(410, 51)
        Me.chkNetsuZetsuen.Name = "chkNetsuZetsuen"
        Me.chkNetsuZetsuen.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen.TabIndex = 42
        Me.chkNetsuZetsuen.UseVisualStyleBackColor = True
        '
        'lblNetsuZetsuen
        '
        Me.lblNetsuZetsuen.AutoSize = True
        Me.lblNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen.Location = New System.Drawing.Point(406, 33)
        Me.lblNetsuZetsuen.Name = "lblNetsuZetsuen"
        Me.lblNetsuZetsuen.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen.TabIndex = 41
        Me.lblNetsuZetsuen.Text = "絶"
        '
        'chkKikaiKigu
        '
        Me.chkKikaiKigu.AutoSize = True
        Me.chkKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu.Location = New System.Drawing.Point(390, 51)
        Me.chkKikaiKigu.Name = "chkKikaiKigu"
        Me.chkKikaiKigu.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu.TabIndex = 40
        Me.chkKikaiKigu.UseVisualStyleBackColor = True
        '
        'lblKikaiKigu
        '
        Me.lblKikaiKigu.AutoSize = True
        Me.lblKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu.Location = New System.Drawing.Point(386, 33)
        Me.lblKikaiKigu.Name = "lblKikaiKigu"
        Me.lblKikaiKigu.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu.TabIndex = 39
        Me.lblKikaiKigu.Text = "機"
        '
        'chkNaiso
        '
        Me.chkNaiso.AutoSize = True
        Me.chkNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso.Location = New System.Drawing.Point(370, 51)
        Me.chkNaiso.Name = "chkNaiso"
        Me.chkNaiso.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso.TabIndex = 38
        Me.chkNaiso.UseVisualStyleBackColor = True
        '
        'lblNaiso
        '
        Me.lblNaiso.AutoSize = True
        Me.lblNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso.Location = New System.Drawing.Point(367, 33)
        Me.lblNaiso.Name = "lblNaiso"
        Me.lblNaiso.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso.TabIndex = 37
        Me.lblNaiso.Text = "内"
        '
        'chkBosui
        '
        Me.chkBosui.AutoSize = True
        Me.chkBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui.Location = New System.Drawing.Point(350, 51)
        Me.chkBosui.Name = "chkBosui"
        Me.chkBosui.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui.TabIndex = 36
        Me.chkBosui.UseVisualStyleBackColor = True
        '
        'lblBosui
        '
        Me.lblBosui.AutoSize = True
        Me.lblBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui.Location = New System.Drawing.Point(346, 33)
        Me.lblBosui.Name = "lblBosui"
        Me.lblBosui.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui.TabIndex = 35
        Me.lblBosui.Text = "防"
        '
        'chkToso
        '
        Me.chkToso.AutoSize = True
        Me.chkToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso.Location = New System.Drawing.Point(330, 51)
        Me.chkToso.Name = "chkToso"
        Me.chkToso.Size = New System.Drawing.Size(15, 14)
        Me.chkToso.TabIndex = 34
        Me.chkToso.UseVisualStyleBackColor = True
        '
        'lblToso
        '
        Me.lblToso.AutoSize = True
        Me.lblToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso.Location = New System.Drawing.Point(326, 33)
        Me.lblToso.Name = "lblToso"
        Me.lblToso.Size = New System.Drawing.Size(22, 15)
        Me.lblToso.TabIndex = 33
        Me.lblToso.Text = "塗"
        '
        'chkGlass
        '
        Me.chkGlass.AutoSize = True
        Me.chkGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass.Location = New System.Drawing.Point(310, 51)
        Me.chkGlass.Name = "chkGlass"
        Me.chkGlass.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass.TabIndex = 32
        Me.chkGlass.UseVisualStyleBackColor = True
        '
        'lblGlass
        '
        Me.lblGlass.AutoSize = True
        Me.lblGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass.Location = New System.Drawing.Point(308, 33)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass.TabIndex = 31
        Me.lblGlass.Text = "ガ"
        '
        'chkBankin
        '
        Me.chkBankin.AutoSize = True
        Me.chkBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin.Location = New System.Drawing.Point(290, 51)
        Me.chkBankin.Name = "chkBankin"
        Me.chkBankin.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin.TabIndex = 30
        Me.chkBankin.UseVisualStyleBackColor = True
        '
        'lblBankin
        '
        Me.lblBankin.AutoSize = True
        Me.lblBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin.Location = New System.Drawing.Point(286, 33)
        Me.lblBankin.Name = "lblBankin"
        Me.lblBankin.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin.TabIndex = 29
        Me.lblBankin.Text = "板"
        '
        'chkShunsetsu
        '
        Me.chkShunsetsu.AutoSize = True
        Me.chkShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu.Location = New System.Drawing.Point(269, 51)
        Me.chkShunsetsu.Name = "chkShunsetsu"
        Me.chkShunsetsu.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu.TabIndex = 28
        Me.chkShunsetsu.UseVisualStyleBackColor = True
        '
        'lblShunsetsu
        '
        Me.lblShunsetsu.AutoSize = True
        Me.lblShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu.Location = New System.Drawing.Point(265, 35)
        Me.lblShunsetsu.Name = "lblShunsetsu"
        Me.lblShunsetsu.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu.TabIndex = 27
        Me.lblShunsetsu.Text = "しゅ"
        '
        'chkHoso
        '
        Me.chkHoso.AutoSize = True
        Me.chkHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso.Location = New System.Drawing.Point(248, 51)
        Me.chkHoso.Name = "chkHoso"
        Me.chkHoso.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso.TabIndex = 26
        Me.chkHoso.UseVisualStyleBackColor = True
        '
        'lblHoso
        '
        Me.lblHoso.AutoSize = True
        Me.lblHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso.Location = New System.Drawing.Point(245, 33)
        Me.lblHoso.Name = "lblHoso"
        Me.lblHoso.Size = New System.Drawing.Size(22, 15)
        Me.lblHoso.TabIndex = 25
        Me.lblHoso.Text = "舗"
        '
        'chkTekkin
        '
        Me.chkTekkin.AutoSize = True
        Me.chkTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin.Location = New System.Drawing.Point(228, 51)
        Me.chkTekkin.Name = "chkTekkin"
        Me.chkTekkin.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin.TabIndex = 24
        Me.chkTekkin.UseVisualStyleBackColor = True
        '
        'lblTekkin
        '
        Me.lblTekkin.AutoSize = True
        Me.lblTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin.Location = New System.Drawing.Point(224, 33)
        Me.lblTekkin.Name = "lblTekkin"
        Me.lblTekkin.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin.TabIndex = 23
        Me.lblTekkin.Text = "筋"
        '
        'chkKoKozobutsu
        '
        Me.chkKoKozobutsu.AutoSize = True
        Me.chkKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu.Location = New System.Drawing.Point(208, 51)
        Me.chkKoKozobutsu.Name = "chkKoKozobutsu"
        Me.chkKoKozobutsu.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu.TabIndex = 22
        Me.chkKoKozobutsu.UseVisualStyleBackColor = True
        '
        'lblKoKozobutsu
        '
        Me.lblKoKozobutsu.AutoSize = True
        Me.lblKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu.Location = New System.Drawing.Point(204, 33)
        Me.lblKoKozobutsu.Name = "lblKoKozobutsu"
        Me.lblKoKozobutsu.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu.TabIndex = 21
        Me.lblKoKozobutsu.Text = "鋼"
        '
        'chkTile
        '
        Me.chkTile.AutoSize = True
        Me.chkTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile.Location = New System.Drawing.Point(188, 51)
        Me.chkTile.Name = "chkTile"
        Me.chkTile.Size = New System.Drawing.Size(15, 14)
        Me.chkTile.TabIndex = 20
        Me.chkTile.UseVisualStyleBackColor = True
        '
        'lblTile
        '
        Me.lblTile.AutoSize = True
        Me.lblTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile.Location = New System.Drawing.Point(187, 33)
        Me.lblTile.Name = "lblTile"
        Me.lblTile.Size = New System.Drawing.Size(17, 15)
        Me.lblTile.TabIndex = 19
        Me.lblTile.Text = "タ"
        '
        'chkKan
        '
        Me.chkKan.AutoSize = True
        Me.chkKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan.Location = New System.Drawing.Point(168, 51)
        Me.chkKan.Name = "chkKan"
        Me.chkKan.Size = New System.Drawing.Size(15, 14)
        Me.chkKan.TabIndex = 18
        Me.chkKan.UseVisualStyleBackColor = True
        '
        'lblKan
        '
        Me.lblKan.AutoSize = True
        Me.lblKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan.Location = New System.Drawing.Point(164, 33)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(22, 15)
        Me.lblKan.TabIndex = 17
        Me.lblKan.Text = "管"
        '
        'chkDenki
        '
        Me.chkDenki.AutoSize = True
        Me.chkDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki.Location = New System.Drawing.Point(148, 51)
        Me.chkDenki.Name = "chkDenki"
        Me.chkDenki.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki.TabIndex = 16
        Me.chkDenki.UseVisualStyleBackColor = True
        '
        'lblDenki
        '
        Me.lblDenki.AutoSize = True
        Me.lblDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki.Location = New System.Drawing.Point(144, 33)
        Me.lblDenki.Name = "lblDenki"
        Me.lblDenki.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki.TabIndex = 15
        Me.lblDenki.Text = "電"
        '
        'chkYane
        '
        Me.chkYane.AutoSize = True
        Me.chkYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane.Location = New System.Drawing.Point(128, 51)
        Me.chkYane.Name = "chkYane"
        Me.chkYane.Size = New System.Drawing.Size(15, 14)
        Me.chkYane.TabIndex = 14
        Me.chkYane.UseVisualStyleBackColor = True
        '
        'lblYane
        '
        Me.lblYane.AutoSize = True
        Me.lblYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane.Location = New System.Drawing.Point(124, 33)
        Me.lblYane.Name = "lblYane"
        Me.lblYane.Size = New System.Drawing.Size(22, 15)
        Me.lblYane.TabIndex = 13
        Me.lblYane.Text = "屋"
        '
        'chkIshi
        '
        Me.chkIshi.AutoSize = True
        Me.chkIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi.Location = New System.Drawing.Point(108, 51)
        Me.chkIshi.Name = "chkIshi"
        Me.chkIshi.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi.TabIndex = 12
        Me.chkIshi.UseVisualStyleBackColor = True
        '
        'lblIshi
        '
        Me.lblIshi.AutoSize = True
        Me.lblIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi.Location = New System.Drawing.Point(104, 33)
        Me.lblIshi.Name = "lblIshi"
        Me.lblIshi.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi.TabIndex = 11
        Me.lblIshi.Text = "石"
        '
        'chkTobiDoko
        '
        Me.chkTobiDoko.AutoSize = True
        Me.chkTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko.Location = New System.Drawing.Point(88, 51)
        Me.chkTobiDoko.Name = "chkTobiDoko"
        Me.chkTobiDoko.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko.TabIndex = 10
        Me.chkTobiDoko.UseVisualStyleBackColor = True
        '
        'lblTobiDoko
        '
        Me.lblTobiDoko.AutoSize = True
        Me.lblTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko.Location = New System.Drawing.Point(88, 33)
        Me.lblTobiDoko.Name = "lblTobiDoko"
        Me.lblTobiDoko.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko.TabIndex = 9
        Me.lblTobiDoko.Text = "と"
        '
        'chkSakan
        '
        Me.chkSakan.AutoSize = True
        Me.chkSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan.Location = New System.Drawing.Point(68, 51)
        Me.chkSakan.Name = "chkSakan"
        Me.chkSakan.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan.TabIndex = 8
        Me.chkSakan.UseVisualStyleBackColor = True
        '
        'lblSakan
        '
        Me.lblSakan.AutoSize = True
        Me.lblSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan.Location = New System.Drawing.Point(64, 33)
        Me.lblSakan.Name = "lblSakan"
        Me.lblSakan.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan.TabIndex = 7
        Me.lblSakan.Text = "左"
        '
        'chkDaiku
        '
        Me.chkDaiku.AutoSize = True
        Me.chkDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku.Location = New System.Drawing.Point(48, 51)
        Me.chkDaiku.Name = "chkDaiku"
        Me.chkDaiku.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku.TabIndex = 6
        Me.chkDaiku.UseVisualStyleBackColor = True
        '
        'lblDaiku
        '
        Me.lblDaiku.AutoSize = True
        Me.lblDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku.Location = New System.Drawing.Point(44, 33)
        Me.lblDaiku.Name = "lblDaiku"
        Me.lblDaiku.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku.TabIndex = 5
        Me.lblDaiku.Text = "大"
        '
        'chkKenchiku
        '
        Me.chkKenchiku.AutoSize = True
        Me.chkKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku.Location = New System.Drawing.Point(28, 51)
        Me.chkKenchiku.Name = "chkKenchiku"
        Me.chkKenchiku.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku.TabIndex = 4
        Me.chkKenchiku.UseVisualStyleBackColor = True
        '
        'lblKenchiku
        '
        Me.lblKenchiku.AutoSize = True
        Me.lblKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku.Location = New System.Drawing.Point(24, 33)
        Me.lblKenchiku.Name = "lblKenchiku"
        Me.lblKenchiku.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku.TabIndex = 3
        Me.lblKenchiku.Text = "建"
        '
        'chkDoboku
        '
        Me.chkDoboku.AutoSize = True
        Me.chkDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku.Location = New System.Drawing.Point(8, 51)
        Me.chkDoboku.Name = "chkDoboku"
        Me.chkDoboku.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku.TabIndex = 2
        Me.chkDoboku.UseVisualStyleBackColor = True
        '
        'lblDoboku
        '
        Me.lblDoboku.AutoSize = True
        Me.lblDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku.Location = New System.Drawing.Point(4, 33)
        Me.lblDoboku.Name = "lblDoboku"
        Me.lblDoboku.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku.TabIndex = 1
        Me.lblDoboku.Text = "土"
        '
        'lblHyokaTaisho
        '
        Me.lblHyokaTaisho.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblHyokaTaisho.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHyokaTaisho.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblHyokaTaisho.Location = New System.Drawing.Point(0, 0)
        Me.lblHyokaTaisho.Name = "lblHyokaTaisho"
        Me.lblHyokaTaisho.Size = New System.Drawing.Size(594, 25)
        Me.lblHyokaTaisho.TabIndex = 0
        Me.lblHyokaTaisho.Text = "経営規模等評価等対象建設業"
        Me.lblHyokaTaisho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGyoshuSansho
        '
        Me.btnGyoshuSansho.Location = New System.Drawing.Point(20, 565)
        Me.btnGyoshuSansho.Name = "btnGyoshuSansho"
        Me.btnGyoshuSansho.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnGyoshuSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnGyoshuSansho.TabIndex = 20
        Me.btnGyoshuSansho.Text = "対象業種参照（&G）"
        Me.btnGyoshuSansho.UseVisualStyleBackColor = True
        '
        'pnlShinseiKubun
        '
        Me.pnlShinseiKubun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShinseiKubun.Controls.Add(Me.rdoSaishinsaMoshitate_Kaisei)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoMoshitate_Seikyu_Kaisei)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoSaishinsaMoshitate)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoMoshitate_Seikyu)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoHyoteichiSeikyu)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoHyokaShinsei)
        Me.pnlShinseiKubun.Controls.Add(Me.rdoShinsei_Seikyu)
        Me.pnlShinseiKubun.Controls.Add(Me.lblKubun)
        Me.pnlShinseiKubun.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlShinseiKubun.Location = New System.Drawing.Point(23, 320)
        Me.pnlShinseiKubun.Name = "pnlShinseiKubun"
        Me.pnlShinseiKubun.Size = New System.Drawing.Size(465, 225)
        Me.pnlShinseiKubun.TabIndex = 19
        '
        'rdoSaishinsaMoshitate_Kaisei
        '
        Me.rdoSaishinsaMoshitate_Kaisei.AutoSize = True
        Me.rdoSaishinsaMoshitate_Kaisei.Location = New System.Drawing.Point(13, 191)
        Me.rdoSaishinsaMoshitate_Kaisei.Name = "rdoSaishinsaMoshitate_Kaisei"
        Me.rdoSaishinsaMoshitate_Kaisei.Size = New System.Drawing.Size(298, 20)
        Me.rdoSaishinsaMoshitate_Kaisei.TabIndex = 7
        Me.rdoSaishinsaMoshitate_Kaisei.Text = "経営規模等評価再審査申立（制度改正）"
        Me.rdoSaishinsaMoshitate_Kaisei.UseVisualStyleBackColor = True
        '
        'rdoMoshitate_Seikyu_Kaisei
        '
        Me.rdoMoshitate_Seikyu_Kaisei.AutoSize = True
        Me.rdoMoshitate_Seikyu_Kaisei.Location = New System.Drawing.Point(13, 165)
        Me.rdoMoshitate_Seikyu_Kaisei.Name = "rdoMoshitate_Seikyu_Kaisei"
        Me.rdoMoshitate_Seikyu_Kaisei.Size = New System.Drawing.Size(439, 20)
        Me.rdoMoshitate_Seikyu_Kaisei.TabIndex = 6
        Me.rdoMoshitate_Seikyu_Kaisei.Text = "経営規模等評価再審査申立（制度改正）及び総合評定値請求"
        Me.rdoMoshitate_Seikyu_Kaisei.UseVisualStyleBackColor = True
        '
        'rdoSaishinsaMoshitate
        '
        Me.rdoSaishinsaMoshitate.AutoSize = True
        Me.rdoSaishinsaMoshitate.Location = New System.Drawing.Point(13, 139)
        Me.rdoSaishinsaMoshitate.Name = "rdoSaishinsaMoshitate"
        Me.rdoSaishinsaMoshitate.Size = New System.Drawing.Size(218, 20)
        Me.rdoSaishinsaMoshitate.TabIndex = 5
        Me.rdoSaishinsaMoshitate.Text = "経営規模等評価再審査申立"
        Me.rdoSaishinsaMoshitate.UseVisualStyleBackColor = True
        '
        'rdoMoshitate_Seikyu
        '
        Me.rdoMoshitate_Seikyu.AutoSize = True
        Me.rdoMoshitate_Seikyu.Location = New System.Drawing.Point(13, 113)
        Me.rdoMoshitate_Seikyu.Name = "rdoMoshitate_Seikyu"
        Me.rdoMoshitate_Seikyu.Size = New System.Drawing.Size(359, 20)
        Me.rdoMoshitate_Seikyu.TabIndex = 4
        Me.rdoMoshitate_Seikyu.Text = "経営規模等評価再審査申立及び総合評定値請求"
        Me.rdoMoshitate_Seikyu.UseVisualStyleBackColor = True
        '
        'rdoHyoteichiSeikyu
        '
        Me.rdoHyoteichiSeikyu.AutoSize = True
        Me.rdoHyoteichiSeikyu.Location = New System.Drawing.Point(13, 87)
        Me.rdoHyoteichiSeikyu.Name = "rdoHyoteichiSeikyu"
        Me.rdoHyoteichiSeikyu.Size = New System.Drawing.Size(138, 20)
        Me.rdoHyoteichiSeikyu.TabIndex = 3
        Me.rdoHyoteichiSeikyu.Text = "総合評定値請求"
        Me.rdoHyoteichiSeikyu.UseVisualStyleBackColor = True
        '
        'rdoHyokaShinsei
        '
        Me.rdoHyokaShinsei.AutoSize = True
        Me.rdoHyokaShinsei.Location = New System.Drawing.Point(13, 61)
        Me.rdoHyokaShinsei.Name = "rdoHyokaShinsei"
        Me.rdoHyokaShinsei.Size = New System.Drawing.Size(170, 20)
        Me.rdoHyokaShinsei.TabIndex = 2
        Me.rdoHyokaShinsei.Text = "経営規模等評価申請"
        Me.rdoHyokaShinsei.UseVisualStyleBackColor = True
        '
        'rdoShinsei_Seikyu
        '
        Me.rdoShinsei_Seikyu.AutoSize = True
        Me.rdoShinsei_Seikyu.Checked = True
        Me.rdoShinsei_Seikyu.Location = New System.Drawing.Point(13, 35)
        Me.rdoShinsei_Seikyu.Name = "rdoShinsei_Seikyu"
        Me.rdoShinsei_Seikyu.Size = New System.Drawing.Size(311, 20)
        Me.rdoShinsei_Seikyu.TabIndex = 1
        Me.rdoShinsei_Seikyu.TabStop = True
        Me.rdoShinsei_Seikyu.Text = "経営規模等評価申請及び総合評定値請求"
        Me.rdoShinsei_Seikyu.UseVisualStyleBackColor = True
        '
        'lblKubun
        '
        Me.lblKubun.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKubun.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKubun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKubun.Location = New System.Drawing.Point(0, 0)
        Me.lblKubun.Name = "lblKubun"
        Me.lblKubun.Size = New System.Drawing.Size(463, 25)
        Me.lblKubun.TabIndex = 0
        Me.lblKubun.Text = "申請等の区分"
        Me.lblKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReviewDate
        '
        Me.txtReviewDate.Location = New System.Drawing.Point(128, 277)
        Me.txtReviewDate.Name = "txtReviewDate"
        Me.txtReviewDate.Size = New System.Drawing.Size(145, 23)
        Me.txtReviewDate.TabIndex = 18
        Me.txtReviewDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblReviewDate
        '
        Me.lblReviewDate.AutoSize = True
        Me.lblReviewDate.Location = New System.Drawing.Point(20, 280)
        Me.lblReviewDate.Name = "lblReviewDate"
        Me.lblReviewDate.Size = New System.Drawing.Size(88, 16)
        Me.lblReviewDate.TabIndex = 17
        Me.lblReviewDate.Text = "審査基準日"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(128, 237)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(330, 23)
        Me.txtAddress.TabIndex = 16
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(20, 240)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(56, 16)
        Me.lblAddress.TabIndex = 15
        Me.lblAddress.Text = "所在地"
        '
        'txtPmtNo
        '
        Me.txtPmtNo.Location = New System.Drawing.Point(467, 197)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 14
        Me.txtPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(445, 200)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 13
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Controls.Add(Me.lblRounds)
        Me.pnlPermit.Location = New System.Drawing.Point(300, 184)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(140, 50)
        Me.pnlPermit.TabIndex = 12
        '
        'txtPmtYear
        '
        Me.txtPmtYear.Location = New System.Drawing.Point(88, 13)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 4
        Me.txtPmtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHyphen
        '
        Me.lblHyphen.AutoSize = True
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(59, 14)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 3
        Me.lblHyphen.Text = "－"
        '
        'chkPmt1
        '
        Me.chkPmt1.AutoSize = True
        Me.chkPmt1.Location = New System.Drawing.Point(25, 25)
        Me.chkPmt1.Name = "chkPmt1"
        Me.chkPmt1.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt1.TabIndex = 2
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = True
        '
        'chkPmt0
        '
        Me.chkPmt0.AutoSize = True
        Me.chkPmt0.Location = New System.Drawing.Point(25, 7)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 1
        Me.chkPmt0.Text = "般"
        Me.chkPmt0.UseVisualStyleBackColor = True
        '
        'lblRounds
        '
        Me.lblRounds.AutoSize = True
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRounds.Location = New System.Drawing.Point(0, 6)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(145, 37)
        Me.lblRounds.TabIndex = 0
        Me.lblRounds.Text = "(　　　　)"
        '
        'cboMinCode
        '
        Me.cboMinCode.FormattingEnabled = True
        Me.cboMinCode.Location = New System.Drawing.Point(128, 197)
        Me.cboMinCode.Name = "cboMinCode"
        Me.cboMinCode.Size = New System.Drawing.Size(170, 24)
        Me.cboMinCode.TabIndex = 11
        '
        'lblMinCode
        '
        Me.lblMinCode.AutoSize = True
        Me.lblMinCode.Location = New System.Drawing.Point(20, 200)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(72, 16)
        Me.lblMinCode.TabIndex = 10
        Me.lblMinCode.Text = "許可番号"
        '
        'cboPost
        '
        Me.cboPost.FormattingEnabled = True
        Me.cboPost.Location = New System.Drawing.Point(395, 157)
        Me.cboPost.Name = "cboPost"
        Me.cboPost.Size = New System.Drawing.Size(180, 24)
        Me.cboPost.TabIndex = 9
        '
        'lblPost
        '
        Me.lblPost.AutoSize = True
        Me.lblPost.Location = New System.Drawing.Point(349, 160)
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(40, 16)
        Me.lblPost.TabIndex = 8
        Me.lblPost.Text = "役職"
        '
        'txtApfName
        '
        Me.txtApfName.Location = New System.Drawing.Point(128, 157)
        Me.txtApfName.Name = "txtApfName"
        Me.txtApfName.Size = New System.Drawing.Size(200, 23)
        Me.txtApfName.TabIndex = 7
        '
        'lblApfName
        '
        Me.lblApfName.AutoSize = True
        Me.lblApfName.Location = New System.Drawing.Point(20, 160)
        Me.lblApfName.Name = "lblApfName"
        Me.lblApfName.Size = New System.Drawing.Size(88, 16)
        Me.lblApfName.TabIndex = 6
        Me.lblApfName.Text = "代表者氏名"
        '
        'txtCorpName
        '
        Me.txtCorpName.Location = New System.Drawing.Point(128, 117)
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(330, 23)
        Me.txtCorpName.TabIndex = 5
        '
        'lblCorpName
        '
        Me.lblCorpName.AutoSize = True
        Me.lblCorpName.Location = New System.Drawing.Point(20, 120)
        Me.lblCorpName.Name = "lblCorpName"
        Me.lblCorpName.Size = New System.Drawing.Size(102, 16)
        Me.lblCorpName.TabIndex = 4
        Me.lblCorpName.Text = "商号又は名称"
        '
        'btnKihonSansho
        '
        Me.btnKihonSansho.Location = New System.Drawing.Point(20, 70)
        Me.btnKihonSansho.Name = "btnKihonSansho"
        Me.btnKihonSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnKihonSansho.TabIndex = 3
        Me.btnKihonSansho.Text = "会社情報参照(&K)"
        Me.btnKihonSansho.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(178, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(284, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "経営規模等評価申請等提出票"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(183, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(284, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(711, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKeishinTeishutsuhyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(744, 891)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKeishinTeishutsuhyo)
        Me.Controls.Add(Me.mnuKeishinTeishutsuhyo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKeishinTeishutsuhyo
        Me.Name = "frmKeishinTeishutsuhyo"
        Me.Text = "経営規模等評価申請等提出票"
        Me.mnuKeishinTeishutsuhyo.ResumeLayout(False)
        Me.mnuKeishinTeishutsuhyo.PerformLayout()
        Me.tlbKeishinTeishutsuhyo.ResumeLayout(False)
        Me.tlbKeishinTeishutsuhyo.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlTsumiageUmu.ResumeLayout(False)
        Me.pnlTsumiageUmu.PerformLayout()
        Me.pnlTaishoGyoshu.ResumeLayout(False)
        Me.pnlTaishoGyoshu.PerformLayout()
        Me.pnlShinseiKubun.ResumeLayout(False)
        Me.pnlShinseiKubun.PerformLayout()
        Me.pnlPermit.ResumeLayout(False)
        Me.pnlPermit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
