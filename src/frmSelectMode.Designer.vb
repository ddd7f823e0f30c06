<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectMode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectMode))
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnMode1 = New System.Windows.Forms.Button()
        Me.btnMode2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(20, 20)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(170, 16)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "モードを選択してください。"
        '
        'btnMode1
        '
        Me.btnMode1.Location = New System.Drawing.Point(20, 50)
        Me.btnMode1.Name = "btnMode1"
        Me.btnMode1.Size = New System.Drawing.Size(170, 30)
        Me.btnMode1.TabIndex = 1
        Me.btnMode1.Text = "モード1"
        Me.btnMode1.UseVisualStyleBackColor = True
        '
        'btnMode2
        '
        Me.btnMode2.Location = New System.Drawing.Point(196, 50)
        Me.btnMode2.Name = "btnMode2"
        Me.btnMode2.Size = New System.Drawing.Size(170, 30)
        Me.btnMode2.TabIndex = 2
        Me.btnMode2.Text = "モード2"
        Me.btnMode2.UseVisualStyleBackColor = True
        '
        'frmSelectMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 103)
        Me.Controls.Add(Me.btnMode2)
        Me.Controls.Add(Me.btnMode1)
        Me.Controls.Add(Me.lblInfo)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectMode"
        Me.ShowIcon = False
        Me.Text = "モードの選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnMode1 As System.Windows.Forms.Button
    Friend WithEvents btnMode2 As System.Windows.Forms.Button
End Class
