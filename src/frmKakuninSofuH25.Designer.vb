Partial Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKakuninSofuH25))
        Me.mnuKakuninSofu = New System.Windows.Forms.MenuStrip()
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
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditInsertPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditAddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewTopPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrevPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNextPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLastPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbKakuninSofu1 = New System.Windows.Forms.ToolStrip()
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
        Me.tlbBtnViewTopPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewPrevPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewNextPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnViewLastPage = New System.Windows.Forms.ToolStripButton()
        Me.splContBase = New System.Windows.Forms.SplitContainer()
        Me.btnGetEigyosho = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lstJuEigyosho = New System.Windows.Forms.ListBox()
        Me.rdoEditJuEigyosho = New System.Windows.Forms.RadioButton()
        Me.rdoEditShuEigyosho = New System.Windows.Forms.RadioButton()
        Me.pnlCaution = New System.Windows.Forms.Panel()
        Me.lblCaution = New System.Windows.Forms.Label()
        Me.pnlSheet = New System.Windows.Forms.Panel()
        Me.lblPrtShinseiDate = New System.Windows.Forms.Label()
        Me.pnlCommon = New System.Windows.Forms.Panel()
        Me.pnlOfficeDocument = New System.Windows.Forms.Panel()
        Me.chkOfficeDocMap = New System.Windows.Forms.CheckBox()
        Me.chkOfficeDocChintai = New System.Windows.Forms.CheckBox()
        Me.chkOfficeDocPic = New System.Windows.Forms.CheckBox()
        Me.chkOfficeDocToki = New System.Windows.Forms.CheckBox()
        Me.lblOfficeDocument = New System.Windows.Forms.Label()
        Me.pnlHokenKanyu = New System.Windows.Forms.Panel()
        Me.chkHokenKanyuTsuchisho = New System.Windows.Forms.CheckBox()
        Me.chkHokenKanyuRyoshusho = New System.Windows.Forms.CheckBox()
        Me.lblHokenKanyu = New System.Windows.Forms.Label()
        Me.pnlSennin3 = New System.Windows.Forms.Panel()
        Me.chkSenninKeiken3_2 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken3_1 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken3_0 = New System.Windows.Forms.CheckBox()
        Me.lblSenninKeiken3 = New System.Windows.Forms.Label()
        Me.txtSenninHokenOr3 = New System.Windows.Forms.TextBox()
        Me.lblSenninHokenOr3 = New System.Windows.Forms.Label()
        Me.chkSenninHoken3 = New System.Windows.Forms.CheckBox()
        Me.txtSenninJuminhyoOr3 = New System.Windows.Forms.TextBox()
        Me.lblSenninJuminhyoOr3 = New System.Windows.Forms.Label()
        Me.chkSenninJuminhyo3 = New System.Windows.Forms.CheckBox()
        Me.lblSenninJokin3 = New System.Windows.Forms.Label()
        Me.lblSenninSei3 = New System.Windows.Forms.Label()
        Me.txtSenninBirthday3 = New System.Windows.Forms.TextBox()
        Me.lblSenninBirthday3 = New System.Windows.Forms.Label()
        Me.cboSenninName3 = New System.Windows.Forms.ComboBox()
        Me.lblSenninName3 = New System.Windows.Forms.Label()
        Me.lblSennin3 = New System.Windows.Forms.Label()
        Me.pnlSennin2 = New System.Windows.Forms.Panel()
        Me.chkSenninKeiken2_2 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken2_1 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken2_0 = New System.Windows.Forms.CheckBox()
        Me.lblSenninKeiken2 = New System.Windows.Forms.Label()
        Me.txtSenninHokenOr2 = New System.Windows.Forms.TextBox()
        Me.lblSenninHokenOr2 = New System.Windows.Forms.Label()
        Me.chkSenninHoken2 = New System.Windows.Forms.CheckBox()
        Me.txtSenninJuminhyoOr2 = New System.Windows.Forms.TextBox()
        Me.lblSenninJuminhyoOr2 = New System.Windows.Forms.Label()
        Me.chkSenninJuminhyo2 = New System.Windows.Forms.CheckBox()
        Me.lblSenninJokin2 = New System.Windows.Forms.Label()
        Me.lblSenninSei2 = New System.Windows.Forms.Label()
        Me.txtSenninBirthday2 = New System.Windows.Forms.TextBox()
        Me.lblSenninBirthday2 = New System.Windows.Forms.Label()
        Me.cboSenninName2 = New System.Windows.Forms.ComboBox()
        Me.lblSenninName2 = New System.Windows.Forms.Label()
        Me.lblSennin2 = New System.Windows.Forms.Label()
        Me.pnlSennin1 = New System.Windows.Forms.Panel()
        Me.chkSenninKeiken1_2 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken1_1 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken1_0 = New System.Windows.Forms.CheckBox()
        Me.lblSenninKeiken1 = New System.Windows.Forms.Label()
        Me.txtSenninHokenOr1 = New System.Windows.Forms.TextBox()
        Me.lblSenninHokenOr1 = New System.Windows.Forms.Label()
        Me.chkSenninHoken1 = New System.Windows.Forms.CheckBox()
        Me.txtSenninJuminhyoOr1 = New System.Windows.Forms.TextBox()
        Me.lblSenninJuminhyoOr1 = New System.Windows.Forms.Label()
        Me.chkSenninJuminhyo1 = New System.Windows.Forms.CheckBox()
        Me.lblSenninJokin1 = New System.Windows.Forms.Label()
        Me.lblSenninSei1 = New System.Windows.Forms.Label()
        Me.txtSenninBirthday1 = New System.Windows.Forms.TextBox()
        Me.lblSenninBirthday1 = New System.Windows.Forms.Label()
        Me.cboSenninName1 = New System.Windows.Forms.ComboBox()
        Me.lblSenninName1 = New System.Windows.Forms.Label()
        Me.lblSennin1 = New System.Windows.Forms.Label()
        Me.pnlSennin0 = New System.Windows.Forms.Panel()
        Me.chkSenninKeiken0_2 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken0_1 = New System.Windows.Forms.CheckBox()
        Me.chkSenninKeiken0_0 = New System.Windows.Forms.CheckBox()
        Me.lblSenninKeiken0 = New System.Windows.Forms.Label()
        Me.txtSenninHokenOr0 = New System.Windows.Forms.TextBox()
        Me.lblSenninHokenOr0 = New System.Windows.Forms.Label()
        Me.chkSenninHoken0 = New System.Windows.Forms.CheckBox()
        Me.txtSenninJuminhyoOr0 = New System.Windows.Forms.TextBox()
        Me.lblSenninJuminhyoOr0 = New System.Windows.Forms.Label()
        Me.chkSenninJuminhyo0 = New System.Windows.Forms.CheckBox()
        Me.lblSenninJokin0 = New System.Windows.Forms.Label()
        Me.lblSenninSei0 = New System.Windows.Forms.Label()
        Me.txtSenninBirthday0 = New System.Windows.Forms.TextBox()
        Me.lblSenninBirthday0 = New System.Windows.Forms.Label()
        Me.cboSenninName0 = New System.Windows.Forms.ComboBox()
        Me.lblSenninName0 = New System.Windows.Forms.Label()
        Me.lblSennin0 = New System.Windows.Forms.Label()
        Me.pnlShiyonin = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkShiyoninIninjo = New System.Windows.Forms.CheckBox()
        Me.txtShiyoninHokenOr = New System.Windows.Forms.TextBox()
        Me.lblShiyoninHokenOr = New System.Windows.Forms.Label()
        Me.chkShiyoninHoken = New System.Windows.Forms.CheckBox()
        Me.txtShiyoninJuminhyoOr = New System.Windows.Forms.TextBox()
        Me.lblShiyoninJuminhyoOr = New System.Windows.Forms.Label()
        Me.chkShiyoninJuminhyo = New System.Windows.Forms.CheckBox()
        Me.lblShiyoninJokin = New System.Windows.Forms.Label()
        Me.lblShiyoninSei = New System.Windows.Forms.Label()
        Me.txtShiyoninBirthday = New System.Windows.Forms.TextBox()
        Me.lblShiyoninBirthday = New System.Windows.Forms.Label()
        Me.cboShiyoninName = New System.Windows.Forms.ComboBox()
        Me.lblShiyoninName = New System.Windows.Forms.Label()
        Me.lblShiyonin = New System.Windows.Forms.Label()
        Me.pnlSekininsha = New System.Windows.Forms.Panel()
        Me.txtSekininshaKyokaOr = New System.Windows.Forms.TextBox()
        Me.lblSekininshaKyokaOr = New System.Windows.Forms.Label()
        Me.chkSekininshaKyoka = New System.Windows.Forms.CheckBox()
        Me.txtSekininshaTokiOr = New System.Windows.Forms.TextBox()
        Me.lblSekininshaTokiOr = New System.Windows.Forms.Label()
        Me.chkSekininshaToki = New System.Windows.Forms.CheckBox()
        Me.lblSekininshaKeiken = New System.Windows.Forms.Label()
        Me.txtSekininshaHokenOr = New System.Windows.Forms.TextBox()
        Me.lblSekininshaHokenOr = New System.Windows.Forms.Label()
        Me.chkSekininshaHoken = New System.Windows.Forms.CheckBox()
        Me.txtSekininshaJuminhyoOr = New System.Windows.Forms.TextBox()
        Me.lblSekininshaJuminhyoOr = New System.Windows.Forms.Label()
        Me.chkSekininshaJuminhyo = New System.Windows.Forms.CheckBox()
        Me.lblSekininshaJokin = New System.Windows.Forms.Label()
        Me.lblSekininshaSei = New System.Windows.Forms.Label()
        Me.txtSekininshaBirthday = New System.Windows.Forms.TextBox()
        Me.lblSekininshaBirthday = New System.Windows.Forms.Label()
        Me.cboSekininshaName = New System.Windows.Forms.ComboBox()
        Me.lblSekininshaName = New System.Windows.Forms.Label()
        Me.lblSekininsha = New System.Windows.Forms.Label()
        Me.pnlOfficeData = New System.Windows.Forms.Panel()
        Me.txtOfficeAddress = New System.Windows.Forms.TextBox()
        Me.lblOfficeAddress = New System.Windows.Forms.Label()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.lblOfficeName = New System.Windows.Forms.Label()
        Me.pnlKyokaNum = New System.Windows.Forms.Panel()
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
        Me.cboPrtShinseiDate = New System.Windows.Forms.ComboBox()
        Me.txtSubmitDate = New System.Windows.Forms.TextBox()
        Me.lblSubmitDate = New System.Windows.Forms.Label()
        Me.lblEditingOffice = New System.Windows.Forms.Label()
        Me.lblListInfo = New System.Windows.Forms.Label()
        Me.btnPrevCopy = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTitleBack = New System.Windows.Forms.Panel()
        Me.pnlShadow = New System.Windows.Forms.Panel()
        Me.tlbKakuninSofu2 = New System.Windows.Forms.ToolStrip()
        Me.tlbBtnInsertPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnAddPage = New System.Windows.Forms.ToolStripButton()
        Me.tlbBtnDeletePage = New System.Windows.Forms.ToolStripButton()
        Me.mnuKakuninSofu.SuspendLayout()
        Me.tlbKakuninSofu1.SuspendLayout()
        Me.splContBase.Panel1.SuspendLayout()
        Me.splContBase.Panel2.SuspendLayout()
        Me.splContBase.SuspendLayout()
        Me.pnlCaution.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlCommon.SuspendLayout()
        Me.pnlOfficeDocument.SuspendLayout()
        Me.pnlHokenKanyu.SuspendLayout()
        Me.pnlSennin3.SuspendLayout()
        Me.pnlSennin2.SuspendLayout()
        Me.pnlSennin1.SuspendLayout()
        Me.pnlSennin0.SuspendLayout()
        Me.pnlShiyonin.SuspendLayout()
        Me.pnlSekininsha.SuspendLayout()
        Me.pnlOfficeData.SuspendLayout()
        Me.pnlKyokaNum.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.tlbKakuninSofu2.SuspendLayout()
        Me.SuspendLayout()
        'mnuKakuninSofu
        Me.mnuKakuninSofu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPEdit, Me.mnuView})
        Me.mnuKakuninSofu.Location = New System.Drawing.Point(0, 0)
        Me.mnuKakuninSofu.Name = "mnuKakuninSofu"
        Me.mnuKakuninSofu.Size = New System.Drawing.Size(1042, 24)
        Me.mnuKakuninSofu.TabIndex = 0
        Me.mnuKakuninSofu.Text = "建設業許可申請等に係る確認資料の送付についてメニュー"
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.mnuEdit.Text = "編集(&E)"
        'mnuEditCut
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        'mnuEditCopy
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        'mnuEditPaste
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        'mnuEditDelete
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        'mnuSep3
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(188, 6)
        'mnuEditSelectAll
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(191, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        'mnuPEdit
        Me.mnuPEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPEditInsertPage, Me.mnuPEditAddPage, Me.mnuPEditDeletePage})
        Me.mnuPEdit.Name = "mnuPEdit"
        Me.mnuPEdit.Size = New System.Drawing.Size(90, 20)
        Me.mnuPEdit.Text = "ページ編集(&P)"
        'mnuPEditInsertPage
        Me.mnuPEditInsertPage.Name = "mnuPEditInsertPage"
        Me.mnuPEditInsertPage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditInsertPage.Text = "ページの挿入(&I)"
        'mnuPEditAddPage
        Me.mnuPEditAddPage.Name = "mnuPEditAddPage"
        Me.mnuPEditAddPage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditAddPage.Text = "ページの追加(&A)"
        'mnuPEditDeletePage
        Me.mnuPEditDeletePage.Name = "mnuPEditDeletePage"
        Me.mnuPEditDeletePage.Size = New System.Drawing.Size(157, 22)
        Me.mnuPEditDeletePage.Text = "ページの削除(&D)"
        'mnuView
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewTopPage, Me.mnuViewPrevPage, Me.mnuViewNextPage, Me.mnuViewLastPage})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(61, 20)
        Me.mnuView.Text = "表示(&V)"
        'mnuViewTopPage
        Me.mnuViewTopPage.Name = "mnuViewTopPage"
        Me.mnuViewTopPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewTopPage.Text = "先頭ページ(&T)"
        'mnuViewPrevPage
        Me.mnuViewPrevPage.Name = "mnuViewPrevPage"
        Me.mnuViewPrevPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewPrevPage.Text = "前のページ(&P)"
        'mnuViewNextPage
        Me.mnuViewNextPage.Name = "mnuViewNextPage"
        Me.mnuViewNextPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewNextPage.Text = "次のページ(&N)"
        'mnuViewLastPage
        Me.mnuViewLastPage.Name = "mnuViewLastPage"
        Me.mnuViewLastPage.Size = New System.Drawing.Size(146, 22)
        Me.mnuViewLastPage.Text = "最終ページ(&L)"
        'tlbKakuninSofu1
        Me.tlbKakuninSofu1.AutoSize = False
        Me.tlbKakuninSofu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete, Me.tlbSep4, Me.tlbBtnViewTopPage, Me.tlbBtnViewPrevPage, Me.tlbBtnViewNextPage, Me.tlbBtnViewLastPage})
        Me.tlbKakuninSofu1.Location = New System.Drawing.Point(0, 24)
        Me.tlbKakuninSofu1.Name = "tlbKakuninSofu1"
        Me.tlbKakuninSofu1.Size = New System.Drawing.Size(1042, 50)
        Me.tlbKakuninSofu1.TabIndex = 1
        Me.tlbKakuninSofu1.Text = "建設業許可申請等に係る確認資料の送付についてツールバー1"
        'tlbBtnExit
        Me.tlbBtnExit.AutoSize = False
        Me.tlbBtnExit.Image = CType(resources.GetObject("tlbBtnExit.Image"), System.Drawing.Image)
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
        Me.tlbBtnSave.Image = CType(resources.GetObject("tlbBtnSave.Image"), System.Drawing.Image)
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
        Me.tlbBtnPrint.Image = CType(resources.GetObject("tlbBtnPrint.Image"), System.Drawing.Image)
        Me.tlbBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPrint.Name = "tlbBtnPrint"
        Me.tlbBtnPrint.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPrint.Text = "印刷"
        Me.tlbBtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPrint.ToolTipText = "表示している書類を印刷します"
        'tlbBtnPreview
        Me.tlbBtnPreview.AutoSize = False
        Me.tlbBtnPreview.Image = CType(resources.GetObject("tlbBtnPreview.Image"), System.Drawing.Image)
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
        Me.tlbBtnCut.Image = CType(resources.GetObject("tlbBtnCut.Image"), System.Drawing.Image)
        Me.tlbBtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCut.Name = "tlbBtnCut"
        Me.tlbBtnCut.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCut.Text = "切り取り"
        Me.tlbBtnCut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCut.ToolTipText = "選択範囲を切り取ります"
        'tlbBtnCopy
        Me.tlbBtnCopy.AutoSize = False
        Me.tlbBtnCopy.Image = CType(resources.GetObject("tlbBtnCopy.Image"), System.Drawing.Image)
        Me.tlbBtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnCopy.Name = "tlbBtnCopy"
        Me.tlbBtnCopy.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnCopy.Text = "コピー"
        Me.tlbBtnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnCopy.ToolTipText = "選択範囲をコピーします"
        'tlbBtnPaste
        Me.tlbBtnPaste.AutoSize = False
        Me.tlbBtnPaste.Image = CType(resources.GetObject("tlbBtnPaste.Image"), System.Drawing.Image)
        Me.tlbBtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnPaste.Name = "tlbBtnPaste"
        Me.tlbBtnPaste.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnPaste.Text = "貼り付け"
        Me.tlbBtnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnPaste.ToolTipText = "コピーした内容を貼り付けます"
        'tlbBtnDelete
        Me.tlbBtnDelete.AutoSize = False
        Me.tlbBtnDelete.Image = CType(resources.GetObject("tlbBtnDelete.Image"), System.Drawing.Image)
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
        'tlbBtnViewTopPage
        Me.tlbBtnViewTopPage.AutoSize = False
        Me.tlbBtnViewTopPage.Image = CType(resources.GetObject("tlbBtnViewTopPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewTopPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewTopPage.Name = "tlbBtnViewTopPage"
        Me.tlbBtnViewTopPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewTopPage.Text = "先頭ページ"
        Me.tlbBtnViewTopPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewTopPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewTopPage.ToolTipText = "先頭ページに移動します"
        'tlbBtnViewPrevPage
        Me.tlbBtnViewPrevPage.AutoSize = False
        Me.tlbBtnViewPrevPage.Image = CType(resources.GetObject("tlbBtnViewPrevPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewPrevPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewPrevPage.Name = "tlbBtnViewPrevPage"
        Me.tlbBtnViewPrevPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewPrevPage.Text = "前のページ"
        Me.tlbBtnViewPrevPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewPrevPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewPrevPage.ToolTipText = "前のページに移動します"
        'tlbBtnViewNextPage
        Me.tlbBtnViewNextPage.AutoSize = False
        Me.tlbBtnViewNextPage.Image = CType(resources.GetObject("tlbBtnViewNextPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewNextPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewNextPage.Name = "tlbBtnViewNextPage"
        Me.tlbBtnViewNextPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewNextPage.Text = "次のページ"
        Me.tlbBtnViewNextPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewNextPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewNextPage.ToolTipText = "次のページに移動します"
        'tlbBtnViewLastPage
        Me.tlbBtnViewLastPage.AutoSize = False
        Me.tlbBtnViewLastPage.Image = CType(resources.GetObject("tlbBtnViewLastPage.Image"), System.Drawing.Image)
        Me.tlbBtnViewLastPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnViewLastPage.Name = "tlbBtnViewLastPage"
        Me.tlbBtnViewLastPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnViewLastPage.Text = "最終ページ"
        Me.tlbBtnViewLastPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnViewLastPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnViewLastPage.ToolTipText = "最終ページに移動します"
        'splContBase
        Me.splContBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContBase.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splContBase.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.splContBase.IsSplitterFixed = True
        Me.splContBase.Location = New System.Drawing.Point(0, 124)
        Me.splContBase.Name = "splContBase"
        'splContBase.Panel1
        Me.splContBase.Panel1.Controls.Add(Me.btnGetEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.lblInfo)
        Me.splContBase.Panel1.Controls.Add(Me.btnDown)
        Me.splContBase.Panel1.Controls.Add(Me.btnUp)
        Me.splContBase.Panel1.Controls.Add(Me.btnDelete)
        Me.splContBase.Panel1.Controls.Add(Me.btnAdd)
        Me.splContBase.Panel1.Controls.Add(Me.lstJuEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.rdoEditJuEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.rdoEditShuEigyosho)
        'splContBase.Panel2
        Me.splContBase.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.splContBase.Panel2.Controls.Add(Me.pnlCaution)
        Me.splContBase.Panel2.Controls.Add(Me.pnlSheet)
        Me.splContBase.Panel2.Controls.Add(Me.pnlShadow)
        Me.splContBase.Size = New System.Drawing.Size(1042, 921)
        Me.splContBase.SplitterDistance = 235
        Me.splContBase.TabIndex = 3
        Me.splContBase.TabStop = false
        'btnGetEigyosho
        Me.btnGetEigyosho.Location = New System.Drawing.Point(22, 25)
        Me.btnGetEigyosho.Name = "btnGetEigyosho"
        Me.btnGetEigyosho.Size = New System.Drawing.Size(196, 30)
        Me.btnGetEigyosho.TabIndex = 0
        Me.btnGetEigyosho.Text = "営業所マスタ参照(&E)"
        Me.btnGetEigyosho.UseVisualStyleBackColor = True
        'lblInfo
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.ForeColor = System.Drawing.Color.Red
        Me.lblInfo.Location = New System.Drawing.Point(25, 221)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(190, 32)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "追加ボタンで従たる営業所を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加できます。"
        'btnDown
        Me.btnDown.Location = New System.Drawing.Point(123, 178)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(95, 30)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "下へ(&W)"
        Me.btnDown.UseVisualStyleBackColor = True
        'btnUp
        Me.btnUp.Location = New System.Drawing.Point(22, 178)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(95, 30)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "上へ(&U)"
        Me.btnUp.UseVisualStyleBackColor = True
        'btnDelete
        Me.btnDelete.Location = New System.Drawing.Point(123, 142)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(95, 30)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "削除(&D)"
        Me.btnDelete.UseVisualStyleBackColor = True
        'btnAdd
        Me.btnAdd.Location = New System.Drawing.Point(22, 142)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(95, 30)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "追加(&A)"
        Me.btnAdd.UseVisualStyleBackColor = True
        'lstJuEigyosho
        Me.lstJuEigyosho.FormattingEnabled = True
        Me.lstJuEigyosho.HorizontalScrollbar = True
        Me.lstJuEigyosho.ItemHeight = 16
        Me.lstJuEigyosho.Location = New System.Drawing.Point(20, 214)
        Me.lstJuEigyosho.Name = "lstJuEigyosho"
        Me.lstJuEigyosho.Size = New System.Drawing.Size(200, 420)
        Me.lstJuEigyosho.TabIndex = 3
        'rdoEditJuEigyosho
        Me.rdoEditJuEigyosho.AutoSize = True
        Me.rdoEditJuEigyosho.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoEditJuEigyosho.Location = New System.Drawing.Point(20, 106)
        Me.rdoEditJuEigyosho.Name = "rdoEditJuEigyosho"
        Me.rdoEditJuEigyosho.Size = New System.Drawing.Size(206, 23)
        Me.rdoEditJuEigyosho.TabIndex = 2
        Me.rdoEditJuEigyosho.Text = "従たる営業所を編集(&J)"
        Me.rdoEditJuEigyosho.UseVisualStyleBackColor = True
        'rdoEditShuEigyosho
        Me.rdoEditShuEigyosho.AutoSize = True
        Me.rdoEditShuEigyosho.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoEditShuEigyosho.Location = New System.Drawing.Point(20, 75)
        Me.rdoEditShuEigyosho.Name = "rdoEditShuEigyosho"
        Me.rdoEditShuEigyosho.Size = New System.Drawing.Size(207, 23)
        Me.rdoEditShuEigyosho.TabIndex = 1
        Me.rdoEditShuEigyosho.Text = "主たる営業所を編集(&S)"
        Me.rdoEditShuEigyosho.UseVisualStyleBackColor = True
        'pnlCaution
        Me.pnlCaution.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCaution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaution.Controls.Add(Me.lblCaution)
        Me.pnlCaution.Location = New System.Drawing.Point(400, 1439)
        Me.pnlCaution.Name = "pnlCaution"
        Me.pnlCaution.Size = New System.Drawing.Size(390, 60)
        Me.pnlCaution.TabIndex = 2
        'lblCaution
        Me.lblCaution.AutoSize = True
        Me.lblCaution.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCaution.ForeColor = System.Drawing.Color.Red
        Me.lblCaution.Location = New System.Drawing.Point(4, 8)
        Me.lblCaution.Name = "lblCaution"
        Me.lblCaution.Size = New System.Drawing.Size(384, 42)
        Me.lblCaution.TabIndex = 0
        Me.lblCaution.Text = "画面左側の追加ボタンから従たる営業所を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加してください。"
        'pnlSheet
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.pnlCommon)
        Me.pnlSheet.Controls.Add(Me.pnlKyokaNum)
        Me.pnlSheet.Controls.Add(Me.cboPrtShinseiDate)
        Me.pnlSheet.Controls.Add(Me.txtSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblSubmitDate)
        Me.pnlSheet.Controls.Add(Me.lblEditingOffice)
        Me.pnlSheet.Controls.Add(Me.lblListInfo)
        Me.pnlSheet.Controls.Add(Me.btnPrevCopy)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Location = New System.Drawing.Point(20, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(730, 1465)
        Me.pnlSheet.TabIndex = 0
        'lblPrtShinseiDate
        Me.lblPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrtShinseiDate.AutoSize = True
        Me.lblPrtShinseiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrtShinseiDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblPrtShinseiDate.Location = New System.Drawing.Point(505, 123)
        Me.lblPrtShinseiDate.Name = "lblPrtShinseiDate"
        Me.lblPrtShinseiDate.Size = New System.Drawing.Size(70, 13)
        Me.lblPrtShinseiDate.TabIndex = 10
        Me.lblPrtShinseiDate.Text = "(出力例):"
        'pnlCommon
        Me.pnlCommon.Controls.Add(Me.pnlOfficeDocument)
        Me.pnlCommon.Controls.Add(Me.pnlHokenKanyu)
        Me.pnlCommon.Controls.Add(Me.pnlSennin3)
        Me.pnlCommon.Controls.Add(Me.pnlSennin2)
        Me.pnlCommon.Controls.Add(Me.pnlSennin1)
        Me.pnlCommon.Controls.Add(Me.pnlSennin0)
        Me.pnlCommon.Controls.Add(Me.pnlShiyonin)
        Me.pnlCommon.Controls.Add(Me.pnlSekininsha)
        Me.pnlCommon.Controls.Add(Me.pnlOfficeData)
        Me.pnlCommon.Location = New System.Drawing.Point(5, 180)
        Me.pnlCommon.Name = "pnlCommon"
        Me.pnlCommon.Size = New System.Drawing.Size(720, 1280)
        Me.pnlCommon.TabIndex = 9
        'pnlOfficeDocument
        Me.pnlOfficeDocument.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOfficeDocument.Controls.Add(Me.chkOfficeDocMap)
        Me.pnlOfficeDocument.Controls.Add(Me.chkOfficeDocChintai)
        Me.pnlOfficeDocument.Controls.Add(Me.chkOfficeDocPic)
        Me.pnlOfficeDocument.Controls.Add(Me.chkOfficeDocToki)
        Me.pnlOfficeDocument.Controls.Add(Me.lblOfficeDocument)
        Me.pnlOfficeDocument.Location = New System.Drawing.Point(14, 1187)
        Me.pnlOfficeDocument.Name = "pnlOfficeDocument"
        Me.pnlOfficeDocument.Size = New System.Drawing.Size(690, 85)
        Me.pnlOfficeDocument.TabIndex = 8
        'chkOfficeDocMap
        Me.chkOfficeDocMap.AutoSize = True
        Me.chkOfficeDocMap.Location = New System.Drawing.Point(329, 57)
        Me.chkOfficeDocMap.Name = "chkOfficeDocMap"
        Me.chkOfficeDocMap.Size = New System.Drawing.Size(123, 20)
        Me.chkOfficeDocMap.TabIndex = 4
        Me.chkOfficeDocMap.Text = "所在地案内図"
        Me.chkOfficeDocMap.UseVisualStyleBackColor = True
        'chkOfficeDocChintai
        Me.chkOfficeDocChintai.AutoSize = True
        Me.chkOfficeDocChintai.Location = New System.Drawing.Point(13, 57)
        Me.chkOfficeDocChintai.Name = "chkOfficeDocChintai"
        Me.chkOfficeDocChintai.Size = New System.Drawing.Size(164, 20)
        Me.chkOfficeDocChintai.TabIndex = 3
        Me.chkOfficeDocChintai.Text = "賃貸借契約書の写し"
        Me.chkOfficeDocChintai.UseVisualStyleBackColor = True
        'chkOfficeDocPic
        Me.chkOfficeDocPic.AutoSize = True
        Me.chkOfficeDocPic.Location = New System.Drawing.Point(329, 33)
        Me.chkOfficeDocPic.Name = "chkOfficeDocPic"
        Me.chkOfficeDocPic.Size = New System.Drawing.Size(59, 20)
        Me.chkOfficeDocPic.TabIndex = 2
        Me.chkOfficeDocPic.Text = "写真"
        Me.chkOfficeDocPic.UseVisualStyleBackColor = True
        'chkOfficeDocToki
        Me.chkOfficeDocToki.AutoSize = True
        Me.chkOfficeDocToki.Location = New System.Drawing.Point(13, 33)
        Me.chkOfficeDocToki.Name = "chkOfficeDocToki"
        Me.chkOfficeDocToki.Size = New System.Drawing.Size(168, 20)
        Me.chkOfficeDocToki.TabIndex = 1
        Me.chkOfficeDocToki.Text = "建物の登記簿謄本等"
        Me.chkOfficeDocToki.UseVisualStyleBackColor = True
        'lblOfficeDocument
        Me.lblOfficeDocument.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblOfficeDocument.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOfficeDocument.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblOfficeDocument.Location = New System.Drawing.Point(0, 0)
        Me.lblOfficeDocument.Name = "lblOfficeDocument"
        Me.lblOfficeDocument.Size = New System.Drawing.Size(688, 25)
        Me.lblOfficeDocument.TabIndex = 0
        Me.lblOfficeDocument.Text = "営業所"
        Me.lblOfficeDocument.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlHokenKanyu
        Me.pnlHokenKanyu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHokenKanyu.Controls.Add(Me.chkHokenKanyuTsuchisho)
        Me.pnlHokenKanyu.Controls.Add(Me.chkHokenKanyuRyoshusho)
        Me.pnlHokenKanyu.Controls.Add(Me.lblHokenKanyu)
        Me.pnlHokenKanyu.Location = New System.Drawing.Point(14, 1096)
        Me.pnlHokenKanyu.Name = "pnlHokenKanyu"
        Me.pnlHokenKanyu.Size = New System.Drawing.Size(690, 85)
        Me.pnlHokenKanyu.TabIndex = 7
        'chkHokenKanyuTsuchisho
        Me.chkHokenKanyuTsuchisho.AutoSize = True
        Me.chkHokenKanyuTsuchisho.Location = New System.Drawing.Point(13, 57)
        Me.chkHokenKanyuTsuchisho.Name = "chkHokenKanyuTsuchisho"
        Me.chkHokenKanyuTsuchisho.Size = New System.Drawing.Size(411, 20)
        Me.chkHokenKanyuTsuchisho.TabIndex = 2
        Me.chkHokenKanyuTsuchisho.Text = "労働保険概算・確定保険料申告書及び領収済通知書　等"
        Me.chkHokenKanyuTsuchisho.UseVisualStyleBackColor = True
        'chkHokenKanyuRyoshusho
        Me.chkHokenKanyuRyoshusho.AutoSize = True
        Me.chkHokenKanyuRyoshusho.Location = New System.Drawing.Point(13, 33)
        Me.chkHokenKanyuRyoshusho.Name = "chkHokenKanyuRyoshusho"
        Me.chkHokenKanyuRyoshusho.Size = New System.Drawing.Size(441, 20)
        Me.chkHokenKanyuRyoshusho.TabIndex = 1
        Me.chkHokenKanyuRyoshusho.Text = "健康保険及び厚生年金保険の保険料納入に係る領収証書　等"
        Me.chkHokenKanyuRyoshusho.UseVisualStyleBackColor = True
        'lblHokenKanyu
        Me.lblHokenKanyu.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblHokenKanyu.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHokenKanyu.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblHokenKanyu.Location = New System.Drawing.Point(0, 0)
        Me.lblHokenKanyu.Name = "lblHokenKanyu"
        Me.lblHokenKanyu.Size = New System.Drawing.Size(688, 25)
        Me.lblHokenKanyu.TabIndex = 0
        Me.lblHokenKanyu.Text = "健康保険等の加入状況"
        Me.lblHokenKanyu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlSennin3
        Me.pnlSennin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSennin3.Controls.Add(Me.chkSenninKeiken3_2)
        Me.pnlSennin3.Controls.Add(Me.chkSenninKeiken3_1)
        Me.pnlSennin3.Controls.Add(Me.chkSenninKeiken3_0)
        Me.pnlSennin3.Controls.Add(Me.lblSenninKeiken3)
        Me.pnlSennin3.Controls.Add(Me.txtSenninHokenOr3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninHokenOr3)
        Me.pnlSennin3.Controls.Add(Me.chkSenninHoken3)
        Me.pnlSennin3.Controls.Add(Me.txtSenninJuminhyoOr3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninJuminhyoOr3)
        Me.pnlSennin3.Controls.Add(Me.chkSenninJuminhyo3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninJokin3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninSei3)
        Me.pnlSennin3.Controls.Add(Me.txtSenninBirthday3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninBirthday3)
        Me.pnlSennin3.Controls.Add(Me.cboSenninName3)
        Me.pnlSennin3.Controls.Add(Me.lblSenninName3)
        Me.pnlSennin3.Controls.Add(Me.lblSennin3)
        Me.pnlSennin3.Location = New System.Drawing.Point(14, 930)
        Me.pnlSennin3.Name = "pnlSennin3"
        Me.pnlSennin3.Size = New System.Drawing.Size(690, 160)
        Me.pnlSennin3.TabIndex = 6
        'chkSenninKeiken3_2
        Me.chkSenninKeiken3_2.AutoSize = True
        Me.chkSenninKeiken3_2.Location = New System.Drawing.Point(380, 129)
        Me.chkSenninKeiken3_2.Name = "chkSenninKeiken3_2"
        Me.chkSenninKeiken3_2.Size = New System.Drawing.Size(91, 20)
        Me.chkSenninKeiken3_2.TabIndex = 16
        Me.chkSenninKeiken3_2.Text = "契約書等"
        Me.chkSenninKeiken3_2.UseVisualStyleBackColor = True
        'chkSenninKeiken3_1
        Me.chkSenninKeiken3_1.AutoSize = True
        Me.chkSenninKeiken3_1.Location = New System.Drawing.Point(270, 129)
        Me.chkSenninKeiken3_1.Name = "chkSenninKeiken3_1"
        Me.chkSenninKeiken3_1.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken3_1.TabIndex = 15
        Me.chkSenninKeiken3_1.Text = "期間の証明"
        Me.chkSenninKeiken3_1.UseVisualStyleBackColor = True
        'chkSenninKeiken3_0
        Me.chkSenninKeiken3_0.AutoSize = True
        Me.chkSenninKeiken3_0.Location = New System.Drawing.Point(157, 129)
        Me.chkSenninKeiken3_0.Name = "chkSenninKeiken3_0"
        Me.chkSenninKeiken3_0.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken3_0.TabIndex = 14
        Me.chkSenninKeiken3_0.Text = "内容の証明"
        Me.chkSenninKeiken3_0.UseVisualStyleBackColor = True
        'lblSenninKeiken3
        Me.lblSenninKeiken3.AutoSize = True
        Me.lblSenninKeiken3.Location = New System.Drawing.Point(18, 130)
        Me.lblSenninKeiken3.Name = "lblSenninKeiken3"
        Me.lblSenninKeiken3.Size = New System.Drawing.Size(117, 16)
        Me.lblSenninKeiken3.TabIndex = 13
        Me.lblSenninKeiken3.Text = "経験の確認資料"
        'txtSenninHokenOr3
        Me.txtSenninHokenOr3.Location = New System.Drawing.Point(417, 94)
        Me.txtSenninHokenOr3.MaxLength = 100
        Me.txtSenninHokenOr3.Name = "txtSenninHokenOr3"
        Me.txtSenninHokenOr3.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninHokenOr3.TabIndex = 12
        'lblSenninHokenOr3
        Me.lblSenninHokenOr3.AutoSize = True
        Me.lblSenninHokenOr3.Location = New System.Drawing.Point(375, 97)
        Me.lblSenninHokenOr3.Name = "lblSenninHokenOr3"
        Me.lblSenninHokenOr3.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninHokenOr3.TabIndex = 11
        Me.lblSenninHokenOr3.Text = "又は"
        'chkSenninHoken3
        Me.chkSenninHoken3.AutoSize = True
        Me.chkSenninHoken3.Location = New System.Drawing.Point(157, 96)
        Me.chkSenninHoken3.Name = "chkSenninHoken3"
        Me.chkSenninHoken3.Size = New System.Drawing.Size(212, 20)
        Me.chkSenninHoken3.TabIndex = 10
        Me.chkSenninHoken3.Text = "健康保険被保険者証の写し"
        Me.chkSenninHoken3.UseVisualStyleBackColor = True
        'txtSenninJuminhyoOr3
        Me.txtSenninJuminhyoOr3.Location = New System.Drawing.Point(417, 67)
        Me.txtSenninJuminhyoOr3.MaxLength = 100
        Me.txtSenninJuminhyoOr3.Name = "txtSenninJuminhyoOr3"
        Me.txtSenninJuminhyoOr3.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninJuminhyoOr3.TabIndex = 9
        'lblSenninJuminhyoOr3
        Me.lblSenninJuminhyoOr3.AutoSize = True
        Me.lblSenninJuminhyoOr3.Location = New System.Drawing.Point(375, 70)
        Me.lblSenninJuminhyoOr3.Name = "lblSenninJuminhyoOr3"
        Me.lblSenninJuminhyoOr3.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninJuminhyoOr3.TabIndex = 8
        Me.lblSenninJuminhyoOr3.Text = "又は"
        'chkSenninJuminhyo3
        Me.chkSenninJuminhyo3.AutoSize = True
        Me.chkSenninJuminhyo3.Location = New System.Drawing.Point(157, 69)
        Me.chkSenninJuminhyo3.Name = "chkSenninJuminhyo3"
        Me.chkSenninJuminhyo3.Size = New System.Drawing.Size(75, 20)
        Me.chkSenninJuminhyo3.TabIndex = 7
        Me.chkSenninJuminhyo3.Text = "住民票"
        Me.chkSenninJuminhyo3.UseVisualStyleBackColor = True
        'lblSenninJokin3
        Me.lblSenninJokin3.AutoSize = True
        Me.lblSenninJokin3.Location = New System.Drawing.Point(10, 85)
        Me.lblSenninJokin3.Name = "lblSenninJokin3"
        Me.lblSenninJokin3.Size = New System.Drawing.Size(133, 16)
        Me.lblSenninJokin3.TabIndex = 6
        Me.lblSenninJokin3.Text = "常勤性の確認資料"
        'lblSenninSei3
        Me.lblSenninSei3.AutoSize = True
        Me.lblSenninSei3.Location = New System.Drawing.Point(568, 38)
        Me.lblSenninSei3.Name = "lblSenninSei3"
        Me.lblSenninSei3.Size = New System.Drawing.Size(24, 16)
        Me.lblSenninSei3.TabIndex = 5
        Me.lblSenninSei3.Text = "生"
        'txtSenninBirthday3
        Me.txtSenninBirthday3.Location = New System.Drawing.Point(417, 35)
        Me.txtSenninBirthday3.Name = "txtSenninBirthday3"
        Me.txtSenninBirthday3.Size = New System.Drawing.Size(145, 23)
        Me.txtSenninBirthday3.TabIndex = 4
        Me.txtSenninBirthday3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSenninBirthday3
        Me.lblSenninBirthday3.AutoSize = True
        Me.lblSenninBirthday3.Location = New System.Drawing.Point(340, 38)
        Me.lblSenninBirthday3.Name = "lblSenninBirthday3"
        Me.lblSenninBirthday3.Size = New System.Drawing.Size(72, 16)
        Me.lblSenninBirthday3.TabIndex = 3
        Me.lblSenninBirthday3.Text = "生年月日"
        'cboSenninName3
        Me.cboSenninName3.FormattingEnabled = True
        Me.cboSenninName3.Location = New System.Drawing.Point(56, 34)
        Me.cboSenninName3.Name = "cboSenninName3"
        Me.cboSenninName3.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName3.TabIndex = 2
        'lblSenninName3
        Me.lblSenninName3.AutoSize = True
        Me.lblSenninName3.Location = New System.Drawing.Point(10, 38)
        Me.lblSenninName3.Name = "lblSenninName3"
        Me.lblSenninName3.Size = New System.Drawing.Size(40, 16)
        Me.lblSenninName3.TabIndex = 1
        Me.lblSenninName3.Text = "氏名"
        'lblSennin3
        Me.lblSennin3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSennin3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSennin3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSennin3.Location = New System.Drawing.Point(0, 0)
        Me.lblSennin3.Name = "lblSennin3"
        Me.lblSennin3.Size = New System.Drawing.Size(688, 25)
        Me.lblSennin3.TabIndex = 0
        Me.lblSennin3.Text = "専任技術者4"
        Me.lblSennin3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlSennin2
        Me.pnlSennin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSennin2.Controls.Add(Me.chkSenninKeiken2_2)
        Me.pnlSennin2.Controls.Add(Me.chkSenninKeiken2_1)
        Me.pnlSennin2.Controls.Add(Me.chkSenninKeiken2_0)
        Me.pnlSennin2.Controls.Add(Me.lblSenninKeiken2)
        Me.pnlSennin2.Controls.Add(Me.txtSenninHokenOr2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninHokenOr2)
        Me.pnlSennin2.Controls.Add(Me.chkSenninHoken2)
        Me.pnlSennin2.Controls.Add(Me.txtSenninJuminhyoOr2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninJuminhyoOr2)
        Me.pnlSennin2.Controls.Add(Me.chkSenninJuminhyo2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninJokin2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninSei2)
        Me.pnlSennin2.Controls.Add(Me.txtSenninBirthday2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninBirthday2)
        Me.pnlSennin2.Controls.Add(Me.cboSenninName2)
        Me.pnlSennin2.Controls.Add(Me.lblSenninName2)
        Me.pnlSennin2.Controls.Add(Me.lblSennin2)
        Me.pnlSennin2.Location = New System.Drawing.Point(14, 764)
        Me.pnlSennin2.Name = "pnlSennin2"
        Me.pnlSennin2.Size = New System.Drawing.Size(690, 160)
        Me.pnlSennin2.TabIndex = 5
        'chkSenninKeiken2_2
        Me.chkSenninKeiken2_2.AutoSize = True
        Me.chkSenninKeiken2_2.Location = New System.Drawing.Point(380, 129)
        Me.chkSenninKeiken2_2.Name = "chkSenninKeiken2_2"
        Me.chkSenninKeiken2_2.Size = New System.Drawing.Size(91, 20)
        Me.chkSenninKeiken2_2.TabIndex = 16
        Me.chkSenninKeiken2_2.Text = "契約書等"
        Me.chkSenninKeiken2_2.UseVisualStyleBackColor = True
        'chkSenninKeiken2_1
        Me.chkSenninKeiken2_1.AutoSize = True
        Me.chkSenninKeiken2_1.Location = New System.Drawing.Point(270, 129)
        Me.chkSenninKeiken2_1.Name = "chkSenninKeiken2_1"
        Me.chkSenninKeiken2_1.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken2_1.TabIndex = 15
        Me.chkSenninKeiken2_1.Text = "期間の証明"
        Me.chkSenninKeiken2_1.UseVisualStyleBackColor = True
        'chkSenninKeiken2_0
        Me.chkSenninKeiken2_0.AutoSize = True
        Me.chkSenninKeiken2_0.Location = New System.Drawing.Point(157, 129)
        Me.chkSenninKeiken2_0.Name = "chkSenninKeiken2_0"
        Me.chkSenninKeiken2_0.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken2_0.TabIndex = 14
        Me.chkSenninKeiken2_0.Text = "内容の証明"
        Me.chkSenninKeiken2_0.UseVisualStyleBackColor = True
        'lblSenninKeiken2
        Me.lblSenninKeiken2.AutoSize = True
        Me.lblSenninKeiken2.Location = New System.Drawing.Point(18, 130)
        Me.lblSenninKeiken2.Name = "lblSenninKeiken2"
        Me.lblSenninKeiken2.Size = New System.Drawing.Size(117, 16)
        Me.lblSenninKeiken2.TabIndex = 13
        Me.lblSenninKeiken2.Text = "経験の確認資料"
        'txtSenninHokenOr2
        Me.txtSenninHokenOr2.Location = New System.Drawing.Point(417, 94)
        Me.txtSenninHokenOr2.MaxLength = 100
        Me.txtSenninHokenOr2.Name = "txtSenninHokenOr2"
        Me.txtSenninHokenOr2.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninHokenOr2.TabIndex = 12
        'lblSenninHokenOr2
        Me.lblSenninHokenOr2.AutoSize = True
        Me.lblSenninHokenOr2.Location = New System.Drawing.Point(375, 97)
        Me.lblSenninHokenOr2.Name = "lblSenninHokenOr2"
        Me.lblSenninHokenOr2.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninHokenOr2.TabIndex = 11
        Me.lblSenninHokenOr2.Text = "又は"
        'chkSenninHoken2
        Me.chkSenninHoken2.AutoSize = True
        Me.chkSenninHoken2.Location = New System.Drawing.Point(157, 96)
        Me.chkSenninHoken2.Name = "chkSenninHoken2"
        Me.chkSenninHoken2.Size = New System.Drawing.Size(212, 20)
        Me.chkSenninHoken2.TabIndex = 10
        Me.chkSenninHoken2.Text = "健康保険被保険者証の写し"
        Me.chkSenninHoken2.UseVisualStyleBackColor = True
        'txtSenninJuminhyoOr2
        Me.txtSenninJuminhyoOr2.Location = New System.Drawing.Point(417, 67)
        Me.txtSenninJuminhyoOr2.MaxLength = 100
        Me.txtSenninJuminhyoOr2.Name = "txtSenninJuminhyoOr2"
        Me.txtSenninJuminhyoOr2.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninJuminhyoOr2.TabIndex = 9
        'lblSenninJuminhyoOr2
        Me.lblSenninJuminhyoOr2.AutoSize = True
        Me.lblSenninJuminhyoOr2.Location = New System.Drawing.Point(375, 70)
        Me.lblSenninJuminhyoOr2.Name = "lblSenninJuminhyoOr2"
        Me.lblSenninJuminhyoOr2.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninJuminhyoOr2.TabIndex = 8
        Me.lblSenninJuminhyoOr2.Text = "又は"
        'chkSenninJuminhyo2
        Me.chkSenninJuminhyo2.AutoSize = True
        Me.chkSenninJuminhyo2.Location = New System.Drawing.Point(157, 69)
        Me.chkSenninJuminhyo2.Name = "chkSenninJuminhyo2"
        Me.chkSenninJuminhyo2.Size = New System.Drawing.Size(75, 20)
        Me.chkSenninJuminhyo2.TabIndex = 7
        Me.chkSenninJuminhyo2.Text = "住民票"
        Me.chkSenninJuminhyo2.UseVisualStyleBackColor = True
        'lblSenninJokin2
        Me.lblSenninJokin2.AutoSize = True
        Me.lblSenninJokin2.Location = New System.Drawing.Point(10, 85)
        Me.lblSenninJokin2.Name = "lblSenninJokin2"
        Me.lblSenninJokin2.Size = New System.Drawing.Size(133, 16)
        Me.lblSenninJokin2.TabIndex = 6
        Me.lblSenninJokin2.Text = "常勤性の確認資料"
        'lblSenninSei2
        Me.lblSenninSei2.AutoSize = True
        Me.lblSenninSei2.Location = New System.Drawing.Point(568, 38)
        Me.lblSenninSei2.Name = "lblSenninSei2"
        Me.lblSenninSei2.Size = New System.Drawing.Size(24, 16)
        Me.lblSenninSei2.TabIndex = 5
        Me.lblSenninSei2.Text = "生"
        'txtSenninBirthday2
        Me.txtSenninBirthday2.Location = New System.Drawing.Point(417, 35)
        Me.txtSenninBirthday2.Name = "txtSenninBirthday2"
        Me.txtSenninBirthday2.Size = New System.Drawing.Size(145, 23)
        Me.txtSenninBirthday2.TabIndex = 4
        Me.txtSenninBirthday2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSenninBirthday2
        Me.lblSenninBirthday2.AutoSize = True
        Me.lblSenninBirthday2.Location = New System.Drawing.Point(340, 38)
        Me.lblSenninBirthday2.Name = "lblSenninBirthday2"
        Me.lblSenninBirthday2.Size = New System.Drawing.Size(72, 16)
        Me.lblSenninBirthday2.TabIndex = 3
        Me.lblSenninBirthday2.Text = "生年月日"
        'cboSenninName2
        Me.cboSenninName2.FormattingEnabled = True
        Me.cboSenninName2.Location = New System.Drawing.Point(56, 34)
        Me.cboSenninName2.Name = "cboSenninName2"
        Me.cboSenninName2.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName2.TabIndex = 2
        'lblSenninName2
        Me.lblSenninName2.AutoSize = True
        Me.lblSenninName2.Location = New System.Drawing.Point(10, 38)
        Me.lblSenninName2.Name = "lblSenninName2"
        Me.lblSenninName2.Size = New System.Drawing.Size(40, 16)
        Me.lblSenninName2.TabIndex = 1
        Me.lblSenninName2.Text = "氏名"
        'lblSennin2
        Me.lblSennin2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSennin2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSennin2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSennin2.Location = New System.Drawing.Point(0, 0)
        Me.lblSennin2.Name = "lblSennin2"
        Me.lblSennin2.Size = New System.Drawing.Size(688, 25)
        Me.lblSennin2.TabIndex = 0
        Me.lblSennin2.Text = "専任技術者3"
        Me.lblSennin2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlSennin1
        Me.pnlSennin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSennin1.Controls.Add(Me.chkSenninKeiken1_2)
        Me.pnlSennin1.Controls.Add(Me.chkSenninKeiken1_1)
        Me.pnlSennin1.Controls.Add(Me.chkSenninKeiken1_0)
        Me.pnlSennin1.Controls.Add(Me.lblSenninKeiken1)
        Me.pnlSennin1.Controls.Add(Me.txtSenninHokenOr1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninHokenOr1)
        Me.pnlSennin1.Controls.Add(Me.chkSenninHoken1)
        Me.pnlSennin1.Controls.Add(Me.txtSenninJuminhyoOr1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninJuminhyoOr1)
        Me.pnlSennin1.Controls.Add(Me.chkSenninJuminhyo1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninJokin1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninSei1)
        Me.pnlSennin1.Controls.Add(Me.txtSenninBirthday1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninBirthday1)
        Me.pnlSennin1.Controls.Add(Me.cboSenninName1)
        Me.pnlSennin1.Controls.Add(Me.lblSenninName1)
        Me.pnlSennin1.Controls.Add(Me.lblSennin1)
        Me.pnlSennin1.Location = New System.Drawing.Point(14, 598)
        Me.pnlSennin1.Name = "pnlSennin1"
        Me.pnlSennin1.Size = New System.Drawing.Size(690, 160)
        Me.pnlSennin1.TabIndex = 4
        'chkSenninKeiken1_2
        Me.chkSenninKeiken1_2.AutoSize = True
        Me.chkSenninKeiken1_2.Location = New System.Drawing.Point(380, 129)
        Me.chkSenninKeiken1_2.Name = "chkSenninKeiken1_2"
        Me.chkSenninKeiken1_2.Size = New System.Drawing.Size(91, 20)
        Me.chkSenninKeiken1_2.TabIndex = 16
        Me.chkSenninKeiken1_2.Text = "契約書等"
        Me.chkSenninKeiken1_2.UseVisualStyleBackColor = True
        'chkSenninKeiken1_1
        Me.chkSenninKeiken1_1.AutoSize = True
        Me.chkSenninKeiken1_1.Location = New System.Drawing.Point(270, 129)
        Me.chkSenninKeiken1_1.Name = "chkSenninKeiken1_1"
        Me.chkSenninKeiken1_1.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken1_1.TabIndex = 15
        Me.chkSenninKeiken1_1.Text = "期間の証明"
        Me.chkSenninKeiken1_1.UseVisualStyleBackColor = True
        'chkSenninKeiken1_0
        Me.chkSenninKeiken1_0.AutoSize = True
        Me.chkSenninKeiken1_0.Location = New System.Drawing.Point(157, 129)
        Me.chkSenninKeiken1_0.Name = "chkSenninKeiken1_0"
        Me.chkSenninKeiken1_0.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken1_0.TabIndex = 14
        Me.chkSenninKeiken1_0.Text = "内容の証明"
        Me.chkSenninKeiken1_0.UseVisualStyleBackColor = True
        'lblSenninKeiken1
        Me.lblSenninKeiken1.AutoSize = True
        Me.lblSenninKeiken1.Location = New System.Drawing.Point(18, 130)
        Me.lblSenninKeiken1.Name = "lblSenninKeiken1"
        Me.lblSenninKeiken1.Size = New System.Drawing.Size(117, 16)
        Me.lblSenninKeiken1.TabIndex = 13
        Me.lblSenninKeiken1.Text = "経験の確認資料"
        'txtSenninHokenOr1
        Me.txtSenninHokenOr1.Location = New System.Drawing.Point(417, 94)
        Me.txtSenninHokenOr1.MaxLength = 100
        Me.txtSenninHokenOr1.Name = "txtSenninHokenOr1"
        Me.txtSenninHokenOr1.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninHokenOr1.TabIndex = 12
        'lblSenninHokenOr1
        Me.lblSenninHokenOr1.AutoSize = True
        Me.lblSenninHokenOr1.Location = New System.Drawing.Point(375, 97)
        Me.lblSenninHokenOr1.Name = "lblSenninHokenOr1"
        Me.lblSenninHokenOr1.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninHokenOr1.TabIndex = 11
        Me.lblSenninHokenOr1.Text = "又は"
        'chkSenninHoken1
        Me.chkSenninHoken1.AutoSize = True
        Me.chkSenninHoken1.Location = New System.Drawing.Point(157, 96)
        Me.chkSenninHoken1.Name = "chkSenninHoken1"
        Me.chkSenninHoken1.Size = New System.Drawing.Size(212, 20)
        Me.chkSenninHoken1.TabIndex = 10
        Me.chkSenninHoken1.Text = "健康保険被保険者証の写し"
        Me.chkSenninHoken1.UseVisualStyleBackColor = True
        'txtSenninJuminhyoOr1
        Me.txtSenninJuminhyoOr1.Location = New System.Drawing.Point(417, 67)
        Me.txtSenninJuminhyoOr1.MaxLength = 100
        Me.txtSenninJuminhyoOr1.Name = "txtSenninJuminhyoOr1"
        Me.txtSenninJuminhyoOr1.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninJuminhyoOr1.TabIndex = 9
        'lblSenninJuminhyoOr1
        Me.lblSenninJuminhyoOr1.AutoSize = True
        Me.lblSenninJuminhyoOr1.Location = New System.Drawing.Point(375, 70)
        Me.lblSenninJuminhyoOr1.Name = "lblSenninJuminhyoOr1"
        Me.lblSenninJuminhyoOr1.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninJuminhyoOr1.TabIndex = 8
        Me.lblSenninJuminhyoOr1.Text = "又は"
        'chkSenninJuminhyo1
        Me.chkSenninJuminhyo1.AutoSize = True
        Me.chkSenninJuminhyo1.Location = New System.Drawing.Point(157, 69)
        Me.chkSenninJuminhyo1.Name = "chkSenninJuminhyo1"
        Me.chkSenninJuminhyo1.Size = New System.Drawing.Size(75, 20)
        Me.chkSenninJuminhyo1.TabIndex = 7
        Me.chkSenninJuminhyo1.Text = "住民票"
        Me.chkSenninJuminhyo1.UseVisualStyleBackColor = True
        'lblSenninJokin1
        Me.lblSenninJokin1.AutoSize = True
        Me.lblSenninJokin1.Location = New System.Drawing.Point(10, 85)
        Me.lblSenninJokin1.Name = "lblSenninJokin1"
        Me.lblSenninJokin1.Size = New System.Drawing.Size(133, 16)
        Me.lblSenninJokin1.TabIndex = 6
        Me.lblSenninJokin1.Text = "常勤性の確認資料"
        'lblSenninSei1
        Me.lblSenninSei1.AutoSize = True
        Me.lblSenninSei1.Location = New System.Drawing.Point(568, 38)
        Me.lblSenninSei1.Name = "lblSenninSei1"
        Me.lblSenninSei1.Size = New System.Drawing.Size(24, 16)
        Me.lblSenninSei1.TabIndex = 5
        Me.lblSenninSei1.Text = "生"
        'txtSenninBirthday1
        Me.txtSenninBirthday1.Location = New System.Drawing.Point(417, 35)
        Me.txtSenninBirthday1.Name = "txtSenninBirthday1"
        Me.txtSenninBirthday1.Size = New System.Drawing.Size(145, 23)
        Me.txtSenninBirthday1.TabIndex = 4
        Me.txtSenninBirthday1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSenninBirthday1
        Me.lblSenninBirthday1.AutoSize = True
        Me.lblSenninBirthday1.Location = New System.Drawing.Point(340, 38)
        Me.lblSenninBirthday1.Name = "lblSenninBirthday1"
        Me.lblSenninBirthday1.Size = New System.Drawing.Size(72, 16)
        Me.lblSenninBirthday1.TabIndex = 3
        Me.lblSenninBirthday1.Text = "生年月日"
        'cboSenninName1
        Me.cboSenninName1.FormattingEnabled = True
        Me.cboSenninName1.Location = New System.Drawing.Point(56, 34)
        Me.cboSenninName1.Name = "cboSenninName1"
        Me.cboSenninName1.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName1.TabIndex = 2
        'lblSenninName1
        Me.lblSenninName1.AutoSize = True
        Me.lblSenninName1.Location = New System.Drawing.Point(10, 38)
        Me.lblSenninName1.Name = "lblSenninName1"
        Me.lblSenninName1.Size = New System.Drawing.Size(40, 16)
        Me.lblSenninName1.TabIndex = 1
        Me.lblSenninName1.Text = "氏名"
        'lblSennin1
        Me.lblSennin1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSennin1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSennin1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSennin1.Location = New System.Drawing.Point(0, 0)
        Me.lblSennin1.Name = "lblSennin1"
        Me.lblSennin1.Size = New System.Drawing.Size(688, 25)
        Me.lblSennin1.TabIndex = 0
        Me.lblSennin1.Text = "専任技術者2"
        Me.lblSennin1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlSennin0
        Me.pnlSennin0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSennin0.Controls.Add(Me.chkSenninKeiken0_2)
        Me.pnlSennin0.Controls.Add(Me.chkSenninKeiken0_1)
        Me.pnlSennin0.Controls.Add(Me.chkSenninKeiken0_0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninKeiken0)
        Me.pnlSennin0.Controls.Add(Me.txtSenninHokenOr0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninHokenOr0)
        Me.pnlSennin0.Controls.Add(Me.chkSenninHoken0)
        Me.pnlSennin0.Controls.Add(Me.txtSenninJuminhyoOr0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninJuminhyoOr0)
        Me.pnlSennin0.Controls.Add(Me.chkSenninJuminhyo0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninJokin0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninSei0)
        Me.pnlSennin0.Controls.Add(Me.txtSenninBirthday0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninBirthday0)
        Me.pnlSennin0.Controls.Add(Me.cboSenninName0)
        Me.pnlSennin0.Controls.Add(Me.lblSenninName0)
        Me.pnlSennin0.Controls.Add(Me.lblSennin0)
        Me.pnlSennin0.Location = New System.Drawing.Point(14, 432)
        Me.pnlSennin0.Name = "pnlSennin0"
        Me.pnlSennin0.Size = New System.Drawing.Size(690, 160)
        Me.pnlSennin0.TabIndex = 3
        'chkSenninKeiken0_2
        Me.chkSenninKeiken0_2.AutoSize = True
        Me.chkSenninKeiken0_2.Location = New System.Drawing.Point(381, 129)
        Me.chkSenninKeiken0_2.Name = "chkSenninKeiken0_2"
        Me.chkSenninKeiken0_2.Size = New System.Drawing.Size(91, 20)
        Me.chkSenninKeiken0_2.TabIndex = 16
        Me.chkSenninKeiken0_2.Text = "契約書等"
        Me.chkSenninKeiken0_2.UseVisualStyleBackColor = True
        'chkSenninKeiken0_1
        Me.chkSenninKeiken0_1.AutoSize = True
        Me.chkSenninKeiken0_1.Location = New System.Drawing.Point(270, 129)
        Me.chkSenninKeiken0_1.Name = "chkSenninKeiken0_1"
        Me.chkSenninKeiken0_1.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken0_1.TabIndex = 15
        Me.chkSenninKeiken0_1.Text = "期間の証明"
        Me.chkSenninKeiken0_1.UseVisualStyleBackColor = True
        'chkSenninKeiken0_0
        Me.chkSenninKeiken0_0.AutoSize = True
        Me.chkSenninKeiken0_0.Location = New System.Drawing.Point(157, 129)
        Me.chkSenninKeiken0_0.Name = "chkSenninKeiken0_0"
        Me.chkSenninKeiken0_0.Size = New System.Drawing.Size(104, 20)
        Me.chkSenninKeiken0_0.TabIndex = 14
        Me.chkSenninKeiken0_0.Text = "内容の証明"
        Me.chkSenninKeiken0_0.UseVisualStyleBackColor = True
        'lblSenninKeiken0
        Me.lblSenninKeiken0.AutoSize = True
        Me.lblSenninKeiken0.Location = New System.Drawing.Point(18, 130)
        Me.lblSenninKeiken0.Name = "lblSenninKeiken0"
        Me.lblSenninKeiken0.Size = New System.Drawing.Size(117, 16)
        Me.lblSenninKeiken0.TabIndex = 13
        Me.lblSenninKeiken0.Text = "経験の確認資料"
        'txtSenninHokenOr0
        Me.txtSenninHokenOr0.Location = New System.Drawing.Point(417, 94)
        Me.txtSenninHokenOr0.MaxLength = 100
        Me.txtSenninHokenOr0.Name = "txtSenninHokenOr0"
        Me.txtSenninHokenOr0.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninHokenOr0.TabIndex = 12
        'lblSenninHokenOr0
        Me.lblSenninHokenOr0.AutoSize = True
        Me.lblSenninHokenOr0.Location = New System.Drawing.Point(375, 97)
        Me.lblSenninHokenOr0.Name = "lblSenninHokenOr0"
        Me.lblSenninHokenOr0.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninHokenOr0.TabIndex = 11
        Me.lblSenninHokenOr0.Text = "又は"
        'chkSenninHoken0
        Me.chkSenninHoken0.AutoSize = True
        Me.chkSenninHoken0.Location = New System.Drawing.Point(157, 96)
        Me.chkSenninHoken0.Name = "chkSenninHoken0"
        Me.chkSenninHoken0.Size = New System.Drawing.Size(212, 20)
        Me.chkSenninHoken0.TabIndex = 10
        Me.chkSenninHoken0.Text = "健康保険被保険者証の写し"
        Me.chkSenninHoken0.UseVisualStyleBackColor = True
        'txtSenninJuminhyoOr0
        Me.txtSenninJuminhyoOr0.Location = New System.Drawing.Point(417, 67)
        Me.txtSenninJuminhyoOr0.MaxLength = 100
        Me.txtSenninJuminhyoOr0.Name = "txtSenninJuminhyoOr0"
        Me.txtSenninJuminhyoOr0.Size = New System.Drawing.Size(255, 23)
        Me.txtSenninJuminhyoOr0.TabIndex = 9
        'lblSenninJuminhyoOr0
        Me.lblSenninJuminhyoOr0.AutoSize = True
        Me.lblSenninJuminhyoOr0.Location = New System.Drawing.Point(375, 70)
        Me.lblSenninJuminhyoOr0.Name = "lblSenninJuminhyoOr0"
        Me.lblSenninJuminhyoOr0.Size = New System.Drawing.Size(38, 16)
        Me.lblSenninJuminhyoOr0.TabIndex = 8
        Me.lblSenninJuminhyoOr0.Text = "又は"
        'chkSenninJuminhyo0
        Me.chkSenninJuminhyo0.AutoSize = True
        Me.chkSenninJuminhyo0.Location = New System.Drawing.Point(157, 69)
        Me.chkSenninJuminhyo0.Name = "chkSenninJuminhyo0"
        Me.chkSenninJuminhyo0.Size = New System.Drawing.Size(75, 20)
        Me.chkSenninJuminhyo0.TabIndex = 7
        Me.chkSenninJuminhyo0.Text = "住民票"
        Me.chkSenninJuminhyo0.UseVisualStyleBackColor = True
        'lblSenninJokin0
        Me.lblSenninJokin0.AutoSize = True
        Me.lblSenninJokin0.Location = New System.Drawing.Point(10, 85)
        Me.lblSenninJokin0.Name = "lblSenninJokin0"
        Me.lblSenninJokin0.Size = New System.Drawing.Size(133, 16)
        Me.lblSenninJokin0.TabIndex = 6
        Me.lblSenninJokin0.Text = "常勤性の確認資料"
        'lblSenninSei0
        Me.lblSenninSei0.AutoSize = True
        Me.lblSenninSei0.Location = New System.Drawing.Point(568, 38)
        Me.lblSenninSei0.Name = "lblSenninSei0"
        Me.lblSenninSei0.Size = New System.Drawing.Size(24, 16)
        Me.lblSenninSei0.TabIndex = 5
        Me.lblSenninSei0.Text = "生"
        'txtSenninBirthday0
        Me.txtSenninBirthday0.Location = New System.Drawing.Point(417, 35)
        Me.txtSenninBirthday0.Name = "txtSenninBirthday0"
        Me.txtSenninBirthday0.Size = New System.Drawing.Size(145, 23)
        Me.txtSenninBirthday0.TabIndex = 4
        Me.txtSenninBirthday0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSenninBirthday0
        Me.lblSenninBirthday0.AutoSize = True
        Me.lblSenninBirthday0.Location = New System.Drawing.Point(340, 38)
        Me.lblSenninBirthday0.Name = "lblSenninBirthday0"
        Me.lblSenninBirthday0.Size = New System.Drawing.Size(72, 16)
        Me.lblSenninBirthday0.TabIndex = 3
        Me.lblSenninBirthday0.Text = "生年月日"
        'cboSenninName0
        Me.cboSenninName0.FormattingEnabled = True
        Me.cboSenninName0.Location = New System.Drawing.Point(56, 34)
        Me.cboSenninName0.Name = "cboSenninName0"
        Me.cboSenninName0.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName0.TabIndex = 2
        'lblSenninName0
        Me.lblSenninName0.AutoSize = True
        Me.lblSenninName0.Location = New System.Drawing.Point(10, 38)
        Me.lblSenninName0.Name = "lblSenninName0"
        Me.lblSenninName0.Size = New System.Drawing.Size(40, 16)
        Me.lblSenninName0.TabIndex = 1
        Me.lblSenninName0.Text = "氏名"
        'lblSennin0
        Me.lblSennin0.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSennin0.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSennin0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSennin0.Location = New System.Drawing.Point(0, 0)
        Me.lblSennin0.Name = "lblSennin0"
        Me.lblSennin0.Size = New System.Drawing.Size(688, 25)
        Me.lblSennin0.TabIndex = 0
        Me.lblSennin0.Text = "専任技術者1"
        Me.lblSennin0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlShiyonin
        Me.pnlShiyonin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShiyonin.Controls.Add(Me.Label1)
        Me.pnlShiyonin.Controls.Add(Me.chkShiyoninIninjo)
        Me.pnlShiyonin.Controls.Add(Me.txtShiyoninHokenOr)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninHokenOr)
        Me.pnlShiyonin.Controls.Add(Me.chkShiyoninHoken)
        Me.pnlShiyonin.Controls.Add(Me.txtShiyoninJuminhyoOr)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninJuminhyoOr)
        Me.pnlShiyonin.Controls.Add(Me.chkShiyoninJuminhyo)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninJokin)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninSei)
        Me.pnlShiyonin.Controls.Add(Me.txtShiyoninBirthday)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninBirthday)
        Me.pnlShiyonin.Controls.Add(Me.cboShiyoninName)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyoninName)
        Me.pnlShiyonin.Controls.Add(Me.lblShiyonin)
        Me.pnlShiyonin.Location = New System.Drawing.Point(14, 271)
        Me.pnlShiyonin.Name = "pnlShiyonin"
        Me.pnlShiyonin.Size = New System.Drawing.Size(690, 155)
        Me.pnlShiyonin.TabIndex = 2
        'Label1
        Me.Label1.Location = New System.Drawing.Point(18, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 32)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "権限の確認資料"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'chkShiyoninIninjo
        Me.chkShiyoninIninjo.AutoSize = True
        Me.chkShiyoninIninjo.Location = New System.Drawing.Point(157, 123)
        Me.chkShiyoninIninjo.Name = "chkShiyoninIninjo"
        Me.chkShiyoninIninjo.Size = New System.Drawing.Size(75, 20)
        Me.chkShiyoninIninjo.TabIndex = 13
        Me.chkShiyoninIninjo.Text = "委任状"
        Me.chkShiyoninIninjo.UseVisualStyleBackColor = True
        'txtShiyoninHokenOr
        Me.txtShiyoninHokenOr.Location = New System.Drawing.Point(417, 94)
        Me.txtShiyoninHokenOr.MaxLength = 100
        Me.txtShiyoninHokenOr.Name = "txtShiyoninHokenOr"
        Me.txtShiyoninHokenOr.Size = New System.Drawing.Size(255, 23)
        Me.txtShiyoninHokenOr.TabIndex = 12
        'lblShiyoninHokenOr
        Me.lblShiyoninHokenOr.AutoSize = True
        Me.lblShiyoninHokenOr.Location = New System.Drawing.Point(375, 97)
        Me.lblShiyoninHokenOr.Name = "lblShiyoninHokenOr"
        Me.lblShiyoninHokenOr.Size = New System.Drawing.Size(38, 16)
        Me.lblShiyoninHokenOr.TabIndex = 11
        Me.lblShiyoninHokenOr.Text = "又は"
        'chkShiyoninHoken
        Me.chkShiyoninHoken.AutoSize = True
        Me.chkShiyoninHoken.Location = New System.Drawing.Point(157, 96)
        Me.chkShiyoninHoken.Name = "chkShiyoninHoken"
        Me.chkShiyoninHoken.Size = New System.Drawing.Size(212, 20)
        Me.chkShiyoninHoken.TabIndex = 10
        Me.chkShiyoninHoken.Text = "健康保険被保険者証の写し"
        Me.chkShiyoninHoken.UseVisualStyleBackColor = True
        'txtShiyoninJuminhyoOr
        Me.txtShiyoninJuminhyoOr.Location = New System.Drawing.Point(417, 67)
        Me.txtShiyoninJuminhyoOr.MaxLength = 100
        Me.txtShiyoninJuminhyoOr.Name = "txtShiyoninJuminhyoOr"
        Me.txtShiyoninJuminhyoOr.Size = New System.Drawing.Size(255, 23)
        Me.txtShiyoninJuminhyoOr.TabIndex = 9
        'lblShiyoninJuminhyoOr
        Me.lblShiyoninJuminhyoOr.AutoSize = True
        Me.lblShiyoninJuminhyoOr.Location = New System.Drawing.Point(375, 70)
        Me.lblShiyoninJuminhyoOr.Name = "lblShiyoninJuminhyoOr"
        Me.lblShiyoninJuminhyoOr.Size = New System.Drawing.Size(38, 16)
        Me.lblShiyoninJuminhyoOr.TabIndex = 8
        Me.lblShiyoninJuminhyoOr.Text = "又は"
        'chkShiyoninJuminhyo
        Me.chkShiyoninJuminhyo.AutoSize = True
        Me.chkShiyoninJuminhyo.Location = New System.Drawing.Point(157, 69)
        Me.chkShiyoninJuminhyo.Name = "chkShiyoninJuminhyo"
        Me.chkShiyoninJuminhyo.Size = New System.Drawing.Size(75, 20)
        Me.chkShiyoninJuminhyo.TabIndex = 7
        Me.chkShiyoninJuminhyo.Text = "住民票"
        Me.chkShiyoninJuminhyo.UseVisualStyleBackColor = True
        'lblShiyoninJokin
        Me.lblShiyoninJokin.Location = New System.Drawing.Point(10, 90)
        Me.lblShiyoninJokin.Name = "lblShiyoninJokin"
        Me.lblShiyoninJokin.Size = New System.Drawing.Size(133, 32)
        Me.lblShiyoninJokin.TabIndex = 6
        Me.lblShiyoninJokin.Text = "常勤性の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "確認資料等"
        Me.lblShiyoninJokin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblShiyoninSei
        Me.lblShiyoninSei.AutoSize = True
        Me.lblShiyoninSei.Location = New System.Drawing.Point(568, 38)
        Me.lblShiyoninSei.Name = "lblShiyoninSei"
        Me.lblShiyoninSei.Size = New System.Drawing.Size(24, 16)
        Me.lblShiyoninSei.TabIndex = 5
        Me.lblShiyoninSei.Text = "生"
        'txtShiyoninBirthday
        Me.txtShiyoninBirthday.Location = New System.Drawing.Point(417, 35)
        Me.txtShiyoninBirthday.Name = "txtShiyoninBirthday"
        Me.txtShiyoninBirthday.Size = New System.Drawing.Size(145, 23)
        Me.txtShiyoninBirthday.TabIndex = 4
        Me.txtShiyoninBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblShiyoninBirthday
        Me.lblShiyoninBirthday.AutoSize = True
        Me.lblShiyoninBirthday.Location = New System.Drawing.Point(340, 38)
        Me.lblShiyoninBirthday.Name = "lblShiyoninBirthday"
        Me.lblShiyoninBirthday.Size = New System.Drawing.Size(72, 16)
        Me.lblShiyoninBirthday.TabIndex = 3
        Me.lblShiyoninBirthday.Text = "生年月日"
        'cboShiyoninName
        Me.cboShiyoninName.FormattingEnabled = True
        Me.cboShiyoninName.Location = New System.Drawing.Point(56, 34)
        Me.cboShiyoninName.Name = "cboShiyoninName"
        Me.cboShiyoninName.Size = New System.Drawing.Size(230, 24)
        Me.cboShiyoninName.TabIndex = 2
        'lblShiyoninName
        Me.lblShiyoninName.AutoSize = True
        Me.lblShiyoninName.Location = New System.Drawing.Point(10, 38)
        Me.lblShiyoninName.Name = "lblShiyoninName"
        Me.lblShiyoninName.Size = New System.Drawing.Size(40, 16)
        Me.lblShiyoninName.TabIndex = 1
        Me.lblShiyoninName.Text = "氏名"
        'lblShiyonin
        Me.lblShiyonin.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblShiyonin.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShiyonin.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblShiyonin.Location = New System.Drawing.Point(0, 0)
        Me.lblShiyonin.Name = "lblShiyonin"
        Me.lblShiyonin.Size = New System.Drawing.Size(688, 25)
        Me.lblShiyonin.TabIndex = 0
        Me.lblShiyonin.Text = "令３使用人"
        Me.lblShiyonin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlSekininsha
        Me.pnlSekininsha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSekininsha.Controls.Add(Me.txtSekininshaKyokaOr)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaKyokaOr)
        Me.pnlSekininsha.Controls.Add(Me.chkSekininshaKyoka)
        Me.pnlSekininsha.Controls.Add(Me.txtSekininshaTokiOr)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaTokiOr)
        Me.pnlSekininsha.Controls.Add(Me.chkSekininshaToki)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaKeiken)
        Me.pnlSekininsha.Controls.Add(Me.txtSekininshaHokenOr)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaHokenOr)
        Me.pnlSekininsha.Controls.Add(Me.chkSekininshaHoken)
        Me.pnlSekininsha.Controls.Add(Me.txtSekininshaJuminhyoOr)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaJuminhyoOr)
        Me.pnlSekininsha.Controls.Add(Me.chkSekininshaJuminhyo)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaJokin)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaSei)
        Me.pnlSekininsha.Controls.Add(Me.txtSekininshaBirthday)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaBirthday)
        Me.pnlSekininsha.Controls.Add(Me.cboSekininshaName)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininshaName)
        Me.pnlSekininsha.Controls.Add(Me.lblSekininsha)
        Me.pnlSekininsha.Location = New System.Drawing.Point(14, 75)
        Me.pnlSekininsha.Name = "pnlSekininsha"
        Me.pnlSekininsha.Size = New System.Drawing.Size(690, 190)
        Me.pnlSekininsha.TabIndex = 1
        'txtSekininshaKyokaOr
        Me.txtSekininshaKyokaOr.Location = New System.Drawing.Point(417, 154)
        Me.txtSekininshaKyokaOr.MaxLength = 100
        Me.txtSekininshaKyokaOr.Name = "txtSekininshaKyokaOr"
        Me.txtSekininshaKyokaOr.Size = New System.Drawing.Size(255, 23)
        Me.txtSekininshaKyokaOr.TabIndex = 19
        'lblSekininshaKyokaOr
        Me.lblSekininshaKyokaOr.AutoSize = True
        Me.lblSekininshaKyokaOr.Location = New System.Drawing.Point(375, 157)
        Me.lblSekininshaKyokaOr.Name = "lblSekininshaKyokaOr"
        Me.lblSekininshaKyokaOr.Size = New System.Drawing.Size(38, 16)
        Me.lblSekininshaKyokaOr.TabIndex = 18
        Me.lblSekininshaKyokaOr.Text = "又は"
        'chkSekininshaKyoka
        Me.chkSekininshaKyoka.AutoSize = True
        Me.chkSekininshaKyoka.Location = New System.Drawing.Point(157, 156)
        Me.chkSekininshaKyoka.Name = "chkSekininshaKyoka"
        Me.chkSekininshaKyoka.Size = New System.Drawing.Size(148, 20)
        Me.chkSekininshaKyoka.TabIndex = 17
        Me.chkSekininshaKyoka.Text = "許可通知書の写し"
        Me.chkSekininshaKyoka.UseVisualStyleBackColor = True
        'txtSekininshaTokiOr
        Me.txtSekininshaTokiOr.Location = New System.Drawing.Point(417, 127)
        Me.txtSekininshaTokiOr.MaxLength = 100
        Me.txtSekininshaTokiOr.Name = "txtSekininshaTokiOr"
        Me.txtSekininshaTokiOr.Size = New System.Drawing.Size(255, 23)
        Me.txtSekininshaTokiOr.TabIndex = 16
        'lblSekininshaTokiOr
        Me.lblSekininshaTokiOr.AutoSize = True
        Me.lblSekininshaTokiOr.Location = New System.Drawing.Point(375, 130)
        Me.lblSekininshaTokiOr.Name = "lblSekininshaTokiOr"
        Me.lblSekininshaTokiOr.Size = New System.Drawing.Size(38, 16)
        Me.lblSekininshaTokiOr.TabIndex = 15
        Me.lblSekininshaTokiOr.Text = "又は"
        'chkSekininshaToki
        Me.chkSekininshaToki.AutoSize = True
        Me.chkSekininshaToki.Location = New System.Drawing.Point(157, 129)
        Me.chkSekininshaToki.Name = "chkSekininshaToki"
        Me.chkSekininshaToki.Size = New System.Drawing.Size(139, 20)
        Me.chkSekininshaToki.TabIndex = 14
        Me.chkSekininshaToki.Text = "登記事項証明書"
        Me.chkSekininshaToki.UseVisualStyleBackColor = True
        'lblSekininshaKeiken
        Me.lblSekininshaKeiken.AutoSize = True
        Me.lblSekininshaKeiken.Location = New System.Drawing.Point(18, 145)
        Me.lblSekininshaKeiken.Name = "lblSekininshaKeiken"
        Me.lblSekininshaKeiken.Size = New System.Drawing.Size(117, 16)
        Me.lblSekininshaKeiken.TabIndex = 13
        Me.lblSekininshaKeiken.Text = "経験の確認資料"
        'txtSekininshaHokenOr
        Me.txtSekininshaHokenOr.Location = New System.Drawing.Point(417, 94)
        Me.txtSekininshaHokenOr.MaxLength = 100
        Me.txtSekininshaHokenOr.Name = "txtSekininshaHokenOr"
        Me.txtSekininshaHokenOr.Size = New System.Drawing.Size(255, 23)
        Me.txtSekininshaHokenOr.TabIndex = 12
        'lblSekininshaHokenOr
        Me.lblSekininshaHokenOr.AutoSize = True
        Me.lblSekininshaHokenOr.Location = New System.Drawing.Point(375, 97)
        Me.lblSekininshaHokenOr.Name = "lblSekininshaHokenOr"
        Me.lblSekininshaHokenOr.Size = New System.Drawing.Size(38, 16)
        Me.lblSekininshaHokenOr.TabIndex = 11
        Me.lblSekininshaHokenOr.Text = "又は"
        'chkSekininshaHoken
        Me.chkSekininshaHoken.AutoSize = True
        Me.chkSekininshaHoken.Location = New System.Drawing.Point(157, 96)
        Me.chkSekininshaHoken.Name = "chkSekininshaHoken"
        Me.chkSekininshaHoken.Size = New System.Drawing.Size(212, 20)
        Me.chkSekininshaHoken.TabIndex = 10
        Me.chkSekininshaHoken.Text = "健康保険被保険者証の写し"
        Me.chkSekininshaHoken.UseVisualStyleBackColor = True
        'txtSekininshaJuminhyoOr
        Me.txtSekininshaJuminhyoOr.Location = New System.Drawing.Point(417, 67)
        Me.txtSekininshaJuminhyoOr.MaxLength = 100
        Me.txtSekininshaJuminhyoOr.Name = "txtSekininshaJuminhyoOr"
        Me.txtSekininshaJuminhyoOr.Size = New System.Drawing.Size(255, 23)
        Me.txtSekininshaJuminhyoOr.TabIndex = 9
        'lblSekininshaJuminhyoOr
        Me.lblSekininshaJuminhyoOr.AutoSize = True
        Me.lblSekininshaJuminhyoOr.Location = New System.Drawing.Point(375, 70)
        Me.lblSekininshaJuminhyoOr.Name = "lblSekininshaJuminhyoOr"
        Me.lblSekininshaJuminhyoOr.Size = New System.Drawing.Size(38, 16)
        Me.lblSekininshaJuminhyoOr.TabIndex = 8
        Me.lblSekininshaJuminhyoOr.Text = "又は"
        'chkSekininshaJuminhyo
        Me.chkSekininshaJuminhyo.AutoSize = True
        Me.chkSekininshaJuminhyo.Location = New System.Drawing.Point(157, 69)
        Me.chkSekininshaJuminhyo.Name = "chkSekininshaJuminhyo"
        Me.chkSekininshaJuminhyo.Size = New System.Drawing.Size(75, 20)
        Me.chkSekininshaJuminhyo.TabIndex = 7
        Me.chkSekininshaJuminhyo.Text = "住民票"
        Me.chkSekininshaJuminhyo.UseVisualStyleBackColor = True
        'lblSekininshaJokin
        Me.lblSekininshaJokin.AutoSize = True
        Me.lblSekininshaJokin.Location = New System.Drawing.Point(10, 85)
        Me.lblSekininshaJokin.Name = "lblSekininshaJokin"
        Me.lblSekininshaJokin.Size = New System.Drawing.Size(133, 16)
        Me.lblSekininshaJokin.TabIndex = 6
        Me.lblSekininshaJokin.Text = "常勤性の確認資料"
        'lblSekininshaSei
        Me.lblSekininshaSei.AutoSize = True
        Me.lblSekininshaSei.Location = New System.Drawing.Point(568, 38)
        Me.lblSekininshaSei.Name = "lblSekininshaSei"
        Me.lblSekininshaSei.Size = New System.Drawing.Size(24, 16)
        Me.lblSekininshaSei.TabIndex = 5
        Me.lblSekininshaSei.Text = "生"
        'txtSekininshaBirthday
        Me.txtSekininshaBirthday.Location = New System.Drawing.Point(417, 35)
        Me.txtSekininshaBirthday.Name = "txtSekininshaBirthday"
        Me.txtSekininshaBirthday.Size = New System.Drawing.Size(145, 23)
        Me.txtSekininshaBirthday.TabIndex = 4
        Me.txtSekininshaBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSekininshaBirthday
        Me.lblSekininshaBirthday.AutoSize = True
        Me.lblSekininshaBirthday.Location = New System.Drawing.Point(340, 38)
        Me.lblSekininshaBirthday.Name = "lblSekininshaBirthday"
        Me.lblSekininshaBirthday.Size = New System.Drawing.Size(72, 16)
        Me.lblSekininshaBirthday.TabIndex = 3
        Me.lblSekininshaBirthday.Text = "生年月日"
        'cboSekininshaName
        Me.cboSekininshaName.FormattingEnabled = True
        Me.cboSekininshaName.Location = New System.Drawing.Point(56, 34)
        Me.cboSekininshaName.Name = "cboSekininshaName"
        Me.cboSekininshaName.Size = New System.Drawing.Size(230, 24)
        Me.cboSekininshaName.TabIndex = 2
        'lblSekininshaName
        Me.lblSekininshaName.AutoSize = True
        Me.lblSekininshaName.Location = New System.Drawing.Point(10, 38)
        Me.lblSekininshaName.Name = "lblSekininshaName"
        Me.lblSekininshaName.Size = New System.Drawing.Size(40, 16)
        Me.lblSekininshaName.TabIndex = 1
        Me.lblSekininshaName.Text = "氏名"
        'lblSekininsha
        Me.lblSekininsha.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSekininsha.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSekininsha.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSekininsha.Location = New System.Drawing.Point(0, 0)
        Me.lblSekininsha.Name = "lblSekininsha"
        Me.lblSekininsha.Size = New System.Drawing.Size(688, 25)
        Me.lblSekininsha.TabIndex = 0
        Me.lblSekininsha.Text = "経営業務の管理責任者"
        Me.lblSekininsha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlOfficeData
        Me.pnlOfficeData.Controls.Add(Me.txtOfficeAddress)
        Me.pnlOfficeData.Controls.Add(Me.lblOfficeAddress)
        Me.pnlOfficeData.Controls.Add(Me.txtOfficeName)
        Me.pnlOfficeData.Controls.Add(Me.lblOfficeName)
        Me.pnlOfficeData.Location = New System.Drawing.Point(0, 0)
        Me.pnlOfficeData.Name = "pnlOfficeData"
        Me.pnlOfficeData.Size = New System.Drawing.Size(720, 75)
        Me.pnlOfficeData.TabIndex = 0
        'txtOfficeAddress
        Me.txtOfficeAddress.Location = New System.Drawing.Point(172, 42)
        Me.txtOfficeAddress.MaxLength = 250
        Me.txtOfficeAddress.Name = "txtOfficeAddress"
        Me.txtOfficeAddress.Size = New System.Drawing.Size(400, 23)
        Me.txtOfficeAddress.TabIndex = 7
        'lblOfficeAddress
        Me.lblOfficeAddress.AutoSize = True
        Me.lblOfficeAddress.Location = New System.Drawing.Point(33, 45)
        Me.lblOfficeAddress.Name = "lblOfficeAddress"
        Me.lblOfficeAddress.Size = New System.Drawing.Size(117, 16)
        Me.lblOfficeAddress.TabIndex = 6
        Me.lblOfficeAddress.Text = "営業所の所在地"
        'txtOfficeName
        Me.txtOfficeName.Location = New System.Drawing.Point(172, 7)
        Me.txtOfficeName.MaxLength = 250
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(400, 23)
        Me.txtOfficeName.TabIndex = 5
        'lblOfficeName
        Me.lblOfficeName.AutoSize = True
        Me.lblOfficeName.Location = New System.Drawing.Point(41, 10)
        Me.lblOfficeName.Name = "lblOfficeName"
        Me.lblOfficeName.Size = New System.Drawing.Size(101, 16)
        Me.lblOfficeName.TabIndex = 4
        Me.lblOfficeName.Text = "営業所の名称"
        'pnlKyokaNum
        Me.pnlKyokaNum.Controls.Add(Me.txtPmtNo)
        Me.pnlKyokaNum.Controls.Add(Me.lblPmtNo)
        Me.pnlKyokaNum.Controls.Add(Me.pnlPermit)
        Me.pnlKyokaNum.Controls.Add(Me.cboMinCode)
        Me.pnlKyokaNum.Controls.Add(Me.lblMinCode)
        Me.pnlKyokaNum.Location = New System.Drawing.Point(5, 135)
        Me.pnlKyokaNum.Name = "pnlKyokaNum"
        Me.pnlKyokaNum.Size = New System.Drawing.Size(720, 45)
        Me.pnlKyokaNum.TabIndex = 8
        'txtPmtNo
        Me.txtPmtNo.Location = New System.Drawing.Point(511, 12)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 4
        Me.txtPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblPmtNo
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(489, 15)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 3
        Me.lblPmtNo.Text = "第　　　  　　号"
        'pnlPermit
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Controls.Add(Me.lblRounds)
        Me.pnlPermit.Location = New System.Drawing.Point(344, -1)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(140, 50)
        Me.pnlPermit.TabIndex = 2
        'txtPmtYear
        Me.txtPmtYear.Location = New System.Drawing.Point(88, 13)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 4
        Me.txtPmtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblHyphen
        Me.lblHyphen.AutoSize = True
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(59, 14)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 3
        Me.lblHyphen.Text = "－"
        'chkPmt1
        Me.chkPmt1.AutoSize = True
        Me.chkPmt1.Location = New System.Drawing.Point(25, 25)
        Me.chkPmt1.Name = "chkPmt1"
        Me.chkPmt1.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt1.TabIndex = 2
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = True
        'chkPmt0
        Me.chkPmt0.AutoSize = True
        Me.chkPmt0.Location = New System.Drawing.Point(25, 7)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 1
        Me.chkPmt0.Text = "般"
        Me.chkPmt0.UseVisualStyleBackColor = True
        'lblRounds
        Me.lblRounds.AutoSize = True
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRounds.Location = New System.Drawing.Point(0, 6)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(145, 37)
        Me.lblRounds.TabIndex = 0
        Me.lblRounds.Text = "(　　　　)"
        'cboMinCode
        Me.cboMinCode.FormattingEnabled = True
        Me.cboMinCode.Location = New System.Drawing.Point(172, 12)
        Me.cboMinCode.Name = "cboMinCode"
        Me.cboMinCode.Size = New System.Drawing.Size(170, 24)
        Me.cboMinCode.TabIndex = 1
        'lblMinCode
        Me.lblMinCode.AutoSize = True
        Me.lblMinCode.Location = New System.Drawing.Point(55, 15)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(72, 16)
        Me.lblMinCode.TabIndex = 0
        Me.lblMinCode.Text = "許可番号"
        Me.lblMinCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'cboPrtShinseiDate
        Me.cboPrtShinseiDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrtShinseiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrtShinseiDate.FormattingEnabled = True
        Me.cboPrtShinseiDate.Location = New System.Drawing.Point(562, 96)
        Me.cboPrtShinseiDate.Name = "cboPrtShinseiDate"
        Me.cboPrtShinseiDate.Size = New System.Drawing.Size(145, 24)
        Me.cboPrtShinseiDate.TabIndex = 7
        'txtSubmitDate
        Me.txtSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubmitDate.Location = New System.Drawing.Point(562, 67)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 6
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblSubmitDate
        Me.lblSubmitDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(500, 70)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 5
        Me.lblSubmitDate.Text = "申請日"
        'lblEditingOffice
        Me.lblEditingOffice.AutoSize = True
        Me.lblEditingOffice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEditingOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEditingOffice.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEditingOffice.ForeColor = System.Drawing.Color.Blue
        Me.lblEditingOffice.Location = New System.Drawing.Point(20, 105)
        Me.lblEditingOffice.Name = "lblEditingOffice"
        Me.lblEditingOffice.Size = New System.Drawing.Size(197, 21)
        Me.lblEditingOffice.TabIndex = 4
        Me.lblEditingOffice.Text = "主たる営業所を編集中"
        'lblListInfo
        Me.lblListInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblListInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblListInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListInfo.Location = New System.Drawing.Point(240, 59)
        Me.lblListInfo.Name = "lblListInfo"
        Me.lblListInfo.Size = New System.Drawing.Size(240, 35)
        Me.lblListInfo.TabIndex = 3
        Me.lblListInfo.Text = "※左のリストには1ページ目の営業所の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 名称が表示されます。"
        Me.lblListInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnPrevCopy
        Me.btnPrevCopy.Location = New System.Drawing.Point(20, 59)
        Me.btnPrevCopy.Name = "btnPrevCopy"
        Me.btnPrevCopy.Size = New System.Drawing.Size(200, 35)
        Me.btnPrevCopy.TabIndex = 2
        Me.btnPrevCopy.Text = "前ページのデータをコピー(&C)"
        Me.btnPrevCopy.UseVisualStyleBackColor = True
        'lblTitle
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(145, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(444, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可申請等に係る確認資料の送付について"
        'pnlTitleBack
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(150, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(444, 22)
        Me.pnlTitleBack.TabIndex = 1
        'pnlShadow
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(770, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        'tlbKakuninSofu2
        Me.tlbKakuninSofu2.AutoSize = False
        Me.tlbKakuninSofu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnInsertPage, Me.tlbBtnAddPage, Me.tlbBtnDeletePage})
        Me.tlbKakuninSofu2.Location = New System.Drawing.Point(0, 74)
        Me.tlbKakuninSofu2.Name = "tlbKakuninSofu2"
        Me.tlbKakuninSofu2.Size = New System.Drawing.Size(1042, 50)
        Me.tlbKakuninSofu2.TabIndex = 2
        Me.tlbKakuninSofu2.Text = "建設業許可申請等に係る確認資料の送付についてツールバー2"
        'tlbBtnInsertPage
        Me.tlbBtnInsertPage.AutoSize = False
        Me.tlbBtnInsertPage.Image = CType(resources.GetObject("tlbBtnInsertPage.Image"), System.Drawing.Image)
        Me.tlbBtnInsertPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnInsertPage.Name = "tlbBtnInsertPage"
        Me.tlbBtnInsertPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnInsertPage.Text = "ページ挿入"
        Me.tlbBtnInsertPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnInsertPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnInsertPage.ToolTipText = "ページを挿入します"
        'tlbBtnAddPage
        Me.tlbBtnAddPage.AutoSize = False
        Me.tlbBtnAddPage.Image = CType(resources.GetObject("tlbBtnAddPage.Image"), System.Drawing.Image)
        Me.tlbBtnAddPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnAddPage.Name = "tlbBtnAddPage"
        Me.tlbBtnAddPage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnAddPage.Text = "ページ追加"
        Me.tlbBtnAddPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnAddPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnAddPage.ToolTipText = "ページを追加します"
        'tlbBtnDeletePage
        Me.tlbBtnDeletePage.AutoSize = False
        Me.tlbBtnDeletePage.Image = CType(resources.GetObject("tlbBtnDeletePage.Image"), System.Drawing.Image)
        Me.tlbBtnDeletePage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbBtnDeletePage.Name = "tlbBtnDeletePage"
        Me.tlbBtnDeletePage.Size = New System.Drawing.Size(70, 47)
        Me.tlbBtnDeletePage.Text = "ページ削除"
        Me.tlbBtnDeletePage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlbBtnDeletePage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlbBtnDeletePage.ToolTipText = "表示されているページを削除します"
        'frmKakuninSofuH25
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1042, 1045)
        Me.Controls.Add(Me.splContBase)
        Me.Controls.Add(Me.tlbKakuninSofu2)
        Me.Controls.Add(Me.tlbKakuninSofu1)
        Me.Controls.Add(Me.mnuKakuninSofu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKakuninSofu
        Me.Name = "frmKakuninSofuH25"
        Me.Text = "建設業許可申請等に係る確認資料の送付について"
        Me.mnuKakuninSofu.ResumeLayout(false)
        Me.mnuKakuninSofu.PerformLayout
        Me.tlbKakuninSofu1.ResumeLayout(false)
        Me.tlbKakuninSofu1.PerformLayout
        Me.splContBase.Panel1.ResumeLayout(false)
        Me.splContBase.Panel1.PerformLayout
        Me.splContBase.Panel2.ResumeLayout(false)
        Me.splContBase.ResumeLayout(false)
        Me.pnlCaution.ResumeLayout(false)
        Me.pnlCaution.PerformLayout
        Me.pnlSheet.ResumeLayout(false)
        Me.pnlSheet.PerformLayout
        Me.pnlCommon.ResumeLayout(false)
        Me.pnlOfficeDocument.ResumeLayout(false)
        Me.pnlOfficeDocument.PerformLayout
        Me.pnlHokenKanyu.ResumeLayout(false)
        Me.pnlHokenKanyu.PerformLayout
        Me.pnlSennin3.ResumeLayout(false)
        Me.pnlSennin3.PerformLayout
        Me.pnlSennin2.ResumeLayout(false)
        Me.pnlSennin2.PerformLayout
        Me.pnlSennin1.ResumeLayout(false)
        Me.pnlSennin1.PerformLayout
        Me.pnlSennin0.ResumeLayout(false)
        Me.pnlSennin0.PerformLayout
        Me.pnlShiyonin.ResumeLayout(false)
        Me.pnlShiyonin.PerformLayout
        Me.pnlSekininsha.ResumeLayout(false)
        Me.pnlSekininsha.PerformLayout
        Me.pnlOfficeData.ResumeLayout(false)
        Me.pnlOfficeData.PerformLayout
        Me.pnlKyokaNum.ResumeLayout(false)
        Me.pnlKyokaNum.PerformLayout
        Me.pnlPermit.ResumeLayout(false)
        Me.pnlPermit.PerformLayout
        Me.tlbKakuninSofu2.ResumeLayout(false)
        Me.tlbKakuninSofu2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
