' Saves and restores the construction-trade permit section of a certificate form against a shared
' database file. Saving takes a file lock with a user-driven retry loop and opens the connection.
' It then edits the first enabled row for the current data file, or adds one, and writes the
' form's text, dates and an encoded trade list. Every return path releases the lock. The trade
' list is stored as a '#'-joined string of 1-based codes built from 28 checkboxes in a fixed
' order, while the two loaders fill the same checkboxes from 0-based arrays. The bLoad and bEdit
' flags are shared with the rest of the form: the loaders normally set bEdit, and the save wrapper
' clears it only after a successful write.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmKyokaShomeiHyogo
    Inherits System.Windows.Forms.Form

    'フォームのロード時にTrueに設定
    '変更がある場合、Trueに設定

    '許可証明書写データレコードを保存
    Private Function SaveKyokaShomeiData() As Boolean
        ' Decided after the query; it later controls whether InetCheckDate is blanked, which
        ' happens only for a newly added row.
        Dim bAddNew As Boolean  '追加か編集か判断
        Dim lngResult As Long
        ' Numeric form of the data file ID from GetDataFileID, stored beside the DataFileIDStr
        ' text in whichever column pair UseID selects.
        Dim FileID As Double

        Try

            ' The wait cursor set here is put back to Default on every return path below,
            ' including the exception handler.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '共有制御MDBパスセット
            gstrDataPath = DataFolderPath
            'データベースをロック ロック出来ない時はリトライ
            lngResult = LockPrefCustomMDB()
            ' A result of zero or less means the lock was not taken. The loop keeps asking until a
            ' retry succeeds; for example, a first result of 0, then OK, then a retry result of 1
            ' leaves the loop and goes on to open the database.
            If lngResult <= 0 Then
                Do
                    Select Case MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        Case Windows.Forms.DialogResult.OK
                            lngResult = LockPrefCustomMDB()
                        Case Else
                            ' Cancel abandons the save; UnLockPrefCustomMDB is still called so the
                            ' shared lock state is reset before SaveData receives False.
                            Call UnLockPrefCustomMDB()
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                    End Select
                Loop Until lngResult > 0
            End If
            'データベースをオープン
            If OpenDBPrefCustom() = False Then
                ' The lock is held at this point, so it must be released even though no connection
                ' was opened.
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rsCustom As Recordset
            ' Created before the query so the same object serves the Open call and every Update
            ' that follows.
            rsCustom = New Recordset


            ' Taken before the query so the value is ready for whichever column pair UseID selects
            ' below.
            FileID = GetDataFileID()

            ' レコードセット取得
            If UseID = 1 OrElse UseID = 2 Then
                Dim stSQL As String
                ' Only rows not marked disabled are matched; the appended AND relies on
                ' MakeWHERESection returning text that already begins a WHERE clause for
                ' DataFileIDStr.
                stSQL = "SELECT * FROM t99_KYOKA_KAKUNINSHOMEI_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' A dynamic cursor with optimistic locking lets the matched row be edited, or a
                ' new one appended, through the field-by-field Update calls below.
                Call rsCustom.Open(stSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                ' Any UseID other than 1 or 2 has no query to run, so the connection and lock are
                ' released and the save reports failure.
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                'データの位置指定が不正です。
                Return False
            End If

            '申請内容データレコードの読込
            If Not rsCustom.BOF And Not rsCustom.EOF Then
                ' When several enabled rows match, only the first one is edited.
                bAddNew = False
                rsCustom.MoveFirst()
            Else
                'データがない場合
                bAddNew = True
                ' AddNew starts a blank row; the first Update call with a field and value saves
                ' it, and later calls edit that same row.
                rsCustom.AddNew()
            End If
            ' UpDate 時に IF文 のTrueなら更新されない
            ' Empty は不可
            rsCustom.Update("disabled", 0)

            ' 顧客番号の更新
            rsCustom.Update("CustomerID", CustID)

            ' データファイルIDの保存
            If UseID = 1 Then
                ' UseID 1 writes the plain DataFileID columns, while UseID 2 writes the _KY
                ' columns instead.
                rsCustom.Update("DataFileID", FileID)
                rsCustom.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rsCustom.Update("DataFileID_KY", FileID)
                rsCustom.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                'データの位置指定が不正です。
                Return False
            End If

            ' The page number is reset to 1 on every save, for new and existing rows alike.
            rsCustom.Update("page", 1)      '1ページ目に

            ' Free-text fields go through UpdateData, while the two date fields are written
            ' directly so that text IsDate2 rejects can be stored as DBNull.
            Call UpdateData(rsCustom, tFld_ShiyoMokuteki, txtShiyoMokuteki.Text)       '使用目的
            ' Text that IsDate2 rejects clears the stored submit date to DBNull instead of failing
            ' the save; the same trimmed text feeds both IsDate2 and CDate2.
            If IsDate2(Trim(txtSubmitDate.Text)) Then
                rsCustom.Update(tFld_SubmitDate, CDate2(Trim(txtSubmitDate.Text)))          '申請年月日
            Else
                rsCustom.Update(tFld_SubmitDate, System.DBNull.Value)          '申請年月日
            End If
            Call UpdateData(rsCustom, tFld_TeishutsuSaki, txtTeishutsuSaki.Text)       '提出先
            Call UpdateData(rsCustom, tFld_Biko, txtBiko.Text)                   '備考
            ' Stores the encoded trade list from SaveKyokaGyoshu, e.g. '1#9#28'; an empty string
            ' arrives when nothing is ticked or the encoding threw.
            Call UpdateData(rsCustom, tFld_KyokaGyoshu, SaveKyokaGyoshu())       '許可業種
            ' Same rule as the submit date: rejected text becomes DBNull rather than an error.
            If IsDate2(Trim(txtCheckDate.Text)) Then
                rsCustom.Update(tFld_CheckDate, CDate2(Trim(txtCheckDate.Text)))          '点検年月日
            Else
                rsCustom.Update(tFld_CheckDate, System.DBNull.Value)          '点検年月日
            End If

            ' Stamped with the local clock on every save.
            rsCustom.Update("RecordUpdate", Now)           '更新日付
            ' Existing rows keep whatever InetCheckDate they already had.
            If bAddNew = True Then
                rsCustom.Update("InetCheckDate", System.DBNull.Value)            'インターネット照会した日付
            End If

            ' Release order is recordset, then connection, then file lock.
            rsCustom.Close()

            Call CloseDBPrefCustom()
            'データベースロック解除
            Call UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' True tells SaveData to clear bEdit and call SaveRegFlag.
            Return True

        Catch ex As Exception
            ' Any exception, including one from Open or Update, releases the connection and lock
            ' and reports failure; values already saved by earlier Update calls stay in the row,
            ' since no transaction is used here.
            Call CloseDBPrefCustom()
            'データベースロック解除
            Call UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try

    End Function

    '許可業種データをレコードセットに保存(Rec->MDB)
    Private Function SaveKyokaGyoshu() As String
        Try
            ' Codes are appended in checkbox order, and '#' is added only before the second and
            ' later codes, so the result never starts or ends with a separator.
            Dim sPermitDate As String = ""
            ' Each checkbox's code is its 0-based index in the loaders plus one: chkDoboku is
            ' index 0 there and code 1 here.
            If chkDoboku.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "1"
            End If
            If chkKenchiku.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "2"
            End If
            If chkDaiku.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "3"
            End If
            If chkSakan.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "4"
            End If
            If chkTobiDoko.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "5"
            End If
            If chkIshi.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "6"
            End If
            If chkYane.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "7"
            End If
            If chkDenki.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "8"
            End If
            If chkKan.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "9"
            End If
            If chkTile.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                ' From here on codes are two characters long, so the stored string has to be split
                ' on '#' rather than read digit by digit.
                sPermitDate = sPermitDate & "10"
            End If
            If chkKoKozobutsu.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "11"
            End If
            If chkTekkin.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "12"
            End If
            If chkHoso.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "13"
            End If
            If chkShunsetsu.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "14"
            End If
            If chkBankin.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "15"
            End If
            If chkGlass.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "16"
            End If
            If chkToso.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "17"
            End If
            If chkBosui.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "18"
            End If
            If chkNaiso.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "19"
            End If
            If chkKikaiKigu.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "20"
            End If
            If chkNetsuZetsuen.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "21"
            End If
            If chkDenkiTsushin.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "22"
            End If
            If chkZoen.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "23"
            End If
            If chkSakusei.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "24"
            End If
            If chkTategu.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "25"
            End If
            If chkSuido.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "26"
            End If
            If chkShobo.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "27"
            End If
            If chkSeiso.Checked = True Then
                If Len(sPermitDate) > 0 Then sPermitDate = sPermitDate & "#"
                sPermitDate = sPermitDate & "28"
            End If
            ' Example: with chkDoboku, chkKan and chkSeiso ticked the result is '1#9#28'; with
            ' none ticked it is an empty string.
            Return sPermitDate
        Catch ex As Exception
            ' An exception yields an empty string, which the caller stores the same way as no
            ' trades selected.
            Return ""
        End Try
    End Function

    '許可業種チェック
    Private Function CheckInputKyokaGyoshu() As Boolean
        ' Returns True when at least one of the 28 trade checkboxes is ticked and False when all
        ' are clear; both loaders use it to skip setting bEdit during form loading when nothing
        ' was found.
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' AndAlso short-circuits, so evaluation stops at the first ticked box.
            If (chkDoboku.Checked = False) AndAlso _
               (chkKenchiku.Checked = False) AndAlso _
               (chkDaiku.Checked = False) AndAlso _
               (chkSakan.Checked = False) AndAlso _
               (chkTobiDoko.Checked = False) AndAlso _
               (chkIshi.Checked = False) AndAlso _
               (chkYane.Checked = False) AndAlso _
               (chkDenki.Checked = False) AndAlso _
               (chkKan.Checked = False) AndAlso _
               (chkTile.Checked = False) AndAlso _
               (chkKoKozobutsu.Checked = False) AndAlso _
               (chkTekkin.Checked = False) AndAlso _
               (chkHoso.Checked = False) AndAlso _
               (chkShunsetsu.Checked = False) AndAlso _
               (chkBankin.Checked = False) AndAlso _
               (chkGlass.Checked = False) AndAlso _
               (chkToso.Checked = False) AndAlso _
               (chkBosui.Checked = False) AndAlso _
               (chkNaiso.Checked = False) AndAlso _
               (chkKikaiKigu.Checked = False) AndAlso _
            (chkNetsuZetsuen.Checked = False) AndAlso _
            (chkDenkiTsushin.Checked = False) AndAlso _
            (chkZoen.Checked = False) AndAlso _
            (chkSakusei.Checked = False) AndAlso _
            (chkTategu.Checked = False) AndAlso _
            (chkSuido.Checked = False) AndAlso _
            (chkShobo.Checked = False) AndAlso _
            (chkSeiso.Checked = False) Then

                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' After an exception no Return runs, so the function yields False, the Boolean
            ' default.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default    'カーソルを戻す

        End Try
    End Function

    '許可証明書写データレコードから各項目を取得
    Private Sub LoadPermitDateRec()
        ' Fills the trade checkboxes from mdlKihon.PermitDate, reading its EPmtCheck and EPmtDate
        ' arrays at indexes 0 to 27 in the same order as SaveKyokaGyoshu's codes.
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor   'カーソルを砂時計にする

            ' いったんすべてクリア
            chkDoboku.Checked = False
            ' Clearing every box first means a trade missing from the source ends up unchecked
            ' instead of keeping an earlier state.
            chkKenchiku.Checked = False
            chkDaiku.Checked = False
            chkSakan.Checked = False
            chkTobiDoko.Checked = False
            chkIshi.Checked = False
            chkYane.Checked = False
            chkDenki.Checked = False
            chkKan.Checked = False
            chkTile.Checked = False
            chkKoKozobutsu.Checked = False
            chkTekkin.Checked = False
            chkHoso.Checked = False
            chkShunsetsu.Checked = False
            chkBankin.Checked = False
            chkGlass.Checked = False
            chkToso.Checked = False
            chkBosui.Checked = False
            chkNaiso.Checked = False
            chkKikaiKigu.Checked = False
            chkNetsuZetsuen.Checked = False
            chkDenkiTsushin.Checked = False
            chkZoen.Checked = False
            chkSakusei.Checked = False
            chkTategu.Checked = False
            chkSuido.Checked = False
            chkShobo.Checked = False
            chkSeiso.Checked = False

            Dim i As Integer
            '各項目コントロールに設定
            For i = 0 To 27
                ' A trade counts as held when its check value is 1 or 2, or when any date text is
                ' stored for it; e.g. EPmtCheck(8) = 0 with a non-empty EPmtDate(8) still ticks
                ' chkKan.
                If mdlKihon.PermitDate.EPmtCheck(i) = 1 _
                OrElse mdlKihon.PermitDate.EPmtCheck(i) = 2 _
                OrElse Len(mdlKihon.PermitDate.EPmtDate(i)) > 0 Then

                    ' Index i maps to the checkbox whose save code is i + 1, e.g. index 27 to
                    ' chkSeiso and code '28'.
                    Select Case i
                        Case 0 ' 土木一式工事
                            chkDoboku.Checked = True
                        Case 1 ' 建築一式工事
                            chkKenchiku.Checked = True
                        Case 2 ' 大工工事
                            chkDaiku.Checked = True
                        Case 3 ' 左官工事
                            chkSakan.Checked = True
                        Case 4 ' とび・土工工事
                            chkTobiDoko.Checked = True
                        Case 5 ' 石工事
                            chkIshi.Checked = True
                        Case 6 ' 屋根工事
                            chkYane.Checked = True
                        Case 7 ' 電気工事
                            chkDenki.Checked = True
                        Case 8 ' 管工事
                            chkKan.Checked = True
                        Case 9 ' タイル・れんが・ブロック工事
                            chkTile.Checked = True
                        Case 10 ' 鋼構造物工事
                            chkKoKozobutsu.Checked = True
                        Case 11 ' 鉄筋工事
                            chkTekkin.Checked = True
                        Case 12 ' 舗装工事
                            chkHoso.Checked = True
                        Case 13 ' しゅんせつ工事
                            chkShunsetsu.Checked = True
                        Case 14 ' 板金工事
                            chkBankin.Checked = True
                        Case 15 ' ガラス工事
                            chkGlass.Checked = True
                        Case 16 ' 塗装工事
                            chkToso.Checked = True
                        Case 17 ' 防水工事
                            chkBosui.Checked = True
                        Case 18 ' 内装仕上工事
                            chkNaiso.Checked = True
                        Case 19 ' 機械器具設置工事
                            chkKikaiKigu.Checked = True
                        Case 20 ' 熱絶縁工事
                            chkNetsuZetsuen.Checked = True
                        Case 21 ' 電気通信工事
                            chkDenkiTsushin.Checked = True
                        Case 22 ' 造園工事
                            chkZoen.Checked = True
                        Case 23 ' さく井工事
                            chkSakusei.Checked = True
                        Case 24 ' 建具工事
                            chkTategu.Checked = True
                        Case 25 ' 水道施設工事
                            chkSuido.Checked = True
                        Case 26 ' 消防施設工事
                            chkShobo.Checked = True
                        Case 27 ' 清掃施設工事
                            chkSeiso.Checked = True
                    End Select
                End If


            Next i

            ' While the form is loading, an all-clear result leaves through Exit Sub before bEdit
            ' is set, so an empty source does not mark the form as changed. Outside loading, bEdit
            ' is set even when nothing was ticked.
            If bLoad = True Then
                If CheckInputKyokaGyoshu() = False Then Exit Sub
            End If
            '変更したことにする
            bEdit = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Exceptions are swallowed; the boxes keep whatever was set before the failure, and
            ' bEdit is not changed.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '許可証明書写データレコードから各項目を取得
    Private Sub LoadKyo_RecGyoshu()
        ' Fills the same trade checkboxes from row 1 of Kyo_Rec.Kyo, with columns 0 to 27 in
        ' save-code order.
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor   'カーソルを砂時計にする
            'コントロールクリア（未入力項目）
            chkDoboku.Checked = False
            chkKenchiku.Checked = False
            chkDaiku.Checked = False
            chkSakan.Checked = False
            chkTobiDoko.Checked = False
            chkIshi.Checked = False
            chkYane.Checked = False
            chkDenki.Checked = False
            chkKan.Checked = False
            chkTile.Checked = False
            chkKoKozobutsu.Checked = False
            chkTekkin.Checked = False
            chkHoso.Checked = False
            chkShunsetsu.Checked = False
            chkBankin.Checked = False
            chkGlass.Checked = False
            chkToso.Checked = False
            chkBosui.Checked = False
            chkNaiso.Checked = False
            chkKikaiKigu.Checked = False
            chkNetsuZetsuen.Checked = False
            chkDenkiTsushin.Checked = False
            chkZoen.Checked = False
            chkSakusei.Checked = False
            chkTategu.Checked = False
            chkSuido.Checked = False
            chkShobo.Checked = False
            chkSeiso.Checked = False

            '各項目コントロールに設定
            If Kyo_Rec.Kyo(1, 0) = 1 _
            OrElse Kyo_Rec.Kyo(1, 0) = 2 Then
                ' Only the values 1 and 2 tick a box here; unlike LoadPermitDateRec there is no
                ' date-text fallback, so any other value leaves the box clear.
                chkDoboku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 1) = 1 _
            OrElse Kyo_Rec.Kyo(1, 1) = 2 Then
                chkKenchiku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 2) = 1 _
            OrElse Kyo_Rec.Kyo(1, 2) = 2 Then
                chkDaiku.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 3) = 1 _
            OrElse Kyo_Rec.Kyo(1, 3) = 2 Then
                chkSakan.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 4) = 1 _
            OrElse Kyo_Rec.Kyo(1, 4) = 2 Then
                chkTobiDoko.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 5) = 1 _
            OrElse Kyo_Rec.Kyo(1, 5) = 2 Then
                chkIshi.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 6) = 1 _
            OrElse Kyo_Rec.Kyo(1, 6) = 2 Then
                chkYane.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 7) = 1 _
            OrElse Kyo_Rec.Kyo(1, 7) = 2 Then
                chkDenki.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 8) = 1 _
            OrElse Kyo_Rec.Kyo(1, 8) = 2 Then
                chkKan.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 9) = 1 _
            OrElse Kyo_Rec.Kyo(1, 9) = 2 Then
                chkTile.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 10) = 1 _
            OrElse Kyo_Rec.Kyo(1, 10) = 2 Then
                chkKoKozobutsu.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 11) = 1 _
            OrElse Kyo_Rec.Kyo(1, 11) = 2 Then
                chkTekkin.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 12) = 1 _
            OrElse Kyo_Rec.Kyo(1, 12) = 2 Then
                chkHoso.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 13) = 1 _
            OrElse Kyo_Rec.Kyo(1, 13) = 2 Then
                chkShunsetsu.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 14) = 1 _
            OrElse Kyo_Rec.Kyo(1, 14) = 2 Then
                chkBankin.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 15) = 1 _
            OrElse Kyo_Rec.Kyo(1, 15) = 2 Then
                chkGlass.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 16) = 1 _
           OrElse Kyo_Rec.Kyo(1, 16) = 2 Then
                chkToso.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 17) = 1 _
            OrElse Kyo_Rec.Kyo(1, 17) = 2 Then
                chkBosui.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 18) = 1 _
            OrElse Kyo_Rec.Kyo(1, 18) = 2 Then
                chkNaiso.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 19) = 1 _
            OrElse Kyo_Rec.Kyo(1, 19) = 2 Then
                chkKikaiKigu.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 20) = 1 _
            OrElse Kyo_Rec.Kyo(1, 20) = 2 Then
                chkNetsuZetsuen.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 21) = 1 _
            OrElse Kyo_Rec.Kyo(1, 21) = 2 Then
                chkDenkiTsushin.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 22) = 1 _
            OrElse Kyo_Rec.Kyo(1, 22) = 2 Then
                chkZoen.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 23) = 1 _
            OrElse Kyo_Rec.Kyo(1, 23) = 2 Then
                chkSakusei.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 24) = 1 _
            OrElse Kyo_Rec.Kyo(1, 24) = 2 Then
                chkTategu.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 25) = 1 _
            OrElse Kyo_Rec.Kyo(1, 25) = 2 Then
                chkSuido.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 26) = 1 _
            OrElse Kyo_Rec.Kyo(1, 26) = 2 Then
                chkShobo.Checked = True
            End If

            If Kyo_Rec.Kyo(1, 27) = 1 _
            OrElse Kyo_Rec.Kyo(1, 27) = 2 Then
                ' Column 27 is the last of the 28 trades and matches save code 28.
                chkSeiso.Checked = True
            End If

            If bLoad = True Then
                ' Same loading rule as the other loader: with bLoad set and no box ticked, bEdit
                ' is left untouched.
                If CheckInputKyokaGyoshu() = False Then Exit Sub
            End If
            '変更したことにする
            bEdit = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Exceptions are swallowed here too, leaving the checkboxes possibly part-filled and
            ' bEdit unchanged.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '各種保存処理
    Private Function SaveData() As Boolean
        ' Wraps SaveKyokaShomeiData for callers: it reports failure to the user and clears the
        ' change flag only when the write succeeded.
        Dim bResult As Boolean
        bResult = True
        ' 情報を保存するメソッドを呼ぶ
        If SaveKyokaShomeiData() = False Then
            ' Cancelling the lock retry, a failed open and an exception all arrive here as the
            ' same False, so the user sees one warning for each of them.
            Call MessageBox.Show("データを保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bResult = False
        End If
        If bResult = True Then
            ' bEdit is cleared before SaveRegFlag runs, so the form already counts as saved when
            ' that call starts.
            bEdit = False
            ' 登録情報一覧に出力
            Call SaveRegFlag()
        End If
        ' False means the row was not written and bEdit still holds its earlier value.
        Return bResult
    End Function
End Class
