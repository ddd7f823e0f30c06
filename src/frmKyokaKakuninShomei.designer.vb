Partial Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaKakuninShomei))
        Me.mnuKyokaKakuninShomei = New System.Windows.Forms.MenuStrip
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
        Me.tlbKyokaKakuninShomei1 = New System.Windows.Forms.ToolStrip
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
        Me.tlbKyokaKakuninShomei2 = New System.Windows.Forms.ToolStrip
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.tlbSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton
        Me.contMnuKyokaKakuninShomei = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox
        Me.btnGyoshuSansho = New System.Windows.Forms.Button
        Me.grpGyoshuPrintSetting = New System.Windows.Forms.GroupBox
        Me.chkWithRound = New System.Windows.Forms.CheckBox
        Me.chkPrintRyakugo = New System.Windows.Forms.CheckBox
        Me.dgvKyokaGyoshuData = New System.Windows.Forms.DataGridView
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.pnlKyokaGyoshaData = New System.Windows.Forms.Panel
        Me.txtKyokaApfName = New System.Windows.Forms.TextBox
        Me.lblKyokaApfName = New System.Windows.Forms.Label
        Me.txtKyokaAddress = New System.Windows.Forms.TextBox
        Me.lblKyokaAddress = New System.Windows.Forms.Label
        Me.txtKyokaCorpName = New System.Windows.Forms.TextBox
        Me.lblKyokaCorpName = New System.Windows.Forms.Label
        Me.lblKyokaGyoshaData = New System.Windows.Forms.Label
        Me.txtNeedNum = New System.Windows.Forms.TextBox
        Me.lblNeedNum = New System.Windows.Forms.Label
        Me.cboKakuninShomei = New System.Windows.Forms.ComboBox
        Me.lblKakuninShomei = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.btnPrevCopy = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuKyokaKakuninShomei.SuspendLayout()
        Me.tlbKyokaKakuninShomei1.SuspendLayout()
        Me.tlbKyokaKakuninShomei2.SuspendLayout()
        Me.contMnuKyokaKakuninShomei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.grpGyoshuPrintSetting.SuspendLayout()
        CType(Me.dgvKyokaGyoshuData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKyokaGyoshaData.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKyokaKakuninShomei
        '
        Me.mnuKyokaKakuninShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPEdit, Me.mnuView})
        Me.mnuKyokaKakuninShomei.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaKakuninShomei.Name = "mnuKyokaKakuninShomei"
        Me.mnuKyokaKakuninShomei.Size = New System.Drawing.Size(1052, 24)
        Me.mnuKyokaKakuninShomei.TabIndex = 0
        Me.mnuKyokaKakuninShomei.Text = "建設業許可確認証明願メニュー"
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
        'tlbKyokaKakuninShomei1
        '
        Me.tlbKyokaKakuninShomei1.AutoSize = False
        Me.tlbKyokaKakuninShomei1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbKyokaKakuninShomei1.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaKakuninShomei1.Name = "tlbKyokaKakuninShomei1"
        Me.tlbKyokaKakuninShomei1.Size = New System.Drawing.Size(1052, 50)
        Me.tlbKyokaKakuninShomei1.TabIndex = 1
        Me.tlbKyokaKakuninShomei1.Text = "建設業許可確認証明願ツールバー1"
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
        'tlbKyokaKakuninShomei2
        '
        Me.tlbKyokaKakuninShomei2.AutoSize = False
        Me.tlbKyokaKakuninShomei2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnInsertRow, Me.tlbBtnDeleteRow, Me.tlbSep5, Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage})
        Me.tlbKyokaKakuninShomei2.Location = New System.Drawing.Point(0, 74)
        Me.tlbKyokaKakuninShomei2.Name = "tlbKyokaKakuninShomei2"
        Me.tlbKyokaKakuninShomei2.Size = New System.Drawing.Size(1052, 50)
        Me.tlbKyokaKakuninShomei2.TabIndex = 2
        Me.tlbKyokaKakuninShomei2.Text = "建設業許可確認証明願ツールバー2"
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
        'contMnuKyokaKakuninShomei
        '
        Me.contMnuKyokaKakuninShomei.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuDeleteRow})
        Me.contMnuKyokaKakuninShomei.Name = "contMnuIchiran"
        Me.contMnuKyokaKakuninShomei.Size = New System.Drawing.Size(139, 142)
        Me.contMnuKyokaKakuninShomei.Text = "建設業許可確認証明願コンテキストメニュー"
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
        Me.pnlBase.Size = New System.Drawing.Size(1052, 602)
        Me.pnlBase.TabIndex = 3
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.ContextMenuStrip = Me.contMnuKyokaKakuninShomei
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.btnGyoshuSansho)
        Me.pnlSheet.Controls.Add(Me.grpGyoshuPrintSetting)
        Me.pnlSheet.Controls.Add(Me.dgvKyokaGyoshuData)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.pnlKyokaGyoshaData)
        Me.pnlSheet.Controls.Add(Me.txtNeedNum)
        Me.pnlSheet.Controls.Add(Me.lblNeedNum)
        Me.pnlSheet.Controls.Add(Me.cboKakuninShomei)
        Me.pnlSheet.Controls.Add(Me.lblKakuninShomei)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnPrevCopy)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 25)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(935, 555)
        Me.pnlSheet.TabIndex = 0
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(708, 85)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 16
        Me.lblPrtShinseiDate.Text = "(出力例):"
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(765, 58)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 5
        '
        'btnGyoshuSansho
        '
        Me.btnGyoshuSansho.Location = New System.Drawing.Point(20, 271)
        Me.btnGyoshuSansho.Name = "btnGyoshuSansho"
        Me.btnGyoshuSansho.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnGyoshuSansho.Size = New System.Drawing.Size(180, 30)
        Me.btnGyoshuSansho.TabIndex = 11
        Me.btnGyoshuSansho.Text = "許可業種参照（&G）"
        Me.btnGyoshuSansho.UseVisualStyleBackColor = True
        '
        'grpGyoshuPrintSetting
        '
        Me.grpGyoshuPrintSetting.Controls.Add(Me.chkWithRound)
        Me.grpGyoshuPrintSetting.Controls.Add(Me.chkPrintRyakugo)
        Me.grpGyoshuPrintSetting.Location = New System.Drawing.Point(354, 476)
        Me.grpGyoshuPrintSetting.Name = "grpGyoshuPrintSetting"
        Me.grpGyoshuPrintSetting.Size = New System.Drawing.Size(230, 55)
        Me.grpGyoshuPrintSetting.TabIndex = 14
        Me.grpGyoshuPrintSetting.TabStop = False
        Me.grpGyoshuPrintSetting.Text = "許可業種の印刷設定"
        '
        'chkWithRound
        '
        Me.chkWithRound.AutoSize = True
        Me.chkWithRound.Location = New System.Drawing.Point(114, 25)
        Me.chkWithRound.Name = "chkWithRound"
        Me.chkWithRound.Size = New System.Drawing.Size(112, 20)
        Me.chkWithRound.TabIndex = 1
        Me.chkWithRound.Text = "括弧を付ける"
        Me.chkWithRound.UseVisualStyleBackColor = True
        '
        'chkPrintRyakugo
        '
        Me.chkPrintRyakugo.AutoSize = True
        Me.chkPrintRyakugo.Location = New System.Drawing.Point(10, 25)
        Me.chkPrintRyakugo.Name = "chkPrintRyakugo"
        Me.chkPrintRyakugo.Size = New System.Drawing.Size(98, 20)
        Me.chkPrintRyakugo.TabIndex = 0
        Me.chkPrintRyakugo.Text = "略号にする"
        Me.chkPrintRyakugo.UseVisualStyleBackColor = True
        '
        'dgvKyokaGyoshuData
        '
        Me.dgvKyokaGyoshuData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKyokaGyoshuData.Location = New System.Drawing.Point(20, 315)
        Me.dgvKyokaGyoshuData.Name = "dgvKyokaGyoshuData"
        Me.dgvKyokaGyoshuData.RowTemplate.Height = 21
        Me.dgvKyokaGyoshuData.Size = New System.Drawing.Size(890, 155)
        Me.dgvKyokaGyoshuData.TabIndex = 13
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(240, 243)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(580, 51)
        Me.lblInfo.TabIndex = 12
        Me.lblInfo.Text = "※申請する許可業種にチェックを付けてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※証明書が2枚以上必要な場合は、印刷時に証明" & _
            "用のシートを必要枚数だけ印刷してください。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 235)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(180, 30)
        Me.btnInputShinseisha.TabIndex = 10
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'pnlKyokaGyoshaData
        '
        Me.pnlKyokaGyoshaData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKyokaGyoshaData.Controls.Add(Me.txtKyokaApfName)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.lblKyokaApfName)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.txtKyokaAddress)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.lblKyokaAddress)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.txtKyokaCorpName)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.lblKyokaCorpName)
        Me.pnlKyokaGyoshaData.Controls.Add(Me.lblKyokaGyoshaData)
        Me.pnlKyokaGyoshaData.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlKyokaGyoshaData.Location = New System.Drawing.Point(20, 110)
        Me.pnlKyokaGyoshaData.Name = "pnlKyokaGyoshaData"
        Me.pnlKyokaGyoshaData.Size = New System.Drawing.Size(890, 110)
        Me.pnlKyokaGyoshaData.TabIndex = 9
        '
        'txtKyokaApfName
        '
        Me.txtKyokaApfName.Location = New System.Drawing.Point(128, 74)
        Me.txtKyokaApfName.Name = "txtKyokaApfName"
        Me.txtKyokaApfName.Size = New System.Drawing.Size(170, 23)
        Me.txtKyokaApfName.TabIndex = 6
        '
        'lblKyokaApfName
        '
        Me.lblKyokaApfName.AutoSize = True
        Me.lblKyokaApfName.Location = New System.Drawing.Point(27, 77)
        Me.lblKyokaApfName.Name = "lblKyokaApfName"
        Me.lblKyokaApfName.Size = New System.Drawing.Size(88, 16)
        Me.lblKyokaApfName.TabIndex = 5
        Me.lblKyokaApfName.Text = "代表者氏名"
        '
        'txtKyokaAddress
        '
        Me.txtKyokaAddress.Location = New System.Drawing.Point(563, 39)
        Me.txtKyokaAddress.Name = "txtKyokaAddress"
        Me.txtKyokaAddress.Size = New System.Drawing.Size(300, 23)
        Me.txtKyokaAddress.TabIndex = 4
        '
        'lblKyokaAddress
        '
        Me.lblKyokaAddress.AutoSize = True
        Me.lblKyokaAddress.Location = New System.Drawing.Point(412, 42)
        Me.lblKyokaAddress.Name = "lblKyokaAddress"
        Me.lblKyokaAddress.Size = New System.Drawing.Size(145, 16)
        Me.lblKyokaAddress.TabIndex = 3
        Me.lblKyokaAddress.Text = "主たる営業所所在地"
        '
        'txtKyokaCorpName
        '
        Me.txtKyokaCorpName.Location = New System.Drawing.Point(128, 39)
        Me.txtKyokaCorpName.Name = "txtKyokaCorpName"
        Me.txtKyokaCorpName.Size = New System.Drawing.Size(260, 23)
        Me.txtKyokaCorpName.TabIndex = 2
        '
        'lblKyokaCorpName
        '
        Me.lblKyokaCorpName.AutoSize = True
        Me.lblKyokaCorpName.Location = New System.Drawing.Point(20, 42)
        Me.lblKyokaCorpName.Name = "lblKyokaCorpName"
        Me.lblKyokaCorpName.Size = New System.Drawing.Size(102, 16)
        Me.lblKyokaCorpName.TabIndex = 1
        Me.lblKyokaCorpName.Text = "商号又は名称"
        '
        'lblKyokaGyoshaData
        '
        Me.lblKyokaGyoshaData.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblKyokaGyoshaData.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKyokaGyoshaData.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKyokaGyoshaData.Location = New System.Drawing.Point(0, 0)
        Me.lblKyokaGyoshaData.Name = "lblKyokaGyoshaData"
        Me.lblKyokaGyoshaData.Size = New System.Drawing.Size(888, 25)
        Me.lblKyokaGyoshaData.TabIndex = 0
        Me.lblKyokaGyoshaData.Text = "許可業者の会社情報"
        Me.lblKyokaGyoshaData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNeedNum
        '
        Me.txtNeedNum.Location = New System.Drawing.Point(315, 77)
        Me.txtNeedNum.MaxLength = 3
        Me.txtNeedNum.Name = "txtNeedNum"
        Me.txtNeedNum.Size = New System.Drawing.Size(50, 23)
        Me.txtNeedNum.TabIndex = 8
        Me.txtNeedNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNeedNum
        '
        Me.lblNeedNum.AutoSize = True
        Me.lblNeedNum.Location = New System.Drawing.Point(240, 80)
        Me.lblNeedNum.Name = "lblNeedNum"
        Me.lblNeedNum.Size = New System.Drawing.Size(154, 16)
        Me.lblNeedNum.TabIndex = 7
        Me.lblNeedNum.Text = "必要枚数　　　　　　枚"
        '
        'cboKakuninShomei
        '
        Me.cboKakuninShomei.FormattingEnabled = True
        Me.cboKakuninShomei.Location = New System.Drawing.Point(121, 77)
        Me.cboKakuninShomei.Name = "cboKakuninShomei"
        Me.cboKakuninShomei.Size = New System.Drawing.Size(80, 24)
        Me.cboKakuninShomei.TabIndex = 6
        '
        'lblKakuninShomei
        '
        Me.lblKakuninShomei.AutoSize = True
        Me.lblKakuninShomei.Location = New System.Drawing.Point(17, 80)
        Me.lblKakuninShomei.Name = "lblKakuninShomei"
        Me.lblKakuninShomei.Size = New System.Drawing.Size(98, 16)
        Me.lblKakuninShomei.TabIndex = 5
        Me.lblKakuninShomei.Text = "作成する書類"
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubmitDate.Location = New System.Drawing.Point(765, 29)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(703, 32)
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
        Me.lblTitle.Location = New System.Drawing.Point(354, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(221, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可確認証明願"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(359, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(221, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(1019, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKyokaKakuninShomei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1052, 726)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaKakuninShomei2)
        Me.Controls.Add(Me.tlbKyokaKakuninShomei1)
        Me.Controls.Add(Me.mnuKyokaKakuninShomei)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKyokaKakuninShomei
        Me.Name = "frmKyokaKakuninShomei"
        Me.Text = "建設業許可確認証明願"
        Me.mnuKyokaKakuninShomei.ResumeLayout(False)
        Me.mnuKyokaKakuninShomei.PerformLayout()
        Me.tlbKyokaKakuninShomei1.ResumeLayout(False)
        Me.tlbKyokaKakuninShomei1.PerformLayout()
        Me.tlbKyokaKakuninShomei2.ResumeLayout(False)
        Me.tlbKyokaKakuninShomei2.PerformLayout()
        Me.contMnuKyokaKakuninShomei.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.grpGyoshuPrintSetting.ResumeLayout(False)
        Me.grpGyoshuPrintSetting.PerformLayout()
        CType(Me.dgvKyokaGyoshuData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKyokaGyoshaData.ResumeLayout(False)
        Me.pnlKyokaGyoshaData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
