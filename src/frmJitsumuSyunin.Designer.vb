<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJitsumuSyunin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJitsumuSyunin))
        Me.tlbTeiseiTodokede_Garvitra = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnViewTopPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewPrevPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewNextPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewLastPage = New System.Windows.Forms.ToolStripButton()
        Me.mnuTeiseiTodokede_Garvitra = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditInsertPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditAddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewTopPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrevPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNextPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLastPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboKubun = New System.Windows.Forms.ComboBox()
        Me.pnlDate = New System.Windows.Forms.Panel()
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label()
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.txtSubmitDate = New System.Windows.Forms.TextBox()
        Me.pnlSubmitCheck3 = New System.Windows.Forms.Panel()
        Me.cboName2 = New System.Windows.Forms.ComboBox()
        Me.txtBirthday2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSubmitCheck3 = New System.Windows.Forms.Label()
        Me.pnlSubmitCheck2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.cboName1 = New System.Windows.Forms.ComboBox()
        Me.cboGyosyuCode = New System.Windows.Forms.ComboBox()
        Me.cboShikakuCode = New System.Windows.Forms.ComboBox()
        Me.txtBirthday1 = New System.Windows.Forms.TextBox()
        Me.lblUsualApfName = New System.Windows.Forms.Label()
        Me.lblUsualCorpName = New System.Windows.Forms.Label()
        Me.lblUsualCorp = New System.Windows.Forms.Label()
        Me.lblUsualAccount = New System.Windows.Forms.Label()
        Me.txtFurigana = New System.Windows.Forms.TextBox()
        Me.lblSubmitCheck2 = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.tlbTeiseiTodokede_Garvitra.SuspendLayout()
        Me.mnuTeiseiTodokede_Garvitra.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlSubmitCheck3.SuspendLayout()
        Me.pnlSubmitCheck2.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbTeiseiTodokede_Garvitra
        '
        Me.tlbTeiseiTodokede_Garvitra.AutoSize = False
        Me.tlbTeiseiTodokede_Garvitra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbTeiseiTodokede_Garvitra.Location = New System.Drawing.Point(0, 24)
        Me.tlbTeiseiTodokede_Garvitra.Name = "tlbTeiseiTodokede_Garvitra"
        Me.tlbTeiseiTodokede_Garvitra.Size = New System.Drawing.Size(827, 50)
        Me.tlbTeiseiTodokede_Garvitra.TabIndex = 8
        Me.tlbTeiseiTodokede_Garvitra.Text = "建設業許可申請書の表紙ツールバー"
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
        'tlbBtnInsertPage
        '
        Me.tlbBtnInsertPage.AutoSize = False
        Me.tlbBtnInsertPage.Image = CType(resources.GetObject("tlbBtnInsertPage.Image"), System.Drawing.Image)
        Me.tlbBtnInsertPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnInsertPage.Name = "tlbBtnInsertPage"
        Me.tlbBtnInsertPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnInsertPage.Text = "ページ挿入"
        Me.tlbBtnInsertPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnInsertPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnInsertPage.ToolTipText = "ページを挿入します"
        '
        'tlbBtnAddPage
        '
        Me.tlbBtnAddPage.AutoSize = False
        Me.tlbBtnAddPage.Image = CType(resources.GetObject("tlbBtnAddPage.Image"), System.Drawing.Image)
        Me.tlbBtnAddPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnAddPage.Name = "tlbBtnAddPage"
        Me.tlbBtnAddPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnAddPage.Text = "ページ追加"
        Me.tlbBtnAddPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnAddPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnAddPage.ToolTipText = "ページを追加します"
        '
        'tlbBtnDeletePage
        '
        Me.tlbBtnDeletePage.AutoSize = False
        Me.tlbBtnDeletePage.Image = CType(resources.GetObject("tlbBtnDeletePage.Image"), System.Drawing.Image)
        Me.tlbBtnDeletePage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeletePage.Name = "tlbBtnDeletePage"
        Me.tlbBtnDeletePage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeletePage.Text = "ページ削除"
        Me.tlbBtnDeletePage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeletePage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeletePage.ToolTipText = "表示されているページを削除します"
        '
        'tlbSep4
        '
        Me.tlbSep4.Name = "tlbSep4"
        Me.tlbSep4.Size = New System.Drawing.Size(6, 50)
        '
        'tlbBtnViewTopPage
        '
        Me.tlbBtnViewTopPage.AutoSize = False
        Me.tlbBtnViewTopPage.Image = CType(resources.GetObject("tlbBtnViewTopPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewTopPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewTopPage.Name = "tlbBtnViewTopPage"
        Me.tlbBtnViewTopPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewTopPage.Text = "先頭ページ"
        Me.tlbBtnViewTopPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewTopPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewTopPage.ToolTipText = "先頭ページに移動します"
        '
        'tlbBtnViewPrevPage
        '
        Me.tlbBtnViewPrevPage.AutoSize = False
        Me.tlbBtnViewPrevPage.Image = CType(resources.GetObject("tlbBtnViewPrevPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewPrevPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewPrevPage.Name = "tlbBtnViewPrevPage"
        Me.tlbBtnViewPrevPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewPrevPage.Text = "前のページ"
        Me.tlbBtnViewPrevPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewPrevPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewPrevPage.ToolTipText = "前のページに移動します"
        '
        'tlbBtnViewNextPage
        '
        Me.tlbBtnViewNextPage.AutoSize = False
        Me.tlbBtnViewNextPage.Image = CType(resources.GetObject("tlbBtnViewNextPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewNextPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewNextPage.Name = "tlbBtnViewNextPage"
        Me.tlbBtnViewNextPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewNextPage.Text = "次のページ"
        Me.tlbBtnViewNextPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewNextPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewNextPage.ToolTipText = "次のページに移動します"
        '
        'tlbBtnViewLastPage
        '
        Me.tlbBtnViewLastPage.AutoSize = False
        Me.tlbBtnViewLastPage.Image = CType(resources.GetObject("tlbBtnViewLastPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewLastPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewLastPage.Name = "tlbBtnViewLastPage"
        Me.tlbBtnViewLastPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewLastPage.Text = "最終ページ"
        Me.tlbBtnViewLastPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewLastPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewLastPage.ToolTipText = "最終ページに移動します"
        '
        'mnuTeiseiTodokede_Garvitra
        '
        Me.mnuTeiseiTodokede_Garvitra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPEdit, Me.mnuView})
        Me.mnuTeiseiTodokede_Garvitra.Location = New System.Drawing.Point(0, 0)
        Me.mnuTeiseiTodokede_Garvitra.Name = "mnuTeiseiTodokede_Garvitra"
        Me.mnuTeiseiTodokede_Garvitra.Size = New System.Drawing.Size(827, 24)
        Me.mnuTeiseiTodokede_Garvitra.TabIndex = 7
        Me.mnuTeiseiTodokede_Garvitra.Text = "建設業許可申請書の表紙メニュー"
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
        'mnuPEdit
        '
        Me.mnuPEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPEditInsertPage, Me.mnuPEditAddPage, Me.mnuPEditDeletePage})
        Me.mnuPEdit.Name = "mnuPEdit"
        Me.mnuPEdit.Size = New System.Drawing.Size(90, 20)
        Me.mnuPEdit.Text = "ページ編集(&P)"
        '
        'mnuPEditInsertPage
        '
        Me.mnuPEditInsertPage.Name = "mnuPEditInsertPage"
        Me.mnuPEditInsertPage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditInsertPage.Text = "ページの挿入(&I)"
        '
        'mnuPEditAddPage
        '
        Me.mnuPEditAddPage.Name = "mnuPEditAddPage"
        Me.mnuPEditAddPage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditAddPage.Text = "ページの追加(&A)"
        '
        'mnuPEditDeletePage
        '
        Me.mnuPEditDeletePage.Name = "mnuPEditDeletePage"
        Me.mnuPEditDeletePage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditDeletePage.Text = "ページの削除(&D)"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewTopPage, Me.mnuViewPrevPage, Me.mnuViewNextPage, Me.mnuViewLastPage})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(61, 20)
        Me.mnuView.Text = "表示(&V)"
        '
        'mnuViewTopPage
        '
        Me.mnuViewTopPage.Name = "mnuViewTopPage"
        Me.mnuViewTopPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewTopPage.Text = "先頭ページ(&T)"
        '
        'mnuViewPrevPage
        '
        Me.mnuViewPrevPage.Name = "mnuViewPrevPage"
        Me.mnuViewPrevPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewPrevPage.Text = "前のページ(&P)"
        '
        'mnuViewNextPage
        '
        Me.mnuViewNextPage.Name = "mnuViewNextPage"
        Me.mnuViewNextPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewNextPage.Text = "次のページ(&N)"
        '
        'mnuViewLastPage
        '
        Me.mnuViewLastPage.Name = "mnuViewLastPage"
        Me.mnuViewLastPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewLastPage.Text = "最終ページ(&L)"
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.Label1)
        Me.pnlSheet.Controls.Add(Me.cboKubun)
        Me.pnlSheet.Controls.Add(Me.pnlDate)
        Me.pnlSheet.Controls.Add(Me.pnlSubmitCheck3)
        Me.pnlSheet.Controls.Add(Me.pnlSubmitCheck2)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(34, 14)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(553, 524)
        Me.pnlSheet.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(55, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(329, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "実務経験による主任技術者の届出書"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "届出区分"
        '
        'cboKubun
        '
        Me.cboKubun.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKubun.FormattingEnabled = True
        Me.cboKubun.Location = New System.Drawing.Point(95, 123)
        Me.cboKubun.Name = "cboKubun"
        Me.cboKubun.Size = New System.Drawing.Size(85, 24)
        Me.cboKubun.TabIndex = 2
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlDate.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlDate.Controls.Add(Me.lblSubmitDate)
        Me.pnlDate.Controls.Add(Me.txtSubmitDate)
        Me.pnlDate.Location = New System.Drawing.Point(268, 63)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(262, 80)
        Me.pnlDate.TabIndex = 1
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(51, 60)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 2
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(108, 33)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(154, 24)
        Me.cboPrtShinseiDate.TabIndex = 1
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(51, 7)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 0
        Me.lblSubmitDate.Text = "届出日"
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(108, 4)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(154, 23)
        Me.txtSubmitDate.TabIndex = 0
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlSubmitCheck3
        '
        Me.pnlSubmitCheck3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSubmitCheck3.Controls.Add(Me.cboName2)
        Me.pnlSubmitCheck3.Controls.Add(Me.txtBirthday2)
        Me.pnlSubmitCheck3.Controls.Add(Me.Label2)
        Me.pnlSubmitCheck3.Controls.Add(Me.Label3)
        Me.pnlSubmitCheck3.Controls.Add(Me.lblSubmitCheck3)
        Me.pnlSubmitCheck3.Location = New System.Drawing.Point(19, 395)
        Me.pnlSubmitCheck3.Name = "pnlSubmitCheck3"
        Me.pnlSubmitCheck3.Size = New System.Drawing.Size(510, 105)
        Me.pnlSubmitCheck3.TabIndex = 4
        '
        'cboName2
        '
        Me.cboName2.FormattingEnabled = True
        Me.cboName2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboName2.Location = New System.Drawing.Point(157, 40)
        Me.cboName2.Name = "cboName2"
        Me.cboName2.Size = New System.Drawing.Size(150, 24)
        Me.cboName2.TabIndex = 0
        '
        'txtBirthday2
        '
        Me.txtBirthday2.Location = New System.Drawing.Point(157, 69)
        Me.txtBirthday2.Name = "txtBirthday2"
        Me.txtBirthday2.Size = New System.Drawing.Size(150, 23)
        Me.txtBirthday2.TabIndex = 1
        Me.txtBirthday2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "生年月日"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "氏名"
        '
        'lblSubmitCheck3
        '
        Me.lblSubmitCheck3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSubmitCheck3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubmitCheck3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSubmitCheck3.Location = New System.Drawing.Point(0, 0)
        Me.lblSubmitCheck3.Name = "lblSubmitCheck3"
        Me.lblSubmitCheck3.Size = New System.Drawing.Size(508, 25)
        Me.lblSubmitCheck3.TabIndex = 1
        Me.lblSubmitCheck3.Text = "【変更前・削除】"
        Me.lblSubmitCheck3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSubmitCheck2
        '
        Me.pnlSubmitCheck2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSubmitCheck2.Controls.Add(Me.Label5)
        Me.pnlSubmitCheck2.Controls.Add(Me.Label4)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblInfo)
        Me.pnlSubmitCheck2.Controls.Add(Me.cboName1)
        Me.pnlSubmitCheck2.Controls.Add(Me.cboGyosyuCode)
        Me.pnlSubmitCheck2.Controls.Add(Me.cboShikakuCode)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtBirthday1)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualApfName)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualCorpName)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualCorp)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualAccount)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtFurigana)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblSubmitCheck2)
        Me.pnlSubmitCheck2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSubmitCheck2.Location = New System.Drawing.Point(20, 154)
        Me.pnlSubmitCheck2.Name = "pnlSubmitCheck2"
        Me.pnlSubmitCheck2.Size = New System.Drawing.Size(510, 235)
        Me.pnlSubmitCheck2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(344, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "業種コード"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(154, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "有資格区分コード"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(157, 155)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(321, 63)
        Me.lblInfo.TabIndex = 20
        Me.lblInfo.Text = "※有資格区分コード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   01…大学、高校等の指定科卒業者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   02…10年" & _
            "以上の実務経験者"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboName1
        '
        Me.cboName1.FormattingEnabled = True
        Me.cboName1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboName1.Location = New System.Drawing.Point(157, 38)
        Me.cboName1.Name = "cboName1"
        Me.cboName1.Size = New System.Drawing.Size(150, 24)
        Me.cboName1.TabIndex = 0
        '
        'cboGyosyuCode
        '
        Me.cboGyosyuCode.FormattingEnabled = True
        Me.cboGyosyuCode.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboGyosyuCode.Location = New System.Drawing.Point(415, 128)
        Me.cboGyosyuCode.Name = "cboGyosyuCode"
        Me.cboGyosyuCode.Size = New System.Drawing.Size(63, 24)
        Me.cboGyosyuCode.TabIndex = 4
        '
        'cboShikakuCode
        '
        Me.cboShikakuCode.FormattingEnabled = True
        Me.cboShikakuCode.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboShikakuCode.Location = New System.Drawing.Point(270, 127)
        Me.cboShikakuCode.Name = "cboShikakuCode"
        Me.cboShikakuCode.Size = New System.Drawing.Size(63, 24)
        Me.cboShikakuCode.TabIndex = 3
        '
        'txtBirthday1
        '
        Me.txtBirthday1.Location = New System.Drawing.Point(157, 99)
        Me.txtBirthday1.Name = "txtBirthday1"
        Me.txtBirthday1.Size = New System.Drawing.Size(150, 23)
        Me.txtBirthday1.TabIndex = 2
        Me.txtBirthday1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUsualApfName
        '
        Me.lblUsualApfName.AutoSize = True
        Me.lblUsualApfName.Location = New System.Drawing.Point(12, 131)
        Me.lblUsualApfName.Name = "lblUsualApfName"
        Me.lblUsualApfName.Size = New System.Drawing.Size(88, 16)
        Me.lblUsualApfName.TabIndex = 19
        Me.lblUsualApfName.Text = "有資格区分"
        '
        'lblUsualCorpName
        '
        Me.lblUsualCorpName.AutoSize = True
        Me.lblUsualCorpName.Location = New System.Drawing.Point(12, 102)
        Me.lblUsualCorpName.Name = "lblUsualCorpName"
        Me.lblUsualCorpName.Size = New System.Drawing.Size(72, 16)
        Me.lblUsualCorpName.TabIndex = 18
        Me.lblUsualCorpName.Text = "生年月日"
        '
        'lblUsualCorp
        '
        Me.lblUsualCorp.AutoSize = True
        Me.lblUsualCorp.Location = New System.Drawing.Point(12, 41)
        Me.lblUsualCorp.Name = "lblUsualCorp"
        Me.lblUsualCorp.Size = New System.Drawing.Size(40, 16)
        Me.lblUsualCorp.TabIndex = 2
        Me.lblUsualCorp.Text = "氏名"
        '
        'lblUsualAccount
        '
        Me.lblUsualAccount.AutoSize = True
        Me.lblUsualAccount.Location = New System.Drawing.Point(12, 71)
        Me.lblUsualAccount.Name = "lblUsualAccount"
        Me.lblUsualAccount.Size = New System.Drawing.Size(139, 16)
        Me.lblUsualAccount.TabIndex = 1
        Me.lblUsualAccount.Text = "フリガナ(先頭２文字)"
        '
        'txtFurigana
        '
        Me.txtFurigana.Location = New System.Drawing.Point(157, 68)
        Me.txtFurigana.MaxLength = 2
        Me.txtFurigana.Name = "txtFurigana"
        Me.txtFurigana.Size = New System.Drawing.Size(41, 23)
        Me.txtFurigana.TabIndex = 1
        '
        'lblSubmitCheck2
        '
        Me.lblSubmitCheck2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSubmitCheck2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubmitCheck2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSubmitCheck2.Location = New System.Drawing.Point(0, 0)
        Me.lblSubmitCheck2.Name = "lblSubmitCheck2"
        Me.lblSubmitCheck2.Size = New System.Drawing.Size(508, 25)
        Me.lblSubmitCheck2.TabIndex = 1
        Me.lblSubmitCheck2.Text = "【追加・変更後】"
        Me.lblSubmitCheck2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 63)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 0
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(66, 21)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(332, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(650, 4)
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
        Me.pnlBase.Size = New System.Drawing.Size(827, 559)
        Me.pnlBase.TabIndex = 9
        '
        'frmJitsumuSyunin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 633)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbTeiseiTodokede_Garvitra)
        Me.Controls.Add(Me.mnuTeiseiTodokede_Garvitra)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJitsumuSyunin"
        Me.Text = "実務経験による主任技術者の届出書（変更・追加・削除）"
        Me.tlbTeiseiTodokede_Garvitra.ResumeLayout(false)
        Me.tlbTeiseiTodokede_Garvitra.PerformLayout
        Me.mnuTeiseiTodokede_Garvitra.ResumeLayout(false)
        Me.mnuTeiseiTodokede_Garvitra.PerformLayout
        Me.pnlSheet.ResumeLayout(false)
        Me.pnlSheet.PerformLayout
        Me.pnlDate.ResumeLayout(false)
        Me.pnlDate.PerformLayout
        Me.pnlSubmitCheck3.ResumeLayout(false)
        Me.pnlSubmitCheck3.PerformLayout
        Me.pnlSubmitCheck2.ResumeLayout(false)
        Me.pnlSubmitCheck2.PerformLayout
        Me.pnlBase.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents tlbTeiseiTodokede_Garvitra As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnInsertPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeletePage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnViewTopPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewPrevPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewNextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnViewLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTeiseiTodokede_Garvitra As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditInsertPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditAddPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditDeletePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTopPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPrevPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewNextPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLastPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents pnlDate As System.Windows.Forms.Panel
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubmitDate As System.Windows.Forms.Label
    Friend WithEvents txtSubmitDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlSubmitCheck3 As System.Windows.Forms.Panel
    Friend WithEvents lblSubmitCheck3 As System.Windows.Forms.Label
    Friend WithEvents pnlSubmitCheck2 As System.Windows.Forms.Panel
    Friend WithEvents cboShikakuCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtBirthday1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUsualApfName As System.Windows.Forms.Label
    Friend WithEvents lblUsualCorpName As System.Windows.Forms.Label
    Friend WithEvents lblUsualCorp As System.Windows.Forms.Label
    Friend WithEvents lblUsualAccount As System.Windows.Forms.Label
    Friend WithEvents txtFurigana As System.Windows.Forms.TextBox
    Friend WithEvents lblSubmitCheck2 As System.Windows.Forms.Label
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboKubun As System.Windows.Forms.ComboBox
    Friend WithEvents txtBirthday2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboGyosyuCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboName2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboName1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
