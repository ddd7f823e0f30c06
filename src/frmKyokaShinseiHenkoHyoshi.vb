' Edits one record of seven yes/no flags for a customer's data file. On load, the first matching
' row of the t33 table fills seven check boxes, and bEdit then tracks user changes. On save, the
' file's rows are replaced by one freshly inserted row inside a transaction. Each database pass
' runs in the same order: LockPrefCustomMDB, OpenDBPrefCustom, a UseID check, the work, then
' CloseDBPrefCustom and UnLockPrefCustomMDB. Close, print and preview all offer to save first when
' bEdit is set, and they use SaveData's result to decide whether to go on.
Option Strict On
Option Explicit On
Public Class frmKyokaShinseiHenkoHyoshi

    ''' <summary>
    ''' Must be set through SetCustID before the form loads, because Load, the applicant button and
    ''' printing all read it.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' Only passed on to the applicant-input routine.
    ''' </summary>
    Private PrefCode As Long
    ''' <summary>
    ''' True while Load fills the controls, so CheckedChanged ignores the programmatic changes and
    ''' Resize skips layout.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Set by any user check-box change and cleared only by a successful SaveData; it drives the
    ''' save prompts on close, print and preview.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' Holds the caption before the file-info suffix is added; InitPnlSheet shows it in lblTitle.
    ''' </summary>
    Private sDlgTitle As String
    ''' <summary>
    ''' Slot i holds chkTodoke i, whose Tag is also i (1 to 7), so the arrow-key handler can index
    ''' by Tag; the other slots stay Nothing.
    ''' </summary>
    Private chkKyokaShinseiHenkoHyoshi(8) As System.Windows.Forms.CheckBox

    Private Const tblName_KYOKA_SHINSEI_HENKO_HYOSHI As String = "t33_KYOKA_SHINSEI_HENKO_HYOSHI"
    Private Const tFld_Law11_1 As String = "Law11_1"
    Private Const tFld_Law11_2 As String = "Law11_2"
    Private Const tFld_Law11_3_1 As String = "Law11_3_1"
    Private Const tFld_Law11_3_2 As String = "Law11_3_2"
    Private Const tFld_Law11_4_1 As String = "Law11_4_1"
    Private Const tFld_Law11_4_2 As String = "Law11_4_2"
    Private Const tFld_Law11_5 As String = "Law11_5"
    Private Const tFld_Kisoku8 As String = "Kisoku8"
    ''' <summary>
    ''' Column names for the seven check boxes, read in LoadKyokaShinseiHenkoHyoshiData and written
    ''' in SaveKyokaShinseiHenkoHyoshiData in the same order.
    ''' </summary>
    Private Const tFld_Todoke1 As String = "Todoke1"
    Private Const tFld_Todoke2 As String = "Todoke2"
    Private Const tFld_Todoke3 As String = "Todoke3"
    Private Const tFld_Todoke4 As String = "Todoke4"
    Private Const tFld_Todoke5 As String = "Todoke5"
    Private Const tFld_Todoke6 As String = "Todoke6"
    Private Const tFld_Todoke7 As String = "Todoke7"

    'プロパティ
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            Me.CustID = Value
        End Set
    End Property

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Value As Long)
            Me.PrefCode = Value
        End Set
    End Property

    '申請者情報設定ボタン押下
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Nothing on this form is read or changed here; only CustID, the form's Name and PrefCode
        ' are handed over.
        Call mdlInputShinseisha.InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkTodoke1.KeyDown, chkTodoke2.KeyDown, chkTodoke3.KeyDown, chkTodoke4.KeyDown, chkTodoke5.KeyDown, chkTodoke6.KeyDown, chkTodoke7.KeyDown

        ' Enter handling for all seven boxes is left to the shared keyboard helper.
        Call basKeyBoardEvents.EnterKeyDown(e)

    End Sub

    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTodoke1.CheckedChanged, chkTodoke2.CheckedChanged, chkTodoke3.CheckedChanged, chkTodoke4.CheckedChanged, chkTodoke5.CheckedChanged, chkTodoke6.CheckedChanged, chkTodoke7.CheckedChanged

        ' Check states set by Load arrive while bLoad is True, so only user clicks mark the data
        ' as edited.
        If Me.bLoad = False Then
            Me.bEdit = True
        End If

    End Sub

    ''' <summary>
    ''' Up and Down move focus through the boxes by Tag and wrap at the ends, so the seven boxes
    ''' form a loop.
    ''' </summary>
    Private Sub chkShinseiKubun_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles chkTodoke1.PreviewKeyDown, chkTodoke2.PreviewKeyDown, chkTodoke3.PreviewKeyDown, chkTodoke4.PreviewKeyDown, chkTodoke5.PreviewKeyDown, chkTodoke6.PreviewKeyDown, chkTodoke7.PreviewKeyDown

        Dim nNum As Integer


        If e.KeyCode = Keys.Up Then

            ' Marking the arrow as an input key keeps the default focus navigation from acting on
            ' it as well.
            e.IsInputKey = True

            nNum = GetChkTag(sender)
            If nNum >= 2 And nNum <= 8 Then
                ' Up from Tag 3 selects slot 2, and Up from Tag 1 wraps to slot 7.
                chkKyokaShinseiHenkoHyoshi(nNum - 1).Select()
            ElseIf nNum = 1 Then
                chkKyokaShinseiHenkoHyoshi(7).Select()
            End If

        ElseIf e.KeyCode = Keys.Down Then

            e.IsInputKey = True

            ' Down from Tag 7 wraps to slot 1; a Tag of 0 from GetChkTag matches no branch, so
            ' focus stays put.
            nNum = GetChkTag(sender)
            If nNum >= 1 And nNum <= 6 Then
                chkKyokaShinseiHenkoHyoshi(nNum + 1).Select()
            ElseIf nNum = 7 Then
                chkKyokaShinseiHenkoHyoshi(1).Select()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the sender's Tag as an Integer, or 0 when the sender is not a CheckBox or the Tag
    ''' cannot convert; 0 matches no slot.
    ''' </summary>
    Private Function GetChkTag(ByVal sender As Object) As Integer

        Dim chk As System.Windows.Forms.CheckBox
        Dim nNum As Integer

        Try
            chk = DirectCast(sender, System.Windows.Forms.CheckBox)
            nNum = CInt(chk.Tag)
        Catch ex As Exception
            nNum = 0
        End Try

        GetChkTag = nNum

    End Function

    ''' <summary>
    ''' The steps run in order: set flags, fix the caption, lay out, convert dates, read the data,
    ''' wire the navigation array, then end the load phase.
    ''' </summary>
    Private Sub frmKyokaShinseiHenkoHyoshi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        Try
            ' bLoad is raised before any check box is filled, so CheckedChanged does not set bEdit
            ' during loading.
            bLoad = True
            bEdit = False

            ' The caption must be captured before the suffix is added, because InitPnlSheet copies
            ' sDlgTitle into lblTitle.
            sDlgTitle = Text
            Text = Text & GetFileInfoString()

            Call InitMnu()
            Call InitTlb()
            Call InitPnlSheet()

            ' ConvertErrorDate runs against the table for this CustID before the row is read;
            ' Using disposes it afterwards.
            Using conDate As New ConvertErrorDate
                conDate.CustID = CustID
                conDate.ConvertDate(tblName_KYOKA_SHINSEI_HENKO_HYOSHI)
                conDate.ConvertDate(tblName_KYOKA_SHINSEI_HENKO_HYOSHI)
            End Using

            ' A failed read only warns; the form stays open with the check boxes in their designer
            ' states.
            If LoadKyokaShinseiHenkoHyoshiData() = False Then
                MessageBox.Show("データを読み込めませんでした。" & ChrW(12288), "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' The array is filled only after loading; the navigation handlers rely on slot index
            ' matching the Tag set just below.
            chkKyokaShinseiHenkoHyoshi(1) = chkTodoke1
            chkKyokaShinseiHenkoHyoshi(2) = chkTodoke2
            chkKyokaShinseiHenkoHyoshi(3) = chkTodoke3
            chkKyokaShinseiHenkoHyoshi(4) = chkTodoke4
            chkKyokaShinseiHenkoHyoshi(5) = chkTodoke5
            chkKyokaShinseiHenkoHyoshi(6) = chkTodoke6
            chkKyokaShinseiHenkoHyoshi(7) = chkTodoke7

            For i = 1 To 7
                chkKyokaShinseiHenkoHyoshi(i).Tag = i
            Next

            chkTodoke1.Select()

            ' From here on, user clicks set bEdit and Resize re-centres the sheet.
            bLoad = False

        Catch ex As Exception
            ' bEdit is still False at this point, so the Close below brings up no save prompt.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frmKyokaShinseiHenkoHyoshi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim msg As String

        ' Yes saves, No closes without saving, and Cancel or a failed save keeps the form open.
        If bEdit = True Then
            msg = "編集されたデータを保存しますか？" & ChrW(12288)
            Select Case MessageBox.Show(msg, "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes
                    ' SaveData has already shown its own failure warning; cancelling the close
                    ' keeps the unsaved ticks on screen.
                    If SaveData() = False Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Re-centres pnlSheet and its shadow in pnlBase using the same rules as InitPnlSheet, but
    ''' leaves the shadow size alone. Any exception is swallowed.
    ''' </summary>
    Private Sub frmBetsutojiHyoshi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Skipped while minimised, when sizes are meaningless, and during Load, which lays out
            ' through InitPnlSheet.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            ' Scrolling is off while the sheet moves and is turned back on after the new position
            ' is set.
            pnlBase.AutoScroll = False
            With pnlSheet

                ' Centring needs a 20-pixel margin on each side: a 1000-wide base and an 800-wide
                ' sheet give Left = 100, while an 830-wide sheet gives 1000 < 870, so Left is
                ' pinned to 20.
                If pnlBase.Width > (.Width + 40) Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > (.Height + 40) Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis is pinned at 20, the centred axis is pulled in by 8; when
                ' both are pinned, both move to 10.
                If .Left > 20 And .Top = 20 Then .Left -= 8
                If .Left = 20 And .Top > 20 Then .Top -= 8
                If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

                ' The shadow sits 10 pixels right of and below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10

            End With
            pnlBase.AutoScroll = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, so the unsaved-data prompt still applies.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnExit.Click, mnuFileExit.Click
        Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnSave.Click, mnuFileSave.Click
        ' The result is ignored here, since SaveData warns on failure itself.
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPrint.Click, mnuFilePrint.Click
        Dim msg As String
        ' Yes saves first and stops if the save fails. No prints without saving. Cancel stops.
        If bEdit = True Then
            msg = "編集されたデータを保存してから印刷を行いますか？"
            Select Case MessageBox.Show(msg, "印刷前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then Exit Sub
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        '印刷
        PrintRootForm = Me
        ' The module-level print state is pointed at this form and customer just before
        ' PrintPreview is called.
        PrintCustID = Me.CustID

        ' The only argument that differs from the preview handler is the first one: True here,
        ' False there.
        Call PrintPreview(True, "*建設業許可申請書及び添付書類等の変更届*", "*建設業許可申請書及び添付書類等の変更届*", False)
    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbBtnPreview.Click, mnuFilePreview.Click
        Dim msg As String
        ' Same save-first prompt as printing: Yes saves and stops on failure, No goes on unsaved,
        ' and Cancel stops.
        If bEdit = True Then
            msg = "編集されたデータを保存してから印刷プレビューを表示しますか？"
            Select Case MessageBox.Show(msg, "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then Exit Sub
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        '印刷プレビュー
        PrintRootForm = Me
        PrintCustID = Me.CustID

        Call PrintPreview(False, "*建設業許可申請書及び添付書類等の変更届*", "*建設業許可申請書及び添付書類等の変更届*", False)
    End Sub

    ''' <summary>
    ''' Takes the menu images by key from frmIcon's shared image list; any failure is swallowed and
    ''' the items simply show no image.
    ''' </summary>
    Private Sub InitMnu()
        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar buttons use the same image keys as their menu items, and failures are swallowed in
    ''' the same way.
    ''' </summary>
    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does the first layout, docking pnlBase, and unlike Resize it also sizes the shadow and
    ''' centres the title; sDlgTitle must already be set.
    ''' </summary>
    Private Sub InitPnlSheet()
        pnlBase.Dock = DockStyle.Fill
        pnlBase.AutoScroll = False
        With pnlSheet
            If pnlBase.Width > (.Width + 40) Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > (.Height + 40) Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            If .Left > 20 And .Top = 20 Then .Left -= 8
            If .Left = 20 And .Top > 20 Then .Top -= 8
            If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10
            ' The shadow is sized only here, so later Resize calls just move it.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10

        End With
        ' Title centring: with a 700-wide sheet and a 300-wide label, Left = 200; a label as wide
        ' as the sheet is pinned at 20.
        With lblTitle
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' pnlTitleBack copies the label's size and sits 5 pixels right of and below it.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        pnlBase.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Returns True when the connection and query succeed, even if no row matches; False means the
    ''' read failed or the user cancelled reconnecting.
    ''' </summary>
    Private Function LoadKyokaShinseiHenkoHyoshiData() As Boolean

        Dim rs As ADODB.Recordset
        Dim lId As Double

        Dim msg As String
        Dim ret As Long

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' A result of 0 or less means the lock failed; the loop retries while the user keeps
            ' pressing OK, and Cancel unlocks and returns False.
            ret = LockPrefCustomMDB()
            If ret <= 0 Then
                msg = "データベースに接続できません。再接続を行いますか？" & ChrW(12288)
                Do
                    Select Case MessageBox.Show(msg, "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        Case Windows.Forms.DialogResult.OK
                            ret = LockPrefCustomMDB()
                        Case Else
                            UnLockPrefCustomMDB()
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Return False
                    End Select
                Loop While ret <= 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If
            rs = New ADODB.Recordset
            lId = GetDataFileID()
            ' Only UseID 1 or 2 is handled; any other value closes, unlocks and reports failure.
            If UseID = 1 OrElse UseID = 2 Then
                ' Reads only the rows for the current data file whose disabled column is 0.
                Dim strSQL = "SELECT * FROM " & tblName_KYOKA_SHINSEI_HENKO_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If
            ' Only the first row is used; with no row the check boxes keep their current states
            ' and the call still succeeds.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()

                With Me
                    chkTodoke1.Checked = LoadCheckState(rs, tFld_Todoke1)
                    chkTodoke2.Checked = LoadCheckState(rs, tFld_Todoke2)
                    chkTodoke3.Checked = LoadCheckState(rs, tFld_Todoke3)
                    chkTodoke4.Checked = LoadCheckState(rs, tFld_Todoke4)
                    chkTodoke5.Checked = LoadCheckState(rs, tFld_Todoke5)
                    chkTodoke6.Checked = LoadCheckState(rs, tFld_Todoke6)
                    chkTodoke7.Checked = LoadCheckState(rs, tFld_Todoke7)
                End With
            End If
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ' Each exit path, this catch included, closes the connection, unlocks and restores the
            ' cursor.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Replaces the data file's rows with one new row built from the check boxes. Everything runs
    ''' in one transaction, so a failure at any step rolls back and the old rows stay.
    ''' </summary>
    Private Function SaveKyokaShinseiHenkoHyoshiData() As Boolean

        Dim ret As Long
        Dim msg As String

        Dim buf As String
        Dim rtn As Boolean
        Dim lid As Double

        Dim strFldName() As String
        Dim strFldData() As String
        Dim blnNullData() As Boolean


        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' Uses the same lock retry loop as loading, but with the save caption.
            ret = LockPrefCustomMDB()
            If ret <= 0 Then
                msg = "データベースに接続できません。再接続を行いますか？" & ChrW(12288)
                Do
                    Select Case MessageBox.Show(msg, "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        Case Windows.Forms.DialogResult.OK
                            ret = LockPrefCustomMDB()
                        Case Else
                            UnLockPrefCustomMDB()
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Return False
                    End Select
                Loop While ret <= 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If
            lid = mdlRegConst.GetDataFileID
            If mdlRegConst.UseID <> 1 AndAlso mdlRegConst.UseID <> 2 Then
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If
            ' The delete and insert below commit or roll back together.
            CNPrefCustom.BeginTrans() ' トランザクション開始

            ' This delete has no disabled filter, so every row for the data file is removed,
            ' including disabled ones.
            buf = "DELETE FROM " & tblName_KYOKA_SHINSEI_HENKO_HYOSHI & MakeWHERESection(DataFileIDStr)
            CNPrefCustom.Execute(buf)
            If Err.Number = 0 Then

                ' A positive new ID is required before building the row; GetNewID is then called
                ' again to get the value that is stored.
                If mdlDBMain.GetNewID(tblName_KYOKA_SHINSEI_HENKO_HYOSHI, CNPrefCustom) > 0 Then

                    ' Three parallel arrays, indices 0 to 10, hold each field's name, its value
                    ' and its flag for MakeStrSQL_Insert.
                    ReDim strFldName(10)                    'フィールド名
                    strFldName(0) = "ID"
                    strFldName(1) = "vno"
                    strFldName(2) = "RecordUpdate"
                    strFldName(3) = "InetCheckDate"
                    strFldName(4) = tFld_Todoke1
                    strFldName(5) = tFld_Todoke2
                    strFldName(6) = tFld_Todoke3
                    strFldName(7) = tFld_Todoke4
                    strFldName(8) = tFld_Todoke5
                    strFldName(9) = tFld_Todoke6
                    strFldName(10) = tFld_Todoke7

                    ReDim strFldData(10)
                    ReDim blnNullData(10)

                    strFldData(0) = CStr(mdlDBMain.GetNewID(tblName_KYOKA_SHINSEI_HENKO_HYOSHI, CNPrefCustom))
                    blnNullData(0) = False                              'ID
                    strFldData(1) = "0"
                    blnNullData(1) = False
                    ' RecordUpdate is the only field given a True flag.
                    strFldData(2) = Now.ToString
                    blnNullData(2) = True
                    strFldData(3) = "NULL"
                    blnNullData(3) = False
                    ' Each check box is turned into its stored value by GetCheckState.
                    strFldData(4) = mdlDBMain.GetCheckState(chkTodoke1.Checked)
                    blnNullData(4) = False
                    strFldData(5) = mdlDBMain.GetCheckState(chkTodoke2.Checked)
                    blnNullData(5) = False
                    strFldData(6) = mdlDBMain.GetCheckState(chkTodoke3.Checked)
                    blnNullData(6) = False
                    strFldData(7) = mdlDBMain.GetCheckState(chkTodoke4.Checked)
                    blnNullData(7) = False
                    strFldData(8) = mdlDBMain.GetCheckState(chkTodoke5.Checked)
                    blnNullData(8) = False
                    strFldData(9) = mdlDBMain.GetCheckState(chkTodoke6.Checked)
                    blnNullData(9) = False
                    strFldData(10) = mdlDBMain.GetCheckState(chkTodoke7.Checked)
                    blnNullData(10) = False

                    ' The INSERT text is built with the data-file key as well as the field arrays.
                    buf = mdlDBMain.MakeStrSQL_Insert(tblName_KYOKA_SHINSEI_HENKO_HYOSHI, strFldName, strFldData, blnNullData, mdlRegConst.DataFileIDStr)

                    CNPrefCustom.Execute(buf)
                    ' The transaction is committed only when the insert succeeds; otherwise the
                    ' delete is rolled back too.
                    If Err.Number = 0 Then
                        CNPrefCustom.CommitTrans()
                        rtn = True
                    Else
                        Call Error_Trap()
                        CNPrefCustom.RollbackTrans()
                        rtn = False
                    End If
                Else
                    Call Error_Trap()
                    CNPrefCustom.RollbackTrans()
                    rtn = False
                End If
            Else
                Call Error_Trap()
                CNPrefCustom.RollbackTrans()
                rtn = False
            End If

            ' Shared cleanup runs after commit or rollback; rtn carries the outcome.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return rtn

        Catch ex As Exception
            ' On an exception the transaction is neither committed nor rolled back here; the
            ' connection is just closed and unlocked.
            Call Error_Trap()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the database save succeeds, and warns the user on failure; close,
    ''' print and preview rely on this result.
    ''' </summary>
    Private Function SaveData() As Boolean
        SaveData = True
        If SaveKyokaShinseiHenkoHyoshiData() = False Then
            MessageBox.Show("データを保存できませんでした。" & ChrW(12288), "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SaveData = False
        End If

        If SaveData = True Then
            ' Only a successful save clears bEdit and calls SaveRegFlag, so a failed save still
            ' triggers the prompt on close.
            bEdit = False
            Call SaveRegFlag()
        End If

    End Function

End Class
