Partial Class frmTeiseiTodokede_Garvitra
    Inherits System.Windows.Forms.Form

    Friend WithEvents contMnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblReceptionDate As System.Windows.Forms.Label
    Friend WithEvents txtReceptionDate As System.Windows.Forms.TextBox
    Friend WithEvents lblNaiyo As System.Windows.Forms.Label
    Friend WithEvents txtNaiyo As System.Windows.Forms.TextBox
    Friend WithEvents txtUsualApfName As System.Windows.Forms.TextBox
    Friend WithEvents txtUsualCorpName As System.Windows.Forms.TextBox
    Friend WithEvents txtUsualAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblUsualApfName As System.Windows.Forms.Label
    Friend WithEvents lblUsualCorpName As System.Windows.Forms.Label
    Friend WithEvents lblUsualAddr As System.Windows.Forms.Label
    Friend WithEvents lblUsualCorp As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUsualAccountEnd As System.Windows.Forms.TextBox
    Friend WithEvents lblUsualAccount As System.Windows.Forms.Label
    Friend WithEvents txtUsualAccountStart As System.Windows.Forms.TextBox
    Friend WithEvents pnlPmt As System.Windows.Forms.Panel
    Friend WithEvents pnlPermit As System.Windows.Forms.Panel
    Friend WithEvents txtUsualPmtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblHyphen As System.Windows.Forms.Label
    Friend WithEvents chkUsualPmtCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsualPmtCheck0 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPmtNum As System.Windows.Forms.Panel
    Friend WithEvents txtUsualPmtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPmtNo As System.Windows.Forms.Label
    Friend WithEvents lblRounds As System.Windows.Forms.Label
    Friend WithEvents chkSubmitCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubmitCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubmitCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlKikanKeisan As System.Windows.Forms.Panel
    Friend WithEvents dgvTeiseiJiko As System.Windows.Forms.DataGridView
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cboUsualPost As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrtShinseiDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtShinseiDate As System.Windows.Forms.ComboBox

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal value As Long)
            PrefCode = value
        End Set
    End Property
End Class
