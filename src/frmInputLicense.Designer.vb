<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputLicense))
        Me.lblLicenseName = New System.Windows.Forms.Label
        Me.lblLicenseDate = New System.Windows.Forms.Label
        Me.lblLicense0 = New System.Windows.Forms.Label
        Me.txtLicenseName0 = New System.Windows.Forms.TextBox
        Me.txtLicenseDate0 = New System.Windows.Forms.TextBox
        Me.lblLicense1 = New System.Windows.Forms.Label
        Me.txtLicenseName1 = New System.Windows.Forms.TextBox
        Me.txtLicenseDate1 = New System.Windows.Forms.TextBox
        Me.lblLicense2 = New System.Windows.Forms.Label
        Me.txtLicenseName2 = New System.Windows.Forms.TextBox
        Me.txtLicenseDate2 = New System.Windows.Forms.TextBox
        Me.lblLicense3 = New System.Windows.Forms.Label
        Me.txtLicenseName3 = New System.Windows.Forms.TextBox
        Me.txtLicenseDate3 = New System.Windows.Forms.TextBox
        Me.lblLicense4 = New System.Windows.Forms.Label
        Me.txtLicenseName4 = New System.Windows.Forms.TextBox
        Me.txtLicenseDate4 = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblLicenseName
        '
        Me.lblLicenseName.AutoSize = True
        Me.lblLicenseName.Location = New System.Drawing.Point(205, 20)
        Me.lblLicenseName.Name = "lblLicenseName"
        Me.lblLicenseName.Size = New System.Drawing.Size(85, 16)
        Me.lblLicenseName.TabIndex = 0
        Me.lblLicenseName.Text = "免許の名称"
        '
        'lblLicenseDate
        '
        Me.lblLicenseDate.AutoSize = True
        Me.lblLicenseDate.Location = New System.Drawing.Point(426, 20)
        Me.lblLicenseDate.Name = "lblLicenseDate"
        Me.lblLicenseDate.Size = New System.Drawing.Size(88, 16)
        Me.lblLicenseDate.TabIndex = 1
        Me.lblLicenseDate.Text = "取得年月日"
        '
        'lblLicense0
        '
        Me.lblLicense0.AutoSize = True
        Me.lblLicense0.Location = New System.Drawing.Point(20, 45)
        Me.lblLicense0.Name = "lblLicense0"
        Me.lblLicense0.Size = New System.Drawing.Size(56, 16)
        Me.lblLicense0.TabIndex = 2
        Me.lblLicense0.Text = "免許 &1:"
        '
        'txtLicenseName0
        '
        Me.txtLicenseName0.Location = New System.Drawing.Point(82, 42)
        Me.txtLicenseName0.MaxLength = 50
        Me.txtLicenseName0.Name = "txtLicenseName0"
        Me.txtLicenseName0.Size = New System.Drawing.Size(330, 23)
        Me.txtLicenseName0.TabIndex = 3
        '
        'txtLicenseDate0
        '
        Me.txtLicenseDate0.Location = New System.Drawing.Point(418, 42)
        Me.txtLicenseDate0.Name = "txtLicenseDate0"
        Me.txtLicenseDate0.Size = New System.Drawing.Size(100, 23)
        Me.txtLicenseDate0.TabIndex = 4
        Me.txtLicenseDate0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLicense1
        '
        Me.lblLicense1.AutoSize = True
        Me.lblLicense1.Location = New System.Drawing.Point(20, 74)
        Me.lblLicense1.Name = "lblLicense1"
        Me.lblLicense1.Size = New System.Drawing.Size(56, 16)
        Me.lblLicense1.TabIndex = 5
        Me.lblLicense1.Text = "免許 &2:"
        '
        'txtLicenseName1
        '
        Me.txtLicenseName1.Location = New System.Drawing.Point(82, 71)
        Me.txtLicenseName1.MaxLength = 50
        Me.txtLicenseName1.Name = "txtLicenseName1"
        Me.txtLicenseName1.Size = New System.Drawing.Size(330, 23)
        Me.txtLicenseName1.TabIndex = 6
        '
        'txtLicenseDate1
        '
        Me.txtLicenseDate1.Location = New System.Drawing.Point(418, 71)
        Me.txtLicenseDate1.Name = "txtLicenseDate1"
        Me.txtLicenseDate1.Size = New System.Drawing.Size(100, 23)
        Me.txtLicenseDate1.TabIndex = 7
        Me.txtLicenseDate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLicense2
        '
        Me.lblLicense2.AutoSize = True
        Me.lblLicense2.Location = New System.Drawing.Point(20, 103)
        Me.lblLicense2.Name = "lblLicense2"
        Me.lblLicense2.Size = New System.Drawing.Size(56, 16)
        Me.lblLicense2.TabIndex = 8
        Me.lblLicense2.Text = "免許 &3:"
        '
        'txtLicenseName2
        '
        Me.txtLicenseName2.Location = New System.Drawing.Point(82, 100)
        Me.txtLicenseName2.MaxLength = 50
        Me.txtLicenseName2.Name = "txtLicenseName2"
        Me.txtLicenseName2.Size = New System.Drawing.Size(330, 23)
        Me.txtLicenseName2.TabIndex = 9
        '
        'txtLicenseDate2
        '
        Me.txtLicenseDate2.Location = New System.Drawing.Point(418, 100)
        Me.txtLicenseDate2.Name = "txtLicenseDate2"
        Me.txtLicenseDate2.Size = New System.Drawing.Size(100, 23)
        Me.txtLicenseDate2.TabIndex = 10
        Me.txtLicenseDate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLicense3
        '
        Me.lblLicense3.AutoSize = True
        Me.lblLicense3.Location = New System.Drawing.Point(20, 132)
        Me.lblLicense3.Name = "lblLicense3"
        Me.lblLicense3.Size = New System.Drawing.Size(56, 16)
        Me.lblLicense3.TabIndex = 11
        Me.lblLicense3.Text = "免許 &4:"
        '
        'txtLicenseName3
        '
        Me.txtLicenseName3.Location = New System.Drawing.Point(82, 129)
        Me.txtLicenseName3.MaxLength = 50
        Me.txtLicenseName3.Name = "txtLicenseName3"
        Me.txtLicenseName3.Size = New System.Drawing.Size(330, 23)
        Me.txtLicenseName3.TabIndex = 12
        '
        'txtLicenseDate3
        '
        Me.txtLicenseDate3.Location = New System.Drawing.Point(418, 129)
        Me.txtLicenseDate3.Name = "txtLicenseDate3"
        Me.txtLicenseDate3.Size = New System.Drawing.Size(100, 23)
        Me.txtLicenseDate3.TabIndex = 13
        Me.txtLicenseDate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLicense4
        '
        Me.lblLicense4.AutoSize = True
        Me.lblLicense4.Location = New System.Drawing.Point(20, 161)
        Me.lblLicense4.Name = "lblLicense4"
        Me.lblLicense4.Size = New System.Drawing.Size(56, 16)
        Me.lblLicense4.TabIndex = 14
        Me.lblLicense4.Text = "免許 &5:"
        '
        'txtLicenseName4
        '
        Me.txtLicenseName4.Location = New System.Drawing.Point(82, 158)
        Me.txtLicenseName4.MaxLength = 50
        Me.txtLicenseName4.Name = "txtLicenseName4"
        Me.txtLicenseName4.Size = New System.Drawing.Size(330, 23)
        Me.txtLicenseName4.TabIndex = 15
        '
        'txtLicenseDate4
        '
        Me.txtLicenseDate4.Location = New System.Drawing.Point(418, 158)
        Me.txtLicenseDate4.Name = "txtLicenseDate4"
        Me.txtLicenseDate4.Size = New System.Drawing.Size(100, 23)
        Me.txtLicenseDate4.TabIndex = 16
        Me.txtLicenseDate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(312, 200)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "データ更新"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(418, 200)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 30)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmInputLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(544, 248)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtLicenseDate4)
        Me.Controls.Add(Me.txtLicenseName4)
        Me.Controls.Add(Me.lblLicense4)
        Me.Controls.Add(Me.txtLicenseDate3)
        Me.Controls.Add(Me.txtLicenseName3)
        Me.Controls.Add(Me.lblLicense3)
        Me.Controls.Add(Me.txtLicenseDate2)
        Me.Controls.Add(Me.txtLicenseName2)
        Me.Controls.Add(Me.lblLicense2)
        Me.Controls.Add(Me.txtLicenseDate1)
        Me.Controls.Add(Me.txtLicenseName1)
        Me.Controls.Add(Me.lblLicense1)
        Me.Controls.Add(Me.txtLicenseDate0)
        Me.Controls.Add(Me.txtLicenseName0)
        Me.Controls.Add(Me.lblLicense0)
        Me.Controls.Add(Me.lblLicenseDate)
        Me.Controls.Add(Me.lblLicenseName)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputLicense"
        Me.ShowIcon = False
        Me.Text = "法令による免許の入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLicenseName As System.Windows.Forms.Label
    Friend WithEvents lblLicenseDate As System.Windows.Forms.Label
    Friend WithEvents lblLicense0 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName0 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseDate0 As System.Windows.Forms.TextBox
    Friend WithEvents lblLicense1 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseDate1 As System.Windows.Forms.TextBox
    Friend WithEvents lblLicense2 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseDate2 As System.Windows.Forms.TextBox
    Friend WithEvents lblLicense3 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseDate3 As System.Windows.Forms.TextBox
    Friend WithEvents lblLicense4 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseDate4 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
