Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    '最後にクリックしたテキストボックス名
    Private sSelectedTextBoxName As String

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click
        Call SaveData()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click
        Dim Result As System.Windows.Forms.DialogResult

        ' Only an edited form prompts, and only Yes and No are offered. No prints what is on
        ' screen without saving. Yes with a failed SaveData leaves before any print settings are
        ' touched.
        If bEdit = True Then
            Result = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If Result = System.Windows.Forms.DialogResult.Yes Then  'データを保存する
                If SaveData() = False Then Exit Sub
            End If
        End If

        ' PrintRootForm and PrintCustID are shared values assigned just before PrintPreview, so
        ' the call sees this form and its customer. The True first argument is what suppresses the
        ' preview window.
        PrintRootForm = Me  '現在のフォームインスタンスをセットする
        PrintCustID = CustID
        '印刷プレビュー画面を表示しない
        Call PrintPreview(True, "*許可証明願*", "*許可証明願*", False)
    End Sub

    ''' <summary>
    ''' This follows the same save prompt and setup as mnuFilePrint_Click. It differs only in
    ''' passing False to PrintPreview, so the preview window is shown.
    ''' </summary>
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click
        Dim Result As System.Windows.Forms.DialogResult

        If bEdit = True Then
            Result = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If Result = System.Windows.Forms.DialogResult.Yes Then  'データを保存する
                If SaveData() = False Then Exit Sub
            End If
        End If

        PrintRootForm = Me  '現在のフォームインスタンスをセットする
        PrintCustID = CustID
        '印刷プレビュー画面を表示する
        Call PrintPreview(False, "*許可証明願*", "*許可証明願*", False)
    End Sub

    'メニューの初期設定
    Private Sub InitMnu()
        ' Images are looked up by key in the icon form's list. If that form or a key fails, the
        ' exception is swallowed, items already set keep their icons and the rest show none.
        Dim imgList As System.Windows.Forms.ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256
            mnuFileSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = imgList.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            imgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    'ツールバーの初期設定
    Private Sub InitTlb()
        ' This uses the same four image keys as InitMnu, so a toolbar button and its menu item
        ' show the same icon.
        Dim imgList As System.Windows.Forms.ImageList

        Try
            imgList = My.Forms.frmIcon.imglstMain256
            tlbBtnExit.Image = imgList.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = imgList.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = imgList.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = imgList.Images("IDM_MNUFILEPREV")
            imgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '原紙（用紙部分）の初期化
    Private Sub InitPnlSheet()
        ' AutoScroll stays off while the sheet is positioned and is switched back on at the end of
        ' this method.
        pnlBase.Dock = DockStyle.Fill
        pnlBase.AutoScroll = False

        With pnlSheet
            ' The sheet is centred only when the base exceeds it by more than 40. For example, a
            ' base 1000 wide and a sheet 800 wide give Left (1000-800)\2 = 100. Otherwise Left is
            ' pinned at 20.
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
            ' If only Top is pinned at 20, Left is pulled in by 8 (for example 100 becomes 92),
            ' and likewise for Top. If both are pinned, both become 10.
            If .Left > 20 And .Top = 20 Then .Left = .Left - 8
            If .Left = 20 And .Top > 20 Then .Top = .Top - 8
            If .Left = 20 And .Top = 20 Then .Left = 10 : .Top = 10

            ' The shadow copies the sheet's size and sits 10 right and 10 down from it.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' sDlgTitle must be set before this runs. For example, a sheet 700 wide and a title
            ' 300 wide give a title Left of 200.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The title backing panel matches the title's size and is offset 5 right and down.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        pnlBase.AutoScroll = True
    End Sub

    '許可業種のチェックボックス（保存コード 1～28 の順）
    Private Function KyokaGyoshuCheckBoxes() As CheckBox()
        ' The array position is the stored code minus one: code 1 is chkDoboku and code 28 is
        ' chkSeiso. Reordering it would change how saved trade codes are read.
        Return New CheckBox() {chkDoboku, chkKenchiku, chkDaiku, chkSakan, chkTobiDoko, chkIshi, chkYane, chkDenki, chkKan, chkTile, _
                               chkKoKozobutsu, chkTekkin, chkHoso, chkShunsetsu, chkBankin, chkGlass, chkToso, chkBosui, chkNaiso, chkKikaiKigu, _
                               chkNetsuZetsuen, chkDenkiTsushin, chkZoen, chkSakusei, chkTategu, chkSuido, chkShobo, chkSeiso}
    End Function

    'テーブルの有効レコードを開く（ロック・接続込み）。開けなければ Nothing
    Private Function OpenKyokaShomeiRs(ByVal sTblName As String, ByVal lockType As LockTypeEnum, ByVal sTitle As String) As Recordset
        ' Resources are acquired in order: the lock, then the connection, then the recordset.
        ' Every early return releases what was already taken. On success the caller owns all three
        ' and must pass the recordset to CloseKyokaShomeiRs.
        Dim lngResult As Long
        Dim rs As Recordset

        gstrDataPath = DataFolderPath
        lngResult = LockPrefCustomMDB()
        ' A result of zero or less counts as a failed lock. Each OK retries the lock, and any
        ' other answer gives up and returns Nothing.
        If lngResult <= 0 Then
            Do
                If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", sTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.OK Then
                    Call UnLockPrefCustomMDB()
                    Return Nothing
                End If
                lngResult = LockPrefCustomMDB()
            Loop Until lngResult > 0
        End If
        If OpenDBPrefCustom() = False Then
            Call UnLockPrefCustomMDB()
            Return Nothing
        End If
        ' Only UseID 1 or 2 gets a recordset. SaveDataToShomeiNegai relies on this when it picks
        ' key columns.
        If UseID <> 1 AndAlso UseID <> 2 Then
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Return Nothing
        End If

        rs = New Recordset
        ' " AND disabled = 0" is appended straight after MakeWHERESection's text, so that text
        ' must supply the WHERE clause itself. The lock type comes from the caller: read-only for
        ' loads and optimistic for the save.
        rs.Open("SELECT * FROM " & sTblName & MakeWHERESection(DataFileIDStr) & " AND disabled = 0", CNPrefCustom, CursorTypeEnum.adOpenDynamic, lockType)
        Return rs
    End Function

    Private Sub CloseKyokaShomeiRs(ByVal rs As Recordset)
        ' Release runs in reverse order of OpenKyokaShomeiRs and also restores the cursor. The
        ' catch blocks call it with Nothing to free the connection and lock.
        If rs IsNot Nothing Then rs.Close()
        Call CloseDBPrefCustom()
        Call UnLockPrefCustomMDB()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    '許可証明願データの読込
    Private Function LoadKyokaShomeiData() As Boolean
        Dim rs As Recordset = Nothing

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            rs = OpenKyokaShomeiRs(tblName_KYOKA_KAKUNINSHOMEI_MAIN, LockTypeEnum.adLockReadOnly, "データ読込")
            ' Nothing means the lock, connection or UseID check failed. CloseKyokaShomeiRs is not
            ' reached here, so the cursor is reset directly.
            If rs Is Nothing Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' Only the first matching record is read. With no record the controls are left as they
            ' are and True is still returned.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                txtShiyoMokuteki.Text = LoadData(rs, tFld_ShiyoMokuteki)          '使用目的
                If IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False Then
                    txtSubmitDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_SubmitDate).Value), False, False, False)
                End If
                txtTeishutsuSaki.Text = LoadData(rs, tFld_TeishutsuSaki)          '提出先
                txtBiko.Text = LoadData(rs, tFld_Biko)                            '備考
                '許可業種（"1#3#28" 形式）
                Dim chkBoxes() As CheckBox = KyokaGyoshuCheckBoxes()
                ' The field holds codes such as "1#3#28", which tick chkDoboku, chkDaiku and
                ' chkSeiso. Blank, non-numeric or out-of-range parts such as "0" or "29" are
                ' skipped. Boxes are only ever ticked here, never cleared.
                For Each sCode As String In Split(LoadData(rs, tFld_KyokaGyoshu), "#")
                    If IsNumeric(sCode) AndAlso CInt(sCode) >= 1 AndAlso CInt(sCode) <= chkBoxes.Length Then
                        chkBoxes(CInt(sCode) - 1).Checked = True
                    End If
                Next
                If IsDBNull(rs.Fields(tFld_CheckDate).Value) = False Then
                    txtCheckDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_CheckDate).Value), False, False, False)
                End If
            End If

            Call CloseKyokaShomeiRs(rs)
            Return True

        Catch ex As Exception
            Call CloseKyokaShomeiRs(Nothing)
            Return False
        End Try
    End Function

    '証明願から証明の使用目的、申請日を読み込む（空欄のものだけ）
    Private Function LoadShomeiNegaiData() As Boolean
        ' The same field names are read from the table named on frmShomeiNegaiHyogo. Only empty
        ' boxes are filled, so any value already on screen is kept.
        Dim rs As Recordset = Nothing

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            rs = OpenKyokaShomeiRs(frmShomeiNegaiHyogo.tblName_SHOMEI_NEGAI, LockTypeEnum.adLockReadOnly, "データ読込")
            If rs Is Nothing Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                If Len(txtShiyoMokuteki.Text) <= 0 Then
                    txtShiyoMokuteki.Text = LoadData(rs, tFld_ShiyoMokuteki)
                End If
                If Len(txtSubmitDate.Text) <= 0 AndAlso IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False Then
                    txtSubmitDate.Text = ConvertToDateFromNum(CStr(rs.Fields(tFld_SubmitDate).Value), False, False, False)
                End If
            End If

            Call CloseKyokaShomeiRs(rs)
            Return True

        Catch ex As Exception
            Call CloseKyokaShomeiRs(Nothing)
            Return False
        End Try
    End Function

    '保存済みの使用目的・申請日を取得する（レコードがあれば True）
    Private Function LoadSavedKyokaShomeiData() As Boolean
        ' True means a record was found. False covers an empty table, a failed open and an
        ' exception alike. Results go to sSavedShiyoMokuteki and dSavedSubmitDate, which
        ' SaveDataToShomeiNegai writes out.
        Dim rs As Recordset = Nothing
        Dim bHit As Boolean = False

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            rs = OpenKyokaShomeiRs(tblName_KYOKA_KAKUNINSHOMEI_MAIN, LockTypeEnum.adLockReadOnly, "データ読込")
            If rs Is Nothing Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                sSavedShiyoMokuteki = LoadData(rs, tFld_ShiyoMokuteki)
                ' A NULL or unparsable date is stored as Nothing, which SaveDataToShomeiNegai
                ' later writes as NULL.
                If IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False AndAlso IsDate2(rs.Fields(tFld_SubmitDate).Value) Then
                    dSavedSubmitDate = CDate2(rs.Fields(tFld_SubmitDate).Value)
                Else
                    dSavedSubmitDate = Nothing
                End If
                bHit = True
            End If

            Call CloseKyokaShomeiRs(rs)
            Return bHit

        Catch ex As Exception
            Call CloseKyokaShomeiRs(Nothing)
            Return False
        End Try
    End Function

    '保存済みの使用目的・申請日を証明願に書き込む
    Private Function SaveDataToShomeiNegai() As Boolean
        Dim rs As Recordset = Nothing

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            rs = OpenKyokaShomeiRs(frmShomeiNegaiHyogo.tblName_SHOMEI_NEGAI, LockTypeEnum.adLockOptimistic, "データ保存")
            If rs Is Nothing Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' The first existing record is overwritten. Only an empty result adds a new one,
            ' filled with key columns, page 1 and a NULL InetCheckDate.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
            Else
                rs.AddNew()
                rs.Update("disabled", 0)
                rs.Update("CustomerID", CustID)
                ' UseID is 1 or 2 here. 1 fills DataFileID and DataFileIDStr, and 2 fills the _KY
                ' columns instead.
                If UseID = 1 Then
                    rs.Update("DataFileID", GetDataFileID())
                    rs.Update("DataFileIDStr", DataFileIDStr)
                Else
                    rs.Update("DataFileID_KY", GetDataFileID())
                    rs.Update("DataFileIDStr_KY", DataFileIDStr)
                End If
                rs.Update("page", 1)
                rs.Update("InetCheckDate", System.DBNull.Value)
            End If

            Call UpdateData(rs, tFld_ShiyoMokuteki, sSavedShiyoMokuteki)
            ' For a Date, Nothing is the type's default value. That value therefore means no
            ' submit date and is stored as NULL.
            If dSavedSubmitDate <> Nothing Then
                rs.Update(tFld_SubmitDate, dSavedSubmitDate)
            Else
                rs.Update(tFld_SubmitDate, System.DBNull.Value)
            End If
            ' RecordUpdate is stamped with the current time on every save, whether the record was
            ' new or existing.
            rs.Update("RecordUpdate", Now)

            Call CloseKyokaShomeiRs(rs)
            Return True

        Catch ex As Exception
            Call CloseKyokaShomeiRs(Nothing)
            Return False
        End Try
    End Function

End Class
