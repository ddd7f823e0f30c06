' Saves and reloads this form's cover-sheet data: the application-type checkboxes, plus 29 trade
' checkboxes that each come in a _Han and a _Toku variant. SaveData is the save entry point. It
' calls SaveKyokaShinseiHyoshiData, which takes the shared database lock and opens the connection.
' That function then finds or adds the active row for the current data file, writes every checkbox
' through SaveCheckState, and always closes and unlocks before returning. LoadKyokaGyoshu works
' the other way: it clears the trade boxes, sets them from Kyo_Rec.Kyo, and uses
' CheckInputKyokaGyoshu to test whether any box ended up checked. The form flags bEdit and bLoad
' link the two directions: a load normally sets bEdit, and a successful save clears it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Public Class frmKyokaHyoshiOsaka
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True only after the row is written, the connection is closed and the lock is
	''' released. Every early exit and the Catch block also unlock and restore the default cursor
	''' before returning False.
	''' </summary>
	Private Function SaveKyokaShinseiHyoshiData() As Boolean
		
		Dim rs As Recordset
		Dim strSQL As String
		Dim bFirstRec As Boolean
		' Taken from GetDataFileID and written to DataFileID or DataFileID_KY, depending on UseID.
		' The matching text form, DataFileIDStr, is what selects the row.
		Dim DataFileID As Double
		
		Try
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
        ' The shared data path is refreshed from DataFolderPath before the lock and connection
        ' calls below.
        mdlLanShare.gstrDataPath = mdlDBMain.DataFolderPath

        Dim result As Long

        ' ロック要求
        result = LockPrefCustomMDB

        ' 排他制御用のＬＯＣＫ解除キーファイルをオープンできたか？
        If result <= 0 Then
            ' Keeps asking the user for as long as the lock still fails. Pressing OK retries
            ' LockPrefCustomMDB, and any other answer abandons the save.
            Do
                ' The cancel path still calls UnLockPrefCustomMDB even though no lock was
                ' obtained, then returns False without touching the database.
                If MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.OK Then
                    ' 排他制御を解除
                    Call UnLockPrefCustomMDB()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    SaveKyokaShinseiHyoshiData = False

                    Exit Function
                End If

                result = LockPrefCustomMDB
            Loop While result <= 0
        End If

        ' If the connection cannot be opened, the lock taken above is released so that other users
        ' are not left blocked.
        If OpenDBPrefCustom = False Then
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaShinseiHyoshiData = False

            Exit Function
        End If

        rs = New ADODB.Recordset

        DataFileID = GetDataFileID()
        ' Only UseID values 1 and 2 are saved. Any other value closes the connection, unlocks, and
        ' returns False before a recordset is opened.
        If UseID = 1 Or UseID = 2 Then
            ' The row is selected by DataFileIDStr and limited to active rows. The appended " AND"
            ' requires the text from MakeWHERESection to already hold a WHERE condition.
            strSQL = "SELECT * FROM t27_KYOKA_SHINSEI_HYOSHI" & MakeWHERESection(DataFileIDStr)
            strSQL = strSQL & " AND disabled = 0"

            ' A dynamic cursor with optimistic locking is needed so the same recordset can either
            ' edit the found row or add a new one.
            rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        Else
            CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaShinseiHyoshiData = False

            Exit Function
        End If

        ' When the query finds rows, the existing record is updated. Otherwise a new record is
        ' added, and bFirstRec remembers which case applies for the InetCheckDate step below.
        If rs.BOF = False And rs.EOF = False Then
            '更新
            bFirstRec = False
            ' If several active rows match, only the first one is written. The others are left as
            ' they are.
            rs.MoveFirst()
        Else
            '新規作成
            bFirstRec = True
            ' After AddNew the new row becomes the current record, so every following Update call
            ' writes into it.
            rs.AddNew()
        End If

        ' In ADO, Recordset.Update with a field name and a value both assigns the field and saves
        ' the current row. Each call below is therefore its own save, and disabled = 0 keeps the
        ' row visible to the "disabled = 0" filter on the next save.
        rs.Update("disabled", 0)
        rs.Update("CustomerID", CustID)

        ' UseID picks which column pair receives the file id. For example, UseID = 2 writes
        ' DataFileID_KY and DataFileIDStr_KY, and leaves DataFileID and DataFileIDStr on an
        ' existing row untouched.
        If UseID = 1 Then
            rs.Update("DataFileID", DataFileID)
            rs.Update("DataFileIDStr", DataFileIDStr)
        ElseIf UseID = 2 Then
            rs.Update("DataFileID_KY", DataFileID)
            rs.Update("DataFileIDStr_KY", DataFileIDStr)
        Else
            CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveKyokaShinseiHyoshiData = False

            Exit Function
        End If

        ' The first nine calls store the application-type checkboxes. Each one passes the open
        ' recordset, a tFld_ field-name constant and the box's Checked state.
        Call SaveCheckState(rs, tFld_Shinki, chkShinki.Checked)

        Call SaveCheckState(rs, tFld_KyokaGaeShinki, chkKyokaGaeShinki.Checked)

        Call SaveCheckState(rs, tFld_HanTokuShinki, chkHanTokuShinki.Checked)

        Call SaveCheckState(rs, tFld_GyoshuTsuika, chkGyoshuTsuika.Checked)

        Call SaveCheckState(rs, tFld_Koshin, chkKoshin.Checked)

        Call SaveCheckState(rs, tFld_HanToku_Gyoshu, chkHanToku_Gyoshu.Checked)

        Call SaveCheckState(rs, tFld_HanToku_Koshin, chkHanToku_Koshin.Checked)

        Call SaveCheckState(rs, tFld_Gyoshu_Koshin, chkGyoshu_Koshin.Checked)

        Call SaveCheckState(rs, tFld_HanToku_Gyoshu_Koshin, chkHanToku_Gyoshu_Koshin.Checked)

        ' Trade boxes follow: all 29 _Han boxes, then all 29 _Toku boxes, in the same trade order
        ' that LoadKyokaGyoshu reads from Kyo_Rec.Kyo indexes 0 to 28. Adding a trade means adding
        ' a save call for each variant here, and a branch in LoadKyokaGyoshu.
        Call SaveCheckState(rs, tFld_Doboku_Han, chkDoboku_Han.Checked)
        Call SaveCheckState(rs, tFld_Kenchiku_Han, chkKenchiku_Han.Checked)
        Call SaveCheckState(rs, tFld_Daiku_Han, chkDaiku_Han.Checked)
        Call SaveCheckState(rs, tFld_Sakan_Han, chkSakan_Han.Checked)
        Call SaveCheckState(rs, tFld_TobiDoko_Han, chkTobiDoko_Han.Checked)
        Call SaveCheckState(rs, tFld_Ishi_Han, chkIshi_Han.Checked)
        Call SaveCheckState(rs, tFld_Yane_Han, chkYane_Han.Checked)
        Call SaveCheckState(rs, tFld_Denki_Han, chkDenki_Han.Checked)
        Call SaveCheckState(rs, tFld_Kan_Han, chkKan_Han.Checked)
        Call SaveCheckState(rs, tFld_Tile_Han, chkTile_Han.Checked)
        Call SaveCheckState(rs, tFld_KoKozobutsu_Han, chkKoKozobutsu_Han.Checked)
        Call SaveCheckState(rs, tFld_Tekkin_Han, chkTekkin_Han.Checked)
        Call SaveCheckState(rs, tFld_Hoso_Han, chkHoso_Han.Checked)
        Call SaveCheckState(rs, tFld_Shunsetsu_Han, chkShunsetsu_Han.Checked)
        Call SaveCheckState(rs, tFld_Bankin_Han, chkBankin_Han.Checked)
        Call SaveCheckState(rs, tFld_Glass_Han, chkGlass_Han.Checked)
        Call SaveCheckState(rs, tFld_Toso_Han, chkToso_Han.Checked)
        Call SaveCheckState(rs, tFld_Bosui_Han, chkBosui_Han.Checked)
        Call SaveCheckState(rs, tFld_Naiso_Han, chkNaiso_Han.Checked)
        Call SaveCheckState(rs, tFld_KikaiKigu_Han, chkKikaiKigu_Han.Checked)
        Call SaveCheckState(rs, tFld_NetsuZetsuen_Han, chkNetsuZetsuen_Han.Checked)
        Call SaveCheckState(rs, tFld_DenkiTsushin_Han, chkDenkiTsushin_Han.Checked)
        Call SaveCheckState(rs, tFld_Zoen_Han, chkZoen_Han.Checked)
        Call SaveCheckState(rs, tFld_Sakusei_Han, chkSakusei_Han.Checked)
        Call SaveCheckState(rs, tFld_Tategu_Han, chkTategu_Han.Checked)
        Call SaveCheckState(rs, tFld_Suido_Han, chkSuido_Han.Checked)
        Call SaveCheckState(rs, tFld_Shobo_Han, chkShobo_Han.Checked)
        Call SaveCheckState(rs, tFld_Seiso_Han, chkSeiso_Han.Checked)
        Call SaveCheckState(rs, tFld_Kaitai_Han, chkKaitai_Han.Checked)
        Call SaveCheckState(rs, tFld_Doboku_Toku, chkDoboku_Toku.Checked)
        Call SaveCheckState(rs, tFld_Kenchiku_Toku, chkKenchiku_Toku.Checked)
        Call SaveCheckState(rs, tFld_Daiku_Toku, chkDaiku_Toku.Checked)
        Call SaveCheckState(rs, tFld_Sakan_Toku, chkSakan_Toku.Checked)
        Call SaveCheckState(rs, tFld_TobiDoko_Toku, chkTobiDoko_Toku.Checked)
        Call SaveCheckState(rs, tFld_Ishi_Toku, chkIshi_Toku.Checked)
        Call SaveCheckState(rs, tFld_Yane_Toku, chkYane_Toku.Checked)
        Call SaveCheckState(rs, tFld_Denki_Toku, chkDenki_Toku.Checked)
        Call SaveCheckState(rs, tFld_Kan_Toku, chkKan_Toku.Checked)
        Call SaveCheckState(rs, tFld_Tile_Toku, chkTile_Toku.Checked)
        Call SaveCheckState(rs, tFld_KoKozobutsu_Toku, chkKoKozobutsu_Toku.Checked)
        Call SaveCheckState(rs, tFld_Tekkin_Toku, chkTekkin_Toku.Checked)
        Call SaveCheckState(rs, tFld_Hoso_Toku, chkHoso_Toku.Checked)
        Call SaveCheckState(rs, tFld_Shunsetsu_Toku, chkShunsetsu_Toku.Checked)
        Call SaveCheckState(rs, tFld_Bankin_Toku, chkBankin_Toku.Checked)
        Call SaveCheckState(rs, tFld_Glass_Toku, chkGlass_Toku.Checked)
        Call SaveCheckState(rs, tFld_Toso_Toku, chkToso_Toku.Checked)
        Call SaveCheckState(rs, tFld_Bosui_Toku, chkBosui_Toku.Checked)
        Call SaveCheckState(rs, tFld_Naiso_Toku, chkNaiso_Toku.Checked)
        Call SaveCheckState(rs, tFld_KikaiKigu_Toku, chkKikaiKigu_Toku.Checked)
        Call SaveCheckState(rs, tFld_NetsuZetsuen_Toku, chkNetsuZetsuen_Toku.Checked)
        Call SaveCheckState(rs, tFld_DenkiTsushin_Toku, chkDenkiTsushin_Toku.Checked)
        Call SaveCheckState(rs, tFld_Zoen_Toku, chkZoen_Toku.Checked)
        Call SaveCheckState(rs, tFld_Sakusei_Toku, chkSakusei_Toku.Checked)
        Call SaveCheckState(rs, tFld_Tategu_Toku, chkTategu_Toku.Checked)
        Call SaveCheckState(rs, tFld_Suido_Toku, chkSuido_Toku.Checked)
        Call SaveCheckState(rs, tFld_Shobo_Toku, chkShobo_Toku.Checked)
        Call SaveCheckState(rs, tFld_Seiso_Toku, chkSeiso_Toku.Checked)
        Call SaveCheckState(rs, tFld_Kaitai_Toku, chkKaitai_Toku.Checked)

        ' Every successful save stamps RecordUpdate with the current local time, whether the row
        ' is new or updated.
        rs.Update("RecordUpdate", Now)

        '作成時、インターネット処理されていないので日付をNullにする
		If bFirstRec Then
			' Only a newly added row gets a null InetCheckDate. An updated row keeps its previous
			' value.
			rs.Update("InetCheckDate", System.DBNull.Value)
		End If
		
		' The recordset is closed before the connection, and the lock is released last, so no
		' other user can reach the file while the row is still open.
		rs.Close()
		
        Call CloseDBPrefCustom()

        ' 排他制御を解除
        Call UnLockPrefCustomMDB()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveKyokaShinseiHyoshiData = True
		
		Catch ex As Exception
        ' Any exception, from the query, from a field write or from SaveCheckState, lands here.
        ' Cleanup follows the same close-then-unlock order as the success path, and the function
        ' reports False.
        Call CloseDBPrefCustom()

        ' 排他制御を解除
        Call UnLockPrefCustomMDB()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        SaveKyokaShinseiHyoshiData = False
		End Try
	End Function
	
	''' <summary>
	''' Returns True when at least one trade checkbox, in either its _Han or _Toku variant, is
	''' checked. The application-type boxes are not considered.
	''' </summary>
	Private Function CheckInputKyokaGyoshu() As Boolean
		
		Try
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' OrElse stops at the first checked box. The two Kaitai boxes sit at the end of the chain
		' but are tested like all the others.
		If chkDoboku_Han.Checked OrElse chkKenchiku_Han.Checked OrElse chkDaiku_Han.Checked OrElse chkSakan_Han.Checked OrElse chkTobiDoko_Han.Checked OrElse chkIshi_Han.Checked OrElse chkYane_Han.Checked OrElse chkDenki_Han.Checked OrElse chkKan_Han.Checked OrElse chkTile_Han.Checked OrElse chkKoKozobutsu_Han.Checked OrElse chkTekkin_Han.Checked OrElse chkHoso_Han.Checked OrElse chkShunsetsu_Han.Checked OrElse chkBankin_Han.Checked OrElse chkGlass_Han.Checked OrElse chkToso_Han.Checked OrElse chkBosui_Han.Checked OrElse chkNaiso_Han.Checked OrElse chkKikaiKigu_Han.Checked OrElse chkNetsuZetsuen_Han.Checked OrElse chkDenkiTsushin_Han.Checked OrElse chkZoen_Han.Checked OrElse chkSakusei_Han.Checked OrElse chkTategu_Han.Checked OrElse chkSuido_Han.Checked OrElse chkShobo_Han.Checked OrElse chkSeiso_Han.Checked OrElse chkDoboku_Toku.Checked OrElse chkKenchiku_Toku.Checked OrElse chkDaiku_Toku.Checked OrElse chkSakan_Toku.Checked OrElse chkTobiDoko_Toku.Checked OrElse chkIshi_Toku.Checked OrElse chkYane_Toku.Checked OrElse chkDenki_Toku.Checked OrElse chkKan_Toku.Checked OrElse chkTile_Toku.Checked OrElse chkKoKozobutsu_Toku.Checked OrElse chkTekkin_Toku.Checked OrElse chkHoso_Toku.Checked OrElse chkShunsetsu_Toku.Checked OrElse chkBankin_Toku.Checked OrElse chkGlass_Toku.Checked OrElse chkToso_Toku.Checked OrElse chkBosui_Toku.Checked OrElse chkNaiso_Toku.Checked OrElse chkKikaiKigu_Toku.Checked OrElse chkNetsuZetsuen_Toku.Checked OrElse chkDenkiTsushin_Toku.Checked OrElse chkZoen_Toku.Checked OrElse chkSakusei_Toku.Checked OrElse chkTategu_Toku.Checked OrElse chkSuido_Toku.Checked OrElse chkShobo_Toku.Checked OrElse chkSeiso_Toku.Checked OrElse chkKaitai_Toku.Checked OrElse chkKaitai_Han.Checked Then
			CheckInputKyokaGyoshu = True
		Else
			CheckInputKyokaGyoshu = False
		End If
		
		Catch ex As Exception
		' If an exception occurs, the function returns without assigning a result, so it yields
		' the Boolean default of False.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
    End Function

    ''' <summary>
    ''' Refreshes the trade checkboxes from Kyo_Rec.Kyo and marks the form as edited. When bLoad is
    ''' set and no trade ends up checked, it returns without setting bEdit.
    ''' </summary>
    Private Sub LoadKyokaGyoshu()

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Every trade box is cleared first, so no box keeps a state from an earlier record.
            ' This also ensures that after loading, at most one box of each _Han/_Toku pair is
            ' checked.
            chkDoboku_Han.Checked = False
            chkKenchiku_Han.Checked = False
            chkDaiku_Han.Checked = False
            chkSakan_Han.Checked = False
            chkTobiDoko_Han.Checked = False
            chkIshi_Han.Checked = False
            chkYane_Han.Checked = False
            chkDenki_Han.Checked = False
            chkKan_Han.Checked = False
            chkTile_Han.Checked = False

            chkKoKozobutsu_Han.Checked = False
            chkTekkin_Han.Checked = False
            chkHoso_Han.Checked = False
            chkShunsetsu_Han.Checked = False
            chkBankin_Han.Checked = False

            chkGlass_Han.Checked = False
            chkToso_Han.Checked = False
            chkBosui_Han.Checked = False
            chkNaiso_Han.Checked = False
            chkKikaiKigu_Han.Checked = False

            chkNetsuZetsuen_Han.Checked = False
            chkDenkiTsushin_Han.Checked = False
            chkZoen_Han.Checked = False
            chkSakusei_Han.Checked = False
            chkTategu_Han.Checked = False

            chkSuido_Han.Checked = False
            chkShobo_Han.Checked = False
            chkSeiso_Han.Checked = False
            chkKaitai_Han.Checked = False

            chkDoboku_Toku.Checked = False
            chkKenchiku_Toku.Checked = False
            chkDaiku_Toku.Checked = False
            chkSakan_Toku.Checked = False
            chkTobiDoko_Toku.Checked = False
            chkIshi_Toku.Checked = False
            chkYane_Toku.Checked = False
            chkDenki_Toku.Checked = False
            chkKan_Toku.Checked = False
            chkTile_Toku.Checked = False

            chkKoKozobutsu_Toku.Checked = False
            chkTekkin_Toku.Checked = False
            chkHoso_Toku.Checked = False
            chkShunsetsu_Toku.Checked = False
            chkBankin_Toku.Checked = False

            chkGlass_Toku.Checked = False
            chkToso_Toku.Checked = False
            chkBosui_Toku.Checked = False
            chkNaiso_Toku.Checked = False
            chkKikaiKigu_Toku.Checked = False

            chkNetsuZetsuen_Toku.Checked = False
            chkDenkiTsushin_Toku.Checked = False
            chkZoen_Toku.Checked = False
            chkSakusei_Toku.Checked = False
            chkTategu_Toku.Checked = False

            chkSuido_Toku.Checked = False
            chkShobo_Toku.Checked = False
            chkSeiso_Toku.Checked = False
            chkKaitai_Toku.Checked = False

            ' Each trade uses Kyo(1, n). A value of 1 checks the _Han box, 2 checks the _Toku box,
            ' and any other value leaves both cleared. For example, Kyo(1, 7) = 2 checks
            ' chkDenki_Toku and leaves chkDenki_Han unchecked. Only the first index value 1 is
            ' read.
            If Kyo_Rec.Kyo(1, 0) = 1 Then
                chkDoboku_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 0) = 2 Then
                chkDoboku_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 1) = 1 Then
                chkKenchiku_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 1) = 2 Then
                chkKenchiku_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 2) = 1 Then
                chkDaiku_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 2) = 2 Then
                chkDaiku_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 3) = 1 Then
                chkSakan_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 3) = 2 Then
                chkSakan_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 4) = 1 Then
                chkTobiDoko_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 4) = 2 Then
                chkTobiDoko_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 5) = 1 Then
                chkIshi_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 5) = 2 Then
                chkIshi_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 6) = 1 Then
                chkYane_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 6) = 2 Then
                chkYane_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 7) = 1 Then
                chkDenki_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 7) = 2 Then
                chkDenki_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 8) = 1 Then
                chkKan_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 8) = 2 Then
                chkKan_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 9) = 1 Then
                chkTile_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 9) = 2 Then
                chkTile_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 10) = 1 Then
                chkKoKozobutsu_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 10) = 2 Then
                chkKoKozobutsu_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 11) = 1 Then
                chkTekkin_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 11) = 2 Then
                chkTekkin_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 12) = 1 Then
                chkHoso_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 12) = 2 Then
                chkHoso_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 13) = 1 Then
                chkShunsetsu_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 13) = 2 Then
                chkShunsetsu_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 14) = 1 Then
                chkBankin_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 14) = 2 Then
                chkBankin_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 15) = 1 Then
                chkGlass_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 15) = 2 Then
                chkGlass_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 16) = 1 Then
                chkToso_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 16) = 2 Then
                chkToso_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 17) = 1 Then
                chkBosui_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 17) = 2 Then
                chkBosui_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 18) = 1 Then
                chkNaiso_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 18) = 2 Then
                chkNaiso_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 19) = 1 Then
                chkKikaiKigu_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 19) = 2 Then
                chkKikaiKigu_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 20) = 1 Then
                chkNetsuZetsuen_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 20) = 2 Then
                chkNetsuZetsuen_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 21) = 1 Then
                chkDenkiTsushin_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 21) = 2 Then
                chkDenkiTsushin_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 22) = 1 Then
                chkZoen_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 22) = 2 Then
                chkZoen_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 23) = 1 Then
                chkSakusei_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 23) = 2 Then
                chkSakusei_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 24) = 1 Then
                chkTategu_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 24) = 2 Then
                chkTategu_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 25) = 1 Then
                chkSuido_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 25) = 2 Then
                chkSuido_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 26) = 1 Then
                chkShobo_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 26) = 2 Then
                chkShobo_Toku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 27) = 1 Then
                chkSeiso_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 27) = 2 Then
                chkSeiso_Toku.Checked = True
            End If

            ' Index 28 is the last trade read, so Kyo(1, n) is used for n from 0 to 28, matching
            ' the 29 trade pairs that SaveKyokaShinseiHyoshiData writes.
            If Kyo_Rec.Kyo(1, 28) = 1 Then
                chkKaitai_Han.Checked = True
            ElseIf Kyo_Rec.Kyo(1, 28) = 2 Then
                chkKaitai_Toku.Checked = True
            End If

            ' During a load with no trade checked, the method exits here, leaving bEdit unchanged
            ' and the cursor as it was.
            If bLoad Then
                If CheckInputKyokaGyoshu = False Then
                    Exit Sub
                End If
            End If

            ' When it reaches this point, the load marks the form as edited and restores the
            ' default cursor.
            bEdit = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' An exception while setting the boxes restores the cursor and returns. Boxes set
            ' before the failure keep their new state, and bEdit is not changed.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs the database save, tells the user if it failed, and on success clears the edit flag.
    ''' The return value mirrors whether SaveKyokaShinseiHyoshiData succeeded.
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim bRet As Boolean

        bRet = True

        ' On failure the warning is shown here. The lower-level function shows no message of its
        ' own for this case apart from the reconnect prompt.
        If Not SaveKyokaShinseiHyoshiData() Then

            MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False

        End If

        ' bEdit is cleared and SaveRegFlag is called only after a successful write. After a
        ' failure the form stays marked as edited, so its unsaved state is kept.
        If bRet = True Then
            bEdit = False
            Call SaveRegFlag()
        End If

        SaveData = bRet

	End Function
End Class
