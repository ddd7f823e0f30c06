<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKikaiIchiranISO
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKikaiIchiranISO))
        Me.contMnuKikaiIchiranISO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.contMnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlTitleBack = New System.Windows.Forms.Panel
        Me.dgvKikaiIchiranISOData = New System.Windows.Forms.DataGridView
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.contMnuKikaiIchiranISO.SuspendLayout()
        CType(Me.dgvKikaiIchiranISOData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'contMnuKikaiIchiranISO
        '
        Me.contMnuKikaiIchiranISO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMnuCut, Me.contMnuCopy, Me.contMnuPaste, Me.contMnuDelete, Me.contMnuSelectAll})
        Me.contMnuKikaiIchiranISO.Name = "contMnuKikaiIchiranISO"
        Me.contMnuKikaiIchiranISO.Size = New System.Drawing.Size(178, 114)
        Me.contMnuKikaiIchiranISO.Text = "ISOの取得情報コンテキストメニュー"
        '
        'contMnuCut
        '
        Me.contMnuCut.Name = "contMnuCut"
        Me.contMnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.contMnuCut.Size = New System.Drawing.Size(177, 22)
        Me.contMnuCut.Text = "切り取り(&T)"
        '
        'contMnuCopy
        '
        Me.contMnuCopy.Name = "contMnuCopy"
        Me.contMnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.contMnuCopy.Size = New System.Drawing.Size(177, 22)
        Me.contMnuCopy.Text = "コピー(&C)"
        '
        'contMnuPaste
        '
        Me.contMnuPaste.Name = "contMnuPaste"
        Me.contMnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.contMnuPaste.Size = New System.Drawing.Size(177, 22)
        Me.contMnuPaste.Text = "貼り付け(&P)"
        '
        'contMnuDelete
        '
        Me.contMnuDelete.Name = "contMnuDelete"
        Me.contMnuDelete.Size = New System.Drawing.Size(177, 22)
        Me.contMnuDelete.Text = "削除(&D)"
        '
        'contMnuSelectAll
        '
        Me.contMnuSelectAll.Name = "contMnuSelectAll"
        Me.contMnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.contMnuSelectAll.Size = New System.Drawing.Size(177, 22)
        Me.contMnuSelectAll.Text = "すべて選択(&A)"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(360, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(244, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "ISOの取得状況　入力画面"
        '
        'pnlTitleBack
        '
        Me.pnlTitleBack.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlTitleBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitleBack.Location = New System.Drawing.Point(365, 30)
        Me.pnlTitleBack.Name = "pnlTitleBack"
        Me.pnlTitleBack.Size = New System.Drawing.Size(244, 22)
        Me.pnlTitleBack.TabIndex = 1
        '
        'dgvKikaiIchiranISOData
        '
        Me.dgvKikaiIchiranISOData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKikaiIchiranISOData.ContextMenuStrip = Me.contMnuKikaiIchiranISO
        Me.dgvKikaiIchiranISOData.Location = New System.Drawing.Point(20, 70)
        Me.dgvKikaiIchiranISOData.Name = "dgvKikaiIchiranISOData"
        Me.dgvKikaiIchiranISOData.RowTemplate.Height = 21
        Me.dgvKikaiIchiranISOData.Size = New System.Drawing.Size(925, 170)
        Me.dgvKikaiIchiranISOData.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(20, 265)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(210, 18)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "※Shift+Enterで改行できます。"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(739, 259)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(845, 259)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 30)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmKikaiIchiranISO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(964, 308)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlTitleBack)
        Me.Controls.Add(Me.dgvKikaiIchiranISOData)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmKikaiIchiranISO"
        Me.Text = "ISOの取得状況入力画面"
        Me.contMnuKikaiIchiranISO.ResumeLayout(False)
        CType(Me.dgvKikaiIchiranISOData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents contMnuKikaiIchiranISO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlTitleBack As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgvKikaiIchiranISOData As System.Windows.Forms.DataGridView
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
