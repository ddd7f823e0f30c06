<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHenkoTodokeNara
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHenkoTodokeNara))
        Me.mnuHenkoTodoke = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbHenkoTodoke = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.dgvHenkoJikoData = New System.Windows.Forms.DataGridView()
        Me.txtApfName_Furigana = New System.Windows.Forms.TextBox()
        Me.lblApfName_Furigana = New System.Windows.Forms.Label()
        Me.lblApfName = New System.Windows.Forms.Label()
        Me.txtCorpName_Furigana = New System.Windows.Forms.TextBox()
        Me.lblCorpName_Furigana = New System.Windows.Forms.Label()
        Me.lblCorpName = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuHenkoTodoke.SuspendLayout()
        Me.tlbHenkoTodoke.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.dgvHenkoJikoData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuHenkoTodoke
        '
        Me.mnuHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuHenkoTodoke.Location = New System.Drawing.Point(0, 0)
        Me.mnuHenkoTodoke.Name = "mnuHenkoTodoke"
        Me.mnuHenkoTodoke.Size = New System.Drawing.Size(552, 24)
        Me.mnuHenkoTodoke.TabIndex = 0
        Me.mnuHenkoTodoke.Text = "変更届の表紙メニュー"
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
        'tlbHenkoTodoke
        '
        Me.tlbHenkoTodoke.AutoSize = False
        Me.tlbHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbHenkoTodoke.Location = New System.Drawing.Point(0, 24)
        Me.tlbHenkoTodoke.Name = "tlbHenkoTodoke"
        Me.tlbHenkoTodoke.Size = New System.Drawing.Size(552, 50)
        Me.tlbHenkoTodoke.TabIndex = 1
        Me.tlbHenkoTodoke.Text = "変更届の表紙ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(552, 442)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.dgvHenkoJikoData)
        Me.pnlSheet.Controls.Add(Me.txtApfName_Furigana)
        Me.pnlSheet.Controls.Add(Me.lblApfName_Furigana)
        Me.pnlSheet.Controls.Add(Me.lblApfName)
        Me.pnlSheet.Controls.Add(Me.txtCorpName_Furigana)
        Me.pnlSheet.Controls.Add(Me.lblCorpName_Furigana)
        Me.pnlSheet.Controls.Add(Me.lblCorpName)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(470, 395)
        Me.pnlSheet.TabIndex = 0
        '
        'dgvHenkoJikoData
        '
        Me.dgvHenkoJikoData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHenkoJikoData.Location = New System.Drawing.Point(85, 245)
        Me.dgvHenkoJikoData.Name = "dgvHenkoJikoData"
        Me.dgvHenkoJikoData.RowTemplate.Height = 21
        Me.dgvHenkoJikoData.Size = New System.Drawing.Size(300, 120)
        Me.dgvHenkoJikoData.TabIndex = 10
        '
        'txtApfName_Furigana
        '
        Me.txtApfName_Furigana.Location = New System.Drawing.Point(137, 202)
        Me.txtApfName_Furigana.Name = "txtApfName_Furigana"
        Me.txtApfName_Furigana.Size = New System.Drawing.Size(200, 23)
        Me.txtApfName_Furigana.TabIndex = 9
        '
        'lblApfName_Furigana
        '
        Me.lblApfName_Furigana.AutoSize = True
        Me.lblApfName_Furigana.Location = New System.Drawing.Point(34, 205)
        Me.lblApfName_Furigana.Name = "lblApfName_Furigana"
        Me.lblApfName_Furigana.Size = New System.Drawing.Size(74, 16)
        Me.lblApfName_Furigana.TabIndex = 8
        Me.lblApfName_Furigana.Text = "（ふりがな）"
        '
        'lblApfName
        '
        Me.lblApfName.AutoSize = True
        Me.lblApfName.Location = New System.Drawing.Point(27, 180)
        Me.lblApfName.Name = "lblApfName"
        Me.lblApfName.Size = New System.Drawing.Size(88, 16)
        Me.lblApfName.TabIndex = 7
        Me.lblApfName.Text = "代表者氏名"
        '
        'txtCorpName_Furigana
        '
        Me.txtCorpName_Furigana.Location = New System.Drawing.Point(137, 142)
        Me.txtCorpName_Furigana.Name = "txtCorpName_Furigana"
        Me.txtCorpName_Furigana.Size = New System.Drawing.Size(305, 23)
        Me.txtCorpName_Furigana.TabIndex = 6
        '
        'lblCorpName_Furigana
        '
        Me.lblCorpName_Furigana.AutoSize = True
        Me.lblCorpName_Furigana.Location = New System.Drawing.Point(34, 145)
        Me.lblCorpName_Furigana.Name = "lblCorpName_Furigana"
        Me.lblCorpName_Furigana.Size = New System.Drawing.Size(74, 16)
        Me.lblCorpName_Furigana.TabIndex = 5
        Me.lblCorpName_Furigana.Text = "（ふりがな）"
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
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(187, 68)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(255, 35)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "※商号又は名称と代表者名は「申請者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 情報入力」ボ" & _
            "タンから入力してください。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 70)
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
        Me.lblTitle.Location = New System.Drawing.Point(169, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(133, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "変更届の表紙"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(174, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(133, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(519, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmHenkoTodokeNara
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(552, 516)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbHenkoTodoke)
        Me.Controls.Add(Me.mnuHenkoTodoke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuHenkoTodoke
        Me.Name = "frmHenkoTodokeNara"
        Me.Text = "変更届の表紙"
        Me.mnuHenkoTodoke.ResumeLayout(False)
        Me.mnuHenkoTodoke.PerformLayout()
        Me.tlbHenkoTodoke.ResumeLayout(False)
        Me.tlbHenkoTodoke.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.dgvHenkoJikoData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuHenkoTodoke As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbHenkoTodoke As System.Windows.Forms.ToolStrip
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
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblCorpName As System.Windows.Forms.Label
    Friend WithEvents lblCorpName_Furigana As System.Windows.Forms.Label
    Friend WithEvents txtCorpName_Furigana As System.Windows.Forms.TextBox
    Friend WithEvents lblApfName As System.Windows.Forms.Label
    Friend WithEvents lblApfName_Furigana As System.Windows.Forms.Label
    Friend WithEvents txtApfName_Furigana As System.Windows.Forms.TextBox
    Friend WithEvents dgvHenkoJikoData As System.Windows.Forms.DataGridView

End Class
