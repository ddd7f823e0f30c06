<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDate
	Inherits System.Windows.Forms.Form

	'Form は dispose をオーバーライドしてコンポーネントーリストをクリーンアップします。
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
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lstNengo = New System.Windows.Forms.ListBox()
		Me.lblNengo = New System.Windows.Forms.Label()
		Me.btnUp1 = New System.Windows.Forms.Button()
		Me.txtDate1 = New System.Windows.Forms.TextBox()
		Me.btnDown1 = New System.Windows.Forms.Button()
		Me.btnUp2 = New System.Windows.Forms.Button()
		Me.txtDate2 = New System.Windows.Forms.TextBox()
		Me.btnDown2 = New System.Windows.Forms.Button()
		Me.lblYear = New System.Windows.Forms.Label()
		Me.btnUp3 = New System.Windows.Forms.Button()
		Me.txtDate3 = New System.Windows.Forms.TextBox()
		Me.btnDown3 = New System.Windows.Forms.Button()
		Me.btnUp4 = New System.Windows.Forms.Button()
		Me.txtDate4 = New System.Windows.Forms.TextBox()
		Me.btnDown4 = New System.Windows.Forms.Button()
		Me.lblMonth = New System.Windows.Forms.Label()
		Me.btnUp5 = New System.Windows.Forms.Button()
		Me.txtDate5 = New System.Windows.Forms.TextBox()
		Me.btnDown5 = New System.Windows.Forms.Button()
		Me.btnUp6 = New System.Windows.Forms.Button()
		Me.txtDate6 = New System.Windows.Forms.TextBox()
		Me.btnDown6 = New System.Windows.Forms.Button()
		Me.lblDay = New System.Windows.Forms.Label()
		Me.lblSeireki = New System.Windows.Forms.Label()
		Me.lblWareki = New System.Windows.Forms.Label()
		Me.chkYearMonthStyle = New System.Windows.Forms.CheckBox()
		Me.lblLine = New System.Windows.Forms.Label()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnToday = New System.Windows.Forms.Button()
		Me.btnDelete = New System.Windows.Forms.Button()
		Me.tmr = New System.Windows.Forms.Timer(Me.components)
		Me.chkYearStyle = New System.Windows.Forms.CheckBox()
		Me.SuspendLayout()
		'
		'lstNengo
		'
		Me.lstNengo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstNengo.FormattingEnabled = True
		Me.lstNengo.ItemHeight = 19
		Me.lstNengo.Location = New System.Drawing.Point(10, 10)
		Me.lstNengo.Name = "lstNengo"
		Me.lstNengo.Size = New System.Drawing.Size(80, 99)
		Me.lstNengo.TabIndex = 0
		'
		'lblNengo
		'
		Me.lblNengo.AutoSize = True
		Me.lblNengo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblNengo.Location = New System.Drawing.Point(16, 40)
		Me.lblNengo.Name = "lblNengo"
		Me.lblNengo.Size = New System.Drawing.Size(79, 19)
		Me.lblNengo.TabIndex = 1
		Me.lblNengo.Text = "平成（H）"
		'
		'btnUp1
		'
		Me.btnUp1.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp1.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp1.Location = New System.Drawing.Point(105, 20)
		Me.btnUp1.Name = "btnUp1"
		Me.btnUp1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp1.Size = New System.Drawing.Size(25, 25)
		Me.btnUp1.TabIndex = 2
		Me.btnUp1.TabStop = False
		Me.btnUp1.Text = "▲"
		Me.btnUp1.UseVisualStyleBackColor = False
		'
		'txtDate1
		'
		Me.txtDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate1.Location = New System.Drawing.Point(105, 47)
		Me.txtDate1.MaxLength = 1
		Me.txtDate1.Name = "txtDate1"
		Me.txtDate1.ShortcutsEnabled = False
		Me.txtDate1.Size = New System.Drawing.Size(25, 26)
		Me.txtDate1.TabIndex = 3
		Me.txtDate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown1
		'
		Me.btnDown1.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown1.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown1.Location = New System.Drawing.Point(105, 75)
		Me.btnDown1.Name = "btnDown1"
		Me.btnDown1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown1.Size = New System.Drawing.Size(25, 25)
		Me.btnDown1.TabIndex = 4
		Me.btnDown1.TabStop = False
		Me.btnDown1.Text = "▼"
		Me.btnDown1.UseVisualStyleBackColor = False
		'
		'btnUp2
		'
		Me.btnUp2.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp2.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp2.Location = New System.Drawing.Point(132, 20)
		Me.btnUp2.Name = "btnUp2"
		Me.btnUp2.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp2.Size = New System.Drawing.Size(25, 25)
		Me.btnUp2.TabIndex = 5
		Me.btnUp2.TabStop = False
		Me.btnUp2.Text = "▲"
		Me.btnUp2.UseVisualStyleBackColor = False
		'
		'txtDate2
		'
		Me.txtDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate2.Location = New System.Drawing.Point(132, 47)
		Me.txtDate2.MaxLength = 1
		Me.txtDate2.Name = "txtDate2"
		Me.txtDate2.ShortcutsEnabled = False
		Me.txtDate2.Size = New System.Drawing.Size(25, 26)
		Me.txtDate2.TabIndex = 6
		Me.txtDate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown2
		'
		Me.btnDown2.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown2.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown2.Location = New System.Drawing.Point(132, 75)
		Me.btnDown2.Name = "btnDown2"
		Me.btnDown2.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown2.Size = New System.Drawing.Size(25, 25)
		Me.btnDown2.TabIndex = 7
		Me.btnDown2.TabStop = False
		Me.btnDown2.Text = "▼"
		Me.btnDown2.UseVisualStyleBackColor = False
		'
		'lblYear
		'
		Me.lblYear.AutoSize = True
		Me.lblYear.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblYear.Location = New System.Drawing.Point(156, 50)
		Me.lblYear.Name = "lblYear"
		Me.lblYear.Size = New System.Drawing.Size(28, 19)
		Me.lblYear.TabIndex = 8
		Me.lblYear.Text = "年"
		'
		'btnUp3
		'
		Me.btnUp3.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp3.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp3.Location = New System.Drawing.Point(193, 20)
		Me.btnUp3.Name = "btnUp3"
		Me.btnUp3.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp3.Size = New System.Drawing.Size(25, 25)
		Me.btnUp3.TabIndex = 9
		Me.btnUp3.TabStop = False
		Me.btnUp3.Text = "▲"
		Me.btnUp3.UseVisualStyleBackColor = False
		'
		'txtDate3
		'
		Me.txtDate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate3.Location = New System.Drawing.Point(193, 47)
		Me.txtDate3.MaxLength = 1
		Me.txtDate3.Name = "txtDate3"
		Me.txtDate3.ShortcutsEnabled = False
		Me.txtDate3.Size = New System.Drawing.Size(25, 26)
		Me.txtDate3.TabIndex = 10
		Me.txtDate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown3
		'
		Me.btnDown3.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown3.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown3.Location = New System.Drawing.Point(193, 75)
		Me.btnDown3.Name = "btnDown3"
		Me.btnDown3.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown3.Size = New System.Drawing.Size(25, 25)
		Me.btnDown3.TabIndex = 11
		Me.btnDown3.TabStop = False
		Me.btnDown3.Text = "▼"
		Me.btnDown3.UseVisualStyleBackColor = False
		'
		'btnUp4
		'
		Me.btnUp4.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp4.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp4.Location = New System.Drawing.Point(220, 20)
		Me.btnUp4.Name = "btnUp4"
		Me.btnUp4.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp4.Size = New System.Drawing.Size(25, 25)
		Me.btnUp4.TabIndex = 12
		Me.btnUp4.TabStop = False
		Me.btnUp4.Text = "▲"
		Me.btnUp4.UseVisualStyleBackColor = False
		'
		'txtDate4
		'
		Me.txtDate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate4.Location = New System.Drawing.Point(220, 47)
		Me.txtDate4.MaxLength = 1
		Me.txtDate4.Name = "txtDate4"
		Me.txtDate4.ShortcutsEnabled = False
		Me.txtDate4.Size = New System.Drawing.Size(25, 26)
		Me.txtDate4.TabIndex = 13
		Me.txtDate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown4
		'
		Me.btnDown4.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown4.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown4.Location = New System.Drawing.Point(220, 75)
		Me.btnDown4.Name = "btnDown4"
		Me.btnDown4.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown4.Size = New System.Drawing.Size(25, 25)
		Me.btnDown4.TabIndex = 14
		Me.btnDown4.TabStop = False
		Me.btnDown4.Text = "▼"
		Me.btnDown4.UseVisualStyleBackColor = False
		'
		'lblMonth
		'
		Me.lblMonth.AutoSize = True
		Me.lblMonth.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblMonth.Location = New System.Drawing.Point(243, 50)
		Me.lblMonth.Name = "lblMonth"
		Me.lblMonth.Size = New System.Drawing.Size(28, 19)
		Me.lblMonth.TabIndex = 15
		Me.lblMonth.Text = "月"
		'
		'btnUp5
		'
		Me.btnUp5.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp5.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp5.Location = New System.Drawing.Point(279, 20)
		Me.btnUp5.Name = "btnUp5"
		Me.btnUp5.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp5.Size = New System.Drawing.Size(25, 25)
		Me.btnUp5.TabIndex = 16
		Me.btnUp5.TabStop = False
		Me.btnUp5.Text = "▲"
		Me.btnUp5.UseVisualStyleBackColor = False
		'
		'txtDate5
		'
		Me.txtDate5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate5.Location = New System.Drawing.Point(279, 47)
		Me.txtDate5.MaxLength = 1
		Me.txtDate5.Name = "txtDate5"
		Me.txtDate5.ShortcutsEnabled = False
		Me.txtDate5.Size = New System.Drawing.Size(25, 26)
		Me.txtDate5.TabIndex = 17
		Me.txtDate5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown5
		'
		Me.btnDown5.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown5.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown5.Location = New System.Drawing.Point(279, 75)
		Me.btnDown5.Name = "btnDown5"
		Me.btnDown5.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown5.Size = New System.Drawing.Size(25, 25)
		Me.btnDown5.TabIndex = 18
		Me.btnDown5.TabStop = False
		Me.btnDown5.Text = "▼"
		Me.btnDown5.UseVisualStyleBackColor = False
		'
		'btnUp6
		'
		Me.btnUp6.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUp6.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnUp6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnUp6.Location = New System.Drawing.Point(306, 20)
		Me.btnUp6.Name = "btnUp6"
		Me.btnUp6.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnUp6.Size = New System.Drawing.Size(25, 25)
		Me.btnUp6.TabIndex = 19
		Me.btnUp6.TabStop = False
		Me.btnUp6.Text = "▲"
		Me.btnUp6.UseVisualStyleBackColor = False
		'
		'txtDate6
		'
		Me.txtDate6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDate6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDate6.Location = New System.Drawing.Point(306, 47)
		Me.txtDate6.MaxLength = 1
		Me.txtDate6.Name = "txtDate6"
		Me.txtDate6.ShortcutsEnabled = False
		Me.txtDate6.Size = New System.Drawing.Size(25, 26)
		Me.txtDate6.TabIndex = 20
		Me.txtDate6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnDown6
		'
		Me.btnDown6.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnDown6.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
		Me.btnDown6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDown6.Location = New System.Drawing.Point(306, 75)
		Me.btnDown6.Name = "btnDown6"
		Me.btnDown6.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDown6.Size = New System.Drawing.Size(25, 25)
		Me.btnDown6.TabIndex = 21
		Me.btnDown6.TabStop = False
		Me.btnDown6.Text = "▼"
		Me.btnDown6.UseVisualStyleBackColor = False
		'
		'lblDay
		'
		Me.lblDay.AutoSize = True
		Me.lblDay.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblDay.Location = New System.Drawing.Point(328, 50)
		Me.lblDay.Name = "lblDay"
		Me.lblDay.Size = New System.Drawing.Size(28, 19)
		Me.lblDay.TabIndex = 22
		Me.lblDay.Text = "日"
		'
		'lblSeireki
		'
		Me.lblSeireki.AutoSize = True
		Me.lblSeireki.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblSeireki.Location = New System.Drawing.Point(9, 120)
		Me.lblSeireki.Name = "lblSeireki"
		Me.lblSeireki.Size = New System.Drawing.Size(128, 16)
		Me.lblSeireki.TabIndex = 23
		Me.lblSeireki.Text = "西暦：0000/00/00"
		'
		'lblWareki
		'
		Me.lblWareki.AutoSize = True
		Me.lblWareki.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblWareki.Location = New System.Drawing.Point(145, 120)
		Me.lblWareki.Name = "lblWareki"
		Me.lblWareki.Size = New System.Drawing.Size(176, 16)
		Me.lblWareki.TabIndex = 24
		Me.lblWareki.Text = "和暦：平成00年00月00日"
		Me.lblWareki.Visible = False
		'
		'chkYearMonthStyle
		'
		Me.chkYearMonthStyle.AutoSize = True
		Me.chkYearMonthStyle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.chkYearMonthStyle.Location = New System.Drawing.Point(13, 145)
		Me.chkYearMonthStyle.Name = "chkYearMonthStyle"
		Me.chkYearMonthStyle.Size = New System.Drawing.Size(184, 20)
		Me.chkYearMonthStyle.TabIndex = 25
		Me.chkYearMonthStyle.Text = "年月形式で入力する(&M)"
		Me.chkYearMonthStyle.UseVisualStyleBackColor = True
		'
		'lblLine
		'
		Me.lblLine.AutoSize = True
		Me.lblLine.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblLine.ForeColor = System.Drawing.SystemColors.ControlDark
		Me.lblLine.Location = New System.Drawing.Point(-3, 166)
		Me.lblLine.Name = "lblLine"
		Me.lblLine.Size = New System.Drawing.Size(376, 16)
		Me.lblLine.TabIndex = 26
		Me.lblLine.Text = "―――――――――――――――――――――――"
		'
		'btnOK
		'
		Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnOK.Location = New System.Drawing.Point(205, 185)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(65, 25)
		Me.btnOK.TabIndex = 27
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnCancel.Location = New System.Drawing.Point(273, 185)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 25)
		Me.btnCancel.TabIndex = 28
		Me.btnCancel.Text = "キャンセル"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnToday
		'
		Me.btnToday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnToday.Location = New System.Drawing.Point(9, 185)
		Me.btnToday.Name = "btnToday"
		Me.btnToday.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnToday.Size = New System.Drawing.Size(115, 25)
		Me.btnToday.TabIndex = 29
		Me.btnToday.Text = "今日の日付（&T）"
		Me.btnToday.UseVisualStyleBackColor = True
		'
		'btnDelete
		'
		Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDelete.Location = New System.Drawing.Point(127, 185)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.btnDelete.Size = New System.Drawing.Size(75, 25)
		Me.btnDelete.TabIndex = 30
		Me.btnDelete.Text = "削除（D）"
		Me.btnDelete.UseVisualStyleBackColor = True
		'
		'tmr
		'
		Me.tmr.Interval = 200
		'
		'chkYearStyle
		'
		Me.chkYearStyle.AutoSize = True
		Me.chkYearStyle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.chkYearStyle.Location = New System.Drawing.Point(205, 145)
		Me.chkYearStyle.Name = "chkYearStyle"
		Me.chkYearStyle.Size = New System.Drawing.Size(147, 20)
		Me.chkYearStyle.TabIndex = 31
		Me.chkYearStyle.Text = "年のみ入力する(&Y)"
		Me.chkYearStyle.UseVisualStyleBackColor = True
		'
		'frmInputDate
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(359, 217)
		Me.Controls.Add(Me.chkYearStyle)
		Me.Controls.Add(Me.lblNengo)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btnToday)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.lblLine)
		Me.Controls.Add(Me.chkYearMonthStyle)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnDown6)
		Me.Controls.Add(Me.txtDate6)
		Me.Controls.Add(Me.btnUp6)
		Me.Controls.Add(Me.btnDown5)
		Me.Controls.Add(Me.txtDate5)
		Me.Controls.Add(Me.btnUp5)
		Me.Controls.Add(Me.btnDown4)
		Me.Controls.Add(Me.txtDate4)
		Me.Controls.Add(Me.btnUp4)
		Me.Controls.Add(Me.btnDown3)
		Me.Controls.Add(Me.txtDate3)
		Me.Controls.Add(Me.btnUp3)
		Me.Controls.Add(Me.btnDown2)
		Me.Controls.Add(Me.txtDate2)
		Me.Controls.Add(Me.btnUp2)
		Me.Controls.Add(Me.btnDown1)
		Me.Controls.Add(Me.txtDate1)
		Me.Controls.Add(Me.btnUp1)
		Me.Controls.Add(Me.lstNengo)
		Me.Controls.Add(Me.lblYear)
		Me.Controls.Add(Me.lblMonth)
		Me.Controls.Add(Me.lblDay)
		Me.Controls.Add(Me.lblSeireki)
		Me.Controls.Add(Me.lblWareki)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "frmInputDate"
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "日付の入力"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lstNengo As System.Windows.Forms.ListBox
	Friend WithEvents lblNengo As System.Windows.Forms.Label
	Friend WithEvents btnUp1 As System.Windows.Forms.Button
	Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown1 As System.Windows.Forms.Button
	Friend WithEvents btnUp2 As System.Windows.Forms.Button
	Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown2 As System.Windows.Forms.Button
	Friend WithEvents lblYear As System.Windows.Forms.Label
	Friend WithEvents btnUp3 As System.Windows.Forms.Button
	Friend WithEvents txtDate3 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown3 As System.Windows.Forms.Button
	Friend WithEvents btnUp4 As System.Windows.Forms.Button
	Friend WithEvents txtDate4 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown4 As System.Windows.Forms.Button
	Friend WithEvents lblMonth As System.Windows.Forms.Label
	Friend WithEvents btnUp5 As System.Windows.Forms.Button
	Friend WithEvents txtDate5 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown5 As System.Windows.Forms.Button
	Friend WithEvents btnUp6 As System.Windows.Forms.Button
	Friend WithEvents txtDate6 As System.Windows.Forms.TextBox
	Friend WithEvents btnDown6 As System.Windows.Forms.Button
	Friend WithEvents lblDay As System.Windows.Forms.Label
	Friend WithEvents lblSeireki As System.Windows.Forms.Label
	Friend WithEvents lblWareki As System.Windows.Forms.Label
	Friend WithEvents chkYearMonthStyle As System.Windows.Forms.CheckBox
	Friend WithEvents lblLine As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnToday As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents tmr As System.Windows.Forms.Timer
	Friend WithEvents chkYearStyle As System.Windows.Forms.CheckBox
End Class
