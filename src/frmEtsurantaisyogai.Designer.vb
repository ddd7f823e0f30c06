<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEtsurantaisyogai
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEtsurantaisyogai))
        Me.tlbKessanHenkoTodoke = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.mnuKessanHenkoTodoke = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.pnlTodokedeJiko = New System.Windows.Forms.Panel
        Me.lblNaiyou = New System.Windows.Forms.Label
        Me.txtNaiyou = New System.Windows.Forms.TextBox
        Me.lblNaiyoTitle = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.tlbKessanHenkoTodoke.SuspendLayout()
        Me.mnuKessanHenkoTodoke.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlTodokedeJiko.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbKessanHenkoTodoke
        '
        Me.tlbKessanHenkoTodoke.AutoSize = False
        Me.tlbKessanHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKessanHenkoTodoke.Location = New System.Drawing.Point(0, 24)
        Me.tlbKessanHenkoTodoke.Name = "tlbKessanHenkoTodoke"
        Me.tlbKessanHenkoTodoke.Size = New System.Drawing.Size(509, 50)
        Me.tlbKessanHenkoTodoke.TabIndex = 3
        Me.tlbKessanHenkoTodoke.Text = "決算変更届の表紙ツールバー"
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
        'mnuKessanHenkoTodoke
        '
        Me.mnuKessanHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKessanHenkoTodoke.Location = New System.Drawing.Point(0, 0)
        Me.mnuKessanHenkoTodoke.Name = "mnuKessanHenkoTodoke"
        Me.mnuKessanHenkoTodoke.Size = New System.Drawing.Size(509, 24)
        Me.mnuKessanHenkoTodoke.TabIndex = 2
        Me.mnuKessanHenkoTodoke.Text = "決算変更届の表紙メニュー"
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
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.pnlTodokedeJiko)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(435, 202)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlTodokedeJiko
        '
        Me.pnlTodokedeJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTodokedeJiko.Controls.Add(Me.lblNaiyou)
        Me.pnlTodokedeJiko.Controls.Add(Me.txtNaiyou)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblNaiyoTitle)
        Me.pnlTodokedeJiko.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTodokedeJiko.Location = New System.Drawing.Point(20, 115)
        Me.pnlTodokedeJiko.Name = "pnlTodokedeJiko"
        Me.pnlTodokedeJiko.Size = New System.Drawing.Size(390, 65)
        Me.pnlTodokedeJiko.TabIndex = 3
        '
        'lblNaiyou
        '
        Me.lblNaiyou.AutoSize = True
        Me.lblNaiyou.Location = New System.Drawing.Point(284, 36)
        Me.lblNaiyou.Name = "lblNaiyou"
        Me.lblNaiyou.Size = New System.Drawing.Size(40, 16)
        Me.lblNaiyou.TabIndex = 3
        Me.lblNaiyou.Text = "申請"
        '
        'txtNaiyou
        '
        Me.txtNaiyou.Location = New System.Drawing.Point(57, 33)
        Me.txtNaiyou.Name = "txtNaiyou"
        Me.txtNaiyou.Size = New System.Drawing.Size(221, 23)
        Me.txtNaiyou.TabIndex = 2
        '
        'lblNaiyoTitle
        '
        Me.lblNaiyoTitle.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNaiyoTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNaiyoTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblNaiyoTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblNaiyoTitle.Name = "lblTodokedeJiko"
        Me.lblNaiyoTitle.Size = New System.Drawing.Size(388, 25)
        Me.lblNaiyoTitle.TabIndex = 0
        Me.lblNaiyoTitle.Text = "申請内容"
        Me.lblNaiyoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblTitle.Location = New System.Drawing.Point(128, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(200, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "閲覧対象外法定書類"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(133, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(200, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(484, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(509, 240)
        Me.pnlBase.TabIndex = 4
        '
        'frmEtsurantaisyogai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 314)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKessanHenkoTodoke)
        Me.Controls.Add(Me.mnuKessanHenkoTodoke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEtsurantaisyogai"
        Me.Text = "閲覧対象外法定書類"
        Me.tlbKessanHenkoTodoke.ResumeLayout(False)
        Me.tlbKessanHenkoTodoke.PerformLayout()
        Me.mnuKessanHenkoTodoke.ResumeLayout(False)
        Me.mnuKessanHenkoTodoke.PerformLayout()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlTodokedeJiko.ResumeLayout(False)
        Me.pnlTodokedeJiko.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlbKessanHenkoTodoke As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuKessanHenkoTodoke As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents pnlTodokedeJiko As System.Windows.Forms.Panel
    Friend WithEvents lblNaiyou As System.Windows.Forms.Label
    Friend WithEvents txtNaiyou As System.Windows.Forms.TextBox
    Friend WithEvents lblNaiyoTitle As System.Windows.Forms.Label
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
End Class
