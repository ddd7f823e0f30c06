<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHenkoTodokeOsaka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHenkoTodokeOsaka))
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
        Me.pnlTodokedeJiko = New System.Windows.Forms.Panel
        Me.chkHaigyo = New System.Windows.Forms.CheckBox
        Me.chkHaigyoAll = New System.Windows.Forms.CheckBox
        Me.chkShakaiHoken = New System.Windows.Forms.CheckBox
        Me.chkKeiei = New System.Windows.Forms.CheckBox
        Me.chkSenninGijutusha = New System.Windows.Forms.CheckBox
        Me.chkReiSan = New System.Windows.Forms.CheckBox
        Me.chkShihainin = New System.Windows.Forms.CheckBox
        Me.chkKojinName = New System.Windows.Forms.CheckBox
        Me.chkHojinDaihyosha = New System.Windows.Forms.CheckBox
        Me.chkHojinYakuin = New System.Windows.Forms.CheckBox
        Me.chkShihonkin = New System.Windows.Forms.CheckBox
        Me.chkEigyosho = New System.Windows.Forms.CheckBox
        Me.chkShogo = New System.Windows.Forms.CheckBox
        Me.lblTodokedeJiko = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.chkKokuKan = New System.Windows.Forms.CheckBox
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
        Me.mnuHenkoTodoke.Size = New System.Drawing.Size(612, 24)
        Me.mnuHenkoTodoke.TabIndex = 0
        Me.mnuHenkoTodoke.Text = "変更届の表紙メニュー"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(67, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileSave.Text = "上書き保存(&S)"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(181, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(184, 22)
        Me.mnuFilePrint.Text = "印刷(&P)"
        '
        'mnuFilePreview
        '
        Me.mnuFilePreview.Name = "mnuFilePreview"
        Me.mnuFilePreview.Size = New System.Drawing.Size(184, 22)
        Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(181, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        '
        'tlbHenkoTodoke
        '
        Me.tlbHenkoTodoke.AutoSize = False
        Me.tlbHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbHenkoTodoke.Location = New System.Drawing.Point(0, 24)
        Me.tlbHenkoTodoke.Name = "tlbHenkoTodoke"
        Me.tlbHenkoTodoke.Size = New System.Drawing.Size(612, 50)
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
        Me.pnlBase.Controls.Add(Me.chkKokuKan)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(612, 301)
        Me.pnlBase.TabIndex = 2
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
        Me.pnlSheet.Size = New System.Drawing.Size(530, 256)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlTodokedeJiko
        '
        Me.pnlTodokedeJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTodokedeJiko.Controls.Add(Me.chkHaigyo)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkHaigyoAll)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkShakaiHoken)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkKeiei)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkSenninGijutusha)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkReiSan)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkShihainin)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkKojinName)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkHojinDaihyosha)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkHojinYakuin)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkShihonkin)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkEigyosho)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkShogo)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblTodokedeJiko)
        Me.pnlTodokedeJiko.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTodokedeJiko.Location = New System.Drawing.Point(20, 70)
        Me.pnlTodokedeJiko.Name = "pnlTodokedeJiko"
        Me.pnlTodokedeJiko.Size = New System.Drawing.Size(485, 174)
        Me.pnlTodokedeJiko.TabIndex = 3
        '
        'chkHaigyo
        '
        Me.chkHaigyo.AutoSize = True
        Me.chkHaigyo.Location = New System.Drawing.Point(15, 147)
        Me.chkHaigyo.Name = "chkHaigyo"
        Me.chkHaigyo.Size = New System.Drawing.Size(150, 20)
        Me.chkHaigyo.TabIndex = 14
        Me.chkHaigyo.Text = "11-2．廃業（一部）"
        Me.chkHaigyo.UseVisualStyleBackColor = True
        '
        'chkHaigyoAll
        '
        Me.chkHaigyoAll.AutoSize = True
        Me.chkHaigyoAll.Location = New System.Drawing.Point(337, 122)
        Me.chkHaigyoAll.Name = "chkHaigyoAll"
        Me.chkHaigyoAll.Size = New System.Drawing.Size(134, 20)
        Me.chkHaigyoAll.TabIndex = 13
        Me.chkHaigyoAll.Text = "11．廃業（全部）"
        Me.chkHaigyoAll.UseVisualStyleBackColor = True
        '
        'chkShakaiHoken
        '
        Me.chkShakaiHoken.AutoSize = True
        Me.chkShakaiHoken.Location = New System.Drawing.Point(171, 122)
        Me.chkShakaiHoken.Name = "chkShakaiHoken"
        Me.chkShakaiHoken.Size = New System.Drawing.Size(118, 20)
        Me.chkShakaiHoken.TabIndex = 12
        Me.chkShakaiHoken.Text = "10．社会保険"
        Me.chkShakaiHoken.UseVisualStyleBackColor = True
        '
        'chkKeiei
        '
        Me.chkKeiei.AutoSize = True
        Me.chkKeiei.Location = New System.Drawing.Point(15, 122)
        Me.chkKeiei.Name = "chkKeiei"
        Me.chkKeiei.Size = New System.Drawing.Size(94, 20)
        Me.chkKeiei.TabIndex = 10
        Me.chkKeiei.Text = "9．経管等"
        Me.chkKeiei.UseVisualStyleBackColor = True
        '
        'chkSenninGijutusha
        '
        Me.chkSenninGijutusha.AutoSize = True
        Me.chkSenninGijutusha.Location = New System.Drawing.Point(337, 96)
        Me.chkSenninGijutusha.Name = "chkSenninGijutusha"
        Me.chkSenninGijutusha.Size = New System.Drawing.Size(126, 20)
        Me.chkSenninGijutusha.TabIndex = 9
        Me.chkSenninGijutusha.Text = "8．専任技術者"
        Me.chkSenninGijutusha.UseVisualStyleBackColor = True
        '
        'chkReiSan
        '
        Me.chkReiSan.AutoSize = True
        Me.chkReiSan.Location = New System.Drawing.Point(172, 96)
        Me.chkReiSan.Name = "chkReiSan"
        Me.chkReiSan.Size = New System.Drawing.Size(70, 20)
        Me.chkReiSan.TabIndex = 8
        Me.chkReiSan.Text = "7．令3"
        Me.chkReiSan.UseVisualStyleBackColor = True
        '
        'chkShihainin
        '
        Me.chkShihainin.AutoSize = True
        Me.chkShihainin.Location = New System.Drawing.Point(15, 96)
        Me.chkShihainin.Name = "chkShihainin"
        Me.chkShihainin.Size = New System.Drawing.Size(94, 20)
        Me.chkShihainin.TabIndex = 7
        Me.chkShihainin.Text = "6．支配人"
        Me.chkShihainin.UseVisualStyleBackColor = True
        '
        'chkKojinName
        '
        Me.chkKojinName.AutoSize = True
        Me.chkKojinName.Location = New System.Drawing.Point(337, 70)
        Me.chkKojinName.Name = "chkKojinName"
        Me.chkKojinName.Size = New System.Drawing.Size(110, 20)
        Me.chkKojinName.TabIndex = 6
        Me.chkKojinName.Text = "5．個人氏名"
        Me.chkKojinName.UseVisualStyleBackColor = True
        '
        'chkHojinDaihyosha
        '
        Me.chkHojinDaihyosha.AutoSize = True
        Me.chkHojinDaihyosha.Location = New System.Drawing.Point(172, 70)
        Me.chkHojinDaihyosha.Name = "chkHojinDaihyosha"
        Me.chkHojinDaihyosha.Size = New System.Drawing.Size(142, 20)
        Me.chkHojinDaihyosha.TabIndex = 5
        Me.chkHojinDaihyosha.Text = "4-2．法人代表者"
        Me.chkHojinDaihyosha.UseVisualStyleBackColor = True
        '
        'chkHojinYakuin
        '
        Me.chkHojinYakuin.AutoSize = True
        Me.chkHojinYakuin.Location = New System.Drawing.Point(15, 70)
        Me.chkHojinYakuin.Name = "chkHojinYakuin"
        Me.chkHojinYakuin.Size = New System.Drawing.Size(110, 20)
        Me.chkHojinYakuin.TabIndex = 4
        Me.chkHojinYakuin.Text = "4．法人役員"
        Me.chkHojinYakuin.UseVisualStyleBackColor = True
        '
        'chkShihonkin
        '
        Me.chkShihonkin.AutoSize = True
        Me.chkShihonkin.Location = New System.Drawing.Point(337, 44)
        Me.chkShihonkin.Name = "chkShihonkin"
        Me.chkShihonkin.Size = New System.Drawing.Size(94, 20)
        Me.chkShihonkin.TabIndex = 3
        Me.chkShihonkin.Text = "3．資本金"
        Me.chkShihonkin.UseVisualStyleBackColor = True
        '
        'chkEigyosho
        '
        Me.chkEigyosho.AutoSize = True
        Me.chkEigyosho.Location = New System.Drawing.Point(172, 44)
        Me.chkEigyosho.Name = "chkEigyosho"
        Me.chkEigyosho.Size = New System.Drawing.Size(94, 20)
        Me.chkEigyosho.TabIndex = 2
        Me.chkEigyosho.Text = "2．営業所"
        Me.chkEigyosho.UseVisualStyleBackColor = True
        '
        'chkShogo
        '
        Me.chkShogo.AutoSize = True
        Me.chkShogo.Location = New System.Drawing.Point(15, 44)
        Me.chkShogo.Name = "chkShogo"
        Me.chkShogo.Size = New System.Drawing.Size(78, 20)
        Me.chkShogo.TabIndex = 1
        Me.chkShogo.Text = "1．商号"
        Me.chkShogo.UseVisualStyleBackColor = True
        '
        'lblTodokedeJiko
        '
        Me.lblTodokedeJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTodokedeJiko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTodokedeJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTodokedeJiko.Location = New System.Drawing.Point(0, 0)
        Me.lblTodokedeJiko.Name = "lblTodokedeJiko"
        Me.lblTodokedeJiko.Size = New System.Drawing.Size(483, 25)
        Me.lblTodokedeJiko.TabIndex = 0
        Me.lblTodokedeJiko.Text = "届出事項"
        Me.lblTodokedeJiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblTitle.Location = New System.Drawing.Point(196, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(133, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "変更届の表紙"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(201, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(133, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(579, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'chkKokuKan
        '
        Me.chkKokuKan.AutoSize = True
        Me.chkKokuKan.Location = New System.Drawing.Point(491, 284)
        Me.chkKokuKan.Name = "chkKokuKan"
        Me.chkKokuKan.Size = New System.Drawing.Size(118, 16)
        Me.chkKokuKan.TabIndex = 11
        Me.chkKokuKan.Text = "(未使用)10．国・監"
        Me.chkKokuKan.UseVisualStyleBackColor = True
        Me.chkKokuKan.Visible = False
        '
        'frmHenkoTodokeOsaka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(612, 375)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbHenkoTodoke)
        Me.Controls.Add(Me.mnuHenkoTodoke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuHenkoTodoke
        Me.Name = "frmHenkoTodokeOsaka"
        Me.Text = "変更届の表紙"
        Me.mnuHenkoTodoke.ResumeLayout(False)
        Me.mnuHenkoTodoke.PerformLayout()
        Me.tlbHenkoTodoke.ResumeLayout(False)
        Me.tlbHenkoTodoke.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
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
    Friend WithEvents pnlTodokedeJiko As System.Windows.Forms.Panel
    Friend WithEvents lblTodokedeJiko As System.Windows.Forms.Label
    Friend WithEvents chkShihainin As System.Windows.Forms.CheckBox
    Friend WithEvents chkKojinName As System.Windows.Forms.CheckBox
    Friend WithEvents chkHojinDaihyosha As System.Windows.Forms.CheckBox
    Friend WithEvents chkHojinYakuin As System.Windows.Forms.CheckBox
    Friend WithEvents chkShihonkin As System.Windows.Forms.CheckBox
    Friend WithEvents chkEigyosho As System.Windows.Forms.CheckBox
    Friend WithEvents chkShogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkHaigyoAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkShakaiHoken As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeiei As System.Windows.Forms.CheckBox
    Friend WithEvents chkSenninGijutusha As System.Windows.Forms.CheckBox
    Friend WithEvents chkReiSan As System.Windows.Forms.CheckBox
    Friend WithEvents chkKokuKan As System.Windows.Forms.CheckBox
    Friend WithEvents chkHaigyo As System.Windows.Forms.CheckBox
End Class
