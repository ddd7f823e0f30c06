Partial Class frmJitsumuMoshitate
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJitsumuMoshitate))
        Me.mnuJitsumuMoshitate = New System.Windows.Forms.MenuStrip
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
        Me.tlbJitsumuMoshitate1 = New System.Windows.Forms.ToolStrip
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
        Me.tlbJitsumuMoshitate2 = New System.Windows.Forms.ToolStrip
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.tlbSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton
        Me.contMnuJitsumuMoshitate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.btnAddShokuin = New System.Windows.Forms.Button
        Me.dgvJitsumuKeikenData = New System.Windows.Forms.DataGridView
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.cboGyoshuCode1 = New System.Windows.Forms.ComboBox
        Me.lblGyoshuCode1 = New System.Windows.Forms.Label
        Me.cboGyoshuCode0 = New System.Windows.Forms.ComboBox
        Me.lblGyoshuCode0 = New System.Windows.Forms.Label
        Me.txtBirthday = New System.Windows.Forms.TextBox
        Me.lblBirthday = New System.Windows.Forms.Label
        Me.txtFurigana = New System.Windows.Forms.TextBox
        Me.lblFurigana = New System.Windows.Forms.Label
        Me.cboName = New System.Windows.Forms.ComboBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.btnPrevCopy = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox
        Me.mnuJitsumuMoshitate.SuspendLayout()
        Me.tlbJitsumuMoshitate1.SuspendLayout()
        Me.tlbJitsumuMoshitate2.SuspendLayout()
        Me.contMnuJitsumuMoshitate.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.dgvJitsumuKeikenData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuJitsumuMoshitate
        '
        Me.mnuJitsumuMoshitate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPEdit, Me.mnuView})
        Me.mnuJitsumuMoshitate.Location = New System.Drawing.Point(0, 0)
        Me.mnuJitsumuMoshitate.Name = "mnuJitsumuMoshitate"
        Me.mnuJitsumuMoshitate.Size = New System.Drawing.Size(1017, 24)
        Me.mnuJitsumuMoshitate.TabIndex = 0
        Me.mnuJitsumuMoshitate.Text = "技術職員実務経験申立書メニュー"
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
        'tlbJitsumuMoshitate1
        '
        Me.tlbJitsumuMoshitate1.AutoSize = False
        Me.tlbJitsumuMoshitate1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbJitsumuMoshitate1.Location = New System.Drawing.Point(0, 24)
        Me.tlbJitsumuMoshitate1.Name = "tlbJitsumuMoshitate1"
        Me.tlbJitsumuMoshitate1.Size = New System.Drawing.Size(1017, 50)
        Me.tlbJitsumuMoshitate1.TabIndex = 1
        Me.tlbJitsumuMoshitate1.Text = "技術職員実務経験申立書ツールバー1"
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
        'tlbJitsumuMoshitate2
        '
        Me.tlbJitsumuMoshitate2.AutoSize = False
        Me.tlbJitsumuMoshitate2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnInsertRow, Me.tlbBtnDeleteRow, Me.tlbSep5, Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage})
        Me.tlbJitsumuMoshitate2.Location = New System.Drawing.Point(0, 74)
        Me.tlbJitsumuMoshitate2.Name = "tlbJitsumuMoshitate2"
        Me.tlbJitsumuMoshitate2.Size = New System.Drawing.Size(1017, 50)
        Me.tlbJitsumuMoshitate2.TabIndex = 2
        Me.tlbJitsumuMoshitate2.Text = "技術職員実務経験申立書ツールバー2"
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
        'contMnuJitsumuMoshitate
        '
        Me.contMnuJitsumuMoshitate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuDeleteRow})
        Me.contMnuJitsumuMoshitate.Name = "contMnuIchiran"
        Me.contMnuJitsumuMoshitate.Size = New System.Drawing.Size(139, 142)
        Me.contMnuJitsumuMoshitate.Text = "技術職員実務経験申立書コンテキストメニュー"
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
        Me.pnlBase.Size = New System.Drawing.Size(1017, 757)
        Me.pnlBase.TabIndex = 3
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.ContextMenuStrip = Me.contMnuJitsumuMoshitate
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.btnAddShokuin)
        Me.pnlSheet.Controls.Add(Me.dgvJitsumuKeikenData)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.cboGyoshuCode1)
        Me.pnlSheet.Controls.Add(Me.lblGyoshuCode1)
        Me.pnlSheet.Controls.Add(Me.cboGyoshuCode0)
        Me.pnlSheet.Controls.Add(Me.lblGyoshuCode0)
        Me.pnlSheet.Controls.Add(Me.txtBirthday)
        Me.pnlSheet.Controls.Add(Me.lblBirthday)
        Me.pnlSheet.Controls.Add(Me.txtFurigana)
        Me.pnlSheet.Controls.Add(Me.lblFurigana)
        Me.pnlSheet.Controls.Add(Me.cboName)
        Me.pnlSheet.Controls.Add(Me.lblName)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnPrevCopy)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(945, 715)
        Me.pnlSheet.TabIndex = 0
        '
        'btnAddShokuin
        '
        Me.btnAddShokuin.Location = New System.Drawing.Point(450, 148)
        Me.btnAddShokuin.Name = "btnAddShokuin"
        Me.btnAddShokuin.Size = New System.Drawing.Size(160, 30)
        Me.btnAddShokuin.TabIndex = 12
        Me.btnAddShokuin.Text = "技術職員の選択（&G）"
        Me.btnAddShokuin.UseVisualStyleBackColor = True
        '
        'dgvJitsumuKeikenData
        '
        Me.dgvJitsumuKeikenData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJitsumuKeikenData.Location = New System.Drawing.Point(20, 195)
        Me.dgvJitsumuKeikenData.Name = "dgvJitsumuKeikenData"
        Me.dgvJitsumuKeikenData.RowTemplate.Height = 21
        Me.dgvJitsumuKeikenData.Size = New System.Drawing.Size(900, 490)
        Me.dgvJitsumuKeikenData.TabIndex = 12
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(645, 114)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(275, 64)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "※Shift+Enterで改行できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※小" & _
            "計行の「経験年数合計・年」の欄には" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 「計 " & _
            "10」のような入力も可能です。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(265, 148)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 11
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'cboGyoshuCode1
        '
        Me.cboGyoshuCode1.FormattingEnabled = True
        Me.cboGyoshuCode1.Location = New System.Drawing.Point(420, 112)
        Me.cboGyoshuCode1.Name = "cboGyoshuCode1"
        Me.cboGyoshuCode1.Size = New System.Drawing.Size(190, 24)
        Me.cboGyoshuCode1.TabIndex = 9
        '
        'lblGyoshuCode1
        '
        Me.lblGyoshuCode1.AutoSize = True
        Me.lblGyoshuCode1.Location = New System.Drawing.Point(330, 115)
        Me.lblGyoshuCode1.Name = "lblGyoshuCode1"
        Me.lblGyoshuCode1.Size = New System.Drawing.Size(84, 16)
        Me.lblGyoshuCode1.TabIndex = 7
        Me.lblGyoshuCode1.Text = "業種コード2"
        '
        'cboGyoshuCode0
        '
        Me.cboGyoshuCode0.FormattingEnabled = True
        Me.cboGyoshuCode0.Location = New System.Drawing.Point(420, 72)
        Me.cboGyoshuCode0.Name = "cboGyoshuCode0"
        Me.cboGyoshuCode0.Size = New System.Drawing.Size(190, 24)
        Me.cboGyoshuCode0.TabIndex = 7
        '
        'lblGyoshuCode0
        '
        Me.lblGyoshuCode0.AutoSize = True
        Me.lblGyoshuCode0.Location = New System.Drawing.Point(330, 75)
        Me.lblGyoshuCode0.Name = "lblGyoshuCode0"
        Me.lblGyoshuCode0.Size = New System.Drawing.Size(84, 16)
        Me.lblGyoshuCode0.TabIndex = 8
        Me.lblGyoshuCode0.Text = "業種コード1"
        '
        'txtBirthday
        '
        Me.txtBirthday.Location = New System.Drawing.Point(95, 152)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(145, 23)
        Me.txtBirthday.TabIndex = 10
        Me.txtBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBirthday
        '
        Me.lblBirthday.AutoSize = True
        Me.lblBirthday.Location = New System.Drawing.Point(17, 155)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(72, 16)
        Me.lblBirthday.TabIndex = 9
        Me.lblBirthday.Text = "生年月日"
        '
        'txtFurigana
        '
        Me.txtFurigana.Location = New System.Drawing.Point(95, 112)
        Me.txtFurigana.Name = "txtFurigana"
        Me.txtFurigana.Size = New System.Drawing.Size(200, 23)
        Me.txtFurigana.TabIndex = 8
        '
        'lblFurigana
        '
        Me.lblFurigana.AutoSize = True
        Me.lblFurigana.Location = New System.Drawing.Point(26, 115)
        Me.lblFurigana.Name = "lblFurigana"
        Me.lblFurigana.Size = New System.Drawing.Size(54, 16)
        Me.lblFurigana.TabIndex = 9
        Me.lblFurigana.Text = "フリガナ"
        '
        'cboName
        '
        Me.cboName.FormattingEnabled = True
        Me.cboName.Location = New System.Drawing.Point(95, 72)
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(200, 24)
        Me.cboName.TabIndex = 6
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(28, 75)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(51, 16)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "氏　名"
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubmitDate.Location = New System.Drawing.Point(775, 29)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(713, 32)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 3
        Me.lblSubmitDate.Text = "申請日"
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
        Me.lblTitle.Location = New System.Drawing.Point(352, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(242, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "技術職員実務経験申立書"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(357, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(242, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(984, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(718, 85)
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
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(775, 58)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 5
        '
        'frmJitsumuMoshitate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1017, 881)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbJitsumuMoshitate2)
        Me.Controls.Add(Me.tlbJitsumuMoshitate1)
        Me.Controls.Add(Me.mnuJitsumuMoshitate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuJitsumuMoshitate
        Me.Name = "frmJitsumuMoshitate"
        Me.Text = "技術職員実務経験申立書"
        Me.mnuJitsumuMoshitate.ResumeLayout(False)
        Me.mnuJitsumuMoshitate.PerformLayout()
        Me.tlbJitsumuMoshitate1.ResumeLayout(False)
        Me.tlbJitsumuMoshitate1.PerformLayout()
        Me.tlbJitsumuMoshitate2.ResumeLayout(False)
        Me.tlbJitsumuMoshitate2.PerformLayout()
        Me.contMnuJitsumuMoshitate.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.dgvJitsumuKeikenData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
