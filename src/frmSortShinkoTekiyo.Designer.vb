<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSortShinkoTekiyo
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
        Me.lblKey0 = New System.Windows.Forms.Label
        Me.cboKey0 = New System.Windows.Forms.ComboBox
        Me.pnlSortDirection1 = New System.Windows.Forms.Panel
        Me.rdoDescending0 = New System.Windows.Forms.RadioButton
        Me.rdoAscending0 = New System.Windows.Forms.RadioButton
        Me.lblKey1 = New System.Windows.Forms.Label
        Me.cboKey1 = New System.Windows.Forms.ComboBox
        Me.pnlSortDirection2 = New System.Windows.Forms.Panel
        Me.rdoDescending1 = New System.Windows.Forms.RadioButton
        Me.rdoAscending1 = New System.Windows.Forms.RadioButton
        Me.lblKey2 = New System.Windows.Forms.Label
        Me.cboKey2 = New System.Windows.Forms.ComboBox
        Me.pnlSortDirection3 = New System.Windows.Forms.Panel
        Me.rdoDescending2 = New System.Windows.Forms.RadioButton
        Me.rdoAscending2 = New System.Windows.Forms.RadioButton
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSort = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlSortDirection1.SuspendLayout()
        Me.pnlSortDirection2.SuspendLayout()
        Me.pnlSortDirection3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblKey0
        '
        Me.lblKey0.AutoSize = True
        Me.lblKey0.Location = New System.Drawing.Point(20, 25)
        Me.lblKey0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKey0.Name = "lblKey0"
        Me.lblKey0.Size = New System.Drawing.Size(88, 16)
        Me.lblKey0.TabIndex = 0
        Me.lblKey0.Text = "優先順位 &1:"
        '
        'cboKey0
        '
        Me.cboKey0.FormattingEnabled = True
        Me.cboKey0.Location = New System.Drawing.Point(115, 22)
        Me.cboKey0.Name = "cboKey0"
        Me.cboKey0.Size = New System.Drawing.Size(220, 24)
        Me.cboKey0.TabIndex = 1
        '
        'pnlSortDirection1
        '
        Me.pnlSortDirection1.Controls.Add(Me.rdoDescending0)
        Me.pnlSortDirection1.Controls.Add(Me.rdoAscending0)
        Me.pnlSortDirection1.Location = New System.Drawing.Point(356, 19)
        Me.pnlSortDirection1.Name = "pnlSortDirection1"
        Me.pnlSortDirection1.Size = New System.Drawing.Size(130, 30)
        Me.pnlSortDirection1.TabIndex = 2
        '
        'rdoDescending0
        '
        Me.rdoDescending0.AutoSize = True
        Me.rdoDescending0.Location = New System.Drawing.Point(70, 5)
        Me.rdoDescending0.Name = "rdoDescending0"
        Me.rdoDescending0.Size = New System.Drawing.Size(58, 20)
        Me.rdoDescending0.TabIndex = 1
        Me.rdoDescending0.TabStop = True
        Me.rdoDescending0.Text = "降順"
        Me.rdoDescending0.UseVisualStyleBackColor = True
        '
        'rdoAscending0
        '
        Me.rdoAscending0.AutoSize = True
        Me.rdoAscending0.Location = New System.Drawing.Point(5, 5)
        Me.rdoAscending0.Name = "rdoAscending0"
        Me.rdoAscending0.Size = New System.Drawing.Size(58, 20)
        Me.rdoAscending0.TabIndex = 0
        Me.rdoAscending0.TabStop = True
        Me.rdoAscending0.Text = "昇順"
        Me.rdoAscending0.UseVisualStyleBackColor = True
        '
        'lblKey1
        '
        Me.lblKey1.AutoSize = True
        Me.lblKey1.Location = New System.Drawing.Point(20, 70)
        Me.lblKey1.Name = "lblKey1"
        Me.lblKey1.Size = New System.Drawing.Size(88, 16)
        Me.lblKey1.TabIndex = 3
        Me.lblKey1.Text = "優先順位 &2:"
        '
        'cboKey1
        '
        Me.cboKey1.FormattingEnabled = True
        Me.cboKey1.Location = New System.Drawing.Point(115, 67)
        Me.cboKey1.Name = "cboKey1"
        Me.cboKey1.Size = New System.Drawing.Size(220, 24)
        Me.cboKey1.TabIndex = 4
        '
        'pnlSortDirection2
        '
        Me.pnlSortDirection2.Controls.Add(Me.rdoDescending1)
        Me.pnlSortDirection2.Controls.Add(Me.rdoAscending1)
        Me.pnlSortDirection2.Location = New System.Drawing.Point(356, 64)
        Me.pnlSortDirection2.Name = "pnlSortDirection2"
        Me.pnlSortDirection2.Size = New System.Drawing.Size(130, 30)
        Me.pnlSortDirection2.TabIndex = 5
        '
        'rdoDescending1
        '
        Me.rdoDescending1.AutoSize = True
        Me.rdoDescending1.Location = New System.Drawing.Point(70, 5)
        Me.rdoDescending1.Name = "rdoDescending1"
        Me.rdoDescending1.Size = New System.Drawing.Size(58, 20)
        Me.rdoDescending1.TabIndex = 1
        Me.rdoDescending1.TabStop = True
        Me.rdoDescending1.Text = "降順"
        Me.rdoDescending1.UseVisualStyleBackColor = True
        '
        'rdoAscending1
        '
        Me.rdoAscending1.AutoSize = True
        Me.rdoAscending1.Location = New System.Drawing.Point(5, 5)
        Me.rdoAscending1.Name = "rdoAscending1"
        Me.rdoAscending1.Size = New System.Drawing.Size(58, 20)
        Me.rdoAscending1.TabIndex = 0
        Me.rdoAscending1.TabStop = True
        Me.rdoAscending1.Text = "昇順"
        Me.rdoAscending1.UseVisualStyleBackColor = True
        '
        'lblKey2
        '
        Me.lblKey2.AutoSize = True
        Me.lblKey2.Location = New System.Drawing.Point(20, 115)
        Me.lblKey2.Name = "lblKey2"
        Me.lblKey2.Size = New System.Drawing.Size(88, 16)
        Me.lblKey2.TabIndex = 6
        Me.lblKey2.Text = "優先順位 &3:"
        '
        'cboKey2
        '
        Me.cboKey2.FormattingEnabled = True
        Me.cboKey2.Location = New System.Drawing.Point(115, 112)
        Me.cboKey2.Name = "cboKey2"
        Me.cboKey2.Size = New System.Drawing.Size(220, 24)
        Me.cboKey2.TabIndex = 7
        '
        'pnlSortDirection3
        '
        Me.pnlSortDirection3.Controls.Add(Me.rdoDescending2)
        Me.pnlSortDirection3.Controls.Add(Me.rdoAscending2)
        Me.pnlSortDirection3.Location = New System.Drawing.Point(356, 109)
        Me.pnlSortDirection3.Name = "pnlSortDirection3"
        Me.pnlSortDirection3.Size = New System.Drawing.Size(130, 30)
        Me.pnlSortDirection3.TabIndex = 8
        '
        'rdoDescending2
        '
        Me.rdoDescending2.AutoSize = True
        Me.rdoDescending2.Location = New System.Drawing.Point(70, 5)
        Me.rdoDescending2.Name = "rdoDescending2"
        Me.rdoDescending2.Size = New System.Drawing.Size(58, 20)
        Me.rdoDescending2.TabIndex = 1
        Me.rdoDescending2.TabStop = True
        Me.rdoDescending2.Text = "降順"
        Me.rdoDescending2.UseVisualStyleBackColor = True
        '
        'rdoAscending2
        '
        Me.rdoAscending2.AutoSize = True
        Me.rdoAscending2.Location = New System.Drawing.Point(5, 5)
        Me.rdoAscending2.Name = "rdoAscending2"
        Me.rdoAscending2.Size = New System.Drawing.Size(58, 20)
        Me.rdoAscending2.TabIndex = 0
        Me.rdoAscending2.TabStop = True
        Me.rdoAscending2.Text = "昇順"
        Me.rdoAscending2.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(144, 155)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(110, 30)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "クリア(&R)"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSort
        '
        Me.btnSort.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSort.Location = New System.Drawing.Point(260, 155)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(110, 30)
        Me.btnSort.TabIndex = 10
        Me.btnSort.Text = "並べ替え(&S)"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(376, 155)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 30)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "キャンセル(&C)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSortShinkoTekiyo
        '
        Me.AcceptButton = Me.btnSort
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(514, 203)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSort)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.pnlSortDirection3)
        Me.Controls.Add(Me.cboKey2)
        Me.Controls.Add(Me.lblKey2)
        Me.Controls.Add(Me.pnlSortDirection2)
        Me.Controls.Add(Me.cboKey1)
        Me.Controls.Add(Me.lblKey1)
        Me.Controls.Add(Me.pnlSortDirection1)
        Me.Controls.Add(Me.cboKey0)
        Me.Controls.Add(Me.lblKey0)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSortShinkoTekiyo"
        Me.ShowIcon = False
        Me.Text = "データの並べ替え"
        Me.pnlSortDirection1.ResumeLayout(False)
        Me.pnlSortDirection1.PerformLayout()
        Me.pnlSortDirection2.ResumeLayout(False)
        Me.pnlSortDirection2.PerformLayout()
        Me.pnlSortDirection3.ResumeLayout(False)
        Me.pnlSortDirection3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKey0 As System.Windows.Forms.Label
    Friend WithEvents cboKey0 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSortDirection1 As System.Windows.Forms.Panel
    Friend WithEvents rdoAscending0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDescending0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblKey1 As System.Windows.Forms.Label
    Friend WithEvents cboKey1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSortDirection2 As System.Windows.Forms.Panel
    Friend WithEvents rdoDescending1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAscending1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblKey2 As System.Windows.Forms.Label
    Friend WithEvents cboKey2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSortDirection3 As System.Windows.Forms.Panel
    Friend WithEvents rdoDescending2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAscending2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
