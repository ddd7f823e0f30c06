Partial Class frmKakuninSofuH26
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKakuninSofuH26))
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.contMnuKakuninSofuH26 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnMast = New System.Windows.Forms.Button
        Me.lblAttention = New System.Windows.Forms.Label
        Me.btnDel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkShu1 = New System.Windows.Forms.CheckBox
        Me.chkShu0 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtAccepteDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgvEigyousyoData = New System.Windows.Forms.DataGridView
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.pnlKyokaNum = New System.Windows.Forms.Panel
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.splShadow = New System.Windows.Forms.Panel
        Me.mnuKakuninSofuH26 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbGKakuninSofu = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.tlbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.pnlSheet.SuspendLayout()
        Me.contMnuKakuninSofuH26.SuspendLayout()
        CType(Me.dgvEigyousyoData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKyokaNum.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.splShadow.SuspendLayout()
        Me.mnuKakuninSofuH26.SuspendLayout()
        Me.tlbGKakuninSofu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSheet
        '
        Me.pnlSheet.AutoScroll = True
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlSheet.ContextMenuStrip = Me.contMnuKakuninSofuH26
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.Button1)
        Me.pnlSheet.Controls.Add(Me.btnMast)
        Me.pnlSheet.Controls.Add(Me.lblAttention)
        Me.pnlSheet.Controls.Add(Me.btnDel)
        Me.pnlSheet.Controls.Add(Me.Label3)
        Me.pnlSheet.Controls.Add(Me.chkShu1)
        Me.pnlSheet.Controls.Add(Me.chkShu0)
        Me.pnlSheet.Controls.Add(Me.Label4)
        Me.pnlSheet.Controls.Add(Me.btnDown)
        Me.pnlSheet.Controls.Add(Me.btnUp)
        Me.pnlSheet.Controls.Add(Me.btnAdd)
        Me.pnlSheet.Controls.Add(Me.txtAccepteDate)
        Me.pnlSheet.Controls.Add(Me.Label2)
        Me.pnlSheet.Controls.Add(Me.dgvEigyousyoData)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.pnlKyokaNum)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Location = New System.Drawing.Point(12, 83)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(898, 536)
        Me.pnlSheet.TabIndex = 0
        '
        'contMnuKakuninSofuH26
        '
        Me.contMnuKakuninSofuH26.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuInsertRow, Me.contMnuAddRow, Me.contMnuDeleteRow})
        Me.contMnuKakuninSofuH26.Name = "contMnuIchiran"
        Me.contMnuKakuninSofuH26.Size = New System.Drawing.Size(143, 70)
        Me.contMnuKakuninSofuH26.Text = "建設業許可申請確認コンテキストメニュー"
        '
        'contMnuInsertRow
        '
        Me.contMnuInsertRow.Name = "contMnuInsertRow"
        Me.contMnuInsertRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuInsertRow.Text = "行の挿入(&I)"
        '
        'contMnuAddRow
        '
        Me.contMnuAddRow.Name = "contMnuAddRow"
        Me.contMnuAddRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuAddRow.Text = "行の追加(&W)"
        '
        'contMnuDeleteRow
        '
        Me.contMnuDeleteRow.Name = "contMnuDeleteRow"
        Me.contMnuDeleteRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuDeleteRow.Text = "行の削除(&R)"
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(683, 113)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 34
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(740, 85)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(144, 24)
        Me.cboPrtShinseiDate.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Button1.Location = New System.Drawing.Point(19, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(158, 29)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "会社情報参照"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnMast
        '
        Me.btnMast.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnMast.Location = New System.Drawing.Point(6, 155)
        Me.btnMast.Name = "btnMast"
        Me.btnMast.Size = New System.Drawing.Size(158, 29)
        Me.btnMast.TabIndex = 6
        Me.btnMast.Text = "営業所マスタ参照"
        Me.btnMast.UseVisualStyleBackColor = True
        '
        'lblAttention
        '
        Me.lblAttention.AutoSize = True
        Me.lblAttention.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblAttention.Location = New System.Drawing.Point(541, 203)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(287, 16)
        Me.lblAttention.TabIndex = 22
        Me.lblAttention.Text = "※　提出する項目にチェックを入れて下さい。"
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnDel.Location = New System.Drawing.Point(131, 190)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(108, 29)
        Me.btnDel.TabIndex = 11
        Me.btnDel.Text = "行の削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(528, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "・"
        '
        'chkShu1
        '
        Me.chkShu1.AutoSize = True
        Me.chkShu1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.chkShu1.Location = New System.Drawing.Point(544, 96)
        Me.chkShu1.Name = "chkShu1"
        Me.chkShu1.Size = New System.Drawing.Size(75, 20)
        Me.chkShu1.TabIndex = 4
        Me.chkShu1.Text = "変更届"
        Me.chkShu1.UseVisualStyleBackColor = True
        '
        'chkShu0
        '
        Me.chkShu0.AutoSize = True
        Me.chkShu0.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.chkShu0.Location = New System.Drawing.Point(445, 96)
        Me.chkShu0.Name = "chkShu0"
        Me.chkShu0.Size = New System.Drawing.Size(91, 20)
        Me.chkShu0.TabIndex = 3
        Me.chkShu0.Text = "許可申請"
        Me.chkShu0.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(421, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(221, 37)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "(　　　　　 　 )"
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnDown.Location = New System.Drawing.Point(292, 190)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(36, 29)
        Me.btnDown.TabIndex = 13
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnUp.Location = New System.Drawing.Point(245, 190)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(41, 29)
        Me.btnUp.TabIndex = 12
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnAdd.Location = New System.Drawing.Point(6, 190)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(119, 29)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "行の追加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtAccepteDate
        '
        Me.txtAccepteDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccepteDate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtAccepteDate.Location = New System.Drawing.Point(244, 97)
        Me.txtAccepteDate.Name = "txtAccepteDate"
        Me.txtAccepteDate.Size = New System.Drawing.Size(145, 23)
        Me.txtAccepteDate.TabIndex = 2
        Me.txtAccepteDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(127, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "都県受付日"
        '
        'dgvEigyousyoData
        '
        Me.dgvEigyousyoData.AllowUserToAddRows = False
        Me.dgvEigyousyoData.AllowUserToDeleteRows = False
        Me.dgvEigyousyoData.AllowUserToResizeColumns = False
        Me.dgvEigyousyoData.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEigyousyoData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvEigyousyoData.ColumnHeadersHeight = 40
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEigyousyoData.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvEigyousyoData.Location = New System.Drawing.Point(6, 225)
        Me.dgvEigyousyoData.Name = "dgvEigyousyoData"
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvEigyousyoData.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvEigyousyoData.RowTemplate.Height = 21
        Me.dgvEigyousyoData.ShowEditingIcon = False
        Me.dgvEigyousyoData.Size = New System.Drawing.Size(884, 299)
        Me.dgvEigyousyoData.TabIndex = 14
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubmitDate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtSubmitDate.Location = New System.Drawing.Point(740, 56)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 0
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblSubmitDate.Location = New System.Drawing.Point(680, 59)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 9
        Me.lblSubmitDate.Text = "申請日"
        '
        'pnlKyokaNum
        '
        Me.pnlKyokaNum.Controls.Add(Me.txtPmtNo)
        Me.pnlKyokaNum.Controls.Add(Me.lblPmtNo)
        Me.pnlKyokaNum.Controls.Add(Me.pnlPermit)
        Me.pnlKyokaNum.Controls.Add(Me.cboMinCode)
        Me.pnlKyokaNum.Controls.Add(Me.lblMinCode)
        Me.pnlKyokaNum.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.pnlKyokaNum.Location = New System.Drawing.Point(77, 130)
        Me.pnlKyokaNum.Name = "pnlKyokaNum"
        Me.pnlKyokaNum.Size = New System.Drawing.Size(720, 45)
        Me.pnlKyokaNum.TabIndex = 5
        Me.pnlKyokaNum.Visible = False
        '
        'txtPmtNo
        '
        Me.txtPmtNo.Location = New System.Drawing.Point(511, 12)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 9
        Me.txtPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(489, 15)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 3
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Controls.Add(Me.lblRounds)
        Me.pnlPermit.Location = New System.Drawing.Point(344, -1)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(140, 50)
        Me.pnlPermit.TabIndex = 2
        '
        'txtPmtYear
        '
        Me.txtPmtYear.Location = New System.Drawing.Point(88, 13)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 8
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
        Me.chkPmt1.TabIndex = 7
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = True
        '
        'chkPmt0
        '
        Me.chkPmt0.AutoSize = True
        Me.chkPmt0.Location = New System.Drawing.Point(25, 7)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 6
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
        Me.cboMinCode.Location = New System.Drawing.Point(172, 12)
        Me.cboMinCode.Name = "cboMinCode"
        Me.cboMinCode.Size = New System.Drawing.Size(170, 24)
        Me.cboMinCode.TabIndex = 0
        '
        'lblMinCode
        '
        Me.lblMinCode.AutoSize = True
        Me.lblMinCode.Location = New System.Drawing.Point(55, 15)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(72, 16)
        Me.lblMinCode.TabIndex = 0
        Me.lblMinCode.Text = "許可番号"
        Me.lblMinCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(227, 22)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(444, 22)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "建設業許可申請等に係る確認資料の送付について"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(234, 28)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(444, 22)
        Me.pnlTitleBack.TabIndex = 4
        '
        'splShadow
        '
        Me.splShadow.BackColor = System.Drawing.SystemColors.ControlDark
        Me.splShadow.Controls.Add(Me.pnlSheet)
        Me.splShadow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splShadow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.splShadow.Location = New System.Drawing.Point(0, 0)
        Me.splShadow.Name = "splShadow"
        Me.splShadow.Size = New System.Drawing.Size(922, 628)
        Me.splShadow.TabIndex = 6
        '
        'mnuKakuninSofuH26
        '
        Me.mnuKakuninSofuH26.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuKakuninSofuH26.Location = New System.Drawing.Point(0, 0)
        Me.mnuKakuninSofuH26.Name = "mnuKakuninSofuH26"
        Me.mnuKakuninSofuH26.Size = New System.Drawing.Size(922, 24)
        Me.mnuKakuninSofuH26.TabIndex = 10
        Me.mnuKakuninSofuH26.Text = "建設業許可申請に係る確認資料の送付についてメニュー"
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
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditInsertRow, Me.mnuEditAddRow, Me.mnuEditDeleteRow})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditInsertRow
        '
        Me.mnuEditInsertRow.Name = "mnuEditInsertRow"
        Me.mnuEditInsertRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditInsertRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditInsertRow.Text = "行の挿入(&I)"
        '
        'mnuEditAddRow
        '
        Me.mnuEditAddRow.Name = "mnuEditAddRow"
        Me.mnuEditAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditAddRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditAddRow.Text = "行の追加(&W)"
        '
        'mnuEditDeleteRow
        '
        Me.mnuEditDeleteRow.Name = "mnuEditDeleteRow"
        Me.mnuEditDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuEditDeleteRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditDeleteRow.Text = "行の削除(&R)"
        '
        'tlbGKakuninSofu
        '
        Me.tlbGKakuninSofu.AutoSize = False
        Me.tlbGKakuninSofu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnInsertRow, Me.tlbBtnAddRow, Me.tlbBtnDeleteRow})
        Me.tlbGKakuninSofu.Location = New System.Drawing.Point(0, 24)
        Me.tlbGKakuninSofu.Name = "tlbGKakuninSofu"
        Me.tlbGKakuninSofu.Size = New System.Drawing.Size(922, 50)
        Me.tlbGKakuninSofu.TabIndex = 11
        Me.tlbGKakuninSofu.Text = "建設業に係る訂正の届出書ツールバー"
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
        'tlbSep3
        '
        Me.tlbSep3.Name = "tlbSep3"
        Me.tlbSep3.Size = New System.Drawing.Size(6, 50)
        '
        'tlbBtnInsertRow
        '
        Me.tlbBtnInsertRow.AutoSize = False
        Me.tlbBtnInsertRow.Image = CType(resources.GetObject("tlbBtnInsertRow.Image"), System.Drawing.Image)
        Me.tlbBtnInsertRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnInsertRow.Name = "tlbBtnInsertRow"
        Me.tlbBtnInsertRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnInsertRow.Text = "行の挿入"
        Me.tlbBtnInsertRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnInsertRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnInsertRow.ToolTipText = "行を挿入します"
        '
        'tlbBtnAddRow
        '
        Me.tlbBtnAddRow.AutoSize = False
        Me.tlbBtnAddRow.Image = CType(resources.GetObject("tlbBtnAddRow.Image"), System.Drawing.Image)
        Me.tlbBtnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnAddRow.Name = "tlbBtnAddRow"
        Me.tlbBtnAddRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnAddRow.Text = "行の追加"
        Me.tlbBtnAddRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnAddRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnAddRow.ToolTipText = "行を追加します"
        '
        'tlbBtnDeleteRow
        '
        Me.tlbBtnDeleteRow.AutoSize = False
        Me.tlbBtnDeleteRow.Image = CType(resources.GetObject("tlbBtnDeleteRow.Image"), System.Drawing.Image)
        Me.tlbBtnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeleteRow.Name = "tlbBtnDeleteRow"
        Me.tlbBtnDeleteRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeleteRow.Text = "行の削除"
        Me.tlbBtnDeleteRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeleteRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeleteRow.ToolTipText = "行を削除します"
        '
        'frmKakuninSofuH26
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 628)
        Me.Controls.Add(Me.tlbGKakuninSofu)
        Me.Controls.Add(Me.mnuKakuninSofuH26)
        Me.Controls.Add(Me.splShadow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKakuninSofuH26"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "建設業許可申請等に係る確認資料の送付について"
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.contMnuKakuninSofuH26.ResumeLayout(False)
        CType(Me.dgvEigyousyoData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKyokaNum.ResumeLayout(False)
        Me.pnlKyokaNum.PerformLayout()
        Me.pnlPermit.ResumeLayout(False)
        Me.pnlPermit.PerformLayout()
        Me.splShadow.ResumeLayout(False)
        Me.mnuKakuninSofuH26.ResumeLayout(False)
        Me.mnuKakuninSofuH26.PerformLayout()
        Me.tlbGKakuninSofu.ResumeLayout(False)
        Me.tlbGKakuninSofu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
