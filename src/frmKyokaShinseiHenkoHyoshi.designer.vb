<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKyokaShinseiHenkoHyoshi
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaShinseiHenkoHyoshi))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTodokedeJiko = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkTodoke7 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.chkTodoke6 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkTodoke5 = New System.Windows.Forms.CheckBox
        Me.chkTodoke4 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkTodoke3 = New System.Windows.Forms.CheckBox
        Me.lblTodokedeJiko = New System.Windows.Forms.Label
        Me.chkTodoke2 = New System.Windows.Forms.CheckBox
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkTodoke1 = New System.Windows.Forms.CheckBox
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.tlbKessanHenkoTodoke = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.mnuKessanHenkoTodoke = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlTodokedeJiko.SuspendLayout()
        Me.tlbKessanHenkoTodoke.SuspendLayout()
        Me.mnuKessanHenkoTodoke.SuspendLayout()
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
        Me.pnlBase.Size = New System.Drawing.Size(630, 640)
        Me.pnlBase.TabIndex = 2
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTodokedeJiko)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(30, 7)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(565, 608)
        Me.pnlSheet.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(79, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(403, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可申請書及び添付書類等の変更届"
        '
        'pnlTodokedeJiko
        '
        Me.pnlTodokedeJiko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTodokedeJiko.Controls.Add(Me.Label33)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel2)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label24)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label23)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label14)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label22)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label21)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label18)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label20)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label17)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label12)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label16)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke7)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label15)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label19)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke6)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label13)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label32)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label10)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke5)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke4)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label9)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label8)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label7)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label11)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label6)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label5)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label4)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke3)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblTodokedeJiko)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke2)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblTitle2)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel1)
        Me.pnlTodokedeJiko.Controls.Add(Me.lblTitle1)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel19)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel18)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel20)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel17)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel16)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel15)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel14)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel13)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel12)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label2)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel11)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label1)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel10)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label3)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel9)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel8)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel7)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel6)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel5)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel3)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label31)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label30)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label29)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label28)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label27)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label26)
        Me.pnlTodokedeJiko.Controls.Add(Me.Label25)
        Me.pnlTodokedeJiko.Controls.Add(Me.Panel4)
        Me.pnlTodokedeJiko.Controls.Add(Me.chkTodoke1)
        Me.pnlTodokedeJiko.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTodokedeJiko.Location = New System.Drawing.Point(20, 114)
        Me.pnlTodokedeJiko.Name = "pnlTodokedeJiko"
        Me.pnlTodokedeJiko.Size = New System.Drawing.Size(520, 476)
        Me.pnlTodokedeJiko.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(84, 455)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(325, 16)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "一部の許可業種について専任技術者を欠いたとき"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(84, 432)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 16)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "許可業種の一部廃業"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(429, 306)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "2週間以内"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(84, 407)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(136, 16)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "事業年度終了報告"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(84, 382)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 16)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "専任技術者"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(429, 443)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "2週間以内"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(84, 332)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(277, 16)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "常勤役員等（経営業務の管理責任者等）"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(429, 408)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "４か月以内"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(429, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "30日以内"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(429, 383)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "2週間以内"
        '
        'chkTodoke7
        '
        Me.chkTodoke7.AutoSize = True
        Me.chkTodoke7.Location = New System.Drawing.Point(42, 444)
        Me.chkTodoke7.Name = "chkTodoke7"
        Me.chkTodoke7.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke7.TabIndex = 56
        Me.chkTodoke7.Tag = ""
        Me.chkTodoke7.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(429, 343)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "2週間以内"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(84, 306)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 16)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "建設業法施行令3条の使用人"
        '
        'chkTodoke6
        '
        Me.chkTodoke6.AutoSize = True
        Me.chkTodoke6.Location = New System.Drawing.Point(42, 409)
        Me.chkTodoke6.Name = "chkTodoke6"
        Me.chkTodoke6.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke6.TabIndex = 51
        Me.chkTodoke6.Tag = ""
        Me.chkTodoke6.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(429, 243)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "30日以内"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(429, 168)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "2週間以内"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(84, 281)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 16)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "支配人の変更"
        '
        'chkTodoke5
        '
        Me.chkTodoke5.AutoSize = True
        Me.chkTodoke5.Location = New System.Drawing.Point(42, 383)
        Me.chkTodoke5.Name = "chkTodoke5"
        Me.chkTodoke5.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke5.TabIndex = 46
        Me.chkTodoke5.Tag = ""
        Me.chkTodoke5.UseVisualStyleBackColor = True
        '
        'chkTodoke4
        '
        Me.chkTodoke4.AutoSize = True
        Me.chkTodoke4.Location = New System.Drawing.Point(42, 344)
        Me.chkTodoke4.Name = "chkTodoke4"
        Me.chkTodoke4.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke4.TabIndex = 40
        Me.chkTodoke4.Tag = ""
        Me.chkTodoke4.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 16)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "個人事業主の氏名変更"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(84, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "役員等の追加・交替・削除"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(84, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "資本金の額"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(429, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "30日以内"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(84, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "従たる営業所の業種追加、業種廃止"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(84, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(185, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "従たる営業所の新設、廃止"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(84, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "従たる営業所の名称" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkTodoke3
        '
        Me.chkTodoke3.AutoSize = True
        Me.chkTodoke3.Location = New System.Drawing.Point(42, 258)
        Me.chkTodoke3.Name = "chkTodoke3"
        Me.chkTodoke3.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke3.TabIndex = 36
        Me.chkTodoke3.Tag = ""
        Me.chkTodoke3.UseVisualStyleBackColor = True
        '
        'lblTodokedeJiko
        '
        Me.lblTodokedeJiko.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTodokedeJiko.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTodokedeJiko.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTodokedeJiko.Location = New System.Drawing.Point(0, 0)
        Me.lblTodokedeJiko.Name = "lblTodokedeJiko"
        Me.lblTodokedeJiko.Size = New System.Drawing.Size(518, 25)
        Me.lblTodokedeJiko.TabIndex = 0
        Me.lblTodokedeJiko.Text = "該当の項目にチェックをつけてください。"
        Me.lblTodokedeJiko.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTodoke2
        '
        Me.chkTodoke2.AutoSize = True
        Me.chkTodoke2.Location = New System.Drawing.Point(42, 158)
        Me.chkTodoke2.Name = "chkTodoke2"
        Me.chkTodoke2.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke2.TabIndex = 17
        Me.chkTodoke2.Tag = ""
        Me.chkTodoke2.UseVisualStyleBackColor = True
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.Location = New System.Drawing.Point(434, 30)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(72, 16)
        Me.lblTitle2.TabIndex = 5
        Me.lblTitle2.Text = "提出期限"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 1)
        Me.Panel1.TabIndex = 1
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.Location = New System.Drawing.Point(192, 30)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(104, 16)
        Me.lblTitle1.TabIndex = 3
        Me.lblTitle1.Text = "変更届出事項"
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Location = New System.Drawing.Point(419, 26)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(1, 476)
        Me.Panel19.TabIndex = 4
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Location = New System.Drawing.Point(72, 25)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(1, 476)
        Me.Panel18.TabIndex = 2
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Location = New System.Drawing.Point(72, 451)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(348, 1)
        Me.Panel20.TabIndex = 58
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Location = New System.Drawing.Point(0, 426)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(518, 2)
        Me.Panel17.TabIndex = 54
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(0, 401)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(518, 2)
        Me.Panel16.TabIndex = 49
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(0, 376)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(518, 2)
        Me.Panel15.TabIndex = 44
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(0, 325)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(518, 2)
        Me.Panel14.TabIndex = 38
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(72, 300)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(446, 1)
        Me.Panel13.TabIndex = 33
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(72, 275)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(348, 1)
        Me.Panel12.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(84, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "営業所の所在地"
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(72, 250)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(348, 1)
        Me.Panel11.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(84, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "名称（個人）"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(72, 225)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(348, 1)
        Me.Panel10.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(84, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "商号（法人）"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(0, 200)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(518, 2)
        Me.Panel9.TabIndex = 25
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(72, 175)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(348, 1)
        Me.Panel8.TabIndex = 21
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(72, 150)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(446, 1)
        Me.Panel7.TabIndex = 19
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(0, 125)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(518, 2)
        Me.Panel6.TabIndex = 15
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(72, 100)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(348, 1)
        Me.Panel5.TabIndex = 12
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(72, 75)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(348, 1)
        Me.Panel3.TabIndex = 10
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(17, 442)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 19)
        Me.Label31.TabIndex = 55
        Me.Label31.Text = "7"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(17, 406)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(19, 19)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "6"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(17, 381)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 19)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "5"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(17, 342)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(19, 19)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "4"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(17, 254)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 19)
        Me.Label27.TabIndex = 35
        Me.Label27.Text = "3"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(17, 154)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 19)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "2"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(17, 79)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 19)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "1"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(0, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(518, 2)
        Me.Panel4.TabIndex = 6
        '
        'chkTodoke1
        '
        Me.chkTodoke1.AutoSize = True
        Me.chkTodoke1.Location = New System.Drawing.Point(42, 83)
        Me.chkTodoke1.Name = "chkTodoke1"
        Me.chkTodoke1.Size = New System.Drawing.Size(15, 14)
        Me.chkTodoke1.TabIndex = 8
        Me.chkTodoke1.Tag = ""
        Me.chkTodoke1.UseVisualStyleBackColor = True
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(20, 70)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 2
        Me.btnInputShinseisha.Text = "申請者情報入力(&S)"
        Me.btnInputShinseisha.UseVisualStyleBackColor = True
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(84, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(403, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(484, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'tlbKessanHenkoTodoke
        '
        Me.tlbKessanHenkoTodoke.AutoSize = False
        Me.tlbKessanHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKessanHenkoTodoke.Location = New System.Drawing.Point(0, 24)
        Me.tlbKessanHenkoTodoke.Name = "tlbKessanHenkoTodoke"
        Me.tlbKessanHenkoTodoke.Size = New System.Drawing.Size(630, 50)
        Me.tlbKessanHenkoTodoke.TabIndex = 1
        Me.tlbKessanHenkoTodoke.Text = "決算変更届の表紙ツールバー"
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
        'mnuKessanHenkoTodoke
        '
        Me.mnuKessanHenkoTodoke.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKessanHenkoTodoke.Location = New System.Drawing.Point(0, 0)
        Me.mnuKessanHenkoTodoke.Name = "mnuKessanHenkoTodoke"
        Me.mnuKessanHenkoTodoke.Size = New System.Drawing.Size(630, 24)
        Me.mnuKessanHenkoTodoke.TabIndex = 0
        Me.mnuKessanHenkoTodoke.Text = "決算変更届の表紙メニュー"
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
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(72, 351)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(348, 1)
        Me.Panel2.TabIndex = 61
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(84, 357)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(165, 16)
        Me.Label33.TabIndex = 62
        Me.Label33.Text = "健康保険等の加入状況"
        '
        'frmKyokaShinseiHenkoHyoshi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 714)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKessanHenkoTodoke)
        Me.Controls.Add(Me.mnuKessanHenkoTodoke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKyokaShinseiHenkoHyoshi"
        Me.Text = "建設業許可申請書及び添付書類等の変更届"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlTodokedeJiko.ResumeLayout(False)
        Me.pnlTodokedeJiko.PerformLayout()
        Me.tlbKessanHenkoTodoke.ResumeLayout(False)
        Me.tlbKessanHenkoTodoke.PerformLayout()
        Me.mnuKessanHenkoTodoke.ResumeLayout(False)
        Me.mnuKessanHenkoTodoke.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTodokedeJiko As System.Windows.Forms.Panel
    Friend WithEvents lblTodokedeJiko As System.Windows.Forms.Label
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents tlbKessanHenkoTodoke As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuKessanHenkoTodoke As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkTodoke7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodoke6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodoke4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodoke5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkTodoke3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodoke2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkTodoke1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
