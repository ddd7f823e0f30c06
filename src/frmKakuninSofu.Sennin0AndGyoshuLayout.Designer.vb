Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'lblKenchiku1
        '
        Me.lblKenchiku1.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku1.TabIndex = 3
        Me.lblKenchiku1.Text = "建"
        '
        'chkDoboku1
        '
        Me.chkDoboku1.AutoSize = True
        Me.chkDoboku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku1.Location = New System.Drawing.Point(8, 51)
        Me.chkDoboku1.Name = "chkDoboku1"
        Me.chkDoboku1.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku1.TabIndex = 2
        Me.chkDoboku1.UseVisualStyleBackColor = True
        '
        'lblDoboku1
        '
        Me.lblDoboku1.AutoSize = True
        Me.lblDoboku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku1.Location = New System.Drawing.Point(4, 33)
        Me.lblDoboku1.Name = "lblDoboku1"
        Me.lblDoboku1.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku1.TabIndex = 1
        Me.lblDoboku1.Text = "土"
        '
        'lblSenninGyoshu1
        '
        Me.lblSenninGyoshu1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSenninGyoshu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSenninGyoshu1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSenninGyoshu1.Location = New System.Drawing.Point(0, 0)
        Me.lblSenninGyoshu1.Name = "lblSenninGyoshu1"
        Me.lblSenninGyoshu1.Size = New System.Drawing.Size(573, 25)
        Me.lblSenninGyoshu1.TabIndex = 0
        Me.lblSenninGyoshu1.Text = "担当する建設業の種類"
        Me.lblSenninGyoshu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSenninName1
        '
        Me.cboSenninName1.FormattingEnabled = True
        Me.cboSenninName1.Location = New System.Drawing.Point(169, 356)
        Me.cboSenninName1.Name = "cboSenninName1"
        Me.cboSenninName1.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName1.TabIndex = 15
        '
        'lblSenninName1
        '
        Me.lblSenninName1.AutoSize = True
        Me.lblSenninName1.Location = New System.Drawing.Point(15, 360)
        Me.lblSenninName1.Name = "lblSenninName1"
        Me.lblSenninName1.Size = New System.Drawing.Size(150, 16)
        Me.lblSenninName1.TabIndex = 14
        Me.lblSenninName1.Text = "専任技術者2　　氏名"
        '
        'pnlSenninGyoshu0
        '
        Me.pnlSenninGyoshu0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkSeiso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblSeiso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkShobo0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblShobo0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkSuido0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblSuido0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkTategu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblTategu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkSakusei0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblSakusei0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkZoen0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblZoen0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkDenkiTsushin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblDenkiTsushin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkNetsuZetsuen0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblNetsuZetsuen0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkKikaiKigu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblKikaiKigu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkNaiso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblNaiso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkBosui0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblBosui0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkToso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblToso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkGlass0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblGlass0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkBankin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblBankin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkShunsetsu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblShunsetsu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkHoso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblHoso0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkTekkin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblTekkin0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkKoKozobutsu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblKoKozobutsu0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkTile0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblTile0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkKan0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblKan0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkDenki0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblDenki0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkYane0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblYane0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkIshi0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblIshi0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkTobiDoko0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblTobiDoko0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkSakan0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblSakan0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkDaiku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblDaiku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkKenchiku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblKenchiku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.chkDoboku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblDoboku0)
        Me.pnlSenninGyoshu0.Controls.Add(Me.lblSenninGyoshu0)
        Me.pnlSenninGyoshu0.Location = New System.Drawing.Point(127, 266)
        Me.pnlSenninGyoshu0.Name = "pnlSenninGyoshu0"
        Me.pnlSenninGyoshu0.Size = New System.Drawing.Size(575, 75)
        Me.pnlSenninGyoshu0.TabIndex = 13
        '
        'chkSeiso0
        '
        Me.chkSeiso0.AutoSize = True
        Me.chkSeiso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso0.Location = New System.Drawing.Point(551, 51)
        Me.chkSeiso0.Name = "chkSeiso0"
        Me.chkSeiso0.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso0.TabIndex = 56
        Me.chkSeiso0.UseVisualStyleBackColor = True
        '
        'lblSeiso0
        '
        Me.lblSeiso0.AutoSize = True
        Me.lblSeiso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso0.Location = New System.Drawing.Point(547, 33)
        Me.lblSeiso0.Name = "lblSeiso0"
        Me.lblSeiso0.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso0.TabIndex = 55
        Me.lblSeiso0.Text = "清"
        '
        'chkShobo0
        '
        Me.chkShobo0.AutoSize = True
        Me.chkShobo0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo0.Location = New System.Drawing.Point(530, 51)
        Me.chkShobo0.Name = "chkShobo0"
        Me.chkShobo0.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo0.TabIndex = 54
        Me.chkShobo0.UseVisualStyleBackColor = True
        '
        'lblShobo0
        '
        Me.lblShobo0.AutoSize = True
        Me.lblShobo0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo0.Location = New System.Drawing.Point(526, 33)
        Me.lblShobo0.Name = "lblShobo0"
        Me.lblShobo0.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo0.TabIndex = 53
        Me.lblShobo0.Text = "消"
        '
        'chkSuido0
        '
        Me.chkSuido0.AutoSize = True
        Me.chkSuido0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido0.Location = New System.Drawing.Point(510, 51)
        Me.chkSuido0.Name = "chkSuido0"
        Me.chkSuido0.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido0.TabIndex = 52
        Me.chkSuido0.UseVisualStyleBackColor = True
        '
        'lblSuido0
        '
        Me.lblSuido0.AutoSize = True
        Me.lblSuido0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido0.Location = New System.Drawing.Point(506, 33)
        Me.lblSuido0.Name = "lblSuido0"
        Me.lblSuido0.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido0.TabIndex = 51
        Me.lblSuido0.Text = "水"
        '
        'chkTategu0
        '
        Me.chkTategu0.AutoSize = True
        Me.chkTategu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu0.Location = New System.Drawing.Point(490, 51)
        Me.chkTategu0.Name = "chkTategu0"
        Me.chkTategu0.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu0.TabIndex = 50
        Me.chkTategu0.UseVisualStyleBackColor = True
        '
        'lblTategu0
        '
        Me.lblTategu0.AutoSize = True
        Me.lblTategu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu0.Location = New System.Drawing.Point(486, 33)
        Me.lblTategu0.Name = "lblTategu0"
        Me.lblTategu0.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu0.TabIndex = 49
        Me.lblTategu0.Text = "具"
        '
        'chkSakusei0
        '
        Me.chkSakusei0.AutoSize = True
        Me.chkSakusei0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei0.Location = New System.Drawing.Point(470, 51)
        Me.chkSakusei0.Name = "chkSakusei0"
        Me.chkSakusei0.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei0.TabIndex = 48
        Me.chkSakusei0.UseVisualStyleBackColor = True
        '
        'lblSakusei0
        '
        Me.lblSakusei0.AutoSize = True
        Me.lblSakusei0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei0.Location = New System.Drawing.Point(466, 33)
        Me.lblSakusei0.Name = "lblSakusei0"
        Me.lblSakusei0.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei0.TabIndex = 47
        Me.lblSakusei0.Text = "井"
        '
        'chkZoen0
        '
        Me.chkZoen0.AutoSize = True
        Me.chkZoen0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen0.Location = New System.Drawing.Point(450, 51)
        Me.chkZoen0.Name = "chkZoen0"
        Me.chkZoen0.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen0.TabIndex = 46
        Me.chkZoen0.UseVisualStyleBackColor = True
        '
        'lblZoen0
        '
        Me.lblZoen0.AutoSize = True
        Me.lblZoen0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen0.Location = New System.Drawing.Point(446, 33)
        Me.lblZoen0.Name = "lblZoen0"
        Me.lblZoen0.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen0.TabIndex = 45
        Me.lblZoen0.Text = "園"
        '
        'chkDenkiTsushin0
        '
        Me.chkDenkiTsushin0.AutoSize = True
        Me.chkDenkiTsushin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin0.Location = New System.Drawing.Point(430, 51)
        Me.chkDenkiTsushin0.Name = "chkDenkiTsushin0"
        Me.chkDenkiTsushin0.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin0.TabIndex = 44
        Me.chkDenkiTsushin0.UseVisualStyleBackColor = True
        '
        'lblDenkiTsushin0
        '
        Me.lblDenkiTsushin0.AutoSize = True
        Me.lblDenkiTsushin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin0.Location = New System.Drawing.Point(426, 33)
        Me.lblDenkiTsushin0.Name = "lblDenkiTsushin0"
        Me.lblDenkiTsushin0.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin0.TabIndex = 43
        Me.lblDenkiTsushin0.Text = "通"
        '
        'chkNetsuZetsuen0
        '
        Me.chkNetsuZetsuen0.AutoSize = True
        Me.chkNetsuZetsuen0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen0.Location = New System.Drawing.Point(410, 51)
        Me.chkNetsuZetsuen0.Name = "chkNetsuZetsuen0"
        Me.chkNetsuZetsuen0.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen0.TabIndex = 42
        Me.chkNetsuZetsuen0.UseVisualStyleBackColor = True
        '
        'lblNetsuZetsuen0
        '
        Me.lblNetsuZetsuen0.AutoSize = True
        Me.lblNetsuZetsuen0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen0.Location = New System.Drawing.Point(406, 33)
        Me.lblNetsuZetsuen0.Name = "lblNetsuZetsuen0"
        Me.lblNetsuZetsuen0.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen0.TabIndex = 41
        Me.lblNetsuZetsuen0.Text = "絶"
        '
        'chkKikaiKigu0
        '
        Me.chkKikaiKigu0.AutoSize = True
        Me.chkKikaiKigu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu0.Location = New System.Drawing.Point(390, 51)
        Me.chkKikaiKigu0.Name = "chkKikaiKigu0"
        Me.chkKikaiKigu0.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu0.TabIndex = 40
        Me.chkKikaiKigu0.UseVisualStyleBackColor = True
        '
        'lblKikaiKigu0
        '
        Me.lblKikaiKigu0.AutoSize = True
        Me.lblKikaiKigu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu0.Location = New System.Drawing.Point(386, 33)
        Me.lblKikaiKigu0.Name = "lblKikaiKigu0"
        Me.lblKikaiKigu0.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu0.TabIndex = 39
        Me.lblKikaiKigu0.Text = "機"
        '
        'chkNaiso0
        '
        Me.chkNaiso0.AutoSize = True
        Me.chkNaiso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso0.Location = New System.Drawing.Point(370, 51)
        Me.chkNaiso0.Name = "chkNaiso0"
        Me.chkNaiso0.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso0.TabIndex = 38
        Me.chkNaiso0.UseVisualStyleBackColor = True
        '
        'lblNaiso0
        '
        Me.lblNaiso0.AutoSize = True
        Me.lblNaiso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso0.Location = New System.Drawing.Point(367, 33)
        Me.lblNaiso0.Name = "lblNaiso0"
        Me.lblNaiso0.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso0.TabIndex = 37
        Me.lblNaiso0.Text = "内"
        '
        'chkBosui0
        '
        Me.chkBosui0.AutoSize = True
        Me.chkBosui0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui0.Location = New System.Drawing.Point(350, 51)
        Me.chkBosui0.Name = "chkBosui0"
        Me.chkBosui0.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui0.TabIndex = 36
        Me.chkBosui0.UseVisualStyleBackColor = True
        '
        'lblBosui0
        '
        Me.lblBosui0.AutoSize = True
        Me.lblBosui0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui0.Location = New System.Drawing.Point(346, 33)
        Me.lblBosui0.Name = "lblBosui0"
        Me.lblBosui0.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui0.TabIndex = 35
        Me.lblBosui0.Text = "防"
        '
        'chkToso0
        '
        Me.chkToso0.AutoSize = True
        Me.chkToso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso0.Location = New System.Drawing.Point(330, 51)
        Me.chkToso0.Name = "chkToso0"
        Me.chkToso0.Size = New System.Drawing.Size(15, 14)
        Me.chkToso0.TabIndex = 34
        Me.chkToso0.UseVisualStyleBackColor = True
        '
        'lblToso0
        '
        Me.lblToso0.AutoSize = True
        Me.lblToso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso0.Location = New System.Drawing.Point(326, 33)
        Me.lblToso0.Name = "lblToso0"
        Me.lblToso0.Size = New System.Drawing.Size(22, 15)
        Me.lblToso0.TabIndex = 33
        Me.lblToso0.Text = "塗"
        '
        'chkGlass0
        '
        Me.chkGlass0.AutoSize = True
        Me.chkGlass0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass0.Location = New System.Drawing.Point(310, 51)
        Me.chkGlass0.Name = "chkGlass0"
        Me.chkGlass0.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass0.TabIndex = 32
        Me.chkGlass0.UseVisualStyleBackColor = True
        '
        'lblGlass0
        '
        Me.lblGlass0.AutoSize = True
        Me.lblGlass0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass0.Location = New System.Drawing.Point(308, 33)
        Me.lblGlass0.Name = "lblGlass0"
        Me.lblGlass0.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass0.TabIndex = 31
        Me.lblGlass0.Text = "ガ"
        '
        'chkBankin0
        '
        Me.chkBankin0.AutoSize = True
        Me.chkBankin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin0.Location = New System.Drawing.Point(290, 51)
        Me.chkBankin0.Name = "chkBankin0"
        Me.chkBankin0.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin0.TabIndex = 30
        Me.chkBankin0.UseVisualStyleBackColor = True
        '
        'lblBankin0
        '
        Me.lblBankin0.AutoSize = True
        Me.lblBankin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin0.Location = New System.Drawing.Point(286, 33)
        Me.lblBankin0.Name = "lblBankin0"
        Me.lblBankin0.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin0.TabIndex = 29
        Me.lblBankin0.Text = "板"
        '
        'chkShunsetsu0
        '
        Me.chkShunsetsu0.AutoSize = True
        Me.chkShunsetsu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu0.Location = New System.Drawing.Point(269, 51)
        Me.chkShunsetsu0.Name = "chkShunsetsu0"
        Me.chkShunsetsu0.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu0.TabIndex = 28
        Me.chkShunsetsu0.UseVisualStyleBackColor = True
        '
        'lblShunsetsu0
        '
        Me.lblShunsetsu0.AutoSize = True
        Me.lblShunsetsu0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu0.Location = New System.Drawing.Point(265, 35)
        Me.lblShunsetsu0.Name = "lblShunsetsu0"
        Me.lblShunsetsu0.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu0.TabIndex = 27
        Me.lblShunsetsu0.Text = "しゅ"
        '
        'chkHoso0
        '
        Me.chkHoso0.AutoSize = True
        Me.chkHoso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso0.Location = New System.Drawing.Point(248, 51)
        Me.chkHoso0.Name = "chkHoso0"
        Me.chkHoso0.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso0.TabIndex = 26
        Me.chkHoso0.UseVisualStyleBackColor = True
        '
        'lblHoso0
        '
        Me.lblHoso0.AutoSize = True
        Me.lblHoso0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso0.Location = New System.Drawing.Point(245, 33)
        Me.lblHoso0.Name = "lblHoso0"
        Me.lblHoso0.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso0.TabIndex = 25
        Me.lblHoso0.Text = "ほ"
        '
        'chkTekkin0
        '
        Me.chkTekkin0.AutoSize = True
        Me.chkTekkin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin0.Location = New System.Drawing.Point(228, 51)
        Me.chkTekkin0.Name = "chkTekkin0"
        Me.chkTekkin0.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin0.TabIndex = 24
        Me.chkTekkin0.UseVisualStyleBackColor = True
        '
        'lblTekkin0
        '
        Me.lblTekkin0.AutoSize = True
        Me.lblTekkin0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin0.Location = New System.Drawing.Point(224, 33)
        Me.lblTekkin0.Name = "lblTekkin0"
        Me.lblTekkin0.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin0.TabIndex = 23
        Me.lblTekkin0.Text = "筋"
        '
        'chkKoKozobutsu0
        '
        Me.chkKoKozobutsu0.AutoSize = True
        Me.chkKoKozobutsu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu0.Location = New System.Drawing.Point(208, 51)
        Me.chkKoKozobutsu0.Name = "chkKoKozobutsu0"
        Me.chkKoKozobutsu0.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu0.TabIndex = 22
        Me.chkKoKozobutsu0.UseVisualStyleBackColor = True
        '
        'lblKoKozobutsu0
        '
        Me.lblKoKozobutsu0.AutoSize = True
        Me.lblKoKozobutsu0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu0.Location = New System.Drawing.Point(204, 33)
        Me.lblKoKozobutsu0.Name = "lblKoKozobutsu0"
        Me.lblKoKozobutsu0.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu0.TabIndex = 21
        Me.lblKoKozobutsu0.Text = "鋼"
        '
        'chkTile0
        '
        Me.chkTile0.AutoSize = True
        Me.chkTile0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile0.Location = New System.Drawing.Point(188, 51)
        Me.chkTile0.Name = "chkTile0"
        Me.chkTile0.Size = New System.Drawing.Size(15, 14)
        Me.chkTile0.TabIndex = 20
        Me.chkTile0.UseVisualStyleBackColor = True
        '
        'lblTile0
        '
        Me.lblTile0.AutoSize = True
        Me.lblTile0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile0.Location = New System.Drawing.Point(187, 33)
        Me.lblTile0.Name = "lblTile0"
        Me.lblTile0.Size = New System.Drawing.Size(17, 15)
        Me.lblTile0.TabIndex = 19
        Me.lblTile0.Text = "タ"
        '
        'chkKan0
        '
        Me.chkKan0.AutoSize = True
        Me.chkKan0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan0.Location = New System.Drawing.Point(168, 51)
        Me.chkKan0.Name = "chkKan0"
        Me.chkKan0.Size = New System.Drawing.Size(15, 14)
        Me.chkKan0.TabIndex = 18
        Me.chkKan0.UseVisualStyleBackColor = True
        '
        'lblKan0
        '
        Me.lblKan0.AutoSize = True
        Me.lblKan0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan0.Location = New System.Drawing.Point(164, 33)
        Me.lblKan0.Name = "lblKan0"
        Me.lblKan0.Size = New System.Drawing.Size(22, 15)
        Me.lblKan0.TabIndex = 17
        Me.lblKan0.Text = "管"
        '
        'chkDenki0
        '
        Me.chkDenki0.AutoSize = True
        Me.chkDenki0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki0.Location = New System.Drawing.Point(148, 51)
        Me.chkDenki0.Name = "chkDenki0"
        Me.chkDenki0.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki0.TabIndex = 16
        Me.chkDenki0.UseVisualStyleBackColor = True
        '
        'lblDenki0
        '
        Me.lblDenki0.AutoSize = True
        Me.lblDenki0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki0.Location = New System.Drawing.Point(144, 33)
        Me.lblDenki0.Name = "lblDenki0"
        Me.lblDenki0.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki0.TabIndex = 15
        Me.lblDenki0.Text = "電"
        '
        'chkYane0
        '
        Me.chkYane0.AutoSize = True
        Me.chkYane0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane0.Location = New System.Drawing.Point(128, 51)
        Me.chkYane0.Name = "chkYane0"
        Me.chkYane0.Size = New System.Drawing.Size(15, 14)
        Me.chkYane0.TabIndex = 14
        Me.chkYane0.UseVisualStyleBackColor = True
        '
        'lblYane0
        '
        Me.lblYane0.AutoSize = True
        Me.lblYane0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane0.Location = New System.Drawing.Point(124, 33)
        Me.lblYane0.Name = "lblYane0"
        Me.lblYane0.Size = New System.Drawing.Size(22, 15)
        Me.lblYane0.TabIndex = 13
        Me.lblYane0.Text = "屋"
        '
        'chkIshi0
        '
        Me.chkIshi0.AutoSize = True
        Me.chkIshi0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi0.Location = New System.Drawing.Point(108, 51)
        Me.chkIshi0.Name = "chkIshi0"
        Me.chkIshi0.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi0.TabIndex = 12
        Me.chkIshi0.UseVisualStyleBackColor = True
        '
        'lblIshi0
        '
        Me.lblIshi0.AutoSize = True
        Me.lblIshi0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi0.Location = New System.Drawing.Point(104, 33)
        Me.lblIshi0.Name = "lblIshi0"
        Me.lblIshi0.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi0.TabIndex = 11
        Me.lblIshi0.Text = "石"
        '
        'chkTobiDoko0
        '
        Me.chkTobiDoko0.AutoSize = True
        Me.chkTobiDoko0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko0.Location = New System.Drawing.Point(88, 51)
        Me.chkTobiDoko0.Name = "chkTobiDoko0"
        Me.chkTobiDoko0.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko0.TabIndex = 10
        Me.chkTobiDoko0.UseVisualStyleBackColor = True
        '
        'lblTobiDoko0
        '
        Me.lblTobiDoko0.AutoSize = True
        Me.lblTobiDoko0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko0.Location = New System.Drawing.Point(88, 33)
        Me.lblTobiDoko0.Name = "lblTobiDoko0"
        Me.lblTobiDoko0.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko0.TabIndex = 9
        Me.lblTobiDoko0.Text = "と"
        '
        'chkSakan0
        '
        Me.chkSakan0.AutoSize = True
        Me.chkSakan0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan0.Location = New System.Drawing.Point(68, 51)
        Me.chkSakan0.Name = "chkSakan0"
        Me.chkSakan0.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan0.TabIndex = 8
        Me.chkSakan0.UseVisualStyleBackColor = True
        '
        'lblSakan0
        '
        Me.lblSakan0.AutoSize = True
        Me.lblSakan0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan0.Location = New System.Drawing.Point(64, 33)
        Me.lblSakan0.Name = "lblSakan0"
        Me.lblSakan0.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan0.TabIndex = 7
        Me.lblSakan0.Text = "左"
        '
        'chkDaiku0
        '
        Me.chkDaiku0.AutoSize = True
        Me.chkDaiku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku0.Location = New System.Drawing.Point(48, 51)
        Me.chkDaiku0.Name = "chkDaiku0"
        Me.chkDaiku0.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku0.TabIndex = 6
        Me.chkDaiku0.UseVisualStyleBackColor = True
        '
        'lblDaiku0
        '
        Me.lblDaiku0.AutoSize = True
        Me.lblDaiku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku0.Location = New System.Drawing.Point(44, 33)
        Me.lblDaiku0.Name = "lblDaiku0"
        Me.lblDaiku0.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku0.TabIndex = 5
        Me.lblDaiku0.Text = "大"
        '
        'chkKenchiku0
        '
        Me.chkKenchiku0.AutoSize = True
        Me.chkKenchiku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku0.Location = New System.Drawing.Point(28, 51)
        Me.chkKenchiku0.Name = "chkKenchiku0"
        Me.chkKenchiku0.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku0.TabIndex = 4
        Me.chkKenchiku0.UseVisualStyleBackColor = True
        '
        'lblKenchiku0
        '
        Me.lblKenchiku0.AutoSize = True
        Me.lblKenchiku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku0.Location = New System.Drawing.Point(24, 33)
        Me.lblKenchiku0.Name = "lblKenchiku0"
        Me.lblKenchiku0.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku0.TabIndex = 3
        Me.lblKenchiku0.Text = "建"
        '
        'chkDoboku0
        '
        Me.chkDoboku0.AutoSize = True
        Me.chkDoboku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku0.Location = New System.Drawing.Point(8, 51)
        Me.chkDoboku0.Name = "chkDoboku0"
        Me.chkDoboku0.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku0.TabIndex = 2
        Me.chkDoboku0.UseVisualStyleBackColor = True
        '
        'lblDoboku0
        '
        Me.lblDoboku0.AutoSize = True
        Me.lblDoboku0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku0.Location = New System.Drawing.Point(4, 33)
        Me.lblDoboku0.Name = "lblDoboku0"
        Me.lblDoboku0.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku0.TabIndex = 1
        Me.lblDoboku0.Text = "土"
        '
        'lblSenninGyoshu0
        '
        Me.lblSenninGyoshu0.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSenninGyoshu0.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSenninGyoshu0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSenninGyoshu0.Location = New System.Drawing.Point(0, 0)
        Me.lblSenninGyoshu0.Name = "lblSenninGyoshu0"
        Me.lblSenninGyoshu0.Size = New System.Drawing.Size(573, 25)
        Me.lblSenninGyoshu0.TabIndex = 0
        Me.lblSenninGyoshu0.Text = "担当する建設業の種類"
        Me.lblSenninGyoshu0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSenninName0
        '
        Me.cboSenninName0.FormattingEnabled = True
        Me.cboSenninName0.Location = New System.Drawing.Point(169, 236)
        Me.cboSenninName0.Name = "cboSenninName0"
        Me.cboSenninName0.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName0.TabIndex = 12
        '
        'lblSenninName0
        '
        Me.lblSenninName0.AutoSize = True
        Me.lblSenninName0.Location = New System.Drawing.Point(13, 240)
        Me.lblSenninName0.Name = "lblSenninName0"
        Me.lblSenninName0.Size = New System.Drawing.Size(150, 16)
        Me.lblSenninName0.TabIndex = 11
        Me.lblSenninName0.Text = "専任技術者1　　氏名"
        '
        'cboKeikanShiyonin
        '
        Me.cboKeikanShiyonin.FormattingEnabled = True
        Me.cboKeikanShiyonin.Location = New System.Drawing.Point(169, 194)
        Me.cboKeikanShiyonin.Name = "cboKeikanShiyonin"
        Me.cboKeikanShiyonin.Size = New System.Drawing.Size(230, 24)
        Me.cboKeikanShiyonin.TabIndex = 10
        '
        'lblKeikanShiyonin
        '
        Me.lblKeikanShiyonin.AutoSize = True
        Me.lblKeikanShiyonin.Location = New System.Drawing.Point(43, 190)
        Me.lblKeikanShiyonin.Name = "lblKeikanShiyonin"
        Me.lblKeikanShiyonin.Size = New System.Drawing.Size(88, 32)
        Me.lblKeikanShiyonin.TabIndex = 9
        Me.lblKeikanShiyonin.Text = "経営業務の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "管理責任者"
        Me.lblKeikanShiyonin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpGyoshuPrintSetting
        '
        Me.grpGyoshuPrintSetting.Controls.Add(Me.chkWithRound)
        Me.grpGyoshuPrintSetting.Controls.Add(Me.chkPrintRyakugo)
        Me.grpGyoshuPrintSetting.Location = New System.Drawing.Point(452, 182)
        Me.grpGyoshuPrintSetting.Name = "grpGyoshuPrintSetting"
        Me.grpGyoshuPrintSetting.Size = New System.Drawing.Size(250, 55)
        Me.grpGyoshuPrintSetting.TabIndex = 8
        Me.grpGyoshuPrintSetting.TabStop = False
        Me.grpGyoshuPrintSetting.Text = "営業しようとする建設業の印刷設定"
        '
        'chkWithRound
        '
        Me.chkWithRound.AutoSize = True
        Me.chkWithRound.Location = New System.Drawing.Point(114, 25)
        Me.chkWithRound.Name = "chkWithRound"
        Me.chkWithRound.Size = New System.Drawing.Size(112, 20)
        Me.chkWithRound.TabIndex = 1
        Me.chkWithRound.Text = "括弧を付ける"
        Me.chkWithRound.UseVisualStyleBackColor = True
        '
        'chkPrintRyakugo
        '
        Me.chkPrintRyakugo.AutoSize = True
        Me.chkPrintRyakugo.Location = New System.Drawing.Point(10, 25)
        Me.chkPrintRyakugo.Name = "chkPrintRyakugo"
        Me.chkPrintRyakugo.Size = New System.Drawing.Size(98, 20)
        Me.chkPrintRyakugo.TabIndex = 0
        Me.chkPrintRyakugo.Text = "略号にする"
        Me.chkPrintRyakugo.UseVisualStyleBackColor = True
        '
        'pnlEigyoGyoshu
        '
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtSeiso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblSeiso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtShobo)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblShobo)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtSuido)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblSuido)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtTategu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblTategu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtSakusei)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblSakusei)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtZoen)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblZoen)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtDenkiTsushin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblDenkiTsushin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtNetsuZetsuen)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblNetsuZetsuen)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtKikaiKigu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblKikaiKigu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtNaiso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblNaiso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtBosui)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblBosui)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtToso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblToso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtGlass)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblGlass)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtBankin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblBankin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtShunsetsu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblShunsetsu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtHoso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblHoso)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtTekkin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblTekkin)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtKoKozobutsu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblKoKozobutsu)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtTile)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblTile)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtKan)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblKan)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtDenki)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblDenki)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtYane)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblYane)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtIshi)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblIshi)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtTobiDoko)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblTobiDoko)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtSakan)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblSakan)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtDaiku)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblDaiku)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtKenchiku)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblKenchiku)
        Me.pnlEigyoGyoshu.Controls.Add(Me.txtDoboku)
        Me.pnlEigyoGyoshu.Controls.Add(Me.lblDoboku)
        Me.pnlEigyoGyoshu.Location = New System.Drawing.Point(163, 131)
        Me.pnlEigyoGyoshu.Name = "pnlEigyoGyoshu"
        Me.pnlEigyoGyoshu.Size = New System.Drawing.Size(545, 50)
        Me.pnlEigyoGyoshu.TabIndex = 7
        '
        'txtSeiso
        '
        Me.txtSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeiso.Location = New System.Drawing.Point(519, 23)
        Me.txtSeiso.MaxLength = 1
        Me.txtSeiso.Name = "txtSeiso"
        Me.txtSeiso.Size = New System.Drawing.Size(20, 22)
        Me.txtSeiso.TabIndex = 55
        Me.txtSeiso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSeiso
        '
        Me.lblSeiso.AutoSize = True
        Me.lblSeiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso.Location = New System.Drawing.Point(518, 5)
        Me.lblSeiso.Name = "lblSeiso"
        Me.lblSeiso.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso.TabIndex = 54
        Me.lblSeiso.Text = "清"
        '
        'txtShobo
        '
        Me.txtShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShobo.Location = New System.Drawing.Point(500, 23)
        Me.txtShobo.MaxLength = 1
        Me.txtShobo.Name = "txtShobo"
        Me.txtShobo.Size = New System.Drawing.Size(20, 22)
        Me.txtShobo.TabIndex = 53
        Me.txtShobo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblShobo
        '
        Me.lblShobo.AutoSize = True
        Me.lblShobo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo.Location = New System.Drawing.Point(499, 5)
        Me.lblShobo.Name = "lblShobo"
        Me.lblShobo.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo.TabIndex = 52
        Me.lblShobo.Text = "消"
        '
        'txtSuido
        '
        Me.txtSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuido.Location = New System.Drawing.Point(481, 23)
        Me.txtSuido.MaxLength = 1
        Me.txtSuido.Name = "txtSuido"
        Me.txtSuido.Size = New System.Drawing.Size(20, 22)
        Me.txtSuido.TabIndex = 51
        Me.txtSuido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSuido
        '
        Me.lblSuido.AutoSize = True
        Me.lblSuido.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido.Location = New System.Drawing.Point(480, 5)
        Me.lblSuido.Name = "lblSuido"
        Me.lblSuido.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido.TabIndex = 50
        Me.lblSuido.Text = "水"
        '
        'txtTategu
        '
        Me.txtTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTategu.Location = New System.Drawing.Point(462, 23)
        Me.txtTategu.MaxLength = 1
        Me.txtTategu.Name = "txtTategu"
        Me.txtTategu.Size = New System.Drawing.Size(20, 22)
        Me.txtTategu.TabIndex = 49
        Me.txtTategu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTategu
        '
        Me.lblTategu.AutoSize = True
        Me.lblTategu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu.Location = New System.Drawing.Point(461, 5)
        Me.lblTategu.Name = "lblTategu"
        Me.lblTategu.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu.TabIndex = 48
        Me.lblTategu.Text = "具"
        '
        'txtSakusei
        '
        Me.txtSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSakusei.Location = New System.Drawing.Point(443, 23)
        Me.txtSakusei.MaxLength = 1
        Me.txtSakusei.Name = "txtSakusei"
        Me.txtSakusei.Size = New System.Drawing.Size(20, 22)
        Me.txtSakusei.TabIndex = 47
        Me.txtSakusei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSakusei
        '
        Me.lblSakusei.AutoSize = True
        Me.lblSakusei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei.Location = New System.Drawing.Point(442, 5)
        Me.lblSakusei.Name = "lblSakusei"
        Me.lblSakusei.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei.TabIndex = 46
        Me.lblSakusei.Text = "井"
        '
        'txtZoen
        '
        Me.txtZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZoen.Location = New System.Drawing.Point(424, 23)
        Me.txtZoen.MaxLength = 1
        Me.txtZoen.Name = "txtZoen"
        Me.txtZoen.Size = New System.Drawing.Size(20, 22)
        Me.txtZoen.TabIndex = 45
        Me.txtZoen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblZoen
        '
        Me.lblZoen.AutoSize = True
        Me.lblZoen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen.Location = New System.Drawing.Point(423, 5)
        Me.lblZoen.Name = "lblZoen"
        Me.lblZoen.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen.TabIndex = 44
        Me.lblZoen.Text = "園"
        '
        'txtDenkiTsushin
        '
        Me.txtDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenkiTsushin.Location = New System.Drawing.Point(405, 23)
        Me.txtDenkiTsushin.MaxLength = 1
        Me.txtDenkiTsushin.Name = "txtDenkiTsushin"
        Me.txtDenkiTsushin.Size = New System.Drawing.Size(20, 22)
        Me.txtDenkiTsushin.TabIndex = 43
        Me.txtDenkiTsushin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenkiTsushin
        '
        Me.lblDenkiTsushin.AutoSize = True
        Me.lblDenkiTsushin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin.Location = New System.Drawing.Point(404, 5)
        Me.lblDenkiTsushin.Name = "lblDenkiTsushin"
        Me.lblDenkiTsushin.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin.TabIndex = 42
        Me.lblDenkiTsushin.Text = "通"
        '
        'txtNetsuZetsuen
        '
        Me.txtNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNetsuZetsuen.Location = New System.Drawing.Point(386, 23)
        Me.txtNetsuZetsuen.MaxLength = 1
        Me.txtNetsuZetsuen.Name = "txtNetsuZetsuen"
        Me.txtNetsuZetsuen.Size = New System.Drawing.Size(20, 22)
        Me.txtNetsuZetsuen.TabIndex = 41
        Me.txtNetsuZetsuen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNetsuZetsuen
        '
        Me.lblNetsuZetsuen.AutoSize = True
        Me.lblNetsuZetsuen.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen.Location = New System.Drawing.Point(385, 5)
        Me.lblNetsuZetsuen.Name = "lblNetsuZetsuen"
        Me.lblNetsuZetsuen.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen.TabIndex = 40
        Me.lblNetsuZetsuen.Text = "絶"
        '
    End Sub

End Class
