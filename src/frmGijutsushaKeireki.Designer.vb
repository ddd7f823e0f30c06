Partial Class frmGijutsushaKeireki
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tlbGijutsushaKeireki = New System.Windows.Forms.ToolStrip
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
        Me.tlbBtnInsertRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnAddRow = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.mnuGijutsushaKeireki = New System.Windows.Forms.MenuStrip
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
        Me.mnuEditAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.btnGetShokuin = New System.Windows.Forms.Button
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblDateInfo = New System.Windows.Forms.Label
        Me.dgvGijutsushaKeirekiData = New System.Windows.Forms.DataGridView
        Me.contMnuGijutsushaKeireki = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.tlbGijutsushaKeireki.SuspendLayout()
        Me.mnuGijutsushaKeireki.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.dgvGijutsushaKeirekiData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contMnuGijutsushaKeireki.SuspendLayout()
        Me.SuspendLayout()
        'tlbGijutsushaKeireki
        Me.tlbGijutsushaKeireki.AutoSize = False
        Me.tlbGijutsushaKeireki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnInsertRow, Me.tlbBtnAddRow, Me.tlbBtnDeleteRow})
        Me.tlbGijutsushaKeireki.Location = New System.Drawing.Point(0, 24)
        Me.tlbGijutsushaKeireki.Name = "tlbGijutsushaKeireki"
        Me.tlbGijutsushaKeireki.Size = New System.Drawing.Size(869, 50)
        Me.tlbGijutsushaKeireki.TabIndex = 3
        Me.tlbGijutsushaKeireki.Text = "技術者経歴書ツールバー"
        'tlbBtnExit
        Me.tlbBtnExit.AutoSize = False
        Me.tlbBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnExit.Name = "tlbBtnExit"
        Me.tlbBtnExit.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnExit.Text = "閉じる"
        Me.tlbBtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnExit.ToolTipText = "入力画面を閉じます"
        'tlbSep1
        Me.tlbSep1.Name = "tlbSep1"
        Me.tlbSep1.Size = New System.Drawing.Size(6, 50)
        'tlbBtnSave
        Me.tlbBtnSave.AutoSize = False
        Me.tlbBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnSave.Name = "tlbBtnSave"
        Me.tlbBtnSave.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnSave.Text = "上書き保存"
        Me.tlbBtnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnSave.ToolTipText = "上書き保存します"
        'tlbSep2
        Me.tlbSep2.Name = "tlbSep2"
        Me.tlbSep2.Size = New System.Drawing.Size(6, 50)
        'tlbBtnPrint
        Me.tlbBtnPrint.AutoSize = False
        Me.tlbBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPrint.Name = "tlbBtnPrint"
        Me.tlbBtnPrint.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPrint.Text = "印刷"
        Me.tlbBtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPrint.ToolTipText = "表示している書類を印刷します"
        'tlbBtnPreview
        Me.tlbBtnPreview.AutoSize = False
        Me.tlbBtnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPreview.Name = "tlbBtnPreview"
        Me.tlbBtnPreview.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPreview.Text = "プレビュー"
        Me.tlbBtnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPreview.ToolTipText = "表示している書類の印刷プレビューを表示します"
        'tlbSep3
        Me.tlbSep3.Name = "tlbSep3"
        Me.tlbSep3.Size = New System.Drawing.Size(6, 50)
        'tlbBtnCut
        Me.tlbBtnCut.AutoSize = False
        Me.tlbBtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCut.Name = "tlbBtnCut"
        Me.tlbBtnCut.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCut.Text = "切り取り"
        Me.tlbBtnCut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCut.ToolTipText = "選択範囲を切り取ります"
        'tlbBtnCopy
        Me.tlbBtnCopy.AutoSize = False
        Me.tlbBtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCopy.Name = "tlbBtnCopy"
        Me.tlbBtnCopy.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCopy.Text = "コピー"
        Me.tlbBtnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCopy.ToolTipText = "選択範囲をコピーします"
        'tlbBtnPaste
        Me.tlbBtnPaste.AutoSize = False
        Me.tlbBtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPaste.Name = "tlbBtnPaste"
        Me.tlbBtnPaste.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPaste.Text = "貼り付け"
        Me.tlbBtnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPaste.ToolTipText = "コピーした内容を貼り付けます"
        'tlbBtnDelete
        Me.tlbBtnDelete.AutoSize = False
        Me.tlbBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDelete.Name = "tlbBtnDelete"
        Me.tlbBtnDelete.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDelete.Text = "削除"
        Me.tlbBtnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDelete.ToolTipText = "選択範囲を削除します"
        'tlbSep4
        Me.tlbSep4.Name = "tlbSep4"
        Me.tlbSep4.Size = New System.Drawing.Size(6, 50)
        'tlbBtnInsertRow
        Me.tlbBtnInsertRow.AutoSize = False
        Me.tlbBtnInsertRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnInsertRow.Name = "tlbBtnInsertRow"
        Me.tlbBtnInsertRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnInsertRow.Text = "行挿入"
        Me.tlbBtnInsertRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnInsertRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnInsertRow.ToolTipText = "行を挿入します"
        'tlbBtnAddRow
        Me.tlbBtnAddRow.AutoSize = False
        Me.tlbBtnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnAddRow.Name = "tlbBtnAddRow"
        Me.tlbBtnAddRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnAddRow.Text = "行追加"
        Me.tlbBtnAddRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnAddRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnAddRow.ToolTipText = "行を追加します"
        'tlbBtnDeleteRow
        Me.tlbBtnDeleteRow.AutoSize = False
        Me.tlbBtnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeleteRow.Name = "tlbBtnDeleteRow"
        Me.tlbBtnDeleteRow.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeleteRow.Text = "行削除"
        Me.tlbBtnDeleteRow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeleteRow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeleteRow.ToolTipText = "行を削除します"
        'mnuGijutsushaKeireki
        Me.mnuGijutsushaKeireki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuGijutsushaKeireki.Location = New System.Drawing.Point(0, 0)
        Me.mnuGijutsushaKeireki.Name = "mnuGijutsushaKeireki"
        Me.mnuGijutsushaKeireki.Size = New System.Drawing.Size(869, 24)
        Me.mnuGijutsushaKeireki.TabIndex = 2
        Me.mnuGijutsushaKeireki.Text = "技術者経歴書メニュー"
        'mnuFile
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(70, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        'mnuFileSave
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(195, 22)
        Me.mnuFileSave.Text = "上書き保存(&S)"
        'mnuSep1
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(192, 6)
        'mnuFilePrint
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(195, 22)
        Me.mnuFilePrint.Text = "印刷(&P)"
        'mnuFilePreview
        Me.mnuFilePreview.Name = "mnuFilePreview"
        Me.mnuFilePreview.Size = New System.Drawing.Size(195, 22)
        Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
        'mnuSep2
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(192, 6)
        'mnuFileExit
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(195, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        'mnuEdit
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditInsertRow, Me.mnuEditAddRow, Me.mnuEditDeleteRow, Me.mnuSep4, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        'mnuEditCut
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        'mnuEditCopy
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        'mnuEditPaste
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        'mnuEditDelete
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        'mnuSep3
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(201, 6)
        'mnuEditInsertRow
        Me.mnuEditInsertRow.Name = "mnuEditInsertRow"
        Me.mnuEditInsertRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditInsertRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditInsertRow.Text = "行の挿入(&I)"
        'mnuEditAddRow
        Me.mnuEditAddRow.Name = "mnuEditAddRow"
        Me.mnuEditAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuEditAddRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditAddRow.Text = "行の追加(&W)"
        'mnuEditDeleteRow
        Me.mnuEditDeleteRow.Name = "mnuEditDeleteRow"
        Me.mnuEditDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuEditDeleteRow.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditDeleteRow.Text = "行の削除(&R)"
        'mnuSep4
        Me.mnuSep4.Name = "mnuSep4"
        Me.mnuSep4.Size = New System.Drawing.Size(201, 6)
        'mnuEditSelectAll
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(204, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        'pnlBase
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(869, 687)
        Me.pnlBase.TabIndex = 4
        'pnlSheet
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblDateInfo)
        Me.pnlSheet.Controls.Add(Me.btnGetShokuin)
        Me.pnlSheet.Controls.Add(Me.dgvGijutsushaKeirekiData)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(23, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(825, 655)
        Me.pnlSheet.TabIndex = 0
        'lblDateInfo
        Me.lblDateInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDateInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDateInfo.Location = New System.Drawing.Point(449, 50)
        Me.lblDateInfo.Name = "lblDateInfo"
        Me.lblDateInfo.Size = New System.Drawing.Size(351, 60)
        Me.lblDateInfo.TabIndex = 31
        Me.lblDateInfo.Text = "※「法令による免許」のボタンを押すと、免許の名称と取得年月日を入力する画面が表示されます。"
        Me.lblDateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnGetShokuin
        Me.btnGetShokuin.Location = New System.Drawing.Point(20, 108)
        Me.btnGetShokuin.Name = "btnGetShokuin"
        Me.btnGetShokuin.Size = New System.Drawing.Size(190, 30)
        Me.btnGetShokuin.TabIndex = 9
        Me.btnGetShokuin.Text = "技術職員名簿参照(&G)"
        Me.btnGetShokuin.UseVisualStyleBackColor = True
        'dgvGijutsushaKeirekiData
        Me.dgvGijutsushaKeirekiData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGijutsushaKeirekiData.ContextMenuStrip = Me.contMnuGijutsushaKeireki
        Me.dgvGijutsushaKeirekiData.Location = New System.Drawing.Point(20, 143)
        Me.dgvGijutsushaKeirekiData.Name = "dgvGijutsushaKeirekiData"
        Me.dgvGijutsushaKeirekiData.RowTemplate.Height = 21
        Me.dgvGijutsushaKeirekiData.Size = New System.Drawing.Size(780, 500)
        Me.dgvGijutsushaKeirekiData.TabIndex = 8
        'contMnuGijutsushaKeireki
        Me.contMnuGijutsushaKeireki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuAddRow, Me.contMnuDeleteRow})
        Me.contMnuGijutsushaKeireki.Name = "contMnuGijutsushaKeireki"
        Me.contMnuGijutsushaKeireki.Size = New System.Drawing.Size(143, 164)
        Me.contMnuGijutsushaKeireki.Text = "技術者経歴書用コンテキストメニュー"
        'contMnuCut
        Me.contMnuCut.Name = "contMnuCut"
        Me.contMnuCut.Size = New System.Drawing.Size(142, 22)
        Me.contMnuCut.Text = "切り取り(&T)"
        'contMnuCopy
        Me.contMnuCopy.Name = "contMnuCopy"
        Me.contMnuCopy.Size = New System.Drawing.Size(142, 22)
        Me.contMnuCopy.Text = "コピー(&C)"
        'contMnuPaste
        Me.contMnuPaste.Name = "contMnuPaste"
        Me.contMnuPaste.Size = New System.Drawing.Size(142, 22)
        Me.contMnuPaste.Text = "貼り付け(&P)"
        'contMnuDelete
        Me.contMnuDelete.Name = "contMnuDelete"
        Me.contMnuDelete.Size = New System.Drawing.Size(142, 22)
        Me.contMnuDelete.Text = "削除(&D)"
        'contMnuSep1
        Me.contMnuSep1.Name = "contMnuSep1"
        Me.contMnuSep1.Size = New System.Drawing.Size(139, 6)
        'contMnuInsertRow
        Me.contMnuInsertRow.Name = "contMnuInsertRow"
        Me.contMnuInsertRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuInsertRow.Text = "行の挿入(&I)"
        'contMnuAddRow
        Me.contMnuAddRow.Name = "contMnuAddRow"
        Me.contMnuAddRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuAddRow.Text = "行の追加(&W)"
        'contMnuDeleteRow
        Me.contMnuDeleteRow.Name = "contMnuDeleteRow"
        Me.contMnuDeleteRow.Size = New System.Drawing.Size(142, 22)
        Me.contMnuDeleteRow.Text = "行の削除(&R)"
        'lblInfo
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(449, 116)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(266, 22)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "※技術職員名簿から作成できます。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnInputShinseisha
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 21)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 2
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        'lblTitle
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(346, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(194, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "技術者経歴書"
        'pnlTitleBack
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(351, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(194, 22)
        Me.pnlTitleBack.TabIndex = 1
        'pnlShadow
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(864, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        'frmGijutsushaKeireki
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 761)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbGijutsushaKeireki)
        Me.Controls.Add(Me.mnuGijutsushaKeireki)
        Me.Name = "frmGijutsushaKeireki"
        Me.Text = "技術者経歴書"
        Me.tlbGijutsushaKeireki.ResumeLayout(False)
        Me.tlbGijutsushaKeireki.PerformLayout()
        Me.mnuGijutsushaKeireki.ResumeLayout(False)
        Me.mnuGijutsushaKeireki.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.dgvGijutsushaKeirekiData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contMnuGijutsushaKeireki.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlbGijutsushaKeireki As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnInsertRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGijutsushaKeireki As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents lblDateInfo As System.Windows.Forms.Label
    Friend WithEvents dgvGijutsushaKeirekiData As System.Windows.Forms.DataGridView
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents contMnuGijutsushaKeireki As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contMnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGetShokuin As System.Windows.Forms.Button

End Class
