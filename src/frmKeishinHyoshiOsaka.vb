' Edits one two-choice setting, stored in the t27_KEISHIN_HYOSHI table for the customer passed in
' through SetCustID, and offers save, print and preview for it. Load corrects bad dates, lays out
' the sheet panel and reads the stored value into two radio buttons. Saving writes the choice back
' as 1 or 2. The bLoad flag keeps radio events and Resize quiet during setup, and bEdit tracks
' unsaved changes so that closing, printing and previewing can offer to save first. Both database
' routines lock the database, open it, work on one recordset and release the lock on every exit
' path.
Imports ADODB

Public Class frmKeishinHyoshiOsaka

    ''' <summary>
    ''' Customer key. It must be set before the form loads, because Load passes it to the date
    ''' conversion and saving writes it to CustomerID.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' True while Load runs. Radio CheckedChanged and Resize ignore their events while it is set,
    ''' so setting up the form in code does not mark it as edited.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Set by any radio change after load and cleared by a successful SaveData or a load error.
    ''' Closing, Print and Preview ask about saving only while it is True.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' Form caption captured before the file info suffix is appended. InitPnlSheet shows it in
    ''' lblTitle.
    ''' </summary>
    Private sDlgTitle As String

    Private Const tblName_KEISHIN_HYOSHI As String = "t27_KEISHIN_HYOSHI"

    Private Const tFld_TsuchishoSofu As String = "TsuchishoSofu"          '通知書送付
    Public WriteOnly Property SetCustID() As Long    ' 顧客ID(WRITE ONLY)
        Set(ByVal Value As Long)
            Me.CustID = Value
        End Set
    End Property

    ' フォームのLoadイベント
    Private Sub frmKeishinHyoshiOsaka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bLoad = True
            bEdit = False
            sDlgTitle = Me.Text
            ' The caption must be stored in sDlgTitle before this append, so the sheet title shows
            ' the plain caption.
            Me.Text = Me.Text & GetFileInfoString()

            InitMnu()
            InitTlb()

            'pnlSheetの配置
            InitPnlSheet()

            ' These defaults remain if no record exists or its TsuchishoSofu field is null,
            ' because the load then leaves the buttons unchanged.
            rdoAri.Checked = False
            rdoNashi.Checked = True

            ' Runs before LoadKeishinHyoshiData, so the record has already been corrected when it
            ' is read.
            Using cv As New ConvertErrorDate             '強制型変換時、エラーとなってしまったDate型の値を、初期値(1900/01/01)セットする
                cv.CustID = CustID
                cv.ConvertDate(tblName_KEISHIN_HYOSHI)
            End Using

            ' A False result only shows a message: the form stays open with the default choice and
            ' bEdit still False.
            If LoadKeishinHyoshiData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            pnlSheet.Select()
            ' Cleared last, so Resize events and radio changes raised during setup are all
            ' ignored.
            bLoad = False
        Catch ex As Exception
            ' Clear the flag on failure too. The partly loaded form is then closed without saving,
            ' so its defaults never replace the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    ' フォームのClosingイベント
    Private Sub frmKeishinHyoshiOsaka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Yes closes only if the save succeeds, No closes and discards the edit, and Cancel keeps
        ' the form open.
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", _
                                        "データ保存", _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then e.Cancel = True

                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True

            End Select
        End If
    End Sub

    ' フォームのResizeイベント
    Private Sub frmKeishinHyoshiOsaka_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Skipping while minimized avoids placing the sheet against a collapsed client area.
            If WindowState = FormWindowState.Minimized Or bLoad Then Return
            With pnlBase
                ' Scrolling is turned off while the panels move and turned back on afterwards, so
                ' the offsets are measured against the unscrolled area.
                .AutoScroll = False
            End With

            With pnlSheet
                ' The sheet is centered only if at least 20 px are left on each side. For example,
                ' with base width 1000 and sheet width 800, 1000 > 840, so Left = 100. With sheet
                ' width 970, Left = 20.
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis fits, the centered axis is moved 8 px toward the origin. When
                ' neither axis fits, both are pulled in to 10.
                If .Left > 20 And .Top = 20 Then .Left -= 8
                If .Left = 20 And .Top > 20 Then .Top -= 8
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If

                ' The shadow keeps a 10 px offset down and to the right of the sheet. Its size is
                ' set only in InitPnlSheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With

            pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try

    End Sub

    ' RadioButtonのカスタマイズ
    Private Sub radioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAri.CheckedChanged, rdoNashi.CheckedChanged
        ' Setting the buttons in code during load also raises this event, which is why bLoad is
        ' checked here.
        If Not bLoad Then bEdit = True
    End Sub

    Private Sub radioButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoAri.KeyDown, rdoNashi.KeyDown
        EnterKeyDown(e)
    End Sub

    ' 申請者情報入力ボタン
    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, 27)
    End Sub

    ' 閉じるメニューの処理
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    ' 上書き保存メニューの処理
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        ' The result is not used here. SaveData already shows its own failure message.
        SaveData()
    End Sub

    'データの保存処理
    Private Function SaveData() As Boolean
        '保存処理
        SaveData = True
        ' SaveKeishinHyoshiData reports failure only as False, so this message is the user's only
        ' sign that the save failed.
        If SaveKeishinHyoshiData() = False Then
            MessageBox.Show("データを保存できませんでした。　", _
                            "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If
        If SaveData = True Then
            bEdit = False
            ' Called only after a successful save, and after bEdit has been cleared.
            Call SaveRegFlag()
        End If
    End Function

    '印刷メニューの処理
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' Yes prints only after a successful save, and Cancel aborts. No prints without saving and
        ' leaves bEdit set.
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                        "印刷前データ保存", _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    If SaveData() = False Then Return

                Case DialogResult.Cancel
                    Return
            End Select
        End If
        ' 印刷の実行
        PrintRootForm = Me
        PrintCustID = CustID
        ' Print passes True as the first argument and Preview passes False. Both use the same
        ' title strings.
        PrintPreview(True, "*経営規模等評価申請書　表紙*", "*経営規模等評価申請書 表紙*", False)

    End Sub

    ' 印刷プレビューメニューの処理
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        If bEdit Then
            Select Case MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                        "印刷プレビュー前データ保存", _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    If SaveData() = False Then Return

                Case DialogResult.Cancel
                    Return
            End Select
        End If
        ' 印刷プレビューの実行
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*経営規模等評価申請書　表紙*", "*経営規模等評価申請書 表紙*", False)
    End Sub

    ' Form_Loadでメニューにアイコンを読み込み
    Private Sub InitMnu()
        ' Any error while fetching the images is caught and ignored, so a missing image key leaves
        ' the menu usable without icons.
        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images.Item("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images.Item("IDM_MNUFILEEXIT")
            End With
        Catch ex As Exception
        End Try
    End Sub

    ' Form_Loadでツールバーにアイコンを読み込み
    Private Sub InitTlb()
        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images.Item("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images.Item("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception
        End Try

    End Sub

    ' pnlSheetの配置

    Private Sub InitPnlSheet()
        ' Docking first lets pnlBase take the form's client size before the centering below reads
        ' its Width and Height.
        With pnlBase
            .Dock = DockStyle.Fill
            .AutoScroll = False
        End With

        With pnlSheet
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            If .Left > 20 And .Top = 20 Then .Left -= 8
            If .Left = 20 And .Top > 20 Then .Top -= 8
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If

            ' Only here is the shadow sized to match the sheet. Resize only moves it.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' Centers the title inside the sheet. For example, sheet width 800 and label width 300
            ' give Left = 250. If the label is wider than the sheet, Left falls back to 20.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backing panel sits 5 px down and right of the label, with the same size.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub

#Region " データベース操作 "

    Private Function LoadKeishinHyoshiData() As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath                'データベースオブジェクトのデータフォルダの設定
            ' データベースのロックを試みる
            Dim lngRet As Long
            ' A positive return from LockPrefCustomMDB means the lock was obtained. OK on the
            ' prompt retries without limit, and any other answer gives up after calling
            ' UnLockPrefCustomMDB.
            Do
                lngRet = LockPrefCustomMDB()
                If lngRet > 0 Then Exit Do
                Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                            "データ読込", _
                                            MessageBoxButtons.OKCancel, _
                                            MessageBoxIcon.Exclamation)
                    Case Windows.Forms.DialogResult.OK
                    Case Else
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                End Select
            Loop

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New Recordset
            'レコードセット取得
            Dim dblDataFileID As Double = GetDataFileID()

            ' Only UseID 1 and 2 are handled. Any other value closes the database, releases the
            ' lock and reports failure.
            If UseID = 1 OrElse UseID = 2 Then
                Dim strSQL As String = "SELECT * FROM " & tblName_KEISHIN_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the first matching row that is not disabled is read.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                With rs

                    If Not IsDBNull(.Fields(tFld_TsuchishoSofu).Value) Then
                        ' A stored 1 selects rdoAri, and any other non-null value selects
                        ' rdoNashi. Saving writes 2 for rdoNashi.
                        If CInt(.Fields(tFld_TsuchishoSofu).Value) = 1 Then
                            rdoAri.Checked = True
                            rdoNashi.Checked = False
                        Else
                            rdoAri.Checked = False
                            rdoNashi.Checked = True
                        End If
                    End If


                End With
            End If
            rs.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates the first matching row that is not disabled, or adds one if none exists. It writes
    ''' the keys, the radio choice and the update time, and returns False on any failure.
    ''' </summary>
    Private Function SaveKeishinHyoshiData() As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath                'データベースオブジェクトのデータフォルダの設定
            ' データベースのロックを試みる
            Dim lngRet As Long
            Do
                lngRet = LockPrefCustomMDB()
                If lngRet > 0 Then Exit Do
                Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                            "データ保存", _
                                            MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    Case Windows.Forms.DialogResult.OK
                    Case Else
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                End Select
            Loop

            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New Recordset
            'レコードセット取得
            Dim bNew As Boolean
            Dim dblDataFileID As Double = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                Dim strSQL As String = "SELECT * FROM " & tblName_KEISHIN_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Opened with optimistic locking, unlike the read-only load, so the row can be
                ' written.
                rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' An empty result means no record exists for this data file yet, so a new row is added
            ' and flagged with bNew.
            If Not rs.BOF And Not rs.EOF Then
                bNew = False
                rs.MoveFirst()
            Else
                bNew = True
                rs.AddNew()
            End If

            ' Each Update(field, value) call on an ADO Recordset assigns that field and saves the
            ' current row. The fields are therefore written one after another, not as one change.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            ' UseID chooses which pair of data file columns receives the ID. Both cases write the
            ' same GetDataFileID value and DataFileIDStr.
            If UseID = 1 Then
                rs.Update("DataFileID", dblDataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", dblDataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' Stored as 1 when rdoAri is checked and 2 otherwise, matching the load, which treats
            ' only 1 as rdoAri.
            If rdoAri.Checked Then
                rs.Update(tFld_TsuchishoSofu, 1)
            Else
                rs.Update(tFld_TsuchishoSofu, 2)
            End If

            rs.Update("RecordUpdate", Now())
            ' InetCheckDate is set to null only on a newly added row. An existing row keeps its
            ' value.
            If bNew Then rs.Update("InetCheckDate", DBNull.Value)


            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

#End Region

End Class
