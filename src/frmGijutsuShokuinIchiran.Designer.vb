Partial Class frmGijutsuShokuinIchiran
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGijutsuShokuinIchiran))
        Me.mnuGijutsuShokuinIchiran = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbGijutsuShokuinIchiran = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnCut = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnCopy = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnPaste = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tlbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.contMnuGijutsuShokuinIchiran = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.txtShomeisha = New System.Windows.Forms.TextBox()
        Me.txtYakusyoku = New System.Windows.Forms.TextBox()
        Me.lblYakusyoku = New System.Windows.Forms.Label()
        Me.txtCorpName = New System.Windows.Forms.TextBox()
        Me.lblCorpName = New System.Windows.Forms.Label()
        Me.btnGetShokuin = New System.Windows.Forms.Button()
        Me.btnSortPageNo = New System.Windows.Forms.Button()
        Me.dgvGijutsuShokuinData = New System.Windows.Forms.DataGridView()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblShomeisha = New System.Windows.Forms.Label()
        Me.txtReviewDate = New System.Windows.Forms.TextBox()
        Me.lblReviewDate = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.lblDateInfo = New System.Windows.Forms.Label()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.lblShomeishaTitle = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.mnuGijutsuShokuinIchiran.SuspendLayout()
        Me.tlbGijutsuShokuinIchiran.SuspendLayout()
        Me.contMnuGijutsuShokuinIchiran.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.dgvGijutsuShokuinData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuGijutsuShokuinIchiran
        '
        Me.mnuGijutsuShokuinIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuGijutsuShokuinIchiran.Location = New System.Drawing.Point(0, 0)
        Me.mnuGijutsuShokuinIchiran.Name = "mnuGijutsuShokuinIchiran"
        Me.mnuGijutsuShokuinIchiran.Size = New System.Drawing.Size(1331, 24)
        Me.mnuGijutsuShokuinIchiran.TabIndex = 0
        Me.mnuGijutsuShokuinIchiran.Text = "建設業に係る訂正の届出書メニュー"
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditInsertRow, Me.mnuEditAddRow, Me.mnuEditDeleteRow, Me.mnuSep4, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(201, 6)
        '
        'mnuEditInsertRow
        '
        Me.mnuEditInsertRow.Name = "mnuEditInsertRow"
        Me.mnuEditInsertRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditInsertRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditInsertRow.Text = "行の挿入(&I)"
        '
        'mnuEditAddRow
        '
        Me.mnuEditAddRow.Name = "mnuEditAddRow"
        Me.mnuEditAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditAddRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditAddRow.Text = "行の追加(&W)"
        '
        'mnuEditDeleteRow
        '
        Me.mnuEditDeleteRow.Name = "mnuEditDeleteRow"
        Me.mnuEditDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuEditDeleteRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditDeleteRow.Text = "行の削除(&R)"
        '
        'mnuSep4
        '
        Me.mnuSep4.Name = "mnuSep4"
        Me.mnuSep4.Size = New System.Drawing.Size(201, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        '
        'tlbGijutsuShokuinIchiran
        '
        Me.tlbGijutsuShokuinIchiran.AutoSize = False
        Me.tlbGijutsuShokuinIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnInsertRow, Me.tlbBtnAddRow, Me.tlbBtnDeleteRow})
        Me.tlbGijutsuShokuinIchiran.Location = New System.Drawing.Point(0, 24)
        Me.tlbGijutsuShokuinIchiran.Name = "tlbGijutsuShokuinIchiran"
        Me.tlbGijutsuShokuinIchiran.Size = New System.Drawing.Size(1331, 50)
        Me.tlbGijutsuShokuinIchiran.TabIndex = 1
        Me.tlbGijutsuShokuinIchiran.Text = "建設業に係る訂正の届出書ツールバー"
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
        'tlbBtnAddRow
        '
        Me.tlbBtnAddRow.AutoSize = False
        Me.tlbBtnAddRow.Image = CType(resources.GetObject("tlbBtnAddRow.Image"), System.Drawing.Image)
        Me.tlbBtnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnAddRow.Name = "tlbBtnAddRow"
        Me.tlbBtnAddRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnAddRow.Text = "行追加"
        Me.tlbBtnAddRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnAddRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnAddRow.ToolTipText = "行を追加します"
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
        'contMnuGijutsuShokuinIchiran
        '
        Me.contMnuGijutsuShokuinIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuAddRow, Me.contMnuDeleteRow})
        Me.contMnuGijutsuShokuinIchiran.Name = "contMnuIchiran"
        Me.contMnuGijutsuShokuinIchiran.Size = New System.Drawing.Size(143, 164)
        Me.contMnuGijutsuShokuinIchiran.Text = "建設業に係る訂正の届出書コンテキストメニュー"
        '
        'contMnuCut
        '
        Me.contMnuCut.Name = "contMnuCut"
        Me.contMnuCut.Size = New System.Drawing.Size(142, 22)
        Me.contMnuCut.Text = "切り取り(&T)"
        '
        'contMnuCopy
        '
        Me.contMnuCopy.Name = "contMnuCopy"
        Me.contMnuCopy.Size = New System.Drawing.Size(142, 22)
        Me.contMnuCopy.Text = "コピー(&C)"
        '
        'contMnuPaste
        '
        Me.contMnuPaste.Name = "contMnuPaste"
        Me.contMnuPaste.Size = New System.Drawing.Size(142, 22)
        Me.contMnuPaste.Text = "貼り付け(&P)"
        '
        'contMnuDelete
        '
        Me.contMnuDelete.Name = "contMnuDelete"
        Me.contMnuDelete.Size = New System.Drawing.Size(142, 22)
        Me.contMnuDelete.Text = "削除(&D)"
        '
        'contMnuSep1
        '
        Me.contMnuSep1.Name = "contMnuSep1"
        Me.contMnuSep1.Size = New System.Drawing.Size(139, 6)
        '
        'contMnuInsertRow
        '
        Me.contMnuInsertRow.Name = "contMnuInsertRow"
        Me.contMnuInsertRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuInsertRow.Text = "行の挿入(&I)"
        '
        'contMnuAddRow
        '
        Me.contMnuAddRow.Name = "contMnuAddRow"
        Me.contMnuAddRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuAddRow.Text = "行の追加(&W)"
        '
        'contMnuDeleteRow
        '
        Me.contMnuDeleteRow.Name = "contMnuDeleteRow"
        Me.contMnuDeleteRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuDeleteRow.Text = "行の削除(&R)"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1331, 541)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.ContextMenuStrip = Me.contMnuGijutsuShokuinIchiran
        Me.pnlSheet.Controls.Add(Me.txtShomeisha)
        Me.pnlSheet.Controls.Add(Me.txtYakusyoku)
        Me.pnlSheet.Controls.Add(Me.lblYakusyoku)
        Me.pnlSheet.Controls.Add(Me.txtAddress)
        Me.pnlSheet.Controls.Add(Me.txtCorpName)
        Me.pnlSheet.Controls.Add(Me.lblAddress)
        Me.pnlSheet.Controls.Add(Me.lblShomeishaTitle)
        Me.pnlSheet.Controls.Add(Me.lblCorpName)
        Me.pnlSheet.Controls.Add(Me.btnGetShokuin)
        Me.pnlSheet.Controls.Add(Me.btnSortPageNo)
        Me.pnlSheet.Controls.Add(Me.dgvGijutsuShokuinData)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.lblShomeisha)
        Me.pnlSheet.Controls.Add(Me.txtReviewDate)
        Me.pnlSheet.Controls.Add(Me.lblReviewDate)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Controls.Add(Me.lblDateInfo)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(1296, 497)
        Me.pnlSheet.TabIndex = 0
        '
        'txtShomeisha
        '
        Me.txtShomeisha.Location = New System.Drawing.Point(786, 104)
        Me.txtShomeisha.Name = "txtShomeisha"
        Me.txtShomeisha.Size = New System.Drawing.Size(145, 23)
        Me.txtShomeisha.TabIndex = 7
        '
        'txtYakusyoku
        '
        Me.txtYakusyoku.Location = New System.Drawing.Point(589, 104)
        Me.txtYakusyoku.Name = "txtYakusyoku"
        Me.txtYakusyoku.Size = New System.Drawing.Size(145, 23)
        Me.txtYakusyoku.TabIndex = 6
        '
        'lblYakusyoku
        '
        Me.lblYakusyoku.AutoSize = True
        Me.lblYakusyoku.Location = New System.Drawing.Point(548, 107)
        Me.lblYakusyoku.Name = "lblYakusyoku"
        Me.lblYakusyoku.Size = New System.Drawing.Size(40, 16)
        Me.lblYakusyoku.TabIndex = 34
        Me.lblYakusyoku.Text = "役職"
        '
        'txtCorpName
        '
        Me.txtCorpName.Location = New System.Drawing.Point(392, 104)
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(145, 23)
        Me.txtCorpName.TabIndex = 5
        '
        'lblCorpName
        '
        Me.lblCorpName.AutoSize = True
        Me.lblCorpName.Location = New System.Drawing.Point(336, 107)
        Me.lblCorpName.Name = "lblCorpName"
        Me.lblCorpName.Size = New System.Drawing.Size(56, 16)
        Me.lblCorpName.TabIndex = 32
        Me.lblCorpName.Text = "会社名"
        '
        'btnGetShokuin
        '
        Me.btnGetShokuin.Location = New System.Drawing.Point(20, 139)
        Me.btnGetShokuin.Name = "btnGetShokuin"
        Me.btnGetShokuin.Size = New System.Drawing.Size(190, 30)
        Me.btnGetShokuin.TabIndex = 8
        Me.btnGetShokuin.Text = "技術職員名簿参照（&G）"
        Me.btnGetShokuin.UseVisualStyleBackColor = True
        '
        'btnSortPageNo
        '
        Me.btnSortPageNo.Location = New System.Drawing.Point(216, 139)
        Me.btnSortPageNo.Name = "btnSortPageNo"
        Me.btnSortPageNo.Size = New System.Drawing.Size(210, 30)
        Me.btnSortPageNo.TabIndex = 9
        Me.btnSortPageNo.Text = "頁・通番順で並べ替える(&P)"
        Me.btnSortPageNo.UseVisualStyleBackColor = True
        '
        'dgvGijutsuShokuinData
        '
        Me.dgvGijutsuShokuinData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGijutsuShokuinData.Location = New System.Drawing.Point(20, 174)
        Me.dgvGijutsuShokuinData.Name = "dgvGijutsuShokuinData"
        Me.dgvGijutsuShokuinData.RowTemplate.Height = 21
        Me.dgvGijutsuShokuinData.Size = New System.Drawing.Size(780, 300)
        Me.dgvGijutsuShokuinData.TabIndex = 10
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(449, 147)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(266, 22)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "※技術職員名簿順に作成をお願いします。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShomeisha
        '
        Me.lblShomeisha.AutoSize = True
        Me.lblShomeisha.Location = New System.Drawing.Point(747, 107)
        Me.lblShomeisha.Name = "lblShomeisha"
        Me.lblShomeisha.Size = New System.Drawing.Size(40, 16)
        Me.lblShomeisha.TabIndex = 5
        Me.lblShomeisha.Text = "氏名"
        '
        'txtReviewDate
        '
        Me.txtReviewDate.Location = New System.Drawing.Point(114, 72)
        Me.txtReviewDate.Name = "txtReviewDate"
        Me.txtReviewDate.Size = New System.Drawing.Size(145, 23)
        Me.txtReviewDate.TabIndex = 4
        Me.txtReviewDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblReviewDate
        '
        Me.lblReviewDate.AutoSize = True
        Me.lblReviewDate.Location = New System.Drawing.Point(20, 75)
        Me.lblReviewDate.Name = "lblReviewDate"
        Me.lblReviewDate.Size = New System.Drawing.Size(88, 16)
        Me.lblReviewDate.TabIndex = 3
        Me.lblReviewDate.Text = "審査基準日"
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
        Me.lblTitle.Location = New System.Drawing.Point(229, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(364, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "001及び002資格の技術職員名簿一覧表"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(234, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(364, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'lblDateInfo
        '
        Me.lblDateInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDateInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDateInfo.Location = New System.Drawing.Point(721, 98)
        Me.lblDateInfo.Name = "lblDateInfo"
        Me.lblDateInfo.Size = New System.Drawing.Size(351, 71)
        Me.lblDateInfo.TabIndex = 31
        Me.lblDateInfo.Text = "※日付の入力欄に「310101」と入力すると「H31/01/01」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   に自動変換され" & _
            "ます。また、日付の入力欄でダブルクリッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   クすると、日付の入力画面が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   年月のみの場合は「31" & _
            "01」と入力してください。"
        Me.lblDateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(864, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'lblShomeishaTitle
        '
        Me.lblShomeishaTitle.AutoSize = True
        Me.lblShomeishaTitle.Location = New System.Drawing.Point(281, 75)
        Me.lblShomeishaTitle.Name = "lblShomeishaTitle"
        Me.lblShomeishaTitle.Size = New System.Drawing.Size(56, 16)
        Me.lblShomeishaTitle.TabIndex = 32
        Me.lblShomeishaTitle.Text = "証明者"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(392, 72)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(539, 23)
        Me.txtAddress.TabIndex = 5
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(352, 75)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(40, 16)
        Me.lblAddress.TabIndex = 32
        Me.lblAddress.Text = "住所"
        '
        'frmGijutsuShokuinIchiran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1331, 615)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbGijutsuShokuinIchiran)
        Me.Controls.Add(Me.mnuGijutsuShokuinIchiran)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuGijutsuShokuinIchiran
        Me.Name = "frmGijutsuShokuinIchiran"
        Me.Text = "001及び002資格の技術職員名簿一覧表"
        Me.mnuGijutsuShokuinIchiran.ResumeLayout(False)
        Me.mnuGijutsuShokuinIchiran.PerformLayout()
        Me.tlbGijutsuShokuinIchiran.ResumeLayout(False)
        Me.tlbGijutsuShokuinIchiran.PerformLayout()
        Me.contMnuGijutsuShokuinIchiran.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.dgvGijutsuShokuinData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
