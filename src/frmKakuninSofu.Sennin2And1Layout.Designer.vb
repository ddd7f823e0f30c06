Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'lblNaiso2
        '
        Me.lblNaiso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso2.Location = New System.Drawing.Point(367, 33)
        Me.lblNaiso2.Name = "lblNaiso2"
        Me.lblNaiso2.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso2.TabIndex = 37
        Me.lblNaiso2.Text = "内"
        '
        'chkBosui2
        '
        Me.chkBosui2.AutoSize = True
        Me.chkBosui2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui2.Location = New System.Drawing.Point(350, 51)
        Me.chkBosui2.Name = "chkBosui2"
        Me.chkBosui2.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui2.TabIndex = 36
        Me.chkBosui2.UseVisualStyleBackColor = True
        '
        'lblBosui2
        '
        Me.lblBosui2.AutoSize = True
        Me.lblBosui2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui2.Location = New System.Drawing.Point(346, 33)
        Me.lblBosui2.Name = "lblBosui2"
        Me.lblBosui2.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui2.TabIndex = 35
        Me.lblBosui2.Text = "防"
        '
        'chkToso2
        '
        Me.chkToso2.AutoSize = True
        Me.chkToso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso2.Location = New System.Drawing.Point(330, 51)
        Me.chkToso2.Name = "chkToso2"
        Me.chkToso2.Size = New System.Drawing.Size(15, 14)
        Me.chkToso2.TabIndex = 34
        Me.chkToso2.UseVisualStyleBackColor = True
        '
        'lblToso2
        '
        Me.lblToso2.AutoSize = True
        Me.lblToso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso2.Location = New System.Drawing.Point(326, 33)
        Me.lblToso2.Name = "lblToso2"
        Me.lblToso2.Size = New System.Drawing.Size(22, 15)
        Me.lblToso2.TabIndex = 33
        Me.lblToso2.Text = "塗"
        '
        'chkGlass2
        '
        Me.chkGlass2.AutoSize = True
        Me.chkGlass2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass2.Location = New System.Drawing.Point(310, 51)
        Me.chkGlass2.Name = "chkGlass2"
        Me.chkGlass2.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass2.TabIndex = 32
        Me.chkGlass2.UseVisualStyleBackColor = True
        '
        'lblGlass2
        '
        Me.lblGlass2.AutoSize = True
        Me.lblGlass2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass2.Location = New System.Drawing.Point(308, 33)
        Me.lblGlass2.Name = "lblGlass2"
        Me.lblGlass2.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass2.TabIndex = 31
        Me.lblGlass2.Text = "ガ"
        '
        'chkBankin2
        '
        Me.chkBankin2.AutoSize = True
        Me.chkBankin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin2.Location = New System.Drawing.Point(290, 51)
        Me.chkBankin2.Name = "chkBankin2"
        Me.chkBankin2.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin2.TabIndex = 30
        Me.chkBankin2.UseVisualStyleBackColor = True
        '
        'lblBankin2
        '
        Me.lblBankin2.AutoSize = True
        Me.lblBankin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin2.Location = New System.Drawing.Point(286, 33)
        Me.lblBankin2.Name = "lblBankin2"
        Me.lblBankin2.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin2.TabIndex = 29
        Me.lblBankin2.Text = "板"
        '
        'chkShunsetsu2
        '
        Me.chkShunsetsu2.AutoSize = True
        Me.chkShunsetsu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu2.Location = New System.Drawing.Point(269, 51)
        Me.chkShunsetsu2.Name = "chkShunsetsu2"
        Me.chkShunsetsu2.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu2.TabIndex = 28
        Me.chkShunsetsu2.UseVisualStyleBackColor = True
        '
        'lblShunsetsu2
        '
        Me.lblShunsetsu2.AutoSize = True
        Me.lblShunsetsu2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu2.Location = New System.Drawing.Point(265, 35)
        Me.lblShunsetsu2.Name = "lblShunsetsu2"
        Me.lblShunsetsu2.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu2.TabIndex = 27
        Me.lblShunsetsu2.Text = "しゅ"
        '
        'chkHoso2
        '
        Me.chkHoso2.AutoSize = True
        Me.chkHoso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso2.Location = New System.Drawing.Point(248, 51)
        Me.chkHoso2.Name = "chkHoso2"
        Me.chkHoso2.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso2.TabIndex = 26
        Me.chkHoso2.UseVisualStyleBackColor = True
        '
        'lblHoso2
        '
        Me.lblHoso2.AutoSize = True
        Me.lblHoso2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso2.Location = New System.Drawing.Point(245, 33)
        Me.lblHoso2.Name = "lblHoso2"
        Me.lblHoso2.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso2.TabIndex = 25
        Me.lblHoso2.Text = "ほ"
        '
        'chkTekkin2
        '
        Me.chkTekkin2.AutoSize = True
        Me.chkTekkin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin2.Location = New System.Drawing.Point(228, 51)
        Me.chkTekkin2.Name = "chkTekkin2"
        Me.chkTekkin2.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin2.TabIndex = 24
        Me.chkTekkin2.UseVisualStyleBackColor = True
        '
        'lblTekkin2
        '
        Me.lblTekkin2.AutoSize = True
        Me.lblTekkin2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin2.Location = New System.Drawing.Point(224, 33)
        Me.lblTekkin2.Name = "lblTekkin2"
        Me.lblTekkin2.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin2.TabIndex = 23
        Me.lblTekkin2.Text = "筋"
        '
        'chkKoKozobutsu2
        '
        Me.chkKoKozobutsu2.AutoSize = True
        Me.chkKoKozobutsu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu2.Location = New System.Drawing.Point(208, 51)
        Me.chkKoKozobutsu2.Name = "chkKoKozobutsu2"
        Me.chkKoKozobutsu2.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu2.TabIndex = 22
        Me.chkKoKozobutsu2.UseVisualStyleBackColor = True
        '
        'lblKoKozobutsu2
        '
        Me.lblKoKozobutsu2.AutoSize = True
        Me.lblKoKozobutsu2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu2.Location = New System.Drawing.Point(204, 33)
        Me.lblKoKozobutsu2.Name = "lblKoKozobutsu2"
        Me.lblKoKozobutsu2.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu2.TabIndex = 21
        Me.lblKoKozobutsu2.Text = "鋼"
        '
        'chkTile2
        '
        Me.chkTile2.AutoSize = True
        Me.chkTile2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile2.Location = New System.Drawing.Point(188, 51)
        Me.chkTile2.Name = "chkTile2"
        Me.chkTile2.Size = New System.Drawing.Size(15, 14)
        Me.chkTile2.TabIndex = 20
        Me.chkTile2.UseVisualStyleBackColor = True
        '
        'lblTile2
        '
        Me.lblTile2.AutoSize = True
        Me.lblTile2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile2.Location = New System.Drawing.Point(187, 33)
        Me.lblTile2.Name = "lblTile2"
        Me.lblTile2.Size = New System.Drawing.Size(17, 15)
        Me.lblTile2.TabIndex = 19
        Me.lblTile2.Text = "タ"
        '
        'chkKan2
        '
        Me.chkKan2.AutoSize = True
        Me.chkKan2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan2.Location = New System.Drawing.Point(168, 51)
        Me.chkKan2.Name = "chkKan2"
        Me.chkKan2.Size = New System.Drawing.Size(15, 14)
        Me.chkKan2.TabIndex = 18
        Me.chkKan2.UseVisualStyleBackColor = True
        '
        'lblKan2
        '
        Me.lblKan2.AutoSize = True
        Me.lblKan2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan2.Location = New System.Drawing.Point(164, 33)
        Me.lblKan2.Name = "lblKan2"
        Me.lblKan2.Size = New System.Drawing.Size(22, 15)
        Me.lblKan2.TabIndex = 17
        Me.lblKan2.Text = "管"
        '
        'chkDenki2
        '
        Me.chkDenki2.AutoSize = True
        Me.chkDenki2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki2.Location = New System.Drawing.Point(148, 51)
        Me.chkDenki2.Name = "chkDenki2"
        Me.chkDenki2.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki2.TabIndex = 16
        Me.chkDenki2.UseVisualStyleBackColor = True
        '
        'lblDenki2
        '
        Me.lblDenki2.AutoSize = True
        Me.lblDenki2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki2.Location = New System.Drawing.Point(144, 33)
        Me.lblDenki2.Name = "lblDenki2"
        Me.lblDenki2.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki2.TabIndex = 15
        Me.lblDenki2.Text = "電"
        '
        'chkYane2
        '
        Me.chkYane2.AutoSize = True
        Me.chkYane2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane2.Location = New System.Drawing.Point(128, 51)
        Me.chkYane2.Name = "chkYane2"
        Me.chkYane2.Size = New System.Drawing.Size(15, 14)
        Me.chkYane2.TabIndex = 14
        Me.chkYane2.UseVisualStyleBackColor = True
        '
        'lblYane2
        '
        Me.lblYane2.AutoSize = True
        Me.lblYane2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane2.Location = New System.Drawing.Point(124, 33)
        Me.lblYane2.Name = "lblYane2"
        Me.lblYane2.Size = New System.Drawing.Size(22, 15)
        Me.lblYane2.TabIndex = 13
        Me.lblYane2.Text = "屋"
        '
        'chkIshi2
        '
        Me.chkIshi2.AutoSize = True
        Me.chkIshi2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi2.Location = New System.Drawing.Point(108, 51)
        Me.chkIshi2.Name = "chkIshi2"
        Me.chkIshi2.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi2.TabIndex = 12
        Me.chkIshi2.UseVisualStyleBackColor = True
        '
        'lblIshi2
        '
        Me.lblIshi2.AutoSize = True
        Me.lblIshi2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi2.Location = New System.Drawing.Point(104, 33)
        Me.lblIshi2.Name = "lblIshi2"
        Me.lblIshi2.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi2.TabIndex = 11
        Me.lblIshi2.Text = "石"
        '
        'chkTobiDoko2
        '
        Me.chkTobiDoko2.AutoSize = True
        Me.chkTobiDoko2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko2.Location = New System.Drawing.Point(88, 51)
        Me.chkTobiDoko2.Name = "chkTobiDoko2"
        Me.chkTobiDoko2.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko2.TabIndex = 10
        Me.chkTobiDoko2.UseVisualStyleBackColor = True
        '
        'lblTobiDoko2
        '
        Me.lblTobiDoko2.AutoSize = True
        Me.lblTobiDoko2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko2.Location = New System.Drawing.Point(88, 33)
        Me.lblTobiDoko2.Name = "lblTobiDoko2"
        Me.lblTobiDoko2.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko2.TabIndex = 9
        Me.lblTobiDoko2.Text = "と"
        '
        'chkSakan2
        '
        Me.chkSakan2.AutoSize = True
        Me.chkSakan2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan2.Location = New System.Drawing.Point(68, 51)
        Me.chkSakan2.Name = "chkSakan2"
        Me.chkSakan2.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan2.TabIndex = 8
        Me.chkSakan2.UseVisualStyleBackColor = True
        '
        'lblSakan2
        '
        Me.lblSakan2.AutoSize = True
        Me.lblSakan2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan2.Location = New System.Drawing.Point(64, 33)
        Me.lblSakan2.Name = "lblSakan2"
        Me.lblSakan2.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan2.TabIndex = 7
        Me.lblSakan2.Text = "左"
        '
        'chkDaiku2
        '
        Me.chkDaiku2.AutoSize = True
        Me.chkDaiku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku2.Location = New System.Drawing.Point(48, 51)
        Me.chkDaiku2.Name = "chkDaiku2"
        Me.chkDaiku2.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku2.TabIndex = 6
        Me.chkDaiku2.UseVisualStyleBackColor = True
        '
        'lblDaiku2
        '
        Me.lblDaiku2.AutoSize = True
        Me.lblDaiku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku2.Location = New System.Drawing.Point(44, 33)
        Me.lblDaiku2.Name = "lblDaiku2"
        Me.lblDaiku2.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku2.TabIndex = 5
        Me.lblDaiku2.Text = "大"
        '
        'chkKenchiku2
        '
        Me.chkKenchiku2.AutoSize = True
        Me.chkKenchiku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku2.Location = New System.Drawing.Point(28, 51)
        Me.chkKenchiku2.Name = "chkKenchiku2"
        Me.chkKenchiku2.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku2.TabIndex = 4
        Me.chkKenchiku2.UseVisualStyleBackColor = True
        '
        'lblKenchiku2
        '
        Me.lblKenchiku2.AutoSize = True
        Me.lblKenchiku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku2.Location = New System.Drawing.Point(24, 33)
        Me.lblKenchiku2.Name = "lblKenchiku2"
        Me.lblKenchiku2.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku2.TabIndex = 3
        Me.lblKenchiku2.Text = "建"
        '
        'chkDoboku2
        '
        Me.chkDoboku2.AutoSize = True
        Me.chkDoboku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoboku2.Location = New System.Drawing.Point(8, 51)
        Me.chkDoboku2.Name = "chkDoboku2"
        Me.chkDoboku2.Size = New System.Drawing.Size(15, 14)
        Me.chkDoboku2.TabIndex = 2
        Me.chkDoboku2.UseVisualStyleBackColor = True
        '
        'lblDoboku2
        '
        Me.lblDoboku2.AutoSize = True
        Me.lblDoboku2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku2.Location = New System.Drawing.Point(4, 33)
        Me.lblDoboku2.Name = "lblDoboku2"
        Me.lblDoboku2.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku2.TabIndex = 1
        Me.lblDoboku2.Text = "土"
        '
        'lblSenninGyoshu2
        '
        Me.lblSenninGyoshu2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblSenninGyoshu2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSenninGyoshu2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSenninGyoshu2.Location = New System.Drawing.Point(0, 0)
        Me.lblSenninGyoshu2.Name = "lblSenninGyoshu2"
        Me.lblSenninGyoshu2.Size = New System.Drawing.Size(573, 25)
        Me.lblSenninGyoshu2.TabIndex = 0
        Me.lblSenninGyoshu2.Text = "担当する建設業の種類"
        Me.lblSenninGyoshu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSenninName2
        '
        Me.cboSenninName2.FormattingEnabled = True
        Me.cboSenninName2.Location = New System.Drawing.Point(169, 476)
        Me.cboSenninName2.Name = "cboSenninName2"
        Me.cboSenninName2.Size = New System.Drawing.Size(230, 24)
        Me.cboSenninName2.TabIndex = 18
        '
        'lblSenninName2
        '
        Me.lblSenninName2.AutoSize = True
        Me.lblSenninName2.Location = New System.Drawing.Point(13, 480)
        Me.lblSenninName2.Name = "lblSenninName2"
        Me.lblSenninName2.Size = New System.Drawing.Size(150, 16)
        Me.lblSenninName2.TabIndex = 17
        Me.lblSenninName2.Text = "専任技術者3　　氏名"
        '
        'pnlSenninGyoshu1
        '
        Me.pnlSenninGyoshu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkSeiso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblSeiso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkShobo1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblShobo1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkSuido1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblSuido1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkTategu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblTategu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkSakusei1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblSakusei1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkZoen1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblZoen1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkDenkiTsushin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblDenkiTsushin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkNetsuZetsuen1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblNetsuZetsuen1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkKikaiKigu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblKikaiKigu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkNaiso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblNaiso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkBosui1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblBosui1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkToso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblToso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkGlass1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblGlass1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkBankin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblBankin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkShunsetsu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblShunsetsu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkHoso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblHoso1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkTekkin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblTekkin1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkKoKozobutsu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblKoKozobutsu1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkTile1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblTile1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkKan1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblKan1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkDenki1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblDenki1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkYane1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblYane1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkIshi1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblIshi1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkTobiDoko1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblTobiDoko1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkSakan1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblSakan1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkDaiku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblDaiku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkKenchiku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblKenchiku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.chkDoboku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblDoboku1)
        Me.pnlSenninGyoshu1.Controls.Add(Me.lblSenninGyoshu1)
        Me.pnlSenninGyoshu1.Location = New System.Drawing.Point(127, 386)
        Me.pnlSenninGyoshu1.Name = "pnlSenninGyoshu1"
        Me.pnlSenninGyoshu1.Size = New System.Drawing.Size(575, 75)
        Me.pnlSenninGyoshu1.TabIndex = 16
        '
        'chkSeiso1
        '
        Me.chkSeiso1.AutoSize = True
        Me.chkSeiso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSeiso1.Location = New System.Drawing.Point(551, 51)
        Me.chkSeiso1.Name = "chkSeiso1"
        Me.chkSeiso1.Size = New System.Drawing.Size(15, 14)
        Me.chkSeiso1.TabIndex = 56
        Me.chkSeiso1.UseVisualStyleBackColor = True
        '
        'lblSeiso1
        '
        Me.lblSeiso1.AutoSize = True
        Me.lblSeiso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiso1.Location = New System.Drawing.Point(547, 33)
        Me.lblSeiso1.Name = "lblSeiso1"
        Me.lblSeiso1.Size = New System.Drawing.Size(22, 15)
        Me.lblSeiso1.TabIndex = 55
        Me.lblSeiso1.Text = "清"
        '
        'chkShobo1
        '
        Me.chkShobo1.AutoSize = True
        Me.chkShobo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShobo1.Location = New System.Drawing.Point(530, 51)
        Me.chkShobo1.Name = "chkShobo1"
        Me.chkShobo1.Size = New System.Drawing.Size(15, 14)
        Me.chkShobo1.TabIndex = 54
        Me.chkShobo1.UseVisualStyleBackColor = True
        '
        'lblShobo1
        '
        Me.lblShobo1.AutoSize = True
        Me.lblShobo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShobo1.Location = New System.Drawing.Point(526, 33)
        Me.lblShobo1.Name = "lblShobo1"
        Me.lblShobo1.Size = New System.Drawing.Size(22, 15)
        Me.lblShobo1.TabIndex = 53
        Me.lblShobo1.Text = "消"
        '
        'chkSuido1
        '
        Me.chkSuido1.AutoSize = True
        Me.chkSuido1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSuido1.Location = New System.Drawing.Point(510, 51)
        Me.chkSuido1.Name = "chkSuido1"
        Me.chkSuido1.Size = New System.Drawing.Size(15, 14)
        Me.chkSuido1.TabIndex = 52
        Me.chkSuido1.UseVisualStyleBackColor = True
        '
        'lblSuido1
        '
        Me.lblSuido1.AutoSize = True
        Me.lblSuido1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSuido1.Location = New System.Drawing.Point(506, 33)
        Me.lblSuido1.Name = "lblSuido1"
        Me.lblSuido1.Size = New System.Drawing.Size(22, 15)
        Me.lblSuido1.TabIndex = 51
        Me.lblSuido1.Text = "水"
        '
        'chkTategu1
        '
        Me.chkTategu1.AutoSize = True
        Me.chkTategu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTategu1.Location = New System.Drawing.Point(490, 51)
        Me.chkTategu1.Name = "chkTategu1"
        Me.chkTategu1.Size = New System.Drawing.Size(15, 14)
        Me.chkTategu1.TabIndex = 50
        Me.chkTategu1.UseVisualStyleBackColor = True
        '
        'lblTategu1
        '
        Me.lblTategu1.AutoSize = True
        Me.lblTategu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTategu1.Location = New System.Drawing.Point(486, 33)
        Me.lblTategu1.Name = "lblTategu1"
        Me.lblTategu1.Size = New System.Drawing.Size(22, 15)
        Me.lblTategu1.TabIndex = 49
        Me.lblTategu1.Text = "具"
        '
        'chkSakusei1
        '
        Me.chkSakusei1.AutoSize = True
        Me.chkSakusei1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakusei1.Location = New System.Drawing.Point(470, 51)
        Me.chkSakusei1.Name = "chkSakusei1"
        Me.chkSakusei1.Size = New System.Drawing.Size(15, 14)
        Me.chkSakusei1.TabIndex = 48
        Me.chkSakusei1.UseVisualStyleBackColor = True
        '
        'lblSakusei1
        '
        Me.lblSakusei1.AutoSize = True
        Me.lblSakusei1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakusei1.Location = New System.Drawing.Point(466, 33)
        Me.lblSakusei1.Name = "lblSakusei1"
        Me.lblSakusei1.Size = New System.Drawing.Size(22, 15)
        Me.lblSakusei1.TabIndex = 47
        Me.lblSakusei1.Text = "井"
        '
        'chkZoen1
        '
        Me.chkZoen1.AutoSize = True
        Me.chkZoen1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoen1.Location = New System.Drawing.Point(450, 51)
        Me.chkZoen1.Name = "chkZoen1"
        Me.chkZoen1.Size = New System.Drawing.Size(15, 14)
        Me.chkZoen1.TabIndex = 46
        Me.chkZoen1.UseVisualStyleBackColor = True
        '
        'lblZoen1
        '
        Me.lblZoen1.AutoSize = True
        Me.lblZoen1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoen1.Location = New System.Drawing.Point(446, 33)
        Me.lblZoen1.Name = "lblZoen1"
        Me.lblZoen1.Size = New System.Drawing.Size(22, 15)
        Me.lblZoen1.TabIndex = 45
        Me.lblZoen1.Text = "園"
        '
        'chkDenkiTsushin1
        '
        Me.chkDenkiTsushin1.AutoSize = True
        Me.chkDenkiTsushin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenkiTsushin1.Location = New System.Drawing.Point(430, 51)
        Me.chkDenkiTsushin1.Name = "chkDenkiTsushin1"
        Me.chkDenkiTsushin1.Size = New System.Drawing.Size(15, 14)
        Me.chkDenkiTsushin1.TabIndex = 44
        Me.chkDenkiTsushin1.UseVisualStyleBackColor = True
        '
        'lblDenkiTsushin1
        '
        Me.lblDenkiTsushin1.AutoSize = True
        Me.lblDenkiTsushin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenkiTsushin1.Location = New System.Drawing.Point(426, 33)
        Me.lblDenkiTsushin1.Name = "lblDenkiTsushin1"
        Me.lblDenkiTsushin1.Size = New System.Drawing.Size(22, 15)
        Me.lblDenkiTsushin1.TabIndex = 43
        Me.lblDenkiTsushin1.Text = "通"
        '
        'chkNetsuZetsuen1
        '
        Me.chkNetsuZetsuen1.AutoSize = True
        Me.chkNetsuZetsuen1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNetsuZetsuen1.Location = New System.Drawing.Point(410, 51)
        Me.chkNetsuZetsuen1.Name = "chkNetsuZetsuen1"
        Me.chkNetsuZetsuen1.Size = New System.Drawing.Size(15, 14)
        Me.chkNetsuZetsuen1.TabIndex = 42
        Me.chkNetsuZetsuen1.UseVisualStyleBackColor = True
        '
        'lblNetsuZetsuen1
        '
        Me.lblNetsuZetsuen1.AutoSize = True
        Me.lblNetsuZetsuen1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNetsuZetsuen1.Location = New System.Drawing.Point(406, 33)
        Me.lblNetsuZetsuen1.Name = "lblNetsuZetsuen1"
        Me.lblNetsuZetsuen1.Size = New System.Drawing.Size(22, 15)
        Me.lblNetsuZetsuen1.TabIndex = 41
        Me.lblNetsuZetsuen1.Text = "絶"
        '
        'chkKikaiKigu1
        '
        Me.chkKikaiKigu1.AutoSize = True
        Me.chkKikaiKigu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKikaiKigu1.Location = New System.Drawing.Point(390, 51)
        Me.chkKikaiKigu1.Name = "chkKikaiKigu1"
        Me.chkKikaiKigu1.Size = New System.Drawing.Size(15, 14)
        Me.chkKikaiKigu1.TabIndex = 40
        Me.chkKikaiKigu1.UseVisualStyleBackColor = True
        '
        'lblKikaiKigu1
        '
        Me.lblKikaiKigu1.AutoSize = True
        Me.lblKikaiKigu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu1.Location = New System.Drawing.Point(386, 33)
        Me.lblKikaiKigu1.Name = "lblKikaiKigu1"
        Me.lblKikaiKigu1.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu1.TabIndex = 39
        Me.lblKikaiKigu1.Text = "機"
        '
        'chkNaiso1
        '
        Me.chkNaiso1.AutoSize = True
        Me.chkNaiso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNaiso1.Location = New System.Drawing.Point(370, 51)
        Me.chkNaiso1.Name = "chkNaiso1"
        Me.chkNaiso1.Size = New System.Drawing.Size(15, 14)
        Me.chkNaiso1.TabIndex = 38
        Me.chkNaiso1.UseVisualStyleBackColor = True
        '
        'lblNaiso1
        '
        Me.lblNaiso1.AutoSize = True
        Me.lblNaiso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso1.Location = New System.Drawing.Point(367, 33)
        Me.lblNaiso1.Name = "lblNaiso1"
        Me.lblNaiso1.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso1.TabIndex = 37
        Me.lblNaiso1.Text = "内"
        '
        'chkBosui1
        '
        Me.chkBosui1.AutoSize = True
        Me.chkBosui1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBosui1.Location = New System.Drawing.Point(350, 51)
        Me.chkBosui1.Name = "chkBosui1"
        Me.chkBosui1.Size = New System.Drawing.Size(15, 14)
        Me.chkBosui1.TabIndex = 36
        Me.chkBosui1.UseVisualStyleBackColor = True
        '
        'lblBosui1
        '
        Me.lblBosui1.AutoSize = True
        Me.lblBosui1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui1.Location = New System.Drawing.Point(346, 33)
        Me.lblBosui1.Name = "lblBosui1"
        Me.lblBosui1.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui1.TabIndex = 35
        Me.lblBosui1.Text = "防"
        '
        'chkToso1
        '
        Me.chkToso1.AutoSize = True
        Me.chkToso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkToso1.Location = New System.Drawing.Point(330, 51)
        Me.chkToso1.Name = "chkToso1"
        Me.chkToso1.Size = New System.Drawing.Size(15, 14)
        Me.chkToso1.TabIndex = 34
        Me.chkToso1.UseVisualStyleBackColor = True
        '
        'lblToso1
        '
        Me.lblToso1.AutoSize = True
        Me.lblToso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso1.Location = New System.Drawing.Point(326, 33)
        Me.lblToso1.Name = "lblToso1"
        Me.lblToso1.Size = New System.Drawing.Size(22, 15)
        Me.lblToso1.TabIndex = 33
        Me.lblToso1.Text = "塗"
        '
        'chkGlass1
        '
        Me.chkGlass1.AutoSize = True
        Me.chkGlass1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGlass1.Location = New System.Drawing.Point(310, 51)
        Me.chkGlass1.Name = "chkGlass1"
        Me.chkGlass1.Size = New System.Drawing.Size(15, 14)
        Me.chkGlass1.TabIndex = 32
        Me.chkGlass1.UseVisualStyleBackColor = True
        '
        'lblGlass1
        '
        Me.lblGlass1.AutoSize = True
        Me.lblGlass1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass1.Location = New System.Drawing.Point(308, 33)
        Me.lblGlass1.Name = "lblGlass1"
        Me.lblGlass1.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass1.TabIndex = 31
        Me.lblGlass1.Text = "ガ"
        '
        'chkBankin1
        '
        Me.chkBankin1.AutoSize = True
        Me.chkBankin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBankin1.Location = New System.Drawing.Point(290, 51)
        Me.chkBankin1.Name = "chkBankin1"
        Me.chkBankin1.Size = New System.Drawing.Size(15, 14)
        Me.chkBankin1.TabIndex = 30
        Me.chkBankin1.UseVisualStyleBackColor = True
        '
        'lblBankin1
        '
        Me.lblBankin1.AutoSize = True
        Me.lblBankin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin1.Location = New System.Drawing.Point(286, 33)
        Me.lblBankin1.Name = "lblBankin1"
        Me.lblBankin1.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin1.TabIndex = 29
        Me.lblBankin1.Text = "板"
        '
        'chkShunsetsu1
        '
        Me.chkShunsetsu1.AutoSize = True
        Me.chkShunsetsu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShunsetsu1.Location = New System.Drawing.Point(269, 51)
        Me.chkShunsetsu1.Name = "chkShunsetsu1"
        Me.chkShunsetsu1.Size = New System.Drawing.Size(15, 14)
        Me.chkShunsetsu1.TabIndex = 28
        Me.chkShunsetsu1.UseVisualStyleBackColor = True
        '
        'lblShunsetsu1
        '
        Me.lblShunsetsu1.AutoSize = True
        Me.lblShunsetsu1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu1.Location = New System.Drawing.Point(265, 35)
        Me.lblShunsetsu1.Name = "lblShunsetsu1"
        Me.lblShunsetsu1.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu1.TabIndex = 27
        Me.lblShunsetsu1.Text = "しゅ"
        '
        'chkHoso1
        '
        Me.chkHoso1.AutoSize = True
        Me.chkHoso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHoso1.Location = New System.Drawing.Point(248, 51)
        Me.chkHoso1.Name = "chkHoso1"
        Me.chkHoso1.Size = New System.Drawing.Size(15, 14)
        Me.chkHoso1.TabIndex = 26
        Me.chkHoso1.UseVisualStyleBackColor = True
        '
        'lblHoso1
        '
        Me.lblHoso1.AutoSize = True
        Me.lblHoso1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso1.Location = New System.Drawing.Point(245, 33)
        Me.lblHoso1.Name = "lblHoso1"
        Me.lblHoso1.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso1.TabIndex = 25
        Me.lblHoso1.Text = "ほ"
        '
        'chkTekkin1
        '
        Me.chkTekkin1.AutoSize = True
        Me.chkTekkin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTekkin1.Location = New System.Drawing.Point(228, 51)
        Me.chkTekkin1.Name = "chkTekkin1"
        Me.chkTekkin1.Size = New System.Drawing.Size(15, 14)
        Me.chkTekkin1.TabIndex = 24
        Me.chkTekkin1.UseVisualStyleBackColor = True
        '
        'lblTekkin1
        '
        Me.lblTekkin1.AutoSize = True
        Me.lblTekkin1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin1.Location = New System.Drawing.Point(224, 33)
        Me.lblTekkin1.Name = "lblTekkin1"
        Me.lblTekkin1.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin1.TabIndex = 23
        Me.lblTekkin1.Text = "筋"
        '
        'chkKoKozobutsu1
        '
        Me.chkKoKozobutsu1.AutoSize = True
        Me.chkKoKozobutsu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKoKozobutsu1.Location = New System.Drawing.Point(208, 51)
        Me.chkKoKozobutsu1.Name = "chkKoKozobutsu1"
        Me.chkKoKozobutsu1.Size = New System.Drawing.Size(15, 14)
        Me.chkKoKozobutsu1.TabIndex = 22
        Me.chkKoKozobutsu1.UseVisualStyleBackColor = True
        '
        'lblKoKozobutsu1
        '
        Me.lblKoKozobutsu1.AutoSize = True
        Me.lblKoKozobutsu1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu1.Location = New System.Drawing.Point(204, 33)
        Me.lblKoKozobutsu1.Name = "lblKoKozobutsu1"
        Me.lblKoKozobutsu1.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu1.TabIndex = 21
        Me.lblKoKozobutsu1.Text = "鋼"
        '
        'chkTile1
        '
        Me.chkTile1.AutoSize = True
        Me.chkTile1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTile1.Location = New System.Drawing.Point(188, 51)
        Me.chkTile1.Name = "chkTile1"
        Me.chkTile1.Size = New System.Drawing.Size(15, 14)
        Me.chkTile1.TabIndex = 20
        Me.chkTile1.UseVisualStyleBackColor = True
        '
        'lblTile1
        '
        Me.lblTile1.AutoSize = True
        Me.lblTile1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile1.Location = New System.Drawing.Point(187, 33)
        Me.lblTile1.Name = "lblTile1"
        Me.lblTile1.Size = New System.Drawing.Size(17, 15)
        Me.lblTile1.TabIndex = 19
        Me.lblTile1.Text = "タ"
        '
        'chkKan1
        '
        Me.chkKan1.AutoSize = True
        Me.chkKan1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKan1.Location = New System.Drawing.Point(168, 51)
        Me.chkKan1.Name = "chkKan1"
        Me.chkKan1.Size = New System.Drawing.Size(15, 14)
        Me.chkKan1.TabIndex = 18
        Me.chkKan1.UseVisualStyleBackColor = True
        '
        'lblKan1
        '
        Me.lblKan1.AutoSize = True
        Me.lblKan1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan1.Location = New System.Drawing.Point(164, 33)
        Me.lblKan1.Name = "lblKan1"
        Me.lblKan1.Size = New System.Drawing.Size(22, 15)
        Me.lblKan1.TabIndex = 17
        Me.lblKan1.Text = "管"
        '
        'chkDenki1
        '
        Me.chkDenki1.AutoSize = True
        Me.chkDenki1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDenki1.Location = New System.Drawing.Point(148, 51)
        Me.chkDenki1.Name = "chkDenki1"
        Me.chkDenki1.Size = New System.Drawing.Size(15, 14)
        Me.chkDenki1.TabIndex = 16
        Me.chkDenki1.UseVisualStyleBackColor = True
        '
        'lblDenki1
        '
        Me.lblDenki1.AutoSize = True
        Me.lblDenki1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki1.Location = New System.Drawing.Point(144, 33)
        Me.lblDenki1.Name = "lblDenki1"
        Me.lblDenki1.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki1.TabIndex = 15
        Me.lblDenki1.Text = "電"
        '
        'chkYane1
        '
        Me.chkYane1.AutoSize = True
        Me.chkYane1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYane1.Location = New System.Drawing.Point(128, 51)
        Me.chkYane1.Name = "chkYane1"
        Me.chkYane1.Size = New System.Drawing.Size(15, 14)
        Me.chkYane1.TabIndex = 14
        Me.chkYane1.UseVisualStyleBackColor = True
        '
        'lblYane1
        '
        Me.lblYane1.AutoSize = True
        Me.lblYane1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane1.Location = New System.Drawing.Point(124, 33)
        Me.lblYane1.Name = "lblYane1"
        Me.lblYane1.Size = New System.Drawing.Size(22, 15)
        Me.lblYane1.TabIndex = 13
        Me.lblYane1.Text = "屋"
        '
        'chkIshi1
        '
        Me.chkIshi1.AutoSize = True
        Me.chkIshi1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkIshi1.Location = New System.Drawing.Point(108, 51)
        Me.chkIshi1.Name = "chkIshi1"
        Me.chkIshi1.Size = New System.Drawing.Size(15, 14)
        Me.chkIshi1.TabIndex = 12
        Me.chkIshi1.UseVisualStyleBackColor = True
        '
        'lblIshi1
        '
        Me.lblIshi1.AutoSize = True
        Me.lblIshi1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi1.Location = New System.Drawing.Point(104, 33)
        Me.lblIshi1.Name = "lblIshi1"
        Me.lblIshi1.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi1.TabIndex = 11
        Me.lblIshi1.Text = "石"
        '
        'chkTobiDoko1
        '
        Me.chkTobiDoko1.AutoSize = True
        Me.chkTobiDoko1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTobiDoko1.Location = New System.Drawing.Point(88, 51)
        Me.chkTobiDoko1.Name = "chkTobiDoko1"
        Me.chkTobiDoko1.Size = New System.Drawing.Size(15, 14)
        Me.chkTobiDoko1.TabIndex = 10
        Me.chkTobiDoko1.UseVisualStyleBackColor = True
        '
        'lblTobiDoko1
        '
        Me.lblTobiDoko1.AutoSize = True
        Me.lblTobiDoko1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko1.Location = New System.Drawing.Point(88, 33)
        Me.lblTobiDoko1.Name = "lblTobiDoko1"
        Me.lblTobiDoko1.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko1.TabIndex = 9
        Me.lblTobiDoko1.Text = "と"
        '
        'chkSakan1
        '
        Me.chkSakan1.AutoSize = True
        Me.chkSakan1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSakan1.Location = New System.Drawing.Point(68, 51)
        Me.chkSakan1.Name = "chkSakan1"
        Me.chkSakan1.Size = New System.Drawing.Size(15, 14)
        Me.chkSakan1.TabIndex = 8
        Me.chkSakan1.UseVisualStyleBackColor = True
        '
        'lblSakan1
        '
        Me.lblSakan1.AutoSize = True
        Me.lblSakan1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan1.Location = New System.Drawing.Point(64, 33)
        Me.lblSakan1.Name = "lblSakan1"
        Me.lblSakan1.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan1.TabIndex = 7
        Me.lblSakan1.Text = "左"
        '
        'chkDaiku1
        '
        Me.chkDaiku1.AutoSize = True
        Me.chkDaiku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDaiku1.Location = New System.Drawing.Point(48, 51)
        Me.chkDaiku1.Name = "chkDaiku1"
        Me.chkDaiku1.Size = New System.Drawing.Size(15, 14)
        Me.chkDaiku1.TabIndex = 6
        Me.chkDaiku1.UseVisualStyleBackColor = True
        '
        'lblDaiku1
        '
        Me.lblDaiku1.AutoSize = True
        Me.lblDaiku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku1.Location = New System.Drawing.Point(44, 33)
        Me.lblDaiku1.Name = "lblDaiku1"
        Me.lblDaiku1.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku1.TabIndex = 5
        Me.lblDaiku1.Text = "大"
        '
        'chkKenchiku1
        '
        Me.chkKenchiku1.AutoSize = True
        Me.chkKenchiku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenchiku1.Location = New System.Drawing.Point(28, 51)
        Me.chkKenchiku1.Name = "chkKenchiku1"
        Me.chkKenchiku1.Size = New System.Drawing.Size(15, 14)
        Me.chkKenchiku1.TabIndex = 4
        Me.chkKenchiku1.UseVisualStyleBackColor = True
        '
        'lblKenchiku1
        '
        Me.lblKenchiku1.AutoSize = True
        Me.lblKenchiku1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku1.Location = New System.Drawing.Point(24, 33)
        Me.lblKenchiku1.Name = "lblKenchiku1"
    End Sub

End Class
