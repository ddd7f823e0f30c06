<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPrintModeNagasaki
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectPrintModeNagasaki))
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnInputOrder = New System.Windows.Forms.Button
        Me.btnKeirekiOrder = New System.Windows.Forms.Button
        Me.chkGyoshuSort = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(20, 20)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(181, 16)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "出力順を選択してください。"
        '
        'btnInputOrder
        '
        Me.btnInputOrder.Location = New System.Drawing.Point(20, 50)
        Me.btnInputOrder.Name = "btnInputOrder"
        Me.btnInputOrder.Size = New System.Drawing.Size(170, 30)
        Me.btnInputOrder.TabIndex = 1
        Me.btnInputOrder.Text = "入力順(&I)"
        Me.btnInputOrder.UseVisualStyleBackColor = True
        '
        'btnKeirekiOrder
        '
        Me.btnKeirekiOrder.Location = New System.Drawing.Point(196, 50)
        Me.btnKeirekiOrder.Name = "btnKeirekiOrder"
        Me.btnKeirekiOrder.Size = New System.Drawing.Size(170, 30)
        Me.btnKeirekiOrder.TabIndex = 2
        Me.btnKeirekiOrder.Text = "経歴順(&K)"
        Me.btnKeirekiOrder.UseVisualStyleBackColor = True
        '
        'chkGyoshuSort
        '
        Me.chkGyoshuSort.AutoSize = True
        Me.chkGyoshuSort.Location = New System.Drawing.Point(23, 95)
        Me.chkGyoshuSort.Name = "chkGyoshuSort"
        Me.chkGyoshuSort.Size = New System.Drawing.Size(342, 20)
        Me.chkGyoshuSort.TabIndex = 3
        Me.chkGyoshuSort.Text = "業種ごとに分けて入力順または経歴順に出力する"
        Me.chkGyoshuSort.UseVisualStyleBackColor = True
        '
        'frmSelectPrintModeNagasaki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 133)
        Me.Controls.Add(Me.chkGyoshuSort)
        Me.Controls.Add(Me.btnKeirekiOrder)
        Me.Controls.Add(Me.btnInputOrder)
        Me.Controls.Add(Me.lblInfo)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPrintModeNagasaki"
        Me.ShowIcon = False
        Me.Text = "印刷設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnInputOrder As System.Windows.Forms.Button
    Friend WithEvents btnKeirekiOrder As System.Windows.Forms.Button
    Friend WithEvents chkGyoshuSort As System.Windows.Forms.CheckBox
End Class
