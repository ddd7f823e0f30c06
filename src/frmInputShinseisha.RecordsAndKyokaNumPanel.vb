' Partial form code that lays out the permit number panel and supports data entry.
' InitKyokaNumPanel first makes every control inside pnlKyokaNum visible, then hides and moves
' controls for one pnlKyokaNumFormatStyle value. SetSelect walks a control tree to put focus on
' the control whose TabIndex is 1. SetShinseiSaki turns the code typed in txtMAndGCode into the
' destination name shown in lblMAndGName. The two structures group applicant and contact fields,
' with postal, phone, fax and corporate numbers each held as separate string parts.
Partial Public Class frmInputShinseisha
    Inherits System.Windows.Forms.Form

    Private Structure SHINSEISYA_REC
        Public Address As String
        Public AddressKana As String
        Public CorpName As String
        Public CorpNameKana As String
        Public Post As String
        Public ApfName As String
        Public ApfNameKana As String
        Public PostalCode0 As String
        Public PostalCode1 As String
        Public PhoneNum0 As String
        Public PhoneNum1 As String
        Public PhoneNum2 As String
        Public Fax0 As String
        Public Fax1 As String
        Public Fax2 As String
        Public Pmt0 As Long
        Public Pmt1 As Long
        Public PmtYear As String
        Public PmtNo As String
        Public TAddress As String
        Public City As String
        Public Hojin As Long
        Public Kojin As Long
        Public KengyoNaiyo As String
        Public CorpNum0 As String
        Public CorpNum1 As String
        Public CorpNum2 As String
        Public DaijinChiji As Long
        Public MandGcode As String
        Public PmtDate As String
    End Structure

    Private Structure SHINSEISYACH_REC
        Public ChPost As String
        Public ChName As String
        Public ChPhoneNum0 As String
        Public ChPhoneNum1 As String
        Public ChPhoneNum2 As String
        Public ChFax0 As String
        Public ChFax1 As String
        Public ChFax2 As String
        Public ChOffice As String
        Public ChAddress As String
        Public ChBrought As String
    End Structure

    ''' <summary>
    ''' Member order matters because InitKyokaNumPanel takes a plain Integer: LongStyle is 0 and
    ''' FullStyle is 5.
    ''' </summary>
    Private Enum pnlKyokaNumFormatStyle
        LongStyle
        ShortStyle
        PmtNoOnly
        MAndGCode
        DOrCAndPmtNo
        FullStyle
    End Enum

    ''' <summary>
    ''' Only Visible is reset before each layout, so Left and TabIndex changes from an earlier call
    ''' stay in place, and a number outside the enum leaves every control visible with nothing
    ''' moved.
    ''' </summary>
    Private Sub InitKyokaNumPanel(ByVal FormatStyleNum As Integer)
        '-----------------------------------------
        '許可等区分番号の表示スタイルを設定する
        '
        '   FormatStyleNum  : スタイル番号（Enum pnlKyokaNumFormatStyleの要素番号を指定)
        '-----------------------------------------
        Dim ctrlList() As Control
        Dim EachCtrl As Control
        Dim i As Integer


        ' Showing every control first lets a later call bring back controls that an earlier style
        ' hid.
        ctrlList = mdlFunctionCommon.GetAllControls(Me.pnlKyokaNum)
        For Each EachCtrl In ctrlList
            EachCtrl.Visible = True
        Next EachCtrl

        Select Case FormatStyleNum
            Case pnlKyokaNumFormatStyle.LongStyle
                txtMAndGCode.Visible = False
                lblMAndGName.Visible = False
                lblKyokaHyphen.Visible = False
                lblKyoka.Visible = False
                ' The combo takes the code box's slot, and pnlPmt sits 10 pixels to the combo's
                ' right.
                cboDaijinChiji.Left = txtMAndGCode.Left
                pnlPmt.Left = cboDaijinChiji.Left + cboDaijinChiji.Width + 10

            Case pnlKyokaNumFormatStyle.ShortStyle
                lblMAndGName.Visible = False
                lblKyokaHyphen.Visible = False
                lblKyoka.Visible = False
                cboDaijinChiji.Visible = False
                txtMAndGCode.Visible = False
                pnlPmt.Left = txtMAndGCode.Left

            Case pnlKyokaNumFormatStyle.PmtNoOnly
                pnlPmt.Left = txtMAndGCode.Left
                pnlPmtNum.Left = lblRounds.Left
                lblMAndGName.Visible = False
                lblKyoka.Visible = False
                cboDaijinChiji.Visible = False
                txtMAndGCode.Visible = False
                lblKyokaHyphen.Visible = False
                pnlPermit.Visible = False
                lblRounds.Visible = False

            Case pnlKyokaNumFormatStyle.MAndGCode
                cboDaijinChiji.Visible = False
                lblRounds.Visible = False
                pnlPermit.Visible = False
                lblPmtNo.Visible = False
                ' In this style the code box and its name label stay visible, and pnlPmt starts at
                ' the code box's right edge.
                pnlPmt.Left = txtMAndGCode.Right

            Case pnlKyokaNumFormatStyle.DOrCAndPmtNo
                txtMAndGCode.Visible = False
                lblMAndGName.Visible = False
                lblKyokaHyphen.Visible = False
                lblKyoka.Visible = False
                lblRounds.Visible = False
                pnlPermit.Visible = False
                cboDaijinChiji.Left = txtMAndGCode.Left
                pnlPmt.Left = cboDaijinChiji.Left + cboDaijinChiji.Width + 10
                pnlPmtNum.Left = lblRounds.Left

            Case pnlKyokaNumFormatStyle.FullStyle
                lblMAndGName.Visible = False
                lblKyokaHyphen.Visible = False
                lblKyoka.Visible = False
                ' The combo must take txtMAndGCode's old Left before the text box moves. For
                ' example, Left 20 and combo Width 80 put the text box at 110.
                cboDaijinChiji.Left = txtMAndGCode.Left
                txtMAndGCode.Left = cboDaijinChiji.Left + cboDaijinChiji.Width + 10
                ' Swapping the tab indexes makes tabbing follow the new left-to-right order.
                i = cboDaijinChiji.TabIndex
                cboDaijinChiji.TabIndex = txtMAndGCode.TabIndex
                txtMAndGCode.TabIndex = i

        End Select
    End Sub

    ''' <summary>
    ''' Depth-first search. A direct child with TabIndex 1 is selected and returned. Otherwise only
    ''' children that contain focus are searched, and a match inside one returns that child, not the
    ''' inner control. Nothing is returned when no child matches.
    ''' </summary>
    Private Function SetSelect(ByVal parentControl As Control) As Control
        '-----------------------------------------------------------
        '各種データ入力時にフォーカスをセットするコントロールを探す
        '-----------------------------------------------------------
        Dim ctrl, findCtrl As Control

        For Each ctrl In parentControl.Controls
            If ctrl.TabIndex = 1 Then
                ctrl.Select()
                Return ctrl
            End If

            If ctrl.ContainsFocus Then
                findCtrl = SetSelect(ctrl)
                If Not findCtrl Is Nothing Then
                    findCtrl.Select()
                    Return ctrl
                End If
            End If
        Next ctrl

        Return Nothing
    End Function

    Private Sub SetShinseiSaki()
        '--------------------------------
        '申請先名を取得する
        '--------------------------------
        Dim code As Long
        ' Non-numeric text leaves code at 0, and that 0 is looked up as it is. Only a typed
        ' numeric 0 becomes 100, so "0" looks up 100 and "12" looks up 12.
        If IsNumeric(txtMAndGCode.Text) Then
            code = txtMAndGCode.Text
            If code = 0 Then
                code = 100
            End If
        End If
        lblMAndGName.Text = mdlPrefConst.GetShinseiSaki(code)
    End Sub


End Class
