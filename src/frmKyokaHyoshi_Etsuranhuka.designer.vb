<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKyokaHyoshi_Etsuranhuka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKyokaHyoshi_Etsuranhuka))
        Me.pnlShadow = New System.Windows.Forms.Panel
        Me.btnInputShinseisha = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlShinseiKubun = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkDoc7no3 = New System.Windows.Forms.CheckBox
        Me.chkIninjyo = New System.Windows.Forms.CheckBox
        Me.chkOfficePhoto = New System.Windows.Forms.CheckBox
        Me.chkOfficeMap = New System.Windows.Forms.CheckBox
        Me.chkNozei = New System.Windows.Forms.CheckBox
        Me.chkTokijiko_Dairi = New System.Windows.Forms.CheckBox
        Me.chkSyogyoTokibo = New System.Windows.Forms.CheckBox
        Me.chkKabunushi = New System.Windows.Forms.CheckBox
        Me.chkShityosonSyomei = New System.Windows.Forms.CheckBox
        Me.chkTokijiko_Koken = New System.Windows.Forms.CheckBox
        Me.chkShinseisya = New System.Windows.Forms.CheckBox
        Me.chkKeikan = New System.Windows.Forms.CheckBox
        Me.chkShido = New System.Windows.Forms.CheckBox
        Me.chkShiyonin = New System.Windows.Forms.CheckBox
        Me.chkSennin = New System.Windows.Forms.CheckBox
        Me.chkKeikan_Betsu = New System.Windows.Forms.CheckBox
        Me.chkKokka = New System.Windows.Forms.CheckBox
        Me.chkJitsumu = New System.Windows.Forms.CheckBox
        Me.chkSennin_Syosyo = New System.Windows.Forms.CheckBox
        Me.lblShinseiKubun = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.tlbKyokaShinseiHyoshi = New System.Windows.Forms.ToolStrip
        Me.tlbBtnExit = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnSave = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbBtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tlbBtnPreview = New System.Windows.Forms.ToolStripButton
        Me.mnuKyokaShinseiHyoshi = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlShinseiKubun.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.tlbKyokaShinseiHyoshi.SuspendLayout()
        Me.mnuKyokaShinseiHyoshi.SuspendLayout()
        Me.SuspendLayout()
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
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(19, 60)
        Me.btnInputShinseisha.Name = "btnInputShinseisha"
        Me.btnInputShinseisha.Size = New System.Drawing.Size(160, 30)
        Me.btnInputShinseisha.TabIndex = 1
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
        Me.lblTitle.Location = New System.Drawing.Point(169, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(344, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可申請書の表紙（閲覧不可）"
        '
        'pnlShinseiKubun
        '
        Me.pnlShinseiKubun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShinseiKubun.Controls.Add(Me.Panel1)
        Me.pnlShinseiKubun.Controls.Add(Me.lblShinseiKubun)
        Me.pnlShinseiKubun.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlShinseiKubun.Location = New System.Drawing.Point(20, 96)
        Me.pnlShinseiKubun.Name = "pnlShinseiKubun"
        Me.pnlShinseiKubun.Size = New System.Drawing.Size(610, 530)
        Me.pnlShinseiKubun.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkDoc7no3)
        Me.Panel1.Controls.Add(Me.chkIninjyo)
        Me.Panel1.Controls.Add(Me.chkOfficePhoto)
        Me.Panel1.Controls.Add(Me.chkOfficeMap)
        Me.Panel1.Controls.Add(Me.chkNozei)
        Me.Panel1.Controls.Add(Me.chkTokijiko_Dairi)
        Me.Panel1.Controls.Add(Me.chkSyogyoTokibo)
        Me.Panel1.Controls.Add(Me.chkKabunushi)
        Me.Panel1.Controls.Add(Me.chkShityosonSyomei)
        Me.Panel1.Controls.Add(Me.chkTokijiko_Koken)
        Me.Panel1.Controls.Add(Me.chkShinseisya)
        Me.Panel1.Controls.Add(Me.chkKeikan)
        Me.Panel1.Controls.Add(Me.chkShido)
        Me.Panel1.Controls.Add(Me.chkShiyonin)
        Me.Panel1.Controls.Add(Me.chkSennin)
        Me.Panel1.Controls.Add(Me.chkKeikan_Betsu)
        Me.Panel1.Controls.Add(Me.chkKokka)
        Me.Panel1.Controls.Add(Me.chkJitsumu)
        Me.Panel1.Controls.Add(Me.chkSennin_Syosyo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(608, 505)
        Me.Panel1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "<２>"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "<１>"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkDoc7no3
        '
        Me.chkDoc7no3.AutoSize = True
        Me.chkDoc7no3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoc7no3.Location = New System.Drawing.Point(15, 97)
        Me.chkDoc7no3.Name = "chkDoc7no3"
        Me.chkDoc7no3.Size = New System.Drawing.Size(491, 20)
        Me.chkDoc7no3.TabIndex = 2
        Me.chkDoc7no3.Text = "<３>　社会保険の加入状況確認資料（様式第７号の３確認資料）"
        Me.chkDoc7no3.UseVisualStyleBackColor = True
        '
        'chkIninjyo
        '
        Me.chkIninjyo.AutoSize = True
        Me.chkIninjyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIninjyo.Location = New System.Drawing.Point(15, 477)
        Me.chkIninjyo.Name = "chkIninjyo"
        Me.chkIninjyo.Size = New System.Drawing.Size(123, 20)
        Me.chkIninjyo.TabIndex = 16
        Me.chkIninjyo.Text = "<17>　委任状"
        Me.chkIninjyo.UseVisualStyleBackColor = True
        '
        'chkOfficePhoto
        '
        Me.chkOfficePhoto.AutoSize = True
        Me.chkOfficePhoto.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOfficePhoto.Location = New System.Drawing.Point(15, 477)
        Me.chkOfficePhoto.Name = "chkOfficePhoto"
        Me.chkOfficePhoto.Size = New System.Drawing.Size(155, 20)
        Me.chkOfficePhoto.TabIndex = 19
        Me.chkOfficePhoto.Text = "<17>　営業所写真"
        Me.chkOfficePhoto.UseVisualStyleBackColor = True
        Me.chkOfficePhoto.Visible = False
        '
        'chkOfficeMap
        '
        Me.chkOfficeMap.AutoSize = True
        Me.chkOfficeMap.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOfficeMap.Location = New System.Drawing.Point(15, 451)
        Me.chkOfficeMap.Name = "chkOfficeMap"
        Me.chkOfficeMap.Size = New System.Drawing.Size(171, 20)
        Me.chkOfficeMap.TabIndex = 15
        Me.chkOfficeMap.Text = "<16>　営業所概要書"
        Me.chkOfficeMap.UseVisualStyleBackColor = True
        '
        'chkNozei
        '
        Me.chkNozei.AutoSize = True
        Me.chkNozei.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNozei.Location = New System.Drawing.Point(15, 425)
        Me.chkNozei.Name = "chkNozei"
        Me.chkNozei.Size = New System.Drawing.Size(331, 20)
        Me.chkNozei.TabIndex = 14
        Me.chkNozei.Text = "<15>　納税証明書（法人（個人）事業税）"
        Me.chkNozei.UseVisualStyleBackColor = True
        '
        'chkTokijiko_Dairi
        '
        Me.chkTokijiko_Dairi.AutoSize = True
        Me.chkTokijiko_Dairi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTokijiko_Dairi.Location = New System.Drawing.Point(15, 399)
        Me.chkTokijiko_Dairi.Name = "chkTokijiko_Dairi"
        Me.chkTokijiko_Dairi.Size = New System.Drawing.Size(347, 20)
        Me.chkTokijiko_Dairi.TabIndex = 13
        Me.chkTokijiko_Dairi.Text = "<14>　登記事項証明書（法人の法定代理人）"
        Me.chkTokijiko_Dairi.UseVisualStyleBackColor = True
        '
        'chkSyogyoTokibo
        '
        Me.chkSyogyoTokibo.AutoSize = True
        Me.chkSyogyoTokibo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSyogyoTokibo.Location = New System.Drawing.Point(15, 373)
        Me.chkSyogyoTokibo.Name = "chkSyogyoTokibo"
        Me.chkSyogyoTokibo.Size = New System.Drawing.Size(315, 20)
        Me.chkSyogyoTokibo.TabIndex = 12
        Me.chkSyogyoTokibo.Text = "<13>　商業登記簿謄本（法人・支配人）"
        Me.chkSyogyoTokibo.UseVisualStyleBackColor = True
        '
        'chkKabunushi
        '
        Me.chkKabunushi.AutoSize = True
        Me.chkKabunushi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKabunushi.Location = New System.Drawing.Point(15, 347)
        Me.chkKabunushi.Name = "chkKabunushi"
        Me.chkKabunushi.Size = New System.Drawing.Size(347, 20)
        Me.chkKabunushi.TabIndex = 11
        Me.chkKabunushi.Text = "<12>　株主（出資者）調書（様式第十四号）"
        Me.chkKabunushi.UseVisualStyleBackColor = True
        '
        'chkShityosonSyomei
        '
        Me.chkShityosonSyomei.AutoSize = True
        Me.chkShityosonSyomei.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShityosonSyomei.Location = New System.Drawing.Point(15, 321)
        Me.chkShityosonSyomei.Name = "chkShityosonSyomei"
        Me.chkShityosonSyomei.Size = New System.Drawing.Size(379, 20)
        Me.chkShityosonSyomei.TabIndex = 10
        Me.chkShityosonSyomei.Text = "<11>　市町村の（身分）証明書（破産・後見等）"
        Me.chkShityosonSyomei.UseVisualStyleBackColor = True
        '
        'chkTokijiko_Koken
        '
        Me.chkTokijiko_Koken.AutoSize = True
        Me.chkTokijiko_Koken.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTokijiko_Koken.Location = New System.Drawing.Point(15, 295)
        Me.chkTokijiko_Koken.Name = "chkTokijiko_Koken"
        Me.chkTokijiko_Koken.Size = New System.Drawing.Size(315, 20)
        Me.chkTokijiko_Koken.TabIndex = 9
        Me.chkTokijiko_Koken.Text = "<10>　登記事項証明書（後見人登記等）"
        Me.chkTokijiko_Koken.UseVisualStyleBackColor = True
        '
        'chkShinseisya
        '
        Me.chkShinseisya.AutoSize = True
        Me.chkShinseisya.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShinseisya.Location = New System.Drawing.Point(15, 243)
        Me.chkShinseisya.Name = "chkShinseisya"
        Me.chkShinseisya.Size = New System.Drawing.Size(331, 20)
        Me.chkShinseisya.TabIndex = 7
        Me.chkShinseisya.Text = "<８>　許可申請者の調書（様式第十二号）"
        Me.chkShinseisya.UseVisualStyleBackColor = True
        '
        'chkKeikan
        '
        Me.chkKeikan.AutoSize = True
        Me.chkKeikan.BackColor = System.Drawing.SystemColors.Control
        Me.chkKeikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKeikan.Location = New System.Drawing.Point(15, 13)
        Me.chkKeikan.Name = "chkKeikan"
        Me.chkKeikan.Size = New System.Drawing.Size(523, 36)
        Me.chkKeikan.TabIndex = 0
        Me.chkKeikan.Text = "    　常勤役員等証明書(様式七号)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      又は常勤役員等及び直接に補佐する者証明書(様" & _
            "式第七号の２)"
        Me.chkKeikan.UseVisualStyleBackColor = False
        '
        'chkShido
        '
        Me.chkShido.AutoSize = True
        Me.chkShido.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShido.Location = New System.Drawing.Point(15, 217)
        Me.chkShido.Name = "chkShido"
        Me.chkShido.Size = New System.Drawing.Size(379, 20)
        Me.chkShido.TabIndex = 6
        Me.chkShido.Text = "<７>　指導監督的実務経験証明書（様式第十号）"
        Me.chkShido.UseVisualStyleBackColor = True
        '
        'chkShiyonin
        '
        Me.chkShiyonin.AutoSize = True
        Me.chkShiyonin.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShiyonin.Location = New System.Drawing.Point(15, 269)
        Me.chkShiyonin.Name = "chkShiyonin"
        Me.chkShiyonin.Size = New System.Drawing.Size(491, 20)
        Me.chkShiyonin.TabIndex = 8
        Me.chkShiyonin.Text = "<９>　施行令第三条に規定する使用人の略歴書（様式第十三号）"
        Me.chkShiyonin.UseVisualStyleBackColor = True
        '
        'chkSennin
        '
        Me.chkSennin.AutoSize = True
        Me.chkSennin.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSennin.Location = New System.Drawing.Point(15, 123)
        Me.chkSennin.Name = "chkSennin"
        Me.chkSennin.Size = New System.Drawing.Size(315, 20)
        Me.chkSennin.TabIndex = 3
        Me.chkSennin.Text = "<４>　専任技術者証明書（様式第八号）"
        Me.chkSennin.UseVisualStyleBackColor = True
        '
        'chkKeikan_Betsu
        '
        Me.chkKeikan_Betsu.AutoSize = True
        Me.chkKeikan_Betsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKeikan_Betsu.Location = New System.Drawing.Point(15, 55)
        Me.chkKeikan_Betsu.Name = "chkKeikan_Betsu"
        Me.chkKeikan_Betsu.Size = New System.Drawing.Size(555, 36)
        Me.chkKeikan_Betsu.TabIndex = 1
        Me.chkKeikan_Betsu.Text = "    　常勤役員等証明書の略歴書（様式七号別紙）又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      常勤役員等及び直接に補佐する者の略歴書　(様式第七号の" & _
            "２別紙)" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkKeikan_Betsu.UseVisualStyleBackColor = True
        '
        'chkKokka
        '
        Me.chkKokka.AutoSize = True
        Me.chkKokka.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKokka.Location = New System.Drawing.Point(15, 217)
        Me.chkKokka.Name = "chkKokka"
        Me.chkKokka.Size = New System.Drawing.Size(467, 20)
        Me.chkKokka.TabIndex = 9
        Me.chkKokka.Text = "<７>　国家資格者等・監理技術者一覧（様式第十一号の二） "
        Me.chkKokka.UseVisualStyleBackColor = True
        Me.chkKokka.Visible = False
        '
        'chkJitsumu
        '
        Me.chkJitsumu.AutoSize = True
        Me.chkJitsumu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkJitsumu.Location = New System.Drawing.Point(15, 191)
        Me.chkJitsumu.Name = "chkJitsumu"
        Me.chkJitsumu.Size = New System.Drawing.Size(299, 20)
        Me.chkJitsumu.TabIndex = 5
        Me.chkJitsumu.Text = "<６>　実務経験証明書（様式第九号）"
        Me.chkJitsumu.UseVisualStyleBackColor = True
        '
        'chkSennin_Syosyo
        '
        Me.chkSennin_Syosyo.AutoSize = True
        Me.chkSennin_Syosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSennin_Syosyo.Location = New System.Drawing.Point(15, 149)
        Me.chkSennin_Syosyo.Name = "chkSennin_Syosyo"
        Me.chkSennin_Syosyo.Size = New System.Drawing.Size(515, 36)
        Me.chkSennin_Syosyo.TabIndex = 4
        Me.chkSennin_Syosyo.Text = "    　法7条2号イ・ハ、15条2号イ～ハに該当することを証する書面" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    　(卒業証書、資格免状 等)"
        Me.chkSennin_Syosyo.UseVisualStyleBackColor = True
        '
        'lblShinseiKubun
        '
        Me.lblShinseiKubun.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblShinseiKubun.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShinseiKubun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblShinseiKubun.Location = New System.Drawing.Point(0, 0)
        Me.lblShinseiKubun.Name = "lblShinseiKubun"
        Me.lblShinseiKubun.Size = New System.Drawing.Size(608, 23)
        Me.lblShinseiKubun.TabIndex = 0
        Me.lblShinseiKubun.Text = "綴り込む様式を選択してください。"
        Me.lblShinseiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(174, 23)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(344, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSheet.Controls.Add(Me.pnlShinseiKubun)
        Me.pnlSheet.Controls.Add(Me.btnInputShinseisha)
        Me.pnlSheet.Controls.Add(Me.lblTitle)
        Me.pnlSheet.Controls.Add(Me.pnlTitleBack)
        Me.pnlSheet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSheet.Location = New System.Drawing.Point(31, 12)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(655, 631)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBase.Controls.Add(Me.pnlSheet)
        Me.pnlBase.Controls.Add(Me.pnlShadow)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 74)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(710, 665)
        Me.pnlBase.TabIndex = 5
        '
        'tlbKyokaShinseiHyoshi
        '
        Me.tlbKyokaShinseiHyoshi.AutoSize = False
        Me.tlbKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbBtnExit, Me.tlbSep1, Me.tlbBtnSave, Me.tlbSep2, Me.tlbBtnPrint, Me.tlbBtnPreview})
        Me.tlbKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 24)
        Me.tlbKyokaShinseiHyoshi.Name = "tlbKyokaShinseiHyoshi"
        Me.tlbKyokaShinseiHyoshi.Size = New System.Drawing.Size(710, 50)
        Me.tlbKyokaShinseiHyoshi.TabIndex = 7
        Me.tlbKyokaShinseiHyoshi.Text = "建設業許可申請書の表紙ツールバー"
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
        'mnuKyokaShinseiHyoshi
        '
        Me.mnuKyokaShinseiHyoshi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.mnuKyokaShinseiHyoshi.Location = New System.Drawing.Point(0, 0)
        Me.mnuKyokaShinseiHyoshi.Name = "mnuKyokaShinseiHyoshi"
        Me.mnuKyokaShinseiHyoshi.Size = New System.Drawing.Size(710, 24)
        Me.mnuKyokaShinseiHyoshi.TabIndex = 6
        Me.mnuKyokaShinseiHyoshi.Text = "建設業許可申請書の表紙メニュー"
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "<５>"
        '
        'frmKyokaHyoshi_Etsuranhuka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(710, 739)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tlbKyokaShinseiHyoshi)
        Me.Controls.Add(Me.mnuKyokaShinseiHyoshi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKyokaHyoshi_Etsuranhuka"
        Me.Text = "建設業許可申請書の表紙（閲覧不可）"
        Me.pnlShinseiKubun.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.tlbKyokaShinseiHyoshi.ResumeLayout(False)
        Me.tlbKyokaShinseiHyoshi.PerformLayout()
        Me.mnuKyokaShinseiHyoshi.ResumeLayout(False)
        Me.mnuKyokaShinseiHyoshi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlShadow As System.Windows.Forms.Panel
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlShinseiKubun As System.Windows.Forms.Panel
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents tlbKyokaShinseiHyoshi As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuKyokaShinseiHyoshi As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblShinseiKubun As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkIninjyo As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficePhoto As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficeMap As System.Windows.Forms.CheckBox
    Friend WithEvents chkNozei As System.Windows.Forms.CheckBox
    Friend WithEvents chkTokijiko_Dairi As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyogyoTokibo As System.Windows.Forms.CheckBox
    Friend WithEvents chkKabunushi As System.Windows.Forms.CheckBox
    Friend WithEvents chkShityosonSyomei As System.Windows.Forms.CheckBox
    Friend WithEvents chkTokijiko_Koken As System.Windows.Forms.CheckBox
    Friend WithEvents chkShinseisya As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeikan As System.Windows.Forms.CheckBox
    Friend WithEvents chkSennin_Syosyo As System.Windows.Forms.CheckBox
    Friend WithEvents chkShido As System.Windows.Forms.CheckBox
    Friend WithEvents chkShiyonin As System.Windows.Forms.CheckBox
    Friend WithEvents chkSennin As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeikan_Betsu As System.Windows.Forms.CheckBox
    Friend WithEvents chkKokka As System.Windows.Forms.CheckBox
    Friend WithEvents chkJitsumu As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc7no3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
