' Saves the form's checkbox and receipt-date choices as one row of the BETSUTOJI_HYOSHI table in
' the PrefCustom database, replacing whatever row is already stored for the current data file. The
' single function first takes a lock on the database file, then opens the connection. Inside one
' transaction it deletes the old row and inserts a new one. The new row is built from three
' parallel arrays of column names, values and flags, which MakeStrSQL_Insert turns into SQL, so
' the order in which entries are appended sets the column order of the insert.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBetsutojiHyoshi
	Inherits System.Windows.Forms.Form

	'------------------------------------------------------------------------------
	'機能：別途資料表示の新規データ作成
	'
	'返り：True:正常終了  False:異常終了
	'------------------------------------------------------------------------------
    Private Function SaveBetsutojiHyoshiData() As Boolean

        ' Returns True only after CommitTrans succeeds and False on every other path. Each exit
        ' after the lock is requested calls UnLockPrefCustomMDB and resets the cursor to Default,
        ' and each exit after the connection opens also calls CloseDBPrefCustom first.
        Dim strSQL As String

        Dim lngRet As Long
        Dim bRet As Boolean

        ' vFldName, vFldData and vFldDataEdit are kept index-aligned: element i of each describes
        ' the same column, so every ReDim below resizes all three together.
        Dim vFldName() As String
        Dim vFldData() As String
        ' The flag is True for only two entries, the RecordUpdate timestamp and a valid receipt
        ' date, and False for all others, including the literal "NULL" values; it is passed
        ' through unchanged to MakeStrSQL_Insert.
        Dim vFldDataEdit() As Boolean
        Dim idx As Integer

        Dim dblID As Double

        Dim ret As DialogResult

        Try

            ' The wait cursor stays on for the whole save, and every return path below puts back
            ' Cursors.Default.
            Cursor.Current = Cursors.WaitCursor

            ' Copies the form's DataFolderPath into the shared gstrDataPath before any lock or
            ' open call is made.
            gstrDataPath = DataFolderPath

            ' A result greater than zero counts as a held lock; zero or a negative value sends the
            ' user into the retry prompt below.
            lngRet = LockPrefCustomMDB()
            If lngRet <= 0 Then
                ' The loop has no retry limit: each OK press makes another lock attempt, and only
                ' a positive result or a Cancel ends it.
                Do
                    ret = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ret <> Windows.Forms.DialogResult.OK Then
                        ' Cancel still calls UnLockPrefCustomMDB before returning False, the same
                        ' release step every other exit uses; the connection was never opened, so
                        ' it is not closed.
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveBetsutojiHyoshiData = False
                        Exit Function
                    End If
                    lngRet = LockPrefCustomMDB()
                Loop Until lngRet > 0
            End If

            '開専DBオープン
            bRet = OpenDBPrefCustom()
            ' When opening fails, only the lock is released, because there is no open connection
            ' to close.
            If bRet = False Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveBetsutojiHyoshiData = False
                Exit Function
            End If

            ' The check below reads UseID, not dblID; any value other than 1 or 2 ends the save
            ' before a transaction starts, closing the connection and then releasing the lock, the
            ' reverse of the order they were taken.
            dblID = GetDataFileID()
            If UseID <> 1 AndAlso UseID <> 2 Then
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveBetsutojiHyoshiData = False
                Exit Function
            End If

            ' Both the delete and the insert run inside this transaction, so a failed insert makes
            ' the rollback in ErrorHandler restore the deleted row as well.
            CNPrefCustom.BeginTrans()

            '開専：指定IDの別途資料表示の削除
            strSQL = "DELETE FROM " & tblName_BETSUTOJI_HYOSHI & MakeWHERESection(DataFileIDStr)
            ' Removes the rows selected by the WHERE clause built from DataFileIDStr. The insert
            ' below is built with the same DataFileIDStr, so each save replaces the stored row
            ' rather than adding another one.
            CNPrefCustom.Execute(strSQL)
            ' Any nonzero Err.Number skips the rest of the save and goes to the rollback path.
            If Err.Number <> 0 Then GoTo ErrorHandler
            '開専：新しい別途資料表示のＩＤを取得
            If GetNewID(tblName_BETSUTOJI_HYOSHI, CNPrefCustom) <= 0 Then GoTo ErrorHandler

            '****************************
            '別途資料表示マスターの作成
            '****************************
            '追加情報（固定）
            ReDim vFldName(12)
            ' Indices 0 to 12 are filled unconditionally, so the arrays start with 13 elements
            ' before any optional column is appended.
            ReDim vFldData(12)
            ReDim vFldDataEdit(12)

            ' The ID stored is taken from a second GetNewID call; the call above only checks that
            ' the result is positive.
            vFldName(0) = "ID" : vFldData(0) = GetNewID(tblName_BETSUTOJI_HYOSHI, CNPrefCustom) : vFldDataEdit(0) = False
            vFldName(1) = "vno" : vFldData(1) = "0" : vFldDataEdit(1) = False
            ' RecordUpdate holds the current local time as text from Now.ToString, and it is one
            ' of the two entries flagged True.
            vFldName(2) = "RecordUpdate" : vFldData(2) = Now.ToString : vFldDataEdit(2) = True
            ' InetCheckDate gets the literal text "NULL" with its flag set to False, the same
            ' pattern used below for a receipt date that does not pass IsDate2.
            vFldName(3) = "InetCheckDate" : vFldData(3) = "NULL" : vFldDataEdit(3) = False

            '追加情報（別途資料表示）
            vFldName(4) = tFld_Shinki : vFldData(4) = GetCheckState(chkShinki.Checked) : vFldDataEdit(4) = False
            ' Entries 4 to 12 are written whether or not their checkboxes are visible.
            ' GetCheckState turns each Checked Boolean into the stored value, with the flag always
            ' False.
            vFldName(5) = tFld_KyokaGaeShinki : vFldData(5) = GetCheckState(chkKyokaGaeShinki.Checked) : vFldDataEdit(5) = False
            vFldName(6) = tFld_HanTokuShinki : vFldData(6) = GetCheckState(chkHanTokuShinki.Checked) : vFldDataEdit(6) = False
            vFldName(7) = tFld_GyoshuTsuika : vFldData(7) = GetCheckState(chkGyoshuTsuika.Checked) : vFldDataEdit(7) = False
            vFldName(8) = tFld_Koshin : vFldData(8) = GetCheckState(chkKoshin.Checked) : vFldDataEdit(8) = False
            vFldName(9) = tFld_HanToku_Gyoshu : vFldData(9) = GetCheckState(chkHanToku_Gyoshu.Checked) : vFldDataEdit(9) = False
            vFldName(10) = tFld_HanToku_Koshin : vFldData(10) = GetCheckState(chkHanToku_Koshin.Checked) : vFldDataEdit(10) = False
            vFldName(11) = tFld_Gyoshu_Koshin : vFldData(11) = GetCheckState(chkGyoshu_Koshin.Checked) : vFldDataEdit(11) = False
            vFldName(12) = tFld_HanToku_Gyoshu_Koshin : vFldData(12) = GetCheckState(chkHanToku_Gyoshu_Koshin.Checked) : vFldDataEdit(12) = False

            ' idx holds the last filled index. Each visible optional checkbox raises it by one and
            ' grows all three arrays with ReDim Preserve, which keeps the earlier entries. A
            ' hidden checkbox adds no entry, so its column is left out of the insert entirely.
            idx = 12
            ' For example, if only chkOffice and chkKessan are visible, chkOffice is stored at
            ' index 13 and chkKessan at 14, and the receipt date then goes to 15.
            If chkOffice.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkShihon.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Shihon
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkShihon.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkYakuin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Yakuin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkYakuin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkShihainin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Shihainin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkShihainin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkShiyonin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Shiyonin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkShiyonin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            ' The append order of these blocks decides each column's position in the generated
            ' insert. Moving a block changes the indices of every entry after it, but not which
            ' value is paired with which name.
            If chkKessan.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Kessan
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkKessan.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkKeikan.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Keikan
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkKeikan.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkSennin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Sennin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkSennin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkKekkaku.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Kekkaku
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkKekkaku.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkSyogo.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Syogo
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkSyogo.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            ' The office change items follow the same pattern: visibility alone decides whether
            ' the column is written, and the Checked state decides its value.
            If chkOffice_New.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office_New
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice_New.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkOffice_Del.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office_Del
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice_Del.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkOffice_AddGyosyu.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office_AddGyosyu
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice_AddGyosyu.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkOffice_DelGyosyu.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office_DelGyosyu
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice_DelGyosyu.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkJigyonushi.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Jigyonushi
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkJigyonushi.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkKokka.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Kokka
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkKokka.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkOffice_Tel.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Office_Tel
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkOffice_Tel.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            ' From here on the entries for document checkboxes are appended, one by one in this
            ' fixed order, each only when its checkbox is visible.
            If chkDoc_Keikan.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Keikan
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Keikan.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Keikan_Betsu.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Keikan_Betsu
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Keikan_Betsu.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Sennin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Sennin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Sennin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Sennin_Syosyo.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Sennin_Syosyo
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Sennin_Syosyo.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Jitsumu.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Jitsumu
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Jitsumu.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Shido.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Shido
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Shido.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Kokka.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Kokka
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Kokka.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Shinseisya.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Shinseisya
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Shinseisya.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Shiyonin.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Shiyonin
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Shiyonin.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            ' Each block assigns its name before its value, but since both arrays were already
            ' resized to idx, the order inside a block does not matter.
            If chkDoc_Kabunushi.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Kabunushi
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Kabunushi.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Tokijiko.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Tokijiko
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Tokijiko.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Nozei.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Nozei
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Nozei.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_MiTouki.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_MiTouki
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_MiTouki.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_Mibun.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_Mibun
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_Mibun.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_ShikakuUtsushi.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_ShikakuUtsushi
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_ShikakuUtsushi.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_KanriUtsushi.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_KanriUtsushi
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_KanriUtsushi.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_22no3.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_22no3
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_22no3.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_22no4.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_22no4
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_22no4.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_7no2.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_7no2
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_7no2.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            ' The two chkDoc_7no2 variants are separate columns, and each is included on its own
            ' visibility regardless of chkDoc_7no2.
            If chkDoc_7no2no1.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_7no2no1
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_7no2no1.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If
            If chkDoc_7no2no2.Visible = True Then
                idx = idx + 1
                ReDim Preserve vFldName(idx)
                vFldName(idx) = tFld_Doc_7no2no2
                ReDim Preserve vFldData(idx)
                vFldData(idx) = GetCheckState(chkDoc_7no2no2.Checked)
                ReDim Preserve vFldDataEdit(idx)
                vFldDataEdit(idx) = False
            End If

            '最後に受付日を追加
            idx = idx + 1
            ' The receipt date is always the last entry, one past whatever idx the optional blocks
            ' reached. When no optional checkbox is visible, idx becomes 13 and the arrays end
            ' with 14 elements.
            ReDim Preserve vFldName(idx)
            ReDim Preserve vFldData(idx)
            ReDim Preserve vFldDataEdit(idx)
            vFldName(idx) = tReceptDate
            ' The trimmed text is tested with IsDate2. If it passes, the CDate2 conversion is
            ' stored with its flag set to True; otherwise the column gets the literal "NULL" with
            ' its flag set to False.
            If IsDate2(Trim(txtReceptDate.Text)) = True Then
                vFldData(idx) = CDate2(Trim(txtReceptDate.Text))
                vFldDataEdit(idx) = True
            Else
                vFldData(idx) = "NULL"
                vFldDataEdit(idx) = False
            End If

            '開専：新しい別途資料表示追加
            strSQL = MakeStrSQL_Insert(tblName_BETSUTOJI_HYOSHI, vFldName, vFldData, vFldDataEdit, DataFileIDStr)
            ' Runs the insert built from the three arrays, scoped by DataFileIDStr, on the same
            ' connection and transaction as the delete.
            CNPrefCustom.Execute(strSQL)
            ' An insert error rolls back the delete too, leaving the previously stored row in
            ' place.
            If Err.Number <> 0 Then GoTo ErrorHandler

            ' The commit happens before the return value is set, and GoTo EndHandler jumps over
            ' the rollback so the success path goes straight to cleanup.
            CNPrefCustom.CommitTrans()
            SaveBetsutojiHyoshiData = True
            GoTo EndHandler

' Reached only through the GoTo statements after the two Err.Number checks and the GetNewID check.
' It logs through Error_Trap, rolls back, and then falls through into EndHandler for cleanup.
ErrorHandler:
            Call Error_Trap()
            CNPrefCustom.RollbackTrans()
            SaveBetsutojiHyoshiData = False

EndHandler:
            'データベースを閉じる
            CloseDBPrefCustom()
            'データベースロック解除
            UnLockPrefCustomMDB()

            ' Cleanup shared by the success path and the ErrorHandler path: close the connection,
            ' release the lock, then restore the cursor.
            Cursor.Current = Cursors.Default

        Catch exp As Exception
            ' Handles exceptions thrown anywhere in the Try block, including during the lock, open
            ' and ID steps. It logs through Error_Trap, closes the connection, releases the lock
            ' and returns False.
            Call Error_Trap()
            'データベースを閉じる
            CloseDBPrefCustom()
            'データベースロック解除
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            SaveBetsutojiHyoshiData = False
        End Try

    End Function

End Class
