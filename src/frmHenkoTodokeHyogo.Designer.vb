<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHenkoTodokeHyogo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHenkoTodokeHyogo))
        Me.mnuHenkoTodoke = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbHenkoTodoke = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox
        Me.pnlTodokedeJiko = New System.Windows.Forms.Panel
        Me.chkFormat22_4 = New System.Windows.Forms.CheckBox
        Me.chkFormat22_3 = New System.Windows.Forms.CheckBox
        Me.chkFormat22_2 = New System.Windows.Forms.CheckBox
        Me.chkFormat11_2 = New System.Windows.Forms.CheckBox
        Me.chkFormat8_1 = New System.Windows.Forms.CheckBox
        Me.chkFormat7 = New System.Windows.Forms.CheckBox
        Me.lblTodokedeJiko = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuHenkoTodoke.SuspendLayout()
        Me.tlbHenkoTodoke.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlTodokedeJiko.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuHenkoTodoke
        '
        Me.mnuHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuHenkoTodoke.Location = New System.Drawing.Point(0, 0)
        Me.mnuHenkoTodoke.Name = "mnuHenkoTodoke"
        Me.mnuHenkoTodoke.Size = New System.Drawing.Size(517, 24)
        Me.mnuHenkoTodoke.TabIndex = 0
        Me.mnuHenkoTodoke.Text = "変更届の表紙メニュー"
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
        'tlbHenkoTodoke
        '
        Me.tlbHenkoTodoke.AutoSize = False
        Me.tlbHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbHenkoTodoke.Location = New System.Drawing.Point(0, 24)
        Me.tlbHenkoTodoke.Name = "tlbHenkoTodoke"
        Me.tlbHenkoTodoke.Size = New System.Drawing.Size(517, 50)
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
        Me.pnlBase.Size = New System.Drawing.Size(517, 407)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.pnlTodokedeJiko)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(435, 370)
        Me.pnlSheet.TabIndex = 0
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(205, 128)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 6
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(262, 101)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 5
        '
        'pnlTodokedeJiko
        '
        Me.pnlTodokedeJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat22_4)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat22_3)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat22_2)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat11_2)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat8_1)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkFormat7)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblTodokedeJiko)
        Me.pnlTodokedeJiko.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTodokedeJiko.Location = New System.Drawing.Point(65, 157)
        Me.pnlTodokedeJiko.Name = "pnlTodokedeJiko"
        Me.pnlTodokedeJiko.Size = New System.Drawing.Size(300, 195)
        Me.pnlTodokedeJiko.TabIndex = 7
        '
        'chkFormat22_4
        '
        Me.chkFormat22_4.AutoSize = True
        Me.chkFormat22_4.Location = New System.Drawing.Point(40, 164)
        Me.chkFormat22_4.Name = "chkFormat22_4"
        Me.chkFormat22_4.Size = New System.Drawing.Size(226, 20)
        Me.chkFormat22_4.TabIndex = 6
        Me.chkFormat22_4.Text = "（6） 様式第22号の4による届出"
        Me.chkFormat22_4.UseVisualStyleBackColor = True
        '
        'chkFormat22_3
        '
        Me.chkFormat22_3.AutoSize = True
        Me.chkFormat22_3.Location = New System.Drawing.Point(40, 138)
        Me.chkFormat22_3.Name = "chkFormat22_3"
        Me.chkFormat22_3.Size = New System.Drawing.Size(226, 20)
        Me.chkFormat22_3.TabIndex = 5
        Me.chkFormat22_3.Text = "（5） 様式第22号の3による届出"
        Me.chkFormat22_3.UseVisualStyleBackColor = True
        '
        'chkFormat22_2
        '
        Me.chkFormat22_2.AutoSize = True
        Me.chkFormat22_2.Location = New System.Drawing.Point(40, 112)
        Me.chkFormat22_2.Name = "chkFormat22_2"
        Me.chkFormat22_2.Size = New System.Drawing.Size(226, 20)
        Me.chkFormat22_2.TabIndex = 4
        Me.chkFormat22_2.Text = "（4） 様式第22号の2による届出"
        Me.chkFormat22_2.UseVisualStyleBackColor = True
        '
        'chkFormat11_2
        '
        Me.chkFormat11_2.AutoSize = True
        Me.chkFormat11_2.Location = New System.Drawing.Point(40, 87)
        Me.chkFormat11_2.Name = "chkFormat11_2"
        Me.chkFormat11_2.Size = New System.Drawing.Size(226, 20)
        Me.chkFormat11_2.TabIndex = 3
        Me.chkFormat11_2.Text = "（3） 様式第11号の2による届出"
        Me.chkFormat11_2.UseVisualStyleBackColor = True
        '
        'chkFormat8_1
        '
        Me.chkFormat8_1.AutoSize = True
        Me.chkFormat8_1.Location = New System.Drawing.Point(40, 61)
        Me.chkFormat8_1.Name = "chkFormat8_1"
        Me.chkFormat8_1.Size = New System.Drawing.Size(197, 20)
        Me.chkFormat8_1.TabIndex = 2
        Me.chkFormat8_1.Text = "（2） 様式第8号による届出"
        Me.chkFormat8_1.UseVisualStyleBackColor = True
        '
        'chkFormat7
        '
        Me.chkFormat7.AutoSize = True
        Me.chkFormat7.Location = New System.Drawing.Point(40, 35)
        Me.chkFormat7.Name = "chkFormat7"
        Me.chkFormat7.Size = New System.Drawing.Size(197, 20)
        Me.chkFormat7.TabIndex = 1
        Me.chkFormat7.Text = "（1） 様式第7号による届出"
        Me.chkFormat7.UseVisualStyleBackColor = True
        '
        'lblTodokedeJiko
        '
        Me.lblTodokedeJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTodokedeJiko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTodokedeJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTodokedeJiko.Location = New System.Drawing.Point(0, 0)
        Me.lblTodokedeJiko.Name = "lblTodokedeJiko"
        Me.lblTodokedeJiko.Size = New System.Drawing.Size(298, 25)
        Me.lblTodokedeJiko.TabIndex = 0
        Me.lblTodokedeJiko.Text = "届出事項"
        Me.lblTodokedeJiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(262, 74)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(200, 77)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 3
        Me.lblSubmitDate.Text = "申請日"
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
        Me.lblTitle.Size = New System.Drawing.Size(175, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "各種変更届の表紙"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(133, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(175, 22)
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
        'frmHenkoTodokeHyogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(517, 481)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbHenkoTodoke)
        Me.Controls.Add(Me.mnuHenkoTodoke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuHenkoTodoke
        Me.Name = "frmHenkoTodokeHyogo"
        Me.Text = "各種変更届の表紙"
        Me.mnuHenkoTodoke.ResumeLayout(False)
        Me.mnuHenkoTodoke.PerformLayout()
        Me.tlbHenkoTodoke.ResumeLayout(False)
        Me.tlbHenkoTodoke.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlTodokedeJiko.ResumeLayout(False)
        Me.pnlTodokedeJiko.PerformLayout()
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
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlTodokedeJiko As System.Windows.Forms.Panel
    Friend WithEvents chkFormat22_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormat22_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormat22_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormat11_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormat8_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormat7 As System.Windows.Forms.CheckBox
    Friend WithEvents lblTodokedeJiko As System.Windows.Forms.Label
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
End Class
