Partial Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKikaiIchiran))
        Me.mnuKikaiIchiran = New System.Windows.Forms.MenuStrip()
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
        Me.tlbKikaiIchiran = New System.Windows.Forms.ToolStrip()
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
        Me.contMnuKikaiIchiran = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.btnMakeKikaiShashin1 = New System.Windows.Forms.Button()
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label()
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox()
        Me.lblIbarakiMachineType = New System.Windows.Forms.Label()
        Me.lblDateInfo = New System.Windows.Forms.Label()
        Me.lblCautionOver15 = New System.Windows.Forms.Label()
        Me.btnMakeKikaiShashin = New System.Windows.Forms.Button()
        Me.btnPreviewSeiyakusyo = New System.Windows.Forms.Button()
        Me.btnPreviewMoshidesyo = New System.Windows.Forms.Button()
        Me.lblChibaLease = New System.Windows.Forms.Label()
        Me.pnlSonryoCode = New System.Windows.Forms.Panel()
        Me.lnkSonryoCode = New System.Windows.Forms.LinkLabel()
        Me.lblSonryoInfo = New System.Windows.Forms.Label()
        Me.pnlPromise = New System.Windows.Forms.Panel()
        Me.chkPromise = New System.Windows.Forms.CheckBox()
        Me.txtPromiseDate = New System.Windows.Forms.TextBox()
        Me.lblPromiseDate = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblIchiranNum = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.btnInputISOData = New System.Windows.Forms.Button()
        Me.dgvKikaiIchiranData = New System.Windows.Forms.DataGridView()
        Me.lblPromiseInfo = New System.Windows.Forms.Label()
        Me.txtReviewDate = New System.Windows.Forms.TextBox()
        Me.lblReviewDate = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtPmtNo = New System.Windows.Forms.TextBox()
        Me.lblPmtNo = New System.Windows.Forms.Label()
        Me.pnlPermit = New System.Windows.Forms.Panel()
        Me.txtPmtYear = New System.Windows.Forms.TextBox()
        Me.lblHyphen = New System.Windows.Forms.Label()
        Me.chkPmt1 = New System.Windows.Forms.CheckBox()
        Me.chkPmt0 = New System.Windows.Forms.CheckBox()
        Me.lblRounds = New System.Windows.Forms.Label()
        Me.cboMinCode = New System.Windows.Forms.ComboBox()
        Me.lblMinCode = New System.Windows.Forms.Label()
        Me.cboPost = New System.Windows.Forms.ComboBox()
        Me.lblPost = New System.Windows.Forms.Label()
        Me.txtApfName = New System.Windows.Forms.TextBox()
        Me.lblApfName = New System.Windows.Forms.Label()
        Me.txtCorpName = New System.Windows.Forms.TextBox()
        Me.lblCorpName = New System.Windows.Forms.Label()
        Me.txtSubmitDate = New System.Windows.Forms.TextBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.btnKihonSansho = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.tipKikaiIchiran = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuKikaiIchiran.SuspendLayout
        Me.tlbKikaiIchiran.SuspendLayout
        Me.contMnuKikaiIchiran.SuspendLayout
        Me.pnlBase.SuspendLayout
        Me.pnlSheet.SuspendLayout
        Me.pnlSonryoCode.SuspendLayout
        Me.pnlPromise.SuspendLayout
        CType(Me.dgvKikaiIchiranData,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnlPermit.SuspendLayout
        Me.SuspendLayout
        '
        'mnuKikaiIchiran
        '
        Me.mnuKikaiIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuKikaiIchiran.Location = New System.Drawing.Point(0, 0)
        Me.mnuKikaiIchiran.Name = "mnuKikaiIchiran"
        Me.mnuKikaiIchiran.Size = New System.Drawing.Size(1017, 24)
        Me.mnuKikaiIchiran.TabIndex = 0
        Me.mnuKikaiIchiran.Text = "建設機械の保有状況一覧表メニュー"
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
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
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
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P),System.Windows.Forms.Keys)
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
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X),System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C),System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V),System.Windows.Forms.Keys)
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
        Me.mnuEditInsertRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert),System.Windows.Forms.Keys)
        Me.mnuEditInsertRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditInsertRow.Text = "行の挿入(&I)"
        '
        'mnuEditAddRow
        '
        Me.mnuEditAddRow.Name = "mnuEditAddRow"
        Me.mnuEditAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert),System.Windows.Forms.Keys)
        Me.mnuEditAddRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditAddRow.Text = "行の追加(&W)"
        '
        'mnuEditDeleteRow
        '
        Me.mnuEditDeleteRow.Name = "mnuEditDeleteRow"
        Me.mnuEditDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete),System.Windows.Forms.Keys)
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
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A),System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        '
        'tlbKikaiIchiran
        '
        Me.tlbKikaiIchiran.AutoSize = false
        Me.tlbKikaiIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnInsertRow, Me.tlbBtnAddRow, Me.tlbBtnDeleteRow})
        Me.tlbKikaiIchiran.Location = New System.Drawing.Point(0, 24)
        Me.tlbKikaiIchiran.Name = "tlbKikaiIchiran"
        Me.tlbKikaiIchiran.Size = New System.Drawing.Size(1017, 50)
        Me.tlbKikaiIchiran.TabIndex = 1
        Me.tlbKikaiIchiran.Text = "建設機械の保有状況一覧表ツールバー"
        '
        'tlbBtnExit
        '
        Me.tlbBtnExit.AutoSize = false
        Me.tlbBtnExit.Image = CType(resources.GetObject("tlbBtnExit.Image"),System.Drawing.Image)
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
        Me.tlbBtnSave.AutoSize = false
        Me.tlbBtnSave.Image = CType(resources.GetObject("tlbBtnSave.Image"),System.Drawing.Image)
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
        Me.tlbBtnPrint.AutoSize = false
        Me.tlbBtnPrint.Image = CType(resources.GetObject("tlbBtnPrint.Image"),System.Drawing.Image)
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
        Me.tlbBtnPreview.AutoSize = false
        Me.tlbBtnPreview.Image = CType(resources.GetObject("tlbBtnPreview.Image"),System.Drawing.Image)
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
        Me.tlbBtnCut.AutoSize = false
        Me.tlbBtnCut.Image = CType(resources.GetObject("tlbBtnCut.Image"),System.Drawing.Image)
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
        Me.tlbBtnCopy.AutoSize = false
        Me.tlbBtnCopy.Image = CType(resources.GetObject("tlbBtnCopy.Image"),System.Drawing.Image)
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
        Me.tlbBtnPaste.AutoSize = false
        Me.tlbBtnPaste.Image = CType(resources.GetObject("tlbBtnPaste.Image"),System.Drawing.Image)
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
        Me.tlbBtnDelete.AutoSize = false
        Me.tlbBtnDelete.Image = CType(resources.GetObject("tlbBtnDelete.Image"),System.Drawing.Image)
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
        Me.tlbBtnInsertRow.AutoSize = false
        Me.tlbBtnInsertRow.Image = CType(resources.GetObject("tlbBtnInsertRow.Image"),System.Drawing.Image)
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
        Me.tlbBtnAddRow.AutoSize = false
        Me.tlbBtnAddRow.Image = CType(resources.GetObject("tlbBtnAddRow.Image"),System.Drawing.Image)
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
        Me.tlbBtnDeleteRow.AutoSize = false
        Me.tlbBtnDeleteRow.Image = CType(resources.GetObject("tlbBtnDeleteRow.Image"),System.Drawing.Image)
        Me.tlbBtnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeleteRow.Name = "tlbBtnDeleteRow"
        Me.tlbBtnDeleteRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeleteRow.Text = "行削除"
        Me.tlbBtnDeleteRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeleteRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeleteRow.ToolTipText = "行を削除します"
        '
        'contMnuKikaiIchiran
        '
        Me.contMnuKikaiIchiran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuAddRow, Me.contMnuDeleteRow})
        Me.contMnuKikaiIchiran.Name = "contMnuIchiran"
        Me.contMnuKikaiIchiran.Size = New System.Drawing.Size(143, 164)
        Me.contMnuKikaiIchiran.Text = "建設機械の保有状況一覧表コンテキストメニュー"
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
        Me.pnlBase.Size = New System.Drawing.Size(1017, 737)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.ContextMenuStrip = Me.contMnuKikaiIchiran
        Me.pnlSheet.Controls.Add(Me.btnMakeKikaiShashin1)
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.lblIbarakiMachineType)
        Me.pnlSheet.Controls.Add(Me.lblDateInfo)
        Me.pnlSheet.Controls.Add(Me.lblCautionOver15)
        Me.pnlSheet.Controls.Add(Me.btnMakeKikaiShashin)
        Me.pnlSheet.Controls.Add(Me.btnPreviewSeiyakusyo)
        Me.pnlSheet.Controls.Add(Me.btnPreviewMoshidesyo)
        Me.pnlSheet.Controls.Add(Me.lblChibaLease)
        Me.pnlSheet.Controls.Add(Me.pnlSonryoCode)
        Me.pnlSheet.Controls.Add(Me.pnlPromise)
        Me.pnlSheet.Controls.Add(Me.btnInputISOData)
        Me.pnlSheet.Controls.Add(Me.dgvKikaiIchiranData)
        Me.pnlSheet.Controls.Add(Me.lblPromiseInfo)
        Me.pnlSheet.Controls.Add(Me.txtReviewDate)
        Me.pnlSheet.Controls.Add(Me.lblReviewDate)
        Me.pnlSheet.Controls.Add(Me.txtAddress)
        Me.pnlSheet.Controls.Add(Me.lblAddress)
        Me.pnlSheet.Controls.Add(Me.txtPmtNo)
        Me.pnlSheet.Controls.Add(Me.lblPmtNo)
        Me.pnlSheet.Controls.Add(Me.pnlPermit)
        Me.pnlSheet.Controls.Add(Me.cboMinCode)
        Me.pnlSheet.Controls.Add(Me.lblMinCode)
        Me.pnlSheet.Controls.Add(Me.cboPost)
        Me.pnlSheet.Controls.Add(Me.lblPost)
        Me.pnlSheet.Controls.Add(Me.txtApfName)
        Me.pnlSheet.Controls.Add(Me.lblApfName)
        Me.pnlSheet.Controls.Add(Me.txtCorpName)
        Me.pnlSheet.Controls.Add(Me.lblCorpName)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.btnKihonSansho)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(945, 695)
        Me.pnlSheet.TabIndex = 0
        '
        'btnMakeKikaiShashin1
        '
        Me.btnMakeKikaiShashin1.Location = New System.Drawing.Point(435, 509)
        Me.btnMakeKikaiShashin1.Name = "btnMakeKikaiShashin1"
        Me.btnMakeKikaiShashin1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnMakeKikaiShashin1.Size = New System.Drawing.Size(377, 40)
        Me.btnMakeKikaiShashin1.TabIndex = 33
        Me.btnMakeKikaiShashin1.Text = "保有建設機械（大型ダンプ車）の写真を作成する（&M）"
        Me.btnMakeKikaiShashin1.UseVisualStyleBackColor = true
        Me.btnMakeKikaiShashin1.Visible = false
        '
        'lblPrtShinseiDate
        '
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = true
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(718, 86)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 32
        Me.lblPrtShinseiDate.Text = "(出力例):"
        Me.lblPrtShinseiDate.Visible = false
        '
        'cboPrtShinseiDate
        '
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = true
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(775, 58)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(144, 24)
        Me.cboPrtShinseiDate.TabIndex = 5
        Me.cboPrtShinseiDate.Visible = false
        '
        'lblIbarakiMachineType
        '
        Me.lblIbarakiMachineType.BackColor = System.Drawing.SystemColors.Info
        Me.lblIbarakiMachineType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIbarakiMachineType.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblIbarakiMachineType.Location = New System.Drawing.Point(375, 176)
        Me.lblIbarakiMachineType.Name = "lblIbarakiMachineType"
        Me.lblIbarakiMachineType.Size = New System.Drawing.Size(545, 52)
        Me.lblIbarakiMachineType.TabIndex = 28
        Me.lblIbarakiMachineType.Text = "※建設機械の種類はショベル系掘削機の場合は「ショベル」、ブルドーザーの場合は「ブル"& _ 
    "」、"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　 トラクターショベルの場合は「トラ」、モーターグレーダーの場合は「グレーダー」、"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　 大型ダンプ車の場合は"& _ 
    "「ダンプ」、移動式クレーンの場合は「クレーン」と印刷されます。"
        Me.lblIbarakiMachineType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIbarakiMachineType.Visible = false
        '
        'lblDateInfo
        '
        Me.lblDateInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDateInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblDateInfo.Location = New System.Drawing.Point(292, 176)
        Me.lblDateInfo.Name = "lblDateInfo"
        Me.lblDateInfo.Size = New System.Drawing.Size(349, 53)
        Me.lblDateInfo.TabIndex = 30
        Me.lblDateInfo.Text = "※日付の入力欄に「310101」と入力すると「H31/01/01」"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"   に自動変換されます。また、日付の入力欄でダブルクリッ"& _ 
    Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"   クすると、日付の入力画面が表示されます。"
        Me.lblDateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDateInfo.Visible = false
        '
        'lblCautionOver15
        '
        Me.lblCautionOver15.AutoSize = true
        Me.lblCautionOver15.Location = New System.Drawing.Point(17, 678)
        Me.lblCautionOver15.Name = "lblCautionOver15"
        Me.lblCautionOver15.Size = New System.Drawing.Size(370, 16)
        Me.lblCautionOver15.TabIndex = 29
        Me.lblCautionOver15.Text = "※書類に記載する機械は、15行目までにご入力ください。"
        Me.lblCautionOver15.Visible = false
        '
        'btnMakeKikaiShashin
        '
        Me.btnMakeKikaiShashin.Location = New System.Drawing.Point(676, 555)
        Me.btnMakeKikaiShashin.Name = "btnMakeKikaiShashin"
        Me.btnMakeKikaiShashin.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnMakeKikaiShashin.Size = New System.Drawing.Size(245, 40)
        Me.btnMakeKikaiShashin.TabIndex = 27
        Me.btnMakeKikaiShashin.Text = "建設機械の写真を作成する（&M）"
        Me.btnMakeKikaiShashin.UseVisualStyleBackColor = true
        Me.btnMakeKikaiShashin.Visible = false
        '
        'btnPreviewSeiyakusyo
        '
        Me.btnPreviewSeiyakusyo.Location = New System.Drawing.Point(229, 534)
        Me.btnPreviewSeiyakusyo.Name = "btnPreviewSeiyakusyo"
        Me.btnPreviewSeiyakusyo.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnPreviewSeiyakusyo.Size = New System.Drawing.Size(200, 60)
        Me.btnPreviewSeiyakusyo.TabIndex = 26
        Me.btnPreviewSeiyakusyo.Text = "リース契約に関する誓約書"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"の印刷プレビュー（&P）"
        Me.btnPreviewSeiyakusyo.UseVisualStyleBackColor = true
        Me.btnPreviewSeiyakusyo.Visible = false
        '
        'btnPreviewMoshidesyo
        '
        Me.btnPreviewMoshidesyo.Location = New System.Drawing.Point(721, 132)
        Me.btnPreviewMoshidesyo.Name = "btnPreviewMoshidesyo"
        Me.btnPreviewMoshidesyo.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnPreviewMoshidesyo.Size = New System.Drawing.Size(200, 53)
        Me.btnPreviewMoshidesyo.TabIndex = 26
        Me.btnPreviewMoshidesyo.Text = "リース契約に関する申出書"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"の印刷プレビュー（&P）"
        Me.btnPreviewMoshidesyo.UseVisualStyleBackColor = true
        Me.btnPreviewMoshidesyo.Visible = false
        '
        'lblChibaLease
        '
        Me.lblChibaLease.BackColor = System.Drawing.SystemColors.Info
        Me.lblChibaLease.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChibaLease.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblChibaLease.Location = New System.Drawing.Point(510, 141)
        Me.lblChibaLease.Name = "lblChibaLease"
        Me.lblChibaLease.Size = New System.Drawing.Size(410, 35)
        Me.lblChibaLease.TabIndex = 25
        Me.lblChibaLease.Text = "※「建設機械のリース契約に関する申出書」に記載する建設機械は"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　 申出書の有無を有にしてください。"
        Me.lblChibaLease.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblChibaLease.Visible = false
        '
        'pnlSonryoCode
        '
        Me.pnlSonryoCode.BackColor = System.Drawing.SystemColors.Info
        Me.pnlSonryoCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSonryoCode.Controls.Add(Me.lnkSonryoCode)
        Me.pnlSonryoCode.Controls.Add(Me.lblSonryoInfo)
        Me.pnlSonryoCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.pnlSonryoCode.Location = New System.Drawing.Point(384, 141)
        Me.pnlSonryoCode.Name = "pnlSonryoCode"
        Me.pnlSonryoCode.Size = New System.Drawing.Size(535, 35)
        Me.pnlSonryoCode.TabIndex = 24
        Me.pnlSonryoCode.Visible = false
        '
        'lnkSonryoCode
        '
        Me.lnkSonryoCode.AutoSize = true
        Me.lnkSonryoCode.Location = New System.Drawing.Point(20, 16)
        Me.lnkSonryoCode.Name = "lnkSonryoCode"
        Me.lnkSonryoCode.Size = New System.Drawing.Size(429, 15)
        Me.lnkSonryoCode.TabIndex = 1
        Me.lnkSonryoCode.TabStop = true
        Me.lnkSonryoCode.Text = "国土交通省土木工事標準積算基準に定める建設機械等損料の区分"
        '
        'lblSonryoInfo
        '
        Me.lblSonryoInfo.AutoSize = true
        Me.lblSonryoInfo.Location = New System.Drawing.Point(0, 1)
        Me.lblSonryoInfo.Name = "lblSonryoInfo"
        Me.lblSonryoInfo.Size = New System.Drawing.Size(536, 15)
        Me.lblSonryoInfo.TabIndex = 0
        Me.lblSonryoInfo.Text = "※「建設機械の区分」と「損料コード番号」は以下の資料から適切なものをご記入くださ"& _ 
    "い。"
        '
        'pnlPromise
        '
        Me.pnlPromise.Controls.Add(Me.chkPromise)
        Me.pnlPromise.Controls.Add(Me.txtPromiseDate)
        Me.pnlPromise.Controls.Add(Me.lblPromiseDate)
        Me.pnlPromise.Controls.Add(Me.lblInfo2)
        Me.pnlPromise.Controls.Add(Me.lblIchiranNum)
        Me.pnlPromise.Controls.Add(Me.lblInfo1)
        Me.pnlPromise.Location = New System.Drawing.Point(21, 599)
        Me.pnlPromise.Name = "pnlPromise"
        Me.pnlPromise.Size = New System.Drawing.Size(900, 76)
        Me.pnlPromise.TabIndex = 23
        '
        'chkPromise
        '
        Me.chkPromise.AutoSize = true
        Me.chkPromise.Location = New System.Drawing.Point(721, 41)
        Me.chkPromise.Name = "chkPromise"
        Me.chkPromise.Size = New System.Drawing.Size(15, 14)
        Me.chkPromise.TabIndex = 5
        Me.chkPromise.UseVisualStyleBackColor = true
        Me.chkPromise.Visible = false
        '
        'txtPromiseDate
        '
        Me.txtPromiseDate.Location = New System.Drawing.Point(721, 36)
        Me.txtPromiseDate.Name = "txtPromiseDate"
        Me.txtPromiseDate.Size = New System.Drawing.Size(145, 23)
        Me.txtPromiseDate.TabIndex = 4
        Me.txtPromiseDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tipKikaiIchiran.SetToolTip(Me.txtPromiseDate, "リース契約書において審査基準日から1年7か月以上の使用期間が定められて"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"いない建設機械について印刷する場合に入力してください。")
        '
        'lblPromiseDate
        '
        Me.lblPromiseDate.AutoSize = true
        Me.lblPromiseDate.Location = New System.Drawing.Point(718, 17)
        Me.lblPromiseDate.Name = "lblPromiseDate"
        Me.lblPromiseDate.Size = New System.Drawing.Size(88, 16)
        Me.lblPromiseDate.TabIndex = 3
        Me.lblPromiseDate.Text = "誓約年月日"
        '
        'lblInfo2
        '
        Me.lblInfo2.AutoSize = true
        Me.lblInfo2.Location = New System.Drawing.Point(28, 52)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(673, 16)
        Me.lblInfo2.TabIndex = 2
        Me.lblInfo2.Text = "については、自動更新条項を適用し、審査基準日から1年7か月以上の期間、使用するこ"& _ 
    "とを誓約します。"
        '
        'lblIchiranNum
        '
        Me.lblIchiranNum.AutoSize = true
        Me.lblIchiranNum.ForeColor = System.Drawing.Color.Blue
        Me.lblIchiranNum.Location = New System.Drawing.Point(15, 31)
        Me.lblIchiranNum.Name = "lblIchiranNum"
        Me.lblIchiranNum.Size = New System.Drawing.Size(82, 16)
        Me.lblIchiranNum.TabIndex = 1
        Me.lblIchiranNum.Text = "（上記  番）"
        '
        'lblInfo1
        '
        Me.lblInfo1.AutoSize = true
        Me.lblInfo1.Location = New System.Drawing.Point(28, 8)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(600, 16)
        Me.lblInfo1.TabIndex = 0
        Me.lblInfo1.Text = "リース契約書において審査基準日から1年7か月以上の使用期間が定められていない建設機"& _ 
    "械"
        '
        'btnInputISOData
        '
        Me.btnInputISOData.Location = New System.Drawing.Point(435, 555)
        Me.btnInputISOData.Name = "btnInputISOData"
        Me.btnInputISOData.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnInputISOData.Size = New System.Drawing.Size(240, 40)
        Me.btnInputISOData.TabIndex = 22
        Me.btnInputISOData.Text = "ISOの取得状況を入力する(&I)"
        Me.btnInputISOData.UseVisualStyleBackColor = true
        '
        'dgvKikaiIchiranData
        '
        Me.dgvKikaiIchiranData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKikaiIchiranData.Location = New System.Drawing.Point(20, 185)
        Me.dgvKikaiIchiranData.Name = "dgvKikaiIchiranData"
        Me.dgvKikaiIchiranData.RowTemplate.Height = 21
        Me.dgvKikaiIchiranData.Size = New System.Drawing.Size(900, 410)
        Me.dgvKikaiIchiranData.TabIndex = 21
        '
        'lblPromiseInfo
        '
        Me.lblPromiseInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblPromiseInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPromiseInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblPromiseInfo.Location = New System.Drawing.Point(292, 141)
        Me.lblPromiseInfo.Name = "lblPromiseInfo"
        Me.lblPromiseInfo.Size = New System.Drawing.Size(520, 35)
        Me.lblPromiseInfo.TabIndex = 20
        Me.lblPromiseInfo.Text = "※リース契約書において審査基準日から1年7か月以上の使用期間が定められていない"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　 建設機械について印刷する場合は審査基準日とリース期間を入力"& _ 
    "してください。"
        Me.lblPromiseInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPromiseInfo.Visible = false
        '
        'txtReviewDate
        '
        Me.txtReviewDate.Location = New System.Drawing.Point(125, 147)
        Me.txtReviewDate.Name = "txtReviewDate"
        Me.txtReviewDate.Size = New System.Drawing.Size(145, 23)
        Me.txtReviewDate.TabIndex = 19
        Me.txtReviewDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblReviewDate
        '
        Me.lblReviewDate.AutoSize = true
        Me.lblReviewDate.Location = New System.Drawing.Point(17, 150)
        Me.lblReviewDate.Name = "lblReviewDate"
        Me.lblReviewDate.Size = New System.Drawing.Size(88, 16)
        Me.lblReviewDate.TabIndex = 18
        Me.lblReviewDate.Text = "審査基準日"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(627, 107)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(293, 23)
        Me.txtAddress.TabIndex = 17
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = true
        Me.lblAddress.Location = New System.Drawing.Point(563, 110)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(56, 16)
        Me.lblAddress.TabIndex = 16
        Me.lblAddress.Text = "所在地"
        '
        'txtPmtNo
        '
        Me.txtPmtNo.Location = New System.Drawing.Point(464, 107)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 15
        Me.txtPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = true
        Me.lblPmtNo.Location = New System.Drawing.Point(442, 110)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 14
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Controls.Add(Me.lblRounds)
        Me.pnlPermit.Location = New System.Drawing.Point(297, 94)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(140, 50)
        Me.pnlPermit.TabIndex = 13
        '
        'txtPmtYear
        '
        Me.txtPmtYear.Location = New System.Drawing.Point(88, 13)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 4
        Me.txtPmtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHyphen
        '
        Me.lblHyphen.AutoSize = true
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(59, 14)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 3
        Me.lblHyphen.Text = "－"
        '
        'chkPmt1
        '
        Me.chkPmt1.AutoSize = true
        Me.chkPmt1.Location = New System.Drawing.Point(25, 25)
        Me.chkPmt1.Name = "chkPmt1"
        Me.chkPmt1.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt1.TabIndex = 2
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = true
        '
        'chkPmt0
        '
        Me.chkPmt0.AutoSize = true
        Me.chkPmt0.Location = New System.Drawing.Point(25, 7)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 1
        Me.chkPmt0.Text = "般"
        Me.chkPmt0.UseVisualStyleBackColor = true
        '
        'lblRounds
        '
        Me.lblRounds.AutoSize = true
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblRounds.Location = New System.Drawing.Point(0, 6)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(145, 37)
        Me.lblRounds.TabIndex = 0
        Me.lblRounds.Text = "(　　　　)"
        '
        'cboMinCode
        '
        Me.cboMinCode.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me.cboMinCode.FormattingEnabled = true
        Me.cboMinCode.Location = New System.Drawing.Point(125, 107)
        Me.cboMinCode.Name = "cboMinCode"
        Me.cboMinCode.Size = New System.Drawing.Size(170, 24)
        Me.cboMinCode.TabIndex = 12
        '
        'lblMinCode
        '
        Me.lblMinCode.AutoSize = true
        Me.lblMinCode.Location = New System.Drawing.Point(17, 110)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(72, 16)
        Me.lblMinCode.TabIndex = 11
        Me.lblMinCode.Text = "許可番号"
        '
        'cboPost
        '
        Me.cboPost.FormattingEnabled = true
        Me.cboPost.Location = New System.Drawing.Point(770, 66)
        Me.cboPost.Name = "cboPost"
        Me.cboPost.Size = New System.Drawing.Size(150, 24)
        Me.cboPost.TabIndex = 10
        '
        'lblPost
        '
        Me.lblPost.AutoSize = true
        Me.lblPost.Location = New System.Drawing.Point(724, 70)
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(40, 16)
        Me.lblPost.TabIndex = 9
        Me.lblPost.Text = "役職"
        '
        'txtApfName
        '
        Me.txtApfName.Location = New System.Drawing.Point(551, 67)
        Me.txtApfName.Name = "txtApfName"
        Me.txtApfName.Size = New System.Drawing.Size(150, 23)
        Me.txtApfName.TabIndex = 8
        '
        'lblApfName
        '
        Me.lblApfName.AutoSize = true
        Me.lblApfName.Location = New System.Drawing.Point(393, 70)
        Me.lblApfName.Name = "lblApfName"
        Me.lblApfName.Size = New System.Drawing.Size(152, 16)
        Me.lblApfName.TabIndex = 7
        Me.lblApfName.Text = "申請者名（代表者名）"
        '
        'txtCorpName
        '
        Me.txtCorpName.Location = New System.Drawing.Point(125, 67)
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(245, 23)
        Me.txtCorpName.TabIndex = 6
        '
        'lblCorpName
        '
        Me.lblCorpName.AutoSize = true
        Me.lblCorpName.Location = New System.Drawing.Point(17, 70)
        Me.lblCorpName.Name = "lblCorpName"
        Me.lblCorpName.Size = New System.Drawing.Size(102, 16)
        Me.lblCorpName.TabIndex = 5
        Me.lblCorpName.Text = "商号又は名称"
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtSubmitDate.Location = New System.Drawing.Point(775, 29)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 4
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSubmitDate.Visible = false
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblSubmitDate.AutoSize = true
        Me.lblSubmitDate.Location = New System.Drawing.Point(713, 32)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 3
        Me.lblSubmitDate.Text = "申請日"
        Me.lblSubmitDate.Visible = false
        '
        'btnKihonSansho
        '
        Me.btnKihonSansho.Location = New System.Drawing.Point(20, 21)
        Me.btnKihonSansho.Name = "btnKihonSansho"
        Me.btnKihonSansho.Size = New System.Drawing.Size(150, 30)
        Me.btnKihonSansho.TabIndex = 2
        Me.btnKihonSansho.Text = "会社情報参照(&K)"
        Me.btnKihonSansho.UseVisualStyleBackColor = true
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = true
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(341, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(259, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設機械の保有状況一覧表"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(346, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(259, 22)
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
        'tipKikaiIchiran
        '
        Me.tipKikaiIchiran.AutomaticDelay = 300
        '
        'frmKikaiIchiran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1017, 811)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKikaiIchiran)
        Me.Controls.Add(Me.mnuKikaiIchiran)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKikaiIchiran
        Me.Name = "frmKikaiIchiran"
        Me.Text = "建設機械の保有状況一覧表"
        Me.mnuKikaiIchiran.ResumeLayout(false)
        Me.mnuKikaiIchiran.PerformLayout
        Me.tlbKikaiIchiran.ResumeLayout(false)
        Me.tlbKikaiIchiran.PerformLayout
        Me.contMnuKikaiIchiran.ResumeLayout(false)
        Me.pnlBase.ResumeLayout(false)
        Me.pnlSheet.ResumeLayout(false)
        Me.pnlSheet.PerformLayout
        Me.pnlSonryoCode.ResumeLayout(false)
        Me.pnlSonryoCode.PerformLayout
        Me.pnlPromise.ResumeLayout(false)
        Me.pnlPromise.PerformLayout
        CType(Me.dgvKikaiIchiranData,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlPermit.ResumeLayout(false)
        Me.pnlPermit.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
