Partial Class frmKyokaHyoshiOsaka
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaHyoshiOsaka))
        Me.mnuKyokaShinseiHyoshi = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbKyokaShinseiHyoshi = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.pnlKyokaGyoshu = New System.Windows.Forms.Panel()
        Me.chkKaitai_Toku = New System.Windows.Forms.CheckBox()
        Me.chkKaitai_Han = New System.Windows.Forms.CheckBox()
        Me.lblKaitai = New System.Windows.Forms.Label()
        Me.chkSeiso_Toku = New System.Windows.Forms.CheckBox()
        Me.chkShobo_Toku = New System.Windows.Forms.CheckBox()
        Me.chkSuido_Toku = New System.Windows.Forms.CheckBox()
        Me.chkTategu_Toku = New System.Windows.Forms.CheckBox()
        Me.chkSakusei_Toku = New System.Windows.Forms.CheckBox()
        Me.chkZoen_Toku = New System.Windows.Forms.CheckBox()
        Me.chkDenkiTsushin_Toku = New System.Windows.Forms.CheckBox()
        Me.chkNetsuZetsuen_Toku = New System.Windows.Forms.CheckBox()
        Me.chkKikaiKigu_Toku = New System.Windows.Forms.CheckBox()
        Me.chkNaiso_Toku = New System.Windows.Forms.CheckBox()
        Me.chkBosui_Toku = New System.Windows.Forms.CheckBox()
        Me.chkToso_Toku = New System.Windows.Forms.CheckBox()
        Me.chkGlass_Toku = New System.Windows.Forms.CheckBox()
        Me.chkBankin_Toku = New System.Windows.Forms.CheckBox()
        Me.chkShunsetsu_Toku = New System.Windows.Forms.CheckBox()
        Me.chkHoso_Toku = New System.Windows.Forms.CheckBox()
        Me.chkTekkin_Toku = New System.Windows.Forms.CheckBox()
        Me.chkKoKozobutsu_Toku = New System.Windows.Forms.CheckBox()
        Me.chkTile_Toku = New System.Windows.Forms.CheckBox()
        Me.chkKan_Toku = New System.Windows.Forms.CheckBox()
        Me.chkDenki_Toku = New System.Windows.Forms.CheckBox()
        Me.chkYane_Toku = New System.Windows.Forms.CheckBox()
        Me.chkIshi_Toku = New System.Windows.Forms.CheckBox()
        Me.chkTobiDoko_Toku = New System.Windows.Forms.CheckBox()
        Me.chkSakan_Toku = New System.Windows.Forms.CheckBox()
        Me.chkDaiku_Toku = New System.Windows.Forms.CheckBox()
        Me.chkKenchiku_Toku = New System.Windows.Forms.CheckBox()
        Me.chkDoboku_Toku = New System.Windows.Forms.CheckBox()
        Me.chkSeiso_Han = New System.Windows.Forms.CheckBox()
        Me.chkShobo_Han = New System.Windows.Forms.CheckBox()
        Me.chkSuido_Han = New System.Windows.Forms.CheckBox()
        Me.chkTategu_Han = New System.Windows.Forms.CheckBox()
        Me.chkSakusei_Han = New System.Windows.Forms.CheckBox()
        Me.chkZoen_Han = New System.Windows.Forms.CheckBox()
        Me.chkDenkiTsushin_Han = New System.Windows.Forms.CheckBox()
        Me.chkNetsuZetsuen_Han = New System.Windows.Forms.CheckBox()
        Me.chkKikaiKigu_Han = New System.Windows.Forms.CheckBox()
        Me.chkNaiso_Han = New System.Windows.Forms.CheckBox()
        Me.chkBosui_Han = New System.Windows.Forms.CheckBox()
        Me.chkToso_Han = New System.Windows.Forms.CheckBox()
        Me.chkGlass_Han = New System.Windows.Forms.CheckBox()
        Me.chkBankin_Han = New System.Windows.Forms.CheckBox()
        Me.chkShunsetsu_Han = New System.Windows.Forms.CheckBox()
        Me.chkHoso_Han = New System.Windows.Forms.CheckBox()
        Me.chkTekkin_Han = New System.Windows.Forms.CheckBox()
        Me.chkKoKozobutsu_Han = New System.Windows.Forms.CheckBox()
        Me.chkTile_Han = New System.Windows.Forms.CheckBox()
        Me.chkKan_Han = New System.Windows.Forms.CheckBox()
        Me.chkDenki_Han = New System.Windows.Forms.CheckBox()
        Me.chkYane_Han = New System.Windows.Forms.CheckBox()
        Me.chkIshi_Han = New System.Windows.Forms.CheckBox()
        Me.chkTobiDoko_Han = New System.Windows.Forms.CheckBox()
        Me.chkSakan_Han = New System.Windows.Forms.CheckBox()
        Me.chkDaiku_Han = New System.Windows.Forms.CheckBox()
        Me.chkKenchiku_Han = New System.Windows.Forms.CheckBox()
        Me.chkDoboku_Han = New System.Windows.Forms.CheckBox()
        Me.lblToku = New System.Windows.Forms.Label()
        Me.lblHan = New System.Windows.Forms.Label()
        Me.lblSeiso = New System.Windows.Forms.Label()
        Me.lblShobo = New System.Windows.Forms.Label()
        Me.lblSuido = New System.Windows.Forms.Label()
        Me.lblTategu = New System.Windows.Forms.Label()
        Me.lblSakusei = New System.Windows.Forms.Label()
        Me.lblZoen = New System.Windows.Forms.Label()
        Me.lblDenkiTsushin = New System.Windows.Forms.Label()
        Me.lblNetsuZetsuen = New System.Windows.Forms.Label()
        Me.lblKikaiKigu = New System.Windows.Forms.Label()
        Me.lblNaiso = New System.Windows.Forms.Label()
        Me.lblBosui = New System.Windows.Forms.Label()
        Me.lblToso = New System.Windows.Forms.Label()
        Me.lblGlass = New System.Windows.Forms.Label()
        Me.lblBankin = New System.Windows.Forms.Label()
        Me.lblShunsetsu = New System.Windows.Forms.Label()
        Me.lblHoso = New System.Windows.Forms.Label()
        Me.lblTekkin = New System.Windows.Forms.Label()
        Me.lblKoKozobutsu = New System.Windows.Forms.Label()
        Me.lblTile = New System.Windows.Forms.Label()
        Me.lblKan = New System.Windows.Forms.Label()
        Me.lblDenki = New System.Windows.Forms.Label()
        Me.lblYane = New System.Windows.Forms.Label()
        Me.lblIshi = New System.Windows.Forms.Label()
        Me.lblTobiDoko = New System.Windows.Forms.Label()
        Me.lblSakan = New System.Windows.Forms.Label()
        Me.lblDaiku = New System.Windows.Forms.Label()
        Me.lblKenchiku = New System.Windows.Forms.Label()
        Me.lblDoboku = New System.Windows.Forms.Label()
        Me.lblKubun = New System.Windows.Forms.Label()
        Me.lblKyokaGyoshu = New System.Windows.Forms.Label()
        Me.btnGyoshuSansho = New System.Windows.Forms.Button()
        Me.pnlShinseiKubun = New System.Windows.Forms.Panel()
        Me.chkHanToku_Gyoshu_Koshin = New System.Windows.Forms.CheckBox()
        Me.chkGyoshu_Koshin = New System.Windows.Forms.CheckBox()
        Me.chkHanToku_Koshin = New System.Windows.Forms.CheckBox()
        Me.chkHanToku_Gyoshu = New System.Windows.Forms.CheckBox()
        Me.chkKoshin = New System.Windows.Forms.CheckBox()
        Me.chkGyoshuTsuika = New System.Windows.Forms.CheckBox()
        Me.chkHanTokuShinki = New System.Windows.Forms.CheckBox()
        Me.chkKyokaGaeShinki = New System.Windows.Forms.CheckBox()
        Me.chkShinki = New System.Windows.Forms.CheckBox()
        Me.lblShinseiKubun = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuKyokaShinseiHyoshi.SuspendLayout()
        Me.tlbKyokaShinseiHyoshi.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlKyokaGyoshu.SuspendLayout()
        Me.pnlShinseiKubun.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKyokaShinseiHyoshi
        '
        Me.mnuKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaShinseiHyoshi.Name = "mnuKyokaShinseiHyoshi"
        Me.mnuKyokaShinseiHyoshi.Size = New System.Drawing.Size(737, 24)
        Me.mnuKyokaShinseiHyoshi.TabIndex = 0
        Me.mnuKyokaShinseiHyoshi.Text = "建設業許可申請書の表紙メニュー"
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
        'tlbKyokaShinseiHyoshi
        '
        Me.tlbKyokaShinseiHyoshi.AutoSize = False
        Me.tlbKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaShinseiHyoshi.Name = "tlbKyokaShinseiHyoshi"
        Me.tlbKyokaShinseiHyoshi.Size = New System.Drawing.Size(737, 50)
        Me.tlbKyokaShinseiHyoshi.TabIndex = 1
        Me.tlbKyokaShinseiHyoshi.Text = "建設業許可申請書の表紙ツールバー"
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
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(737, 432)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.pnlKyokaGyoshu)
        Me.pnlSheet.Controls.Add(Me.btnGyoshuSansho)
        Me.pnlSheet.Controls.Add(Me.pnlShinseiKubun)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(668, 385)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlKyokaGyoshu
        '
        Me.pnlKyokaGyoshu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKaitai_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKaitai_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKaitai)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSeiso_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShobo_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSuido_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTategu_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakusei_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkZoen_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenkiTsushin_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNetsuZetsuen_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKikaiKigu_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNaiso_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBosui_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkToso_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkGlass_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBankin_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShunsetsu_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkHoso_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTekkin_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKoKozobutsu_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTile_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKan_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenki_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkYane_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkIshi_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTobiDoko_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakan_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDaiku_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKenchiku_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDoboku_Toku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSeiso_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShobo_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSuido_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTategu_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakusei_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkZoen_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenkiTsushin_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNetsuZetsuen_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKikaiKigu_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkNaiso_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBosui_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkToso_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkGlass_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkBankin_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkShunsetsu_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkHoso_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTekkin_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKoKozobutsu_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTile_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKan_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDenki_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkYane_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkIshi_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkTobiDoko_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkSakan_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDaiku_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkKenchiku_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.chkDoboku_Han)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblToku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblHan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSeiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShobo)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSuido)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTategu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakusei)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblZoen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenkiTsushin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNetsuZetsuen)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKikaiKigu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblNaiso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBosui)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblToso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblGlass)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblBankin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblShunsetsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblHoso)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTekkin)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKoKozobutsu)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTile)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDenki)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblYane)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblIshi)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblTobiDoko)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblSakan)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDaiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKenchiku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblDoboku)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKubun)
        Me.pnlKyokaGyoshu.Controls.Add(Me.lblKyokaGyoshu)
        Me.pnlKyokaGyoshu.Location = New System.Drawing.Point(20, 270)
        Me.pnlKyokaGyoshu.Name = "pnlKyokaGyoshu"
        Me.pnlKyokaGyoshu.Size = New System.Drawing.Size(625, 90)
        Me.pnlKyokaGyoshu.TabIndex = 5
        '
        'chkKaitai_Toku
        '
        Me.chkKaitai_Toku.AutoSize = True
        Me.chkKaitai_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKaitai_Toku.Location = New System.Drawing.Point(605, 68)
        Me.chkKaitai_Toku.Name = "chkKaitai_Toku"
        Me.chkKaitai_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkKaitai_Toku.TabIndex = 89
        Me.chkKaitai_Toku.UseVisualStyleBackColor = True
        '
        'chkKaitai_Han
        '
        Me.chkKaitai_Han.AutoSize = True
        Me.chkKaitai_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKaitai_Han.Location = New System.Drawing.Point(605, 50)
        Me.chkKaitai_Han.Name = "chkKaitai_Han"
        Me.chkKaitai_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkKaitai_Han.TabIndex = 60
        Me.chkKaitai_Han.UseVisualStyleBackColor = True
        '
        'lblKaitai
        '
        Me.lblKaitai.AutoSize = True
        Me.lblKaitai.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKaitai.Location = New System.Drawing.Point(601, 31)
        Me.lblKaitai.Name = "lblKaitai"
        Me.lblKaitai.Size = New System.Drawing.Size(22, 15)
        Me.lblKaitai.TabIndex = 88
        Me.lblKaitai.Text = "解"
        '
        'chkSeiso_Toku
        '
        Me.chkSeiso_Toku.AutoSize = True
        Me.chkSeiso_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso_Toku.Location = New System.Drawing.Point(586, 68)
        Me.chkSeiso_Toku.Name = "chkSeiso_Toku"
        Me.chkSeiso_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso_Toku.TabIndex = 88
        Me.chkSeiso_Toku.UseVisualStyleBackColor = True
        '
        'chkShobo_Toku
        '
        Me.chkShobo_Toku.AutoSize = True
        Me.chkShobo_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo_Toku.Location = New System.Drawing.Point(565, 68)
        Me.chkShobo_Toku.Name = "chkShobo_Toku"
        Me.chkShobo_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo_Toku.TabIndex = 87
        Me.chkShobo_Toku.UseVisualStyleBackColor = True
        '
        'chkSuido_Toku
        '
        Me.chkSuido_Toku.AutoSize = True
        Me.chkSuido_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido_Toku.Location = New System.Drawing.Point(545, 68)
        Me.chkSuido_Toku.Name = "chkSuido_Toku"
        Me.chkSuido_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido_Toku.TabIndex = 86
        Me.chkSuido_Toku.UseVisualStyleBackColor = True
        '
        'chkTategu_Toku
        '
        Me.chkTategu_Toku.AutoSize = True
        Me.chkTategu_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu_Toku.Location = New System.Drawing.Point(525, 68)
        Me.chkTategu_Toku.Name = "chkTategu_Toku"
        Me.chkTategu_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu_Toku.TabIndex = 85
        Me.chkTategu_Toku.UseVisualStyleBackColor = True
        '
        'chkSakusei_Toku
        '
        Me.chkSakusei_Toku.AutoSize = True
        Me.chkSakusei_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei_Toku.Location = New System.Drawing.Point(505, 68)
        Me.chkSakusei_Toku.Name = "chkSakusei_Toku"
        Me.chkSakusei_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei_Toku.TabIndex = 84
        Me.chkSakusei_Toku.UseVisualStyleBackColor = True
        '
        'chkZoen_Toku
        '
        Me.chkZoen_Toku.AutoSize = True
        Me.chkZoen_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen_Toku.Location = New System.Drawing.Point(485, 68)
        Me.chkZoen_Toku.Name = "chkZoen_Toku"
        Me.chkZoen_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen_Toku.TabIndex = 83
        Me.chkZoen_Toku.UseVisualStyleBackColor = True
        '
        'chkDenkiTsushin_Toku
        '
        Me.chkDenkiTsushin_Toku.AutoSize = True
        Me.chkDenkiTsushin_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin_Toku.Location = New System.Drawing.Point(465, 68)
        Me.chkDenkiTsushin_Toku.Name = "chkDenkiTsushin_Toku"
        Me.chkDenkiTsushin_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin_Toku.TabIndex = 82
        Me.chkDenkiTsushin_Toku.UseVisualStyleBackColor = True
        '
        'chkNetsuZetsuen_Toku
        '
        Me.chkNetsuZetsuen_Toku.AutoSize = True
        Me.chkNetsuZetsuen_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen_Toku.Location = New System.Drawing.Point(445, 68)
        Me.chkNetsuZetsuen_Toku.Name = "chkNetsuZetsuen_Toku"
        Me.chkNetsuZetsuen_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen_Toku.TabIndex = 81
        Me.chkNetsuZetsuen_Toku.UseVisualStyleBackColor = True
        '
        'chkKikaiKigu_Toku
        '
        Me.chkKikaiKigu_Toku.AutoSize = True
        Me.chkKikaiKigu_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu_Toku.Location = New System.Drawing.Point(425, 68)
        Me.chkKikaiKigu_Toku.Name = "chkKikaiKigu_Toku"
        Me.chkKikaiKigu_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu_Toku.TabIndex = 80
        Me.chkKikaiKigu_Toku.UseVisualStyleBackColor = True
        '
        'chkNaiso_Toku
        '
        Me.chkNaiso_Toku.AutoSize = True
        Me.chkNaiso_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso_Toku.Location = New System.Drawing.Point(405, 68)
        Me.chkNaiso_Toku.Name = "chkNaiso_Toku"
        Me.chkNaiso_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso_Toku.TabIndex = 79
        Me.chkNaiso_Toku.UseVisualStyleBackColor = True
        '
        'chkBosui_Toku
        '
        Me.chkBosui_Toku.AutoSize = True
        Me.chkBosui_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui_Toku.Location = New System.Drawing.Point(385, 68)
        Me.chkBosui_Toku.Name = "chkBosui_Toku"
        Me.chkBosui_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui_Toku.TabIndex = 78
        Me.chkBosui_Toku.UseVisualStyleBackColor = True
        '
        'chkToso_Toku
        '
        Me.chkToso_Toku.AutoSize = True
        Me.chkToso_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso_Toku.Location = New System.Drawing.Point(365, 68)
        Me.chkToso_Toku.Name = "chkToso_Toku"
        Me.chkToso_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkToso_Toku.TabIndex = 77
        Me.chkToso_Toku.UseVisualStyleBackColor = True
        '
        'chkGlass_Toku
        '
        Me.chkGlass_Toku.AutoSize = True
        Me.chkGlass_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass_Toku.Location = New System.Drawing.Point(345, 68)
        Me.chkGlass_Toku.Name = "chkGlass_Toku"
        Me.chkGlass_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass_Toku.TabIndex = 76
        Me.chkGlass_Toku.UseVisualStyleBackColor = True
        '
        'chkBankin_Toku
        '
        Me.chkBankin_Toku.AutoSize = True
        Me.chkBankin_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin_Toku.Location = New System.Drawing.Point(325, 68)
        Me.chkBankin_Toku.Name = "chkBankin_Toku"
        Me.chkBankin_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin_Toku.TabIndex = 75
        Me.chkBankin_Toku.UseVisualStyleBackColor = True
        '
        'chkShunsetsu_Toku
        '
        Me.chkShunsetsu_Toku.AutoSize = True
        Me.chkShunsetsu_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu_Toku.Location = New System.Drawing.Point(304, 68)
        Me.chkShunsetsu_Toku.Name = "chkShunsetsu_Toku"
        Me.chkShunsetsu_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu_Toku.TabIndex = 74
        Me.chkShunsetsu_Toku.UseVisualStyleBackColor = True
        '
        'chkHoso_Toku
        '
        Me.chkHoso_Toku.AutoSize = True
        Me.chkHoso_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso_Toku.Location = New System.Drawing.Point(283, 68)
        Me.chkHoso_Toku.Name = "chkHoso_Toku"
        Me.chkHoso_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso_Toku.TabIndex = 73
        Me.chkHoso_Toku.UseVisualStyleBackColor = True
        '
        'chkTekkin_Toku
        '
        Me.chkTekkin_Toku.AutoSize = True
        Me.chkTekkin_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin_Toku.Location = New System.Drawing.Point(263, 68)
        Me.chkTekkin_Toku.Name = "chkTekkin_Toku"
        Me.chkTekkin_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin_Toku.TabIndex = 72
        Me.chkTekkin_Toku.UseVisualStyleBackColor = True
        '
        'chkKoKozobutsu_Toku
        '
        Me.chkKoKozobutsu_Toku.AutoSize = True
        Me.chkKoKozobutsu_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu_Toku.Location = New System.Drawing.Point(243, 68)
        Me.chkKoKozobutsu_Toku.Name = "chkKoKozobutsu_Toku"
        Me.chkKoKozobutsu_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu_Toku.TabIndex = 71
        Me.chkKoKozobutsu_Toku.UseVisualStyleBackColor = True
        '
        'chkTile_Toku
        '
        Me.chkTile_Toku.AutoSize = True
        Me.chkTile_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile_Toku.Location = New System.Drawing.Point(223, 68)
        Me.chkTile_Toku.Name = "chkTile_Toku"
        Me.chkTile_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkTile_Toku.TabIndex = 70
        Me.chkTile_Toku.UseVisualStyleBackColor = True
        '
        'chkKan_Toku
        '
        Me.chkKan_Toku.AutoSize = True
        Me.chkKan_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan_Toku.Location = New System.Drawing.Point(203, 68)
        Me.chkKan_Toku.Name = "chkKan_Toku"
        Me.chkKan_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkKan_Toku.TabIndex = 69
        Me.chkKan_Toku.UseVisualStyleBackColor = True
        '
        'chkDenki_Toku
        '
        Me.chkDenki_Toku.AutoSize = True
        Me.chkDenki_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki_Toku.Location = New System.Drawing.Point(183, 68)
        Me.chkDenki_Toku.Name = "chkDenki_Toku"
        Me.chkDenki_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki_Toku.TabIndex = 68
        Me.chkDenki_Toku.UseVisualStyleBackColor = True
        '
        'chkYane_Toku
        '
        Me.chkYane_Toku.AutoSize = True
        Me.chkYane_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane_Toku.Location = New System.Drawing.Point(163, 68)
        Me.chkYane_Toku.Name = "chkYane_Toku"
        Me.chkYane_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkYane_Toku.TabIndex = 67
        Me.chkYane_Toku.UseVisualStyleBackColor = True
        '
        'chkIshi_Toku
        '
        Me.chkIshi_Toku.AutoSize = True
        Me.chkIshi_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi_Toku.Location = New System.Drawing.Point(143, 68)
        Me.chkIshi_Toku.Name = "chkIshi_Toku"
        Me.chkIshi_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi_Toku.TabIndex = 66
        Me.chkIshi_Toku.UseVisualStyleBackColor = True
        '
        'chkTobiDoko_Toku
        '
        Me.chkTobiDoko_Toku.AutoSize = True
        Me.chkTobiDoko_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko_Toku.Location = New System.Drawing.Point(123, 68)
        Me.chkTobiDoko_Toku.Name = "chkTobiDoko_Toku"
        Me.chkTobiDoko_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko_Toku.TabIndex = 65
        Me.chkTobiDoko_Toku.UseVisualStyleBackColor = True
        '
        'chkSakan_Toku
        '
        Me.chkSakan_Toku.AutoSize = True
        Me.chkSakan_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan_Toku.Location = New System.Drawing.Point(103, 68)
        Me.chkSakan_Toku.Name = "chkSakan_Toku"
        Me.chkSakan_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan_Toku.TabIndex = 64
        Me.chkSakan_Toku.UseVisualStyleBackColor = True
        '
        'chkDaiku_Toku
        '
        Me.chkDaiku_Toku.AutoSize = True
        Me.chkDaiku_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku_Toku.Location = New System.Drawing.Point(83, 68)
        Me.chkDaiku_Toku.Name = "chkDaiku_Toku"
        Me.chkDaiku_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku_Toku.TabIndex = 63
        Me.chkDaiku_Toku.UseVisualStyleBackColor = True
        '
        'chkKenchiku_Toku
        '
        Me.chkKenchiku_Toku.AutoSize = True
        Me.chkKenchiku_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku_Toku.Location = New System.Drawing.Point(63, 68)
        Me.chkKenchiku_Toku.Name = "chkKenchiku_Toku"
        Me.chkKenchiku_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku_Toku.TabIndex = 62
        Me.chkKenchiku_Toku.UseVisualStyleBackColor = True
        '
        'chkDoboku_Toku
        '
        Me.chkDoboku_Toku.AutoSize = True
        Me.chkDoboku_Toku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku_Toku.Location = New System.Drawing.Point(43, 68)
        Me.chkDoboku_Toku.Name = "chkDoboku_Toku"
        Me.chkDoboku_Toku.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku_Toku.TabIndex = 61
        Me.chkDoboku_Toku.UseVisualStyleBackColor = True
        '
        'chkSeiso_Han
        '
        Me.chkSeiso_Han.AutoSize = True
        Me.chkSeiso_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso_Han.Location = New System.Drawing.Point(586, 50)
        Me.chkSeiso_Han.Name = "chkSeiso_Han"
        Me.chkSeiso_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso_Han.TabIndex = 59
        Me.chkSeiso_Han.UseVisualStyleBackColor = True
        '
        'chkShobo_Han
        '
        Me.chkShobo_Han.AutoSize = True
        Me.chkShobo_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo_Han.Location = New System.Drawing.Point(565, 50)
        Me.chkShobo_Han.Name = "chkShobo_Han"
        Me.chkShobo_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo_Han.TabIndex = 58
        Me.chkShobo_Han.UseVisualStyleBackColor = True
        '
        'chkSuido_Han
        '
        Me.chkSuido_Han.AutoSize = True
        Me.chkSuido_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido_Han.Location = New System.Drawing.Point(545, 50)
        Me.chkSuido_Han.Name = "chkSuido_Han"
        Me.chkSuido_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido_Han.TabIndex = 57
        Me.chkSuido_Han.UseVisualStyleBackColor = True
        '
        'chkTategu_Han
        '
        Me.chkTategu_Han.AutoSize = True
        Me.chkTategu_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu_Han.Location = New System.Drawing.Point(525, 50)
        Me.chkTategu_Han.Name = "chkTategu_Han"
        Me.chkTategu_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu_Han.TabIndex = 56
        Me.chkTategu_Han.UseVisualStyleBackColor = True
        '
        'chkSakusei_Han
        '
        Me.chkSakusei_Han.AutoSize = True
        Me.chkSakusei_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei_Han.Location = New System.Drawing.Point(505, 50)
        Me.chkSakusei_Han.Name = "chkSakusei_Han"
        Me.chkSakusei_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei_Han.TabIndex = 55
        Me.chkSakusei_Han.UseVisualStyleBackColor = True
        '
        'chkZoen_Han
        '
        Me.chkZoen_Han.AutoSize = True
        Me.chkZoen_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen_Han.Location = New System.Drawing.Point(485, 50)
        Me.chkZoen_Han.Name = "chkZoen_Han"
        Me.chkZoen_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen_Han.TabIndex = 54
        Me.chkZoen_Han.UseVisualStyleBackColor = True
        '
        'chkDenkiTsushin_Han
        '
        Me.chkDenkiTsushin_Han.AutoSize = True
        Me.chkDenkiTsushin_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin_Han.Location = New System.Drawing.Point(465, 50)
        Me.chkDenkiTsushin_Han.Name = "chkDenkiTsushin_Han"
        Me.chkDenkiTsushin_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin_Han.TabIndex = 53
        Me.chkDenkiTsushin_Han.UseVisualStyleBackColor = True
        '
        'chkNetsuZetsuen_Han
        '
        Me.chkNetsuZetsuen_Han.AutoSize = True
        Me.chkNetsuZetsuen_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen_Han.Location = New System.Drawing.Point(445, 50)
        Me.chkNetsuZetsuen_Han.Name = "chkNetsuZetsuen_Han"
        Me.chkNetsuZetsuen_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen_Han.TabIndex = 52
        Me.chkNetsuZetsuen_Han.UseVisualStyleBackColor = True
        '
        'chkKikaiKigu_Han
        '
        Me.chkKikaiKigu_Han.AutoSize = True
        Me.chkKikaiKigu_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu_Han.Location = New System.Drawing.Point(425, 50)
        Me.chkKikaiKigu_Han.Name = "chkKikaiKigu_Han"
        Me.chkKikaiKigu_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu_Han.TabIndex = 51
        Me.chkKikaiKigu_Han.UseVisualStyleBackColor = True
        '
        'chkNaiso_Han
        '
        Me.chkNaiso_Han.AutoSize = True
        Me.chkNaiso_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso_Han.Location = New System.Drawing.Point(405, 50)
        Me.chkNaiso_Han.Name = "chkNaiso_Han"
        Me.chkNaiso_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso_Han.TabIndex = 50
        Me.chkNaiso_Han.UseVisualStyleBackColor = True
        '
        'chkBosui_Han
        '
        Me.chkBosui_Han.AutoSize = True
        Me.chkBosui_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui_Han.Location = New System.Drawing.Point(385, 50)
        Me.chkBosui_Han.Name = "chkBosui_Han"
        Me.chkBosui_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui_Han.TabIndex = 49
        Me.chkBosui_Han.UseVisualStyleBackColor = True
        '
        'chkToso_Han
        '
        Me.chkToso_Han.AutoSize = True
        Me.chkToso_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso_Han.Location = New System.Drawing.Point(365, 50)
        Me.chkToso_Han.Name = "chkToso_Han"
        Me.chkToso_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkToso_Han.TabIndex = 48
        Me.chkToso_Han.UseVisualStyleBackColor = True
        '
        'chkGlass_Han
        '
        Me.chkGlass_Han.AutoSize = True
        Me.chkGlass_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass_Han.Location = New System.Drawing.Point(345, 50)
        Me.chkGlass_Han.Name = "chkGlass_Han"
        Me.chkGlass_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass_Han.TabIndex = 47
        Me.chkGlass_Han.UseVisualStyleBackColor = True
        '
        'chkBankin_Han
        '
        Me.chkBankin_Han.AutoSize = True
        Me.chkBankin_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin_Han.Location = New System.Drawing.Point(325, 50)
        Me.chkBankin_Han.Name = "chkBankin_Han"
        Me.chkBankin_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin_Han.TabIndex = 46
        Me.chkBankin_Han.UseVisualStyleBackColor = True
        '
        'chkShunsetsu_Han
        '
        Me.chkShunsetsu_Han.AutoSize = True
        Me.chkShunsetsu_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu_Han.Location = New System.Drawing.Point(304, 50)
        Me.chkShunsetsu_Han.Name = "chkShunsetsu_Han"
        Me.chkShunsetsu_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu_Han.TabIndex = 45
        Me.chkShunsetsu_Han.UseVisualStyleBackColor = True
        '
        'chkHoso_Han
        '
        Me.chkHoso_Han.AutoSize = True
        Me.chkHoso_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso_Han.Location = New System.Drawing.Point(283, 50)
        Me.chkHoso_Han.Name = "chkHoso_Han"
        Me.chkHoso_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso_Han.TabIndex = 44
        Me.chkHoso_Han.UseVisualStyleBackColor = True
        '
        'chkTekkin_Han
        '
        Me.chkTekkin_Han.AutoSize = True
        Me.chkTekkin_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin_Han.Location = New System.Drawing.Point(263, 50)
        Me.chkTekkin_Han.Name = "chkTekkin_Han"
        Me.chkTekkin_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin_Han.TabIndex = 43
        Me.chkTekkin_Han.UseVisualStyleBackColor = True
        '
        'chkKoKozobutsu_Han
        '
        Me.chkKoKozobutsu_Han.AutoSize = True
        Me.chkKoKozobutsu_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu_Han.Location = New System.Drawing.Point(243, 50)
        Me.chkKoKozobutsu_Han.Name = "chkKoKozobutsu_Han"
        Me.chkKoKozobutsu_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu_Han.TabIndex = 42
        Me.chkKoKozobutsu_Han.UseVisualStyleBackColor = True
        '
        'chkTile_Han
        '
        Me.chkTile_Han.AutoSize = True
        Me.chkTile_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile_Han.Location = New System.Drawing.Point(223, 50)
        Me.chkTile_Han.Name = "chkTile_Han"
        Me.chkTile_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkTile_Han.TabIndex = 41
        Me.chkTile_Han.UseVisualStyleBackColor = True
        '
        'chkKan_Han
        '
        Me.chkKan_Han.AutoSize = True
        Me.chkKan_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan_Han.Location = New System.Drawing.Point(203, 50)
        Me.chkKan_Han.Name = "chkKan_Han"
        Me.chkKan_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkKan_Han.TabIndex = 40
        Me.chkKan_Han.UseVisualStyleBackColor = True
        '
        'chkDenki_Han
        '
        Me.chkDenki_Han.AutoSize = True
        Me.chkDenki_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki_Han.Location = New System.Drawing.Point(183, 50)
        Me.chkDenki_Han.Name = "chkDenki_Han"
        Me.chkDenki_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki_Han.TabIndex = 39
        Me.chkDenki_Han.UseVisualStyleBackColor = True
        '
        'chkYane_Han
        '
        Me.chkYane_Han.AutoSize = True
        Me.chkYane_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane_Han.Location = New System.Drawing.Point(163, 50)
        Me.chkYane_Han.Name = "chkYane_Han"
        Me.chkYane_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkYane_Han.TabIndex = 38
        Me.chkYane_Han.UseVisualStyleBackColor = True
        '
        'chkIshi_Han
        '
        Me.chkIshi_Han.AutoSize = True
        Me.chkIshi_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi_Han.Location = New System.Drawing.Point(143, 50)
        Me.chkIshi_Han.Name = "chkIshi_Han"
        Me.chkIshi_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi_Han.TabIndex = 37
        Me.chkIshi_Han.UseVisualStyleBackColor = True
        '
        'chkTobiDoko_Han
        '
        Me.chkTobiDoko_Han.AutoSize = True
        Me.chkTobiDoko_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko_Han.Location = New System.Drawing.Point(123, 50)
        Me.chkTobiDoko_Han.Name = "chkTobiDoko_Han"
        Me.chkTobiDoko_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko_Han.TabIndex = 36
        Me.chkTobiDoko_Han.UseVisualStyleBackColor = True
        '
        'chkSakan_Han
        '
        Me.chkSakan_Han.AutoSize = True
        Me.chkSakan_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan_Han.Location = New System.Drawing.Point(103, 50)
        Me.chkSakan_Han.Name = "chkSakan_Han"
        Me.chkSakan_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan_Han.TabIndex = 35
        Me.chkSakan_Han.UseVisualStyleBackColor = True
        '
        'chkDaiku_Han
        '
        Me.chkDaiku_Han.AutoSize = True
        Me.chkDaiku_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku_Han.Location = New System.Drawing.Point(83, 50)
        Me.chkDaiku_Han.Name = "chkDaiku_Han"
        Me.chkDaiku_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku_Han.TabIndex = 34
        Me.chkDaiku_Han.UseVisualStyleBackColor = True
        '
        'chkKenchiku_Han
        '
        Me.chkKenchiku_Han.AutoSize = True
        Me.chkKenchiku_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku_Han.Location = New System.Drawing.Point(63, 50)
        Me.chkKenchiku_Han.Name = "chkKenchiku_Han"
        Me.chkKenchiku_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku_Han.TabIndex = 33
        Me.chkKenchiku_Han.UseVisualStyleBackColor = True
        '
        'chkDoboku_Han
        '
        Me.chkDoboku_Han.AutoSize = True
        Me.chkDoboku_Han.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku_Han.Location = New System.Drawing.Point(43, 50)
        Me.chkDoboku_Han.Name = "chkDoboku_Han"
        Me.chkDoboku_Han.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku_Han.TabIndex = 32
        Me.chkDoboku_Han.UseVisualStyleBackColor = True
        '
        'lblToku
        '
        Me.lblToku.AutoSize = True
        Me.lblToku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToku.Location = New System.Drawing.Point(12, 67)
        Me.lblToku.Name = "lblToku"
        Me.lblToku.Size = New System.Drawing.Size(22, 15)
        Me.lblToku.TabIndex = 31
        Me.lblToku.Text = "特"
        '
        'lblHan
        '
        Me.lblHan.AutoSize = True
        Me.lblHan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHan.Location = New System.Drawing.Point(12, 49)
        Me.lblHan.Name = "lblHan"
        Me.lblHan.Size = New System.Drawing.Size(22, 15)
        Me.lblHan.TabIndex = 30
        Me.lblHan.Text = "般"
        '
        'lblSeiso
        '
        Me.lblSeiso.AutoSize = True
        Me.lblSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso.Location = New System.Drawing.Point(582, 31)
        Me.lblSeiso.Name = "lblSeiso"
        Me.lblSeiso.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso.TabIndex = 29
        Me.lblSeiso.Text = "清"
        '
        'lblShobo
        '
        Me.lblShobo.AutoSize = True
        Me.lblShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo.Location = New System.Drawing.Point(561, 31)
        Me.lblShobo.Name = "lblShobo"
        Me.lblShobo.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo.TabIndex = 28
        Me.lblShobo.Text = "消"
        '
        'lblSuido
        '
        Me.lblSuido.AutoSize = True
        Me.lblSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido.Location = New System.Drawing.Point(541, 31)
        Me.lblSuido.Name = "lblSuido"
        Me.lblSuido.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido.TabIndex = 27
        Me.lblSuido.Text = "水"
        '
        'lblTategu
        '
        Me.lblTategu.AutoSize = True
        Me.lblTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu.Location = New System.Drawing.Point(521, 31)
        Me.lblTategu.Name = "lblTategu"
        Me.lblTategu.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu.TabIndex = 26
        Me.lblTategu.Text = "具"
        '
        'lblSakusei
        '
        Me.lblSakusei.AutoSize = True
        Me.lblSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei.Location = New System.Drawing.Point(501, 31)
        Me.lblSakusei.Name = "lblSakusei"
        Me.lblSakusei.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei.TabIndex = 25
        Me.lblSakusei.Text = "井"
        '
        'lblZoen
        '
        Me.lblZoen.AutoSize = True
        Me.lblZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen.Location = New System.Drawing.Point(481, 31)
        Me.lblZoen.Name = "lblZoen"
        Me.lblZoen.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen.TabIndex = 24
        Me.lblZoen.Text = "園"
        '
        'lblDenkiTsushin
        '
        Me.lblDenkiTsushin.AutoSize = True
        Me.lblDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin.Location = New System.Drawing.Point(461, 31)
        Me.lblDenkiTsushin.Name = "lblDenkiTsushin"
        Me.lblDenkiTsushin.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin.TabIndex = 23
        Me.lblDenkiTsushin.Text = "通"
        '
        'lblNetsuZetsuen
        '
        Me.lblNetsuZetsuen.AutoSize = True
        Me.lblNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen.Location = New System.Drawing.Point(441, 31)
        Me.lblNetsuZetsuen.Name = "lblNetsuZetsuen"
        Me.lblNetsuZetsuen.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen.TabIndex = 22
        Me.lblNetsuZetsuen.Text = "絶"
        '
        'lblKikaiKigu
        '
        Me.lblKikaiKigu.AutoSize = True
        Me.lblKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu.Location = New System.Drawing.Point(421, 31)
        Me.lblKikaiKigu.Name = "lblKikaiKigu"
        Me.lblKikaiKigu.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu.TabIndex = 21
        Me.lblKikaiKigu.Text = "機"
        '
        'lblNaiso
        '
        Me.lblNaiso.AutoSize = True
        Me.lblNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso.Location = New System.Drawing.Point(402, 31)
        Me.lblNaiso.Name = "lblNaiso"
        Me.lblNaiso.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso.TabIndex = 20
        Me.lblNaiso.Text = "内"
        '
        'lblBosui
        '
        Me.lblBosui.AutoSize = True
        Me.lblBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui.Location = New System.Drawing.Point(381, 31)
        Me.lblBosui.Name = "lblBosui"
        Me.lblBosui.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui.TabIndex = 19
        Me.lblBosui.Text = "防"
        '
        'lblToso
        '
        Me.lblToso.AutoSize = True
        Me.lblToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso.Location = New System.Drawing.Point(361, 31)
        Me.lblToso.Name = "lblToso"
        Me.lblToso.Size = New System.Drawing.Size(22, 15)
        Me.lblToso.TabIndex = 18
        Me.lblToso.Text = "塗"
        '
        'lblGlass
        '
        Me.lblGlass.AutoSize = True
        Me.lblGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass.Location = New System.Drawing.Point(343, 31)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass.TabIndex = 17
        Me.lblGlass.Text = "ガ"
        '
        'lblBankin
        '
        Me.lblBankin.AutoSize = True
        Me.lblBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin.Location = New System.Drawing.Point(321, 31)
        Me.lblBankin.Name = "lblBankin"
        Me.lblBankin.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin.TabIndex = 16
        Me.lblBankin.Text = "板"
        '
        'lblShunsetsu
        '
        Me.lblShunsetsu.AutoSize = True
        Me.lblShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu.Location = New System.Drawing.Point(303, 31)
        Me.lblShunsetsu.Name = "lblShunsetsu"
        Me.lblShunsetsu.Size = New System.Drawing.Size(18, 15)
        Me.lblShunsetsu.TabIndex = 15
        Me.lblShunsetsu.Text = "し"
        '
        'lblHoso
        '
        Me.lblHoso.AutoSize = True
        Me.lblHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso.Location = New System.Drawing.Point(279, 31)
        Me.lblHoso.Name = "lblHoso"
        Me.lblHoso.Size = New System.Drawing.Size(22, 15)
        Me.lblHoso.TabIndex = 14
        Me.lblHoso.Text = "舗"
        '
        'lblTekkin
        '
        Me.lblTekkin.AutoSize = True
        Me.lblTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin.Location = New System.Drawing.Point(259, 31)
        Me.lblTekkin.Name = "lblTekkin"
        Me.lblTekkin.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin.TabIndex = 13
        Me.lblTekkin.Text = "筋"
        '
        'lblKoKozobutsu
        '
        Me.lblKoKozobutsu.AutoSize = True
        Me.lblKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu.Location = New System.Drawing.Point(239, 31)
        Me.lblKoKozobutsu.Name = "lblKoKozobutsu"
        Me.lblKoKozobutsu.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu.TabIndex = 12
        Me.lblKoKozobutsu.Text = "鋼"
        '
        'lblTile
        '
        Me.lblTile.AutoSize = True
        Me.lblTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile.Location = New System.Drawing.Point(222, 31)
        Me.lblTile.Name = "lblTile"
        Me.lblTile.Size = New System.Drawing.Size(17, 15)
        Me.lblTile.TabIndex = 11
        Me.lblTile.Text = "タ"
        '
        'lblKan
        '
        Me.lblKan.AutoSize = True
        Me.lblKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan.Location = New System.Drawing.Point(199, 31)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(22, 15)
        Me.lblKan.TabIndex = 10
        Me.lblKan.Text = "管"
        '
        'lblDenki
        '
        Me.lblDenki.AutoSize = True
        Me.lblDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki.Location = New System.Drawing.Point(179, 31)
        Me.lblDenki.Name = "lblDenki"
        Me.lblDenki.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki.TabIndex = 9
        Me.lblDenki.Text = "電"
        '
        'lblYane
        '
        Me.lblYane.AutoSize = True
        Me.lblYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane.Location = New System.Drawing.Point(159, 31)
        Me.lblYane.Name = "lblYane"
        Me.lblYane.Size = New System.Drawing.Size(22, 15)
        Me.lblYane.TabIndex = 8
        Me.lblYane.Text = "屋"
        '
        'lblIshi
        '
        Me.lblIshi.AutoSize = True
        Me.lblIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi.Location = New System.Drawing.Point(139, 31)
        Me.lblIshi.Name = "lblIshi"
        Me.lblIshi.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi.TabIndex = 7
        Me.lblIshi.Text = "石"
        '
        'lblTobiDoko
        '
        Me.lblTobiDoko.AutoSize = True
        Me.lblTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko.Location = New System.Drawing.Point(123, 31)
        Me.lblTobiDoko.Name = "lblTobiDoko"
        Me.lblTobiDoko.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko.TabIndex = 6
        Me.lblTobiDoko.Text = "と"
        '
        'lblSakan
        '
        Me.lblSakan.AutoSize = True
        Me.lblSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan.Location = New System.Drawing.Point(99, 31)
        Me.lblSakan.Name = "lblSakan"
        Me.lblSakan.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan.TabIndex = 5
        Me.lblSakan.Text = "左"
        '
        'lblDaiku
        '
        Me.lblDaiku.AutoSize = True
        Me.lblDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku.Location = New System.Drawing.Point(79, 31)
        Me.lblDaiku.Name = "lblDaiku"
        Me.lblDaiku.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku.TabIndex = 4
        Me.lblDaiku.Text = "大"
        '
        'lblKenchiku
        '
        Me.lblKenchiku.AutoSize = True
        Me.lblKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku.Location = New System.Drawing.Point(59, 31)
        Me.lblKenchiku.Name = "lblKenchiku"
        Me.lblKenchiku.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku.TabIndex = 3
        Me.lblKenchiku.Text = "建"
        '
        'lblDoboku
        '
        Me.lblDoboku.AutoSize = True
        Me.lblDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku.Location = New System.Drawing.Point(39, 31)
        Me.lblDoboku.Name = "lblDoboku"
        Me.lblDoboku.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku.TabIndex = 2
        Me.lblDoboku.Text = "土"
        '
        'lblKubun
        '
        Me.lblKubun.AutoSize = True
        Me.lblKubun.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKubun.Location = New System.Drawing.Point(5, 31)
        Me.lblKubun.Name = "lblKubun"
        Me.lblKubun.Size = New System.Drawing.Size(37, 15)
        Me.lblKubun.TabIndex = 1
        Me.lblKubun.Text = "区分"
        '
        'lblKyokaGyoshu
        '
        Me.lblKyokaGyoshu.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKyokaGyoshu.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKyokaGyoshu.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKyokaGyoshu.Location = New System.Drawing.Point(0, 0)
        Me.lblKyokaGyoshu.Name = "lblKyokaGyoshu"
        Me.lblKyokaGyoshu.Size = New System.Drawing.Size(623, 25)
        Me.lblKyokaGyoshu.TabIndex = 0
        Me.lblKyokaGyoshu.Text = "許可業種"
        Me.lblKyokaGyoshu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGyoshuSansho
        '
        Me.btnGyoshuSansho.Location = New System.Drawing.Point(20, 235)
        Me.btnGyoshuSansho.Name = "btnGyoshuSansho"
        Me.btnGyoshuSansho.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnGyoshuSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnGyoshuSansho.TabIndex = 4
        Me.btnGyoshuSansho.Text = "許可業種参照（&G）"
        Me.btnGyoshuSansho.UseVisualStyleBackColor = True
        '
        'pnlShinseiKubun
        '
        Me.pnlShinseiKubun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShinseiKubun.Controls.Add(Me.chkHanToku_Gyoshu_Koshin)
        Me.pnlShinseiKubun.Controls.Add(Me.chkGyoshu_Koshin)
        Me.pnlShinseiKubun.Controls.Add(Me.chkHanToku_Koshin)
        Me.pnlShinseiKubun.Controls.Add(Me.chkHanToku_Gyoshu)
        Me.pnlShinseiKubun.Controls.Add(Me.chkKoshin)
        Me.pnlShinseiKubun.Controls.Add(Me.chkGyoshuTsuika)
        Me.pnlShinseiKubun.Controls.Add(Me.chkHanTokuShinki)
        Me.pnlShinseiKubun.Controls.Add(Me.chkKyokaGaeShinki)
        Me.pnlShinseiKubun.Controls.Add(Me.chkShinki)
        Me.pnlShinseiKubun.Controls.Add(Me.lblShinseiKubun)
        Me.pnlShinseiKubun.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlShinseiKubun.Location = New System.Drawing.Point(20, 70)
        Me.pnlShinseiKubun.Name = "pnlShinseiKubun"
        Me.pnlShinseiKubun.Size = New System.Drawing.Size(625, 145)
        Me.pnlShinseiKubun.TabIndex = 3
        '
        'chkHanToku_Gyoshu_Koshin
        '
        Me.chkHanToku_Gyoshu_Koshin.AutoSize = True
        Me.chkHanToku_Gyoshu_Koshin.Location = New System.Drawing.Point(15, 113)
        Me.chkHanToku_Gyoshu_Koshin.Name = "chkHanToku_Gyoshu_Koshin"
        Me.chkHanToku_Gyoshu_Koshin.Size = New System.Drawing.Size(246, 20)
        Me.chkHanToku_Gyoshu_Koshin.TabIndex = 9
        Me.chkHanToku_Gyoshu_Koshin.Text = "9．般・特新規＋業種追加＋更新"
        Me.chkHanToku_Gyoshu_Koshin.UseVisualStyleBackColor = True
        '
        'chkGyoshu_Koshin
        '
        Me.chkGyoshu_Koshin.AutoSize = True
        Me.chkGyoshu_Koshin.Location = New System.Drawing.Point(215, 87)
        Me.chkGyoshu_Koshin.Name = "chkGyoshu_Koshin"
        Me.chkGyoshu_Koshin.Size = New System.Drawing.Size(158, 20)
        Me.chkGyoshu_Koshin.TabIndex = 8
        Me.chkGyoshu_Koshin.Text = "8．業種追加＋更新"
        Me.chkGyoshu_Koshin.UseVisualStyleBackColor = True
        '
        'chkHanToku_Koshin
        '
        Me.chkHanToku_Koshin.AutoSize = True
        Me.chkHanToku_Koshin.Location = New System.Drawing.Point(15, 87)
        Me.chkHanToku_Koshin.Name = "chkHanToku_Koshin"
        Me.chkHanToku_Koshin.Size = New System.Drawing.Size(166, 20)
        Me.chkHanToku_Koshin.TabIndex = 7
        Me.chkHanToku_Koshin.Text = "7．般・特新規＋更新"
        Me.chkHanToku_Koshin.UseVisualStyleBackColor = True
        '
        'chkHanToku_Gyoshu
        '
        Me.chkHanToku_Gyoshu.AutoSize = True
        Me.chkHanToku_Gyoshu.Location = New System.Drawing.Point(400, 61)
        Me.chkHanToku_Gyoshu.Name = "chkHanToku_Gyoshu"
        Me.chkHanToku_Gyoshu.Size = New System.Drawing.Size(198, 20)
        Me.chkHanToku_Gyoshu.TabIndex = 6
        Me.chkHanToku_Gyoshu.Text = "6．般・特新規＋業種追加"
        Me.chkHanToku_Gyoshu.UseVisualStyleBackColor = True
        '
        'chkKoshin
        '
        Me.chkKoshin.AutoSize = True
        Me.chkKoshin.Location = New System.Drawing.Point(215, 61)
        Me.chkKoshin.Name = "chkKoshin"
        Me.chkKoshin.Size = New System.Drawing.Size(78, 20)
        Me.chkKoshin.TabIndex = 5
        Me.chkKoshin.Text = "5．更新"
        Me.chkKoshin.UseVisualStyleBackColor = True
        '
        'chkGyoshuTsuika
        '
        Me.chkGyoshuTsuika.AutoSize = True
        Me.chkGyoshuTsuika.Location = New System.Drawing.Point(15, 61)
        Me.chkGyoshuTsuika.Name = "chkGyoshuTsuika"
        Me.chkGyoshuTsuika.Size = New System.Drawing.Size(110, 20)
        Me.chkGyoshuTsuika.TabIndex = 4
        Me.chkGyoshuTsuika.Text = "4．業種追加"
        Me.chkGyoshuTsuika.UseVisualStyleBackColor = True
        '
        'chkHanTokuShinki
        '
        Me.chkHanTokuShinki.AutoSize = True
        Me.chkHanTokuShinki.Location = New System.Drawing.Point(400, 35)
        Me.chkHanTokuShinki.Name = "chkHanTokuShinki"
        Me.chkHanTokuShinki.Size = New System.Drawing.Size(118, 20)
        Me.chkHanTokuShinki.TabIndex = 3
        Me.chkHanTokuShinki.Text = "3．般・特新規"
        Me.chkHanTokuShinki.UseVisualStyleBackColor = True
        '
        'chkKyokaGaeShinki
        '
        Me.chkKyokaGaeShinki.AutoSize = True
        Me.chkKyokaGaeShinki.Location = New System.Drawing.Point(215, 35)
        Me.chkKyokaGaeShinki.Name = "chkKyokaGaeShinki"
        Me.chkKyokaGaeShinki.Size = New System.Drawing.Size(139, 20)
        Me.chkKyokaGaeShinki.TabIndex = 2
        Me.chkKyokaGaeShinki.Text = "2．許可換え新規"
        Me.chkKyokaGaeShinki.UseVisualStyleBackColor = True
        '
        'chkShinki
        '
        Me.chkShinki.AutoSize = True
        Me.chkShinki.Location = New System.Drawing.Point(15, 35)
        Me.chkShinki.Name = "chkShinki"
        Me.chkShinki.Size = New System.Drawing.Size(78, 20)
        Me.chkShinki.TabIndex = 1
        Me.chkShinki.Text = "1．新規"
        Me.chkShinki.UseVisualStyleBackColor = True
        '
        'lblShinseiKubun
        '
        Me.lblShinseiKubun.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblShinseiKubun.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShinseiKubun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblShinseiKubun.Location = New System.Drawing.Point(0, 0)
        Me.lblShinseiKubun.Name = "lblShinseiKubun"
        Me.lblShinseiKubun.Size = New System.Drawing.Size(623, 25)
        Me.lblShinseiKubun.TabIndex = 0
        Me.lblShinseiKubun.Text = "申請の区分"
        Me.lblShinseiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblTitle.Location = New System.Drawing.Point(207, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(238, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可申請書の表紙"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(212, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(238, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(704, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKyokaHyoshiOsaka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(737, 506)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaShinseiHyoshi)
        Me.Controls.Add(Me.mnuKyokaShinseiHyoshi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKyokaShinseiHyoshi
        Me.Name = "frmKyokaHyoshiOsaka"
        Me.Text = "建設業許可申請書の表紙"
        Me.mnuKyokaShinseiHyoshi.ResumeLayout(False)
        Me.mnuKyokaShinseiHyoshi.PerformLayout()
        Me.tlbKyokaShinseiHyoshi.ResumeLayout(False)
        Me.tlbKyokaShinseiHyoshi.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlKyokaGyoshu.ResumeLayout(False)
        Me.pnlKyokaGyoshu.PerformLayout()
        Me.pnlShinseiKubun.ResumeLayout(False)
        Me.pnlShinseiKubun.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
