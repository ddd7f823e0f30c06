Partial Class frmSenninRyakureki
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSenninRyakureki))
        Me.mnuSenninRyakureki = New System.Windows.Forms.MenuStrip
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
        Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditInsertPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditAddPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPEditDeletePage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewTopPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewPrevPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewNextPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLastPage = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbSenninRyakureki1 = New System.Windows.Forms.ToolStrip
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
        Me.tlbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnViewTopPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewPrevPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewNextPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnViewLastPage = New System.Windows.Forms.ToolStripButton
        Me.tlbSenninRyakureki2 = New System.Windows.Forms.ToolStrip
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.tlbSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton
        Me.contMnuSenninRyakureki = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblDateInfo = New System.Windows.Forms.Label
        Me.btnAddSennin = New System.Windows.Forms.Button
        Me.pnlShomei = New System.Windows.Forms.Panel
        Me.txtShomeisha = New System.Windows.Forms.TextBox
        Me.lblShomeisha = New System.Windows.Forms.Label
        Me.txtCheckDate = New System.Windows.Forms.TextBox
        Me.lblCheckDate = New System.Windows.Forms.Label
        Me.lblSoiNashi = New System.Windows.Forms.Label
        Me.dgvShobatsuData = New System.Windows.Forms.DataGridView
        Me.lblShobatsu = New System.Windows.Forms.Label
        Me.dgvShokurekiData = New System.Windows.Forms.DataGridView
        Me.lblShokureki = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cboPost = New System.Windows.Forms.ComboBox
        Me.lblPost = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtBirthday = New System.Windows.Forms.TextBox
        Me.lblBirthday = New System.Windows.Forms.Label
        Me.cboName = New System.Windows.Forms.ComboBox
        Me.lblName = New System.Windows.Forms.Label
        Me.btnPrevCopy = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuSenninRyakureki.SuspendLayout()
        Me.tlbSenninRyakureki1.SuspendLayout()
        Me.tlbSenninRyakureki2.SuspendLayout()
        Me.contMnuSenninRyakureki.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlShomei.SuspendLayout()
        CType(Me.dgvShobatsuData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvShokurekiData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuSenninRyakureki
        '
        Me.mnuSenninRyakureki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPEdit, Me.mnuView})
        Me.mnuSenninRyakureki.Location = New System.Drawing.Point(0, 0)
        Me.mnuSenninRyakureki.Name = "mnuSenninRyakureki"
        Me.mnuSenninRyakureki.Size = New System.Drawing.Size(932, 24)
        Me.mnuSenninRyakureki.TabIndex = 0
        Me.mnuSenninRyakureki.Text = "専任技術者の略歴書メニュー"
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditInsertRow, Me.mnuEditDeleteRow, Me.mnuSep4, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(198, 6)
        '
        'mnuEditInsertRow
        '
        Me.mnuEditInsertRow.Name = "mnuEditInsertRow"
        Me.mnuEditInsertRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditInsertRow.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditInsertRow.Text = "行の挿入(&I)"
        '
        'mnuEditDeleteRow
        '
        Me.mnuEditDeleteRow.Name = "mnuEditDeleteRow"
        Me.mnuEditDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuEditDeleteRow.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditDeleteRow.Text = "行の削除(&R)"
        '
        'mnuSep4
        '
        Me.mnuSep4.Name = "mnuSep4"
        Me.mnuSep4.Size = New System.Drawing.Size(198, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(201, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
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
        'tlbSenninRyakureki1
        '
        Me.tlbSenninRyakureki1.AutoSize = False
        Me.tlbSenninRyakureki1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbSenninRyakureki1.Location = New System.Drawing.Point(0, 24)
        Me.tlbSenninRyakureki1.Name = "tlbSenninRyakureki1"
        Me.tlbSenninRyakureki1.Size = New System.Drawing.Size(932, 50)
        Me.tlbSenninRyakureki1.TabIndex = 1
        Me.tlbSenninRyakureki1.Text = "専任技術者の略歴書ツールバー1"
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
        'tlbSenninRyakureki2
        '
        Me.tlbSenninRyakureki2.AutoSize = False
        Me.tlbSenninRyakureki2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnInsertRow, Me.tlbBtnDeleteRow, Me.tlbSep5, Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage})
        Me.tlbSenninRyakureki2.Location = New System.Drawing.Point(0, 74)
        Me.tlbSenninRyakureki2.Name = "tlbSenninRyakureki2"
        Me.tlbSenninRyakureki2.Size = New System.Drawing.Size(932, 50)
        Me.tlbSenninRyakureki2.TabIndex = 2
        Me.tlbSenninRyakureki2.Text = "専任技術者の略歴書ツールバー2"
        '
        'tlbBtnInsertRow
        '
        Me.tlbBtnInsertRow.AutoSize = False
        Me.tlbBtnInsertRow.Image = CType(resources.GetObject("tlbBtnInsertRow.Image"), System.Drawing.Image)
        Me.tlbBtnInsertRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnInsertRow.Name = "tlbBtnInsertRow"
        Me.tlbBtnInsertRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnInsertRow.Text = "行挿入"
        Me.tlbBtnInsertRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnInsertRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnInsertRow.ToolTipText = "行を挿入します"
        '
        'tlbBtnDeleteRow
        '
        Me.tlbBtnDeleteRow.AutoSize = False
        Me.tlbBtnDeleteRow.Image = CType(resources.GetObject("tlbBtnDeleteRow.Image"), System.Drawing.Image)
        Me.tlbBtnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeleteRow.Name = "tlbBtnDeleteRow"
        Me.tlbBtnDeleteRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeleteRow.Text = "行削除"
        Me.tlbBtnDeleteRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeleteRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeleteRow.ToolTipText = "行を削除します"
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
        'contMnuSenninRyakureki
        '
        Me.contMnuSenninRyakureki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuDeleteRow})
        Me.contMnuSenninRyakureki.Name = "contMnuIchiran"
        Me.contMnuSenninRyakureki.Size = New System.Drawing.Size(139, 142)
        Me.contMnuSenninRyakureki.Text = "専任技術者の略歴書コンテキストメニュー"
        '
        'contMnuCut
        '
        Me.contMnuCut.Name = "contMnuCut"
        Me.contMnuCut.Size = New System.Drawing.Size(138, 22)
        Me.contMnuCut.Text = "切り取り(&T)"
        '
        'contMnuCopy
        '
        Me.contMnuCopy.Name = "contMnuCopy"
        Me.contMnuCopy.Size = New System.Drawing.Size(138, 22)
        Me.contMnuCopy.Text = "コピー(&C)"
        '
        'contMnuPaste
        '
        Me.contMnuPaste.Name = "contMnuPaste"
        Me.contMnuPaste.Size = New System.Drawing.Size(138, 22)
        Me.contMnuPaste.Text = "貼り付け(&P)"
        '
        'contMnuDelete
        '
        Me.contMnuDelete.Name = "contMnuDelete"
        Me.contMnuDelete.Size = New System.Drawing.Size(138, 22)
        Me.contMnuDelete.Text = "削除(&D)"
        '
        'contMnuSep1
        '
        Me.contMnuSep1.Name = "contMnuSep1"
        Me.contMnuSep1.Size = New System.Drawing.Size(135, 6)
        '
        'contMnuInsertRow
        '
        Me.contMnuInsertRow.Name = "contMnuInsertRow"
        Me.contMnuInsertRow.Size = New System.Drawing.Size(138, 22)
        Me.contMnuInsertRow.Text = "行の挿入(&I)"
        '
        'contMnuDeleteRow
        '
        Me.contMnuDeleteRow.Name = "contMnuDeleteRow"
        Me.contMnuDeleteRow.Size = New System.Drawing.Size(138, 22)
        Me.contMnuDeleteRow.Text = "行の削除(&R)"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 124)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(932, 797)
        Me.pnlBase.TabIndex = 3
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.ContextMenuStrip = Me.contMnuSenninRyakureki
        Me.pnlSheet.Controls.Add(Me.lblDateInfo)
        Me.pnlSheet.Controls.Add(Me.btnAddSennin)
        Me.pnlSheet.Controls.Add(Me.pnlShomei)
        Me.pnlSheet.Controls.Add(Me.dgvShobatsuData)
        Me.pnlSheet.Controls.Add(Me.lblShobatsu)
        Me.pnlSheet.Controls.Add(Me.dgvShokurekiData)
        Me.pnlSheet.Controls.Add(Me.lblShokureki)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.cboPost)
        Me.pnlSheet.Controls.Add(Me.lblPost)
        Me.pnlSheet.Controls.Add(Me.txtAddress)
        Me.pnlSheet.Controls.Add(Me.lblAddress)
        Me.pnlSheet.Controls.Add(Me.txtBirthday)
        Me.pnlSheet.Controls.Add(Me.lblBirthday)
        Me.pnlSheet.Controls.Add(Me.cboName)
        Me.pnlSheet.Controls.Add(Me.lblName)
        Me.pnlSheet.Controls.Add(Me.btnPrevCopy)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(850, 755)
        Me.pnlSheet.TabIndex = 0
        '
        'lblDateInfo
        '
        Me.lblDateInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDateInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDateInfo.Location = New System.Drawing.Point(586, 72)
        Me.lblDateInfo.Name = "lblDateInfo"
        Me.lblDateInfo.Size = New System.Drawing.Size(239, 83)
        Me.lblDateInfo.TabIndex = 34
        Me.lblDateInfo.Text = "※日付の入力欄に「310101」と入力す" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   ると「H31/01/01」に自動変換され" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   ます。また、日付の入力欄でダブルク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   リックすると、日付の入力画面が表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   されます。"
        Me.lblDateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddSennin
        '
        Me.btnAddSennin.Location = New System.Drawing.Point(345, 148)
        Me.btnAddSennin.Name = "btnAddSennin"
        Me.btnAddSennin.Size = New System.Drawing.Size(190, 30)
        Me.btnAddSennin.TabIndex = 11
        Me.btnAddSennin.Text = "専任技術者の選択（&S）"
        Me.btnAddSennin.UseVisualStyleBackColor = True
        '
        'pnlShomei
        '
        Me.pnlShomei.Controls.Add(Me.txtShomeisha)
        Me.pnlShomei.Controls.Add(Me.lblShomeisha)
        Me.pnlShomei.Controls.Add(Me.txtCheckDate)
        Me.pnlShomei.Controls.Add(Me.lblCheckDate)
        Me.pnlShomei.Controls.Add(Me.lblSoiNashi)
        Me.pnlShomei.Location = New System.Drawing.Point(20, 660)
        Me.pnlShomei.Name = "pnlShomei"
        Me.pnlShomei.Size = New System.Drawing.Size(805, 70)
        Me.pnlShomei.TabIndex = 17
        '
        'txtShomeisha
        '
        Me.txtShomeisha.Location = New System.Drawing.Point(321, 37)
        Me.txtShomeisha.Name = "txtShomeisha"
        Me.txtShomeisha.Size = New System.Drawing.Size(200, 23)
        Me.txtShomeisha.TabIndex = 4
        '
        'lblShomeisha
        '
        Me.lblShomeisha.AutoSize = True
        Me.lblShomeisha.Location = New System.Drawing.Point(275, 40)
        Me.lblShomeisha.Name = "lblShomeisha"
        Me.lblShomeisha.Size = New System.Drawing.Size(40, 16)
        Me.lblShomeisha.TabIndex = 3
        Me.lblShomeisha.Text = "氏名"
        '
        'txtCheckDate
        '
        Me.txtCheckDate.Location = New System.Drawing.Point(73, 37)
        Me.txtCheckDate.Name = "txtCheckDate"
        Me.txtCheckDate.Size = New System.Drawing.Size(145, 23)
        Me.txtCheckDate.TabIndex = 2
        Me.txtCheckDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCheckDate
        '
        Me.lblCheckDate.AutoSize = True
        Me.lblCheckDate.Location = New System.Drawing.Point(27, 40)
        Me.lblCheckDate.Name = "lblCheckDate"
        Me.lblCheckDate.Size = New System.Drawing.Size(40, 16)
        Me.lblCheckDate.TabIndex = 1
        Me.lblCheckDate.Text = "日付"
        '
        'lblSoiNashi
        '
        Me.lblSoiNashi.AutoSize = True
        Me.lblSoiNashi.Location = New System.Drawing.Point(27, 10)
        Me.lblSoiNashi.Name = "lblSoiNashi"
        Me.lblSoiNashi.Size = New System.Drawing.Size(191, 16)
        Me.lblSoiNashi.TabIndex = 0
        Me.lblSoiNashi.Text = "上記のとおり相違ありません。"
        '
        'dgvShobatsuData
        '
        Me.dgvShobatsuData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShobatsuData.Location = New System.Drawing.Point(50, 500)
        Me.dgvShobatsuData.Name = "dgvShobatsuData"
        Me.dgvShobatsuData.RowTemplate.Height = 21
        Me.dgvShobatsuData.Size = New System.Drawing.Size(775, 140)
        Me.dgvShobatsuData.TabIndex = 16
        '
        'lblShobatsu
        '
        Me.lblShobatsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblShobatsu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShobatsu.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobatsu.Location = New System.Drawing.Point(20, 500)
        Me.lblShobatsu.Name = "lblShobatsu"
        Me.lblShobatsu.Size = New System.Drawing.Size(25, 140)
        Me.lblShobatsu.TabIndex = 15
        Me.lblShobatsu.Text = "賞" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "罰" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblShobatsu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvShokurekiData
        '
        Me.dgvShokurekiData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShokurekiData.Location = New System.Drawing.Point(50, 195)
        Me.dgvShokurekiData.Name = "dgvShokurekiData"
        Me.dgvShokurekiData.RowTemplate.Height = 21
        Me.dgvShokurekiData.Size = New System.Drawing.Size(775, 300)
        Me.dgvShokurekiData.TabIndex = 14
        '
        'lblShokureki
        '
        Me.lblShokureki.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblShokureki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShokureki.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShokureki.Location = New System.Drawing.Point(20, 195)
        Me.lblShokureki.Name = "lblShokureki"
        Me.lblShokureki.Size = New System.Drawing.Size(25, 300)
        Me.lblShokureki.TabIndex = 13
        Me.lblShokureki.Text = "職" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "歴" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblShokureki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(586, 158)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(239, 20)
        Me.lblInfo.TabIndex = 12
        Me.lblInfo.Text = "※Shift+Enterで改行できます。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPost
        '
        Me.cboPost.FormattingEnabled = True
        Me.cboPost.Location = New System.Drawing.Point(101, 152)
        Me.cboPost.Name = "cboPost"
        Me.cboPost.Size = New System.Drawing.Size(200, 24)
        Me.cboPost.TabIndex = 10
        '
        'lblPost
        '
        Me.lblPost.AutoSize = True
        Me.lblPost.Location = New System.Drawing.Point(17, 155)
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(78, 16)
        Me.lblPost.TabIndex = 9
        Me.lblPost.Text = "職　　　 名"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(101, 112)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(470, 23)
        Me.txtAddress.TabIndex = 8
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(17, 115)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(78, 16)
        Me.lblAddress.TabIndex = 7
        Me.lblAddress.Text = "現　住　所"
        '
        'txtBirthday
        '
        Me.txtBirthday.Location = New System.Drawing.Point(426, 72)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(145, 23)
        Me.txtBirthday.TabIndex = 6
        Me.txtBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBirthday
        '
        Me.lblBirthday.AutoSize = True
        Me.lblBirthday.Location = New System.Drawing.Point(348, 75)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(72, 16)
        Me.lblBirthday.TabIndex = 5
        Me.lblBirthday.Text = "生年月日"
        '
        'cboName
        '
        Me.cboName.FormattingEnabled = True
        Me.cboName.Location = New System.Drawing.Point(101, 72)
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(200, 24)
        Me.cboName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(17, 75)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(78, 16)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "氏　　　 名"
        '
        'btnPrevCopy
        '
        Me.btnPrevCopy.Location = New System.Drawing.Point(20, 19)
        Me.btnPrevCopy.Name = "btnPrevCopy"
        Me.btnPrevCopy.Size = New System.Drawing.Size(200, 35)
        Me.btnPrevCopy.TabIndex = 2
        Me.btnPrevCopy.Text = "前ページのデータをコピー(&C)"
        Me.btnPrevCopy.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(325, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(196, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "専任技術者の略歴書"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(330, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(196, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(899, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmSenninRyakureki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(932, 921)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbSenninRyakureki2)
        Me.Controls.Add(Me.tlbSenninRyakureki1)
        Me.Controls.Add(Me.mnuSenninRyakureki)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuSenninRyakureki
        Me.Name = "frmSenninRyakureki"
        Me.Text = "専任技術者の略歴書"
        Me.mnuSenninRyakureki.ResumeLayout(False)
        Me.mnuSenninRyakureki.PerformLayout()
        Me.tlbSenninRyakureki1.ResumeLayout(False)
        Me.tlbSenninRyakureki1.PerformLayout()
        Me.tlbSenninRyakureki2.ResumeLayout(False)
        Me.tlbSenninRyakureki2.PerformLayout()
        Me.contMnuSenninRyakureki.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlShomei.ResumeLayout(False)
        Me.pnlShomei.PerformLayout()
        CType(Me.dgvShobatsuData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvShokurekiData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
