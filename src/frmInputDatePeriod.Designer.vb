<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDatePeriod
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
        Me.components = New System.ComponentModel.Container()
        Me.lstNengo1 = New System.Windows.Forms.ListBox()
        Me.lblNengo = New System.Windows.Forms.Label()
        Me.btnUp1 = New System.Windows.Forms.Button()
        Me.txtDate1 = New System.Windows.Forms.TextBox()
        Me.btnDown1 = New System.Windows.Forms.Button()
        Me.btnUp2 = New System.Windows.Forms.Button()
        Me.txtDate2 = New System.Windows.Forms.TextBox()
        Me.btnDown2 = New System.Windows.Forms.Button()
        Me.lblYear1 = New System.Windows.Forms.Label()
        Me.btnUp3 = New System.Windows.Forms.Button()
        Me.txtDate3 = New System.Windows.Forms.TextBox()
        Me.btnDown3 = New System.Windows.Forms.Button()
        Me.btnUp4 = New System.Windows.Forms.Button()
        Me.txtDate4 = New System.Windows.Forms.TextBox()
        Me.btnDown4 = New System.Windows.Forms.Button()
        Me.lblMonth1 = New System.Windows.Forms.Label()
        Me.btnUp5 = New System.Windows.Forms.Button()
        Me.txtDate5 = New System.Windows.Forms.TextBox()
        Me.btnDown5 = New System.Windows.Forms.Button()
        Me.btnUp6 = New System.Windows.Forms.Button()
        Me.txtDate6 = New System.Windows.Forms.TextBox()
        Me.btnDown6 = New System.Windows.Forms.Button()
        Me.lblDay1 = New System.Windows.Forms.Label()
        Me.lblSeireki1 = New System.Windows.Forms.Label()
        Me.lblWareki1 = New System.Windows.Forms.Label()
        Me.chkYearMonthStyle = New System.Windows.Forms.CheckBox()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnToday1 = New System.Windows.Forms.Button()
        Me.btnDelete1 = New System.Windows.Forms.Button()
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblNengo2 = New System.Windows.Forms.Label()
        Me.btnDown12 = New System.Windows.Forms.Button()
        Me.txtDate12 = New System.Windows.Forms.TextBox()
        Me.btnUp12 = New System.Windows.Forms.Button()
        Me.btnDown11 = New System.Windows.Forms.Button()
        Me.txtDate11 = New System.Windows.Forms.TextBox()
        Me.btnUp11 = New System.Windows.Forms.Button()
        Me.btnDown10 = New System.Windows.Forms.Button()
        Me.txtDate10 = New System.Windows.Forms.TextBox()
        Me.btnUp10 = New System.Windows.Forms.Button()
        Me.btnDown9 = New System.Windows.Forms.Button()
        Me.txtDate9 = New System.Windows.Forms.TextBox()
        Me.btnUp9 = New System.Windows.Forms.Button()
        Me.btnDown8 = New System.Windows.Forms.Button()
        Me.txtDate8 = New System.Windows.Forms.TextBox()
        Me.btnUp8 = New System.Windows.Forms.Button()
        Me.btnDown7 = New System.Windows.Forms.Button()
        Me.txtDate7 = New System.Windows.Forms.TextBox()
        Me.btnUp7 = New System.Windows.Forms.Button()
        Me.lstNengo2 = New System.Windows.Forms.ListBox()
        Me.lblYear2 = New System.Windows.Forms.Label()
        Me.lblMonth2 = New System.Windows.Forms.Label()
        Me.lblDay2 = New System.Windows.Forms.Label()
        Me.lblSeireki2 = New System.Windows.Forms.Label()
        Me.lblWareki2 = New System.Windows.Forms.Label()
        Me.btnDelete2 = New System.Windows.Forms.Button()
        Me.btnToday2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstNengo1
        '
        Me.lstNengo1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstNengo1.FormattingEnabled = True
        Me.lstNengo1.ItemHeight = 19
        Me.lstNengo1.Location = New System.Drawing.Point(10, 10)
        Me.lstNengo1.Name = "lstNengo1"
        Me.lstNengo1.Size = New System.Drawing.Size(80, 99)
        Me.lstNengo1.TabIndex = 0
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
        'lblYear1
        '
        Me.lblYear1.AutoSize = True
        Me.lblYear1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYear1.Location = New System.Drawing.Point(156, 50)
        Me.lblYear1.Name = "lblYear1"
        Me.lblYear1.Size = New System.Drawing.Size(28, 19)
        Me.lblYear1.TabIndex = 8
        Me.lblYear1.Text = "年"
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
        'lblMonth1
        '
        Me.lblMonth1.AutoSize = True
        Me.lblMonth1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMonth1.Location = New System.Drawing.Point(243, 50)
        Me.lblMonth1.Name = "lblMonth1"
        Me.lblMonth1.Size = New System.Drawing.Size(28, 19)
        Me.lblMonth1.TabIndex = 15
        Me.lblMonth1.Text = "月"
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
        'lblDay1
        '
        Me.lblDay1.AutoSize = True
        Me.lblDay1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay1.Location = New System.Drawing.Point(328, 50)
        Me.lblDay1.Name = "lblDay1"
        Me.lblDay1.Size = New System.Drawing.Size(28, 19)
        Me.lblDay1.TabIndex = 22
        Me.lblDay1.Text = "日"
        '
        'lblSeireki1
        '
        Me.lblSeireki1.AutoSize = True
        Me.lblSeireki1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeireki1.Location = New System.Drawing.Point(9, 120)
        Me.lblSeireki1.Name = "lblSeireki1"
        Me.lblSeireki1.Size = New System.Drawing.Size(128, 16)
        Me.lblSeireki1.TabIndex = 23
        Me.lblSeireki1.Text = "西暦：0000/00/00"
        '
        'lblWareki1
        '
        Me.lblWareki1.AutoSize = True
        Me.lblWareki1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWareki1.Location = New System.Drawing.Point(12, 120)
        Me.lblWareki1.Name = "lblWareki1"
        Me.lblWareki1.Size = New System.Drawing.Size(176, 16)
        Me.lblWareki1.TabIndex = 24
        Me.lblWareki1.Text = "和暦：平成00年00月00日"
        Me.lblWareki1.Visible = False
        '
        'chkYearMonthStyle
        '
        Me.chkYearMonthStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkYearMonthStyle.AutoSize = True
        Me.chkYearMonthStyle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYearMonthStyle.Location = New System.Drawing.Point(12, 161)
        Me.chkYearMonthStyle.Name = "chkYearMonthStyle"
        Me.chkYearMonthStyle.Size = New System.Drawing.Size(181, 20)
        Me.chkYearMonthStyle.TabIndex = 25
        Me.chkYearMonthStyle.Text = "年月形式で入力する(&Y)"
        Me.chkYearMonthStyle.UseVisualStyleBackColor = True
        '
        'lblLine
        '
        Me.lblLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLine.AutoSize = True
        Me.lblLine.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLine.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblLine.Location = New System.Drawing.Point(-3, 139)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(776, 16)
        Me.lblLine.TabIndex = 26
        Me.lblLine.Text = "――――――――――――――――――――――――――――――――――――――――――――――――"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(604, 158)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 25)
        Me.btnOK.TabIndex = 27
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(672, 158)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 28
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnToday1
        '
        Me.btnToday1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnToday1.Location = New System.Drawing.Point(163, 116)
        Me.btnToday1.Name = "btnToday1"
        Me.btnToday1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnToday1.Size = New System.Drawing.Size(115, 25)
        Me.btnToday1.TabIndex = 29
        Me.btnToday1.Text = "今日の日付（&T）"
        Me.btnToday1.UseVisualStyleBackColor = True
        '
        'btnDelete1
        '
        Me.btnDelete1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete1.Location = New System.Drawing.Point(281, 116)
        Me.btnDelete1.Name = "btnDelete1"
        Me.btnDelete1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDelete1.Size = New System.Drawing.Size(75, 25)
        Me.btnDelete1.TabIndex = 30
        Me.btnDelete1.Text = "削除（D）"
        Me.btnDelete1.UseVisualStyleBackColor = True
        '
        'tmr
        '
        Me.tmr.Interval = 200
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(366, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 19)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "～"
        '
        'lblNengo2
        '
        Me.lblNengo2.AutoSize = True
        Me.lblNengo2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNengo2.Location = New System.Drawing.Point(413, 40)
        Me.lblNengo2.Name = "lblNengo2"
        Me.lblNengo2.Size = New System.Drawing.Size(79, 19)
        Me.lblNengo2.TabIndex = 88
        Me.lblNengo2.Text = "平成（H）"
        '
        'btnDown12
        '
        Me.btnDown12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown12.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown12.Location = New System.Drawing.Point(703, 75)
        Me.btnDown12.Name = "btnDown12"
        Me.btnDown12.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown12.Size = New System.Drawing.Size(25, 25)
        Me.btnDown12.TabIndex = 108
        Me.btnDown12.TabStop = False
        Me.btnDown12.Text = "▼"
        Me.btnDown12.UseVisualStyleBackColor = False
        '
        'txtDate12
        '
        Me.txtDate12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate12.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate12.Location = New System.Drawing.Point(703, 47)
        Me.txtDate12.MaxLength = 1
        Me.txtDate12.Name = "txtDate12"
        Me.txtDate12.ShortcutsEnabled = False
        Me.txtDate12.Size = New System.Drawing.Size(25, 26)
        Me.txtDate12.TabIndex = 107
        Me.txtDate12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp12
        '
        Me.btnUp12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp12.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp12.Location = New System.Drawing.Point(703, 20)
        Me.btnUp12.Name = "btnUp12"
        Me.btnUp12.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp12.Size = New System.Drawing.Size(25, 25)
        Me.btnUp12.TabIndex = 106
        Me.btnUp12.TabStop = False
        Me.btnUp12.Text = "▲"
        Me.btnUp12.UseVisualStyleBackColor = False
        '
        'btnDown11
        '
        Me.btnDown11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown11.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown11.Location = New System.Drawing.Point(676, 75)
        Me.btnDown11.Name = "btnDown11"
        Me.btnDown11.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown11.Size = New System.Drawing.Size(25, 25)
        Me.btnDown11.TabIndex = 105
        Me.btnDown11.TabStop = False
        Me.btnDown11.Text = "▼"
        Me.btnDown11.UseVisualStyleBackColor = False
        '
        'txtDate11
        '
        Me.txtDate11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate11.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate11.Location = New System.Drawing.Point(676, 47)
        Me.txtDate11.MaxLength = 1
        Me.txtDate11.Name = "txtDate11"
        Me.txtDate11.ShortcutsEnabled = False
        Me.txtDate11.Size = New System.Drawing.Size(25, 26)
        Me.txtDate11.TabIndex = 104
        Me.txtDate11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp11
        '
        Me.btnUp11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp11.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp11.Location = New System.Drawing.Point(676, 20)
        Me.btnUp11.Name = "btnUp11"
        Me.btnUp11.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp11.Size = New System.Drawing.Size(25, 25)
        Me.btnUp11.TabIndex = 103
        Me.btnUp11.TabStop = False
        Me.btnUp11.Text = "▲"
        Me.btnUp11.UseVisualStyleBackColor = False
        '
        'btnDown10
        '
        Me.btnDown10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown10.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown10.Location = New System.Drawing.Point(617, 75)
        Me.btnDown10.Name = "btnDown10"
        Me.btnDown10.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown10.Size = New System.Drawing.Size(25, 25)
        Me.btnDown10.TabIndex = 101
        Me.btnDown10.TabStop = False
        Me.btnDown10.Text = "▼"
        Me.btnDown10.UseVisualStyleBackColor = False
        '
        'txtDate10
        '
        Me.txtDate10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate10.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate10.Location = New System.Drawing.Point(617, 47)
        Me.txtDate10.MaxLength = 1
        Me.txtDate10.Name = "txtDate10"
        Me.txtDate10.ShortcutsEnabled = False
        Me.txtDate10.Size = New System.Drawing.Size(25, 26)
        Me.txtDate10.TabIndex = 100
        Me.txtDate10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp10
        '
        Me.btnUp10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp10.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp10.Location = New System.Drawing.Point(617, 20)
        Me.btnUp10.Name = "btnUp10"
        Me.btnUp10.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp10.Size = New System.Drawing.Size(25, 25)
        Me.btnUp10.TabIndex = 99
        Me.btnUp10.TabStop = False
        Me.btnUp10.Text = "▲"
        Me.btnUp10.UseVisualStyleBackColor = False
        '
        'btnDown9
        '
        Me.btnDown9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown9.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown9.Location = New System.Drawing.Point(590, 75)
        Me.btnDown9.Name = "btnDown9"
        Me.btnDown9.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown9.Size = New System.Drawing.Size(25, 25)
        Me.btnDown9.TabIndex = 98
        Me.btnDown9.TabStop = False
        Me.btnDown9.Text = "▼"
        Me.btnDown9.UseVisualStyleBackColor = False
        '
        'txtDate9
        '
        Me.txtDate9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate9.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate9.Location = New System.Drawing.Point(590, 47)
        Me.txtDate9.MaxLength = 1
        Me.txtDate9.Name = "txtDate9"
        Me.txtDate9.ShortcutsEnabled = False
        Me.txtDate9.Size = New System.Drawing.Size(25, 26)
        Me.txtDate9.TabIndex = 97
        Me.txtDate9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp9
        '
        Me.btnUp9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp9.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp9.Location = New System.Drawing.Point(590, 20)
        Me.btnUp9.Name = "btnUp9"
        Me.btnUp9.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp9.Size = New System.Drawing.Size(25, 25)
        Me.btnUp9.TabIndex = 96
        Me.btnUp9.TabStop = False
        Me.btnUp9.Text = "▲"
        Me.btnUp9.UseVisualStyleBackColor = False
        '
        'btnDown8
        '
        Me.btnDown8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown8.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown8.Location = New System.Drawing.Point(529, 75)
        Me.btnDown8.Name = "btnDown8"
        Me.btnDown8.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown8.Size = New System.Drawing.Size(25, 25)
        Me.btnDown8.TabIndex = 94
        Me.btnDown8.TabStop = False
        Me.btnDown8.Text = "▼"
        Me.btnDown8.UseVisualStyleBackColor = False
        '
        'txtDate8
        '
        Me.txtDate8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate8.Location = New System.Drawing.Point(529, 47)
        Me.txtDate8.MaxLength = 1
        Me.txtDate8.Name = "txtDate8"
        Me.txtDate8.ShortcutsEnabled = False
        Me.txtDate8.Size = New System.Drawing.Size(25, 26)
        Me.txtDate8.TabIndex = 93
        Me.txtDate8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp8
        '
        Me.btnUp8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp8.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp8.Location = New System.Drawing.Point(529, 20)
        Me.btnUp8.Name = "btnUp8"
        Me.btnUp8.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp8.Size = New System.Drawing.Size(25, 25)
        Me.btnUp8.TabIndex = 92
        Me.btnUp8.TabStop = False
        Me.btnUp8.Text = "▲"
        Me.btnUp8.UseVisualStyleBackColor = False
        '
        'btnDown7
        '
        Me.btnDown7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDown7.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnDown7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown7.Location = New System.Drawing.Point(502, 75)
        Me.btnDown7.Name = "btnDown7"
        Me.btnDown7.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDown7.Size = New System.Drawing.Size(25, 25)
        Me.btnDown7.TabIndex = 91
        Me.btnDown7.TabStop = False
        Me.btnDown7.Text = "▼"
        Me.btnDown7.UseVisualStyleBackColor = False
        '
        'txtDate7
        '
        Me.txtDate7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDate7.Location = New System.Drawing.Point(502, 47)
        Me.txtDate7.MaxLength = 1
        Me.txtDate7.Name = "txtDate7"
        Me.txtDate7.ShortcutsEnabled = False
        Me.txtDate7.Size = New System.Drawing.Size(25, 26)
        Me.txtDate7.TabIndex = 90
        Me.txtDate7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUp7
        '
        Me.btnUp7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUp7.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnUp7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp7.Location = New System.Drawing.Point(502, 20)
        Me.btnUp7.Name = "btnUp7"
        Me.btnUp7.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnUp7.Size = New System.Drawing.Size(25, 25)
        Me.btnUp7.TabIndex = 89
        Me.btnUp7.TabStop = False
        Me.btnUp7.Text = "▲"
        Me.btnUp7.UseVisualStyleBackColor = False
        '
        'lstNengo2
        '
        Me.lstNengo2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstNengo2.FormattingEnabled = True
        Me.lstNengo2.ItemHeight = 19
        Me.lstNengo2.Location = New System.Drawing.Point(407, 10)
        Me.lstNengo2.Name = "lstNengo2"
        Me.lstNengo2.Size = New System.Drawing.Size(80, 99)
        Me.lstNengo2.TabIndex = 87
        '
        'lblYear2
        '
        Me.lblYear2.AutoSize = True
        Me.lblYear2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYear2.Location = New System.Drawing.Point(553, 50)
        Me.lblYear2.Name = "lblYear2"
        Me.lblYear2.Size = New System.Drawing.Size(28, 19)
        Me.lblYear2.TabIndex = 95
        Me.lblYear2.Text = "年"
        '
        'lblMonth2
        '
        Me.lblMonth2.AutoSize = True
        Me.lblMonth2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMonth2.Location = New System.Drawing.Point(640, 50)
        Me.lblMonth2.Name = "lblMonth2"
        Me.lblMonth2.Size = New System.Drawing.Size(28, 19)
        Me.lblMonth2.TabIndex = 102
        Me.lblMonth2.Text = "月"
        '
        'lblDay2
        '
        Me.lblDay2.AutoSize = True
        Me.lblDay2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay2.Location = New System.Drawing.Point(725, 50)
        Me.lblDay2.Name = "lblDay2"
        Me.lblDay2.Size = New System.Drawing.Size(28, 19)
        Me.lblDay2.TabIndex = 109
        Me.lblDay2.Text = "日"
        '
        'lblSeireki2
        '
        Me.lblSeireki2.AutoSize = True
        Me.lblSeireki2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeireki2.Location = New System.Drawing.Point(406, 120)
        Me.lblSeireki2.Name = "lblSeireki2"
        Me.lblSeireki2.Size = New System.Drawing.Size(128, 16)
        Me.lblSeireki2.TabIndex = 110
        Me.lblSeireki2.Text = "西暦：0000/00/00"
        '
        'lblWareki2
        '
        Me.lblWareki2.AutoSize = True
        Me.lblWareki2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWareki2.Location = New System.Drawing.Point(407, 120)
        Me.lblWareki2.Name = "lblWareki2"
        Me.lblWareki2.Size = New System.Drawing.Size(176, 16)
        Me.lblWareki2.TabIndex = 111
        Me.lblWareki2.Text = "和暦：平成00年00月00日"
        Me.lblWareki2.Visible = False
        '
        'btnDelete2
        '
        Me.btnDelete2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete2.Location = New System.Drawing.Point(672, 116)
        Me.btnDelete2.Name = "btnDelete2"
        Me.btnDelete2.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnDelete2.Size = New System.Drawing.Size(75, 25)
        Me.btnDelete2.TabIndex = 86
        Me.btnDelete2.Text = "削除（D）"
        Me.btnDelete2.UseVisualStyleBackColor = True
        '
        'btnToday2
        '
        Me.btnToday2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnToday2.Location = New System.Drawing.Point(554, 116)
        Me.btnToday2.Name = "btnToday2"
        Me.btnToday2.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnToday2.Size = New System.Drawing.Size(115, 25)
        Me.btnToday2.TabIndex = 85
        Me.btnToday2.Text = "今日の日付（&T）"
        Me.btnToday2.UseVisualStyleBackColor = True
        '
        'frmInputDatePeriod
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(759, 191)
        Me.Controls.Add(Me.btnDelete1)
        Me.Controls.Add(Me.btnToday1)
        Me.Controls.Add(Me.btnToday2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblNengo2)
        Me.Controls.Add(Me.btnDown12)
        Me.Controls.Add(Me.txtDate12)
        Me.Controls.Add(Me.btnUp12)
        Me.Controls.Add(Me.btnDown11)
        Me.Controls.Add(Me.txtDate11)
        Me.Controls.Add(Me.btnUp11)
        Me.Controls.Add(Me.btnDown10)
        Me.Controls.Add(Me.txtDate10)
        Me.Controls.Add(Me.btnUp10)
        Me.Controls.Add(Me.btnDown9)
        Me.Controls.Add(Me.txtDate9)
        Me.Controls.Add(Me.btnUp9)
        Me.Controls.Add(Me.btnDown8)
        Me.Controls.Add(Me.txtDate8)
        Me.Controls.Add(Me.btnUp8)
        Me.Controls.Add(Me.btnDown7)
        Me.Controls.Add(Me.txtDate7)
        Me.Controls.Add(Me.btnUp7)
        Me.Controls.Add(Me.lstNengo2)
        Me.Controls.Add(Me.lblYear2)
        Me.Controls.Add(Me.lblMonth2)
        Me.Controls.Add(Me.lblDay2)
        Me.Controls.Add(Me.lblSeireki2)
        Me.Controls.Add(Me.lblWareki2)
        Me.Controls.Add(Me.btnDelete2)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.lblNengo)
        Me.Controls.Add(Me.btnCancel)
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
        Me.Controls.Add(Me.lstNengo1)
        Me.Controls.Add(Me.lblYear1)
        Me.Controls.Add(Me.lblMonth1)
        Me.Controls.Add(Me.lblDay1)
        Me.Controls.Add(Me.lblSeireki1)
        Me.Controls.Add(Me.lblWareki1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmInputDatePeriod"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "期間の入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstNengo1 As System.Windows.Forms.ListBox
    Friend WithEvents lblNengo As System.Windows.Forms.Label
    Friend WithEvents btnUp1 As System.Windows.Forms.Button
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown1 As System.Windows.Forms.Button
    Friend WithEvents btnUp2 As System.Windows.Forms.Button
    Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown2 As System.Windows.Forms.Button
    Friend WithEvents lblYear1 As System.Windows.Forms.Label
    Friend WithEvents btnUp3 As System.Windows.Forms.Button
    Friend WithEvents txtDate3 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown3 As System.Windows.Forms.Button
    Friend WithEvents btnUp4 As System.Windows.Forms.Button
    Friend WithEvents txtDate4 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown4 As System.Windows.Forms.Button
    Friend WithEvents lblMonth1 As System.Windows.Forms.Label
    Friend WithEvents btnUp5 As System.Windows.Forms.Button
    Friend WithEvents txtDate5 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown5 As System.Windows.Forms.Button
    Friend WithEvents btnUp6 As System.Windows.Forms.Button
    Friend WithEvents txtDate6 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown6 As System.Windows.Forms.Button
    Friend WithEvents lblDay1 As System.Windows.Forms.Label
    Friend WithEvents lblSeireki1 As System.Windows.Forms.Label
    Friend WithEvents lblWareki1 As System.Windows.Forms.Label
    Friend WithEvents chkYearMonthStyle As System.Windows.Forms.CheckBox
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnToday1 As System.Windows.Forms.Button
    Friend WithEvents btnDelete1 As System.Windows.Forms.Button
    Friend WithEvents tmr As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblNengo2 As System.Windows.Forms.Label
    Friend WithEvents btnDown12 As System.Windows.Forms.Button
    Friend WithEvents txtDate12 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp12 As System.Windows.Forms.Button
    Friend WithEvents btnDown11 As System.Windows.Forms.Button
    Friend WithEvents txtDate11 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp11 As System.Windows.Forms.Button
    Friend WithEvents btnDown10 As System.Windows.Forms.Button
    Friend WithEvents txtDate10 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp10 As System.Windows.Forms.Button
    Friend WithEvents btnDown9 As System.Windows.Forms.Button
    Friend WithEvents txtDate9 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp9 As System.Windows.Forms.Button
    Friend WithEvents btnDown8 As System.Windows.Forms.Button
    Friend WithEvents txtDate8 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp8 As System.Windows.Forms.Button
    Friend WithEvents btnDown7 As System.Windows.Forms.Button
    Friend WithEvents txtDate7 As System.Windows.Forms.TextBox
    Friend WithEvents btnUp7 As System.Windows.Forms.Button
    Friend WithEvents lstNengo2 As System.Windows.Forms.ListBox
    Friend WithEvents lblYear2 As System.Windows.Forms.Label
    Friend WithEvents lblMonth2 As System.Windows.Forms.Label
    Friend WithEvents lblDay2 As System.Windows.Forms.Label
    Friend WithEvents lblSeireki2 As System.Windows.Forms.Label
    Friend WithEvents lblWareki2 As System.Windows.Forms.Label
    Friend WithEvents btnDelete2 As System.Windows.Forms.Button
    Friend WithEvents btnToday2 As System.Windows.Forms.Button
End Class
