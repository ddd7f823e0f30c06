Partial Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkSyogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkKekkaku As System.Windows.Forms.CheckBox
    Friend WithEvents chkSennin As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeikan As System.Windows.Forms.CheckBox
    Friend WithEvents TblLPnlHenkoJiko As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnInputShinseisha As System.Windows.Forms.Button
    Friend WithEvents pnlShorui As System.Windows.Forms.Panel
    Friend WithEvents lblShorui As System.Windows.Forms.Label
    Friend WithEvents TblPnlShorui As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDoc_Nozei As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Tokijiko As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Kabunushi As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Shiyonin As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Shinseisya As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Kokka As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Shido As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Jitsumu As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Sennin As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Keikan_Betsu As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Keikan As System.Windows.Forms.Label
    Friend WithEvents lblDoc_Sennin_Syosyo As System.Windows.Forms.Label
    Friend WithEvents lblDoc_22no4 As System.Windows.Forms.Label
    Friend WithEvents lblDoc_22no3 As System.Windows.Forms.Label
    Friend WithEvents chkDoc_Keikan As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Keikan_Betsu As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Sennin As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Kabunushi As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Shiyonin As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Jitsumu As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Shinseisya As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Shido As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Kokka As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Sennin_Syosyo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_22no4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_22no3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Tokijiko As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_KanriUtsushi As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_ShikakuUtsushi As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Mibun As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_MiTouki As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoc_Nozei As System.Windows.Forms.CheckBox
    Friend WithEvents lblPrtReceptDate As System.Windows.Forms.Label
    Friend WithEvents cboPrtReceptDate As System.Windows.Forms.ComboBox
End Class
