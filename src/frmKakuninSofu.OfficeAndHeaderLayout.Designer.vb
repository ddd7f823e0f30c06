Partial Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKakuninSofu))
        '
        'txtKikaiKigu
        '
        Me.txtKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKikaiKigu.Location = New System.Drawing.Point(367, 23)
        Me.txtKikaiKigu.MaxLength = 1
        Me.txtKikaiKigu.Name = "txtKikaiKigu"
        Me.txtKikaiKigu.Size = New System.Drawing.Size(20, 22)
        Me.txtKikaiKigu.TabIndex = 39
        Me.txtKikaiKigu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKikaiKigu
        '
        Me.lblKikaiKigu.AutoSize = True
        Me.lblKikaiKigu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikaiKigu.Location = New System.Drawing.Point(366, 5)
        Me.lblKikaiKigu.Name = "lblKikaiKigu"
        Me.lblKikaiKigu.Size = New System.Drawing.Size(22, 15)
        Me.lblKikaiKigu.TabIndex = 38
        Me.lblKikaiKigu.Text = "機"
        '
        'txtNaiso
        '
        Me.txtNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNaiso.Location = New System.Drawing.Point(348, 23)
        Me.txtNaiso.MaxLength = 1
        Me.txtNaiso.Name = "txtNaiso"
        Me.txtNaiso.Size = New System.Drawing.Size(20, 22)
        Me.txtNaiso.TabIndex = 37
        Me.txtNaiso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNaiso
        '
        Me.lblNaiso.AutoSize = True
        Me.lblNaiso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNaiso.Location = New System.Drawing.Point(347, 5)
        Me.lblNaiso.Name = "lblNaiso"
        Me.lblNaiso.Size = New System.Drawing.Size(22, 15)
        Me.lblNaiso.TabIndex = 36
        Me.lblNaiso.Text = "内"
        '
        'txtBosui
        '
        Me.txtBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBosui.Location = New System.Drawing.Point(329, 23)
        Me.txtBosui.MaxLength = 1
        Me.txtBosui.Name = "txtBosui"
        Me.txtBosui.Size = New System.Drawing.Size(20, 22)
        Me.txtBosui.TabIndex = 35
        Me.txtBosui.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBosui
        '
        Me.lblBosui.AutoSize = True
        Me.lblBosui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBosui.Location = New System.Drawing.Point(328, 5)
        Me.lblBosui.Name = "lblBosui"
        Me.lblBosui.Size = New System.Drawing.Size(22, 15)
        Me.lblBosui.TabIndex = 34
        Me.lblBosui.Text = "防"
        '
        'txtToso
        '
        Me.txtToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToso.Location = New System.Drawing.Point(310, 23)
        Me.txtToso.MaxLength = 1
        Me.txtToso.Name = "txtToso"
        Me.txtToso.Size = New System.Drawing.Size(20, 22)
        Me.txtToso.TabIndex = 33
        Me.txtToso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblToso
        '
        Me.lblToso.AutoSize = True
        Me.lblToso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToso.Location = New System.Drawing.Point(309, 5)
        Me.lblToso.Name = "lblToso"
        Me.lblToso.Size = New System.Drawing.Size(22, 15)
        Me.lblToso.TabIndex = 32
        Me.lblToso.Text = "塗"
        '
        'txtGlass
        '
        Me.txtGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGlass.Location = New System.Drawing.Point(291, 23)
        Me.txtGlass.MaxLength = 1
        Me.txtGlass.Name = "txtGlass"
        Me.txtGlass.Size = New System.Drawing.Size(20, 22)
        Me.txtGlass.TabIndex = 31
        Me.txtGlass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGlass
        '
        Me.lblGlass.AutoSize = True
        Me.lblGlass.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGlass.Location = New System.Drawing.Point(292, 5)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(19, 15)
        Me.lblGlass.TabIndex = 30
        Me.lblGlass.Text = "ガ"
        '
        'txtBankin
        '
        Me.txtBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBankin.Location = New System.Drawing.Point(272, 23)
        Me.txtBankin.MaxLength = 1
        Me.txtBankin.Name = "txtBankin"
        Me.txtBankin.Size = New System.Drawing.Size(20, 22)
        Me.txtBankin.TabIndex = 29
        Me.txtBankin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBankin
        '
        Me.lblBankin.AutoSize = True
        Me.lblBankin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankin.Location = New System.Drawing.Point(271, 5)
        Me.lblBankin.Name = "lblBankin"
        Me.lblBankin.Size = New System.Drawing.Size(22, 15)
        Me.lblBankin.TabIndex = 28
        Me.lblBankin.Text = "板"
        '
        'txtShunsetsu
        '
        Me.txtShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShunsetsu.Location = New System.Drawing.Point(253, 23)
        Me.txtShunsetsu.MaxLength = 1
        Me.txtShunsetsu.Name = "txtShunsetsu"
        Me.txtShunsetsu.Size = New System.Drawing.Size(20, 22)
        Me.txtShunsetsu.TabIndex = 27
        Me.txtShunsetsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblShunsetsu
        '
        Me.lblShunsetsu.AutoSize = True
        Me.lblShunsetsu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShunsetsu.Location = New System.Drawing.Point(252, 7)
        Me.lblShunsetsu.Name = "lblShunsetsu"
        Me.lblShunsetsu.Size = New System.Drawing.Size(22, 12)
        Me.lblShunsetsu.TabIndex = 26
        Me.lblShunsetsu.Text = "しゅ"
        '
        'txtHoso
        '
        Me.txtHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoso.Location = New System.Drawing.Point(234, 23)
        Me.txtHoso.MaxLength = 1
        Me.txtHoso.Name = "txtHoso"
        Me.txtHoso.Size = New System.Drawing.Size(20, 22)
        Me.txtHoso.TabIndex = 25
        Me.txtHoso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHoso
        '
        Me.lblHoso.AutoSize = True
        Me.lblHoso.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHoso.Location = New System.Drawing.Point(234, 5)
        Me.lblHoso.Name = "lblHoso"
        Me.lblHoso.Size = New System.Drawing.Size(20, 15)
        Me.lblHoso.TabIndex = 24
        Me.lblHoso.Text = "ほ"
        '
        'txtTekkin
        '
        Me.txtTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTekkin.Location = New System.Drawing.Point(215, 23)
        Me.txtTekkin.MaxLength = 1
        Me.txtTekkin.Name = "txtTekkin"
        Me.txtTekkin.Size = New System.Drawing.Size(20, 22)
        Me.txtTekkin.TabIndex = 23
        Me.txtTekkin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTekkin
        '
        Me.lblTekkin.AutoSize = True
        Me.lblTekkin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTekkin.Location = New System.Drawing.Point(214, 5)
        Me.lblTekkin.Name = "lblTekkin"
        Me.lblTekkin.Size = New System.Drawing.Size(22, 15)
        Me.lblTekkin.TabIndex = 22
        Me.lblTekkin.Text = "筋"
        '
        'txtKoKozobutsu
        '
        Me.txtKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKoKozobutsu.Location = New System.Drawing.Point(196, 23)
        Me.txtKoKozobutsu.MaxLength = 1
        Me.txtKoKozobutsu.Name = "txtKoKozobutsu"
        Me.txtKoKozobutsu.Size = New System.Drawing.Size(20, 22)
        Me.txtKoKozobutsu.TabIndex = 21
        Me.txtKoKozobutsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKoKozobutsu
        '
        Me.lblKoKozobutsu.AutoSize = True
        Me.lblKoKozobutsu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoKozobutsu.Location = New System.Drawing.Point(195, 5)
        Me.lblKoKozobutsu.Name = "lblKoKozobutsu"
        Me.lblKoKozobutsu.Size = New System.Drawing.Size(22, 15)
        Me.lblKoKozobutsu.TabIndex = 20
        Me.lblKoKozobutsu.Text = "鋼"
        '
        'txtTile
        '
        Me.txtTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTile.Location = New System.Drawing.Point(177, 23)
        Me.txtTile.MaxLength = 1
        Me.txtTile.Name = "txtTile"
        Me.txtTile.Size = New System.Drawing.Size(20, 22)
        Me.txtTile.TabIndex = 19
        Me.txtTile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTile
        '
        Me.lblTile.AutoSize = True
        Me.lblTile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTile.Location = New System.Drawing.Point(179, 5)
        Me.lblTile.Name = "lblTile"
        Me.lblTile.Size = New System.Drawing.Size(17, 15)
        Me.lblTile.TabIndex = 18
        Me.lblTile.Text = "タ"
        '
        'txtKan
        '
        Me.txtKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKan.Location = New System.Drawing.Point(158, 23)
        Me.txtKan.MaxLength = 1
        Me.txtKan.Name = "txtKan"
        Me.txtKan.Size = New System.Drawing.Size(20, 22)
        Me.txtKan.TabIndex = 17
        Me.txtKan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKan
        '
        Me.lblKan.AutoSize = True
        Me.lblKan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKan.Location = New System.Drawing.Point(157, 5)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(22, 15)
        Me.lblKan.TabIndex = 16
        Me.lblKan.Text = "管"
        '
        'txtDenki
        '
        Me.txtDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenki.Location = New System.Drawing.Point(139, 23)
        Me.txtDenki.MaxLength = 1
        Me.txtDenki.Name = "txtDenki"
        Me.txtDenki.Size = New System.Drawing.Size(20, 22)
        Me.txtDenki.TabIndex = 15
        Me.txtDenki.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenki
        '
        Me.lblDenki.AutoSize = True
        Me.lblDenki.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenki.Location = New System.Drawing.Point(138, 5)
        Me.lblDenki.Name = "lblDenki"
        Me.lblDenki.Size = New System.Drawing.Size(22, 15)
        Me.lblDenki.TabIndex = 14
        Me.lblDenki.Text = "電"
        '
        'txtYane
        '
        Me.txtYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYane.Location = New System.Drawing.Point(120, 23)
        Me.txtYane.MaxLength = 1
        Me.txtYane.Name = "txtYane"
        Me.txtYane.Size = New System.Drawing.Size(20, 22)
        Me.txtYane.TabIndex = 13
        Me.txtYane.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblYane
        '
        Me.lblYane.AutoSize = True
        Me.lblYane.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYane.Location = New System.Drawing.Point(119, 5)
        Me.lblYane.Name = "lblYane"
        Me.lblYane.Size = New System.Drawing.Size(22, 15)
        Me.lblYane.TabIndex = 12
        Me.lblYane.Text = "屋"
        '
        'txtIshi
        '
        Me.txtIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIshi.Location = New System.Drawing.Point(101, 23)
        Me.txtIshi.MaxLength = 1
        Me.txtIshi.Name = "txtIshi"
        Me.txtIshi.Size = New System.Drawing.Size(20, 22)
        Me.txtIshi.TabIndex = 11
        Me.txtIshi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIshi
        '
        Me.lblIshi.AutoSize = True
        Me.lblIshi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIshi.Location = New System.Drawing.Point(100, 5)
        Me.lblIshi.Name = "lblIshi"
        Me.lblIshi.Size = New System.Drawing.Size(22, 15)
        Me.lblIshi.TabIndex = 10
        Me.lblIshi.Text = "石"
        '
        'txtTobiDoko
        '
        Me.txtTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTobiDoko.Location = New System.Drawing.Point(82, 23)
        Me.txtTobiDoko.MaxLength = 1
        Me.txtTobiDoko.Name = "txtTobiDoko"
        Me.txtTobiDoko.Size = New System.Drawing.Size(20, 22)
        Me.txtTobiDoko.TabIndex = 9
        Me.txtTobiDoko.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTobiDoko
        '
        Me.lblTobiDoko.AutoSize = True
        Me.lblTobiDoko.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTobiDoko.Location = New System.Drawing.Point(86, 5)
        Me.lblTobiDoko.Name = "lblTobiDoko"
        Me.lblTobiDoko.Size = New System.Drawing.Size(16, 15)
        Me.lblTobiDoko.TabIndex = 8
        Me.lblTobiDoko.Text = "と"
        '
        'txtSakan
        '
        Me.txtSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSakan.Location = New System.Drawing.Point(63, 23)
        Me.txtSakan.MaxLength = 1
        Me.txtSakan.Name = "txtSakan"
        Me.txtSakan.Size = New System.Drawing.Size(20, 22)
        Me.txtSakan.TabIndex = 7
        Me.txtSakan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSakan
        '
        Me.lblSakan.AutoSize = True
        Me.lblSakan.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSakan.Location = New System.Drawing.Point(62, 5)
        Me.lblSakan.Name = "lblSakan"
        Me.lblSakan.Size = New System.Drawing.Size(22, 15)
        Me.lblSakan.TabIndex = 6
        Me.lblSakan.Text = "左"
        '
        'txtDaiku
        '
        Me.txtDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDaiku.Location = New System.Drawing.Point(44, 23)
        Me.txtDaiku.MaxLength = 1
        Me.txtDaiku.Name = "txtDaiku"
        Me.txtDaiku.Size = New System.Drawing.Size(20, 22)
        Me.txtDaiku.TabIndex = 5
        Me.txtDaiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDaiku
        '
        Me.lblDaiku.AutoSize = True
        Me.lblDaiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaiku.Location = New System.Drawing.Point(43, 5)
        Me.lblDaiku.Name = "lblDaiku"
        Me.lblDaiku.Size = New System.Drawing.Size(22, 15)
        Me.lblDaiku.TabIndex = 4
        Me.lblDaiku.Text = "大"
        '
        'txtKenchiku
        '
        Me.txtKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenchiku.Location = New System.Drawing.Point(25, 23)
        Me.txtKenchiku.MaxLength = 1
        Me.txtKenchiku.Name = "txtKenchiku"
        Me.txtKenchiku.Size = New System.Drawing.Size(20, 22)
        Me.txtKenchiku.TabIndex = 3
        Me.txtKenchiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKenchiku
        '
        Me.lblKenchiku.AutoSize = True
        Me.lblKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenchiku.Location = New System.Drawing.Point(24, 5)
        Me.lblKenchiku.Name = "lblKenchiku"
        Me.lblKenchiku.Size = New System.Drawing.Size(22, 15)
        Me.lblKenchiku.TabIndex = 2
        Me.lblKenchiku.Text = "建"
        '
        'txtDoboku
        '
        Me.txtDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDoboku.Location = New System.Drawing.Point(6, 23)
        Me.txtDoboku.MaxLength = 1
        Me.txtDoboku.Name = "txtDoboku"
        Me.txtDoboku.Size = New System.Drawing.Size(20, 22)
        Me.txtDoboku.TabIndex = 1
        Me.txtDoboku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDoboku
        '
        Me.lblDoboku.AutoSize = True
        Me.lblDoboku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDoboku.Location = New System.Drawing.Point(5, 5)
        Me.lblDoboku.Name = "lblDoboku"
        Me.lblDoboku.Size = New System.Drawing.Size(22, 15)
        Me.lblDoboku.TabIndex = 0
        Me.lblDoboku.Text = "土"
        '
        'lblEigyoGyoshu
        '
        Me.lblEigyoGyoshu.AutoSize = True
        Me.lblEigyoGyoshu.Location = New System.Drawing.Point(10, 140)
        Me.lblEigyoGyoshu.Name = "lblEigyoGyoshu"
        Me.lblEigyoGyoshu.Size = New System.Drawing.Size(158, 32)
        Me.lblEigyoGyoshu.TabIndex = 6
        Me.lblEigyoGyoshu.Text = "営業しようとする建設業" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "〔 1：一般　2：特定 〕"
        Me.lblEigyoGyoshu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtOfficeTel
        '
        Me.txtOfficeTel.Location = New System.Drawing.Point(169, 97)
        Me.txtOfficeTel.MaxLength = 20
        Me.txtOfficeTel.Name = "txtOfficeTel"
        Me.txtOfficeTel.Size = New System.Drawing.Size(140, 23)
        Me.txtOfficeTel.TabIndex = 5
        '
        'lblOfficeTel
        '
        Me.lblOfficeTel.AutoSize = True
        Me.lblOfficeTel.Location = New System.Drawing.Point(29, 100)
        Me.lblOfficeTel.Name = "lblOfficeTel"
        Me.lblOfficeTel.Size = New System.Drawing.Size(120, 16)
        Me.lblOfficeTel.TabIndex = 4
        Me.lblOfficeTel.Text = "営業所電話番号"
        '
        'txtOfficeAddress
        '
        Me.txtOfficeAddress.Location = New System.Drawing.Point(169, 57)
        Me.txtOfficeAddress.Name = "txtOfficeAddress"
        Me.txtOfficeAddress.Size = New System.Drawing.Size(400, 23)
        Me.txtOfficeAddress.TabIndex = 3
        '
        'lblOfficeAddress
        '
        Me.lblOfficeAddress.AutoSize = True
        Me.lblOfficeAddress.Location = New System.Drawing.Point(37, 60)
        Me.lblOfficeAddress.Name = "lblOfficeAddress"
        Me.lblOfficeAddress.Size = New System.Drawing.Size(104, 16)
        Me.lblOfficeAddress.TabIndex = 2
        Me.lblOfficeAddress.Text = "営業所所在地"
        '
        'txtOfficeName
        '
        Me.txtOfficeName.Location = New System.Drawing.Point(169, 17)
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(400, 23)
        Me.txtOfficeName.TabIndex = 1
        '
        'lblOfficeName
        '
        Me.lblOfficeName.AutoSize = True
        Me.lblOfficeName.Location = New System.Drawing.Point(45, 20)
        Me.lblOfficeName.Name = "lblOfficeName"
        Me.lblOfficeName.Size = New System.Drawing.Size(88, 16)
        Me.lblOfficeName.TabIndex = 0
        Me.lblOfficeName.Text = "営業所名称"
        '
        'pnlShuEigyoOnly
        '
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblConstruction)
        Me.pnlShuEigyoOnly.Controls.Add(Me.cboKyokaKubun)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblKyokaKubun)
        Me.pnlShuEigyoOnly.Controls.Add(Me.txtAcceptDate)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblAcceptDate)
        Me.pnlShuEigyoOnly.Controls.Add(Me.cboPrefName)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblPrefName)
        Me.pnlShuEigyoOnly.Controls.Add(Me.txtPmtNo)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblPmtNo)
        Me.pnlShuEigyoOnly.Controls.Add(Me.pnlPermit)
        Me.pnlShuEigyoOnly.Controls.Add(Me.cboMinCode)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblMinCode)
        Me.pnlShuEigyoOnly.Controls.Add(Me.txtSubmitDate)
        Me.pnlShuEigyoOnly.Controls.Add(Me.lblSubmitDate)
        Me.pnlShuEigyoOnly.Controls.Add(Me.btnInputShinseisha)
        Me.pnlShuEigyoOnly.Location = New System.Drawing.Point(5, 80)
        Me.pnlShuEigyoOnly.Name = "pnlShuEigyoOnly"
        Me.pnlShuEigyoOnly.Size = New System.Drawing.Size(720, 180)
        Me.pnlShuEigyoOnly.TabIndex = 3
        '
        'lblConstruction
        '
        Me.lblConstruction.AutoSize = True
        Me.lblConstruction.Location = New System.Drawing.Point(305, 155)
        Me.lblConstruction.Name = "lblConstruction"
        Me.lblConstruction.Size = New System.Drawing.Size(56, 16)
        Me.lblConstruction.TabIndex = 14
        Me.lblConstruction.Text = "建設業"
        '
        'cboKyokaKubun
        '
        Me.cboKyokaKubun.FormattingEnabled = True
        Me.cboKyokaKubun.Location = New System.Drawing.Point(169, 151)
        Me.cboKyokaKubun.Name = "cboKyokaKubun"
        Me.cboKyokaKubun.Size = New System.Drawing.Size(130, 24)
        Me.cboKyokaKubun.TabIndex = 13
        '
        'lblKyokaKubun
        '
        Me.lblKyokaKubun.AutoSize = True
        Me.lblKyokaKubun.Location = New System.Drawing.Point(47, 155)
        Me.lblKyokaKubun.Name = "lblKyokaKubun"
        Me.lblKyokaKubun.Size = New System.Drawing.Size(85, 16)
        Me.lblKyokaKubun.TabIndex = 12
        Me.lblKyokaKubun.Text = "許可の区分"
        '
        'txtAcceptDate
        '
        Me.txtAcceptDate.Location = New System.Drawing.Point(489, 109)
        Me.txtAcceptDate.Name = "txtAcceptDate"
        Me.txtAcceptDate.Size = New System.Drawing.Size(145, 23)
        Me.txtAcceptDate.TabIndex = 11
        Me.txtAcceptDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAcceptDate
        '
        Me.lblAcceptDate.AutoSize = True
        Me.lblAcceptDate.Location = New System.Drawing.Point(363, 112)
        Me.lblAcceptDate.Name = "lblAcceptDate"
        Me.lblAcceptDate.Size = New System.Drawing.Size(120, 16)
        Me.lblAcceptDate.TabIndex = 10
        Me.lblAcceptDate.Text = "都県受付年月日"
        '
        'cboPrefName
        '
        Me.cboPrefName.FormattingEnabled = True
        Me.cboPrefName.Location = New System.Drawing.Point(169, 109)
        Me.cboPrefName.Name = "cboPrefName"
        Me.cboPrefName.Size = New System.Drawing.Size(110, 24)
        Me.cboPrefName.TabIndex = 9
        '
        'lblPrefName
        '
        Me.lblPrefName.AutoSize = True
        Me.lblPrefName.Location = New System.Drawing.Point(32, 105)
        Me.lblPrefName.Name = "lblPrefName"
        Me.lblPrefName.Size = New System.Drawing.Size(114, 32)
        Me.lblPrefName.TabIndex = 8
        Me.lblPrefName.Text = "主たる営業所の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "所在する都県名"
        '
        'txtPmtNo
        '
        Me.txtPmtNo.Location = New System.Drawing.Point(508, 63)
        Me.txtPmtNo.MaxLength = 6
        Me.txtPmtNo.Name = "txtPmtNo"
        Me.txtPmtNo.Size = New System.Drawing.Size(60, 23)
        Me.txtPmtNo.TabIndex = 7
        Me.txtPmtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPmtNo
        '
        Me.lblPmtNo.AutoSize = True
        Me.lblPmtNo.Location = New System.Drawing.Point(486, 66)
        Me.lblPmtNo.Name = "lblPmtNo"
        Me.lblPmtNo.Size = New System.Drawing.Size(105, 16)
        Me.lblPmtNo.TabIndex = 6
        Me.lblPmtNo.Text = "第　　　  　　号"
        '
        'pnlPermit
        '
        Me.pnlPermit.Controls.Add(Me.txtPmtYear)
        Me.pnlPermit.Controls.Add(Me.lblHyphen)
        Me.pnlPermit.Controls.Add(Me.chkPmt1)
        Me.pnlPermit.Controls.Add(Me.chkPmt0)
        Me.pnlPermit.Controls.Add(Me.lblRounds)
        Me.pnlPermit.Location = New System.Drawing.Point(341, 50)
        Me.pnlPermit.Name = "pnlPermit"
        Me.pnlPermit.Size = New System.Drawing.Size(140, 50)
        Me.pnlPermit.TabIndex = 5
        '
        'txtPmtYear
        '
        Me.txtPmtYear.Location = New System.Drawing.Point(88, 13)
        Me.txtPmtYear.MaxLength = 2
        Me.txtPmtYear.Name = "txtPmtYear"
        Me.txtPmtYear.Size = New System.Drawing.Size(29, 23)
        Me.txtPmtYear.TabIndex = 4
        Me.txtPmtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHyphen
        '
        Me.lblHyphen.AutoSize = True
        Me.lblHyphen.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyphen.Location = New System.Drawing.Point(59, 14)
        Me.lblHyphen.Name = "lblHyphen"
        Me.lblHyphen.Size = New System.Drawing.Size(31, 21)
        Me.lblHyphen.TabIndex = 3
        Me.lblHyphen.Text = "－"
        '
        'chkPmt1
        '
        Me.chkPmt1.AutoSize = True
        Me.chkPmt1.Location = New System.Drawing.Point(25, 25)
        Me.chkPmt1.Name = "chkPmt1"
        Me.chkPmt1.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt1.TabIndex = 2
        Me.chkPmt1.Text = "特"
        Me.chkPmt1.UseVisualStyleBackColor = True
        '
        'chkPmt0
        '
        Me.chkPmt0.AutoSize = True
        Me.chkPmt0.Location = New System.Drawing.Point(25, 7)
        Me.chkPmt0.Name = "chkPmt0"
        Me.chkPmt0.Size = New System.Drawing.Size(43, 20)
        Me.chkPmt0.TabIndex = 1
        Me.chkPmt0.Text = "般"
        Me.chkPmt0.UseVisualStyleBackColor = True
        '
        'lblRounds
        '
        Me.lblRounds.AutoSize = True
        Me.lblRounds.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRounds.Location = New System.Drawing.Point(0, 6)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(145, 37)
        Me.lblRounds.TabIndex = 0
        Me.lblRounds.Text = "(　　　　)"
        '
        'cboMinCode
        '
        Me.cboMinCode.FormattingEnabled = True
        Me.cboMinCode.Location = New System.Drawing.Point(169, 63)
        Me.cboMinCode.Name = "cboMinCode"
        Me.cboMinCode.Size = New System.Drawing.Size(170, 24)
        Me.cboMinCode.TabIndex = 4
        '
        'lblMinCode
        '
        Me.lblMinCode.AutoSize = True
        Me.lblMinCode.Location = New System.Drawing.Point(15, 60)
        Me.lblMinCode.Name = "lblMinCode"
        Me.lblMinCode.Size = New System.Drawing.Size(148, 32)
        Me.lblMinCode.TabIndex = 3
        Me.lblMinCode.Text = "既に許可を受けている" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "場合はその許可番号"
        Me.lblMinCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSubmitDate
        '
        Me.txtSubmitDate.Location = New System.Drawing.Point(558, 21)
        Me.txtSubmitDate.Name = "txtSubmitDate"
        Me.txtSubmitDate.Size = New System.Drawing.Size(145, 23)
        Me.txtSubmitDate.TabIndex = 2
        Me.txtSubmitDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubmitDate
        '
        Me.lblSubmitDate.AutoSize = True
        Me.lblSubmitDate.Location = New System.Drawing.Point(496, 24)
        Me.lblSubmitDate.Name = "lblSubmitDate"
        Me.lblSubmitDate.Size = New System.Drawing.Size(56, 16)
        Me.lblSubmitDate.TabIndex = 1
        Me.lblSubmitDate.Text = "申請日"
        '
        'btnInputShinseisha
        '
        Me.btnInputShinseisha.Location = New System.Drawing.Point(15, 15)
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
        Me.lblTitle.Location = New System.Drawing.Point(145, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(444, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "建設業許可申請書に係る確認資料の送付について"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(150, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(444, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'pnlShadow
        '
        Me.pnlShadow.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShadow.Location = New System.Drawing.Point(770, 3)
        Me.pnlShadow.Name = "pnlShadow"
        Me.pnlShadow.Size = New System.Drawing.Size(30, 100)
        Me.pnlShadow.TabIndex = 1
        '
        'frmKakuninSofu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1042, 976)
        Me.Controls.Add(Me.splContBase)
        Me.Controls.Add(Me.tlbKakuninSofu)
        Me.Controls.Add(Me.mnuKakuninSofu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuKakuninSofu
        Me.Name = "frmKakuninSofu"
        Me.Text = "建設業許可申請書に係る確認資料の送付について"
        Me.mnuKakuninSofu.ResumeLayout(False)
        Me.mnuKakuninSofu.PerformLayout()
        Me.tlbKakuninSofu.ResumeLayout(False)
        Me.tlbKakuninSofu.PerformLayout()
        Me.splContBase.Panel1.ResumeLayout(False)
        Me.splContBase.Panel1.PerformLayout()
        Me.splContBase.Panel2.ResumeLayout(False)
        Me.splContBase.ResumeLayout(False)
        Me.pnlCaution.ResumeLayout(False)
        Me.pnlCaution.PerformLayout()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        Me.pnlCommon.ResumeLayout(False)
        Me.pnlCommon.PerformLayout()
        Me.pnlSenninGyoshu2.ResumeLayout(False)
        Me.pnlSenninGyoshu2.PerformLayout()
        Me.pnlSenninGyoshu1.ResumeLayout(False)
        Me.pnlSenninGyoshu1.PerformLayout()
        Me.pnlSenninGyoshu0.ResumeLayout(False)
        Me.pnlSenninGyoshu0.PerformLayout()
        Me.grpGyoshuPrintSetting.ResumeLayout(False)
        Me.grpGyoshuPrintSetting.PerformLayout()
        Me.pnlEigyoGyoshu.ResumeLayout(False)
        Me.pnlEigyoGyoshu.PerformLayout()
        Me.pnlShuEigyoOnly.ResumeLayout(False)
        Me.pnlShuEigyoOnly.PerformLayout()
        Me.pnlPermit.ResumeLayout(False)
        Me.pnlPermit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
