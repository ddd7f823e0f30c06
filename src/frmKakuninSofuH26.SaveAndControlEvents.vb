Option Strict Off
Option Explicit On

Imports ADODB
Imports cymefen.mdlRegConst
Imports cymefen.mdlLanShare
Imports cymefen.mdlDBMain
Imports cymefen.mdlKihon
Imports cymefen.mdlInputDate

Partial Public Class frmKakuninSofuH26
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the office-confirmation form's data between its controls, the in-memory records
    ''' MainEigyoshoRec and SubEigyoshoRec, and the shared office database. showEigyousyoData fills
    ''' the header controls and the office grid from those records. SaveData first copies the
    ''' controls back into the records with SaveEditingEigyoshoData, then calls SaveMainEigyoshoData
    ''' for the part outside the grid and SaveSubEigyoshoData for the grid rows. Grid rows can be
    ''' reordered with the up and down buttons or extended from the office master, and arrow, Tab
    ''' and Enter keys inside grid cells become PressKey codes that the SelectionChanged handler
    ''' consumes. The change handlers for the text boxes, the code combo, the check boxes and the
    ''' grid cells set bEdit unless bLoad or bShow is True, and FormClosing uses bEdit to offer a
    ''' save.
    ''' </summary>
    Private Function SaveSubEigyoshoData() As Boolean
        Dim slQuery As String
        Dim rsTBL As Recordset
        Dim bNoData As Boolean
        Dim l As Integer
        Dim j As Integer
        Dim k As Integer
        Dim Val1 As String
        Dim resLockPrefCustom As Long
        ' Numeric file ID, written into the DataFileID column pair that UseID selects; its string
        ' form DataFileIDStr also builds the WHERE clause of the query.
        Dim dataFileID As Double
        Dim Buf As DialogResult
        ' True only between BeginTrans and CommitTrans, so the Catch rolls back only a transaction
        ' that was actually started.
        Dim bInTrans As Boolean
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '条件書のデータベースとの接続を許可
            gstrDataPath = DataFolderPath
            ' A result of zero or less means the shared database lock was not obtained. The user
            ' may retry until it succeeds, or cancel, which still calls UnLockPrefCustomMDB.
            resLockPrefCustom = LockPrefCustomMDB()
            If resLockPrefCustom <= 0 Then
                Do
                    Buf = MessageBox.Show("営業所のデータベース（表部分）に接続できません。再接続を行いますか？　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    If Buf <> DialogResult.OK Then
                        'キャンセル
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    resLockPrefCustom = LockPrefCustomMDB()
                Loop While resLockPrefCustom <= 0
            End If

            'データベース接続
            If OpenDBPrefCustom() = False Then
                ' The lock is already held at this point, so a failed connection must still
                ' release it before returning.
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If


            rsTBL = New Recordset
            dataFileID = GetDataFileID()
            ' Only UseID 1 and 2 select rows here. Any other value leaves the table untouched and
            ' reports failure.
            If UseID = 1 OrElse UseID = 2 Then
                slQuery = "SELECT * FROM tKAN_KAKUNINSOFULIGHT_SUB"
                slQuery = slQuery & MakeWHERESection(DataFileIDStr)
                slQuery = slQuery & " ORDER BY vno"
                ' The transaction opens before the recordset, so the disabling pass and every row
                ' write below commit or roll back together.
                CNPrefCustom.BeginTrans()
                bInTrans = True
                ' A dynamic cursor with optimistic locking lets the loops below edit existing rows
                ' and append new ones in place; the query selects only this data file's rows,
                ' ordered by vno.
                rsTBL.Open(slQuery, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                ' No transaction has started on this path, so only the connection and the lock are
                ' released.
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' Every existing row for this data file is first marked disabled and counted in l.
            ' Rows that the grid no longer fills stay disabled, so removed offices are switched
            ' off rather than deleted.
            l = 0
            bNoData = False
            ' The disabling pass runs only when the query returned rows, and the MoveFirst after
            ' it puts the cursor back on the first stored row for the rewrite loop.
            If Not rsTBL.BOF And Not rsTBL.EOF Then
                rsTBL.MoveFirst()
                Do While Not rsTBL.EOF
                    l = l + 1
                    rsTBL.Update("disabled", 1)
                    rsTBL.MoveNext()
                Loop
                rsTBL.MoveFirst()
            End If
            If l = 0 Then   'データが一件もない場合
                bNoData = True
            End If

            ' When rows are stored, the pass above leaves the cursor on the first of them; when
            ' none are stored, bNoData is set. Either way the rewrite loop runs.
            If bNoData = True Or (Not rsTBL.BOF And Not rsTBL.EOF) Then
                If bNoData = False Then rsTBL.MoveFirst()

                With dgvEigyousyoData
                    ' An empty grid writes nothing, but the disabling pass still commits, which
                    ' leaves every stored row disabled.
                    For j = 0 To .Rows.Count - 1
                        ' Existing records are reused in vno order, so a record follows its
                        ' position, not its office. Reordering rows rewrites record contents in
                        ' place.
                        If bNoData Then rsTBL.AddNew()
                        ' disabled is cleared on each record the grid fills, whether reused or
                        ' new, so only the surplus records from the first pass stay disabled.
                        rsTBL.Update("disabled", 0)
                        ' CustomerID is written on every filled row, tying each record to the
                        ' current customer.
                        rsTBL.Update("CustomerID", CustID)
                        ' UseID 1 and 2 write the same file ID into different column pairs.
                        If UseID = 1 Then
                            rsTBL.Update("DataFileID", dataFileID)
                            rsTBL.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rsTBL.Update("DataFileID_KY", dataFileID)
                            rsTBL.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                        End If

                        ' vno is the 1-based grid position, and the query above orders by it, so
                        ' it carries the row order set by the up and down buttons.
                        rsTBL.Update("vno", j + 1)
                        ' The inner loop visits every grid column. The stored field is chosen by
                        ' the column's Name, not by its position.
                        For k = 0 To .Columns.Count - 1

                            If .Rows(j).Cells(k).Value IsNot Nothing Then
                                ' Trim drops leading and trailing blanks before the value is
                                ' tested or stored.
                                Val1 = Trim(Convert.ToString(.Rows(j).Cells(k).Value))
                                ' Line breaks are stored as a bare Lf.
                                If Val1.IndexOf(ControlChars.CrLf) >= 0 Then Val1 = Replace(Val1, ControlChars.CrLf, ControlChars.Lf)
                            Else
                                Val1 = ""
                            End If

                            ' Columns are matched by their Name, "0" to "7". Column 2 holds only
                            ' the displayed kind label and is not stored.
                            Select Case .Columns(k).Name
                                ' For the check box columns, Val1 holds the cell's text, such as
                                ' "True" or "False". The If converts that text to a Boolean, and
                                ' it is stored as 1 or 0.
                                Case CStr(EigyousyoIchiranColCode.colPrint)
                                    '印刷チェックボックス
                                    If Val1 Then
                                        rsTBL.Update(tFld_Print, 1)
                                    Else
                                        rsTBL.Update(tFld_Print, 0)
                                    End If
                                ' The office name is stored as the trimmed text, with any CrLf
                                ' already reduced to Lf.
                                Case CStr(EigyousyoIchiranColCode.colName)
                                    '営業所名
                                    rsTBL.Update(tFld_OfficeName, Val1)
                                Case CStr(EigyousyoIchiranColCode.colKeiei)
                                    '管理責任者
                                    If Val1 Then
                                        rsTBL.Update(tFld_Kanrisekininsya, 1)
                                    Else
                                        rsTBL.Update(tFld_Kanrisekininsya, 0)
                                    End If
                                Case CStr(EigyousyoIchiranColCode.colRei3)
                                    '例３条該当者
                                    If Val1 Then
                                        rsTBL.Update(tFld_Rei3shiyounin, 1)
                                    Else
                                        rsTBL.Update(tFld_Rei3shiyounin, 0)
                                    End If
                                Case CStr(EigyousyoIchiranColCode.colSennin)
                                    '専任
                                    If Val1 Then
                                        rsTBL.Update(tFld_Sennin, 1)
                                    Else
                                        rsTBL.Update(tFld_Sennin, 0)
                                    End If
                                Case CStr(EigyousyoIchiranColCode.colEigyousyo)
                                    '営業所
                                    If Val1 Then
                                        rsTBL.Update(tFld_Eigyousyo, 1)
                                    Else
                                        rsTBL.Update(tFld_Eigyousyo, 0)
                                    End If
                                Case CStr(EigyousyoIchiranColCode.colHoken)
                                    '保険加入
                                    If Val1 Then
                                        rsTBL.Update(tFld_HokenKanyu, 1)
                                    Else
                                        rsTBL.Update(tFld_HokenKanyu, 0)
                                    End If
                            End Select
                        Next k
                        ' Every written row gets the current local time as its update stamp,
                        ' reused rows included.
                        rsTBL.Update("RecordUpdate", Now)
                        ' Only newly added records get a null InetCheckDate; reused records keep
                        ' theirs.
                        If bNoData = True Then
                            rsTBL.Update("InetCheckDate", System.DBNull.Value)
                        End If
                        ' Moving off the record stores its pending changes, including a freshly
                        ' added one, before the next grid row is written.
                        rsTBL.MoveNext()
                        ' Once the last existing row has been rewritten, the remaining grid rows
                        ' are appended with AddNew. With 3 stored rows and 5 grid rows, rows 1-3
                        ' reuse records and rows 4-5 are new. With 5 stored rows and 3 grid rows,
                        ' records 4-5 stay disabled.
                        If j = l - 1 Then
                            ' From here on, every later iteration calls AddNew. With l = 0 the
                            ' test never matches, because j starts at 0 and bNoData is already
                            ' True.
                            bNoData = True
                        End If
                    Next j
                End With
            End If
            rsTBL.Close()
            ' Committing makes the disabled marks and the rewritten and appended rows take effect
            ' together.
            CNPrefCustom.CommitTrans()
            bInTrans = False
            ' Each exit path, including the Catch, closes the connection before releasing the
            ' lock.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True
        Catch ex As Exception
            ' The rollback undoes the disabled marks and row writes of this call. A failure of the
            ' rollback itself is ignored, so the connection is still closed and the lock still
            ' released.
            If bInTrans Then
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            ' No message is shown here; SaveData reports the failure to the user.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the header controls and the office grid from MainEigyoshoRec and SubEigyoshoRec. Rows
    ''' are appended to whatever the grid already holds and then addressed by index i from 0, so the
    ''' grid is expected to be empty when this runs. An exception stops the filling at that point
    ''' and leaves the controls partly filled, but bShow and the cursor are still reset.
    ''' </summary>
    Private Sub showEigyousyoData()
        Dim i As Integer
        Dim ii As Integer
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' bShow is True only while the controls are being filled, and it is reset on both the
            ' normal and the error path.
            bShow = True

            ' A Date of #12:00:00 AM# (the Date default) means no date. It shows as an empty box,
            ' and an unparseable entry is saved as this value.
            If MainEigyoshoRec.dSubmitDate <> #12:00:00 AM# Then
                txtSubmitDate.Text = ConvertToDateFromNum(CStr(MainEigyoshoRec.dSubmitDate), False, False, False)
            Else
                txtSubmitDate.Text = ""
            End If
            If MainEigyoshoRec.dAccepteDate <> #12:00:00 AM# Then
                txtAccepteDate.Text = ConvertToDateFromNum(CStr(MainEigyoshoRec.dAccepteDate), False, False, False)
            Else
                txtAccepteDate.Text = ""
            End If

            If Not IsDBNull(MainEigyoshoRec.sMinCode) Then
                ' The stored code is used directly as the combo's item index, the same mapping
                ' SaveEditingEigyoshoData uses in reverse.
                cboMinCode.SelectedIndex = MainEigyoshoRec.sMinCode
            End If
            If Not IsDBNull(MainEigyoshoRec.iPmtCheck0) Then

                ' A permit flag counts as checked only when it is exactly 1; any other value
                ' clears the box.
                If MainEigyoshoRec.iPmtCheck0 = 1 Then
                    chkPmt0.Checked = True
                Else
                    chkPmt0.Checked = False
                End If
            End If
            If Not IsDBNull(MainEigyoshoRec.iPmtCheck1) Then
                If MainEigyoshoRec.iPmtCheck1 = 1 Then
                    chkPmt1.Checked = True
                Else
                    chkPmt1.Checked = False
                End If

            End If
            If Not IsDBNull(MainEigyoshoRec.sPmtYear) Then
                ' Non-numeric values or values outside 0-99 show as empty. Values in range are
                ' zero-padded, e.g. 7 becomes "07".
                If IsNumeric(MainEigyoshoRec.sPmtYear) = False OrElse CInt(MainEigyoshoRec.sPmtYear) < 0 OrElse CInt(MainEigyoshoRec.sPmtYear) > 99 Then
                    txtPmtYear.Text = ""
                Else
                    txtPmtYear.Text = CInt(MainEigyoshoRec.sPmtYear).ToString("00")
                End If

            End If
            If Not IsDBNull(MainEigyoshoRec.sPmtNo) Then
                ' The permit number follows the same rule with six digits, e.g. 123 becomes
                ' "000123".
                If IsNumeric(MainEigyoshoRec.sPmtNo) = False OrElse Math.Round(CDbl(MainEigyoshoRec.sPmtNo)) < 0 OrElse Math.Round(CDbl(MainEigyoshoRec.sPmtNo)) > 999999 Then
                    txtPmtNo.Text = ""
                Else
                    ' The range test uses Math.Round, and CInt also rounds a fractional value to a
                    ' whole number before padding.
                    txtPmtNo.Text = CInt(MainEigyoshoRec.sPmtNo).ToString("000000")
                End If

            End If
            ' The two kind flags have no DBNull test and are treated as checked only for the value
            ' 1.
            If MainEigyoshoRec.ShuCheck0 = 1 Then
                chkShu0.Checked = True
            Else
                chkShu0.Checked = False
            End If
            If MainEigyoshoRec.ShuCheck1 = 1 Then
                chkShu1.Checked = True
            Else
                chkShu1.Checked = False
            End If

            ' Grid row i mirrors SubEigyoshoRec(i), and element 0 is the main office.
            For i = 0 To UBound(SubEigyoshoRec)
                With Me.dgvEigyousyoData
                    .Rows.Add()
                    For ii = 0 To MaxColNum - 1
                        ' ReadOnly is set per cell from cellJudge right after each row is added,
                        ' using that new row's index.
                        dgvEigyousyoData(ii, .Rows.Count - 1).ReadOnly = cellJudge(ii, .Rows.Count - 1)
                    Next ii
                End With

                With Me.SubEigyoshoRec(i)
                    ' Columns 0 and 3 to 7 are check boxes fed from 0/1 flags, where 1 shows as
                    ' True and any other value as False.
                    If .print = 1 Then
                        dgvEigyousyoData(0, i).Value = True
                    Else
                        dgvEigyousyoData(0, i).Value = False
                    End If
                    ' Row 0 always shows the fixed main-office label with an empty kind. Other
                    ' rows show their stored name and the branch label.
                    If i = 0 Then
                        dgvEigyousyoData(1, i).Value = "主たる営業所"
                        dgvEigyousyoData(2, i).Value = ""

                    Else
                        dgvEigyousyoData(1, i).Value = .sOfficeName
                        dgvEigyousyoData(2, i).Value = "営業所"
                    End If
                    If .Kanrisekininsya = 1 Then
                        dgvEigyousyoData(3, i).Value = True
                    Else
                        dgvEigyousyoData(3, i).Value = False
                    End If
                    If .Rei3shiyounin = 1 Then
                        dgvEigyousyoData(4, i).Value = True
                    Else
                        dgvEigyousyoData(4, i).Value = False
                    End If
                    If .Sennin = 1 Then
                        dgvEigyousyoData(5, i).Value = True
                    Else
                        dgvEigyousyoData(5, i).Value = False
                    End If
                    If .Eigyousyo = 1 Then
                        dgvEigyousyoData(6, i).Value = True
                    Else
                        dgvEigyousyoData(6, i).Value = False
                    End If
                    If .HokenKanyu = 1 Then
                        dgvEigyousyoData(7, i).Value = True
                    Else
                        dgvEigyousyoData(7, i).Value = False
                    End If
                End With
            Next
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            bShow = False
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the header controls and every grid row back into MainEigyoshoRec and SubEigyoshoRec
    ''' without touching the database. On an exception it shows the error text and returns False,
    ''' and SaveData then stops before either database write.
    ''' </summary>
    Private Function SaveEditingEigyoshoData() As Boolean
        Dim i As Integer
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' An unparseable date is stored as the empty-date value rather than rejected.
            If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                ' CDate2 runs only after IsDate2 has accepted the same trimmed text.
                MainEigyoshoRec.dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
            Else
                MainEigyoshoRec.dSubmitDate = #12:00:00 AM#
            End If
            If IsDate2(Trim(txtAccepteDate.Text)) = True Then
                MainEigyoshoRec.dAccepteDate = CDate2(Trim(txtAccepteDate.Text))
            Else
                MainEigyoshoRec.dAccepteDate = #12:00:00 AM#
            End If

            ' The combo's index is stored as the code. With nothing selected, this is -1.
            MainEigyoshoRec.sMinCode = cboMinCode.SelectedIndex
            If chkPmt0.Checked = True Then
                MainEigyoshoRec.iPmtCheck0 = 1
            Else
                MainEigyoshoRec.iPmtCheck0 = 0
            End If
            If chkPmt1.Checked = True Then
                MainEigyoshoRec.iPmtCheck1 = 1
            Else
                MainEigyoshoRec.iPmtCheck1 = 0
            End If
            ' Year text that is invalid or out of range is saved as an empty string, not kept as
            ' typed.
            If IsNumeric(txtPmtYear.Text) = False OrElse CInt(txtPmtYear.Text) < 0 OrElse CInt(txtPmtYear.Text) > 99 Then
                MainEigyoshoRec.sPmtYear = ""
            Else
                MainEigyoshoRec.sPmtYear = CInt(txtPmtYear.Text).ToString("00")
            End If
            ' OrElse keeps CInt from running on non-numeric text. For example, "123" passes and is
            ' stored as "000123", while "abc" or "1000000" is stored as an empty string.
            If IsNumeric(txtPmtNo.Text) = False OrElse CInt(txtPmtNo.Text) < 0 OrElse CInt(txtPmtNo.Text) > 999999 Then
                MainEigyoshoRec.sPmtNo = ""
            Else
                MainEigyoshoRec.sPmtNo = CInt(txtPmtNo.Text).ToString("000000")
            End If
            If chkShu0.Checked = True Then
                MainEigyoshoRec.ShuCheck0 = 1
            Else
                MainEigyoshoRec.ShuCheck0 = 0
            End If
            If chkShu1.Checked = True Then
                MainEigyoshoRec.ShuCheck1 = 1
            Else
                MainEigyoshoRec.ShuCheck1 = 0
            End If


            ' The buffer is rebuilt from the grid each time, so it follows the current row order.
            ReDim SubEigyoshoRec(dgvEigyousyoData.Rows.Count)
            ' ReDim takes Rows.Count as the upper bound, so 4 grid rows give elements 0 to 4. This
            ' loop fills 0 to 3, and element 4 keeps default values.
            For i = 0 To dgvEigyousyoData.Rows.Count - 1
                With Me.SubEigyoshoRec(i)

                    ' A cell that was never set holds Nothing, which CBool turns into False.
                    If CBool(dgvEigyousyoData(0, i).Value) Then
                        .print = 1
                    Else
                        .print = 0
                    End If
                    ' Row 0's name cell holds the fixed main-office label, so that text goes into
                    ' the buffer for it.
                    .sOfficeName = Convert.ToString(dgvEigyousyoData(1, i).Value)
                    ' Column 2, the kind label, is not copied back. Columns 3 to 7 become flags of
                    ' 1 or 0.
                    If CBool(dgvEigyousyoData(3, i).Value) Then
                        .Kanrisekininsya = 1
                    Else
                        .Kanrisekininsya = 0
                    End If
                    If CBool(dgvEigyousyoData(4, i).Value) Then
                        .Rei3shiyounin = 1
                    Else
                        .Rei3shiyounin = 0
                    End If
                    If CBool(dgvEigyousyoData(5, i).Value) Then
                        .Sennin = 1
                    Else
                        .Sennin = 0
                    End If
                    If CBool(dgvEigyousyoData(6, i).Value) Then
                        .Eigyousyo = 1
                    Else
                        .Eigyousyo = 0
                    End If
                    If CBool(dgvEigyousyoData(7, i).Value) Then
                        .HokenKanyu = 1
                    Else
                        .HokenKanyu = 0
                    End If
                End With
            Next i


            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show("営業所のデータを保存できませんでした。　" & ControlChars.CrLf & "以下のエラーが発生しました。　" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the full save: the buffer first, then both database parts. It returns True only when
    ''' all three steps succeed. If the buffer step fails, it returns at once with nothing written.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim blnRtn As Boolean
        blnRtn = True

        '表示している内容をバッファにセットする
        If SaveEditingEigyoshoData() = False Then Return False

        ' Both database saves run even if the first fails, so one part can be saved without the
        ' other. bEdit is cleared and SaveRegFlag runs only when both succeed.
        If SaveMainEigyoshoData() = False Then
            MessageBox.Show("営業所のデータ（表外部分）を保存できませんでした。　", "データ保存", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            blnRtn = False
        End If

        If SaveSubEigyoshoData() = False Then
            MessageBox.Show("営業所のデータ（表部分）を保存できませんでした。　", "データ保存", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            blnRtn = False
        End If

        If blnRtn = True Then
            bEdit = False
            SaveRegFlag()
        End If
        Return blnRtn
    End Function

    ''' <summary>
    ''' Copies the company base data in KihonWisRec2004 into the visible header controls and into
    ''' MainEigyoshoRec at the same time. Hidden controls keep their values.
    ''' </summary>
    Private Sub LoadWsKihonData()
        Try
            ' Values are copied only into visible controls. Each copy updates both the control and
            ' MainEigyoshoRec, so a later save keeps them.
            If cboMinCode.Visible = True Then
                ' A non-numeric entry leaves the combo and the stored code unchanged. An index
                ' outside the combo's items throws and ends the copy, keeping any changes made
                ' before it.
                If IsNumeric(KihonWisRec2004.Ban(0)) = True Then
                    cboMinCode.SelectedIndex = CInt(KihonWisRec2004.Ban(0))
                    MainEigyoshoRec.sMinCode = CInt(KihonWisRec2004.Ban(0))
                End If
            End If

            If pnlPermit.Visible = True Then
                ' The check flags follow the same rule as showEigyousyoData: 1 means checked, and
                ' any other value means unchecked.
                If KihonWisRec2004.chk(0) = 1 Then
                    chkPmt0.Checked = True
                    MainEigyoshoRec.iPmtCheck0 = 1
                Else
                    chkPmt0.Checked = False
                    MainEigyoshoRec.iPmtCheck0 = 0
                End If
                If KihonWisRec2004.chk(1) = 1 Then
                    chkPmt1.Checked = True
                    MainEigyoshoRec.iPmtCheck1 = 1
                Else
                    chkPmt1.Checked = False
                    MainEigyoshoRec.iPmtCheck1 = 0
                End If
                ' The year and number are copied as given. The range check and padding are applied
                ' when the form is saved.
                txtPmtYear.Text = KihonWisRec2004.Ban(1)
                MainEigyoshoRec.sPmtYear = KihonWisRec2004.Ban(1)
            End If
            ' The permit number follows txtPmtNo's own visibility, not the permit panel's.
            If txtPmtNo.Visible = True Then
                txtPmtNo.Text = KihonWisRec2004.Gou
                MainEigyoshoRec.sPmtNo = KihonWisRec2004.Gou
            End If
            ' This is reached only when every copy above succeeded. An exception skips it and is
            ' ignored.
            bEdit = True
        Catch ex As Exception

        End Try
    End Sub

    '営業所マスタ（mdlKihon.MstEigyoRec）の従たる営業所を一覧に読み込む
    '　名称（空白を除く）が一致する行が既にあればそのまま、無ければ行を追加する
    Private Sub LoadEigyoMstData()
        Dim iCnt As Integer
        Dim iRow As Integer
        Dim j As Integer
        Dim sName As String
        Dim isEigyoExist As Boolean
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Only master entries not flagged as the main office are considered, because row 0
            ' always stands for the main office.
            For iCnt = 0 To MstEigyoNum - 1
                If Not MstEigyoRec(iCnt).MainEigyo Then
                    sName = Replace(Replace(MstEigyoRec(iCnt).Name, "　", " "), " ", "")
                    isEigyoExist = False
                    ' The search starts at row 1, so row 0's fixed main-office label is never
                    ' matched. The first match ends the search.
                    For iRow = 1 To dgvEigyousyoData.Rows.Count - 1
                        If Replace(Replace(Convert.ToString(dgvEigyousyoData(1, iRow).Value), "　", " "), " ", "") = sName Then
                            isEigyoExist = True
                            Exit For
                        End If
                    Next
                    If isEigyoExist = False Then
                        With dgvEigyousyoData
                            .Rows.Add()
                            For j = 0 To MaxColNum - 1
                                ' Every cell of the new row starts as False before its ReadOnly
                                ' flag is set. After that, print is switched on and the name and
                                ' kind label are filled in. The name is stored as written in the
                                ' master, spaces included.
                                dgvEigyousyoData(j, .Rows.Count - 1).Value = False
                                dgvEigyousyoData(j, .Rows.Count - 1).ReadOnly = cellJudge(j, .Rows.Count - 1)
                            Next
                            dgvEigyousyoData(0, .Rows.Count - 1).Value = True
                            dgvEigyousyoData(1, .Rows.Count - 1).Value = MstEigyoRec(iCnt).Name
                            dgvEigyousyoData(2, .Rows.Count - 1).Value = "営業所"
                        End With
                    End If
                End If
            Next
            Cursor.Current = System.Windows.Forms.Cursors.Default
            ' bEdit is set even when every master office was already present and no row was added.
            bEdit = True
        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current grid row up one place by exchanging all cell values with the row above;
    ''' the row objects themselves stay where they are. Rows 0 and 1 are refused with a message, so
    ''' the earliest possible move is row 2 into row 1.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim lRow As Integer
        Dim lCol As Integer
        Dim j As Integer
        Dim slMsg As String
        Try
            With dgvEigyousyoData
                ' With no current row, the exception is swallowed and nothing moves.
                lRow = .CurrentRow.Index
                lCol = .CurrentCell.ColumnIndex

                ' Row 1 is refused too, because moving it up would swap it with the main office in
                ' row 0.
                If lRow = 0 Or lRow = 1 Then
                    slMsg = "主たる営業所行は入れ替えることができません"
                    MessageBox.Show(slMsg, "行の入れかえ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf lRow < 0 Then
                    Exit Sub
                End If

                ' A temporary last row holds the current row's values during the swap and is
                ' removed afterward, so the row count is unchanged.
                .Rows.Add()
                For j = 0 To MaxColNum - 1
                    ' Three-way exchange through the temporary row, column by column. With lRow =
                    ' 3, row 3's values go to the temporary row, row 2's values go into row 3, and
                    ' then the temporary values go into row 2.
                    dgvEigyousyoData(j, .Rows.Count - 1).Value = dgvEigyousyoData(j, lRow).Value
                    dgvEigyousyoData(j, lRow).Value = dgvEigyousyoData(j, lRow - 1).Value
                    dgvEigyousyoData(j, lRow - 1).Value = dgvEigyousyoData(j, .Rows.Count - 1).Value
                Next j

                .Rows.RemoveAt(.Rows.Count - 1)
                .Focus()
                ' The current cell follows the moved row and keeps the same column.
                .CurrentCell = dgvEigyousyoData(lCol, lRow - 1)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click for the row below. Only row 0 is refused, so row 1 may move down to
    ''' row 2.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim lRow As Integer
        Dim lCol As Integer
        Dim j As Integer
        Dim slMsg As String
        Try
            With dgvEigyousyoData
                lRow = .CurrentRow.Index
                lCol = .CurrentCell.ColumnIndex

                ' Moving row 0 down would take the main office out of the first row.
                If lRow = 0 Then
                    slMsg = "主たる営業所行は入れ替えることができません"
                    MessageBox.Show(slMsg, "行の入れかえ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf lRow < 0 Then
                    Exit Sub
                End If

                .Rows.Add()

                For j = 0 To MaxColNum - 1
                    ' Same exchange through the temporary last row, here between lRow and lRow +
                    ' 1.
                    dgvEigyousyoData(j, .Rows.Count - 1).Value = dgvEigyousyoData(j, lRow).Value
                    dgvEigyousyoData(j, lRow).Value = dgvEigyousyoData(j, lRow + 1).Value
                    dgvEigyousyoData(j, lRow + 1).Value = dgvEigyousyoData(j, .Rows.Count - 1).Value
                Next j

                .Rows.RemoveAt(.Rows.Count - 1)
                .Focus()
                .CurrentCell = dgvEigyousyoData(lCol, lRow + 1)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the grid's text editing control in EditingControlShowing. It records the
    ''' navigation key as a PressKey code for dgvEigyousyoData_SelectionChanged, and it turns Enter
    ''' into Up and Tab keystrokes.
    ''' </summary>
    Private Sub dgvTextBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' Cleared first, so any key other than the six listed leaves no pending code.
        PressKey = 0
        ' For Enter without Shift on any row but the last, Up offsets the grid's own move to the
        ' next row, then Tab moves right. This makes Enter advance across the row.
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            With dgvEigyousyoData
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then SendKeys.Send("{Up}")
            End With
            SendKeys.Send("{Tab}")
        ElseIf e.Shift = False And e.KeyCode = Keys.Right Then
            ' Codes: 1 Right, 2 Left, 3 Up, 4 Down, 5 Tab, 6 Shift+Tab. An arrow pressed with
            ' Shift leaves 0.
            PressKey = 1
        ElseIf e.Shift = False And e.KeyCode = Keys.Left Then
            PressKey = 2
        ElseIf e.Shift = False And e.KeyCode = Keys.Up Then
            PressKey = 3
        ElseIf e.Shift = False And e.KeyCode = Keys.Down Then
            PressKey = 4
        ElseIf e.Shift = False And e.KeyCode = Keys.Tab Then
            PressKey = 5
        ElseIf e.Shift = True And e.KeyCode = Keys.Tab Then
            PressKey = 6
        End If
    End Sub


    ''' <summary>
    ''' Consumes the PressKey code set by the editing control's PreviewKeyDown. Codes 1 to 4 resend
    ''' the same arrow with SendKeys, call the matching MoveCell helper with True, and then reach
    ''' the final DispCell. Codes 5 and 6 call the helper with False and run their own DispCell.
    ''' </summary>
    Private Sub dgvEigyousyoData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEigyousyoData.SelectionChanged
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Each code is consumed once and reset. A selection change not caused by these keys
            ' falls through to the plain DispCell call.
            If PressKey = 1 Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Right}")
                MoveCellRight(dgv, True)

            ElseIf PressKey = 2 Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Left}")
                MoveCellLeft(dgv, True)

            ElseIf PressKey = 3 Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Up}")
                MoveCellAbove(dgv, True)

            ElseIf PressKey = 4 Then
                PressKey = 0
                bPressTab = False
                SendKeys.Send("{Down}")
                MoveCellBelow(dgv, True)

            ElseIf PressKey = 5 Then
                PressKey = 0
                ' For Tab and Shift+Tab, bPressTab stays True. This skips the final DispCell,
                ' since DispCell has already run in this branch.
                bPressTab = True
                MoveCellRight(dgv, False)
                DispCell(dgv, True, False)

            ElseIf PressKey = 6 Then
                PressKey = 0
                bPressTab = True
                MoveCellLeft(dgv, False)
                DispCell(dgv, True, True)
            End If
            ' The code is cleared again, so no code outlives this call.
            PressKey = 0
            ' When no code is pending, bPressTab is not touched above and keeps whatever the last
            ' consumed code left. After a Tab, the final DispCell therefore stays skipped until an
            ' arrow code clears the flag.
            If bPressTab = False Then
                DispCell(dgv, False, False)
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "コントロールのイベント"

    '****************************************
    ' フォームを閉じる時の処理
    '****************************************
    Private Sub frmKakuninSofuH26_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                            Handles Me.FormClosing

        ' Commits a cell that is still being edited before bEdit is read and before SaveData
        ' copies the grid.
        dgvEigyousyoData.EndEdit()
        'データが編集されている場合は保存するか確認する
        If bEdit Then
            ' Yes saves, and keeps the form open if any part of the save fails. No closes without
            ' saving. Cancel keeps the form open.
            Select Case MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes 'データを保存する
                    If SaveData() = False Then e.Cancel = True
                Case Windows.Forms.DialogResult.Cancel 'フォームを閉じる処理をキャンセル
                    e.Cancel = True
            End Select
        End If

    End Sub

    '会社情報参照
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Header values in the visible controls are overwritten without any confirmation prompt.
        LoadWsKihonData()
    End Sub

    '営業所マスタ参照
    Private Sub btnMast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMast.Click
        Dim Buf As String

        '営業所マスタにデータが有るか
        If MstEigyoNum <= 0 Then
            MessageBox.Show("営業所マスタにデータが入力されていません。　", "営業所マスタ参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Existing rows are never changed; only master offices whose name has no match in the grid
        ' are appended.
        Buf = "営業所マスタのデータを読み込みますか？" & vbCrLf & vbCrLf & _
              "※「営業所の名称」が一致しない従たる営業所は追加されます。　"
        If MessageBox.Show(Buf, "営業所マスタとの連動", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
            Exit Sub
        End If

        ' Ends any cell edit first, so the name comparison in LoadEigyoMstData sees the committed
        ' text.
        dgvEigyousyoData.EndEdit()
        LoadEigyoMstData()
    End Sub

    '各ボタンのキー操作
    Private Sub button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles btnAdd.KeyDown, btnDel.KeyDown, btnUp.KeyDown, btnDown.KeyDown
        EnterKeyDown(e)
    End Sub

    '****************************************
    ' テキストボックスのEnter時の処理　※共通処理
    '****************************************
    Private Sub textBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.Enter, txtAccepteDate.Enter, txtPmtYear.Enter, txtPmtNo.Enter

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

            ' The two number boxes get the IME disabled. The date boxes save their text in
            ' sOldDate so that textBox_Leave can restore it.
            Select Case pText.Name
                Case txtPmtYear.Name, txtPmtNo.Name '半角のみ
                    pText.ImeMode = System.Windows.Forms.ImeMode.Disable
                Case txtSubmitDate.Name, txtAccepteDate.Name
                    pText.ImeMode = System.Windows.Forms.ImeMode.Off
                    sOldDate = pText.Text
            End Select
            ' Selecting all on entry lets typing replace the whole value.
            pText.SelectAll()
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのLeave時の処理（日付）
    '****************************************
    Private Sub textBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.Leave, txtAccepteDate.Leave

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

            With pText
                ' 読めない日付は入る前の値に戻す
                If Len(.Text) > 0 Then
                    ' An empty box skips this block entirely, so clearing a date is kept. An empty
                    ' result from ChangeJpDate counts as unreadable.
                    .Text = ChangeJpDate(.Text)
                    If Len(.Text) <= 0 Then
                        .Text = sOldDate
                    End If
                    ' Only the submit date drives the example label next to cboPrtShinseiDate.
                    If pText.Name = txtSubmitDate.Name Then
                        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのClick時の処理　※共通処理
    '****************************************
    Private Sub textBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.Click, txtAccepteDate.Click, txtPmtYear.Click, txtPmtNo.Click

        ' Static keeps the name of the last clicked box across calls and across all four boxes.
        ' The first click in a box selects all of its text; further clicks in the same box place
        ' the caret normally until another of these boxes is clicked.
        Static sClickedName As String
        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
            With pText
                If .Name <> sClickedName Then '初回クリック時のみ
                    sClickedName = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのDoubleClick時の処理（日付）
    '****************************************
    Private Sub textBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSubmitDate.DoubleClick, txtAccepteDate.DoubleClick

        Try
            Dim pText As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
            With pText
                ' The date picker starts from the box's text, and its result replaces that text.
                .Text = SelectDate(.Text, 0, 0, 0, False)
                If pText.Name = txtSubmitDate.Name Then
                    SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    '****************************************
    ' テキストボックスのKeyDown時の処理　※共通処理
    '****************************************
    Private Sub textBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            txtSubmitDate.KeyDown, txtAccepteDate.KeyDown, txtPmtYear.KeyDown, txtPmtNo.KeyDown

        ControlKeyDown(e, True)
    End Sub

    '****************************************
    ' 各テキストボックス内容変更処理
    '****************************************
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtSubmitDate.TextChanged, txtAccepteDate.TextChanged, txtPmtYear.TextChanged, txtPmtNo.TextChanged

        ' Changes made while bLoad or bShow is True are not treated as user edits; bShow is raised
        ' by showEigyousyoData while it fills the controls.
        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub cboMinCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboMinCode.SelectedIndexChanged

        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub cboMinCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles cboMinCode.KeyDown

        EnterKeyDown(e)
    End Sub

    '****************************************
    ' 提出日ドロップダウン処理
    '****************************************
    Private Sub cboPrtShinseiDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cboPrtShinseiDate.SelectedIndexChanged
        ' Unlike the other controls, this does not set bEdit. The choice is passed to
        ' SavePrtSubmitDate on every change, separately from SaveData.
        SetInputSubmitExample(lblPrtShinseiDate, txtSubmitDate.Text, cboPrtShinseiDate.SelectedIndex)
        SavePrtSubmitDate(cboPrtShinseiDate)
    End Sub

    Private Sub cboPrtShinseiDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles cboPrtShinseiDate.KeyDown

        ControlKeyDown(e, False)
    End Sub

    '****************************************
    ' 各チェックボックス値変更処理
    '****************************************
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkPmt0.CheckedChanged, chkPmt1.CheckedChanged, chkShu0.CheckedChanged, chkShu1.CheckedChanged

        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    Private Sub checkBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles chkPmt0.KeyDown, chkPmt1.KeyDown, chkShu0.KeyDown, chkShu1.KeyDown

        EnterKeyDown(e)
    End Sub

    '****************************************
    ' 営業所一覧
    '****************************************
    Private Sub dgvEigyousyoData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgvEigyousyoData.CellValueChanged

        If bLoad = False And bShow = False Then
            bEdit = True
        End If
    End Sub

    'チェックボックスはクリックした時点で値を確定する
    Private Sub dgvEigyousyoData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgvEigyousyoData.CellClick

        Try
            ' Header clicks report index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            If TypeOf dgvEigyousyoData.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso _
                    dgvEigyousyoData(e.ColumnIndex, e.RowIndex).ReadOnly = False Then
                ' A check box cell normally holds a new value uncommitted until the cell is left.
                ' Committing on click raises CellValueChanged at once, which sets bEdit.
                dgvEigyousyoData.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvEigyousyoData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles dgvEigyousyoData.KeyDown

        If e.KeyCode = Keys.Delete Then
            dgvDelete(dgvEigyousyoData)
            ' Handled stops the grid's own Delete processing after dgvDelete has run.
            e.Handled = True
        End If
    End Sub

    Private Sub dgvEigyousyoData_EditingControlShowing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvEigyousyoData.EditingControlShowing
        Try
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                ' The grid reuses its editing control, so removing the handler before adding it
                ' keeps exactly one PreviewKeyDown subscription. Removing a handler that is not
                ' attached does nothing.
                RemoveHandler tb.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
                AddHandler tb.PreviewKeyDown, AddressOf dgvTextBoxEditingControl_PreviewKeyDown
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
