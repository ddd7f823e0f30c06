Partial Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBetsutojiHyoshi))
        Me.mnuBetsutojiHyoshi = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbBetsutojiHyoshi = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.pnlReceptDate = New System.Windows.Forms.Panel()
        Me.lblPrtReceptDate = New System.Windows.Forms.Label()
        Me.cboPrtReceptDate = New System.Windows.Forms.ComboBox()
        Me.txtReceptDate = New System.Windows.Forms.TextBox()
        Me.lblReceptDate = New System.Windows.Forms.Label()
        Me.pnlShorui = New System.Windows.Forms.Panel()
        Me.TblPnlShorui = New System.Windows.Forms.TableLayoutPanel()
        Me.chkDoc_7no2no2 = New System.Windows.Forms.CheckBox()
        Me.chkDoc_7no2no1 = New System.Windows.Forms.CheckBox()
        Me.chkDoc_7no2 = New System.Windows.Forms.CheckBox()
        Me.lblDoc_Kabunushi = New System.Windows.Forms.Label()
        Me.lblDoc_Shiyonin = New System.Windows.Forms.Label()
        Me.lblDoc_Shinseisya = New System.Windows.Forms.Label()
        Me.lblDoc_Kokka = New System.Windows.Forms.Label()
        Me.lblDoc_Shido = New System.Windows.Forms.Label()
        Me.lblDoc_Jitsumu = New System.Windows.Forms.Label()
        Me.lblDoc_Sennin_Syosyo = New System.Windows.Forms.Label()
        Me.lblDoc_Sennin = New System.Windows.Forms.Label()
        Me.lblDoc_Keikan_Betsu = New System.Windows.Forms.Label()
        Me.chkDoc_Keikan = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Keikan_Betsu = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Sennin = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Kabunushi = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Shiyonin = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Jitsumu = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Shinseisya = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Shido = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Kokka = New System.Windows.Forms.CheckBox()
        Me.lblDoc_Keikan = New System.Windows.Forms.Label()
        Me.chkDoc_Sennin_Syosyo = New System.Windows.Forms.CheckBox()
        Me.lblDoc_Nozei = New System.Windows.Forms.Label()
        Me.lblDoc_Tokijiko = New System.Windows.Forms.Label()
        Me.lblDoc_22no3 = New System.Windows.Forms.Label()
        Me.lblDoc_22no4 = New System.Windows.Forms.Label()
        Me.chkDoc_22no4 = New System.Windows.Forms.CheckBox()
        Me.chkDoc_22no3 = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Tokijiko = New System.Windows.Forms.CheckBox()
        Me.chkDoc_KanriUtsushi = New System.Windows.Forms.CheckBox()
        Me.chkDoc_ShikakuUtsushi = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Mibun = New System.Windows.Forms.CheckBox()
        Me.chkDoc_MiTouki = New System.Windows.Forms.CheckBox()
        Me.chkDoc_Nozei = New System.Windows.Forms.CheckBox()
        Me.lblDoc_7no2no1 = New System.Windows.Forms.Label()
        Me.lblDoc_7no2no2 = New System.Windows.Forms.Label()
        Me.lblDoc_7no2 = New System.Windows.Forms.Label()
        Me.lblShorui = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.pnlHenkoJiko = New System.Windows.Forms.Panel()
        Me.TblLPnlHenkoJiko = New System.Windows.Forms.TableLayoutPanel()
        Me.chkOffice = New System.Windows.Forms.CheckBox()
        Me.chkShihon = New System.Windows.Forms.CheckBox()
        Me.chkYakuin = New System.Windows.Forms.CheckBox()
        Me.chkShihainin = New System.Windows.Forms.CheckBox()
        Me.chkShiyonin = New System.Windows.Forms.CheckBox()
        Me.chkKessan = New System.Windows.Forms.CheckBox()
        Me.chkOffice_Tel = New System.Windows.Forms.CheckBox()
        Me.chkKokka = New System.Windows.Forms.CheckBox()
        Me.chkJigyonushi = New System.Windows.Forms.CheckBox()
        Me.chkOffice_DelGyosyu = New System.Windows.Forms.CheckBox()
        Me.chkOffice_AddGyosyu = New System.Windows.Forms.CheckBox()
        Me.chkOffice_Del = New System.Windows.Forms.CheckBox()
        Me.chkOffice_New = New System.Windows.Forms.CheckBox()
        Me.chkSyogo = New System.Windows.Forms.CheckBox()
        Me.chkKekkaku = New System.Windows.Forms.CheckBox()
        Me.chkSennin = New System.Windows.Forms.CheckBox()
        Me.chkKeikan = New System.Windows.Forms.CheckBox()
        Me.lblHenkoJiko = New System.Windows.Forms.Label()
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuBetsutojiHyoshi.SuspendLayout()
        Me.tlbBetsutojiHyoshi.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlReceptDate.SuspendLayout()
        Me.pnlShorui.SuspendLayout()
        Me.TblPnlShorui.SuspendLayout()
        Me.pnlHenkoJiko.SuspendLayout()
        Me.TblLPnlHenkoJiko.SuspendLayout()
        Me.pnlShinseiKubun.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuBetsutojiHyoshi
        '
        Me.mnuBetsutojiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuBetsutojiHyoshi.Location = New System.Drawing.Point(0, 0)
        Me.mnuBetsutojiHyoshi.Name = "mnuBetsutojiHyoshi"
        Me.mnuBetsutojiHyoshi.Size = New System.Drawing.Size(941, 24)
        Me.mnuBetsutojiHyoshi.TabIndex = 0
        Me.mnuBetsutojiHyoshi.Text = "別とじ用表紙メニュー"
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
        'tlbBetsutojiHyoshi
        '
        Me.tlbBetsutojiHyoshi.AutoSize = False
        Me.tlbBetsutojiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbBetsutojiHyoshi.Location = New System.Drawing.Point(0, 24)
        Me.tlbBetsutojiHyoshi.Name = "tlbBetsutojiHyoshi"
        Me.tlbBetsutojiHyoshi.Size = New System.Drawing.Size(941, 50)
        Me.tlbBetsutojiHyoshi.TabIndex = 1
        Me.tlbBetsutojiHyoshi.Text = "別とじ用表紙ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(941, 913)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.pnlReceptDate)
        Me.pnlSheet.Controls.Add(Me.pnlShorui)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.pnlHenkoJiko)
        Me.pnlSheet.Controls.Add(Me.pnlShinseiKubun)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(881, 907)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlReceptDate
        '
        Me.pnlReceptDate.Controls.Add(Me.lblPrtReceptDate)
        Me.pnlReceptDate.Controls.Add(Me.cboPrtReceptDate)
        Me.pnlReceptDate.Controls.Add(Me.txtReceptDate)
        Me.pnlReceptDate.Controls.Add(Me.lblReceptDate)
        Me.pnlReceptDate.Location = New System.Drawing.Point(637, 6)
        Me.pnlReceptDate.Name = "pnlReceptDate"
        Me.pnlReceptDate.Size = New System.Drawing.Size(229, 77)
        Me.pnlReceptDate.TabIndex = 25
        '
        'lblPrtReceptDate
        '
        Me.lblPrtReceptDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtReceptDate.AutoSize = True
        Me.lblPrtReceptDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtReceptDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtReceptDate.Location = New System.Drawing.Point(10, 60)
        Me.lblPrtReceptDate.Name = "lblPrtReceptDate"
        Me.lblPrtReceptDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtReceptDate.TabIndex = 24
        Me.lblPrtReceptDate.Text = "(出力例):"
        '
        'cboPrtReceptDate
        '
        Me.cboPrtReceptDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtReceptDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtReceptDate.FormattingEnabled = True
        Me.cboPrtReceptDate.Location = New System.Drawing.Point(74, 33)
        Me.cboPrtReceptDate.Name = "cboPrtReceptDate"
        Me.cboPrtReceptDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtReceptDate.TabIndex = 23
        '
        'txtReceptDate
        '
        Me.txtReceptDate.Location = New System.Drawing.Point(74, 7)
        Me.txtReceptDate.Name = "txtReceptDate"
        Me.txtReceptDate.Size = New System.Drawing.Size(145, 23)
        Me.txtReceptDate.TabIndex = 22
        Me.txtReceptDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblReceptDate
        '
        Me.lblReceptDate.AutoSize = True
        Me.lblReceptDate.Location = New System.Drawing.Point(18, 10)
        Me.lblReceptDate.Name = "lblReceptDate"
        Me.lblReceptDate.Size = New System.Drawing.Size(56, 16)
        Me.lblReceptDate.TabIndex = 21
        Me.lblReceptDate.Text = "受付日"
        '
        'pnlShorui
        '
        Me.pnlShorui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShorui.Controls.Add(Me.TblPnlShorui)
        Me.pnlShorui.Controls.Add(Me.lblShorui)
        Me.pnlShorui.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlShorui.Location = New System.Drawing.Point(20, 422)
        Me.pnlShorui.Name = "pnlShorui"
        Me.pnlShorui.Size = New System.Drawing.Size(836, 508)
        Me.pnlShorui.TabIndex = 4
        '
        'TblPnlShorui
        '
        Me.TblPnlShorui.ColumnCount = 2
        Me.TblPnlShorui.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.65025!))
        Me.TblPnlShorui.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.34975!))
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_7no2no2, 0, 20)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_7no2no1, 0, 19)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_7no2, 0, 18)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Kabunushi, 1, 9)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Shiyonin, 1, 8)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Shinseisya, 1, 7)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Kokka, 1, 6)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Shido, 1, 5)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Jitsumu, 1, 4)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Sennin_Syosyo, 1, 3)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Sennin, 1, 2)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Keikan_Betsu, 1, 1)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Keikan, 0, 0)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Keikan_Betsu, 0, 1)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Sennin, 0, 2)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Kabunushi, 0, 9)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Shiyonin, 0, 8)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Jitsumu, 0, 4)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Shinseisya, 0, 7)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Shido, 0, 5)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Kokka, 0, 6)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Keikan, 1, 0)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Sennin_Syosyo, 0, 3)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Nozei, 1, 13)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_Tokijiko, 1, 12)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_22no3, 1, 10)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_22no4, 1, 11)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_22no4, 0, 11)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_22no3, 0, 10)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Tokijiko, 0, 12)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_KanriUtsushi, 0, 17)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_ShikakuUtsushi, 0, 16)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Mibun, 0, 15)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_MiTouki, 0, 14)
        Me.TblPnlShorui.Controls.Add(Me.chkDoc_Nozei, 0, 13)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_7no2no1, 1, 19)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_7no2no2, 1, 20)
        Me.TblPnlShorui.Controls.Add(Me.lblDoc_7no2, 1, 18)
        Me.TblPnlShorui.Location = New System.Drawing.Point(12, 28)
        Me.TblPnlShorui.Name = "TblPnlShorui"
        Me.TblPnlShorui.RowCount = 21
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TblPnlShorui.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TblPnlShorui.Size = New System.Drawing.Size(812, 541)
        Me.TblPnlShorui.TabIndex = 0
        '
        'chkDoc_7no2no2
        '
        Me.chkDoc_7no2no2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_7no2no2.Location = New System.Drawing.Point(3, 515)
        Me.chkDoc_7no2no2.Name = "chkDoc_7no2no2"
        Me.chkDoc_7no2no2.Size = New System.Drawing.Size(251, 23)
        Me.chkDoc_7no2no2.TabIndex = 37
        Me.chkDoc_7no2no2.Text = "5．様式第7号の2 別紙2"
        Me.chkDoc_7no2no2.UseVisualStyleBackColor = True
        '
        'chkDoc_7no2no1
        '
        Me.chkDoc_7no2no1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_7no2no1.Location = New System.Drawing.Point(3, 483)
        Me.chkDoc_7no2no1.Name = "chkDoc_7no2no1"
        Me.chkDoc_7no2no1.Size = New System.Drawing.Size(251, 26)
        Me.chkDoc_7no2no1.TabIndex = 35
        Me.chkDoc_7no2no1.Text = "4．様式第7号の2 別紙1"
        Me.chkDoc_7no2no1.UseVisualStyleBackColor = True
        '
        'chkDoc_7no2
        '
        Me.chkDoc_7no2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_7no2.Location = New System.Drawing.Point(3, 456)
        Me.chkDoc_7no2.Name = "chkDoc_7no2"
        Me.chkDoc_7no2.Size = New System.Drawing.Size(251, 21)
        Me.chkDoc_7no2.TabIndex = 33
        Me.chkDoc_7no2.Text = "3．様式第7号の2"
        Me.chkDoc_7no2.UseVisualStyleBackColor = True
        '
        'lblDoc_Kabunushi
        '
        Me.lblDoc_Kabunushi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Kabunushi.Location = New System.Drawing.Point(260, 228)
        Me.lblDoc_Kabunushi.Name = "lblDoc_Kabunushi"
        Me.lblDoc_Kabunushi.Size = New System.Drawing.Size(136, 19)
        Me.lblDoc_Kabunushi.TabIndex = 19
        Me.lblDoc_Kabunushi.Text = "株主（出資者）調書"
        Me.lblDoc_Kabunushi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Shiyonin
        '
        Me.lblDoc_Shiyonin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Shiyonin.Location = New System.Drawing.Point(260, 203)
        Me.lblDoc_Shiyonin.Name = "lblDoc_Shiyonin"
        Me.lblDoc_Shiyonin.Size = New System.Drawing.Size(502, 19)
        Me.lblDoc_Shiyonin.TabIndex = 17
        Me.lblDoc_Shiyonin.Text = "建設業法施行令第3条に規定する使用人の住所、生年月日等に関する調書"
        Me.lblDoc_Shiyonin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Shinseisya
        '
        Me.lblDoc_Shinseisya.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Shinseisya.Location = New System.Drawing.Point(260, 178)
        Me.lblDoc_Shinseisya.Name = "lblDoc_Shinseisya"
        Me.lblDoc_Shinseisya.Size = New System.Drawing.Size(311, 19)
        Me.lblDoc_Shinseisya.TabIndex = 15
        Me.lblDoc_Shinseisya.Text = "許可申請者の住所、生年月日等に関する調書"
        Me.lblDoc_Shinseisya.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Kokka
        '
        Me.lblDoc_Kokka.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Kokka.Location = New System.Drawing.Point(260, 153)
        Me.lblDoc_Kokka.Name = "lblDoc_Kokka"
        Me.lblDoc_Kokka.Size = New System.Drawing.Size(240, 19)
        Me.lblDoc_Kokka.TabIndex = 13
        Me.lblDoc_Kokka.Text = "国家資格者等・監理技術者一覧表"
        Me.lblDoc_Kokka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Shido
        '
        Me.lblDoc_Shido.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Shido.Location = New System.Drawing.Point(260, 128)
        Me.lblDoc_Shido.Name = "lblDoc_Shido"
        Me.lblDoc_Shido.Size = New System.Drawing.Size(200, 19)
        Me.lblDoc_Shido.TabIndex = 11
        Me.lblDoc_Shido.Text = "指導監督的実務経験証明書"
        Me.lblDoc_Shido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Jitsumu
        '
        Me.lblDoc_Jitsumu.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Jitsumu.Location = New System.Drawing.Point(260, 103)
        Me.lblDoc_Jitsumu.Name = "lblDoc_Jitsumu"
        Me.lblDoc_Jitsumu.Size = New System.Drawing.Size(120, 19)
        Me.lblDoc_Jitsumu.TabIndex = 9
        Me.lblDoc_Jitsumu.Text = "実務経験証明書"
        Me.lblDoc_Jitsumu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Sennin_Syosyo
        '
        Me.lblDoc_Sennin_Syosyo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Sennin_Syosyo.Location = New System.Drawing.Point(260, 78)
        Me.lblDoc_Sennin_Syosyo.Name = "lblDoc_Sennin_Syosyo"
        Me.lblDoc_Sennin_Syosyo.Size = New System.Drawing.Size(328, 19)
        Me.lblDoc_Sennin_Syosyo.TabIndex = 7
        Me.lblDoc_Sennin_Syosyo.Text = "卒業証明書・資格証明書・監理技術者資格者証"
        Me.lblDoc_Sennin_Syosyo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Sennin
        '
        Me.lblDoc_Sennin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Sennin.Location = New System.Drawing.Point(260, 53)
        Me.lblDoc_Sennin.Name = "lblDoc_Sennin"
        Me.lblDoc_Sennin.Size = New System.Drawing.Size(224, 19)
        Me.lblDoc_Sennin.TabIndex = 5
        Me.lblDoc_Sennin.Text = "専任技術者証明書（新規・変更）"
        Me.lblDoc_Sennin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Keikan_Betsu
        '
        Me.lblDoc_Keikan_Betsu.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Keikan_Betsu.Location = New System.Drawing.Point(260, 28)
        Me.lblDoc_Keikan_Betsu.Name = "lblDoc_Keikan_Betsu"
        Me.lblDoc_Keikan_Betsu.Size = New System.Drawing.Size(151, 19)
        Me.lblDoc_Keikan_Betsu.TabIndex = 3
        Me.lblDoc_Keikan_Betsu.Text = "常勤役員等の略歴書"
        Me.lblDoc_Keikan_Betsu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDoc_Keikan
        '
        Me.chkDoc_Keikan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Keikan.Location = New System.Drawing.Point(3, 3)
        Me.chkDoc_Keikan.Name = "chkDoc_Keikan"
        Me.chkDoc_Keikan.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Keikan.TabIndex = 0
        Me.chkDoc_Keikan.Text = "1．様式第7号"
        Me.chkDoc_Keikan.UseVisualStyleBackColor = True
        '
        'chkDoc_Keikan_Betsu
        '
        Me.chkDoc_Keikan_Betsu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Keikan_Betsu.Location = New System.Drawing.Point(3, 28)
        Me.chkDoc_Keikan_Betsu.Name = "chkDoc_Keikan_Betsu"
        Me.chkDoc_Keikan_Betsu.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Keikan_Betsu.TabIndex = 2
        Me.chkDoc_Keikan_Betsu.Text = "2．様式第7号別紙"
        Me.chkDoc_Keikan_Betsu.UseVisualStyleBackColor = True
        '
        'chkDoc_Sennin
        '
        Me.chkDoc_Sennin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Sennin.Location = New System.Drawing.Point(3, 53)
        Me.chkDoc_Sennin.Name = "chkDoc_Sennin"
        Me.chkDoc_Sennin.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Sennin.TabIndex = 4
        Me.chkDoc_Sennin.Text = "3．様式第8号"
        Me.chkDoc_Sennin.UseVisualStyleBackColor = True
        '
        'chkDoc_Kabunushi
        '
        Me.chkDoc_Kabunushi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Kabunushi.Location = New System.Drawing.Point(3, 228)
        Me.chkDoc_Kabunushi.Name = "chkDoc_Kabunushi"
        Me.chkDoc_Kabunushi.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Kabunushi.TabIndex = 18
        Me.chkDoc_Kabunushi.Text = "10．様式第14号"
        Me.chkDoc_Kabunushi.UseVisualStyleBackColor = True
        '
        'chkDoc_Shiyonin
        '
        Me.chkDoc_Shiyonin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Shiyonin.Location = New System.Drawing.Point(3, 203)
        Me.chkDoc_Shiyonin.Name = "chkDoc_Shiyonin"
        Me.chkDoc_Shiyonin.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Shiyonin.TabIndex = 16
        Me.chkDoc_Shiyonin.Text = "9．様式第13号"
        Me.chkDoc_Shiyonin.UseVisualStyleBackColor = True
        '
        'chkDoc_Jitsumu
        '
        Me.chkDoc_Jitsumu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Jitsumu.Location = New System.Drawing.Point(3, 103)
        Me.chkDoc_Jitsumu.Name = "chkDoc_Jitsumu"
        Me.chkDoc_Jitsumu.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Jitsumu.TabIndex = 8
        Me.chkDoc_Jitsumu.Text = "5．様式第9号"
        Me.chkDoc_Jitsumu.UseVisualStyleBackColor = True
        '
        'chkDoc_Shinseisya
        '
        Me.chkDoc_Shinseisya.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Shinseisya.Location = New System.Drawing.Point(3, 178)
        Me.chkDoc_Shinseisya.Name = "chkDoc_Shinseisya"
        Me.chkDoc_Shinseisya.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Shinseisya.TabIndex = 14
        Me.chkDoc_Shinseisya.Text = "8．様式第12号"
        Me.chkDoc_Shinseisya.UseVisualStyleBackColor = True
        '
        'chkDoc_Shido
        '
        Me.chkDoc_Shido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Shido.Location = New System.Drawing.Point(3, 128)
        Me.chkDoc_Shido.Name = "chkDoc_Shido"
        Me.chkDoc_Shido.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Shido.TabIndex = 10
        Me.chkDoc_Shido.Text = "6．様式第10号"
        Me.chkDoc_Shido.UseVisualStyleBackColor = True
        '
        'chkDoc_Kokka
        '
        Me.chkDoc_Kokka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Kokka.Location = New System.Drawing.Point(3, 153)
        Me.chkDoc_Kokka.Name = "chkDoc_Kokka"
        Me.chkDoc_Kokka.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Kokka.TabIndex = 12
        Me.chkDoc_Kokka.Text = "7．様式第11号の2"
        Me.chkDoc_Kokka.UseVisualStyleBackColor = True
        '
        'lblDoc_Keikan
        '
        Me.lblDoc_Keikan.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Keikan.Location = New System.Drawing.Point(260, 3)
        Me.lblDoc_Keikan.Name = "lblDoc_Keikan"
        Me.lblDoc_Keikan.Size = New System.Drawing.Size(328, 19)
        Me.lblDoc_Keikan.TabIndex = 1
        Me.lblDoc_Keikan.Text = "常勤役員等（経営業務の管理責任者等）証明書"
        Me.lblDoc_Keikan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDoc_Sennin_Syosyo
        '
        Me.chkDoc_Sennin_Syosyo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Sennin_Syosyo.Location = New System.Drawing.Point(3, 78)
        Me.chkDoc_Sennin_Syosyo.Name = "chkDoc_Sennin_Syosyo"
        Me.chkDoc_Sennin_Syosyo.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Sennin_Syosyo.TabIndex = 6
        Me.chkDoc_Sennin_Syosyo.Text = "4．"
        Me.chkDoc_Sennin_Syosyo.UseVisualStyleBackColor = True
        '
        'lblDoc_Nozei
        '
        Me.lblDoc_Nozei.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Nozei.Location = New System.Drawing.Point(260, 328)
        Me.lblDoc_Nozei.Name = "lblDoc_Nozei"
        Me.lblDoc_Nozei.Size = New System.Drawing.Size(88, 19)
        Me.lblDoc_Nozei.TabIndex = 27
        Me.lblDoc_Nozei.Text = "納税証明書"
        Me.lblDoc_Nozei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_Tokijiko
        '
        Me.lblDoc_Tokijiko.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_Tokijiko.Location = New System.Drawing.Point(260, 303)
        Me.lblDoc_Tokijiko.Name = "lblDoc_Tokijiko"
        Me.lblDoc_Tokijiko.Size = New System.Drawing.Size(120, 19)
        Me.lblDoc_Tokijiko.TabIndex = 25
        Me.lblDoc_Tokijiko.Text = "登記事項証明書"
        Me.lblDoc_Tokijiko.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDoc_22no3
        '
        Me.lblDoc_22no3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_22no3.AutoSize = True
        Me.lblDoc_22no3.Location = New System.Drawing.Point(260, 254)
        Me.lblDoc_22no3.Name = "lblDoc_22no3"
        Me.lblDoc_22no3.Size = New System.Drawing.Size(56, 16)
        Me.lblDoc_22no3.TabIndex = 21
        Me.lblDoc_22no3.Text = "届出書"
        Me.lblDoc_22no3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblDoc_22no4
        '
        Me.lblDoc_22no4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_22no4.AutoSize = True
        Me.lblDoc_22no4.Location = New System.Drawing.Point(260, 279)
        Me.lblDoc_22no4.Name = "lblDoc_22no4"
        Me.lblDoc_22no4.Size = New System.Drawing.Size(56, 16)
        Me.lblDoc_22no4.TabIndex = 23
        Me.lblDoc_22no4.Text = "廃業届"
        Me.lblDoc_22no4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chkDoc_22no4
        '
        Me.chkDoc_22no4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_22no4.Location = New System.Drawing.Point(3, 278)
        Me.chkDoc_22no4.Name = "chkDoc_22no4"
        Me.chkDoc_22no4.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_22no4.TabIndex = 22
        Me.chkDoc_22no4.Text = "12．様式第22号の4"
        Me.chkDoc_22no4.UseVisualStyleBackColor = True
        '
        'chkDoc_22no3
        '
        Me.chkDoc_22no3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_22no3.Location = New System.Drawing.Point(3, 253)
        Me.chkDoc_22no3.Name = "chkDoc_22no3"
        Me.chkDoc_22no3.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_22no3.TabIndex = 20
        Me.chkDoc_22no3.Text = "11．様式第22号の3"
        Me.chkDoc_22no3.UseVisualStyleBackColor = True
        '
        'chkDoc_Tokijiko
        '
        Me.chkDoc_Tokijiko.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Tokijiko.Location = New System.Drawing.Point(3, 303)
        Me.chkDoc_Tokijiko.Name = "chkDoc_Tokijiko"
        Me.chkDoc_Tokijiko.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Tokijiko.TabIndex = 24
        Me.chkDoc_Tokijiko.Text = "13．"
        Me.chkDoc_Tokijiko.UseVisualStyleBackColor = True
        '
        'chkDoc_KanriUtsushi
        '
        Me.chkDoc_KanriUtsushi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_KanriUtsushi.Location = New System.Drawing.Point(3, 429)
        Me.chkDoc_KanriUtsushi.Name = "chkDoc_KanriUtsushi"
        Me.chkDoc_KanriUtsushi.Size = New System.Drawing.Size(251, 21)
        Me.chkDoc_KanriUtsushi.TabIndex = 31
        Me.chkDoc_KanriUtsushi.Text = "監理技術者資格者証写し"
        Me.chkDoc_KanriUtsushi.UseVisualStyleBackColor = True
        '
        'chkDoc_ShikakuUtsushi
        '
        Me.chkDoc_ShikakuUtsushi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_ShikakuUtsushi.Location = New System.Drawing.Point(3, 404)
        Me.chkDoc_ShikakuUtsushi.Name = "chkDoc_ShikakuUtsushi"
        Me.chkDoc_ShikakuUtsushi.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_ShikakuUtsushi.TabIndex = 30
        Me.chkDoc_ShikakuUtsushi.Text = "資格認定証明書写し"
        Me.chkDoc_ShikakuUtsushi.UseVisualStyleBackColor = True
        '
        'chkDoc_Mibun
        '
        Me.chkDoc_Mibun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Mibun.Location = New System.Drawing.Point(3, 379)
        Me.chkDoc_Mibun.Name = "chkDoc_Mibun"
        Me.chkDoc_Mibun.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Mibun.TabIndex = 29
        Me.chkDoc_Mibun.Text = "身分証明書"
        Me.chkDoc_Mibun.UseVisualStyleBackColor = True
        '
        'chkDoc_MiTouki
        '
        Me.chkDoc_MiTouki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_MiTouki.Location = New System.Drawing.Point(3, 353)
        Me.chkDoc_MiTouki.Name = "chkDoc_MiTouki"
        Me.chkDoc_MiTouki.Size = New System.Drawing.Size(251, 20)
        Me.chkDoc_MiTouki.TabIndex = 28
        Me.chkDoc_MiTouki.Text = "登記されていないことの証明書"
        Me.chkDoc_MiTouki.UseVisualStyleBackColor = True
        '
        'chkDoc_Nozei
        '
        Me.chkDoc_Nozei.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDoc_Nozei.Location = New System.Drawing.Point(3, 328)
        Me.chkDoc_Nozei.Name = "chkDoc_Nozei"
        Me.chkDoc_Nozei.Size = New System.Drawing.Size(251, 19)
        Me.chkDoc_Nozei.TabIndex = 26
        Me.chkDoc_Nozei.Text = "14．"
        Me.chkDoc_Nozei.UseVisualStyleBackColor = True
        '
        'lblDoc_7no2no1
        '
        Me.lblDoc_7no2no1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_7no2no1.Location = New System.Drawing.Point(260, 486)
        Me.lblDoc_7no2no1.Name = "lblDoc_7no2no1"
        Me.lblDoc_7no2no1.Size = New System.Drawing.Size(491, 19)
        Me.lblDoc_7no2no1.TabIndex = 36
        Me.lblDoc_7no2no1.Text = "常勤役員等の略歴書"
        Me.lblDoc_7no2no1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDoc_7no2no2
        '
        Me.lblDoc_7no2no2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_7no2no2.Location = New System.Drawing.Point(260, 517)
        Me.lblDoc_7no2no2.Name = "lblDoc_7no2no2"
        Me.lblDoc_7no2no2.Size = New System.Drawing.Size(469, 19)
        Me.lblDoc_7no2no2.TabIndex = 38
        Me.lblDoc_7no2no2.Text = "常勤役員等を直接に補佐する者の略歴書"
        Me.lblDoc_7no2no2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDoc_7no2
        '
        Me.lblDoc_7no2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoc_7no2.Location = New System.Drawing.Point(260, 457)
        Me.lblDoc_7no2.Name = "lblDoc_7no2"
        Me.lblDoc_7no2.Size = New System.Drawing.Size(549, 19)
        Me.lblDoc_7no2.TabIndex = 34
        Me.lblDoc_7no2.Text = "常勤役員等及び当該常勤役員等を直接に補佐する者の証明書（第１面～第４面）"
        Me.lblDoc_7no2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShorui
        '
        Me.lblShorui.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblShorui.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShorui.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblShorui.Location = New System.Drawing.Point(0, 0)
        Me.lblShorui.Name = "lblShorui"
        Me.lblShorui.Size = New System.Drawing.Size(834, 25)
        Me.lblShorui.TabIndex = 0
        Me.lblShorui.Text = "書類名（提出を行う書類にチェックを付けてください）"
        Me.lblShorui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 22)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 0
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'pnlHenkoJiko
        '
        Me.pnlHenkoJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHenkoJiko.Controls.Add(Me.TblLPnlHenkoJiko)
        Me.pnlHenkoJiko.Controls.Add(Me.chkOffice_Tel)
        Me.pnlHenkoJiko.Controls.Add(Me.chkKokka)
        Me.pnlHenkoJiko.Controls.Add(Me.chkJigyonushi)
        Me.pnlHenkoJiko.Controls.Add(Me.chkOffice_DelGyosyu)
        Me.pnlHenkoJiko.Controls.Add(Me.chkOffice_AddGyosyu)
        Me.pnlHenkoJiko.Controls.Add(Me.chkOffice_Del)
        Me.pnlHenkoJiko.Controls.Add(Me.chkOffice_New)
        Me.pnlHenkoJiko.Controls.Add(Me.chkSyogo)
        Me.pnlHenkoJiko.Controls.Add(Me.chkKekkaku)
        Me.pnlHenkoJiko.Controls.Add(Me.chkSennin)
        Me.pnlHenkoJiko.Controls.Add(Me.chkKeikan)
        Me.pnlHenkoJiko.Controls.Add(Me.lblHenkoJiko)
        Me.pnlHenkoJiko.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlHenkoJiko.Location = New System.Drawing.Point(20, 197)
        Me.pnlHenkoJiko.Name = "pnlHenkoJiko"
        Me.pnlHenkoJiko.Size = New System.Drawing.Size(836, 350)
        Me.pnlHenkoJiko.TabIndex = 3
        '
        'TblLPnlHenkoJiko
        '
        Me.TblLPnlHenkoJiko.ColumnCount = 2
        Me.TblLPnlHenkoJiko.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLPnlHenkoJiko.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkOffice, 0, 0)
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkShihon, 0, 1)
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkYakuin, 0, 2)
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkShihainin, 0, 3)
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkShiyonin, 0, 4)
        Me.TblLPnlHenkoJiko.Controls.Add(Me.chkKessan, 0, 5)
        Me.TblLPnlHenkoJiko.Location = New System.Drawing.Point(12, 32)
        Me.TblLPnlHenkoJiko.Name = "TblLPnlHenkoJiko"
        Me.TblLPnlHenkoJiko.RowCount = 6
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TblLPnlHenkoJiko.Size = New System.Drawing.Size(812, 150)
        Me.TblLPnlHenkoJiko.TabIndex = 9
        '
        'chkOffice
        '
        Me.chkOffice.AutoSize = True
        Me.chkOffice.Location = New System.Drawing.Point(3, 3)
        Me.chkOffice.Name = "chkOffice"
        Me.chkOffice.Size = New System.Drawing.Size(287, 19)
        Me.chkOffice.TabIndex = 1
        Me.chkOffice.Text = "1．営業所（名称、所在地、新設、廃止）"
        Me.chkOffice.UseVisualStyleBackColor = True
        '
        'chkShihon
        '
        Me.chkShihon.AutoSize = True
        Me.chkShihon.Location = New System.Drawing.Point(3, 28)
        Me.chkShihon.Name = "chkShihon"
        Me.chkShihon.Size = New System.Drawing.Size(110, 19)
        Me.chkShihon.TabIndex = 2
        Me.chkShihon.Text = "2．資本金額"
        Me.chkShihon.UseVisualStyleBackColor = True
        '
        'chkYakuin
        '
        Me.chkYakuin.AutoSize = True
        Me.chkYakuin.Location = New System.Drawing.Point(3, 53)
        Me.chkYakuin.Name = "chkYakuin"
        Me.chkYakuin.Size = New System.Drawing.Size(391, 19)
        Me.chkYakuin.TabIndex = 3
        Me.chkYakuin.Text = "3．役員（就任、辞（退）任、代表者、氏名（改姓・改名））"
        Me.chkYakuin.UseVisualStyleBackColor = True
        '
        'chkShihainin
        '
        Me.chkShihainin.AutoSize = True
        Me.chkShihainin.Location = New System.Drawing.Point(3, 78)
        Me.chkShihainin.Name = "chkShihainin"
        Me.chkShihainin.Size = New System.Drawing.Size(94, 19)
        Me.chkShihainin.TabIndex = 4
        Me.chkShihainin.Text = "4．支配人"
        Me.chkShihainin.UseVisualStyleBackColor = True
        '
        'chkShiyonin
        '
        Me.chkShiyonin.AutoSize = True
        Me.chkShiyonin.Location = New System.Drawing.Point(3, 103)
        Me.chkShiyonin.Name = "chkShiyonin"
        Me.chkShiyonin.Size = New System.Drawing.Size(317, 19)
        Me.chkShiyonin.TabIndex = 5
        Me.chkShiyonin.Text = "5．建設業法施行令第3条に規定する使用人"
        Me.chkShiyonin.UseVisualStyleBackColor = True
        '
        'chkKessan
        '
        Me.chkKessan.AutoSize = True
        Me.chkKessan.Location = New System.Drawing.Point(3, 128)
        Me.chkKessan.Name = "chkKessan"
        Me.chkKessan.Size = New System.Drawing.Size(110, 19)
        Me.chkKessan.TabIndex = 6
        Me.chkKessan.Text = "6．決算報告"
        Me.chkKessan.UseVisualStyleBackColor = True
        '
        'chkOffice_Tel
        '
        Me.chkOffice_Tel.AutoSize = True
        Me.chkOffice_Tel.Location = New System.Drawing.Point(352, 295)
        Me.chkOffice_Tel.Name = "chkOffice_Tel"
        Me.chkOffice_Tel.Size = New System.Drawing.Size(269, 20)
        Me.chkOffice_Tel.TabIndex = 8
        Me.chkOffice_Tel.Text = "17．営業所の電話番号及びFAX番号"
        Me.chkOffice_Tel.UseVisualStyleBackColor = True
        '
        'chkKokka
        '
        Me.chkKokka.AutoSize = True
        Me.chkKokka.Location = New System.Drawing.Point(353, 269)
        Me.chkKokka.Name = "chkKokka"
        Me.chkKokka.Size = New System.Drawing.Size(366, 20)
        Me.chkKokka.TabIndex = 8
        Me.chkKokka.Text = "15．国家資格者等・監理技術者（変更・追加・削除）"
        Me.chkKokka.UseVisualStyleBackColor = True
        '
        'chkJigyonushi
        '
        Me.chkJigyonushi.AutoSize = True
        Me.chkJigyonushi.Location = New System.Drawing.Point(353, 243)
        Me.chkJigyonushi.Name = "chkJigyonushi"
        Me.chkJigyonushi.Size = New System.Drawing.Size(321, 20)
        Me.chkJigyonushi.TabIndex = 8
        Me.chkJigyonushi.Text = "13．個人事業主又は支配人の氏名（改姓等）"
        Me.chkJigyonushi.UseVisualStyleBackColor = True
        '
        'chkOffice_DelGyosyu
        '
        Me.chkOffice_DelGyosyu.AutoSize = True
        Me.chkOffice_DelGyosyu.Location = New System.Drawing.Point(353, 217)
        Me.chkOffice_DelGyosyu.Name = "chkOffice_DelGyosyu"
        Me.chkOffice_DelGyosyu.Size = New System.Drawing.Size(179, 20)
        Me.chkOffice_DelGyosyu.TabIndex = 8
        Me.chkOffice_DelGyosyu.Text = "10．営業所の業種廃止"
        Me.chkOffice_DelGyosyu.UseVisualStyleBackColor = True
        '
        'chkOffice_AddGyosyu
        '
        Me.chkOffice_AddGyosyu.AutoSize = True
        Me.chkOffice_AddGyosyu.Location = New System.Drawing.Point(352, 191)
        Me.chkOffice_AddGyosyu.Name = "chkOffice_AddGyosyu"
        Me.chkOffice_AddGyosyu.Size = New System.Drawing.Size(171, 20)
        Me.chkOffice_AddGyosyu.TabIndex = 8
        Me.chkOffice_AddGyosyu.Text = "9．営業所の業種追加"
        Me.chkOffice_AddGyosyu.UseVisualStyleBackColor = True
        '
        'chkOffice_Del
        '
        Me.chkOffice_Del.AutoSize = True
        Me.chkOffice_Del.Location = New System.Drawing.Point(15, 322)
        Me.chkOffice_Del.Name = "chkOffice_Del"
        Me.chkOffice_Del.Size = New System.Drawing.Size(139, 20)
        Me.chkOffice_Del.TabIndex = 8
        Me.chkOffice_Del.Text = "8．営業所の廃止"
        Me.chkOffice_Del.UseVisualStyleBackColor = True
        '
        'chkOffice_New
        '
        Me.chkOffice_New.AutoSize = True
        Me.chkOffice_New.Location = New System.Drawing.Point(15, 296)
        Me.chkOffice_New.Name = "chkOffice_New"
        Me.chkOffice_New.Size = New System.Drawing.Size(139, 20)
        Me.chkOffice_New.TabIndex = 8
        Me.chkOffice_New.Text = "7．営業所の新設"
        Me.chkOffice_New.UseVisualStyleBackColor = True
        '
        'chkSyogo
        '
        Me.chkSyogo.AutoSize = True
        Me.chkSyogo.Location = New System.Drawing.Point(15, 270)
        Me.chkSyogo.Name = "chkSyogo"
        Me.chkSyogo.Size = New System.Drawing.Size(140, 20)
        Me.chkSyogo.TabIndex = 8
        Me.chkSyogo.Text = "5．商号又は名称"
        Me.chkSyogo.UseVisualStyleBackColor = True
        '
        'chkKekkaku
        '
        Me.chkKekkaku.AutoSize = True
        Me.chkKekkaku.Location = New System.Drawing.Point(15, 244)
        Me.chkKekkaku.Name = "chkKekkaku"
        Me.chkKekkaku.Size = New System.Drawing.Size(202, 20)
        Me.chkKekkaku.TabIndex = 8
        Me.chkKekkaku.Text = "3．欠格要件に該当したとき"
        Me.chkKekkaku.UseVisualStyleBackColor = True
        '
        'chkSennin
        '
        Me.chkSennin.AutoSize = True
        Me.chkSennin.Location = New System.Drawing.Point(15, 216)
        Me.chkSennin.Name = "chkSennin"
        Me.chkSennin.Size = New System.Drawing.Size(254, 20)
        Me.chkSennin.TabIndex = 8
        Me.chkSennin.Text = "2．専任技術者（変更・追加・削除）"
        Me.chkSennin.UseVisualStyleBackColor = True
        '
        'chkKeikan
        '
        Me.chkKeikan.AutoSize = True
        Me.chkKeikan.Location = New System.Drawing.Point(15, 191)
        Me.chkKeikan.Name = "chkKeikan"
        Me.chkKeikan.Size = New System.Drawing.Size(331, 20)
        Me.chkKeikan.TabIndex = 7
        Me.chkKeikan.Text = "1．経営業務の管理責任者（変更・追加・削除）"
        Me.chkKeikan.UseVisualStyleBackColor = True
        '
        'lblHenkoJiko
        '
        Me.lblHenkoJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblHenkoJiko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHenkoJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblHenkoJiko.Location = New System.Drawing.Point(0, 0)
        Me.lblHenkoJiko.Name = "lblHenkoJiko"
        Me.lblHenkoJiko.Size = New System.Drawing.Size(834, 25)
        Me.lblHenkoJiko.TabIndex = 0
        Me.lblHenkoJiko.Text = "変更事項（変更届の場合、該当する変更事項にチェックを付けてください）"
        Me.lblHenkoJiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.pnlShinseiKubun.Location = New System.Drawing.Point(20, 85)
        Me.pnlShinseiKubun.Name = "pnlShinseiKubun"
        Me.pnlShinseiKubun.Size = New System.Drawing.Size(836, 106)
        Me.pnlShinseiKubun.TabIndex = 2
        '
        'chkHanToku_Gyoshu_Koshin
        '
        Me.chkHanToku_Gyoshu_Koshin.AutoSize = True
        Me.chkHanToku_Gyoshu_Koshin.Location = New System.Drawing.Point(538, 78)
        Me.chkHanToku_Gyoshu_Koshin.Name = "chkHanToku_Gyoshu_Koshin"
        Me.chkHanToku_Gyoshu_Koshin.Size = New System.Drawing.Size(246, 20)
        Me.chkHanToku_Gyoshu_Koshin.TabIndex = 9
        Me.chkHanToku_Gyoshu_Koshin.Text = "9．般・特新規＋業種追加＋更新"
        Me.chkHanToku_Gyoshu_Koshin.UseVisualStyleBackColor = True
        '
        'chkGyoshu_Koshin
        '
        Me.chkGyoshu_Koshin.AutoSize = True
        Me.chkGyoshu_Koshin.Location = New System.Drawing.Point(298, 78)
        Me.chkGyoshu_Koshin.Name = "chkGyoshu_Koshin"
        Me.chkGyoshu_Koshin.Size = New System.Drawing.Size(158, 20)
        Me.chkGyoshu_Koshin.TabIndex = 8
        Me.chkGyoshu_Koshin.Text = "8．業種追加＋更新"
        Me.chkGyoshu_Koshin.UseVisualStyleBackColor = True
        '
        'chkHanToku_Koshin
        '
        Me.chkHanToku_Koshin.AutoSize = True
        Me.chkHanToku_Koshin.Location = New System.Drawing.Point(15, 78)
        Me.chkHanToku_Koshin.Name = "chkHanToku_Koshin"
        Me.chkHanToku_Koshin.Size = New System.Drawing.Size(166, 20)
        Me.chkHanToku_Koshin.TabIndex = 7
        Me.chkHanToku_Koshin.Text = "7．般・特新規＋更新"
        Me.chkHanToku_Koshin.UseVisualStyleBackColor = True
        '
        'chkHanToku_Gyoshu
        '
        Me.chkHanToku_Gyoshu.AutoSize = True
        Me.chkHanToku_Gyoshu.Location = New System.Drawing.Point(538, 55)
        Me.chkHanToku_Gyoshu.Name = "chkHanToku_Gyoshu"
        Me.chkHanToku_Gyoshu.Size = New System.Drawing.Size(198, 20)
        Me.chkHanToku_Gyoshu.TabIndex = 6
        Me.chkHanToku_Gyoshu.Text = "6．般・特新規＋業種追加"
        Me.chkHanToku_Gyoshu.UseVisualStyleBackColor = True
        '
        'chkKoshin
        '
        Me.chkKoshin.AutoSize = True
        Me.chkKoshin.Location = New System.Drawing.Point(298, 55)
        Me.chkKoshin.Name = "chkKoshin"
        Me.chkKoshin.Size = New System.Drawing.Size(78, 20)
        Me.chkKoshin.TabIndex = 5
        Me.chkKoshin.Text = "5．更新"
        Me.chkKoshin.UseVisualStyleBackColor = True
        '
        'chkGyoshuTsuika
        '
        Me.chkGyoshuTsuika.AutoSize = True
        Me.chkGyoshuTsuika.Location = New System.Drawing.Point(15, 55)
        Me.chkGyoshuTsuika.Name = "chkGyoshuTsuika"
        Me.chkGyoshuTsuika.Size = New System.Drawing.Size(110, 20)
        Me.chkGyoshuTsuika.TabIndex = 4
        Me.chkGyoshuTsuika.Text = "4．業種追加"
        Me.chkGyoshuTsuika.UseVisualStyleBackColor = True
        '
        'chkHanTokuShinki
        '
        Me.chkHanTokuShinki.AutoSize = True
        Me.chkHanTokuShinki.Location = New System.Drawing.Point(538, 32)
        Me.chkHanTokuShinki.Name = "chkHanTokuShinki"
        Me.chkHanTokuShinki.Size = New System.Drawing.Size(118, 20)
        Me.chkHanTokuShinki.TabIndex = 3
        Me.chkHanTokuShinki.Text = "3．般・特新規"
        Me.chkHanTokuShinki.UseVisualStyleBackColor = True
        '
        'chkKyokaGaeShinki
        '
        Me.chkKyokaGaeShinki.AutoSize = True
        Me.chkKyokaGaeShinki.Location = New System.Drawing.Point(298, 32)
        Me.chkKyokaGaeShinki.Name = "chkKyokaGaeShinki"
        Me.chkKyokaGaeShinki.Size = New System.Drawing.Size(139, 20)
        Me.chkKyokaGaeShinki.TabIndex = 2
        Me.chkKyokaGaeShinki.Text = "2．許可換え新規"
        Me.chkKyokaGaeShinki.UseVisualStyleBackColor = True
        '
        'chkShinki
        '
        Me.chkShinki.AutoSize = True
        Me.chkShinki.Location = New System.Drawing.Point(15, 32)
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
        Me.lblShinseiKubun.Size = New System.Drawing.Size(834, 25)
        Me.lblShinseiKubun.TabIndex = 0
        Me.lblShinseiKubun.Text = "申請区分（申請の場合、該当する区分にチェックを付けてください）"
        Me.lblShinseiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(375, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(124, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "別とじ用表紙"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(380, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(124, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(908, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmBetsutojiHyoshi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(941, 987)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbBetsutojiHyoshi)
        Me.Controls.Add(Me.mnuBetsutojiHyoshi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuBetsutojiHyoshi
        Me.Name = "frmBetsutojiHyoshi"
        Me.Text = "別とじ用表紙"
        Me.mnuBetsutojiHyoshi.ResumeLayout(False)
        Me.mnuBetsutojiHyoshi.PerformLayout()
        Me.tlbBetsutojiHyoshi.ResumeLayout(False)
        Me.tlbBetsutojiHyoshi.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlReceptDate.ResumeLayout(False)
        Me.pnlReceptDate.PerformLayout()
        Me.pnlShorui.ResumeLayout(False)
        Me.TblPnlShorui.ResumeLayout(False)
        Me.TblPnlShorui.PerformLayout()
        Me.pnlHenkoJiko.ResumeLayout(False)
        Me.pnlHenkoJiko.PerformLayout()
        Me.TblLPnlHenkoJiko.ResumeLayout(False)
        Me.TblLPnlHenkoJiko.PerformLayout()
        Me.pnlShinseiKubun.ResumeLayout(False)
        Me.pnlShinseiKubun.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
