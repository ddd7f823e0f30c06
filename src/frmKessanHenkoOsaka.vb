' Shows one row of t27_KESSAN_HENKOTODOKE for the current customer as a sheet of four checkboxes
' and a pair of radio buttons, and saves, prints or previews it. On load the form lays out its
' panels and runs ConvertErrorDate for the table. It then reads the first row whose disabled
' column is 0 into the controls, between a database lock and unlock. Saving repeats the same lock,
' open, query and close sequence and updates the found row or adds one. The bLoad and bEdit flags
' are shared by every handler: bLoad blocks edit tracking and layout while loading, and bEdit
' decides whether closing, printing or previewing first asks to save.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class frmKessanHenkoOsaka

    '顧客ID
    Private CustID As Long

    ''' <summary>
    ''' Should be assigned before the form is shown, because the Load handler passes CustID to
    ''' ConvertErrorDate; saving writes it to CustomerID, and printing and the applicant button also
    ''' use it.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property

    '編集モードフラグ
    Private bLoad As Boolean
    ''' <summary>
    ''' bEdit becomes True when the user changes a checkbox or radio button after loading, and only
    ''' a successful SaveData clears it. bLoad is True only while the Load handler runs, so changes
    ''' made by loading are not counted as edits.
    ''' </summary>
    Private bEdit As Boolean
    '画面タイトル (フォームのText保存領域)
    Private sDlgTitle As String

    'テーブル名
    Private Const tblName_KESSAN_HENKOTODOKE As String = "t27_KESSAN_HENKOTODOKE"
    'フィールド名
    Private Const tFld_Kessan As String = "Kessan"
    ''' <summary>
    ''' These five constants are column names in the table; LoadCheckState reads each one into a
    ''' control and SaveCheckState writes it back.
    ''' </summary>
    Private Const tFld_ShiyoNinzu As String = "ShiyoNinzu"
    Private Const tFld_Teikan As String = "Teikan"
    Private Const tFld_Keishin As String = "Keishin"
    Private Const tFld_Hoken As String = "Hoken"

    '----------------------------------------------------------------------
    '   フォームロード
    '----------------------------------------------------------------------
    Private Sub frmKessanHenkoOsaka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Set first, so that CheckedChanged events raised when loaded values reach the
            ' controls, and Resize events raised by docking the panel, are ignored.
            bLoad = True
            bEdit = False
            'メニュー、ツールバー等の初期化
            sDlgTitle = Me.Text
            ' The plain title is kept in sDlgTitle before the file information is appended,
            ' because InitPnlSheet later shows the plain text in lblTitle; InitPnlSheet must
            ' therefore run after this line.
            Me.Text = Me.Text & GetFileInfoString()

            'メニュー初期化
            InitMnu()
            'ツールバー初期化
            InitTlb()
            'シートパネル初期化
            InitPnlSheet()

            'ID変換処理
            Using ced As New ConvertErrorDate
                ' ConvertErrorDate receives the customer and table name and runs before the row is
                ' read, so anything it changes in the table is already in place when
                ' LoadKessanHenkoTodokeData queries it.
                ced.CustID = CustID
                ced.ConvertDate(tblName_KESSAN_HENKOTODOKE)
            End Using

            'データ取得
            If LoadKessanHenkoTodokeData() = False Then
                ' A failed read only warns the user; the form stays open with the controls'
                ' designer values, and bEdit is still False, so closing without changes does not
                ' ask to save.
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            chkKessan.Select()
            ' Cleared only after the data are on the controls; from here on, any checkbox or radio
            ' change marks the form as edited.
            bLoad = False
        Catch ex As Exception
            ' Any exception during load shows the load message and closes the form without
            ' saving, so its defaults never replace the stored record.
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bLoad = False
            bEdit = False
            Me.Close()
        End Try
    End Sub

    '----------------------------------------------------------------------
    '   フォームのクローズ時
    '----------------------------------------------------------------------
    Private Sub frmKessanHenkoOsaka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Yes saves and No closes without saving. Only Cancel or a failed save keeps the form open.
        If bEdit = True Then
            'データ編集が行われていれば保存確認を行う
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                'データ保存
                If SaveData() = False Then
                    e.Cancel = True
                End If
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                'キャンセル
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '   サイズ変更時
    '----------------------------------------------------------------------
    Private Sub frmKessanHenkoOsaka_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '最小化されている場合は何もしない
        '初期処理中は何もしない
        Try
            ' Layout during load is skipped because InitPnlSheet has already placed the panels; a
            ' minimized window is skipped because its client size is not usable for centring.
            If (Me.WindowState = FormWindowState.Minimized) Or bLoad Then Exit Sub

            'sheetのサイズ変更の最中は凍結
            Me.pnlBase.AutoScroll = False
            'リサイズ処理
            With Me.pnlSheet
                ' The sheet is centred only when at least 20 pixels of margin remain on each side.
                ' Example: base 800 wide and sheet 600 wide gives Left = (800 - 600) \ 2 = 100;
                ' base 500 high and sheet 700 high gives Top = 20.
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

                ' When only one axis is centred, that axis moves 8 pixels toward the corner; in
                ' the example above Left becomes 92 while Top stays 20. When neither axis fits,
                ' both are pinned at 10. These rules repeat those in InitPnlSheet and must be
                ' changed together with them.
                If (.Left > 20) And (.Top = 20) Then
                    .Left = .Left - 8
                End If
                If (.Left = 20) And (.Top > 20) Then
                    .Top = .Top - 8
                End If
                If (.Left = 20) And (.Top = 20) Then
                    .Left = 10
                    .Top = 10
                End If

                '影の追随
                pnlShadow.Left = .Left + 10
                ' The shadow keeps its size from InitPnlSheet and is only moved here, so it stays
                ' offset 10 pixels right of and below the sheet.
                pnlShadow.Top = .Top + 10
            End With
            '凍結解除
            Me.pnlBase.AutoScroll = True

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    '----------------------------------------------------------------------
    '   チェックボックス変更時
    '----------------------------------------------------------------------
    Private Sub checkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKessan.CheckedChanged, chkHoken.CheckedChanged, _
                                                                                                            chkShiyoNinzu.CheckedChanged, chkTeikan.CheckedChanged, _
                                                                                                            rdoKeishinAri.CheckedChanged, rdoKeishinNashi.CheckedChanged
        ' Handles all four checkboxes and both radio buttons; any change after loading marks the
        ' data as edited.
        If bLoad = False Then bEdit = True
    End Sub
    '----------------------------------------------------------------------
    '   チェックボックス KeyDown時、Enterキー→Tabキー変換処理
    '----------------------------------------------------------------------
    Private Sub checkBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkKessan.KeyDown, chkHoken.KeyDown, _
                                                                                                                        chkShiyoNinzu.KeyDown, chkTeikan.KeyDown
        EnterKeyDown(e)
    End Sub

    '----------------------------------------------------------------------
    '   「申請者情報入力」クリック時
    '----------------------------------------------------------------------
    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        InputShinseishaData(CustID, Me.Name, 27)
    End Sub

    '----------------------------------------------------------------------
    '   「閉じる」メニュークリック時
    '----------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        ' Closing goes through FormClosing, so unsaved edits are still offered for saving.
        Me.Close()
    End Sub

    '----------------------------------------------------------------------
    '   「上書き保存」クリック時
    '   （メニュー・ツールバー）
    '----------------------------------------------------------------------
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        'データ保存
        SaveData()
    End Sub

    '----------------------------------------------------------------------
    '   「印刷」クリック時
    '----------------------------------------------------------------------
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' Yes saves first and gives up printing if the save fails. No prints without saving and
        ' leaves bEdit set, so the question is asked again on close. Cancel returns without
        ' printing.
        If bEdit = True Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The form and customer are stored in these shared values just before PrintPreview is
        ' called; the preview handler does the same, and the two differ only in the first argument
        ' to PrintPreview.
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(True, "*決算変更届　表紙*", "*決算変更届 表紙*", False)
    End Sub

    '----------------------------------------------------------------------
    '   「印刷プレビュー」クリック時
    '----------------------------------------------------------------------
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' Same choices as printing: Yes saves first and stops on failure, No continues without
        ' saving, Cancel returns.
        If bEdit = True Then
            Dim ret As DialogResult
            ret = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If ret = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then
                    Exit Sub
                End If
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        PrintPreview(False, "*決算変更届　表紙*", "*決算変更届 表紙*", False)
    End Sub

    '==============================================================================
    '   ルーチン
    '==============================================================================

    '----------------------------------------------------------------------
    '   メニュー初期化
    '----------------------------------------------------------------------
    Private Sub InitMnu()
        Try
            ' Both InitMnu and InitTlb take the same four images by key from frmIcon's shared
            ' list; an exception leaves the remaining images unset and is ignored.
            Dim iLst As ImageList = frmIcon.imglstMain256
            Me.mnuFileSave.Image = iLst.Images("IDM_MNUFILEOVWRITE")
            Me.mnuFilePrint.Image = iLst.Images("IDM_MNUFILEPRINT")
            Me.mnuFilePreview.Image = iLst.Images("IDM_MNUFILEPREV")
            Me.mnuFileExit.Image = iLst.Images("IDM_MNUFILEEXIT")
            iLst = Nothing
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    '----------------------------------------------------------------------
    '   ツールバー初期化
    '----------------------------------------------------------------------
    Private Sub InitTlb()
        Try
            Dim iLst As ImageList = frmIcon.imglstMain256
            Me.tlbBtnExit.Image = iLst.Images("IDM_MNUFILEEXIT")
            Me.tlbBtnSave.Image = iLst.Images("IDM_MNUFILEOVWRITE")
            Me.tlbBtnPrint.Image = iLst.Images("IDM_MNUFILEPRINT")
            Me.tlbBtnPreview.Image = iLst.Images("IDM_MNUFILEPREV")
            iLst = Nothing
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    '----------------------------------------------------------------------
    '   シートパネル初期化
    '----------------------------------------------------------------------
    Private Sub InitPnlSheet()

        'シートパネルの位置初期化
        Me.pnlBase.Dock = DockStyle.Fill
        ' Docking to Fill first gives pnlBase the form's client size, which the centring below
        ' measures; AutoScroll is off while the sheet moves and on again at the end.
        Me.pnlBase.AutoScroll = False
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

            ' Same corner rules as in the Resize handler, applied once so that the first layout
            ' matches later resizes.
            If (.Left > 20) And (.Top = 20) Then
                .Left = .Left - 8
            End If
            If (.Left = 20) And (.Top > 20) Then
                .Top = .Top - 8
            End If
            If (.Left = 20) And (.Top = 20) Then
                .Left = 10
                .Top = 10
            End If

            '影の初期化
            pnlShadow.Size = .Size
            ' The shadow's size is copied from the sheet only here; Resize only moves it.
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        'シート見出し初期化
        With Me.lblTitle
            .Text = sDlgTitle
            ' The title is centred horizontally within the sheet, or placed 20 pixels from its
            ' left when wider, and its backing panel is offset 5 pixels right and down to act as a
            ' shadow.
            If Me.pnlSheet.Width > .Width Then
                .Left = (Me.pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        Me.pnlBase.AutoScroll = True
    End Sub

    '----------------------------------------------------------------------
    '   決算変更届データを取得
    '----------------------------------------------------------------------
    Private Function LoadKessanHenkoTodokeData() As Boolean

        ' Runs lock, open, query, read, close, unlock in that order; every early return and the
        ' exception path close and unlock what was opened, so the lock is released on all paths.
        Try
            Dim ret As DialogResult

            'マウスポインタを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            'Lock状態にする
            gstrDataPath = mdlDBMain.DataFolderPath
            'Lock
            Dim sec As Long = LockPrefCustomMDB()
            ' A result of zero or less is treated as a failed lock. OK retries, and any other
            ' answer unlocks and returns False; the loop ends only when the lock result becomes
            ' positive.
            If sec <= 0 Then
                Do
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                          "データ読込", MessageBoxButtons.OKCancel, _
                                          MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    sec = LockPrefCustomMDB()
                Loop While sec <= 0
            End If

            'DBオープン
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset

            Dim dataFileID As Double = GetDataFileID()

            'レコードセット作成
            'UseIDの値で検索対象フィールドを変える
            '0なら何もしない、1なら共通データＩＤ、2なら決算データＩＤ
            If (UseID = 1) OrElse (UseID = 2) Then
                ' The row is chosen by the WHERE section built from DataFileIDStr, with disabled =
                ' 0 appended as an extra AND condition; the cursor is read-only because this pass
                ' only reads.
                rs.Open("SELECT * FROM " & tblName_KESSAN_HENKOTODOKE & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                        CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                ' UseID values other than 1 or 2 give no query at all, and loading fails.
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコード取得

            If rs.BOF = False And rs.EOF = False Then

                'レコードあり
                rs.MoveFirst()

                ' Only the first matching row is used. When none exists the controls keep their
                ' designer values and the function still returns True, so the user starts from
                ' those defaults.
                chkKessan.Checked = LoadCheckState(rs, tFld_Kessan)
                chkShiyoNinzu.Checked = LoadCheckState(rs, tFld_ShiyoNinzu)
                chkTeikan.Checked = LoadCheckState(rs, tFld_Teikan)
                chkHoken.Checked = LoadCheckState(rs, tFld_Hoken)

                ' One Keishin column drives two radio buttons; both are set explicitly so that
                ' exactly one is checked after loading.
                If LoadCheckState(rs, tFld_Keishin) Then
                    rdoKeishinAri.Checked = True
                    rdoKeishinNashi.Checked = False
                Else
                    rdoKeishinAri.Checked = False
                    rdoKeishinNashi.Checked = True
                End If

            End If

            Call rs.Close()

            'DBクローズ
            CloseDBPrefCustom()
            'アンロック
            UnLockPrefCustomMDB()
            'マウスポインタを戻す
            Cursor.Current = Cursors.Default

            ' True means the read finished, whether or not a row was found.
            Return True

        Catch ex As Exception
            '例外が発生した時の処理
            CloseDBPrefCustom()
            ' Any exception during the read closes the database, unlocks, restores the cursor and
            ' reports failure to the Load handler.
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return False
        End Try

    End Function

    '----------------------------------------------------------------------
    '   決算変更届データを保存
    '----------------------------------------------------------------------
    Private Function SaveKessanHenkoTodokeData() As Boolean

        ' Follows the same lock, open and query sequence as LoadKessanHenkoTodokeData, but the
        ' recordset is opened for writing.
        Try
            Dim bAddNew As Boolean

            'マウスポインタを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            'Lock状態にする
            gstrDataPath = mdlDBMain.DataFolderPath
            'Lock
            Dim sec As Long = LockPrefCustomMDB()
            If sec <= 0 Then
                Dim ret As DialogResult

                Do
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                          "データ保存", MessageBoxButtons.OKCancel, _
                                          MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    sec = LockPrefCustomMDB()
                Loop While sec <= 0
            End If

            'DBオープン
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset

            Dim dataFileID As Double = GetDataFileID()

            'レコードセット作成
            'UseIDの値で検索対象フィールドを変える
            '0なら何もしない、1なら共通データＩＤ、2なら決算データＩＤ
            If (UseID = 1) OrElse (UseID = 2) Then
                ' The query matches the one used for loading, so the same row that was shown is
                ' updated; an optimistic lock allows writes through the recordset.
                rs.Open("SELECT * FROM " & tblName_KESSAN_HENKOTODOKE & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", _
                        CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            'レコード取得

            If rs.BOF = False And rs.EOF = False Then

                'レコードあり
                '編集モード開始
                bAddNew = False

                ' An existing matching row is edited in place; only its first row is written.
                rs.MoveFirst()
            Else

                bAddNew = True
                ' With no matching row, a new row is added and filled by the Update calls below.
                rs.AddNew()
            End If

            '各項目のセット

            '無効フラグ
            rs.Update("disabled", 0)

            '顧客ID
            rs.Update("CustomerID", CustID)

            '共通データＩＤor決算データＩＤの使用区分は?
            If UseID = 1 Then

                '共通データID
                rs.Update("DataFileID", dataFileID)
                ' Which ID columns receive the data file ID depends on UseID: 1 writes DataFileID
                ' and DataFileIDStr, 2 writes the _KY pair. The query's WHERE section is built
                ' from DataFileIDStr in both cases.
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then

                '決算データID
                rs.Update("DataFileID_KY", dataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                '共通データＩＤ・決算データＩＤのどちらも未使用時
                CloseDBPrefCustom()
                ' Reached only when UseID is neither 1 nor 2, which the earlier query branch has
                ' already rejected.
                UnLockPrefCustomMDB()

                Return False
            End If

            '各チェックボックス、ラジオボタンの保存
            SaveCheckState(rs, tFld_Kessan, chkKessan.Checked)
            SaveCheckState(rs, tFld_ShiyoNinzu, chkShiyoNinzu.Checked)
            SaveCheckState(rs, tFld_Teikan, chkTeikan.Checked)
            SaveCheckState(rs, tFld_Hoken, chkHoken.Checked)

            ' Keishin is written only when one of its radio buttons is checked; with neither
            ' checked the column is left as it is.
            If rdoKeishinAri.Checked Then
                SaveCheckState(rs, tFld_Keishin, True)
            ElseIf rdoKeishinNashi.Checked Then
                SaveCheckState(rs, tFld_Keishin, False)
            End If

            'タイムスタンプ
            rs.Update("RecordUpdate", Now)

            ' InetCheckDate is cleared only on newly added rows; existing rows keep their stored
            ' value.
            If bAddNew = True Then
                'インターネット端末用チェック変更日
                rs.Update("InetCheckDate", System.DBNull.Value)
            End If

            Call rs.Close()

            'DBクローズ
            CloseDBPrefCustom()
            'アンロック
            UnLockPrefCustomMDB()
            'マウスポインタを戻す
            Cursor.Current = Cursors.Default

            ' True only when every field write finished without an exception.
            Return True

        Catch ex As Exception
            '例外が発生した時の処理
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            Return False
        End Try

    End Function

    '----------------------------------------------------------------------
    '   決算変更届データを保存し、終了処理を行う関数
    '----------------------------------------------------------------------
    Private Function SaveData() As Boolean
        ' Called by the save menu and toolbar, by FormClosing and by print and preview. It shows
        ' the failure message itself, so callers only decide whether to continue.
        Dim ret As Boolean = True

        If SaveKessanHenkoTodokeData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End If

        If ret Then
            'データ保存に成功している場合
            '編集フラグ初期化
            bEdit = False
            ' bEdit is cleared and SaveRegFlag called only after a successful save; after a
            ' failure the edits stay marked, so closing asks again.
            Call SaveRegFlag()
        End If

        Return ret
    End Function

End Class
