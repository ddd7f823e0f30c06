<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeiriKakunin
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeiriKakunin))
        Me.mnuKeiriKakunin = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbKeiriKakunin = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.lblCaution2 = New System.Windows.Forms.Label()
        Me.txtConfDate = New System.Windows.Forms.TextBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblCaution1 = New System.Windows.Forms.Label()
        Me.txtConfName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtPost = New System.Windows.Forms.TextBox()
        Me.lblPost = New System.Windows.Forms.Label()
        Me.txtAcDateE = New System.Windows.Forms.TextBox()
        Me.lblAcDateE = New System.Windows.Forms.Label()
        Me.txtAcDateS = New System.Windows.Forms.TextBox()
        Me.lblAcDateS = New System.Windows.Forms.Label()
        Me.txtAcPeriod = New System.Windows.Forms.TextBox()
        Me.lblAcPeriod = New System.Windows.Forms.Label()
        Me.lblKessan = New System.Windows.Forms.Label()
        Me.txtCorpName = New System.Windows.Forms.TextBox()
        Me.lblCorpName = New System.Windows.Forms.Label()
        Me.btnKihonSansho = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuKeiriKakunin.SuspendLayout()
        Me.tlbKeiriKakunin.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKeiriKakunin
        '
        Me.mnuKeiriKakunin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKeiriKakunin.Location = New System.Drawing.Point(0, 0)
        Me.mnuKeiriKakunin.Name = "mnuKeiriKakunin"
        Me.mnuKeiriKakunin.Size = New System.Drawing.Size(764, 24)
        Me.mnuKeiriKakunin.TabIndex = 0
        Me.mnuKeiriKakunin.Text = "経理処理の適正を確認した旨の書類メニュー"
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
        'tlbKeiriKakunin
        '
        Me.tlbKeiriKakunin.AutoSize = False
        Me.tlbKeiriKakunin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKeiriKakunin.Location = New System.Drawing.Point(0, 24)
        Me.tlbKeiriKakunin.Name = "tlbKeiriKakunin"
        Me.tlbKeiriKakunin.Size = New System.Drawing.Size(764, 50)
        Me.tlbKeiriKakunin.TabIndex = 1
        Me.tlbKeiriKakunin.Text = "経理処理の適正を確認した旨の書類ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(764, 423)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblCaution2)
        Me.pnlSheet.Controls.Add(Me.txtConfDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.lblCaution1)
        Me.pnlSheet.Controls.Add(Me.txtConfName)
        Me.pnlSheet.Controls.Add(Me.lblName)
        Me.pnlSheet.Controls.Add(Me.txtPost)
        Me.pnlSheet.Controls.Add(Me.lblPost)
        Me.pnlSheet.Controls.Add(Me.txtAcDateE)
        Me.pnlSheet.Controls.Add(Me.lblAcDateE)
        Me.pnlSheet.Controls.Add(Me.txtAcDateS)
        Me.pnlSheet.Controls.Add(Me.lblAcDateS)
        Me.pnlSheet.Controls.Add(Me.txtAcPeriod)
        Me.pnlSheet.Controls.Add(Me.lblAcPeriod)
        Me.pnlSheet.Controls.Add(Me.lblKessan)
        Me.pnlSheet.Controls.Add(Me.txtCorpName)
        Me.pnlSheet.Controls.Add(Me.lblCorpName)
        Me.pnlSheet.Controls.Add(Me.btnKihonSansho)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(49, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(655, 373)
        Me.pnlSheet.TabIndex = 0
        '
        'lblCaution2
        '
        Me.lblCaution2.AutoSize = True
        Me.lblCaution2.Location = New System.Drawing.Point(284, 311)
        Me.lblCaution2.Name = "lblCaution2"
        Me.lblCaution2.Size = New System.Drawing.Size(221, 16)
        Me.lblCaution2.TabIndex = 20
        Me.lblCaution2.Text = "※記載の必要が無い場合は空欄"
        '
        'txtConfDate
        '
        Me.txtConfDate.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtConfDate.Location = New System.Drawing.Point(128, 308)
        Me.txtConfDate.Name = "txtConfDate"
        Me.txtConfDate.Size = New System.Drawing.Size(150, 23)
        Me.txtConfDate.TabIndex = 19
        Me.txtConfDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSubmitDate.Location = New System.Drawing.Point(12, 308)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(88, 32)
        Me.lblSubmitDate.TabIndex = 18
        Me.lblSubmitDate.Text = "　確認日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（申請日）"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblInfo.Location = New System.Drawing.Point(125, 269)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(197, 16)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "確認者の必要条件について"
        '
        'lblCaution1
        '
        Me.lblCaution1.AutoSize = True
        Me.lblCaution1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCaution1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCaution1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCaution1.Location = New System.Drawing.Point(361, 238)
        Me.lblCaution1.Name = "lblCaution1"
        Me.lblCaution1.Size = New System.Drawing.Size(225, 47)
        Me.lblCaution1.TabIndex = 16
        Me.lblCaution1.Text = "※提出先により、確認者名は手書き" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 （印字不可）の場合がありますので" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 記載要領等をご確認ください。"
        '
        'txtConfName
        '
        Me.txtConfName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtConfName.Location = New System.Drawing.Point(128, 238)
        Me.txtConfName.Name = "txtConfName"
        Me.txtConfName.Size = New System.Drawing.Size(220, 23)
        Me.txtConfName.TabIndex = 15
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(20, 241)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(72, 16)
        Me.lblName.TabIndex = 14
        Me.lblName.Text = "確認者名"
        '
        'txtPost
        '
        Me.txtPost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPost.Location = New System.Drawing.Point(128, 198)
        Me.txtPost.Name = "txtPost"
        Me.txtPost.Size = New System.Drawing.Size(200, 23)
        Me.txtPost.TabIndex = 13
        '
        'lblPost
        '
        Me.lblPost.AutoSize = True
        Me.lblPost.Location = New System.Drawing.Point(20, 201)
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(80, 16)
        Me.lblPost.TabIndex = 12
        Me.lblPost.Text = "所属・役職"
        '
        'txtAcDateE
        '
        Me.txtAcDateE.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAcDateE.Location = New System.Drawing.Point(475, 158)
        Me.txtAcDateE.Name = "txtAcDateE"
        Me.txtAcDateE.Size = New System.Drawing.Size(150, 23)
        Me.txtAcDateE.TabIndex = 11
        Me.txtAcDateE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAcDateE
        '
        Me.lblAcDateE.AutoSize = True
        Me.lblAcDateE.Location = New System.Drawing.Point(435, 161)
        Me.lblAcDateE.Name = "lblAcDateE"
        Me.lblAcDateE.Size = New System.Drawing.Size(40, 16)
        Me.lblAcDateE.TabIndex = 10
        Me.lblAcDateE.Text = "（至）"
        '
        'txtAcDateS
        '
        Me.txtAcDateS.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAcDateS.Location = New System.Drawing.Point(270, 158)
        Me.txtAcDateS.Name = "txtAcDateS"
        Me.txtAcDateS.Size = New System.Drawing.Size(150, 23)
        Me.txtAcDateS.TabIndex = 9
        Me.txtAcDateS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAcDateS
        '
        Me.lblAcDateS.AutoSize = True
        Me.lblAcDateS.Location = New System.Drawing.Point(230, 161)
        Me.lblAcDateS.Name = "lblAcDateS"
        Me.lblAcDateS.Size = New System.Drawing.Size(40, 16)
        Me.lblAcDateS.TabIndex = 8
        Me.lblAcDateS.Text = "（自）"
        '
        'txtAcPeriod
        '
        Me.txtAcPeriod.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAcPeriod.Location = New System.Drawing.Point(148, 158)
        Me.txtAcPeriod.MaxLength = 4
        Me.txtAcPeriod.Name = "txtAcPeriod"
        Me.txtAcPeriod.Size = New System.Drawing.Size(45, 23)
        Me.txtAcPeriod.TabIndex = 7
        Me.txtAcPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAcPeriod
        '
        Me.lblAcPeriod.AutoSize = True
        Me.lblAcPeriod.Location = New System.Drawing.Point(125, 161)
        Me.lblAcPeriod.Name = "lblAcPeriod"
        Me.lblAcPeriod.Size = New System.Drawing.Size(93, 16)
        Me.lblAcPeriod.TabIndex = 6
        Me.lblAcPeriod.Text = "第　  　　  期"
        '
        'lblKessan
        '
        Me.lblKessan.AutoSize = True
        Me.lblKessan.Location = New System.Drawing.Point(20, 161)
        Me.lblKessan.Name = "lblKessan"
        Me.lblKessan.Size = New System.Drawing.Size(56, 16)
        Me.lblKessan.TabIndex = 5
        Me.lblKessan.Text = "決算期"
        '
        'txtCorpName
        '
        Me.txtCorpName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCorpName.Location = New System.Drawing.Point(128, 118)
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(300, 23)
        Me.txtCorpName.TabIndex = 4
        '
        'lblCorpName
        '
        Me.lblCorpName.AutoSize = True
        Me.lblCorpName.Location = New System.Drawing.Point(20, 121)
        Me.lblCorpName.Name = "lblCorpName"
        Me.lblCorpName.Size = New System.Drawing.Size(102, 16)
        Me.lblCorpName.TabIndex = 3
        Me.lblCorpName.Text = "商号又は名称"
        '
        'btnKihonSansho
        '
        Me.btnKihonSansho.Location = New System.Drawing.Point(23, 73)
        Me.btnKihonSansho.Name = "btnKihonSansho"
        Me.btnKihonSansho.Size = New System.Drawing.Size(146, 32)
        Me.btnKihonSansho.TabIndex = 2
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
        Me.lblTitle.Location = New System.Drawing.Point(170, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(324, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "経理処理の適正を確認した旨の書類"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(175, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(324, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(731, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKeiriKakunin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(764, 497)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKeiriKakunin)
        Me.Controls.Add(Me.mnuKeiriKakunin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKeiriKakunin
        Me.Name = "frmKeiriKakunin"
        Me.Text = "経理処理の適正を確認した旨の書類"
        Me.mnuKeiriKakunin.ResumeLayout(False)
        Me.mnuKeiriKakunin.PerformLayout()
        Me.tlbKeiriKakunin.ResumeLayout(False)
        Me.tlbKeiriKakunin.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuKeiriKakunin As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbKeiriKakunin As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnKihonSansho As System.Windows.Forms.Button
    Friend WithEvents lblCorpName As System.Windows.Forms.Label
    Friend WithEvents txtCorpName As System.Windows.Forms.TextBox
    Friend WithEvents lblKessan As System.Windows.Forms.Label
    Friend WithEvents lblAcPeriod As System.Windows.Forms.Label
    Friend WithEvents txtAcPeriod As System.Windows.Forms.TextBox
    Friend WithEvents lblAcDateE As System.Windows.Forms.Label
    Friend WithEvents txtAcDateE As System.Windows.Forms.TextBox
    Friend WithEvents lblAcDateS As System.Windows.Forms.Label
    Friend WithEvents txtAcDateS As System.Windows.Forms.TextBox
    Friend WithEvents lblPost As System.Windows.Forms.Label
    Friend WithEvents txtPost As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtConfName As System.Windows.Forms.TextBox
    Friend WithEvents lblCaution1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtConfDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCaution2 As System.Windows.Forms.Label
End Class
