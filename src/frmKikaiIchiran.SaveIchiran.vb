' Saves the machine list in dgvKikaiIchiranData into the t99_KIKAIICHIRAN_SUB table of the
' PrefCustom database, reusing the current data file's records before adding new ones.
' SaveKikaiIchiranData first takes the database lock, offering a retry prompt if it fails. It then
' opens the connection and selects the current data file's records in vno order. Inside one
' transaction it disables every selected record. It then walks the grid rows, overwriting those
' records in order and appending new ones once they run out, and turns each cell into a field
' value or a code plus display label. The lock and wait cursor are released on every exit, the
' connection on every exit after it opens, and an exception after BeginTrans rolls the transaction
' back and returns False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

#Region "一覧表情報保存前処理"
    ''    一覧表情報をDBに保存
    Private Function SaveKikaiIchiranData() As Boolean
        ' Returns True only after the transaction commits and the database is closed and unlocked;
        ' every other path returns False.
        Dim strSQL As String
        Dim i As Integer
        Dim j As Integer
        Dim strText As String

        ' cnt ends up as the number of records the query found, which decides how many grid rows
        ' overwrite existing records before new ones are appended.
        Dim cnt As Integer

        Dim lngLock As Long
        ' reTryflag True means the current grid row must go into a new record via AddNew rather
        ' than into the record under the cursor.
        Dim reTryflag As Boolean
        Dim retDialog As System.Windows.Forms.DialogResult

        Dim Rs As ADODB.Recordset

        Dim DataFileID As Double
        Dim intVal As Integer
        Dim grid As System.Windows.Forms.DataGridView

        Dim rowcount As Integer
        ' TransFlg is True only between BeginTrans and CommitTrans, so the handler rolls back only
        ' a transaction that is still open.
        Dim TransFlg As Boolean

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            gstrDataPath = DataFolderPath

            ' LockPrefCustomMDB gives a positive value when the lock is held; zero or less leads
            ' to the retry prompt.
            lngLock = LockPrefCustomMDB()
            If lngLock <= 0 Then

                ' The prompt repeats until a lock attempt succeeds; OK retries, and any other
                ' answer gives up.
                Do
                    retDialog = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If retDialog <> System.Windows.Forms.DialogResult.OK Then
                        ' Giving up releases the lock and restores the cursor before returning
                        ' False, as every other exit does.
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Return False
                    Else
                        lngLock = LockPrefCustomMDB()
                    End If
                Loop Until (lngLock > 0)

            End If
            ' The connection is opened only once the lock is held; if opening fails, the lock is
            ' released before returning False.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Rs = New ADODB.Recordset

            'データファイル番号を取得
            DataFileID = GetDataFileID()

            ' UseID decides which pair of data-file columns the rows belong to; only 1 and 2 are
            ' handled, and any other value stops here before a transaction begins.
            If UseID = 1 OrElse UseID = 2 Then
                ' Only records matching the current DataFileIDStr are opened, sorted by vno, so
                ' grid rows overwrite them in their saved display order.
                strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" & MakeWHERESection(DataFileIDStr) & " ORDER BY vno"
                ' A dynamic cursor with optimistic locking lets the loops below both edit existing
                ' records and append new ones in the same recordset.
                Rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            ' The transaction starts only after the recordset is open, so a failure before this
            ' point has nothing to roll back.
            CNPrefCustom.BeginTrans()
            TransFlg = True

            '現在のテーブル内レコード数を調べる
            cnt = 0
            reTryflag = False
            ' First pass: every existing record for this data file is counted and disabled.
            ' Records the grid overwrites are re-enabled later, so surplus records stay disabled
            ' instead of being deleted.
            If Rs.BOF = False And Rs.EOF = False Then
                Rs.MoveFirst()
                Do Until Rs.EOF = True
                    cnt = cnt + 1
                    ' In optimistic mode each Rs.Update saves the current record at once. If an
                    ' exception occurs later, the transaction is rolled back.
                    Rs.Update("disabled", 1) 'disabledを1にする
                    Rs.MoveNext()

                Loop
                ' Returns to the first record so the second pass starts overwriting from the
                ' lowest vno.
                Rs.MoveFirst()
            End If

            ' With no existing records, every grid row has to be appended, so add-new mode is on
            ' from the first row.
            If cnt = 0 Then
                '2009/06/09 現在のレコード数が0の時に不具合
                reTryflag = True
            End If

            ' After the first pass this holds both when records exist to overwrite and when none
            ' exist and rows must be added.
            If reTryflag = True OrElse (Rs.BOF = False And Rs.EOF = False) Then

                If reTryflag = False Then
                    Rs.MoveFirst()
                End If

                grid = dgvKikaiIchiranData '2015/01/08

                ' With user row adding on, the grid's last row is the empty new-row placeholder
                ' and is skipped; e.g. 4 rows including the placeholder give rowcount 2, so rows 0
                ' to 2 are saved.
                If dgvKikaiIchiranData.AllowUserToAddRows = False Then
                    rowcount = grid.Rows.Count - 1
                Else
                    rowcount = grid.Rows.Count - 2
                End If

                ' Each grid row i becomes one record with vno i+1, so vno is renumbered from 1 on
                ' every save, whatever values were stored before.
                For i = 0 To rowcount

                    ' In add-new mode a fresh record is appended; otherwise the row writes over
                    ' the record the cursor is on.
                    If reTryflag = True Then
                        Rs.AddNew()
                    End If

                    ' Re-enables a record the first pass disabled, or marks a newly added record
                    ' as active.
                    Rs.Update("disabled", 0) 'disabledを0にする
                    Rs.Update("CustomerID", CustID)
                    ' UseID 1 writes the DataFileID and DataFileIDStr pair, and UseID 2 writes the
                    ' _KY pair, so one table serves both kinds of data file.
                    If UseID = 1 Then
                        Rs.Update("DataFileID", DataFileID)
                        Rs.Update("DataFileIDStr", DataFileIDStr) '2008/04/08
                    ElseIf UseID = 2 Then
                        Rs.Update("DataFileID_KY", DataFileID)
                        Rs.Update("DataFileIDStr_KY", DataFileIDStr) '2008/04/08
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If
                    Rs.Update("vno", i + 1)

                    ' Every column is visited, and its Name, not its position, picks the field it
                    ' is written to in the Select Case below.
                    For j = 0 To grid.Columns.Count - 1
                        If grid.Rows(i).Cells(j).Value IsNot Nothing Then
                            ' Cell text is trimmed and each CR LF pair becomes a single line feed;
                            ' e.g. "A" CR LF "B" is stored as "A" LF "B". An empty cell gives an
                            ' empty string, which every numeric and date case below treats as
                            ' invalid.
                            strText = Trim(grid.Rows(i).Cells(j).Value)
                            If strText.IndexOf(vbCrLf) >= 0 Then
                                strText = Replace(strText, vbCrLf, Chr(10))
                            End If
                        Else
                            strText = ""
                        End If

                        ' Under Option Strict Off the column Name is compared with each case value
                        ' in order and the first match wins, so a named constant such as
                        ' sColCheckName that equals an earlier number would never be reached.
                        Select Case grid.Columns(j).Name
                            ' The row number i+1 is written here regardless of what the cell
                            ' holds.
                            Case 0
                                'No　使わないかも
                                Rs.Update(tFld_No, i + 1)
                            Case 1
                                If IsNumeric(strText) Then
                                    ' The cell's code is passed through ConvMachineTypeSave_R5,
                                    ' and its result, not the cell text, is both stored and used
                                    ' to choose the label.
                                    intVal = ConvMachineTypeSave_R5(CInt(strText))  '2015.1 app
                                    Rs.Update(tFld_MachineType, intVal)
                                    ' Codes 1 to 6 always get a label. Codes 7 to 11 get one only
                                    ' when PrefCode is 44; for other prefectures the label field
                                    ' is not written, so it keeps whatever the record held. Any
                                    ' other code clears the label.
                                    If intVal = 1 Then
                                        Rs.Update(tFld_MachineTypeStr, "ショベル系掘削機")
                                    ElseIf intVal = 2 Then
                                        Rs.Update(tFld_MachineTypeStr, "ブルドーザー")
                                    ElseIf intVal = 3 Then
                                        Rs.Update(tFld_MachineTypeStr, "トラクターショベル")
                                    ElseIf intVal = 4 Then
                                        Rs.Update(tFld_MachineTypeStr, "モーターグレーダー")
                                    ElseIf intVal = 5 Then
                                        ' Code 5 uses a shorter label for PrefCode 44 than for all
                                        ' other prefectures.
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "ダンプ") 'No.1547 2014/08/25
                                        Else
                                            Rs.Update(tFld_MachineTypeStr, "大型ダンプ車")
                                        End If
                                    ElseIf intVal = 6 Then
                                        Rs.Update(tFld_MachineTypeStr, "移動式クレーン")
                                    ElseIf intVal = 7 Then  '2015.1 
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "ダンプフルトレーラ") 'No.1547 2014/08/25
                                        End If
                                    ElseIf intVal = 8 Then  '2015.1
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "ダンプセミトレーラ") 'No.1547 2014/08/25
                                        End If
                                    ElseIf intVal = 9 Then  '2015.1 
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "締固め用機械") 'No.1547 2014/08/25
                                        End If
                                    ElseIf intVal = 10 Then  '2015.1 
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "解体用機械") 'No.1547 2014/08/25
                                        End If
                                    ElseIf intVal = 11 Then  '2015.1
                                        If PrefCode = 44 Then
                                            Rs.Update(tFld_MachineTypeStr, "高所作業車") '2015/01/08
                                        End If
                                    Else
                                        Rs.Update(tFld_MachineTypeStr, "")
                                    End If
                                Else
                                    ' A non-numeric or empty machine type stores code 0 and an
                                    ' empty label.
                                    Rs.Update(tFld_MachineType, 0)
                                    Rs.Update(tFld_MachineTypeStr, "")
                                End If
                            Case 2
                                Rs.Update(tFld_Maker, strText)
                            Case 3
                                Rs.Update(tFld_Model, strText)
                            Case 4
                                Rs.Update(tFld_SerialNum, strText)
                            Case 5
                                ' Code and label are stored together. Code 1's label depends on
                                ' whether PrefCode is 105, 21, 23, 24 or 3, codes 2 to 7 have
                                ' fixed labels, and any other number keeps its code with an empty
                                ' label.
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_ShoyuLease, CInt(strText))
                                    If CInt(strText) = 1 Then
                                        If PrefCode = 105 Or PrefCode = 21 Or PrefCode = 23 Or PrefCode = 24 Or PrefCode = 3 Then ' '2010.1.21
                                            Rs.Update(tFld_ShoyuLeaseStr, "自社所有")   '2012.10.03 土所有を自社所有に変更
                                        Else
                                            Rs.Update(tFld_ShoyuLeaseStr, "所有")
                                        End If
                                    ElseIf CInt(strText) = 2 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "リース")
                                    ElseIf CInt(strText) = 3 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "レンタル")
                                    ElseIf CInt(strText) = 4 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "長期レンタル")
                                    ElseIf CInt(strText) = 5 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "所有（売買契約）")
                                    ElseIf CInt(strText) = 6 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "所有（譲渡契約）")
                                    ElseIf CInt(strText) = 7 Then
                                        Rs.Update(tFld_ShoyuLeaseStr, "所有（その他）")
                                    Else
                                        Rs.Update(tFld_ShoyuLeaseStr, "")
                                    End If
                                Else
                                    ' A non-numeric or empty ownership cell stores code 0 and an
                                    ' empty label.
                                    Rs.Update(tFld_ShoyuLease, 0)
                                    Rs.Update(tFld_ShoyuLeaseStr, "")
                                End If
                            Case 6
                                ' Dates that IsDate2 accepts are stored through CDate2. Anything
                                ' else, including an empty cell, stores a database null, so a
                                ' reused record loses its old date instead of keeping a stale one.
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_GetDate, CDate2(strText))
                                Else
                                    Rs.Update(tFld_GetDate, DBNull.Value) '2008/03/21
                                End If
                            Case 7
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_LeaseStart, CDate2(strText))
                                Else
                                    Rs.Update(tFld_LeaseStart, DBNull.Value) '2008/03/21
                                End If
                            Case 8
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_LeaseEnd, CDate2(strText))
                                Else
                                    Rs.Update(tFld_LeaseEnd, DBNull.Value) '2008/03/21
                                End If
                            Case 9
                                If IsDate2(strText) Then
                                    ' A valid check-period date is stored as the text GetWareki
                                    ' returns for it; any other text, including free-form notes,
                                    ' is stored as typed.
                                    Rs.Update(tFld_CheckPeriod, GetWareki(CDate2(strText)))  '2008/03/21
                                Else
                                    Rs.Update(tFld_CheckPeriod, strText)
                                End If
                            Case 10
                                ' Numeric cells go through CInt, which rounds, so "2.6" is stored
                                ' as 3. Non-numeric text stores 0.
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_JidoKoshin, CInt(strText))
                                Else
                                    Rs.Update(tFld_JidoKoshin, 0)
                                End If

                                'その他　03/22
                            Case 11
                                Rs.Update(tFld_Attachment, strText)
                            Case 12
                                Rs.Update(tFld_Weight, strText)
                            Case 13
                                Rs.Update(tFld_Bucket, strText)
                            Case 14
                                ' Same date rule as the acquisition and lease dates: a valid date
                                ' is stored through CDate2, and anything else becomes null.
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_ExpiryDate, CDate2(strText))
                                Else
                                    Rs.Update(tFld_ExpiryDate, DBNull.Value) '2008/03/21
                                End If
                            Case 15
                                ' Codes 1 to 4 are stored with matching labels, other numbers are
                                ' stored with an empty label, and non-numeric text stores 0 with
                                ' an empty label.
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_SelfCheck, CInt(strText))
                                    If CInt(strText) = 1 Then
                                        Rs.Update(tFld_SelfCheckStr, "有")
                                    ElseIf CInt(strText) = 2 Then
                                        Rs.Update(tFld_SelfCheckStr, "無")
                                    ElseIf CInt(strText) = 3 Then
                                        Rs.Update(tFld_SelfCheckStr, "有（検査業者検査）")
                                    ElseIf CInt(strText) = 4 Then
                                        Rs.Update(tFld_SelfCheckStr, "有（事業内検査）")
                                    Else
                                        Rs.Update(tFld_SelfCheckStr, "")
                                    End If
                                Else
                                    Rs.Update(tFld_SelfCheck, 0)
                                    Rs.Update(tFld_SelfCheckStr, "")
                                End If

                                'その他　03/22
                            Case 16
                                Rs.Update(tFld_Biko, strText)
                            Case 17
                                Rs.Update(tFld_JishuKensaKishu, strText)
                            Case 18
                                Rs.Update(tFld_LeaseType, strText)
                            Case 19
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_Moushidesho, CInt(strText))
                                Else
                                    Rs.Update(tFld_Moushidesho, 0)
                                End If
                            Case 20
                                Rs.Update(tFld_ShubetsuKikaku, strText)
                            Case sColCheckName
                                ' Yes/no columns store 1 only for a numeric 1; every other value,
                                ' including empty or "0", stores 2.
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_Check, 1)
                                Else
                                    Rs.Update(tFld_Check, 2)
                                End If
                            ' Column 21 is matched so it reaches no other case, but nothing is
                            ' written for it.
                            Case 21
                                '空欄
                            Case 22
                                ' gCol03ra1  '2009/09/08
                                Rs.Update(tFld_TeitohoHani, strText)
                            Case 23
                                'gCol04ra1  '2009/09/08
                                Rs.Update(tFld_Abirity, strText)
                            Case 24
                                'gCol14ra1  '2009/09/08
                                Rs.Update(tFld_KikaiSonryoKubun, strText)
                            ' These two columns are matched through named constants rather than
                            ' literal numbers; their text is stored unchanged.
                            Case sColSonryoCode1Name
                                Rs.Update(tFld_SonryoCode1, strText)   '林機の燃料消費量 2009/09/08
                            Case sColSonryoCode2Name
                                Rs.Update(tFld_SonryoCode2, strText)   '林機の潤滑油消費量 2009/09/08
                            Case 25
                                Rs.Update(tFld_SonryoCode3, strText)   '林機の他社用の燃料消費量 2009/09/08
                            Case 26
                                ' Only a label is stored for exhaust gas: codes 1 to 4 map to
                                ' fixed texts, and any other number or non-numeric text stores an
                                ' empty string.
                                If IsNumeric(strText) Then
                                    If CInt(strText) = 1 Then
                                        Rs.Update(tFld_HaiGas, "規制対象外")
                                    ElseIf CInt(strText) = 2 Then
                                        Rs.Update(tFld_HaiGas, "第1次基準")
                                    ElseIf CInt(strText) = 3 Then
                                        Rs.Update(tFld_HaiGas, "第2次基準")
                                    ElseIf CInt(strText) = 4 Then
                                        Rs.Update(tFld_HaiGas, "オフ、第3次基準")
                                    Else
                                        Rs.Update(tFld_HaiGas, "")
                                    End If
                                Else
                                    Rs.Update(tFld_HaiGas, "")
                                End If
                            Case 27
                                'gCol17ra1  '2009/09/08
                                Rs.Update(tFld_MachineName, strText)
                            Case 28
                                Rs.Update(tFld_SelfCheckNo, strText)
                            Case 29
                                ' Same yes/no rule as the check column: a numeric 1 stores 1, and
                                ' everything else stores 2.
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_CheckTarget, 1)
                                Else
                                    Rs.Update(tFld_CheckTarget, 2)
                                End If

                                'original
                            Case 30
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_OnRoad, CInt(strText))
                                Else
                                    Rs.Update(tFld_OnRoad, 0)
                                End If
                            Case 31
                                Rs.Update(tFld_UserName, strText)
                            Case 32
                                Rs.Update(tFld_CheckCorpName, strText)
                            Case 33
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_CheckRecord, CInt(strText))
                                Else
                                    Rs.Update(tFld_CheckRecord, 0)
                                End If
                            Case 34
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_CheckPromise, 1)
                                Else
                                    Rs.Update(tFld_CheckPromise, 2)
                                End If
                            Case 35     '写真日付　03/22
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_TakePicDate, CDate2(strText))
                                Else
                                    Rs.Update(tFld_TakePicDate, DBNull.Value) '2008/03/21
                                End If

                            Case 36     '機番
                                Rs.Update(tFld_MachineNum, strText)
                            Case 37     '写真添付
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_CheckSubmitPic, 1)
                                Else
                                    Rs.Update(tFld_CheckSubmitPic, 2)
                                End If
                            Case 38     '年のみの取得(2008/03/08追加)
                                ' Each no-day flag column pairs with a date column above and
                                ' follows one rule: the entered number is kept, and non-numeric
                                ' text stores 0.
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_GetDateNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_GetDateNoDayFlag, 0)
                                End If
                            Case 39     '年のみ（借入） (2008/03/08追加)
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_LeaseStartNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_LeaseStartNoDayFlag, 0)
                                End If
                            Case 40     '年のみ（返却） (2008/03/08追加)
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_LeaseEndNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_LeaseEndNoDayFlag, 0)
                                End If
                            Case 41     '年のみ（点検整備記録簿） (2008/03/08追加)
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_CheckDateNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_CheckDateNoDayFlag, 0)
                                End If
                            Case 42     '年のみ（免許証）  (2008/03/08追加)
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_ExpiryDateNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_ExpiryDateNoDayFlag, 0)
                                End If
                            Case 43
                                Rs.Update(tFld_AboutLease, strText)
                            Case 44     '前年度まで車検相違ありかどうか
                                ' For PrefCode 26 the entered number is stored as is, so 3 stays
                                ' 3. Elsewhere it collapses to the 1/2 yes-no form, so 3 becomes
                                ' 2.
                                If PrefCode = 26 Then    '京都のみ転記方式  '2011.3.7 京都　前年度ありに数値が入っているか判断 11.03.10
                                    If IsNumeric(strText) Then
                                        Rs.Update(tFld_ZennenShinsa, CInt(strText))
                                    Else
                                        Rs.Update(tFld_ZennenShinsa, 0)
                                    End If
                                Else
                                    If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                        Rs.Update(tFld_ZennenShinsa, 1)
                                    Else
                                        Rs.Update(tFld_ZennenShinsa, 2)
                                    End If
                                End If
                            Case 45
                                ' gCol07ra1 2009/09/08
                                Rs.Update(tFld_MaxLoad, strText)
                            Case 46
                                'gCol08ra1 2009/09/08
                                Rs.Update(tFld_CarWeight, strText)
                            Case 47
                                Rs.Update(tFld_LiftLoad, strText)     '2009/04/09
                            Case 48
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_ShinkiKeisai, 1)
                                Else
                                    Rs.Update(tFld_ShinkiKeisai, 2)
                                End If
                            Case 49     '2009/04/09
                                If IsNumeric(strText) AndAlso CInt(strText) = 1 Then
                                    Rs.Update(tFld_Shinsya, 1)
                                Else
                                    Rs.Update(tFld_Shinsya, 2)
                                End If
                            Case 50
                                ' The dump truck registration and expiry dates follow the same
                                ' rule as the other dates: valid text is stored through CDate2,
                                ' and anything else becomes null.
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_DumpTruckRegDate, CDate2(strText))
                                Else
                                    Rs.Update(tFld_DumpTruckRegDate, DBNull.Value)
                                End If
                            Case 51
                                If IsDate2(strText) Then
                                    Rs.Update(tFld_DumpTruckExpiryDate, CDate2(strText))
                                Else
                                    Rs.Update(tFld_DumpTruckExpiryDate, DBNull.Value)
                                End If
                            Case 52
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_DumpTruckRegDateNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_DumpTruckRegDateNoDayFlag, 0)
                                End If
                            Case 53
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_DumpTruckExpiryDateNoDayFlag, CInt(strText)) '年・月のみ1 ,年のみ 2
                                Else
                                    Rs.Update(tFld_DumpTruckExpiryDateNoDayFlag, 0)
                                End If
                            Case 54
                                Rs.Update(tFld_HyojiNum, strText)
                            Case 55
                                '2011.3.7 原本に記載しない方にする。
                                If IsNumeric(strText) Then
                                    Rs.Update(tFld_JikaEigyo, CInt(strText))
                                Else
                                    Rs.Update(tFld_JikaEigyo, 0)
                                End If
                        End Select
                    Next j
                    ' Every saved row is stamped with the current time, whether it reused a record
                    ' or was appended.
                    Rs.Update("RecordUpdate", Now)
                    ' InetCheckDate is cleared only on appended records; reused records keep the
                    ' value they already had.
                    If reTryflag = True Then
                        Rs.Update("InetCheckDate", DBNull.Value) '2011.03.07
                    End If

                    ' Moves to the next existing record. After an AddNew this steps past the new
                    ' record, and the next row appends again.
                    Rs.MoveNext()

                    ' Once the last existing record is overwritten, later rows switch to add-new
                    ' mode. E.g. with cnt 3 and five grid rows, rows 0 to 2 reuse records and rows
                    ' 3 and 4 are appended. With fewer grid rows than cnt, the leftover records
                    ' stay disabled.
                    If i = cnt - 1 Then
                        reTryflag = True
                    End If

                Next
            End If

            ' The recordset is closed before the commit, and TransFlg is cleared right after it,
            ' so a failure while closing or unlocking does not attempt to roll back a committed
            ' transaction.
            Rs.Close()
            CNPrefCustom.CommitTrans()
            TransFlg = False
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            ' Any exception lands here, including a CInt overflow for a numeric cell beyond
            ' Integer range. The transaction is rolled back only if it was begun and not yet
            ' committed, which also undoes the per-record Update saves.
            If TransFlg Then
                CNPrefCustom.RollbackTrans()
            End If
            ' The connection, lock and cursor are released just as on the other exits, and False
            ' tells the caller the grid was not saved.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False

        End Try

    End Function
#End Region

End Class
