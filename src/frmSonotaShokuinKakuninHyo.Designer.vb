Partial Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSonotaShokuinKakuninHyo))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtReviewDate = New System.Windows.Forms.TextBox()
        Me.pnlOthers = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlOthersMeibo = New System.Windows.Forms.Panel()
        Me.dgvOthersMeibo = New System.Windows.Forms.DataGridView()
        Me.contSonotaShokuinKakuninHyo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.contMnuInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNinzu2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAllNum = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtOthersNum = New System.Windows.Forms.TextBox()
        Me.btnShokuinSansyo2 = New System.Windows.Forms.Button()
        Me.lblOthers = New System.Windows.Forms.Label()
        Me.pnlAcc = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnNinzu1 = New System.Windows.Forms.Button()
        Me.pnlAccMeibo = New System.Windows.Forms.Panel()
        Me.dgvAccMeibo = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAccNum = New System.Windows.Forms.TextBox()
        Me.txtCPANum = New System.Windows.Forms.TextBox()
        Me.btnShokuinSansyo1 = New System.Windows.Forms.Button()
        Me.lblAcc = New System.Windows.Forms.Label()
        Me.pnlGmeiboNum = New System.Windows.Forms.Panel()
        Me.btnCountGmeiboNum = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGmeiboNum = New System.Windows.Forms.TextBox()
        Me.lblGmeiboNum = New System.Windows.Forms.Label()
        Me.btnInputShinseisha = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.tlbSonotaShokuinKakuninHyo = New System.Windows.Forms.ToolStrip()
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
        Me.mnuSonotaShokuinKakuninHyo = New System.Windows.Forms.MenuStrip()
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
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlOthers.SuspendLayout()
        Me.pnlOthersMeibo.SuspendLayout()
        CType(Me.dgvOthersMeibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contSonotaShokuinKakuninHyo.SuspendLayout()
        Me.pnlAcc.SuspendLayout()
        Me.pnlAccMeibo.SuspendLayout()
        CType(Me.dgvAccMeibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGmeiboNum.SuspendLayout()
        Me.tlbSonotaShokuinKakuninHyo.SuspendLayout()
        Me.mnuSonotaShokuinKakuninHyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1007, 676)
        Me.pnlBase.TabIndex = 7
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSheet.Controls.Add(Me.Label13)
        Me.pnlSheet.Controls.Add(Me.txtReviewDate)
        Me.pnlSheet.Controls.Add(Me.pnlOthers)
        Me.pnlSheet.Controls.Add(Me.pnlAcc)
        Me.pnlSheet.Controls.Add(Me.pnlGmeiboNum)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(12, 21)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(973, 648)
        Me.pnlSheet.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(700, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "審査基準日"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtReviewDate
        '
        Me.txtReviewDate.Location = New System.Drawing.Point(794, 62)
        Me.txtReviewDate.Name = "txtReviewDate"
        Me.txtReviewDate.Size = New System.Drawing.Size(154, 23)
        Me.txtReviewDate.TabIndex = 1
        Me.txtReviewDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlOthers
        '
        Me.pnlOthers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOthers.Controls.Add(Me.lblInfo)
        Me.pnlOthers.Controls.Add(Me.pnlOthersMeibo)
        Me.pnlOthers.Controls.Add(Me.btnNinzu2)
        Me.pnlOthers.Controls.Add(Me.Label6)
        Me.pnlOthers.Controls.Add(Me.Label7)
        Me.pnlOthers.Controls.Add(Me.txtAllNum)
        Me.pnlOthers.Controls.Add(Me.Label8)
        Me.pnlOthers.Controls.Add(Me.Label9)
        Me.pnlOthers.Controls.Add(Me.txtOthersNum)
        Me.pnlOthers.Controls.Add(Me.btnShokuinSansyo2)
        Me.pnlOthers.Controls.Add(Me.lblOthers)
        Me.pnlOthers.Location = New System.Drawing.Point(487, 94)
        Me.pnlOthers.Name = "pnlOthers"
        Me.pnlOthers.Size = New System.Drawing.Size(461, 542)
        Me.pnlOthers.TabIndex = 4
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(150, 43)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(298, 66)
        Me.lblInfo.TabIndex = 11
        Me.lblInfo.Text = "※「人数更新」を行うと、下記の表に登録されて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 いる人数から、D,Eを自動で計算します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※E = (A + B + C + D) - (「技術職員名簿記" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   載あり」にチェックの入っている職員数) "
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlOthersMeibo
        '
        Me.pnlOthersMeibo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pnlOthersMeibo.Controls.Add(Me.dgvOthersMeibo)
        Me.pnlOthersMeibo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOthersMeibo.Location = New System.Drawing.Point(0, 168)
        Me.pnlOthersMeibo.Name = "pnlOthersMeibo"
        Me.pnlOthersMeibo.Size = New System.Drawing.Size(459, 372)
        Me.pnlOthersMeibo.TabIndex = 4
        '
        'dgvOthersMeibo
        '
        Me.dgvOthersMeibo.AllowUserToDeleteRows = False
        Me.dgvOthersMeibo.AllowUserToResizeColumns = False
        Me.dgvOthersMeibo.AllowUserToResizeRows = False
        Me.dgvOthersMeibo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvOthersMeibo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOthersMeibo.ContextMenuStrip = Me.contSonotaShokuinKakuninHyo
        Me.dgvOthersMeibo.GridColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvOthersMeibo.Location = New System.Drawing.Point(3, 3)
        Me.dgvOthersMeibo.Name = "dgvOthersMeibo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOthersMeibo.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvOthersMeibo.RowTemplate.Height = 21
        Me.dgvOthersMeibo.Size = New System.Drawing.Size(272, 114)
        Me.dgvOthersMeibo.TabIndex = 0
        '
        'contSonotaShokuinKakuninHyo
        '
        Me.contSonotaShokuinKakuninHyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSep1, Me.contMnuInsertRow, Me.contMnuAddRow, Me.contMnuDeleteRow})
        Me.contSonotaShokuinKakuninHyo.Name = "contMnuIchiran"
        Me.contSonotaShokuinKakuninHyo.Size = New System.Drawing.Size(143, 164)
        Me.contSonotaShokuinKakuninHyo.Text = "1級監理受講者名簿用コンテキストメニュー"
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
        'btnNinzu2
        '
        Me.btnNinzu2.Location = New System.Drawing.Point(9, 79)
        Me.btnNinzu2.Name = "btnNinzu2"
        Me.btnNinzu2.Size = New System.Drawing.Size(135, 30)
        Me.btnNinzu2.TabIndex = 1
        Me.btnNinzu2.Text = "人数更新"
        Me.btnNinzu2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(295, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "人"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(227, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "E　建設業に従事する職員数合計"
        '
        'txtAllNum
        '
        Me.txtAllNum.Location = New System.Drawing.Point(239, 139)
        Me.txtAllNum.MaxLength = 4
        Me.txtAllNum.Name = "txtAllNum"
        Me.txtAllNum.Size = New System.Drawing.Size(50, 23)
        Me.txtAllNum.TabIndex = 3
        Me.txtAllNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(186, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "人"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "D　その他職員数"
        '
        'txtOthersNum
        '
        Me.txtOthersNum.Location = New System.Drawing.Point(130, 112)
        Me.txtOthersNum.MaxLength = 4
        Me.txtOthersNum.Name = "txtOthersNum"
        Me.txtOthersNum.Size = New System.Drawing.Size(50, 23)
        Me.txtOthersNum.TabIndex = 2
        Me.txtOthersNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnShokuinSansyo2
        '
        Me.btnShokuinSansyo2.Location = New System.Drawing.Point(9, 43)
        Me.btnShokuinSansyo2.Name = "btnShokuinSansyo2"
        Me.btnShokuinSansyo2.Size = New System.Drawing.Size(135, 30)
        Me.btnShokuinSansyo2.TabIndex = 0
        Me.btnShokuinSansyo2.Text = "職員名簿参照(&S)"
        Me.btnShokuinSansyo2.UseVisualStyleBackColor = True
        '
        'lblOthers
        '
        Me.lblOthers.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblOthers.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOthers.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblOthers.Location = New System.Drawing.Point(0, 0)
        Me.lblOthers.Name = "lblOthers"
        Me.lblOthers.Size = New System.Drawing.Size(459, 40)
        Me.lblOthers.TabIndex = 0
        Me.lblOthers.Text = "３．建設業に従事するその他職員数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　（※今後青森県に指名願を提出する予定がある場合のみ記載）"
        Me.lblOthers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAcc
        '
        Me.pnlAcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAcc.Controls.Add(Me.Label11)
        Me.pnlAcc.Controls.Add(Me.btnNinzu1)
        Me.pnlAcc.Controls.Add(Me.pnlAccMeibo)
        Me.pnlAcc.Controls.Add(Me.Label3)
        Me.pnlAcc.Controls.Add(Me.Label5)
        Me.pnlAcc.Controls.Add(Me.Label1)
        Me.pnlAcc.Controls.Add(Me.Label2)
        Me.pnlAcc.Controls.Add(Me.txtAccNum)
        Me.pnlAcc.Controls.Add(Me.txtCPANum)
        Me.pnlAcc.Controls.Add(Me.btnShokuinSansyo1)
        Me.pnlAcc.Controls.Add(Me.lblAcc)
        Me.pnlAcc.Location = New System.Drawing.Point(20, 175)
        Me.pnlAcc.Name = "pnlAcc"
        Me.pnlAcc.Size = New System.Drawing.Size(461, 461)
        Me.pnlAcc.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Info
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(147, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(309, 66)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "※保有資格が二項目とも該当する場合は、「公" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   認会計士等」を選択してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※「人数更新」を行うと、下記" &
    "の表に登録されて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 いる人数から、B,Cを自動で計算します。"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNinzu1
        '
        Me.btnNinzu1.Location = New System.Drawing.Point(6, 64)
        Me.btnNinzu1.Name = "btnNinzu1"
        Me.btnNinzu1.Size = New System.Drawing.Size(135, 30)
        Me.btnNinzu1.TabIndex = 1
        Me.btnNinzu1.Text = "人数更新"
        Me.btnNinzu1.UseVisualStyleBackColor = True
        '
        'pnlAccMeibo
        '
        Me.pnlAccMeibo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pnlAccMeibo.Controls.Add(Me.dgvAccMeibo)
        Me.pnlAccMeibo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAccMeibo.Location = New System.Drawing.Point(0, 153)
        Me.pnlAccMeibo.Name = "pnlAccMeibo"
        Me.pnlAccMeibo.Size = New System.Drawing.Size(459, 306)
        Me.pnlAccMeibo.TabIndex = 4
        '
        'dgvAccMeibo
        '
        Me.dgvAccMeibo.AllowUserToDeleteRows = False
        Me.dgvAccMeibo.AllowUserToResizeColumns = False
        Me.dgvAccMeibo.AllowUserToResizeRows = False
        Me.dgvAccMeibo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAccMeibo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccMeibo.ContextMenuStrip = Me.contSonotaShokuinKakuninHyo
        Me.dgvAccMeibo.GridColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvAccMeibo.Location = New System.Drawing.Point(3, 3)
        Me.dgvAccMeibo.Name = "dgvAccMeibo"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAccMeibo.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvAccMeibo.RowTemplate.Height = 21
        Me.dgvAccMeibo.Size = New System.Drawing.Size(272, 112)
        Me.dgvAccMeibo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(300, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "人"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(235, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "C　二級登録経理試験合格者の数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(219, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "人"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "B　公認会計士等の数"
        '
        'txtAccNum
        '
        Me.txtAccNum.Location = New System.Drawing.Point(244, 124)
        Me.txtAccNum.MaxLength = 4
        Me.txtAccNum.Name = "txtAccNum"
        Me.txtAccNum.Size = New System.Drawing.Size(50, 23)
        Me.txtAccNum.TabIndex = 3
        Me.txtAccNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCPANum
        '
        Me.txtCPANum.Location = New System.Drawing.Point(163, 97)
        Me.txtCPANum.MaxLength = 4
        Me.txtCPANum.Name = "txtCPANum"
        Me.txtCPANum.Size = New System.Drawing.Size(50, 23)
        Me.txtCPANum.TabIndex = 2
        Me.txtCPANum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnShokuinSansyo1
        '
        Me.btnShokuinSansyo1.Location = New System.Drawing.Point(6, 28)
        Me.btnShokuinSansyo1.Name = "btnShokuinSansyo1"
        Me.btnShokuinSansyo1.Size = New System.Drawing.Size(135, 30)
        Me.btnShokuinSansyo1.TabIndex = 0
        Me.btnShokuinSansyo1.Text = "職員名簿参照(&K)"
        Me.btnShokuinSansyo1.UseVisualStyleBackColor = True
        '
        'lblAcc
        '
        Me.lblAcc.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblAcc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAcc.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblAcc.Location = New System.Drawing.Point(0, 0)
        Me.lblAcc.Name = "lblAcc"
        Me.lblAcc.Size = New System.Drawing.Size(459, 25)
        Me.lblAcc.TabIndex = 2
        Me.lblAcc.Text = "２．建設業に従事する経理資格保有職員数　（※記載必須）"
        Me.lblAcc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlGmeiboNum
        '
        Me.pnlGmeiboNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGmeiboNum.Controls.Add(Me.btnCountGmeiboNum)
        Me.pnlGmeiboNum.Controls.Add(Me.Label4)
        Me.pnlGmeiboNum.Controls.Add(Me.Label10)
        Me.pnlGmeiboNum.Controls.Add(Me.txtGmeiboNum)
        Me.pnlGmeiboNum.Controls.Add(Me.lblGmeiboNum)
        Me.pnlGmeiboNum.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlGmeiboNum.Location = New System.Drawing.Point(20, 94)
        Me.pnlGmeiboNum.Name = "pnlGmeiboNum"
        Me.pnlGmeiboNum.Size = New System.Drawing.Size(461, 75)
        Me.pnlGmeiboNum.TabIndex = 2
        '
        'btnCountGmeiboNum
        '
        Me.btnCountGmeiboNum.Location = New System.Drawing.Point(293, 34)
        Me.btnCountGmeiboNum.Name = "btnCountGmeiboNum"
        Me.btnCountGmeiboNum.Size = New System.Drawing.Size(148, 30)
        Me.btnCountGmeiboNum.TabIndex = 1
        Me.btnCountGmeiboNum.Text = "技術職員名簿参照"
        Me.btnCountGmeiboNum.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(263, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "人"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(189, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "A　技術職員名簿記載人数"
        '
        'txtGmeiboNum
        '
        Me.txtGmeiboNum.Location = New System.Drawing.Point(207, 38)
        Me.txtGmeiboNum.MaxLength = 4
        Me.txtGmeiboNum.Name = "txtGmeiboNum"
        Me.txtGmeiboNum.Size = New System.Drawing.Size(50, 23)
        Me.txtGmeiboNum.TabIndex = 0
        Me.txtGmeiboNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGmeiboNum
        '
        Me.lblGmeiboNum.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblGmeiboNum.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGmeiboNum.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblGmeiboNum.Location = New System.Drawing.Point(0, 0)
        Me.lblGmeiboNum.Name = "lblGmeiboNum"
        Me.lblGmeiboNum.Size = New System.Drawing.Size(459, 25)
        Me.lblGmeiboNum.TabIndex = 0
        Me.lblGmeiboNum.Text = "１．技術職員数　（※記載必須）"
        Me.lblGmeiboNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblTitle.Location = New System.Drawing.Point(152, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(347, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業に従事するその他職員等確認票"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(157, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(347, 22)
        Me.pnlTitleBack.TabIndex = 1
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
        'tlbSonotaShokuinKakuninHyo
        '
        Me.tlbSonotaShokuinKakuninHyo.AutoSize = False
        Me.tlbSonotaShokuinKakuninHyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnInsertRow, Me.tlbBtnAddRow, Me.tlbBtnDeleteRow})
        Me.tlbSonotaShokuinKakuninHyo.Location = New System.Drawing.Point(0, 24)
        Me.tlbSonotaShokuinKakuninHyo.Name = "tlbSonotaShokuinKakuninHyo"
        Me.tlbSonotaShokuinKakuninHyo.Size = New System.Drawing.Size(1007, 50)
        Me.tlbSonotaShokuinKakuninHyo.TabIndex = 9
        Me.tlbSonotaShokuinKakuninHyo.Text = "建設業に係る訂正の届出書ツールバー"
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
        'mnuSonotaShokuinKakuninHyo
        '
        Me.mnuSonotaShokuinKakuninHyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuSonotaShokuinKakuninHyo.Location = New System.Drawing.Point(0, 0)
        Me.mnuSonotaShokuinKakuninHyo.Name = "mnuSonotaShokuinKakuninHyo"
        Me.mnuSonotaShokuinKakuninHyo.Size = New System.Drawing.Size(1007, 24)
        Me.mnuSonotaShokuinKakuninHyo.TabIndex = 8
        Me.mnuSonotaShokuinKakuninHyo.Text = "建設業に係る訂正の届出書メニュー"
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
        'frmSonotaShokuinKakuninHyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 750)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbSonotaShokuinKakuninHyo)
        Me.Controls.Add(Me.mnuSonotaShokuinKakuninHyo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSonotaShokuinKakuninHyo"
        Me.Text = "建設業に従事するその他職員等確認票"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlOthers.ResumeLayout(False)
        Me.pnlOthers.PerformLayout()
        Me.pnlOthersMeibo.ResumeLayout(False)
        CType(Me.dgvOthersMeibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contSonotaShokuinKakuninHyo.ResumeLayout(False)
        Me.pnlAcc.ResumeLayout(False)
        Me.pnlAcc.PerformLayout()
        Me.pnlAccMeibo.ResumeLayout(False)
        CType(Me.dgvAccMeibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGmeiboNum.ResumeLayout(False)
        Me.pnlGmeiboNum.PerformLayout()
        Me.tlbSonotaShokuinKakuninHyo.ResumeLayout(False)
        Me.tlbSonotaShokuinKakuninHyo.PerformLayout()
        Me.mnuSonotaShokuinKakuninHyo.ResumeLayout(False)
        Me.mnuSonotaShokuinKakuninHyo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
