<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHenkoTeisei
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHenkoTeisei))
        Me.mnuHenkoTeisei = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbHenkoTeisei = New System.Windows.Forms.ToolStrip()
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
        Me.numKabuChukiTeisei = New System.Windows.Forms.NumericUpDown()
        Me.lblFrame3 = New System.Windows.Forms.Label()
        Me.txtKabuChukiTeisei = New System.Windows.Forms.TextBox()
        Me.lblKabuChuki = New System.Windows.Forms.Label()
        Me.numSonekiTeisei = New System.Windows.Forms.NumericUpDown()
        Me.lblFrame2 = New System.Windows.Forms.Label()
        Me.txtSonekiTeisei = New System.Windows.Forms.TextBox()
        Me.lblSoneki = New System.Windows.Forms.Label()
        Me.numTaishakuTeisei = New System.Windows.Forms.NumericUpDown()
        Me.lblFrame1 = New System.Windows.Forms.Label()
        Me.txtTaishakuTeisei = New System.Windows.Forms.TextBox()
        Me.lblTaishaku = New System.Windows.Forms.Label()
        Me.lblSheetNum = New System.Windows.Forms.Label()
        Me.lblCorrection = New System.Windows.Forms.Label()
        Me.pnlGaitoJiko = New System.Windows.Forms.Panel()
        Me.chkZaimu = New System.Windows.Forms.CheckBox()
        Me.chkChoku3 = New System.Windows.Forms.CheckBox()
        Me.chkKojiKeireki = New System.Windows.Forms.CheckBox()
        Me.lblGaitoJiko = New System.Windows.Forms.Label()
        Me.txtSubmitDate = New System.Windows.Forms.TextBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.mnuHenkoTeisei.SuspendLayout()
        Me.tlbHenkoTeisei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.numKabuChukiTeisei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSonekiTeisei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTaishakuTeisei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGaitoJiko.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuHenkoTeisei
        '
        Me.mnuHenkoTeisei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuHenkoTeisei.Location = New System.Drawing.Point(0, 0)
        Me.mnuHenkoTeisei.Name = "mnuHenkoTeisei"
        Me.mnuHenkoTeisei.Size = New System.Drawing.Size(682, 24)
        Me.mnuHenkoTeisei.TabIndex = 0
        Me.mnuHenkoTeisei.Text = "変更届出書（別紙8）の訂正についてメニュー"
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
        'tlbHenkoTeisei
        '
        Me.tlbHenkoTeisei.AutoSize = False
        Me.tlbHenkoTeisei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbHenkoTeisei.Location = New System.Drawing.Point(0, 24)
        Me.tlbHenkoTeisei.Name = "tlbHenkoTeisei"
        Me.tlbHenkoTeisei.Size = New System.Drawing.Size(682, 50)
        Me.tlbHenkoTeisei.TabIndex = 1
        Me.tlbHenkoTeisei.Text = "変更届出書（別紙8）の訂正についてツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(682, 529)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.numKabuChukiTeisei)
        Me.pnlSheet.Controls.Add(Me.lblFrame3)
        Me.pnlSheet.Controls.Add(Me.txtKabuChukiTeisei)
        Me.pnlSheet.Controls.Add(Me.lblKabuChuki)
        Me.pnlSheet.Controls.Add(Me.numSonekiTeisei)
        Me.pnlSheet.Controls.Add(Me.lblFrame2)
        Me.pnlSheet.Controls.Add(Me.txtSonekiTeisei)
        Me.pnlSheet.Controls.Add(Me.lblSoneki)
        Me.pnlSheet.Controls.Add(Me.numTaishakuTeisei)
        Me.pnlSheet.Controls.Add(Me.lblFrame1)
        Me.pnlSheet.Controls.Add(Me.txtTaishakuTeisei)
        Me.pnlSheet.Controls.Add(Me.lblTaishaku)
        Me.pnlSheet.Controls.Add(Me.lblSheetNum)
        Me.pnlSheet.Controls.Add(Me.lblCorrection)
        Me.pnlSheet.Controls.Add(Me.pnlGaitoJiko)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(600, 492)
        Me.pnlSheet.TabIndex = 0
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(25, 123)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 20
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(82, 96)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 4
        '
        'numKabuChukiTeisei
        '
        Me.numKabuChukiTeisei.Location = New System.Drawing.Point(488, 436)
        Me.numKabuChukiTeisei.Name = "numKabuChukiTeisei"
        Me.numKabuChukiTeisei.Size = New System.Drawing.Size(86, 23)
        Me.numKabuChukiTeisei.TabIndex = 17
        Me.numKabuChukiTeisei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrame3
        '
        Me.lblFrame3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFrame3.Location = New System.Drawing.Point(486, 420)
        Me.lblFrame3.Name = "lblFrame3"
        Me.lblFrame3.Size = New System.Drawing.Size(90, 53)
        Me.lblFrame3.TabIndex = 16
        '
        'txtKabuChukiTeisei
        '
        Me.txtKabuChukiTeisei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKabuChukiTeisei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKabuChukiTeisei.Location = New System.Drawing.Point(192, 420)
        Me.txtKabuChukiTeisei.Multiline = True
        Me.txtKabuChukiTeisei.Name = "txtKabuChukiTeisei"
        Me.txtKabuChukiTeisei.Size = New System.Drawing.Size(295, 53)
        Me.txtKabuChukiTeisei.TabIndex = 15
        '
        'lblKabuChuki
        '
        Me.lblKabuChuki.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKabuChuki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKabuChuki.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKabuChuki.Location = New System.Drawing.Point(20, 420)
        Me.lblKabuChuki.Name = "lblKabuChuki"
        Me.lblKabuChuki.Size = New System.Drawing.Size(173, 53)
        Me.lblKabuChuki.TabIndex = 14
        Me.lblKabuChuki.Text = "株主資本等変動計算書及び注記表（法人のみ）"
        Me.lblKabuChuki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numSonekiTeisei
        '
        Me.numSonekiTeisei.Location = New System.Drawing.Point(488, 384)
        Me.numSonekiTeisei.Name = "numSonekiTeisei"
        Me.numSonekiTeisei.Size = New System.Drawing.Size(86, 23)
        Me.numSonekiTeisei.TabIndex = 13
        Me.numSonekiTeisei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrame2
        '
        Me.lblFrame2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFrame2.Location = New System.Drawing.Point(486, 368)
        Me.lblFrame2.Name = "lblFrame2"
        Me.lblFrame2.Size = New System.Drawing.Size(90, 53)
        Me.lblFrame2.TabIndex = 12
        '
        'txtSonekiTeisei
        '
        Me.txtSonekiTeisei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSonekiTeisei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSonekiTeisei.Location = New System.Drawing.Point(192, 368)
        Me.txtSonekiTeisei.Multiline = True
        Me.txtSonekiTeisei.Name = "txtSonekiTeisei"
        Me.txtSonekiTeisei.Size = New System.Drawing.Size(295, 53)
        Me.txtSonekiTeisei.TabIndex = 11
        '
        'lblSoneki
        '
        Me.lblSoneki.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSoneki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSoneki.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSoneki.Location = New System.Drawing.Point(20, 368)
        Me.lblSoneki.Name = "lblSoneki"
        Me.lblSoneki.Size = New System.Drawing.Size(173, 53)
        Me.lblSoneki.TabIndex = 10
        Me.lblSoneki.Text = "損益計算書"
        Me.lblSoneki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numTaishakuTeisei
        '
        Me.numTaishakuTeisei.Location = New System.Drawing.Point(488, 332)
        Me.numTaishakuTeisei.Name = "numTaishakuTeisei"
        Me.numTaishakuTeisei.Size = New System.Drawing.Size(86, 23)
        Me.numTaishakuTeisei.TabIndex = 9
        Me.numTaishakuTeisei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrame1
        '
        Me.lblFrame1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFrame1.Location = New System.Drawing.Point(486, 316)
        Me.lblFrame1.Name = "lblFrame1"
        Me.lblFrame1.Size = New System.Drawing.Size(90, 53)
        Me.lblFrame1.TabIndex = 8
        '
        'txtTaishakuTeisei
        '
        Me.txtTaishakuTeisei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaishakuTeisei.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaishakuTeisei.Location = New System.Drawing.Point(192, 316)
        Me.txtTaishakuTeisei.Multiline = True
        Me.txtTaishakuTeisei.Name = "txtTaishakuTeisei"
        Me.txtTaishakuTeisei.Size = New System.Drawing.Size(295, 53)
        Me.txtTaishakuTeisei.TabIndex = 7
        '
        'lblTaishaku
        '
        Me.lblTaishaku.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTaishaku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaishaku.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTaishaku.Location = New System.Drawing.Point(20, 316)
        Me.lblTaishaku.Name = "lblTaishaku"
        Me.lblTaishaku.Size = New System.Drawing.Size(173, 53)
        Me.lblTaishaku.TabIndex = 6
        Me.lblTaishaku.Text = "貸借対照表"
        Me.lblTaishaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSheetNum
        '
        Me.lblSheetNum.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSheetNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSheetNum.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSheetNum.Location = New System.Drawing.Point(486, 294)
        Me.lblSheetNum.Name = "lblSheetNum"
        Me.lblSheetNum.Size = New System.Drawing.Size(90, 23)
        Me.lblSheetNum.TabIndex = 6
        Me.lblSheetNum.Text = "枚数（枚）"
        Me.lblSheetNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCorrection
        '
        Me.lblCorrection.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblCorrection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCorrection.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblCorrection.Location = New System.Drawing.Point(192, 294)
        Me.lblCorrection.Name = "lblCorrection"
        Me.lblCorrection.Size = New System.Drawing.Size(295, 23)
        Me.lblCorrection.TabIndex = 5
        Me.lblCorrection.Text = "訂正箇所（ページ）"
        Me.lblCorrection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlGaitoJiko
        '
        Me.pnlGaitoJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGaitoJiko.Controls.Add(Me.chkZaimu)
        Me.pnlGaitoJiko.Controls.Add(Me.chkChoku3)
        Me.pnlGaitoJiko.Controls.Add(Me.chkKojiKeireki)
        Me.pnlGaitoJiko.Controls.Add(Me.lblGaitoJiko)
        Me.pnlGaitoJiko.Location = New System.Drawing.Point(23, 149)
        Me.pnlGaitoJiko.Name = "pnlGaitoJiko"
        Me.pnlGaitoJiko.Size = New System.Drawing.Size(464, 120)
        Me.pnlGaitoJiko.TabIndex = 5
        '
        'chkZaimu
        '
        Me.chkZaimu.AutoSize = True
        Me.chkZaimu.Location = New System.Drawing.Point(15, 87)
        Me.chkZaimu.Name = "chkZaimu"
        Me.chkZaimu.Size = New System.Drawing.Size(115, 20)
        Me.chkZaimu.TabIndex = 3
        Me.chkZaimu.Text = "（3）財務諸表"
        Me.chkZaimu.UseVisualStyleBackColor = True
        '
        'chkChoku3
        '
        Me.chkChoku3.AutoSize = True
        Me.chkChoku3.Location = New System.Drawing.Point(15, 61)
        Me.chkChoku3.Name = "chkChoku3"
        Me.chkChoku3.Size = New System.Drawing.Size(347, 20)
        Me.chkChoku3.TabIndex = 2
        Me.chkChoku3.Text = "（2）直前3年の各事業年度における工事施工金額"
        Me.chkChoku3.UseVisualStyleBackColor = True
        '
        'chkKojiKeireki
        '
        Me.chkKojiKeireki.AutoSize = True
        Me.chkKojiKeireki.Location = New System.Drawing.Point(15, 35)
        Me.chkKojiKeireki.Name = "chkKojiKeireki"
        Me.chkKojiKeireki.Size = New System.Drawing.Size(131, 20)
        Me.chkKojiKeireki.TabIndex = 1
        Me.chkKojiKeireki.Text = "（1）工事経歴書"
        Me.chkKojiKeireki.UseVisualStyleBackColor = True
        '
        'lblGaitoJiko
        '
        Me.lblGaitoJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblGaitoJiko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGaitoJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblGaitoJiko.Location = New System.Drawing.Point(0, 0)
        Me.lblGaitoJiko.Name = "lblGaitoJiko"
        Me.lblGaitoJiko.Size = New System.Drawing.Size(462, 25)
        Me.lblGaitoJiko.TabIndex = 0
        Me.lblGaitoJiko.Text = "該当する項目にチェックを付けてください"
        Me.lblGaitoJiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(82, 67)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 3
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(20, 70)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 2
        Me.lblSubmitDate.Text = "申請日"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(140, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(318, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "変更届出書（別紙8）の訂正について"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(145, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(318, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(649, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmHenkoTeisei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(682, 603)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbHenkoTeisei)
        Me.Controls.Add(Me.mnuHenkoTeisei)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuHenkoTeisei
        Me.Name = "frmHenkoTeisei"
        Me.Text = "変更届出書（別紙8）の訂正について"
        Me.mnuHenkoTeisei.ResumeLayout(False)
        Me.mnuHenkoTeisei.PerformLayout()
        Me.tlbHenkoTeisei.ResumeLayout(False)
        Me.tlbHenkoTeisei.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.numKabuChukiTeisei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSonekiTeisei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTaishakuTeisei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGaitoJiko.ResumeLayout(False)
        Me.pnlGaitoJiko.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuHenkoTeisei As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbHenkoTeisei As System.Windows.Forms.ToolStrip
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
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlGaitoJiko As System.Windows.Forms.Panel
    Friend WithEvents chkZaimu As System.Windows.Forms.CheckBox
    Friend WithEvents chkChoku3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKojiKeireki As System.Windows.Forms.CheckBox
    Friend WithEvents lblGaitoJiko As System.Windows.Forms.Label
    Friend WithEvents lblCorrection As System.Windows.Forms.Label
    Friend WithEvents lblSheetNum As System.Windows.Forms.Label
    Friend WithEvents lblTaishaku As System.Windows.Forms.Label
    Friend WithEvents txtTaishakuTeisei As System.Windows.Forms.TextBox
    Friend WithEvents lblFrame1 As System.Windows.Forms.Label
    Friend WithEvents numSonekiTeisei As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSoneki As System.Windows.Forms.Label
    Friend WithEvents txtSonekiTeisei As System.Windows.Forms.TextBox
    Friend WithEvents lblFrame2 As System.Windows.Forms.Label
    Friend WithEvents numKabuChukiTeisei As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKabuChuki As System.Windows.Forms.Label
    Friend WithEvents txtKabuChukiTeisei As System.Windows.Forms.TextBox
    Friend WithEvents lblFrame3 As System.Windows.Forms.Label
    Friend WithEvents numTaishakuTeisei As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
End Class
