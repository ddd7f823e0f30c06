Partial Class frmInputShinseisha
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputShinseisha))
        Me.btnKihonSansho = New System.Windows.Forms.Button()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblCorpName = New System.Windows.Forms.Label()
        Me.txtCorpName = New System.Windows.Forms.TextBox()
        Me.lblPost = New System.Windows.Forms.Label()
        Me.cboPost = New System.Windows.Forms.ComboBox()
        Me.lblApfName = New System.Windows.Forms.Label()
        Me.txtApfName = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtPhoneNum1 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNum1 = New System.Windows.Forms.Label()
        Me.txtPhoneNum0 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNum0 = New System.Windows.Forms.Label()
        Me.txtPhoneNum2 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNum2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblChName = New System.Windows.Forms.Label()
        Me.txtChName = New System.Windows.Forms.TextBox()
        Me.txtChPost = New System.Windows.Forms.TextBox()
        Me.lblChPost = New System.Windows.Forms.Label()
        Me.pnlKyokaNum = New System.Windows.Forms.Panel()
        Me.pnlPmt = New System.Windows.Forms.Panel()
        Me.lblKyokaHyphen = New System.Windows.Forms.Label()
        Me.lblKyoka = New System.Windows.Forms.Label()
        Me.lblMAndGName = New System.Windows.Forms.Label()
        Me.pnlPermit = New System.Windows.Forms.Panel()
        Me.txtPmtYear = New System.Windows.Forms.TextBox()
        Me.lblHyphen = New System.Windows.Forms.Label()
        Me.chkPmt1 = New System.Windows.Forms.CheckBox()
        Me.chkPmt0 = New System.Windows.Forms.CheckBox()
        Me.pnlPmtNum = New System.Windows.Forms.Panel()
        Me.txtPmtNo = New System.Windows.Forms.TextBox()
        Me.lblPmtNo = New System.Windows.Forms.Label()
        Me.lblRounds = New System.Windows.Forms.Label()
        Me.txtMAndGCode = New System.Windows.Forms.TextBox()
        Me.lblMinCode = New System.Windows.Forms.Label()
        Me.cboDaijinChiji = New System.Windows.Forms.ComboBox()
        Me.txtTAddress = New System.Windows.Forms.TextBox()
        Me.lblTAddress = New System.Windows.Forms.Label()
        Me.rdoHojin = New System.Windows.Forms.RadioButton()
        Me.rdoKojin = New System.Windows.Forms.RadioButton()
        Me.txtCorpNum0 = New System.Windows.Forms.TextBox()
        Me.lblCorpNum0 = New System.Windows.Forms.Label()
        Me.lblCorpNum2 = New System.Windows.Forms.Label()
        Me.txtCorpNum2 = New System.Windows.Forms.TextBox()
        Me.txtCorpNum1 = New System.Windows.Forms.TextBox()
        Me.lblCorpNum1 = New System.Windows.Forms.Label()
        Me.txtKengyoNaiyo = New System.Windows.Forms.TextBox()
        Me.lblKengyoNaiyo = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.pnlChTel = New System.Windows.Forms.Panel()
        Me.lblChPhoneNum2 = New System.Windows.Forms.Label()
        Me.txtChPhoneNum2 = New System.Windows.Forms.TextBox()
        Me.txtChPhoneNum1 = New System.Windows.Forms.TextBox()
        Me.lblChPhoneNum1 = New System.Windows.Forms.Label()
        Me.txtChPhoneNum0 = New System.Windows.Forms.TextBox()
        Me.lblChPhoneNum0 = New System.Windows.Forms.Label()
        Me.pnlCoepNum = New System.Windows.Forms.Panel()
        Me.pnlTel = New System.Windows.Forms.Panel()
        Me.pnlHoKoType = New System.Windows.Forms.Panel()
        Me.pnlPostalCode = New System.Windows.Forms.Panel()
        Me.txtPostalCode1 = New System.Windows.Forms.TextBox()
        Me.lblPostalCode1 = New System.Windows.Forms.Label()
        Me.txtPostalCode0 = New System.Windows.Forms.TextBox()
        Me.lblPostalCode0 = New System.Windows.Forms.Label()
        Me.pnlBotton = New System.Windows.Forms.Panel()
        Me.btnChSansyo = New System.Windows.Forms.Button()
        Me.btnProxySansyo = New System.Windows.Forms.Button()
        Me.pnlChTitle = New System.Windows.Forms.Panel()
        Me.chkChRendo = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlChAdd = New System.Windows.Forms.Panel()
        Me.txtChAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlCity = New System.Windows.Forms.Panel()
        Me.pnlChPostName = New System.Windows.Forms.Panel()
        Me.pnlPostName = New System.Windows.Forms.Panel()
        Me.pnlCorpName = New System.Windows.Forms.Panel()
        Me.pnlKengyoNaiyo = New System.Windows.Forms.Panel()
        Me.pnlTAddress = New System.Windows.Forms.Panel()
        Me.pnlAddress = New System.Windows.Forms.Panel()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.pnlCorpNameKana = New System.Windows.Forms.Panel()
        Me.txtCorpNameKana = New System.Windows.Forms.TextBox()
        Me.lblCorpNameKana = New System.Windows.Forms.Label()
        Me.pnlAddressKana = New System.Windows.Forms.Panel()
        Me.txtAddressKana = New System.Windows.Forms.TextBox()
        Me.lblAddressKana = New System.Windows.Forms.Label()
        Me.pnlPostNameKana = New System.Windows.Forms.Panel()
        Me.txtApfNamekana = New System.Windows.Forms.TextBox()
        Me.lblPostNameKana = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlKyokaDate = New System.Windows.Forms.Panel()
        Me.txtPmtDate = New System.Windows.Forms.TextBox()
        Me.lblKyokaDate = New System.Windows.Forms.Label()
        Me.pnlChOffice = New System.Windows.Forms.Panel()
        Me.txtChOffice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlFax = New System.Windows.Forms.Panel()
        Me.lblFax0 = New System.Windows.Forms.Label()
        Me.txtFax0 = New System.Windows.Forms.TextBox()
        Me.lblFax1 = New System.Windows.Forms.Label()
        Me.txtFax1 = New System.Windows.Forms.TextBox()
        Me.txtFax2 = New System.Windows.Forms.TextBox()
        Me.lblFax2 = New System.Windows.Forms.Label()
        Me.pnlChFax = New System.Windows.Forms.Panel()
        Me.lblChFax0 = New System.Windows.Forms.Label()
        Me.txtChFax0 = New System.Windows.Forms.TextBox()
        Me.lblChFax1 = New System.Windows.Forms.Label()
        Me.txtChFax1 = New System.Windows.Forms.TextBox()
        Me.txtChFax2 = New System.Windows.Forms.TextBox()
        Me.lblChFax2 = New System.Windows.Forms.Label()
        Me.pnlChBrought = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtChBrought = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkKihonRendo = New System.Windows.Forms.CheckBox()
        Me.pnlKyokaNum.SuspendLayout()
        Me.pnlPmt.SuspendLayout()
        Me.pnlPermit.SuspendLayout()
        Me.pnlPmtNum.SuspendLayout()
        Me.pnlChTel.SuspendLayout()
        Me.pnlCoepNum.SuspendLayout()
        Me.pnlTel.SuspendLayout()
        Me.pnlHoKoType.SuspendLayout()
        Me.pnlPostalCode.SuspendLayout()
        Me.pnlBotton.SuspendLayout()
        Me.pnlChTitle.SuspendLayout()
        Me.pnlChAdd.SuspendLayout()
        Me.pnlCity.SuspendLayout()
        Me.pnlChPostName.SuspendLayout()
        Me.pnlPostName.SuspendLayout()
        Me.pnlCorpName.SuspendLayout()
        Me.pnlKengyoNaiyo.SuspendLayout()
        Me.pnlTAddress.SuspendLayout()
        Me.pnlAddress.SuspendLayout()
        Me.pnlCorpNameKana.SuspendLayout()
        Me.pnlAddressKana.SuspendLayout()
        Me.pnlPostNameKana.SuspendLayout()
        Me.pnlKyokaDate.SuspendLayout()
        Me.pnlChOffice.SuspendLayout()
        Me.pnlFax.SuspendLayout()
        Me.pnlChFax.SuspendLayout()
        Me.pnlChBrought.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnKihonSansho
        '
        Me.btnKihonSansho.Location = New System.Drawing.Point(12, 12)
        Me.btnKihonSansho.Name = "btnKihonSansho"
        Me.btnKihonSansho.Size = New System.Drawing.Size(158, 30)
        Me.btnKihonSansho.TabIndex = 0
        Me.btnKihonSansho.Text = "会社情報参照(&K)"
        Me.btnKihonSansho.UseVisualStyleBackColor = True
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(69, 7)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(60, 16)
        Me.lblAddress.TabIndex = 0
        Me.lblAddress.Text = "住所(&A)"
        '
        'lblCorpName
        '
        Me.lblCorpName.AutoSize = True
        Me.lblCorpName.Location = New System.Drawing.Point(52, 7)
        Me.lblCorpName.Name = "lblCorpName"
        Me.lblCorpName.Size = New System.Drawing.Size(77, 16)
        Me.lblCorpName.TabIndex = 0
        Me.lblCorpName.Text = "会社名(&C)"
        '
        'txtCorpName
        '
        Me.txtCorpName.Location = New System.Drawing.Point(135, 4)
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(367, 23)
        Me.txtCorpName.TabIndex = 1
        '
        'lblPost
        '
        Me.lblPost.AutoSize = True
        Me.lblPost.Location = New System.Drawing.Point(69, 7)
        Me.lblPost.Name = "lblPost"
        Me.lblPost.Size = New System.Drawing.Size(60, 16)
        Me.lblPost.TabIndex = 0
        Me.lblPost.Text = "役職(&P)"
        '
        'cboPost
        '
        Me.cboPost.FormattingEnabled = True
        Me.cboPost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cboPost.Location = New System.Drawing.Point(135, 4)
        Me.cboPost.Name = "cboPost"
        Me.cboPost.Size = New System.Drawing.Size(147, 24)
        Me.cboPost.TabIndex = 1
        '
        'lblApfName
        '
        Me.lblApfName.AutoSize = True
        Me.lblApfName.Location = New System.Drawing.Point(288, 7)
        Me.lblApfName.Name = "lblApfName"
        Me.lblApfName.Size = New System.Drawing.Size(60, 16)
        Me.lblApfName.TabIndex = 2
        Me.lblApfName.Text = "氏名(&N)"
        '
        'txtApfName
        '
        Me.txtApfName.Location = New System.Drawing.Point(354, 4)
        Me.txtApfName.Name = "txtApfName"
        Me.txtApfName.Size = New System.Drawing.Size(148, 23)
        Me.txtApfName.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(13, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(119, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 30)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtPhoneNum1
        '
        Me.txtPhoneNum1.Location = New System.Drawing.Point(216, 4)
        Me.txtPhoneNum1.MaxLength = 5
        Me.txtPhoneNum1.Name = "txtPhoneNum1"
        Me.txtPhoneNum1.Size = New System.Drawing.Size(62, 23)
        Me.txtPhoneNum1.TabIndex = 3
        '
        'lblPhoneNum1
        '
        Me.lblPhoneNum1.AutoSize = True
        Me.lblPhoneNum1.Location = New System.Drawing.Point(194, 6)
        Me.lblPhoneNum1.Name = "lblPhoneNum1"
        Me.lblPhoneNum1.Size = New System.Drawing.Size(16, 16)
        Me.lblPhoneNum1.TabIndex = 2
        Me.lblPhoneNum1.Text = "-"
        '
        'txtPhoneNum0
        '
        Me.txtPhoneNum0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPhoneNum0.Location = New System.Drawing.Point(135, 4)
        Me.txtPhoneNum0.MaxLength = 5
        Me.txtPhoneNum0.Name = "txtPhoneNum0"
        Me.txtPhoneNum0.Size = New System.Drawing.Size(54, 23)
        Me.txtPhoneNum0.TabIndex = 1
        '
        'lblPhoneNum0
        '
        Me.lblPhoneNum0.AutoSize = True
        Me.lblPhoneNum0.Location = New System.Drawing.Point(38, 7)
        Me.lblPhoneNum0.Name = "lblPhoneNum0"
        Me.lblPhoneNum0.Size = New System.Drawing.Size(91, 16)
        Me.lblPhoneNum0.TabIndex = 0
        Me.lblPhoneNum0.Text = "電話番号(&L)"
        '
        'txtPhoneNum2
        '
        Me.txtPhoneNum2.Location = New System.Drawing.Point(306, 4)
        Me.txtPhoneNum2.MaxLength = 5
        Me.txtPhoneNum2.Name = "txtPhoneNum2"
        Me.txtPhoneNum2.Size = New System.Drawing.Size(58, 23)
        Me.txtPhoneNum2.TabIndex = 5
        '
        'lblPhoneNum2
        '
        Me.lblPhoneNum2.AutoSize = True
        Me.lblPhoneNum2.Location = New System.Drawing.Point(284, 6)
        Me.lblPhoneNum2.Name = "lblPhoneNum2"
        Me.lblPhoneNum2.Size = New System.Drawing.Size(16, 16)
        Me.lblPhoneNum2.TabIndex = 4
        Me.lblPhoneNum2.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "担当者・申請代理人"
        '
        'lblChName
        '
        Me.lblChName.AutoSize = True
        Me.lblChName.Location = New System.Drawing.Point(288, 7)
        Me.lblChName.Name = "lblChName"
        Me.lblChName.Size = New System.Drawing.Size(60, 16)
        Me.lblChName.TabIndex = 2
        Me.lblChName.Text = "氏名(&N)"
        '
        'txtChName
        '
        Me.txtChName.Location = New System.Drawing.Point(354, 4)
        Me.txtChName.Name = "txtChName"
        Me.txtChName.Size = New System.Drawing.Size(148, 23)
        Me.txtChName.TabIndex = 3
        '
        'txtChPost
        '
        Me.txtChPost.Location = New System.Drawing.Point(135, 4)
        Me.txtChPost.Name = "txtChPost"
        Me.txtChPost.Size = New System.Drawing.Size(147, 23)
        Me.txtChPost.TabIndex = 1
        '
        'lblChPost
        '
        Me.lblChPost.AutoSize = True
        Me.lblChPost.Location = New System.Drawing.Point(69, 7)
        Me.lblChPost.Name = "lblChPost"
        Me.lblChPost.Size = New System.Drawing.Size(60, 16)
        Me.lblChPost.TabIndex = 0
        Me.lblChPost.Text = "所属(&P)"
        '
        'pnlKyokaNum
        '
        Me.pnlKyokaNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKyokaNum.Controls.Add(Me.pnlPmt)
        Me.pnlKyokaNum.Controls.Add(Me.txtMAndGCode)
        Me.pnlKyokaNum.Controls.Add(Me.lblMinCode)
        Me.pnlKyokaNum.Controls.Add(Me.cboDaijinChiji)
        Me.pnlKyokaNum.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.pnlKyokaNum.Location = New System.Drawing.Point(13, 77)
        Me.pnlKyokaNum.Name = "pnlKyokaNum"
        Me.pnlKyokaNum.Size = New System.Drawing.Size(534, 45)
        Me.pnlKyokaNum.TabIndex = 2
        '
        'pnlPmt
        '
        Me.pnlPmt.Controls.Add(Me.lblKyokaHyphen)
        Me.pnlPmt.Controls.Add(Me.lblKyoka)
        Me.pnlPmt.Controls.Add(Me.lblMAndGName)
        Me.pnlPmt.Controls.Add(Me.pnlPermit)
        Me.pnlPmt.Controls.Add(Me.pnlPmtNum)
        Me.pnlPmt.Controls.Add(Me.lblRounds)
        Me.pnlPmt.Location = New System.Drawing.Point(262, 0)
        Me.pnlPmt.Name = "pnlPmt"
        Me.pnlPmt.Size = New System.Drawing.Size(269, 44)
        Me.pnlPmt.TabIndex = 3
        '
        'lblKyokaHyphen
        '
        Me.lblKyokaHyphen.AutoSize = True
        Me.lblKyokaHyphen.Location = New System.Drawing.Point(160, 14)
        Me.lblKyokaHyphen.Name = "lblKyokaHyphen"
        Me.lblKyokaHyphen.Size = New System.Drawing.Size(16, 16)
        Me.lblKyokaHyphen.TabIndex = 27
        Me.lblKyokaHyphen.Text = "-"
        '
        'lblKyoka
        '
        Me.lblKyoka.Location = New System.Drawing.Point(123, 14)
        Me.lblKyoka.Name = "lblKyoka"
        Me.lblKyoka.Size = New System.Drawing.Size(40, 18)
        Me.lblKyoka.TabIndex = 26
        Me.lblKyoka.Text = "許可"
        Me.lblKyoka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMAndGName
        '
        Me.lblMAndGName.Location = New System.Drawing.Point(5, 15)
        Me.lblMAndGName.Name = "lblMAndGName"
        Me.lblMAndGName.Size = New System.Drawing.Size(120, 16)
        Me.lblMAndGName.TabIndex = 4
        Me.lblMAndGName.Text = "国土交通大臣"
        Me.lblMAndGName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Location = New System.Drawing.Point(17, 0)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(120, 45)
        Me.pnlPermit.TabIndex = 2
        '
        'txtPmtYear
        '
        Me.txtPmtYear.Location = New System.Drawing.Point(84, 11)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 3
        '
        'lblHyphen
        '
        Me.lblHyphen.AutoSize = True
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(51, 12)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 2
        Me.lblHyphen.Text = "－"
        '
        'chkPmt1
        '
        Me.chkPmt1.AutoSize = True
        Me.chkPmt1.Location = New System.Drawing.Point(13, 22)
        Me.chkPmt1.Name = "chkPmt1"
        Me.chkPmt1.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt1.TabIndex = 1
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = True
        '
        'chkPmt0
        '
        Me.chkPmt0.AutoSize = True
        Me.chkPmt0.Location = New System.Drawing.Point(13, 4)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 0
        Me.chkPmt0.Text = "般"
        Me.chkPmt0.UseVisualStyleBackColor = True
        '
        'pnlPmtNum
        '
        Me.pnlPmtNum.Controls.Add(Me.txtPmtNo)
        Me.pnlPmtNum.Controls.Add(Me.lblPmtNo)
        Me.pnlPmtNum.Location = New System.Drawing.Point(155, 0)
        Me.pnlPmtNum.Name = "pnlPmtNum"
        Me.pnlPmtNum.Size = New System.Drawing.Size(108, 45)
        Me.pnlPmtNum.TabIndex = 6
        '
        'txtPmtNo
        '
        Me.txtPmtNo.Location = New System.Drawing.Point(25, 11)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 3
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(3, 15)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 1
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'lblRounds
        '
        Me.lblRounds.AutoSize = True
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRounds.Location = New System.Drawing.Point(-4, 4)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(167, 37)
        Me.lblRounds.TabIndex = 1
        Me.lblRounds.Text = "(　　    　)"
        '
        'txtMAndGCode
        '
        Me.txtMAndGCode.Location = New System.Drawing.Point(135, 11)
        Me.txtMAndGCode.MaxLength = 2
        Me.txtMAndGCode.Name = "txtMAndGCode"
        Me.txtMAndGCode.Size = New System.Drawing.Size(22, 23)
        Me.txtMAndGCode.TabIndex = 1
        '
        'lblMinCode
        '
        Me.lblMinCode.AutoSize = True
        Me.lblMinCode.Location = New System.Drawing.Point(57, 15)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(72, 16)
        Me.lblMinCode.TabIndex = 0
        Me.lblMinCode.Text = "許可番号"
        Me.lblMinCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboDaijinChiji
        '
        Me.cboDaijinChiji.FormattingEnabled = True
        Me.cboDaijinChiji.Location = New System.Drawing.Point(166, 11)
        Me.cboDaijinChiji.Name = "cboDaijinChiji"
        Me.cboDaijinChiji.Size = New System.Drawing.Size(90, 24)
        Me.cboDaijinChiji.TabIndex = 2
        '
        'txtTAddress
        '
        Me.txtTAddress.Location = New System.Drawing.Point(135, 4)
        Me.txtTAddress.Name = "txtTAddress"
        Me.txtTAddress.Size = New System.Drawing.Size(367, 23)
        Me.txtTAddress.TabIndex = 1
        '
        'lblTAddress
        '
        Me.lblTAddress.AutoSize = True
        Me.lblTAddress.Location = New System.Drawing.Point(22, 7)
        Me.lblTAddress.Name = "lblTAddress"
        Me.lblTAddress.Size = New System.Drawing.Size(107, 16)
        Me.lblTAddress.TabIndex = 0
        Me.lblTAddress.Text = "登記上住所(&T)"
        '
        'rdoHojin
        '
        Me.rdoHojin.AutoSize = True
        Me.rdoHojin.Location = New System.Drawing.Point(20, 2)
        Me.rdoHojin.Name = "rdoHojin"
        Me.rdoHojin.Size = New System.Drawing.Size(58, 20)
        Me.rdoHojin.TabIndex = 0
        Me.rdoHojin.TabStop = True
        Me.rdoHojin.Text = "法人"
        Me.rdoHojin.UseVisualStyleBackColor = True
        '
        'rdoKojin
        '
        Me.rdoKojin.AutoSize = True
        Me.rdoKojin.Location = New System.Drawing.Point(84, 3)
        Me.rdoKojin.Name = "rdoKojin"
        Me.rdoKojin.Size = New System.Drawing.Size(58, 20)
        Me.rdoKojin.TabIndex = 1
        Me.rdoKojin.TabStop = True
        Me.rdoKojin.Text = "個人"
        Me.rdoKojin.UseVisualStyleBackColor = True
        '
        'txtCorpNum0
        '
        Me.txtCorpNum0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCorpNum0.Location = New System.Drawing.Point(135, 4)
        Me.txtCorpNum0.MaxLength = 4
        Me.txtCorpNum0.Name = "txtCorpNum0"
        Me.txtCorpNum0.Size = New System.Drawing.Size(63, 23)
        Me.txtCorpNum0.TabIndex = 1
        '
        'lblCorpNum0
        '
        Me.lblCorpNum0.AutoSize = True
        Me.lblCorpNum0.Location = New System.Drawing.Point(5, 7)
        Me.lblCorpNum0.Name = "lblCorpNum0"
        Me.lblCorpNum0.Size = New System.Drawing.Size(124, 16)
        Me.lblCorpNum0.TabIndex = 0
        Me.lblCorpNum0.Text = "会社法人番号(&R)"
        '
        'lblCorpNum2
        '
        Me.lblCorpNum2.AutoSize = True
        Me.lblCorpNum2.Location = New System.Drawing.Point(288, 6)
        Me.lblCorpNum2.Name = "lblCorpNum2"
        Me.lblCorpNum2.Size = New System.Drawing.Size(16, 16)
        Me.lblCorpNum2.TabIndex = 4
        Me.lblCorpNum2.Text = "-"
        '
        'txtCorpNum2
        '
        Me.txtCorpNum2.Location = New System.Drawing.Point(310, 4)
        Me.txtCorpNum2.MaxLength = 6
        Me.txtCorpNum2.Name = "txtCorpNum2"
        Me.txtCorpNum2.Size = New System.Drawing.Size(101, 23)
        Me.txtCorpNum2.TabIndex = 5
        '
        'txtCorpNum1
        '
        Me.txtCorpNum1.Location = New System.Drawing.Point(226, 4)
        Me.txtCorpNum1.MaxLength = 2
        Me.txtCorpNum1.Name = "txtCorpNum1"
        Me.txtCorpNum1.Size = New System.Drawing.Size(56, 23)
        Me.txtCorpNum1.TabIndex = 3
        '
        'lblCorpNum1
        '
        Me.lblCorpNum1.AutoSize = True
        Me.lblCorpNum1.Location = New System.Drawing.Point(204, 6)
        Me.lblCorpNum1.Name = "lblCorpNum1"
        Me.lblCorpNum1.Size = New System.Drawing.Size(16, 16)
        Me.lblCorpNum1.TabIndex = 2
        Me.lblCorpNum1.Text = "-"
        '
        'txtKengyoNaiyo
        '
        Me.txtKengyoNaiyo.Location = New System.Drawing.Point(135, 4)
        Me.txtKengyoNaiyo.Name = "txtKengyoNaiyo"
        Me.txtKengyoNaiyo.Size = New System.Drawing.Size(367, 23)
        Me.txtKengyoNaiyo.TabIndex = 1
        '
        'lblKengyoNaiyo
        '
        Me.lblKengyoNaiyo.AutoSize = True
        Me.lblKengyoNaiyo.Location = New System.Drawing.Point(37, 7)
        Me.lblKengyoNaiyo.Name = "lblKengyoNaiyo"
        Me.lblKengyoNaiyo.Size = New System.Drawing.Size(92, 16)
        Me.lblKengyoNaiyo.TabIndex = 0
        Me.lblKengyoNaiyo.Text = "兼業内容(&K)"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(135, 4)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(367, 23)
        Me.txtCity.TabIndex = 1
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(59, 7)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(70, 16)
        Me.lblCity.TabIndex = 0
        Me.lblCity.Text = "市町村(&I)"
        '
        'pnlChTel
        '
        Me.pnlChTel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChTel.Controls.Add(Me.lblChPhoneNum2)
        Me.pnlChTel.Controls.Add(Me.txtChPhoneNum2)
        Me.pnlChTel.Controls.Add(Me.txtChPhoneNum1)
        Me.pnlChTel.Controls.Add(Me.lblChPhoneNum1)
        Me.pnlChTel.Controls.Add(Me.txtChPhoneNum0)
        Me.pnlChTel.Controls.Add(Me.lblChPhoneNum0)
        Me.pnlChTel.Location = New System.Drawing.Point(13, 869)
        Me.pnlChTel.Name = "pnlChTel"
        Me.pnlChTel.Size = New System.Drawing.Size(534, 31)
        Me.pnlChTel.TabIndex = 21
        '
        'lblChPhoneNum2
        '
        Me.lblChPhoneNum2.AutoSize = True
        Me.lblChPhoneNum2.Location = New System.Drawing.Point(284, 6)
        Me.lblChPhoneNum2.Name = "lblChPhoneNum2"
        Me.lblChPhoneNum2.Size = New System.Drawing.Size(16, 16)
        Me.lblChPhoneNum2.TabIndex = 4
        Me.lblChPhoneNum2.Text = "-"
        '
        'txtChPhoneNum2
        '
        Me.txtChPhoneNum2.Location = New System.Drawing.Point(306, 4)
        Me.txtChPhoneNum2.MaxLength = 5
        Me.txtChPhoneNum2.Name = "txtChPhoneNum2"
        Me.txtChPhoneNum2.Size = New System.Drawing.Size(58, 23)
        Me.txtChPhoneNum2.TabIndex = 5
        '
        'txtChPhoneNum1
        '
        Me.txtChPhoneNum1.Location = New System.Drawing.Point(216, 4)
        Me.txtChPhoneNum1.MaxLength = 5
        Me.txtChPhoneNum1.Name = "txtChPhoneNum1"
        Me.txtChPhoneNum1.Size = New System.Drawing.Size(62, 23)
        Me.txtChPhoneNum1.TabIndex = 3
        '
        'lblChPhoneNum1
        '
        Me.lblChPhoneNum1.AutoSize = True
        Me.lblChPhoneNum1.Location = New System.Drawing.Point(194, 6)
        Me.lblChPhoneNum1.Name = "lblChPhoneNum1"
        Me.lblChPhoneNum1.Size = New System.Drawing.Size(16, 16)
        Me.lblChPhoneNum1.TabIndex = 2
        Me.lblChPhoneNum1.Text = "-"
        '
        'txtChPhoneNum0
        '
        Me.txtChPhoneNum0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtChPhoneNum0.Location = New System.Drawing.Point(135, 4)
        Me.txtChPhoneNum0.MaxLength = 5
        Me.txtChPhoneNum0.Name = "txtChPhoneNum0"
        Me.txtChPhoneNum0.Size = New System.Drawing.Size(56, 23)
        Me.txtChPhoneNum0.TabIndex = 1
        '
        'lblChPhoneNum0
        '
        Me.lblChPhoneNum0.AutoSize = True
        Me.lblChPhoneNum0.Location = New System.Drawing.Point(38, 7)
        Me.lblChPhoneNum0.Name = "lblChPhoneNum0"
        Me.lblChPhoneNum0.Size = New System.Drawing.Size(91, 16)
        Me.lblChPhoneNum0.TabIndex = 0
        Me.lblChPhoneNum0.Text = "電話番号(&L)"
        '
        'pnlCoepNum
        '
        Me.pnlCoepNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCoepNum.Controls.Add(Me.txtCorpNum2)
        Me.pnlCoepNum.Controls.Add(Me.lblCorpNum0)
        Me.pnlCoepNum.Controls.Add(Me.txtCorpNum0)
        Me.pnlCoepNum.Controls.Add(Me.lblCorpNum1)
        Me.pnlCoepNum.Controls.Add(Me.txtCorpNum1)
        Me.pnlCoepNum.Controls.Add(Me.lblCorpNum2)
        Me.pnlCoepNum.Location = New System.Drawing.Point(13, 534)
        Me.pnlCoepNum.Name = "pnlCoepNum"
        Me.pnlCoepNum.Size = New System.Drawing.Size(534, 31)
        Me.pnlCoepNum.TabIndex = 14
        '
        'pnlTel
        '
        Me.pnlTel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTel.Controls.Add(Me.lblPhoneNum0)
        Me.pnlTel.Controls.Add(Me.txtPhoneNum0)
        Me.pnlTel.Controls.Add(Me.lblPhoneNum1)
        Me.pnlTel.Controls.Add(Me.txtPhoneNum1)
        Me.pnlTel.Controls.Add(Me.txtPhoneNum2)
        Me.pnlTel.Controls.Add(Me.lblPhoneNum2)
        Me.pnlTel.Location = New System.Drawing.Point(13, 461)
        Me.pnlTel.Name = "pnlTel"
        Me.pnlTel.Size = New System.Drawing.Size(534, 31)
        Me.pnlTel.TabIndex = 12
        '
        'pnlHoKoType
        '
        Me.pnlHoKoType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHoKoType.Controls.Add(Me.rdoKojin)
        Me.pnlHoKoType.Controls.Add(Me.rdoHojin)
        Me.pnlHoKoType.Location = New System.Drawing.Point(376, 46)
        Me.pnlHoKoType.Name = "pnlHoKoType"
        Me.pnlHoKoType.Size = New System.Drawing.Size(145, 25)
        Me.pnlHoKoType.TabIndex = 1
        '
        'pnlPostalCode
        '
        Me.pnlPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPostalCode.Controls.Add(Me.txtPostalCode1)
        Me.pnlPostalCode.Controls.Add(Me.lblPostalCode1)
        Me.pnlPostalCode.Controls.Add(Me.txtPostalCode0)
        Me.pnlPostalCode.Controls.Add(Me.lblPostalCode0)
        Me.pnlPostalCode.Location = New System.Drawing.Point(13, 165)
        Me.pnlPostalCode.Name = "pnlPostalCode"
        Me.pnlPostalCode.Size = New System.Drawing.Size(534, 31)
        Me.pnlPostalCode.TabIndex = 4
        '
        'txtPostalCode1
        '
        Me.txtPostalCode1.Location = New System.Drawing.Point(208, 4)
        Me.txtPostalCode1.MaxLength = 4
        Me.txtPostalCode1.Name = "txtPostalCode1"
        Me.txtPostalCode1.Size = New System.Drawing.Size(56, 23)
        Me.txtPostalCode1.TabIndex = 3
        '
        'lblPostalCode1
        '
        Me.lblPostalCode1.AutoSize = True
        Me.lblPostalCode1.Location = New System.Drawing.Point(187, 6)
        Me.lblPostalCode1.Name = "lblPostalCode1"
        Me.lblPostalCode1.Size = New System.Drawing.Size(16, 16)
        Me.lblPostalCode1.TabIndex = 2
        Me.lblPostalCode1.Text = "-"
        '
        'txtPostalCode0
        '
        Me.txtPostalCode0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPostalCode0.Location = New System.Drawing.Point(135, 4)
        Me.txtPostalCode0.MaxLength = 3
        Me.txtPostalCode0.Name = "txtPostalCode0"
        Me.txtPostalCode0.Size = New System.Drawing.Size(47, 23)
        Me.txtPostalCode0.TabIndex = 1
        '
        'lblPostalCode0
        '
        Me.lblPostalCode0.AutoSize = True
        Me.lblPostalCode0.Location = New System.Drawing.Point(37, 7)
        Me.lblPostalCode0.Name = "lblPostalCode0"
        Me.lblPostalCode0.Size = New System.Drawing.Size(92, 16)
        Me.lblPostalCode0.TabIndex = 0
        Me.lblPostalCode0.Text = "郵便番号(&U)"
        '
        'pnlBotton
        '
        Me.pnlBotton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBotton.Controls.Add(Me.btnCancel)
        Me.pnlBotton.Controls.Add(Me.btnOK)
        Me.pnlBotton.Location = New System.Drawing.Point(319, 990)
        Me.pnlBotton.Name = "pnlBotton"
        Me.pnlBotton.Size = New System.Drawing.Size(228, 52)
        Me.pnlBotton.TabIndex = 24
        '
        'btnChSansyo
        '
        Me.btnChSansyo.Location = New System.Drawing.Point(7, 44)
        Me.btnChSansyo.Name = "btnChSansyo"
        Me.btnChSansyo.Size = New System.Drawing.Size(134, 30)
        Me.btnChSansyo.TabIndex = 1
        Me.btnChSansyo.Text = "担当者参照(&H)"
        Me.btnChSansyo.UseVisualStyleBackColor = True
        '
        'btnProxySansyo
        '
        Me.btnProxySansyo.Location = New System.Drawing.Point(147, 44)
        Me.btnProxySansyo.Name = "btnProxySansyo"
        Me.btnProxySansyo.Size = New System.Drawing.Size(240, 30)
        Me.btnProxySansyo.TabIndex = 2
        Me.btnProxySansyo.Text = "代理・代行申請者情報参照(&D)"
        Me.btnProxySansyo.UseVisualStyleBackColor = True
        '
        'pnlChTitle
        '
        Me.pnlChTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChTitle.Controls.Add(Me.chkChRendo)
        Me.pnlChTitle.Controls.Add(Me.Label4)
        Me.pnlChTitle.Controls.Add(Me.Label1)
        Me.pnlChTitle.Controls.Add(Me.btnProxySansyo)
        Me.pnlChTitle.Controls.Add(Me.btnChSansyo)
        Me.pnlChTitle.Location = New System.Drawing.Point(13, 651)
        Me.pnlChTitle.Name = "pnlChTitle"
        Me.pnlChTitle.Size = New System.Drawing.Size(534, 109)
        Me.pnlChTitle.TabIndex = 17
        '
        'chkChRendo
        '
        Me.chkChRendo.AutoSize = True
        Me.chkChRendo.Location = New System.Drawing.Point(8, 80)
        Me.chkChRendo.Name = "chkChRendo"
        Me.chkChRendo.Size = New System.Drawing.Size(207, 20)
        Me.chkChRendo.TabIndex = 26
        Me.chkChRendo.Text = "「基本情報」と自動連動する"
        Me.chkChRendo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(171, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(354, 1)
        Me.Label4.TabIndex = 3
        '
        'pnlChAdd
        '
        Me.pnlChAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChAdd.Controls.Add(Me.txtChAddress)
        Me.pnlChAdd.Controls.Add(Me.Label2)
        Me.pnlChAdd.Location = New System.Drawing.Point(13, 763)
        Me.pnlChAdd.Name = "pnlChAdd"
        Me.pnlChAdd.Size = New System.Drawing.Size(534, 31)
        Me.pnlChAdd.TabIndex = 18
        '
        'txtChAddress
        '
        Me.txtChAddress.Location = New System.Drawing.Point(135, 3)
        Me.txtChAddress.Name = "txtChAddress"
        Me.txtChAddress.Size = New System.Drawing.Size(367, 23)
        Me.txtChAddress.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(69, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "住所(&A)"
        '
        'pnlCity
        '
        Me.pnlCity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCity.Controls.Add(Me.lblCity)
        Me.pnlCity.Controls.Add(Me.txtCity)
        Me.pnlCity.Location = New System.Drawing.Point(13, 571)
        Me.pnlCity.Name = "pnlCity"
        Me.pnlCity.Size = New System.Drawing.Size(534, 31)
        Me.pnlCity.TabIndex = 15
        '
        'pnlChPostName
        '
        Me.pnlChPostName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChPostName.Controls.Add(Me.lblChPost)
        Me.pnlChPostName.Controls.Add(Me.lblChName)
        Me.pnlChPostName.Controls.Add(Me.txtChName)
        Me.pnlChPostName.Controls.Add(Me.txtChPost)
        Me.pnlChPostName.Location = New System.Drawing.Point(13, 832)
        Me.pnlChPostName.Name = "pnlChPostName"
        Me.pnlChPostName.Size = New System.Drawing.Size(534, 31)
        Me.pnlChPostName.TabIndex = 20
        '
        'pnlPostName
        '
        Me.pnlPostName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPostName.Controls.Add(Me.cboPost)
        Me.pnlPostName.Controls.Add(Me.txtApfName)
        Me.pnlPostName.Controls.Add(Me.lblApfName)
        Me.pnlPostName.Controls.Add(Me.lblPost)
        Me.pnlPostName.Location = New System.Drawing.Point(13, 387)
        Me.pnlPostName.Name = "pnlPostName"
        Me.pnlPostName.Size = New System.Drawing.Size(534, 31)
        Me.pnlPostName.TabIndex = 10
        '
        'pnlCorpName
        '
        Me.pnlCorpName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCorpName.Controls.Add(Me.txtCorpName)
        Me.pnlCorpName.Controls.Add(Me.lblCorpName)
        Me.pnlCorpName.Location = New System.Drawing.Point(13, 313)
        Me.pnlCorpName.Name = "pnlCorpName"
        Me.pnlCorpName.Size = New System.Drawing.Size(534, 31)
        Me.pnlCorpName.TabIndex = 8
        '
        'pnlKengyoNaiyo
        '
        Me.pnlKengyoNaiyo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKengyoNaiyo.Controls.Add(Me.lblKengyoNaiyo)
        Me.pnlKengyoNaiyo.Controls.Add(Me.txtKengyoNaiyo)
        Me.pnlKengyoNaiyo.Location = New System.Drawing.Point(13, 608)
        Me.pnlKengyoNaiyo.Name = "pnlKengyoNaiyo"
        Me.pnlKengyoNaiyo.Size = New System.Drawing.Size(534, 31)
        Me.pnlKengyoNaiyo.TabIndex = 16
        '
        'pnlTAddress
        '
        Me.pnlTAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTAddress.Controls.Add(Me.txtTAddress)
        Me.pnlTAddress.Controls.Add(Me.lblTAddress)
        Me.pnlTAddress.Location = New System.Drawing.Point(13, 202)
        Me.pnlTAddress.Name = "pnlTAddress"
        Me.pnlTAddress.Size = New System.Drawing.Size(534, 31)
        Me.pnlTAddress.TabIndex = 5
        '
        'pnlAddress
        '
        Me.pnlAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAddress.Controls.Add(Me.lblAddress)
        Me.pnlAddress.Controls.Add(Me.txtAddress)
        Me.pnlAddress.Location = New System.Drawing.Point(13, 239)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(534, 31)
        Me.pnlAddress.TabIndex = 6
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(135, 4)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(367, 23)
        Me.txtAddress.TabIndex = 1
        '
        'pnlCorpNameKana
        '
        Me.pnlCorpNameKana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCorpNameKana.Controls.Add(Me.txtCorpNameKana)
        Me.pnlCorpNameKana.Controls.Add(Me.lblCorpNameKana)
        Me.pnlCorpNameKana.Location = New System.Drawing.Point(13, 350)
        Me.pnlCorpNameKana.Name = "pnlCorpNameKana"
        Me.pnlCorpNameKana.Size = New System.Drawing.Size(534, 31)
        Me.pnlCorpNameKana.TabIndex = 9
        '
        'txtCorpNameKana
        '
        Me.txtCorpNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtCorpNameKana.Location = New System.Drawing.Point(135, 4)
        Me.txtCorpNameKana.Name = "txtCorpNameKana"
        Me.txtCorpNameKana.Size = New System.Drawing.Size(367, 23)
        Me.txtCorpNameKana.TabIndex = 1
        '
        'lblCorpNameKana
        '
        Me.lblCorpNameKana.AutoSize = True
        Me.lblCorpNameKana.Location = New System.Drawing.Point(56, 7)
        Me.lblCorpNameKana.Name = "lblCorpNameKana"
        Me.lblCorpNameKana.Size = New System.Drawing.Size(73, 16)
        Me.lblCorpNameKana.TabIndex = 0
        Me.lblCorpNameKana.Text = "フリガナ(&F)"
        '
        'pnlAddressKana
        '
        Me.pnlAddressKana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAddressKana.Controls.Add(Me.txtAddressKana)
        Me.pnlAddressKana.Controls.Add(Me.lblAddressKana)
        Me.pnlAddressKana.Location = New System.Drawing.Point(13, 276)
        Me.pnlAddressKana.Name = "pnlAddressKana"
        Me.pnlAddressKana.Size = New System.Drawing.Size(534, 31)
        Me.pnlAddressKana.TabIndex = 7
        '
        'txtAddressKana
        '
        Me.txtAddressKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtAddressKana.Location = New System.Drawing.Point(135, 4)
        Me.txtAddressKana.Name = "txtAddressKana"
        Me.txtAddressKana.Size = New System.Drawing.Size(367, 23)
        Me.txtAddressKana.TabIndex = 1
        '
        'lblAddressKana
        '
        Me.lblAddressKana.AutoSize = True
        Me.lblAddressKana.Location = New System.Drawing.Point(56, 7)
        Me.lblAddressKana.Name = "lblAddressKana"
        Me.lblAddressKana.Size = New System.Drawing.Size(73, 16)
        Me.lblAddressKana.TabIndex = 0
        Me.lblAddressKana.Text = "フリガナ(&F)"
        '
        'pnlPostNameKana
        '
        Me.pnlPostNameKana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPostNameKana.Controls.Add(Me.txtApfNamekana)
        Me.pnlPostNameKana.Controls.Add(Me.lblPostNameKana)
        Me.pnlPostNameKana.Controls.Add(Me.Label6)
        Me.pnlPostNameKana.Location = New System.Drawing.Point(13, 424)
        Me.pnlPostNameKana.Name = "pnlPostNameKana"
        Me.pnlPostNameKana.Size = New System.Drawing.Size(534, 31)
        Me.pnlPostNameKana.TabIndex = 11
        '
        'txtApfNamekana
        '
        Me.txtApfNamekana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtApfNamekana.Location = New System.Drawing.Point(354, 4)
        Me.txtApfNamekana.Name = "txtApfNamekana"
        Me.txtApfNamekana.Size = New System.Drawing.Size(148, 23)
        Me.txtApfNamekana.TabIndex = 3
        '
        'lblPostNameKana
        '
        Me.lblPostNameKana.AutoSize = True
        Me.lblPostNameKana.Location = New System.Drawing.Point(275, 7)
        Me.lblPostNameKana.Name = "lblPostNameKana"
        Me.lblPostNameKana.Size = New System.Drawing.Size(73, 16)
        Me.lblPostNameKana.TabIndex = 2
        Me.lblPostNameKana.Text = "フリガナ(&F)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(69, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 16)
        Me.Label6.TabIndex = 0
        '
        'pnlKyokaDate
        '
        Me.pnlKyokaDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKyokaDate.Controls.Add(Me.txtPmtDate)
        Me.pnlKyokaDate.Controls.Add(Me.lblKyokaDate)
        Me.pnlKyokaDate.Location = New System.Drawing.Point(13, 128)
        Me.pnlKyokaDate.Name = "pnlKyokaDate"
        Me.pnlKyokaDate.Size = New System.Drawing.Size(534, 31)
        Me.pnlKyokaDate.TabIndex = 3
        '
        'txtPmtDate
        '
        Me.txtPmtDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPmtDate.Location = New System.Drawing.Point(135, 4)
        Me.txtPmtDate.Name = "txtPmtDate"
        Me.txtPmtDate.Size = New System.Drawing.Size(176, 23)
        Me.txtPmtDate.TabIndex = 1
        '
        'lblKyokaDate
        '
        Me.lblKyokaDate.AutoSize = True
        Me.lblKyokaDate.Location = New System.Drawing.Point(21, 7)
        Me.lblKyokaDate.Name = "lblKyokaDate"
        Me.lblKyokaDate.Size = New System.Drawing.Size(108, 16)
        Me.lblKyokaDate.TabIndex = 0
        Me.lblKyokaDate.Text = "許可年月日(&D)"
        '
        'pnlChOffice
        '
        Me.pnlChOffice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChOffice.Controls.Add(Me.txtChOffice)
        Me.pnlChOffice.Controls.Add(Me.Label3)
        Me.pnlChOffice.Location = New System.Drawing.Point(12, 798)
        Me.pnlChOffice.Name = "pnlChOffice"
        Me.pnlChOffice.Size = New System.Drawing.Size(535, 31)
        Me.pnlChOffice.TabIndex = 19
        '
        'txtChOffice
        '
        Me.txtChOffice.Location = New System.Drawing.Point(135, 3)
        Me.txtChOffice.Name = "txtChOffice"
        Me.txtChOffice.Size = New System.Drawing.Size(367, 23)
        Me.txtChOffice.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "事務所名(&G)"
        '
        'pnlFax
        '
        Me.pnlFax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFax.Controls.Add(Me.lblFax0)
        Me.pnlFax.Controls.Add(Me.txtFax0)
        Me.pnlFax.Controls.Add(Me.lblFax1)
        Me.pnlFax.Controls.Add(Me.txtFax1)
        Me.pnlFax.Controls.Add(Me.txtFax2)
        Me.pnlFax.Controls.Add(Me.lblFax2)
        Me.pnlFax.Location = New System.Drawing.Point(13, 498)
        Me.pnlFax.Name = "pnlFax"
        Me.pnlFax.Size = New System.Drawing.Size(534, 31)
        Me.pnlFax.TabIndex = 13
        '
        'lblFax0
        '
        Me.lblFax0.AutoSize = True
        Me.lblFax0.Location = New System.Drawing.Point(38, 7)
        Me.lblFax0.Name = "lblFax0"
        Me.lblFax0.Size = New System.Drawing.Size(88, 16)
        Me.lblFax0.TabIndex = 0
        Me.lblFax0.Text = "FAX番号(&F)"
        '
        'txtFax0
        '
        Me.txtFax0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax0.Location = New System.Drawing.Point(135, 4)
        Me.txtFax0.MaxLength = 5
        Me.txtFax0.Name = "txtFax0"
        Me.txtFax0.Size = New System.Drawing.Size(54, 23)
        Me.txtFax0.TabIndex = 1
        '
        'lblFax1
        '
        Me.lblFax1.AutoSize = True
        Me.lblFax1.Location = New System.Drawing.Point(194, 6)
        Me.lblFax1.Name = "lblFax1"
        Me.lblFax1.Size = New System.Drawing.Size(16, 16)
        Me.lblFax1.TabIndex = 2
        Me.lblFax1.Text = "-"
        '
        'txtFax1
        '
        Me.txtFax1.Location = New System.Drawing.Point(216, 4)
        Me.txtFax1.MaxLength = 5
        Me.txtFax1.Name = "txtFax1"
        Me.txtFax1.Size = New System.Drawing.Size(62, 23)
        Me.txtFax1.TabIndex = 3
        '
        'txtFax2
        '
        Me.txtFax2.Location = New System.Drawing.Point(306, 4)
        Me.txtFax2.MaxLength = 5
        Me.txtFax2.Name = "txtFax2"
        Me.txtFax2.Size = New System.Drawing.Size(58, 23)
        Me.txtFax2.TabIndex = 5
        '
        'lblFax2
        '
        Me.lblFax2.AutoSize = True
        Me.lblFax2.Location = New System.Drawing.Point(284, 6)
        Me.lblFax2.Name = "lblFax2"
        Me.lblFax2.Size = New System.Drawing.Size(16, 16)
        Me.lblFax2.TabIndex = 4
        Me.lblFax2.Text = "-"
        '
        'pnlChFax
        '
        Me.pnlChFax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChFax.Controls.Add(Me.lblChFax0)
        Me.pnlChFax.Controls.Add(Me.txtChFax0)
        Me.pnlChFax.Controls.Add(Me.lblChFax1)
        Me.pnlChFax.Controls.Add(Me.txtChFax1)
        Me.pnlChFax.Controls.Add(Me.txtChFax2)
        Me.pnlChFax.Controls.Add(Me.lblChFax2)
        Me.pnlChFax.Location = New System.Drawing.Point(13, 906)
        Me.pnlChFax.Name = "pnlChFax"
        Me.pnlChFax.Size = New System.Drawing.Size(534, 31)
        Me.pnlChFax.TabIndex = 22
        '
        'lblChFax0
        '
        Me.lblChFax0.AutoSize = True
        Me.lblChFax0.Location = New System.Drawing.Point(38, 7)
        Me.lblChFax0.Name = "lblChFax0"
        Me.lblChFax0.Size = New System.Drawing.Size(88, 16)
        Me.lblChFax0.TabIndex = 0
        Me.lblChFax0.Text = "FAX番号(&F)"
        '
        'txtChFax0
        '
        Me.txtChFax0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtChFax0.Location = New System.Drawing.Point(135, 4)
        Me.txtChFax0.MaxLength = 5
        Me.txtChFax0.Name = "txtChFax0"
        Me.txtChFax0.Size = New System.Drawing.Size(54, 23)
        Me.txtChFax0.TabIndex = 1
        '
        'lblChFax1
        '
        Me.lblChFax1.AutoSize = True
        Me.lblChFax1.Location = New System.Drawing.Point(194, 6)
        Me.lblChFax1.Name = "lblChFax1"
        Me.lblChFax1.Size = New System.Drawing.Size(16, 16)
        Me.lblChFax1.TabIndex = 2
        Me.lblChFax1.Text = "-"
        '
        'txtChFax1
        '
        Me.txtChFax1.Location = New System.Drawing.Point(216, 4)
        Me.txtChFax1.MaxLength = 5
        Me.txtChFax1.Name = "txtChFax1"
        Me.txtChFax1.Size = New System.Drawing.Size(62, 23)
        Me.txtChFax1.TabIndex = 3
        '
        'txtChFax2
        '
        Me.txtChFax2.Location = New System.Drawing.Point(306, 4)
        Me.txtChFax2.MaxLength = 5
        Me.txtChFax2.Name = "txtChFax2"
        Me.txtChFax2.Size = New System.Drawing.Size(58, 23)
        Me.txtChFax2.TabIndex = 5
        '
        'lblChFax2
        '
        Me.lblChFax2.AutoSize = True
        Me.lblChFax2.Location = New System.Drawing.Point(284, 6)
        Me.lblChFax2.Name = "lblChFax2"
        Me.lblChFax2.Size = New System.Drawing.Size(16, 16)
        Me.lblChFax2.TabIndex = 4
        Me.lblChFax2.Text = "-"
        '
        'pnlChBrought
        '
        Me.pnlChBrought.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChBrought.Controls.Add(Me.Label7)
        Me.pnlChBrought.Controls.Add(Me.txtChBrought)
        Me.pnlChBrought.Controls.Add(Me.Label5)
        Me.pnlChBrought.Location = New System.Drawing.Point(12, 943)
        Me.pnlChBrought.Name = "pnlChBrought"
        Me.pnlChBrought.Size = New System.Drawing.Size(534, 49)
        Me.pnlChBrought.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(133, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(363, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "※申請代理人欄で、持参者を記載する場合のみ、入力してください。"
        '
        'txtChBrought
        '
        Me.txtChBrought.Location = New System.Drawing.Point(135, 3)
        Me.txtChBrought.Name = "txtChBrought"
        Me.txtChBrought.Size = New System.Drawing.Size(367, 23)
        Me.txtChBrought.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "持参者(&J)"
        '
        'chkKihonRendo
        '
        Me.chkKihonRendo.AutoSize = True
        Me.chkKihonRendo.Location = New System.Drawing.Point(13, 50)
        Me.chkKihonRendo.Name = "chkKihonRendo"
        Me.chkKihonRendo.Size = New System.Drawing.Size(207, 20)
        Me.chkKihonRendo.TabIndex = 25
        Me.chkKihonRendo.Text = "「基本情報」と自動連動する"
        Me.chkKihonRendo.UseVisualStyleBackColor = True
        '
        'frmInputShinseisha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(548, 1045)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkKihonRendo)
        Me.Controls.Add(Me.pnlChBrought)
        Me.Controls.Add(Me.pnlChOffice)
        Me.Controls.Add(Me.pnlKyokaDate)
        Me.Controls.Add(Me.pnlPostNameKana)
        Me.Controls.Add(Me.pnlAddressKana)
        Me.Controls.Add(Me.pnlCorpNameKana)
        Me.Controls.Add(Me.pnlBotton)
        Me.Controls.Add(Me.pnlAddress)
        Me.Controls.Add(Me.pnlTAddress)
        Me.Controls.Add(Me.pnlKengyoNaiyo)
        Me.Controls.Add(Me.pnlCorpName)
        Me.Controls.Add(Me.pnlPostName)
        Me.Controls.Add(Me.pnlChPostName)
        Me.Controls.Add(Me.pnlCity)
        Me.Controls.Add(Me.pnlChAdd)
        Me.Controls.Add(Me.pnlChTitle)
        Me.Controls.Add(Me.pnlPostalCode)
        Me.Controls.Add(Me.pnlHoKoType)
        Me.Controls.Add(Me.pnlChFax)
        Me.Controls.Add(Me.pnlFax)
        Me.Controls.Add(Me.pnlTel)
        Me.Controls.Add(Me.pnlCoepNum)
        Me.Controls.Add(Me.pnlChTel)
        Me.Controls.Add(Me.pnlKyokaNum)
        Me.Controls.Add(Me.btnKihonSansho)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmInputShinseisha"
        Me.Text = sDlgTitle
        Me.pnlKyokaNum.ResumeLayout(False)
        Me.pnlKyokaNum.PerformLayout()
        Me.pnlPmt.ResumeLayout(False)
        Me.pnlPmt.PerformLayout()
        Me.pnlPermit.ResumeLayout(False)
        Me.pnlPermit.PerformLayout()
        Me.pnlPmtNum.ResumeLayout(False)
        Me.pnlPmtNum.PerformLayout()
        Me.pnlChTel.ResumeLayout(False)
        Me.pnlChTel.PerformLayout()
        Me.pnlCoepNum.ResumeLayout(False)
        Me.pnlCoepNum.PerformLayout()
        Me.pnlTel.ResumeLayout(False)
        Me.pnlTel.PerformLayout()
        Me.pnlHoKoType.ResumeLayout(False)
        Me.pnlHoKoType.PerformLayout()
        Me.pnlPostalCode.ResumeLayout(False)
        Me.pnlPostalCode.PerformLayout()
        Me.pnlBotton.ResumeLayout(False)
        Me.pnlChTitle.ResumeLayout(False)
        Me.pnlChTitle.PerformLayout()
        Me.pnlChAdd.ResumeLayout(False)
        Me.pnlChAdd.PerformLayout()
        Me.pnlCity.ResumeLayout(False)
        Me.pnlCity.PerformLayout()
        Me.pnlChPostName.ResumeLayout(False)
        Me.pnlChPostName.PerformLayout()
        Me.pnlPostName.ResumeLayout(False)
        Me.pnlPostName.PerformLayout()
        Me.pnlCorpName.ResumeLayout(False)
        Me.pnlCorpName.PerformLayout()
        Me.pnlKengyoNaiyo.ResumeLayout(False)
        Me.pnlKengyoNaiyo.PerformLayout()
        Me.pnlTAddress.ResumeLayout(False)
        Me.pnlTAddress.PerformLayout()
        Me.pnlAddress.ResumeLayout(False)
        Me.pnlAddress.PerformLayout()
        Me.pnlCorpNameKana.ResumeLayout(False)
        Me.pnlCorpNameKana.PerformLayout()
        Me.pnlAddressKana.ResumeLayout(False)
        Me.pnlAddressKana.PerformLayout()
        Me.pnlPostNameKana.ResumeLayout(False)
        Me.pnlPostNameKana.PerformLayout()
        Me.pnlKyokaDate.ResumeLayout(False)
        Me.pnlKyokaDate.PerformLayout()
        Me.pnlChOffice.ResumeLayout(False)
        Me.pnlChOffice.PerformLayout()
        Me.pnlFax.ResumeLayout(False)
        Me.pnlFax.PerformLayout()
        Me.pnlChFax.ResumeLayout(False)
        Me.pnlChFax.PerformLayout()
        Me.pnlChBrought.ResumeLayout(False)
        Me.pnlChBrought.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
