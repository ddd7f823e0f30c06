<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKyokaShomeiTokyo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaShomeiTokyo))
        Me.mnuKyokaShomei = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbKyokaShomei = New System.Windows.Forms.ToolStrip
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
        Me.txtGetHopeDate = New System.Windows.Forms.TextBox
        Me.lblGetHopeDate = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.txtNeedNum = New System.Windows.Forms.TextBox
        Me.lblNeedNum = New System.Windows.Forms.Label
        Me.txtTeishutsuSaki = New System.Windows.Forms.TextBox
        Me.lblTeishutsuSaki = New System.Windows.Forms.Label
        Me.txtShiyoMokuteki = New System.Windows.Forms.TextBox
        Me.lblShiyoMokuteki = New System.Windows.Forms.Label
        Me.chkPrintRyakugo = New System.Windows.Forms.CheckBox
        Me.pnlShinseisha = New System.Windows.Forms.Panel
        Me.txtShinseiTanto = New System.Windows.Forms.TextBox
        Me.lblShinseiTanto = New System.Windows.Forms.Label
        Me.txtShinseishaFrigana = New System.Windows.Forms.TextBox
        Me.lblShinseishaFrigana = New System.Windows.Forms.Label
        Me.txtShinseishaName = New System.Windows.Forms.TextBox
        Me.lblShinseishaName = New System.Windows.Forms.Label
        Me.txtShinseishaAddress = New System.Windows.Forms.TextBox
        Me.lblShinseishaAddress = New System.Windows.Forms.Label
        Me.btnKihonSansho = New System.Windows.Forms.Button
        Me.lblShinseisha = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuKyokaShomei.SuspendLayout()
        Me.tlbKyokaShomei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlShinseisha.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKyokaShomei
        '
        Me.mnuKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKyokaShomei.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaShomei.Name = "mnuKyokaShomei"
        Me.mnuKyokaShomei.Size = New System.Drawing.Size(602, 24)
        Me.mnuKyokaShomei.TabIndex = 0
        Me.mnuKyokaShomei.Text = "建設業許可証明書発行申込書メニュー"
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
        'tlbKyokaShomei
        '
        Me.tlbKyokaShomei.AutoSize = False
        Me.tlbKyokaShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKyokaShomei.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaShomei.Name = "tlbKyokaShomei"
        Me.tlbKyokaShomei.Size = New System.Drawing.Size(602, 50)
        Me.tlbKyokaShomei.TabIndex = 1
        Me.tlbKyokaShomei.Text = "建設業許可証明書発行申込書ツールバー"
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
        Me.pnlBase.Size = New System.Drawing.Size(602, 687)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.txtGetHopeDate)
        Me.pnlSheet.Controls.Add(Me.lblGetHopeDate)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.txtNeedNum)
        Me.pnlSheet.Controls.Add(Me.lblNeedNum)
        Me.pnlSheet.Controls.Add(Me.txtTeishutsuSaki)
        Me.pnlSheet.Controls.Add(Me.lblTeishutsuSaki)
        Me.pnlSheet.Controls.Add(Me.txtShiyoMokuteki)
        Me.pnlSheet.Controls.Add(Me.lblShiyoMokuteki)
        Me.pnlSheet.Controls.Add(Me.chkPrintRyakugo)
        Me.pnlSheet.Controls.Add(Me.pnlShinseisha)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(525, 650)
        Me.pnlSheet.TabIndex = 0
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(298, 121)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 5
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(355, 94)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 4
        '
        'txtGetHopeDate
        '
        Me.txtGetHopeDate.Location = New System.Drawing.Point(114, 608)
        Me.txtGetHopeDate.Name = "txtGetHopeDate"
        Me.txtGetHopeDate.Size = New System.Drawing.Size(145, 23)
        Me.txtGetHopeDate.TabIndex = 14
        Me.txtGetHopeDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGetHopeDate
        '
        Me.lblGetHopeDate.AutoSize = True
        Me.lblGetHopeDate.Location = New System.Drawing.Point(20, 611)
        Me.lblGetHopeDate.Name = "lblGetHopeDate"
        Me.lblGetHopeDate.Size = New System.Drawing.Size(88, 16)
        Me.lblGetHopeDate.TabIndex = 13
        Me.lblGetHopeDate.Text = "受取希望日"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(20, 543)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(435, 55)
        Me.lblInfo.TabIndex = 12
        Me.lblInfo.Text = "※受取希望日は証明書が50枚以上必要な場合のみ入力してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 上記の場合、都庁に事" & _
            "前にご連絡ください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※日付は申請日から2日目（開庁日）以降1週間以内にしてください。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNeedNum
        '
        Me.txtNeedNum.Location = New System.Drawing.Point(114, 508)
        Me.txtNeedNum.MaxLength = 3
        Me.txtNeedNum.Name = "txtNeedNum"
        Me.txtNeedNum.Size = New System.Drawing.Size(50, 23)
        Me.txtNeedNum.TabIndex = 11
        Me.txtNeedNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNeedNum
        '
        Me.lblNeedNum.AutoSize = True
        Me.lblNeedNum.Location = New System.Drawing.Point(20, 511)
        Me.lblNeedNum.Name = "lblNeedNum"
        Me.lblNeedNum.Size = New System.Drawing.Size(174, 16)
        Me.lblNeedNum.TabIndex = 10
        Me.lblNeedNum.Text = "必 要 枚 数　　　　　　 枚"
        '
        'txtTeishutsuSaki
        '
        Me.txtTeishutsuSaki.Location = New System.Drawing.Point(114, 468)
        Me.txtTeishutsuSaki.Name = "txtTeishutsuSaki"
        Me.txtTeishutsuSaki.Size = New System.Drawing.Size(200, 23)
        Me.txtTeishutsuSaki.TabIndex = 9
        '
        'lblTeishutsuSaki
        '
        Me.lblTeishutsuSaki.AutoSize = True
        Me.lblTeishutsuSaki.Location = New System.Drawing.Point(20, 471)
        Me.lblTeishutsuSaki.Name = "lblTeishutsuSaki"
        Me.lblTeishutsuSaki.Size = New System.Drawing.Size(88, 16)
        Me.lblTeishutsuSaki.TabIndex = 8
        Me.lblTeishutsuSaki.Text = "提　 出 　先"
        '
        'txtShiyoMokuteki
        '
        Me.txtShiyoMokuteki.Location = New System.Drawing.Point(114, 428)
        Me.txtShiyoMokuteki.Name = "txtShiyoMokuteki"
        Me.txtShiyoMokuteki.Size = New System.Drawing.Size(362, 23)
        Me.txtShiyoMokuteki.TabIndex = 8
        '
        'lblShiyoMokuteki
        '
        Me.lblShiyoMokuteki.AutoSize = True
        Me.lblShiyoMokuteki.Location = New System.Drawing.Point(20, 431)
        Me.lblShiyoMokuteki.Name = "lblShiyoMokuteki"
        Me.lblShiyoMokuteki.Size = New System.Drawing.Size(87, 16)
        Me.lblShiyoMokuteki.TabIndex = 6
        Me.lblShiyoMokuteki.Text = "使 用 目 的"
        '
        'chkPrintRyakugo
        '
        Me.chkPrintRyakugo.AutoSize = True
        Me.chkPrintRyakugo.Location = New System.Drawing.Point(20, 396)
        Me.chkPrintRyakugo.Name = "chkPrintRyakugo"
        Me.chkPrintRyakugo.Size = New System.Drawing.Size(495, 20)
        Me.chkPrintRyakugo.TabIndex = 7
        Me.chkPrintRyakugo.Text = "許可を受けた建設業が多いので略号で印刷する　例：土木工事業→（土）"
        Me.chkPrintRyakugo.UseVisualStyleBackColor = True
        '
        'pnlShinseisha
        '
        Me.pnlShinseisha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShinseisha.Controls.Add(Me.txtShinseiTanto)
        Me.pnlShinseisha.Controls.Add(Me.lblShinseiTanto)
        Me.pnlShinseisha.Controls.Add(Me.txtShinseishaFrigana)
        Me.pnlShinseisha.Controls.Add(Me.lblShinseishaFrigana)
        Me.pnlShinseisha.Controls.Add(Me.txtShinseishaName)
        Me.pnlShinseisha.Controls.Add(Me.lblShinseishaName)
        Me.pnlShinseisha.Controls.Add(Me.txtShinseishaAddress)
        Me.pnlShinseisha.Controls.Add(Me.lblShinseishaAddress)
        Me.pnlShinseisha.Controls.Add(Me.btnKihonSansho)
        Me.pnlShinseisha.Controls.Add(Me.lblShinseisha)
        Me.pnlShinseisha.Location = New System.Drawing.Point(20, 136)
        Me.pnlShinseisha.Name = "pnlShinseisha"
        Me.pnlShinseisha.Size = New System.Drawing.Size(480, 245)
        Me.pnlShinseisha.TabIndex = 6
        '
        'txtShinseiTanto
        '
        Me.txtShinseiTanto.Location = New System.Drawing.Point(155, 200)
        Me.txtShinseiTanto.Name = "txtShinseiTanto"
        Me.txtShinseiTanto.Size = New System.Drawing.Size(200, 23)
        Me.txtShinseiTanto.TabIndex = 9
        '
        'lblShinseiTanto
        '
        Me.lblShinseiTanto.AutoSize = True
        Me.lblShinseiTanto.Location = New System.Drawing.Point(18, 195)
        Me.lblShinseiTanto.Name = "lblShinseiTanto"
        Me.lblShinseiTanto.Size = New System.Drawing.Size(120, 32)
        Me.lblShinseiTanto.TabIndex = 8
        Me.lblShinseiTanto.Text = "担　 当　 者　 名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（法人のときのみ）"
        Me.lblShinseiTanto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtShinseishaFrigana
        '
        Me.txtShinseishaFrigana.Location = New System.Drawing.Point(155, 117)
        Me.txtShinseishaFrigana.Name = "txtShinseishaFrigana"
        Me.txtShinseishaFrigana.Size = New System.Drawing.Size(200, 23)
        Me.txtShinseishaFrigana.TabIndex = 7
        '
        'lblShinseishaFrigana
        '
        Me.lblShinseishaFrigana.AutoSize = True
        Me.lblShinseishaFrigana.Location = New System.Drawing.Point(18, 120)
        Me.lblShinseishaFrigana.Name = "lblShinseishaFrigana"
        Me.lblShinseishaFrigana.Size = New System.Drawing.Size(120, 16)
        Me.lblShinseishaFrigana.TabIndex = 6
        Me.lblShinseishaFrigana.Text = "フ　　リ　　ガ　　ナ"
        '
        'txtShinseishaName
        '
        Me.txtShinseishaName.Location = New System.Drawing.Point(155, 157)
        Me.txtShinseishaName.Name = "txtShinseishaName"
        Me.txtShinseishaName.Size = New System.Drawing.Size(200, 23)
        Me.txtShinseishaName.TabIndex = 5
        '
        'lblShinseishaName
        '
        Me.lblShinseishaName.AutoSize = True
        Me.lblShinseishaName.Location = New System.Drawing.Point(15, 160)
        Me.lblShinseishaName.Name = "lblShinseishaName"
        Me.lblShinseishaName.Size = New System.Drawing.Size(127, 16)
        Me.lblShinseishaName.TabIndex = 4
        Me.lblShinseishaName.Text = "氏名または法人名"
        '
        'txtShinseishaAddress
        '
        Me.txtShinseishaAddress.Location = New System.Drawing.Point(155, 77)
        Me.txtShinseishaAddress.Name = "txtShinseishaAddress"
        Me.txtShinseishaAddress.Size = New System.Drawing.Size(300, 23)
        Me.txtShinseishaAddress.TabIndex = 3
        '
        'lblShinseishaAddress
        '
        Me.lblShinseishaAddress.AutoSize = True
        Me.lblShinseishaAddress.Location = New System.Drawing.Point(15, 80)
        Me.lblShinseishaAddress.Name = "lblShinseishaAddress"
        Me.lblShinseishaAddress.Size = New System.Drawing.Size(128, 16)
        Me.lblShinseishaAddress.TabIndex = 2
        Me.lblShinseishaAddress.Text = "住　　　　　　　　所"
        '
        'btnKihonSansho
        '
        Me.btnKihonSansho.Location = New System.Drawing.Point(15, 35)
        Me.btnKihonSansho.Name = "btnKihonSansho"
        Me.btnKihonSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnKihonSansho.TabIndex = 1
        Me.btnKihonSansho.Text = "会社情報参照(&K)"
        Me.btnKihonSansho.UseVisualStyleBackColor = True
        '
        'lblShinseisha
        '
        Me.lblShinseisha.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblShinseisha.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShinseisha.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblShinseisha.Location = New System.Drawing.Point(0, 0)
        Me.lblShinseisha.Name = "lblShinseisha"
        Me.lblShinseisha.Size = New System.Drawing.Size(478, 25)
        Me.lblShinseisha.TabIndex = 0
        Me.lblShinseisha.Text = "申請者"
        Me.lblShinseisha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(355, 67)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 3
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(261, 70)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(88, 16)
        Me.lblSubmitDate.TabIndex = 2
        Me.lblSubmitDate.Text = "申　 請 　日"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(120, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(284, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可証明書発行申込書"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(125, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(284, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(569, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKyokaShomeiTokyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(602, 761)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaShomei)
        Me.Controls.Add(Me.mnuKyokaShomei)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKyokaShomei
        Me.Name = "frmKyokaShomeiTokyo"
        Me.Text = "建設業許可証明書発行申込書"
        Me.mnuKyokaShomei.ResumeLayout(False)
        Me.mnuKyokaShomei.PerformLayout()
        Me.tlbKyokaShomei.ResumeLayout(False)
        Me.tlbKyokaShomei.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlShinseisha.ResumeLayout(False)
        Me.pnlShinseisha.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuKyokaShomei As System.Windows.Forms.MenuStrip
    Friend WithEvents tlbKyokaShomei As System.Windows.Forms.ToolStrip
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
    Friend WithEvents pnlShinseisha As System.Windows.Forms.Panel
    Friend WithEvents txtShinseiTanto As System.Windows.Forms.TextBox
    Friend WithEvents lblShinseiTanto As System.Windows.Forms.Label
    Friend WithEvents txtShinseishaFrigana As System.Windows.Forms.TextBox
    Friend WithEvents lblShinseishaFrigana As System.Windows.Forms.Label
    Friend WithEvents txtShinseishaName As System.Windows.Forms.TextBox
    Friend WithEvents lblShinseishaName As System.Windows.Forms.Label
    Friend WithEvents txtShinseishaAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblShinseishaAddress As System.Windows.Forms.Label
    Friend WithEvents btnKihonSansho As System.Windows.Forms.Button
    Friend WithEvents lblShinseisha As System.Windows.Forms.Label
    Friend WithEvents chkPrintRyakugo As System.Windows.Forms.CheckBox
    Friend WithEvents lblShiyoMokuteki As System.Windows.Forms.Label
    Friend WithEvents txtShiyoMokuteki As System.Windows.Forms.TextBox
    Friend WithEvents lblTeishutsuSaki As System.Windows.Forms.Label
    Friend WithEvents txtTeishutsuSaki As System.Windows.Forms.TextBox
    Friend WithEvents lblNeedNum As System.Windows.Forms.Label
    Friend WithEvents txtNeedNum As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblGetHopeDate As System.Windows.Forms.Label
    Friend WithEvents txtGetHopeDate As System.Windows.Forms.TextBox
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
End Class
