Option Strict Off
Option Explicit On

Imports ADODB

''' <summary>
''' 証明願（兵庫）の入力画面。t28_SHOMEI_NEGAI に証明の使用目的と申請日を保存し、空欄のものは
''' 許可証明願（frmKyokaShomeiHyogo）の保存データから補う。
''' </summary>
Public Class frmShomeiNegaiHyogo

    '証明願 テーブル名（フィールド名は許可証明願と共通）
    Public Const tblName_SHOMEI_NEGAI As String = "t28_SHOMEI_NEGAI"

    ''' <summary>
    ''' Customer key set through SetCustID before the form loads. Load passes it to ConvertErrorDate
    ''' and LoadPrtSubmitDate, SaveShomeiNegaiData writes it to CustomerID, and printing hands it to
    ''' mdlPrintPreview.
    ''' </summary>
    Private CustID As Long

    'ロード中フラグ
    Private bLoad As Boolean
    '編集フラグ
    Private bEdit As Boolean
    'ダイアログタイトル
    Private sDlgTitle As String

    ''' <summary>
    ''' Text of txtSubmitDate when it gained focus. txtSubmitDate_Leave puts it back when the typed
    ''' entry cannot be converted.
    ''' </summary>
    Private sOldDate As String
    ''' <summary>
    ''' Name of the text box clicked last. textBox_Click selects all only when the click lands in a
    ''' different box than before.
    ''' </summary>
    Private sLastTextControl As String

    ''' <summary>
    ''' Write-only, so it must be assigned before the form is shown; Load reads CustID at once.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    Private Sub frmShomeiNegaiHyogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' While bLoad is True, Resize exits early and TextChanged does not set bEdit, so
            ' filling the boxes from the database does not count as an edit.
            bLoad = True
            bEdit = False

            ' The plain caption is kept before file info is appended; InitPnlSheet copies it into
            ' lblTitle, so this must run before InitPnlSheet.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            'メニューバー・ツールバーの初期化
            Me.InitMnu()
            Me.InitTlb()

            'シート基本情報設定
            Call InitPnlSheet()

            '申請日の印刷設定をコンボボックスに追加する
            Call InitCboPrtSubmitDate(Me.cboPrtShinseiDate)

            'データベースの日付を変換
            Using clsConvDate As New ConvertErrorDate
                ' Stored dates in the 証明願 table are converted before LoadShomeiNegaiData reads
                ' them.
                clsConvDate.CustID = Me.CustID
                Call clsConvDate.ConvertDate(tblName_SHOMEI_NEGAI)
            End Using

            '証明願のデータを読み込む
            If LoadShomeiNegaiData(tblName_SHOMEI_NEGAI) = False Then
                ' A failed read only shows a message; the form stays open with empty boxes, and
                ' the fallback below still runs.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '証明使用目的か申請日が空白なら許可証明願を参照する
            If Len(txtShiyoMokuteki.Text) <= 0 OrElse Len(txtSubmitDate.Text) <= 0 Then
                ' LoadShomeiNegaiData fills only boxes that are still empty, so values from t28
                ' win and the 許可証明願 table only fills gaps. For example, if 使用目的 was loaded but 申請日
                ' is blank, only the date is taken from the second table.
                If LoadShomeiNegaiData(frmKyokaShomeiHyogo.tblName_KYOKA_KAKUNINSHOMEI_MAIN) = False Then
                    MessageBox.Show("許可証明願から証明の使用目的、申請日を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            '申請日のデータを読み込む
            If LoadPrtSubmitDate(Me.cboPrtShinseiDate, Me.CustID) = True Then
                ' This runs after both loads, so the example label shows the final date with the
                ' loaded print setting.
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            Else
                MessageBox.Show("申請日の印刷設定を読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Selecting the date box fires its Enter handler, which records sOldDate for the first
            ' Leave.
            Me.txtSubmitDate.Select()
            ' bLoad is cleared only after every box is filled; from here on, text changes mark the
            ' form as edited.
            bLoad = False

        Catch ex As Exception
            ' The flag is reset before Close, so a failed init is not left in load mode. bEdit is
            ' still False, so FormClosing asks nothing.
            bLoad = False
            MessageBox.Show("画面の初期化に失敗しました。　" & ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

    Private Sub frmShomeiNegaiHyogo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Yes saves and closes, but a failed save cancels the close. No closes without saving, and
        ' Cancel keeps the form open.
        If Me.bEdit = True Then
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    If Me.SaveData() = False Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub

    Private Sub frmShomeiNegaiHyogo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Try
            ' Layout is skipped while minimized and during load; InitPnlSheet does the first
            ' placement.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Sub

            Me.pnlBase.AutoScroll = False
            With Me.pnlSheet
                ' The sheet is centered only when the base has more than 40 pixels to spare;
                ' otherwise it keeps a 20-pixel margin. Example: base 1000 and sheet 800 give Left
                ' 100, while base 830 gives Left 20.
                If Me.pnlBase.Width > .Width + 40 Then
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.pnlBase.Height > .Height + 40 Then
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis is centered, that offset is pulled back by 8. When neither
                ' fits, both margins drop to 10.
                If (.Left > 20 And .Top = 20) Then .Left = .Left - 8
                If (.Left = 20 And .Top > 20) Then .Top = .Top - 8
                If (.Left = 20 And .Top = 20) Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow only moves here; its size is set once in InitPnlSheet.
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With
            ' Auto-scroll stays off while the sheet moves and is turned back on afterwards.
            Me.pnlBase.AutoScroll = True

        Catch ex As Exception
        End Try

    End Sub

    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Enter, txtShiyoMokuteki.Enter
        Try
            Dim myTextBox As TextBox = CType(sender, TextBox)
            With myTextBox
                ' The date box gets IME off and keeps its current text for a possible revert; the
                ' purpose box gets hiragana input.
                If .Name = txtSubmitDate.Name Then
                    .ImeMode = ImeMode.Off
                    sOldDate = .Text
                Else
                    .ImeMode = ImeMode.Hiragana
                End If
                .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSubmitDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Leave
        Try
            With Me.txtSubmitDate
                ' An emptied date is left empty; SaveShomeiNegaiData then writes DBNull for it.
                If Len(.Text) <= 0 Then Exit Sub
                ' An empty result from ChangeJpDate is treated as a rejected entry, and the text
                ' from before focus comes back.
                .Text = ChangeJpDate(.Text)
                If Len(.Text) <= 0 Then
                    .Text = sOldDate
                End If
                ' The example label is refreshed whenever the date may have changed.
                Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.Click, txtShiyoMokuteki.Click
        Try
            Dim myTextBox As TextBox = CType(sender, TextBox)
            With myTextBox
                ' Only the first click after switching boxes selects all; later clicks in the same
                ' box just place the caret.
                If .Name <> sLastTextControl Then
                    sLastTextControl = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSubmitDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.DoubleClick
        Try
            ' The text returned by SelectDate, given the current text, replaces the box. This
            ' changes the text, so TextChanged marks the form as edited.
            Me.txtSubmitDate.Text = SelectDate(Me.txtSubmitDate.Text, 0, 0, 0, False)
            Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSubmitDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubmitDate.KeyDown
        ' Text boxes call ControlKeyDown with True and the combo box calls it with False.
        Call ControlKeyDown(e, True)
    End Sub

    Private Sub txtSubmitDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmitDate.KeyPress
        ' Enter and Escape characters are swallowed here; key handling for them is left to
        ' ControlKeyDown in KeyDown.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) OrElse _
           e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then e.Handled = True
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubmitDate.TextChanged, txtShiyoMokuteki.TextChanged
        If Me.bLoad = False Then Me.bEdit = True
    End Sub

    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrtShinseiDate.SelectedIndexChanged
        ' The print setting is saved at once through SavePrtSubmitDate, apart from SaveData. It
        ' does not set bEdit and is not covered by the close prompt.
        Call SetInputSubmitExample(Me.lblPrtShinseiDate, Me.txtSubmitDate.Text, Me.cboPrtShinseiDate.SelectedIndex)
        Call SavePrtSubmitDate(Me.cboPrtShinseiDate)
    End Sub

    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrtShinseiDate.KeyDown
        Call ControlKeyDown(e, False)
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click, _
                                                                                                      mnuFilePreview.Click, tlbBtnPreview.Click
        ' One handler serves print and preview; bPrint is True only for the print menu item and
        ' toolbar button.
        Dim bPrint As Boolean = (sender Is mnuFilePrint OrElse sender Is tlbBtnPrint)

        '編集している場合は保存するか問い合わせます
        If Me.bEdit = True Then
            ' No goes on to print or preview without saving; Yes followed by a failed save stops
            ' here.
            If MessageBox.Show(IIf(bPrint, "編集されたデータを保存してから印刷を行いますか？", "編集されたデータを保存してから印刷プレビューを表示しますか？"), _
                               IIf(bPrint, "印刷前データ保存", "印刷プレビュー前データ保存"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            End If
        End If

        ' The shared print settings are filled in before PrintPreview is called.
        mdlPrintPreview.PrintRootForm = Me
        mdlPrintPreview.PrintCustID = Me.CustID
        mdlPrintPreview.PrintPreview(bPrint, "証明願*", "証明願*", False)
    End Sub

    Private Sub InitMnu()
        Try
            ' Images come from frmIcon's image list; any failure is swallowed, so the menu items
            ' simply have no image.
            With My.Forms.frmIcon.imglstMain256
                Me.mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                Me.mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitTlb()
        Try
            With My.Forms.frmIcon.imglstMain256
                Me.tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                Me.tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                Me.tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                Me.tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the same placement as Resize, run during load when Resize is skipped. It also sizes
    ''' the shadow and centers the title.
    ''' </summary>
    Private Sub InitPnlSheet()
        With Me.pnlBase
            .Dock = DockStyle.Fill
            .AutoScroll = False
            With Me.pnlSheet
                If Me.pnlBase.Width > .Width + 40 Then
                    .Left = (Me.pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If Me.pnlBase.Height > .Height + 40 Then
                    .Top = (Me.pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                If (.Left > 20 And .Top = 20) Then .Left = .Left - 8
                If (.Left = 20 And .Top > 20) Then .Top = .Top - 8
                If (.Left = 20 And .Top = 20) Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow takes the sheet's size only here; Resize moves it but never resizes
                ' it.
                Me.pnlShadow.Size = .Size
                Me.pnlShadow.Left = .Left + 10
                Me.pnlShadow.Top = .Top + 10
            End With
            With Me.lblTitle
                .Text = sDlgTitle
                If Me.pnlSheet.Width > .Width Then
                    ' The title is centered within the sheet, or placed at 20 when wider.
                    ' pnlTitleBack sits 5 pixels right and down behind it.
                    .Left = (Me.pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                Me.pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With
            .AutoScroll = True
        End With
    End Sub

    '証明の使用目的・申請日を読み込む（空欄の項目だけ）。sTblName は証明願か許可証明願のテーブル
    Private Function LoadShomeiNegaiData(ByVal sTblName As String) As Boolean
        Dim lngResult As Long
        Dim rs As New ADODB.Recordset

        Try
            Cursor.Current = Cursors.WaitCursor
            ' The data path is set before the lock and open calls that follow.
            gstrDataPath = DataFolderPath

            ' A result of 0 or less means the lock failed. The user can retry until it succeeds;
            ' Cancel releases the lock and returns False.
            lngResult = LockPrefCustomMDB()
            If lngResult <= 0 Then
                Do
                    If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If

            ' Only UseID 1 or 2 is handled. Any other value closes the connection, unlocks, and
            ' returns False, just as a failed open does.
            If OpenDBPrefCustom() = False OrElse (UseID <> 1 AndAlso UseID <> 2) Then
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only rows matching MakeWHERESection(DataFileIDStr) with disabled = 0 are read, and
            ' only the first one is used.
            rs.Open("SELECT * FROM " & sTblName & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                ' Boxes that already hold text are left alone; this is what makes the second call
                ' from Load fill only the gaps.
                If Len(Me.txtShiyoMokuteki.Text) <= 0 Then
                    Me.txtShiyoMokuteki.Text = LoadData(rs, frmKyokaShomeiHyogo.tFld_ShiyoMokuteki)
                End If
                ' A null stored date is skipped. Otherwise the stored value goes through
                ' ConvertToDateFromNum before it is shown.
                If Len(Me.txtSubmitDate.Text) <= 0 AndAlso IsDBNull(rs.Fields(frmKyokaShomeiHyogo.tFld_SubmitDate).Value) = False Then
                    Me.txtSubmitDate.Text = ConvertToDateFromNum(CStr(rs.Fields(frmKyokaShomeiHyogo.tFld_SubmitDate).Value), False, False, False)
                End If
            End If
            rs.Close()

            ' Every exit path closes the connection and then unlocks, in this order.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' An exception returns False after the same cleanup, so the lock is not left held.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    '証明願のデータを保存する（先頭レコードを更新、なければ追加）
    Private Function SaveShomeiNegaiData() As Boolean
        Dim lngResult As Long
        Dim bAddNew As Boolean
        Dim rs As New ADODB.Recordset

        Try
            Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            lngResult = LockPrefCustomMDB()
            If lngResult <= 0 Then
                Do
                    If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngResult = LockPrefCustomMDB()
                Loop Until lngResult > 0
            End If

            If OpenDBPrefCustom() = False OrElse (UseID <> 1 AndAlso UseID <> 2) Then
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' The table is opened with an optimistic lock so it can be written. The filter is the
            ' same as in LoadShomeiNegaiData, so the row read is the row updated.
            rs.Open("SELECT * FROM " & tblName_SHOMEI_NEGAI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' The first matching row is updated, and a new row is added only when none exists.
            If Not rs.BOF And Not rs.EOF Then
                bAddNew = False
                rs.MoveFirst()
            Else
                bAddNew = True
                rs.AddNew()
            End If

            ' Each rs.Update(name, value) call assigns and saves that one field.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)
            ' The data file ID columns written depend on UseID: 1 uses DataFileID and
            ' DataFileIDStr, and 2 uses the _KY columns.
            If UseID = 1 Then
                rs.Update("DataFileID", GetDataFileID())
                rs.Update("DataFileIDStr", DataFileIDStr)
            Else
                rs.Update("DataFileID_KY", GetDataFileID())
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            End If
            rs.Update("page", 1)

            ' Field names come from frmKyokaShomeiHyogo, because both tables share them.
            Call UpdateData(rs, frmKyokaShomeiHyogo.tFld_ShiyoMokuteki, Me.txtShiyoMokuteki.Text)     '使用目的
            ' The trimmed text is stored only when IsDate2 accepts it; blank or rejected text
            ' stores DBNull. For example, "" becomes DBNull.
            If IsDate2(Trim(Me.txtSubmitDate.Text)) Then
                rs.Update(frmKyokaShomeiHyogo.tFld_SubmitDate, CDate2(Trim(Me.txtSubmitDate.Text)))  '申請日
            Else
                rs.Update(frmKyokaShomeiHyogo.tFld_SubmitDate, System.DBNull.Value)
            End If

            ' RecordUpdate gets the time of every save. InetCheckDate is cleared only on a new
            ' row, so an existing row keeps its value.
            rs.Update("RecordUpdate", Now)
            If bAddNew = True Then
                rs.Update("InetCheckDate", System.DBNull.Value)
            End If
            rs.Close()

            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On failure a message is shown and bEdit stays True. Callers rely on the result: FormClosing
    ''' cancels the close and printing stops.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim bRet As Boolean = True

        If SaveShomeiNegaiData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        End If

        If bRet = True Then
            ' The edit flag is cleared and SaveRegFlag runs only after a successful save.
            Me.bEdit = False
            Call SaveRegFlag()
        End If

        Return bRet
    End Function

End Class
