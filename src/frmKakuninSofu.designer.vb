Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKakuninSofu))
        Me.mnuKakuninSofu = New System.Windows.Forms.MenuStrip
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
        Me.tlbKakuninSofu = New System.Windows.Forms.ToolStrip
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
        Me.splContBase = New System.Windows.Forms.SplitContainer
        Me.btnGetEigyosho = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstJuEigyosho = New System.Windows.Forms.ListBox
        Me.rdoEditJuEigyosho = New System.Windows.Forms.RadioButton
        Me.rdoEditShuEigyosho = New System.Windows.Forms.RadioButton
        Me.pnlCaution = New System.Windows.Forms.Panel
        Me.lblCaution = New System.Windows.Forms.Label
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblEditingOffice = New System.Windows.Forms.Label
        Me.pnlCommon = New System.Windows.Forms.Panel
        Me.pnlSenninGyoshu2 = New System.Windows.Forms.Panel
        Me.chkSeiso2 = New System.Windows.Forms.CheckBox
        Me.lblSeiso2 = New System.Windows.Forms.Label
        Me.chkShobo2 = New System.Windows.Forms.CheckBox
        Me.lblShobo2 = New System.Windows.Forms.Label
        Me.chkSuido2 = New System.Windows.Forms.CheckBox
        Me.lblSuido2 = New System.Windows.Forms.Label
        Me.chkTategu2 = New System.Windows.Forms.CheckBox
        Me.lblTategu2 = New System.Windows.Forms.Label
        Me.chkSakusei2 = New System.Windows.Forms.CheckBox
        Me.lblSakusei2 = New System.Windows.Forms.Label
        Me.chkZoen2 = New System.Windows.Forms.CheckBox
        Me.lblZoen2 = New System.Windows.Forms.Label
        Me.chkDenkiTsushin2 = New System.Windows.Forms.CheckBox
        Me.lblDenkiTsushin2 = New System.Windows.Forms.Label
        Me.chkNetsuZetsuen2 = New System.Windows.Forms.CheckBox
        Me.lblNetsuZetsuen2 = New System.Windows.Forms.Label
        Me.chkKikaiKigu2 = New System.Windows.Forms.CheckBox
        Me.lblKikaiKigu2 = New System.Windows.Forms.Label
        Me.chkNaiso2 = New System.Windows.Forms.CheckBox
        Me.lblNaiso2 = New System.Windows.Forms.Label
        Me.chkBosui2 = New System.Windows.Forms.CheckBox
        Me.lblBosui2 = New System.Windows.Forms.Label
        Me.chkToso2 = New System.Windows.Forms.CheckBox
        Me.lblToso2 = New System.Windows.Forms.Label
        Me.chkGlass2 = New System.Windows.Forms.CheckBox
        Me.lblGlass2 = New System.Windows.Forms.Label
        Me.chkBankin2 = New System.Windows.Forms.CheckBox
        Me.lblBankin2 = New System.Windows.Forms.Label
        Me.chkShunsetsu2 = New System.Windows.Forms.CheckBox
        Me.lblShunsetsu2 = New System.Windows.Forms.Label
        Me.chkHoso2 = New System.Windows.Forms.CheckBox
        Me.lblHoso2 = New System.Windows.Forms.Label
        Me.chkTekkin2 = New System.Windows.Forms.CheckBox
        Me.lblTekkin2 = New System.Windows.Forms.Label
        Me.chkKoKozobutsu2 = New System.Windows.Forms.CheckBox
        Me.lblKoKozobutsu2 = New System.Windows.Forms.Label
        Me.chkTile2 = New System.Windows.Forms.CheckBox
        Me.lblTile2 = New System.Windows.Forms.Label
        Me.chkKan2 = New System.Windows.Forms.CheckBox
        Me.lblKan2 = New System.Windows.Forms.Label
        Me.chkDenki2 = New System.Windows.Forms.CheckBox
        Me.lblDenki2 = New System.Windows.Forms.Label
        Me.chkYane2 = New System.Windows.Forms.CheckBox
        Me.lblYane2 = New System.Windows.Forms.Label
        Me.chkIshi2 = New System.Windows.Forms.CheckBox
        Me.lblIshi2 = New System.Windows.Forms.Label
        Me.chkTobiDoko2 = New System.Windows.Forms.CheckBox
        Me.lblTobiDoko2 = New System.Windows.Forms.Label
        Me.chkSakan2 = New System.Windows.Forms.CheckBox
        Me.lblSakan2 = New System.Windows.Forms.Label
        Me.chkDaiku2 = New System.Windows.Forms.CheckBox
        Me.lblDaiku2 = New System.Windows.Forms.Label
        Me.chkKenchiku2 = New System.Windows.Forms.CheckBox
        Me.lblKenchiku2 = New System.Windows.Forms.Label
        Me.chkDoboku2 = New System.Windows.Forms.CheckBox
        Me.lblDoboku2 = New System.Windows.Forms.Label
        Me.lblSenninGyoshu2 = New System.Windows.Forms.Label
        Me.cboSenninName2 = New System.Windows.Forms.ComboBox
        Me.lblSenninName2 = New System.Windows.Forms.Label
        Me.pnlSenninGyoshu1 = New System.Windows.Forms.Panel
        Me.chkSeiso1 = New System.Windows.Forms.CheckBox
        Me.lblSeiso1 = New System.Windows.Forms.Label
        Me.chkShobo1 = New System.Windows.Forms.CheckBox
        Me.lblShobo1 = New System.Windows.Forms.Label
        Me.chkSuido1 = New System.Windows.Forms.CheckBox
        Me.lblSuido1 = New System.Windows.Forms.Label
        Me.chkTategu1 = New System.Windows.Forms.CheckBox
        Me.lblTategu1 = New System.Windows.Forms.Label
        Me.chkSakusei1 = New System.Windows.Forms.CheckBox
        Me.lblSakusei1 = New System.Windows.Forms.Label
        Me.chkZoen1 = New System.Windows.Forms.CheckBox
        Me.lblZoen1 = New System.Windows.Forms.Label
        Me.chkDenkiTsushin1 = New System.Windows.Forms.CheckBox
        Me.lblDenkiTsushin1 = New System.Windows.Forms.Label
        Me.chkNetsuZetsuen1 = New System.Windows.Forms.CheckBox
        Me.lblNetsuZetsuen1 = New System.Windows.Forms.Label
        Me.chkKikaiKigu1 = New System.Windows.Forms.CheckBox
        Me.lblKikaiKigu1 = New System.Windows.Forms.Label
        Me.chkNaiso1 = New System.Windows.Forms.CheckBox
        Me.lblNaiso1 = New System.Windows.Forms.Label
        Me.chkBosui1 = New System.Windows.Forms.CheckBox
        Me.lblBosui1 = New System.Windows.Forms.Label
        Me.chkToso1 = New System.Windows.Forms.CheckBox
        Me.lblToso1 = New System.Windows.Forms.Label
        Me.chkGlass1 = New System.Windows.Forms.CheckBox
        Me.lblGlass1 = New System.Windows.Forms.Label
        Me.chkBankin1 = New System.Windows.Forms.CheckBox
        Me.lblBankin1 = New System.Windows.Forms.Label
        Me.chkShunsetsu1 = New System.Windows.Forms.CheckBox
        Me.lblShunsetsu1 = New System.Windows.Forms.Label
        Me.chkHoso1 = New System.Windows.Forms.CheckBox
        Me.lblHoso1 = New System.Windows.Forms.Label
        Me.chkTekkin1 = New System.Windows.Forms.CheckBox
        Me.lblTekkin1 = New System.Windows.Forms.Label
        Me.chkKoKozobutsu1 = New System.Windows.Forms.CheckBox
        Me.lblKoKozobutsu1 = New System.Windows.Forms.Label
        Me.chkTile1 = New System.Windows.Forms.CheckBox
        Me.lblTile1 = New System.Windows.Forms.Label
        Me.chkKan1 = New System.Windows.Forms.CheckBox
        Me.lblKan1 = New System.Windows.Forms.Label
        Me.chkDenki1 = New System.Windows.Forms.CheckBox
        Me.lblDenki1 = New System.Windows.Forms.Label
        Me.chkYane1 = New System.Windows.Forms.CheckBox
        Me.lblYane1 = New System.Windows.Forms.Label
        Me.chkIshi1 = New System.Windows.Forms.CheckBox
        Me.lblIshi1 = New System.Windows.Forms.Label
        Me.chkTobiDoko1 = New System.Windows.Forms.CheckBox
        Me.lblTobiDoko1 = New System.Windows.Forms.Label
        Me.chkSakan1 = New System.Windows.Forms.CheckBox
        Me.lblSakan1 = New System.Windows.Forms.Label
        Me.chkDaiku1 = New System.Windows.Forms.CheckBox
        Me.lblDaiku1 = New System.Windows.Forms.Label
        Me.chkKenchiku1 = New System.Windows.Forms.CheckBox
        Me.lblKenchiku1 = New System.Windows.Forms.Label
        Me.chkDoboku1 = New System.Windows.Forms.CheckBox
        Me.lblDoboku1 = New System.Windows.Forms.Label
        Me.lblSenninGyoshu1 = New System.Windows.Forms.Label
        Me.cboSenninName1 = New System.Windows.Forms.ComboBox
        Me.lblSenninName1 = New System.Windows.Forms.Label
        Me.pnlSenninGyoshu0 = New System.Windows.Forms.Panel
        Me.chkSeiso0 = New System.Windows.Forms.CheckBox
        Me.lblSeiso0 = New System.Windows.Forms.Label
        Me.chkShobo0 = New System.Windows.Forms.CheckBox
        Me.lblShobo0 = New System.Windows.Forms.Label
        Me.chkSuido0 = New System.Windows.Forms.CheckBox
        Me.lblSuido0 = New System.Windows.Forms.Label
        Me.chkTategu0 = New System.Windows.Forms.CheckBox
        Me.lblTategu0 = New System.Windows.Forms.Label
        Me.chkSakusei0 = New System.Windows.Forms.CheckBox
        Me.lblSakusei0 = New System.Windows.Forms.Label
        Me.chkZoen0 = New System.Windows.Forms.CheckBox
        Me.lblZoen0 = New System.Windows.Forms.Label
        Me.chkDenkiTsushin0 = New System.Windows.Forms.CheckBox
        Me.lblDenkiTsushin0 = New System.Windows.Forms.Label
        Me.chkNetsuZetsuen0 = New System.Windows.Forms.CheckBox
        Me.lblNetsuZetsuen0 = New System.Windows.Forms.Label
        Me.chkKikaiKigu0 = New System.Windows.Forms.CheckBox
        Me.lblKikaiKigu0 = New System.Windows.Forms.Label
        Me.chkNaiso0 = New System.Windows.Forms.CheckBox
        Me.lblNaiso0 = New System.Windows.Forms.Label
        Me.chkBosui0 = New System.Windows.Forms.CheckBox
        Me.lblBosui0 = New System.Windows.Forms.Label
        Me.chkToso0 = New System.Windows.Forms.CheckBox
        Me.lblToso0 = New System.Windows.Forms.Label
        Me.chkGlass0 = New System.Windows.Forms.CheckBox
        Me.lblGlass0 = New System.Windows.Forms.Label
        Me.chkBankin0 = New System.Windows.Forms.CheckBox
        Me.lblBankin0 = New System.Windows.Forms.Label
        Me.chkShunsetsu0 = New System.Windows.Forms.CheckBox
        Me.lblShunsetsu0 = New System.Windows.Forms.Label
        Me.chkHoso0 = New System.Windows.Forms.CheckBox
        Me.lblHoso0 = New System.Windows.Forms.Label
        Me.chkTekkin0 = New System.Windows.Forms.CheckBox
        Me.lblTekkin0 = New System.Windows.Forms.Label
        Me.chkKoKozobutsu0 = New System.Windows.Forms.CheckBox
        Me.lblKoKozobutsu0 = New System.Windows.Forms.Label
        Me.chkTile0 = New System.Windows.Forms.CheckBox
        Me.lblTile0 = New System.Windows.Forms.Label
        Me.chkKan0 = New System.Windows.Forms.CheckBox
        Me.lblKan0 = New System.Windows.Forms.Label
        Me.chkDenki0 = New System.Windows.Forms.CheckBox
        Me.lblDenki0 = New System.Windows.Forms.Label
        Me.chkYane0 = New System.Windows.Forms.CheckBox
        Me.lblYane0 = New System.Windows.Forms.Label
        Me.chkIshi0 = New System.Windows.Forms.CheckBox
        Me.lblIshi0 = New System.Windows.Forms.Label
        Me.chkTobiDoko0 = New System.Windows.Forms.CheckBox
        Me.lblTobiDoko0 = New System.Windows.Forms.Label
        Me.chkSakan0 = New System.Windows.Forms.CheckBox
        Me.lblSakan0 = New System.Windows.Forms.Label
        Me.chkDaiku0 = New System.Windows.Forms.CheckBox
        Me.lblDaiku0 = New System.Windows.Forms.Label
        Me.chkKenchiku0 = New System.Windows.Forms.CheckBox
        Me.lblKenchiku0 = New System.Windows.Forms.Label
        Me.chkDoboku0 = New System.Windows.Forms.CheckBox
        Me.lblDoboku0 = New System.Windows.Forms.Label
        Me.lblSenninGyoshu0 = New System.Windows.Forms.Label
        Me.cboSenninName0 = New System.Windows.Forms.ComboBox
        Me.lblSenninName0 = New System.Windows.Forms.Label
        Me.cboKeikanShiyonin = New System.Windows.Forms.ComboBox
        Me.lblKeikanShiyonin = New System.Windows.Forms.Label
        Me.grpGyoshuPrintSetting = New System.Windows.Forms.GroupBox
        Me.chkWithRound = New System.Windows.Forms.CheckBox
        Me.chkPrintRyakugo = New System.Windows.Forms.CheckBox
        Me.pnlEigyoGyoshu = New System.Windows.Forms.Panel
        Me.txtSeiso = New System.Windows.Forms.TextBox
        Me.lblSeiso = New System.Windows.Forms.Label
        Me.txtShobo = New System.Windows.Forms.TextBox
        Me.lblShobo = New System.Windows.Forms.Label
        Me.txtSuido = New System.Windows.Forms.TextBox
        Me.lblSuido = New System.Windows.Forms.Label
        Me.txtTategu = New System.Windows.Forms.TextBox
        Me.lblTategu = New System.Windows.Forms.Label
        Me.txtSakusei = New System.Windows.Forms.TextBox
        Me.lblSakusei = New System.Windows.Forms.Label
        Me.txtZoen = New System.Windows.Forms.TextBox
        Me.lblZoen = New System.Windows.Forms.Label
        Me.txtDenkiTsushin = New System.Windows.Forms.TextBox
        Me.lblDenkiTsushin = New System.Windows.Forms.Label
        Me.txtNetsuZetsuen = New System.Windows.Forms.TextBox
        Me.lblNetsuZetsuen = New System.Windows.Forms.Label
        Me.txtKikaiKigu = New System.Windows.Forms.TextBox
        Me.lblKikaiKigu = New System.Windows.Forms.Label
        Me.txtNaiso = New System.Windows.Forms.TextBox
        Me.lblNaiso = New System.Windows.Forms.Label
        Me.txtBosui = New System.Windows.Forms.TextBox
        Me.lblBosui = New System.Windows.Forms.Label
        Me.txtToso = New System.Windows.Forms.TextBox
        Me.lblToso = New System.Windows.Forms.Label
        Me.txtGlass = New System.Windows.Forms.TextBox
        Me.lblGlass = New System.Windows.Forms.Label
        Me.txtBankin = New System.Windows.Forms.TextBox
        Me.lblBankin = New System.Windows.Forms.Label
        Me.txtShunsetsu = New System.Windows.Forms.TextBox
        Me.lblShunsetsu = New System.Windows.Forms.Label
        Me.txtHoso = New System.Windows.Forms.TextBox
        Me.lblHoso = New System.Windows.Forms.Label
        Me.txtTekkin = New System.Windows.Forms.TextBox
        Me.lblTekkin = New System.Windows.Forms.Label
        Me.txtKoKozobutsu = New System.Windows.Forms.TextBox
        Me.lblKoKozobutsu = New System.Windows.Forms.Label
        Me.txtTile = New System.Windows.Forms.TextBox
        Me.lblTile = New System.Windows.Forms.Label
        Me.txtKan = New System.Windows.Forms.TextBox
        Me.lblKan = New System.Windows.Forms.Label
        Me.txtDenki = New System.Windows.Forms.TextBox
        Me.lblDenki = New System.Windows.Forms.Label
        Me.txtYane = New System.Windows.Forms.TextBox
        Me.lblYane = New System.Windows.Forms.Label
        Me.txtIshi = New System.Windows.Forms.TextBox
        Me.lblIshi = New System.Windows.Forms.Label
        Me.txtTobiDoko = New System.Windows.Forms.TextBox
        Me.lblTobiDoko = New System.Windows.Forms.Label
        Me.txtSakan = New System.Windows.Forms.TextBox
        Me.lblSakan = New System.Windows.Forms.Label
        Me.txtDaiku = New System.Windows.Forms.TextBox
        Me.lblDaiku = New System.Windows.Forms.Label
        Me.txtKenchiku = New System.Windows.Forms.TextBox
        Me.lblKenchiku = New System.Windows.Forms.Label
        Me.txtDoboku = New System.Windows.Forms.TextBox
        Me.lblDoboku = New System.Windows.Forms.Label
        Me.lblEigyoGyoshu = New System.Windows.Forms.Label
        Me.txtOfficeTel = New System.Windows.Forms.TextBox
        Me.lblOfficeTel = New System.Windows.Forms.Label
        Me.txtOfficeAddress = New System.Windows.Forms.TextBox
        Me.lblOfficeAddress = New System.Windows.Forms.Label
        Me.txtOfficeName = New System.Windows.Forms.TextBox
        Me.lblOfficeName = New System.Windows.Forms.Label
        Me.pnlShuEigyoOnly = New System.Windows.Forms.Panel
        Me.lblConstruction = New System.Windows.Forms.Label
        Me.cboKyokaKubun = New System.Windows.Forms.ComboBox
        Me.lblKyokaKubun = New System.Windows.Forms.Label
        Me.txtAcceptDate = New System.Windows.Forms.TextBox
        Me.lblAcceptDate = New System.Windows.Forms.Label
        Me.cboPrefName = New System.Windows.Forms.ComboBox
        Me.lblPrefName = New System.Windows.Forms.Label
        Me.txtPmtNo = New System.Windows.Forms.TextBox
        Me.lblPmtNo = New System.Windows.Forms.Label
        Me.pnlPermit = New System.Windows.Forms.Panel
        Me.txtPmtYear = New System.Windows.Forms.TextBox
        Me.lblHyphen = New System.Windows.Forms.Label
        Me.chkPmt1 = New System.Windows.Forms.CheckBox
        Me.chkPmt0 = New System.Windows.Forms.CheckBox
        Me.lblRounds = New System.Windows.Forms.Label
        Me.cboMinCode = New System.Windows.Forms.ComboBox
        Me.lblMinCode = New System.Windows.Forms.Label
        Me.txtSubmitDate = New System.Windows.Forms.TextBox
        Me.lblSubmitDate = New System.Windows.Forms.Label
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.mnuKakuninSofu.SuspendLayout()
        Me.tlbKakuninSofu.SuspendLayout()
        Me.splContBase.Panel1.SuspendLayout()
        Me.splContBase.Panel2.SuspendLayout()
        Me.splContBase.SuspendLayout()
        Me.pnlCaution.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlCommon.SuspendLayout()
        Me.pnlSenninGyoshu2.SuspendLayout()
        Me.pnlSenninGyoshu1.SuspendLayout()
        Me.pnlSenninGyoshu0.SuspendLayout()
        Me.grpGyoshuPrintSetting.SuspendLayout()
        Me.pnlEigyoGyoshu.SuspendLayout()
        Me.pnlShuEigyoOnly.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuKakuninSofu
        '
        Me.mnuKakuninSofu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuKakuninSofu.Location = New System.Drawing.Point(0, 0)
        Me.mnuKakuninSofu.Name = "mnuKakuninSofu"
        Me.mnuKakuninSofu.Size = New System.Drawing.Size(1042, 24)
        Me.mnuKakuninSofu.TabIndex = 0
        Me.mnuKakuninSofu.Text = "建設業許可申請書に係る確認資料の送付についてメニュー"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuSep1, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuSep2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(66, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileSave.Text = "上書き保存(&S)"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(176, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePrint.Text = "印刷(&P)"
        '
        'mnuFilePreview
        '
        Me.mnuFilePreview.Name = "mnuFilePreview"
        Me.mnuFilePreview.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePreview.Text = "印刷プレビュー(&V)"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(176, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuSep3, Me.mnuEditSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(56, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(177, 22)
        Me.mnuEditCut.Text = "切り取り(&T)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(177, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(177, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Size = New System.Drawing.Size(177, 22)
        Me.mnuEditDelete.Text = "削除(&D)"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(174, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(177, 22)
        Me.mnuEditSelectAll.Text = "すべて選択(&A)"
        '
        'tlbKakuninSofu
        '
        Me.tlbKakuninSofu.AutoSize = False
        Me.tlbKakuninSofu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview, Me.tlbSep3, Me.tlbBtnCut, Me.tlbBtnCopy, Me.tlbBtnPaste, Me.tlbBtnDelete})
        Me.tlbKakuninSofu.Location = New System.Drawing.Point(0, 24)
        Me.tlbKakuninSofu.Name = "tlbKakuninSofu"
        Me.tlbKakuninSofu.Size = New System.Drawing.Size(1042, 50)
        Me.tlbKakuninSofu.TabIndex = 1
        Me.tlbKakuninSofu.Text = "建設業許可申請書に係る確認資料の送付についてツールバー"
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
        'splContBase
        '
        Me.splContBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContBase.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splContBase.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.splContBase.IsSplitterFixed = True
        Me.splContBase.Location = New System.Drawing.Point(0, 74)
        Me.splContBase.Name = "splContBase"
        '
        'splContBase.Panel1
        '
        Me.splContBase.Panel1.Controls.Add(Me.btnGetEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.lblInfo)
        Me.splContBase.Panel1.Controls.Add(Me.btnDown)
        Me.splContBase.Panel1.Controls.Add(Me.btnUp)
        Me.splContBase.Panel1.Controls.Add(Me.btnDelete)
        Me.splContBase.Panel1.Controls.Add(Me.btnAdd)
        Me.splContBase.Panel1.Controls.Add(Me.lstJuEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.rdoEditJuEigyosho)
        Me.splContBase.Panel1.Controls.Add(Me.rdoEditShuEigyosho)
        '
        'splContBase.Panel2
        '
        Me.splContBase.Panel2.AutoScroll = True
        Me.splContBase.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.splContBase.Panel2.Controls.Add(Me.pnlCaution)
        Me.splContBase.Panel2.Controls.Add(Me.pnlSheet)
        Me.splContBase.Panel2.Controls.Add(Me.pnlShadow)
        Me.splContBase.Size = New System.Drawing.Size(1042, 902)
        Me.splContBase.SplitterDistance = 235
        Me.splContBase.TabIndex = 2
        Me.splContBase.TabStop = False
        '
        'btnGetEigyosho
        '
        Me.btnGetEigyosho.Location = New System.Drawing.Point(22, 25)
        Me.btnGetEigyosho.Name = "btnGetEigyosho"
        Me.btnGetEigyosho.Size = New System.Drawing.Size(196, 30)
        Me.btnGetEigyosho.TabIndex = 0
        Me.btnGetEigyosho.Text = "営業所マスタ参照(&E)"
        Me.btnGetEigyosho.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.ForeColor = System.Drawing.Color.Red
        Me.lblInfo.Location = New System.Drawing.Point(25, 221)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(190, 32)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "追加ボタンで従たる営業所を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加できます。"
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(123, 178)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(95, 30)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "下へ(&W)"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(22, 178)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(95, 30)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "上へ(&U)"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(123, 142)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(95, 30)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "削除(&D)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(22, 142)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(95, 30)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "追加(&A)"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstJuEigyosho
        '
        Me.lstJuEigyosho.FormattingEnabled = True
        Me.lstJuEigyosho.HorizontalScrollbar = True
        Me.lstJuEigyosho.ItemHeight = 16
        Me.lstJuEigyosho.Location = New System.Drawing.Point(20, 214)
        Me.lstJuEigyosho.Name = "lstJuEigyosho"
        Me.lstJuEigyosho.Size = New System.Drawing.Size(200, 420)
        Me.lstJuEigyosho.TabIndex = 3
        '
        'rdoEditJuEigyosho
        '
        Me.rdoEditJuEigyosho.AutoSize = True
        Me.rdoEditJuEigyosho.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoEditJuEigyosho.Location = New System.Drawing.Point(20, 106)
        Me.rdoEditJuEigyosho.Name = "rdoEditJuEigyosho"
        Me.rdoEditJuEigyosho.Size = New System.Drawing.Size(206, 23)
        Me.rdoEditJuEigyosho.TabIndex = 2
        Me.rdoEditJuEigyosho.Text = "従たる営業所を編集(&J)"
        Me.rdoEditJuEigyosho.UseVisualStyleBackColor = True
        '
        'rdoEditShuEigyosho
        '
        Me.rdoEditShuEigyosho.AutoSize = True
        Me.rdoEditShuEigyosho.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoEditShuEigyosho.Location = New System.Drawing.Point(20, 75)
        Me.rdoEditShuEigyosho.Name = "rdoEditShuEigyosho"
        Me.rdoEditShuEigyosho.Size = New System.Drawing.Size(207, 23)
        Me.rdoEditShuEigyosho.TabIndex = 1
        Me.rdoEditShuEigyosho.Text = "主たる営業所を編集(&S)"
        Me.rdoEditShuEigyosho.UseVisualStyleBackColor = True
        '
        'pnlCaution
        '
        Me.pnlCaution.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCaution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaution.Controls.Add(Me.lblCaution)
        Me.pnlCaution.Location = New System.Drawing.Point(400, 830)
        Me.pnlCaution.Name = "pnlCaution"
        Me.pnlCaution.Size = New System.Drawing.Size(390, 60)
        Me.pnlCaution.TabIndex = 2
        '
        'lblCaution
        '
        Me.lblCaution.AutoSize = True
        Me.lblCaution.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCaution.ForeColor = System.Drawing.Color.Red
        Me.lblCaution.Location = New System.Drawing.Point(4, 8)
        Me.lblCaution.Name = "lblCaution"
        Me.lblCaution.Size = New System.Drawing.Size(384, 42)
        Me.lblCaution.TabIndex = 0
        Me.lblCaution.Text = "画面左側の追加ボタンから従たる営業所を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加してください。"
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblEditingOffice)
        Me.pnlSheet.Controls.Add(Me.pnlCommon)
        Me.pnlSheet.Controls.Add(Me.pnlShuEigyoOnly)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Location = New System.Drawing.Point(20, 20)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(730, 860)
        Me.pnlSheet.TabIndex = 0
        '
        'lblEditingOffice
        '
        Me.lblEditingOffice.AutoSize = True
        Me.lblEditingOffice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEditingOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEditingOffice.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEditingOffice.ForeColor = System.Drawing.Color.Blue
        Me.lblEditingOffice.Location = New System.Drawing.Point(20, 65)
        Me.lblEditingOffice.Name = "lblEditingOffice"
        Me.lblEditingOffice.Size = New System.Drawing.Size(197, 21)
        Me.lblEditingOffice.TabIndex = 2
        Me.lblEditingOffice.Text = "主たる営業所を編集中"
        '
        'pnlCommon
        '
        Me.pnlCommon.Controls.Add(Me.pnlSenninGyoshu2)
        Me.pnlCommon.Controls.Add(Me.cboSenninName2)
        Me.pnlCommon.Controls.Add(Me.lblSenninName2)
        Me.pnlCommon.Controls.Add(Me.pnlSenninGyoshu1)
        Me.pnlCommon.Controls.Add(Me.cboSenninName1)
        Me.pnlCommon.Controls.Add(Me.lblSenninName1)
        Me.pnlCommon.Controls.Add(Me.pnlSenninGyoshu0)
        Me.pnlCommon.Controls.Add(Me.cboSenninName0)
        Me.pnlCommon.Controls.Add(Me.lblSenninName0)
        Me.pnlCommon.Controls.Add(Me.cboKeikanShiyonin)
        Me.pnlCommon.Controls.Add(Me.lblKeikanShiyonin)
        Me.pnlCommon.Controls.Add(Me.grpGyoshuPrintSetting)
        Me.pnlCommon.Controls.Add(Me.pnlEigyoGyoshu)
        Me.pnlCommon.Controls.Add(Me.lblEigyoGyoshu)
        Me.pnlCommon.Controls.Add(Me.txtOfficeTel)
        Me.pnlCommon.Controls.Add(Me.lblOfficeTel)
        Me.pnlCommon.Controls.Add(Me.txtOfficeAddress)
        Me.pnlCommon.Controls.Add(Me.lblOfficeAddress)
        Me.pnlCommon.Controls.Add(Me.txtOfficeName)
        Me.pnlCommon.Controls.Add(Me.lblOfficeName)
        Me.pnlCommon.Location = New System.Drawing.Point(5, 255)
        Me.pnlCommon.Name = "pnlCommon"
        Me.pnlCommon.Size = New System.Drawing.Size(720, 590)
        Me.pnlCommon.TabIndex = 4
        '
        'pnlSenninGyoshu2
        '
        Me.pnlSenninGyoshu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkSeiso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblSeiso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkShobo2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblShobo2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkSuido2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblSuido2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkTategu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblTategu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkSakusei2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblSakusei2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkZoen2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblZoen2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkDenkiTsushin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblDenkiTsushin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkNetsuZetsuen2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblNetsuZetsuen2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkKikaiKigu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblKikaiKigu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkNaiso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblNaiso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkBosui2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblBosui2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkToso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblToso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkGlass2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblGlass2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkBankin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblBankin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkShunsetsu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblShunsetsu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkHoso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblHoso2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkTekkin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblTekkin2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkKoKozobutsu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblKoKozobutsu2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkTile2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblTile2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkKan2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblKan2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkDenki2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblDenki2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkYane2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblYane2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkIshi2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblIshi2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkTobiDoko2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblTobiDoko2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkSakan2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblSakan2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkDaiku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblDaiku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkKenchiku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblKenchiku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.chkDoboku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblDoboku2)
        Me.pnlSenninGyoshu2.Controls.Add(Me.lblSenninGyoshu2)
        Me.pnlSenninGyoshu2.Location = New System.Drawing.Point(127, 506)
        Me.pnlSenninGyoshu2.Name = "pnlSenninGyoshu2"
        Me.pnlSenninGyoshu2.Size = New System.Drawing.Size(575, 75)
        Me.pnlSenninGyoshu2.TabIndex = 19
        '
        'chkSeiso2
        '
        Me.chkSeiso2.AutoSize = True
        Me.chkSeiso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso2.Location = New System.Drawing.Point(551, 51)
        Me.chkSeiso2.Name = "chkSeiso2"
        Me.chkSeiso2.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso2.TabIndex = 56
        Me.chkSeiso2.UseVisualStyleBackColor = True
        '
        'lblSeiso2
        '
        Me.lblSeiso2.AutoSize = True
        Me.lblSeiso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso2.Location = New System.Drawing.Point(547, 33)
        Me.lblSeiso2.Name = "lblSeiso2"
        Me.lblSeiso2.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso2.TabIndex = 55
        Me.lblSeiso2.Text = "清"
        '
        'chkShobo2
        '
        Me.chkShobo2.AutoSize = True
        Me.chkShobo2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo2.Location = New System.Drawing.Point(530, 51)
        Me.chkShobo2.Name = "chkShobo2"
        Me.chkShobo2.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo2.TabIndex = 54
        Me.chkShobo2.UseVisualStyleBackColor = True
        '
        'lblShobo2
        '
        Me.lblShobo2.AutoSize = True
        Me.lblShobo2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo2.Location = New System.Drawing.Point(526, 33)
        Me.lblShobo2.Name = "lblShobo2"
        Me.lblShobo2.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo2.TabIndex = 53
        Me.lblShobo2.Text = "消"
        '
        'chkSuido2
        '
        Me.chkSuido2.AutoSize = True
        Me.chkSuido2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido2.Location = New System.Drawing.Point(510, 51)
        Me.chkSuido2.Name = "chkSuido2"
        Me.chkSuido2.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido2.TabIndex = 52
        Me.chkSuido2.UseVisualStyleBackColor = True
        '
        'lblSuido2
        '
        Me.lblSuido2.AutoSize = True
        Me.lblSuido2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido2.Location = New System.Drawing.Point(506, 33)
        Me.lblSuido2.Name = "lblSuido2"
        Me.lblSuido2.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido2.TabIndex = 51
        Me.lblSuido2.Text = "水"
        '
        'chkTategu2
        '
        Me.chkTategu2.AutoSize = True
        Me.chkTategu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu2.Location = New System.Drawing.Point(490, 51)
        Me.chkTategu2.Name = "chkTategu2"
        Me.chkTategu2.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu2.TabIndex = 50
        Me.chkTategu2.UseVisualStyleBackColor = True
        '
        'lblTategu2
        '
        Me.lblTategu2.AutoSize = True
        Me.lblTategu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu2.Location = New System.Drawing.Point(486, 33)
        Me.lblTategu2.Name = "lblTategu2"
        Me.lblTategu2.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu2.TabIndex = 49
        Me.lblTategu2.Text = "具"
        '
        'chkSakusei2
        '
        Me.chkSakusei2.AutoSize = True
        Me.chkSakusei2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei2.Location = New System.Drawing.Point(470, 51)
        Me.chkSakusei2.Name = "chkSakusei2"
        Me.chkSakusei2.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei2.TabIndex = 48
        Me.chkSakusei2.UseVisualStyleBackColor = True
        '
        'lblSakusei2
        '
        Me.lblSakusei2.AutoSize = True
        Me.lblSakusei2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei2.Location = New System.Drawing.Point(466, 33)
        Me.lblSakusei2.Name = "lblSakusei2"
        Me.lblSakusei2.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei2.TabIndex = 47
        Me.lblSakusei2.Text = "井"
        '
        'chkZoen2
        '
        Me.chkZoen2.AutoSize = True
        Me.chkZoen2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen2.Location = New System.Drawing.Point(450, 51)
        Me.chkZoen2.Name = "chkZoen2"
        Me.chkZoen2.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen2.TabIndex = 46
        Me.chkZoen2.UseVisualStyleBackColor = True
        '
        'lblZoen2
        '
        Me.lblZoen2.AutoSize = True
        Me.lblZoen2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen2.Location = New System.Drawing.Point(446, 33)
        Me.lblZoen2.Name = "lblZoen2"
        Me.lblZoen2.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen2.TabIndex = 45
        Me.lblZoen2.Text = "園"
        '
        'chkDenkiTsushin2
        '
        Me.chkDenkiTsushin2.AutoSize = True
        Me.chkDenkiTsushin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin2.Location = New System.Drawing.Point(430, 51)
        Me.chkDenkiTsushin2.Name = "chkDenkiTsushin2"
        Me.chkDenkiTsushin2.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin2.TabIndex = 44
        Me.chkDenkiTsushin2.UseVisualStyleBackColor = True
        '
        'lblDenkiTsushin2
        '
        Me.lblDenkiTsushin2.AutoSize = True
        Me.lblDenkiTsushin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin2.Location = New System.Drawing.Point(426, 33)
        Me.lblDenkiTsushin2.Name = "lblDenkiTsushin2"
        Me.lblDenkiTsushin2.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin2.TabIndex = 43
        Me.lblDenkiTsushin2.Text = "通"
        '
        'chkNetsuZetsuen2
        '
        Me.chkNetsuZetsuen2.AutoSize = True
        Me.chkNetsuZetsuen2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen2.Location = New System.Drawing.Point(410, 51)
        Me.chkNetsuZetsuen2.Name = "chkNetsuZetsuen2"
        Me.chkNetsuZetsuen2.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen2.TabIndex = 42
        Me.chkNetsuZetsuen2.UseVisualStyleBackColor = True
        '
        'lblNetsuZetsuen2
        '
        Me.lblNetsuZetsuen2.AutoSize = True
        Me.lblNetsuZetsuen2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen2.Location = New System.Drawing.Point(406, 33)
        Me.lblNetsuZetsuen2.Name = "lblNetsuZetsuen2"
        Me.lblNetsuZetsuen2.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen2.TabIndex = 41
        Me.lblNetsuZetsuen2.Text = "絶"
        '
        'chkKikaiKigu2
        '
        Me.chkKikaiKigu2.AutoSize = True
        Me.chkKikaiKigu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu2.Location = New System.Drawing.Point(390, 51)
        Me.chkKikaiKigu2.Name = "chkKikaiKigu2"
        Me.chkKikaiKigu2.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu2.TabIndex = 40
        Me.chkKikaiKigu2.UseVisualStyleBackColor = True
        '
        'lblKikaiKigu2
        '
        Me.lblKikaiKigu2.AutoSize = True
        Me.lblKikaiKigu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu2.Location = New System.Drawing.Point(386, 33)
        Me.lblKikaiKigu2.Name = "lblKikaiKigu2"
        Me.lblKikaiKigu2.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu2.TabIndex = 39
        Me.lblKikaiKigu2.Text = "機"
        '
        'chkNaiso2
        '
        Me.chkNaiso2.AutoSize = True
        Me.chkNaiso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso2.Location = New System.Drawing.Point(370, 51)
        Me.chkNaiso2.Name = "chkNaiso2"
        Me.chkNaiso2.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso2.TabIndex = 38
        Me.chkNaiso2.UseVisualStyleBackColor = True
        '
        'lblNaiso2
        '
        Me.lblNaiso2.AutoSize = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
