Partial Class frmTeiseiTodokede_Garvitra
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTeiseiTodokede_Garvitra))
        Me.tlbTeiseiTodokede_Garvitra = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.tlbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnCut = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnCopy = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPaste = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDelete = New System.Windows.Forms.ToolStripButton
        Me.tlbSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton
        Me.tlbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnViewTopPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewPrevPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewNextPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewLastPage = New System.Windows.Forms.ToolStripButton
        Me.mnuTeiseiTodokede_Garvitra = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditInsertPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditAddPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditDeletePage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewTopPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewPrevPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewNextPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLastPage = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblShinsei = New System.Windows.Forms.Label
        Me.pnlDate = New System.Windows.Forms.Panel
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.pnlSubmitCheck3 = New System.Windows.Forms.Panel
        Me.chkSubmitCheck3 = New System.Windows.Forms.CheckBox
        Me.lblNaiyo = New System.Windows.Forms.Label
        Me.txtNaiyo = New System.Windows.Forms.TextBox
        Me.lblSubmitCheck3 = New System.Windows.Forms.Label
        Me.pnlSubmitCheck1 = New System.Windows.Forms.Panel
        Me.lblInfo = New System.Windows.Forms.Label
        Me.chkSubmitCheck1 = New System.Windows.Forms.CheckBox
        Me.lblReceptionDate = New System.Windows.Forms.Label
        Me.txtReceptionDate = New System.Windows.Forms.TextBox
        Me.lblSubmitCheck1 = New System.Windows.Forms.Label
        Me.pnlKikanKeisan = New System.Windows.Forms.Panel
        Me.dgvTeiseiJiko = New System.Windows.Forms.DataGridView
        Me.contTeiseiTodokede_Garvitra = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlSubmitCheck2 = New System.Windows.Forms.Panel
        Me.cboUsualPost = New System.Windows.Forms.ComboBox
        Me.chkSubmitCheck2 = New System.Windows.Forms.CheckBox
        Me.pnlPmt = New System.Windows.Forms.Panel
        Me.pnlPermit = New System.Windows.Forms.Panel
        Me.txtUsualPmtYear = New System.Windows.Forms.TextBox
        Me.lblHyphen = New System.Windows.Forms.Label
        Me.chkUsualPmtCheck1 = New System.Windows.Forms.CheckBox
        Me.chkUsualPmtCheck0 = New System.Windows.Forms.CheckBox
        Me.pnlPmtNum = New System.Windows.Forms.Panel
        Me.txtUsualPmtNo = New System.Windows.Forms.TextBox
        Me.lblPmtNo = New System.Windows.Forms.Label
        Me.lblRounds = New System.Windows.Forms.Label
        Me.txtUsualApfName = New System.Windows.Forms.TextBox
        Me.txtUsualCorpName = New System.Windows.Forms.TextBox
        Me.txtUsualAddr = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblUsualApfName = New System.Windows.Forms.Label
        Me.lblUsualCorpName = New System.Windows.Forms.Label
        Me.lblUsualAddr = New System.Windows.Forms.Label
        Me.lblUsualCorp = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUsualAccountEnd = New System.Windows.Forms.TextBox
        Me.lblUsualAccount = New System.Windows.Forms.Label
        Me.txtUsualAccountStart = New System.Windows.Forms.TextBox
        Me.lblSubmitCheck2 = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.tlbTeiseiTodokede_Garvitra.SuspendLayout()
        Me.mnuTeiseiTodokede_Garvitra.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlSubmitCheck3.SuspendLayout()
        Me.pnlSubmitCheck1.SuspendLayout()
        Me.pnlKikanKeisan.SuspendLayout()
        CType(Me.dgvTeiseiJiko, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contTeiseiTodokede_Garvitra.SuspendLayout()
        Me.pnlSubmitCheck2.SuspendLayout()
        Me.pnlPmt.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.pnlPmtNum.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbTeiseiTodokede_Garvitra
        '
        Me.tlbTeiseiTodokede_Garvitra.AutoSize = False
        Me.tlbTeiseiTodokede_Garvitra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep5, Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbTeiseiTodokede_Garvitra.Location = New System.Drawing.Point(0, 24)
        Me.tlbTeiseiTodokede_Garvitra.Name = "tlbTeiseiTodokede_Garvitra"
        Me.tlbTeiseiTodokede_Garvitra.Size = New System.Drawing.Size(726, 50)
        Me.tlbTeiseiTodokede_Garvitra.TabIndex = 6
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
        'tlbBtnCut
        '
        Me.tlbBtnCut.AutoSize = False
        Me.tlbBtnCut.Image = CType(resources.GetObject("tlbBtnCut.Image"), System.Drawing.Image)
        Me.tlbBtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCut.Name = "tlbBtnCut"
        Me.tlbBtnCut.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCut.Text = "切り取り"
        Me.tlbBtnCut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCut.ToolTipText = "選択範囲を切り取ります"
        '
        'tlbBtnCopy
        '
        Me.tlbBtnCopy.AutoSize = False
        Me.tlbBtnCopy.Image = CType(resources.GetObject("tlbBtnCopy.Image"), System.Drawing.Image)
        Me.tlbBtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCopy.Name = "tlbBtnCopy"
        Me.tlbBtnCopy.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCopy.Text = "コピー"
        Me.tlbBtnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCopy.ToolTipText = "選択範囲をコピーします"
        '
        'tlbBtnPaste
        '
        Me.tlbBtnPaste.AutoSize = False
        Me.tlbBtnPaste.Image = CType(resources.GetObject("tlbBtnPaste.Image"), System.Drawing.Image)
        Me.tlbBtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPaste.Name = "tlbBtnPaste"
        Me.tlbBtnPaste.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPaste.Text = "貼り付け"
        Me.tlbBtnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPaste.ToolTipText = "コピーした内容を貼り付けます"
        '
        'tlbBtnDelete
        '
        Me.tlbBtnDelete.AutoSize = False
        Me.tlbBtnDelete.Image = CType(resources.GetObject("tlbBtnDelete.Image"), System.Drawing.Image)
        Me.tlbBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDelete.Name = "tlbBtnDelete"
        Me.tlbBtnDelete.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDelete.Text = "削除"
        Me.tlbBtnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDelete.ToolTipText = "選択範囲を削除します"
        '
        'tlbSep5
        '
        Me.tlbSep5.Name = "tlbSep5"
        Me.tlbSep5.Size = New System.Drawing.Size(6, 50)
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
        Me.mnuTeiseiTodokede_Garvitra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPEdit, Me.mnuView})
        Me.mnuTeiseiTodokede_Garvitra.Location = New System.Drawing.Point(0, 0)
        Me.mnuTeiseiTodokede_Garvitra.Name = "mnuTeiseiTodokede_Garvitra"
        Me.mnuTeiseiTodokede_Garvitra.Size = New System.Drawing.Size(726, 24)
        Me.mnuTeiseiTodokede_Garvitra.TabIndex = 5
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
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(179, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(179, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(179, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(179, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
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
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSheet.Controls.Add(Me.lblShinsei)
        Me.pnlSheet.Controls.Add(Me.pnlDate)
        Me.pnlSheet.Controls.Add(Me.pnlSubmitCheck3)
        Me.pnlSheet.Controls.Add(Me.pnlSubmitCheck1)
        Me.pnlSheet.Controls.Add(Me.pnlSubmitCheck2)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(34, 14)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(655, 668)
        Me.pnlSheet.TabIndex = 1
        '
        'lblShinsei
        '
        Me.lblShinsei.AutoSize = True
        Me.lblShinsei.BackColor = System.Drawing.SystemColors.Control
        Me.lblShinsei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShinsei.Location = New System.Drawing.Point(17, 123)
        Me.lblShinsei.Name = "lblShinsei"
        Me.lblShinsei.Size = New System.Drawing.Size(399, 15)
        Me.lblShinsei.TabIndex = 9
        Me.lblShinsei.Text = "※該当の項目にチェックを入れ、具体的な内容を記入してください。"
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlDate.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlDate.Controls.Add(Me.lblSubmitDate)
        Me.pnlDate.Controls.Add(Me.txtSubmitDate)
        Me.pnlDate.Location = New System.Drawing.Point(367, 58)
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
        Me.pnlSubmitCheck3.Controls.Add(Me.chkSubmitCheck3)
        Me.pnlSubmitCheck3.Controls.Add(Me.lblNaiyo)
        Me.pnlSubmitCheck3.Controls.Add(Me.txtNaiyo)
        Me.pnlSubmitCheck3.Controls.Add(Me.lblSubmitCheck3)
        Me.pnlSubmitCheck3.Location = New System.Drawing.Point(20, 588)
        Me.pnlSubmitCheck3.Name = "pnlSubmitCheck3"
        Me.pnlSubmitCheck3.Size = New System.Drawing.Size(609, 73)
        Me.pnlSubmitCheck3.TabIndex = 8
        '
        'chkSubmitCheck3
        '
        Me.chkSubmitCheck3.AutoSize = True
        Me.chkSubmitCheck3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.chkSubmitCheck3.Location = New System.Drawing.Point(5, 6)
        Me.chkSubmitCheck3.Name = "chkSubmitCheck3"
        Me.chkSubmitCheck3.Size = New System.Drawing.Size(15, 14)
        Me.chkSubmitCheck3.TabIndex = 0
        Me.chkSubmitCheck3.UseVisualStyleBackColor = False
        '
        'lblNaiyo
        '
        Me.lblNaiyo.AutoSize = True
        Me.lblNaiyo.Location = New System.Drawing.Point(12, 40)
        Me.lblNaiyo.Name = "lblNaiyo"
        Me.lblNaiyo.Size = New System.Drawing.Size(40, 16)
        Me.lblNaiyo.TabIndex = 13
        Me.lblNaiyo.Text = "内容"
        '
        'txtNaiyo
        '
        Me.txtNaiyo.Location = New System.Drawing.Point(58, 37)
        Me.txtNaiyo.Name = "txtNaiyo"
        Me.txtNaiyo.Size = New System.Drawing.Size(526, 23)
        Me.txtNaiyo.TabIndex = 2
        '
        'lblSubmitCheck3
        '
        Me.lblSubmitCheck3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSubmitCheck3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubmitCheck3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSubmitCheck3.Location = New System.Drawing.Point(0, 0)
        Me.lblSubmitCheck3.Name = "lblSubmitCheck3"
        Me.lblSubmitCheck3.Size = New System.Drawing.Size(607, 25)
        Me.lblSubmitCheck3.TabIndex = 1
        Me.lblSubmitCheck3.Text = "　　その他"
        Me.lblSubmitCheck3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSubmitCheck1
        '
        Me.pnlSubmitCheck1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSubmitCheck1.Controls.Add(Me.lblInfo)
        Me.pnlSubmitCheck1.Controls.Add(Me.chkSubmitCheck1)
        Me.pnlSubmitCheck1.Controls.Add(Me.lblReceptionDate)
        Me.pnlSubmitCheck1.Controls.Add(Me.txtReceptionDate)
        Me.pnlSubmitCheck1.Controls.Add(Me.lblSubmitCheck1)
        Me.pnlSubmitCheck1.Controls.Add(Me.pnlKikanKeisan)
        Me.pnlSubmitCheck1.Location = New System.Drawing.Point(20, 141)
        Me.pnlSubmitCheck1.Name = "pnlSubmitCheck1"
        Me.pnlSubmitCheck1.Size = New System.Drawing.Size(609, 226)
        Me.pnlSubmitCheck1.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(301, 31)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(283, 55)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "※様式番号は自動的に「第○○○号」という" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   形式になります。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSubmitCheck1
        '
        Me.chkSubmitCheck1.AutoSize = True
        Me.chkSubmitCheck1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.chkSubmitCheck1.Location = New System.Drawing.Point(5, 6)
        Me.chkSubmitCheck1.Name = "chkSubmitCheck1"
        Me.chkSubmitCheck1.Size = New System.Drawing.Size(15, 14)
        Me.chkSubmitCheck1.TabIndex = 0
        Me.chkSubmitCheck1.UseVisualStyleBackColor = False
        '
        'lblReceptionDate
        '
        Me.lblReceptionDate.AutoSize = True
        Me.lblReceptionDate.Location = New System.Drawing.Point(12, 50)
        Me.lblReceptionDate.Name = "lblReceptionDate"
        Me.lblReceptionDate.Size = New System.Drawing.Size(88, 16)
        Me.lblReceptionDate.TabIndex = 11
        Me.lblReceptionDate.Text = "書類受付日"
        '
        'txtReceptionDate
        '
        Me.txtReceptionDate.Location = New System.Drawing.Point(106, 47)
        Me.txtReceptionDate.Name = "txtReceptionDate"
        Me.txtReceptionDate.Size = New System.Drawing.Size(154, 23)
        Me.txtReceptionDate.TabIndex = 2
        Me.txtReceptionDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitCheck1
        '
        Me.lblSubmitCheck1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSubmitCheck1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubmitCheck1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSubmitCheck1.Location = New System.Drawing.Point(0, 0)
        Me.lblSubmitCheck1.Name = "lblSubmitCheck1"
        Me.lblSubmitCheck1.Size = New System.Drawing.Size(607, 25)
        Me.lblSubmitCheck1.TabIndex = 1
        Me.lblSubmitCheck1.Text = "　　建設業許可申請書等の記載事項の訂正"
        Me.lblSubmitCheck1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlKikanKeisan
        '
        Me.pnlKikanKeisan.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pnlKikanKeisan.Controls.Add(Me.dgvTeiseiJiko)
        Me.pnlKikanKeisan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlKikanKeisan.Location = New System.Drawing.Point(0, 89)
        Me.pnlKikanKeisan.Name = "pnlKikanKeisan"
        Me.pnlKikanKeisan.Size = New System.Drawing.Size(607, 135)
        Me.pnlKikanKeisan.TabIndex = 3
        '
        'dgvTeiseiJiko
        '
        Me.dgvTeiseiJiko.AllowUserToAddRows = False
        Me.dgvTeiseiJiko.AllowUserToDeleteRows = False
        Me.dgvTeiseiJiko.AllowUserToResizeColumns = False
        Me.dgvTeiseiJiko.AllowUserToResizeRows = False
        Me.dgvTeiseiJiko.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTeiseiJiko.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTeiseiJiko.ContextMenuStrip = Me.contTeiseiTodokede_Garvitra
        Me.dgvTeiseiJiko.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTeiseiJiko.GridColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvTeiseiJiko.Location = New System.Drawing.Point(0, 0)
        Me.dgvTeiseiJiko.Name = "dgvTeiseiJiko"
        Me.dgvTeiseiJiko.RowTemplate.Height = 21
        Me.dgvTeiseiJiko.Size = New System.Drawing.Size(607, 135)
        Me.dgvTeiseiJiko.TabIndex = 0
        '
        'contTeiseiTodokede_Garvitra
        '
        Me.contTeiseiTodokede_Garvitra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete})
        Me.contTeiseiTodokede_Garvitra.Name = "contMnuIchiran"
        Me.contTeiseiTodokede_Garvitra.Size = New System.Drawing.Size(134, 92)
        Me.contTeiseiTodokede_Garvitra.Text = "役員等一覧表コンテキストメニュー"
        '
        'contMnuCut
        '
        Me.contMnuCut.Name = "contMnuCut"
        Me.contMnuCut.Size = New System.Drawing.Size(133, 22)
        Me.contMnuCut.Text = "切り取り(&T)"
        '
        'contMnuCopy
        '
        Me.contMnuCopy.Name = "contMnuCopy"
        Me.contMnuCopy.Size = New System.Drawing.Size(133, 22)
        Me.contMnuCopy.Text = "コピー(&C)"
        '
        'contMnuPaste
        '
        Me.contMnuPaste.Name = "contMnuPaste"
        Me.contMnuPaste.Size = New System.Drawing.Size(133, 22)
        Me.contMnuPaste.Text = "貼り付け(&P)"
        '
        'contMnuDelete
        '
        Me.contMnuDelete.Name = "contMnuDelete"
        Me.contMnuDelete.Size = New System.Drawing.Size(133, 22)
        Me.contMnuDelete.Text = "削除(&D)"
        '
        'pnlSubmitCheck2
        '
        Me.pnlSubmitCheck2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSubmitCheck2.Controls.Add(Me.cboUsualPost)
        Me.pnlSubmitCheck2.Controls.Add(Me.chkSubmitCheck2)
        Me.pnlSubmitCheck2.Controls.Add(Me.pnlPmt)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtUsualApfName)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtUsualCorpName)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtUsualAddr)
        Me.pnlSubmitCheck2.Controls.Add(Me.Label9)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualApfName)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualCorpName)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualAddr)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualCorp)
        Me.pnlSubmitCheck2.Controls.Add(Me.Label4)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtUsualAccountEnd)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblUsualAccount)
        Me.pnlSubmitCheck2.Controls.Add(Me.txtUsualAccountStart)
        Me.pnlSubmitCheck2.Controls.Add(Me.lblSubmitCheck2)
        Me.pnlSubmitCheck2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSubmitCheck2.Location = New System.Drawing.Point(20, 373)
        Me.pnlSubmitCheck2.Name = "pnlSubmitCheck2"
        Me.pnlSubmitCheck2.Size = New System.Drawing.Size(609, 209)
        Me.pnlSubmitCheck2.TabIndex = 3
        '
        'cboUsualPost
        '
        Me.cboUsualPost.FormattingEnabled = True
        Me.cboUsualPost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboUsualPost.Location = New System.Drawing.Point(273, 128)
        Me.cboUsualPost.Name = "cboUsualPost"
        Me.cboUsualPost.Size = New System.Drawing.Size(135, 24)
        Me.cboUsualPost.TabIndex = 8
        '
        'chkSubmitCheck2
        '
        Me.chkSubmitCheck2.AutoSize = True
        Me.chkSubmitCheck2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.chkSubmitCheck2.Location = New System.Drawing.Point(5, 6)
        Me.chkSubmitCheck2.Name = "chkSubmitCheck2"
        Me.chkSubmitCheck2.Size = New System.Drawing.Size(15, 14)
        Me.chkSubmitCheck2.TabIndex = 0
        Me.chkSubmitCheck2.UseVisualStyleBackColor = False
        '
        'pnlPmt
        '
        Me.pnlPmt.Controls.Add(Me.pnlPermit)
        Me.pnlPmt.Controls.Add(Me.pnlPmtNum)
        Me.pnlPmt.Controls.Add(Me.lblRounds)
        Me.pnlPmt.Location = New System.Drawing.Point(273, 157)
        Me.pnlPmt.Name = "pnlPmt"
        Me.pnlPmt.Size = New System.Drawing.Size(303, 44)
        Me.pnlPmt.TabIndex = 25
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtUsualPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkUsualPmtCheck1)
        Me.pnlPermit.Controls.Add(Me.chkUsualPmtCheck0)
        Me.pnlPermit.Location = New System.Drawing.Point(15, 0)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(120, 45)
        Me.pnlPermit.TabIndex = 0
        '
        'txtUsualPmtYear
        '
        Me.txtUsualPmtYear.Location = New System.Drawing.Point(88, 12)
        Me.txtUsualPmtYear.MaxLength = 2
        Me.txtUsualPmtYear.Name = "txtUsualPmtYear"
        Me.txtUsualPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtUsualPmtYear.TabIndex = 3
        Me.txtUsualPmtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHyphen
        '
        Me.lblHyphen.AutoSize = True
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(51, 12)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 2
        Me.lblHyphen.Text = "－"
        '
        'chkUsualPmtCheck1
        '
        Me.chkUsualPmtCheck1.AutoSize = True
        Me.chkUsualPmtCheck1.Location = New System.Drawing.Point(13, 22)
        Me.chkUsualPmtCheck1.Name = "chkUsualPmtCheck1"
        Me.chkUsualPmtCheck1.Size = New System.Drawing.Size(43, 20)
        Me.chkUsualPmtCheck1.TabIndex = 1
        Me.chkUsualPmtCheck1.Text = "特"
        Me.chkUsualPmtCheck1.UseVisualStyleBackColor = True
        '
        'chkUsualPmtCheck0
        '
        Me.chkUsualPmtCheck0.AutoSize = True
        Me.chkUsualPmtCheck0.Location = New System.Drawing.Point(13, 4)
        Me.chkUsualPmtCheck0.Name = "chkUsualPmtCheck0"
        Me.chkUsualPmtCheck0.Size = New System.Drawing.Size(43, 20)
        Me.chkUsualPmtCheck0.TabIndex = 0
        Me.chkUsualPmtCheck0.Text = "般"
        Me.chkUsualPmtCheck0.UseVisualStyleBackColor = True
        '
        'pnlPmtNum
        '
        Me.pnlPmtNum.Controls.Add(Me.txtUsualPmtNo)
        Me.pnlPmtNum.Controls.Add(Me.lblPmtNo)
        Me.pnlPmtNum.Location = New System.Drawing.Point(158, 0)
        Me.pnlPmtNum.Name = "pnlPmtNum"
        Me.pnlPmtNum.Size = New System.Drawing.Size(130, 45)
        Me.pnlPmtNum.TabIndex = 1
        '
        'txtUsualPmtNo
        '
        Me.txtUsualPmtNo.Location = New System.Drawing.Point(25, 11)
        Me.txtUsualPmtNo.MaxLength = 6
        Me.txtUsualPmtNo.Name = "txtUsualPmtNo"
        Me.txtUsualPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtUsualPmtNo.TabIndex = 1
        Me.txtUsualPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(3, 15)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 0
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'lblRounds
        '
        Me.lblRounds.AutoSize = True
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRounds.Location = New System.Drawing.Point(-6, 4)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(167, 37)
        Me.lblRounds.TabIndex = 0
        Me.lblRounds.Text = "(　　    　)"
        '
        'txtUsualApfName
        '
        Me.txtUsualApfName.Location = New System.Drawing.Point(414, 128)
        Me.txtUsualApfName.Name = "txtUsualApfName"
        Me.txtUsualApfName.Size = New System.Drawing.Size(170, 23)
        Me.txtUsualApfName.TabIndex = 9
        '
        'txtUsualCorpName
        '
        Me.txtUsualCorpName.Location = New System.Drawing.Point(273, 99)
        Me.txtUsualCorpName.Name = "txtUsualCorpName"
        Me.txtUsualCorpName.Size = New System.Drawing.Size(311, 23)
        Me.txtUsualCorpName.TabIndex = 7
        '
        'txtUsualAddr
        '
        Me.txtUsualAddr.Location = New System.Drawing.Point(273, 70)
        Me.txtUsualAddr.Name = "txtUsualAddr"
        Me.txtUsualAddr.Size = New System.Drawing.Size(311, 23)
        Me.txtUsualAddr.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(139, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "許可番号"
        '
        'lblUsualApfName
        '
        Me.lblUsualApfName.AutoSize = True
        Me.lblUsualApfName.Location = New System.Drawing.Point(139, 131)
        Me.lblUsualApfName.Name = "lblUsualApfName"
        Me.lblUsualApfName.Size = New System.Drawing.Size(128, 16)
        Me.lblUsualApfName.TabIndex = 19
        Me.lblUsualApfName.Text = "代表者役職・氏名"
        '
        'lblUsualCorpName
        '
        Me.lblUsualCorpName.AutoSize = True
        Me.lblUsualCorpName.Location = New System.Drawing.Point(139, 102)
        Me.lblUsualCorpName.Name = "lblUsualCorpName"
        Me.lblUsualCorpName.Size = New System.Drawing.Size(102, 16)
        Me.lblUsualCorpName.TabIndex = 18
        Me.lblUsualCorpName.Text = "商号又は名称"
        '
        'lblUsualAddr
        '
        Me.lblUsualAddr.AutoSize = True
        Me.lblUsualAddr.Location = New System.Drawing.Point(139, 73)
        Me.lblUsualAddr.Name = "lblUsualAddr"
        Me.lblUsualAddr.Size = New System.Drawing.Size(56, 16)
        Me.lblUsualAddr.TabIndex = 17
        Me.lblUsualAddr.Text = "所在地"
        '
        'lblUsualCorp
        '
        Me.lblUsualCorp.AutoSize = True
        Me.lblUsualCorp.Location = New System.Drawing.Point(12, 73)
        Me.lblUsualCorp.Name = "lblUsualCorp"
        Me.lblUsualCorp.Size = New System.Drawing.Size(101, 16)
        Me.lblUsualCorp.TabIndex = 2
        Me.lblUsualCorp.Text = "従前の会社等"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(355, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "～"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtUsualAccountEnd
        '
        Me.txtUsualAccountEnd.Location = New System.Drawing.Point(394, 38)
        Me.txtUsualAccountEnd.Name = "txtUsualAccountEnd"
        Me.txtUsualAccountEnd.Size = New System.Drawing.Size(190, 23)
        Me.txtUsualAccountEnd.TabIndex = 4
        Me.txtUsualAccountEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUsualAccount
        '
        Me.lblUsualAccount.AutoSize = True
        Me.lblUsualAccount.Location = New System.Drawing.Point(12, 41)
        Me.lblUsualAccount.Name = "lblUsualAccount"
        Me.lblUsualAccount.Size = New System.Drawing.Size(72, 16)
        Me.lblUsualAccount.TabIndex = 1
        Me.lblUsualAccount.Text = "事業年度"
        '
        'txtUsualAccountStart
        '
        Me.txtUsualAccountStart.Location = New System.Drawing.Point(142, 38)
        Me.txtUsualAccountStart.Name = "txtUsualAccountStart"
        Me.txtUsualAccountStart.Size = New System.Drawing.Size(194, 23)
        Me.txtUsualAccountStart.TabIndex = 3
        Me.txtUsualAccountStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitCheck2
        '
        Me.lblSubmitCheck2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSubmitCheck2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubmitCheck2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSubmitCheck2.Location = New System.Drawing.Point(0, 0)
        Me.lblSubmitCheck2.Name = "lblSubmitCheck2"
        Me.lblSubmitCheck2.Size = New System.Drawing.Size(607, 25)
        Me.lblSubmitCheck2.TabIndex = 1
        Me.lblSubmitCheck2.Text = "　　組織変更等に伴う従前の会社等の決算の届出"
        Me.lblSubmitCheck2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 58)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 0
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
        Me.lblTitle.Location = New System.Drawing.Point(207, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(271, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業に係る訂正等の届出書"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(212, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(271, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(726, 694)
        Me.pnlBase.TabIndex = 7
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(704, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmTeiseiTodokede_Garvitra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 768)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbTeiseiTodokede_Garvitra)
        Me.Controls.Add(Me.mnuTeiseiTodokede_Garvitra)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTeiseiTodokede_Garvitra"
        Me.Text = "建設業に係る訂正等の届出書"
        Me.tlbTeiseiTodokede_Garvitra.ResumeLayout(False)
        Me.tlbTeiseiTodokede_Garvitra.PerformLayout()
        Me.mnuTeiseiTodokede_Garvitra.ResumeLayout(False)
        Me.mnuTeiseiTodokede_Garvitra.PerformLayout()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        Me.pnlSubmitCheck3.ResumeLayout(False)
        Me.pnlSubmitCheck3.PerformLayout()
        Me.pnlSubmitCheck1.ResumeLayout(False)
        Me.pnlSubmitCheck1.PerformLayout()
        Me.pnlKikanKeisan.ResumeLayout(False)
        CType(Me.dgvTeiseiJiko, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contTeiseiTodokede_Garvitra.ResumeLayout(False)
        Me.pnlSubmitCheck2.ResumeLayout(False)
        Me.pnlSubmitCheck2.PerformLayout()
        Me.pnlPmt.ResumeLayout(False)
        Me.pnlPmt.PerformLayout()
        Me.pnlPermit.ResumeLayout(False)
        Me.pnlPermit.PerformLayout()
        Me.pnlPmtNum.ResumeLayout(False)
        Me.pnlPmtNum.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
