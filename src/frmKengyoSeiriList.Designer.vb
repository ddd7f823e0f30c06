Partial Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKengyoSeiriList))
        Me.mnuKengyoSeiriList = New System.Windows.Forms.MenuStrip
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
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbKengyoSeiriList = New System.Windows.Forms.ToolStrip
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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.chkAutoSum = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgvKankoGenkaData = New System.Windows.Forms.DataGridView
        Me.contKengyoSeiriList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvUriageKubunData = New System.Windows.Forms.DataGridView
        Me.dgvHiyoKubunData = New System.Windows.Forms.DataGridView
        Me.lblUriageKubun = New System.Windows.Forms.Label
        Me.lblCorpName_Furigana = New System.Windows.Forms.Label
        Me.lblHiyoKubun = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.mnuKengyoSeiriList.SuspendLayout()
        Me.tlbKengyoSeiriList.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.dgvKankoGenkaData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contKengyoSeiriList.SuspendLayout()
        CType(Me.dgvUriageKubunData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHiyoKubunData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuKengyoSeiriList
        '
        Me.mnuKengyoSeiriList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuKengyoSeiriList.Location = New System.Drawing.Point(0, 0)
        Me.mnuKengyoSeiriList.Name = "mnuKengyoSeiriList"
        Me.mnuKengyoSeiriList.Size = New System.Drawing.Size(894, 24)
        Me.mnuKengyoSeiriList.TabIndex = 1
        Me.mnuKengyoSeiriList.Text = "変更届の表紙メニュー"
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(188, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        '
        'tlbKengyoSeiriList
        '
        Me.tlbKengyoSeiriList.AutoSize = False
        Me.tlbKengyoSeiriList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete})
        Me.tlbKengyoSeiriList.Location = New System.Drawing.Point(0, 24)
        Me.tlbKengyoSeiriList.Name = "tlbKengyoSeiriList"
        Me.tlbKengyoSeiriList.Size = New System.Drawing.Size(894, 50)
        Me.tlbKengyoSeiriList.TabIndex = 2
        Me.tlbKengyoSeiriList.Text = "変更届の表紙ツールバー"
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
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(894, 979)
        Me.pnlBase.TabIndex = 3
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.Label5)
        Me.pnlSheet.Controls.Add(Me.Label6)
        Me.pnlSheet.Controls.Add(Me.chkAutoSum)
        Me.pnlSheet.Controls.Add(Me.Label3)
        Me.pnlSheet.Controls.Add(Me.Label2)
        Me.pnlSheet.Controls.Add(Me.Label1)
        Me.pnlSheet.Controls.Add(Me.dgvKankoGenkaData)
        Me.pnlSheet.Controls.Add(Me.dgvUriageKubunData)
        Me.pnlSheet.Controls.Add(Me.dgvHiyoKubunData)
        Me.pnlSheet.Controls.Add(Me.lblUriageKubun)
        Me.pnlSheet.Controls.Add(Me.lblCorpName_Furigana)
        Me.pnlSheet.Controls.Add(Me.lblHiyoKubun)
        Me.pnlSheet.Controls.Add(Me.lblInfo)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(41, 7)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(754, 1062)
        Me.pnlSheet.TabIndex = 0
        '
        'chkAutoSum
        '
        Me.chkAutoSum.AutoSize = True
        Me.chkAutoSum.Location = New System.Drawing.Point(569, 31)
        Me.chkAutoSum.Name = "chkAutoSum"
        Me.chkAutoSum.Size = New System.Drawing.Size(161, 20)
        Me.chkAutoSum.TabIndex = 11
        Me.chkAutoSum.Text = "合計を自動計算する"
        Me.chkAutoSum.UseVisualStyleBackColor = True
        Me.chkAutoSum.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(650, 834)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "（単価：円）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(650, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "（単価：円）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(301, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "（単価：円）"
        '
        'dgvKankoGenkaData
        '
        Me.dgvKankoGenkaData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKankoGenkaData.ContextMenuStrip = Me.contKengyoSeiriList
        Me.dgvKankoGenkaData.Location = New System.Drawing.Point(20, 853)
        Me.dgvKankoGenkaData.Name = "dgvKankoGenkaData"
        Me.dgvKankoGenkaData.RowTemplate.Height = 21
        Me.dgvKankoGenkaData.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvKankoGenkaData.Size = New System.Drawing.Size(710, 183)
        Me.dgvKankoGenkaData.TabIndex = 3
        '
        'contKengyoSeiriList
        '
        Me.contKengyoSeiriList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete})
        Me.contKengyoSeiriList.Name = "contMnuIchiran"
        Me.contKengyoSeiriList.Size = New System.Drawing.Size(134, 92)
        Me.contKengyoSeiriList.Text = "1級監理受講者名簿用コンテキストメニュー"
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
        'dgvUriageKubunData
        '
        Me.dgvUriageKubunData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUriageKubunData.ContextMenuStrip = Me.contKengyoSeiriList
        Me.dgvUriageKubunData.Location = New System.Drawing.Point(20, 87)
        Me.dgvUriageKubunData.Name = "dgvUriageKubunData"
        Me.dgvUriageKubunData.RowTemplate.Height = 21
        Me.dgvUriageKubunData.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvUriageKubunData.Size = New System.Drawing.Size(361, 85)
        Me.dgvUriageKubunData.TabIndex = 1
        '
        'dgvHiyoKubunData
        '
        Me.dgvHiyoKubunData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHiyoKubunData.ContextMenuStrip = Me.contKengyoSeiriList
        Me.dgvHiyoKubunData.Location = New System.Drawing.Point(20, 200)
        Me.dgvHiyoKubunData.Name = "dgvHiyoKubunData"
        Me.dgvHiyoKubunData.RowTemplate.Height = 21
        Me.dgvHiyoKubunData.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvHiyoKubunData.Size = New System.Drawing.Size(710, 624)
        Me.dgvHiyoKubunData.TabIndex = 2
        '
        'lblUriageKubun
        '
        Me.lblUriageKubun.AutoSize = True
        Me.lblUriageKubun.Location = New System.Drawing.Point(17, 68)
        Me.lblUriageKubun.Name = "lblUriageKubun"
        Me.lblUriageKubun.Size = New System.Drawing.Size(127, 16)
        Me.lblUriageKubun.TabIndex = 7
        Me.lblUriageKubun.Text = "1   売上高区分表"
        '
        'lblCorpName_Furigana
        '
        Me.lblCorpName_Furigana.AutoSize = True
        Me.lblCorpName_Furigana.Location = New System.Drawing.Point(17, 834)
        Me.lblCorpName_Furigana.Name = "lblCorpName_Furigana"
        Me.lblCorpName_Furigana.Size = New System.Drawing.Size(223, 16)
        Me.lblCorpName_Furigana.TabIndex = 5
        Me.lblCorpName_Furigana.Text = "3   完成工事原価表（調整計上）"
        '
        'lblHiyoKubun
        '
        Me.lblHiyoKubun.AutoSize = True
        Me.lblHiyoKubun.Location = New System.Drawing.Point(17, 181)
        Me.lblHiyoKubun.Name = "lblHiyoKubun"
        Me.lblHiyoKubun.Size = New System.Drawing.Size(111, 16)
        Me.lblHiyoKubun.TabIndex = 4
        Me.lblHiyoKubun.Text = "2   費用区分表"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(20, 200)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(609, 68)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "(1)税務署への申告による決算科目及び金額は、左欄の建設業法施行規則で定められた勘定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　科目に調整のうえで記入してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2)完成工事原価の欄の科目が記載していない科目も必要に応じて経費を記入してくださ" & _
            "い。"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 25)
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
        Me.lblTitle.Location = New System.Drawing.Point(242, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(179, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "兼業費用等整理表"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(247, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(181, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(685, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(409, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 18)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "　　"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(387, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(231, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "※　　　 の欄は自動計算されます。"
        '
        'frmKengyoSeiriList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 1053)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKengyoSeiriList)
        Me.Controls.Add(Me.mnuKengyoSeiriList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKengyoSeiriList"
        Me.Text = "frmKengyoSeiriList"
        Me.mnuKengyoSeiriList.ResumeLayout(False)
        Me.mnuKengyoSeiriList.PerformLayout()
        Me.tlbKengyoSeiriList.ResumeLayout(False)
        Me.tlbKengyoSeiriList.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.dgvKankoGenkaData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contKengyoSeiriList.ResumeLayout(False)
        CType(Me.dgvUriageKubunData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHiyoKubunData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
