' Loads and saves the header details of a certification list (company name, applicant name, post,
' review date) and the list rows themselves, using the customer database through the globals
' CNPrefCustom, UseID and DataFileIDStr. Each database method takes the file lock with
' LockPrefCustomMDB, opens the connection, reads or writes, then closes and unlocks before
' returning. If the lock fails, the user is asked to retry or cancel. Only UseID 1 and 2 are
' handled; any other value ends the method with False. Other helpers fill the same header fields
' from in-memory records, fill a post combo box from a name master, and complete a missing start
' or end date in a grid row.
Option Strict Off
Option Explicit On

Partial Public Class frmISOIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the partner date cell only when it is blank. A date typed in column "7" gives an end
    ''' date in "8" of three years later minus one day, so 2020/04/01 gives 2023/03/31. A date typed
    ''' in "8" gives a start date in "7" of three years earlier plus one day, so 2023/03/31 gives
    ''' 2020/04/01. An existing partner value is never overwritten, and any exception is silently
    ''' ignored.
    ''' </summary>
    Private Sub InputISOValidDate(ByRef dgv As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer, ByVal dValid As Date)
        Try
            Dim dY As Date

            ' Len of an empty cell value (Nothing) is 0, so a cell that was never filled counts as
            ' blank.
            If dgv.Columns(ColumnIndex).Name = "7" And Len(dgv.Item("8", RowIndex).Value) <= 0 Then
                dY = DateAdd(DateInterval.Year, 3, dValid)
                dY = DateAdd(DateInterval.Day, -1, dY) '1日戻す
                ' The date goes through CStr before ChangeJpDateShort, so the cell receives that
                ' function's text rather than a Date value.
                dgv.Item("8", RowIndex).Value = ChangeJpDateShort(CStr(dY))

            ElseIf dgv.Columns(ColumnIndex).Name = "8" And Len(dgv.Item("7", RowIndex).Value) <= 0 Then
                dY = DateAdd(DateInterval.Year, -3, dValid)
                dY = DateAdd(DateInterval.Day, 1, dY)
                dgv.Item("7", RowIndex).Value = ChangeJpDateShort(CStr(dY))

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the four header controls from the first matching main-table row. It returns True even
    ''' when no row matches, and in that case the controls keep whatever they already held. It
    ''' returns False on cancel, open failure, an unsupported UseID or any exception.
    ''' </summary>
    Private Function LoadISOIchiranKihonData() As Boolean
        Try
            Dim DataFileID As Double

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            ' A result of zero or less means the lock was not obtained. The loop keeps asking
            ' until the lock succeeds or the user picks Cancel.
            Dim flag As Long = LockPrefCustomMDB()
            If flag <= 0 Then
                Dim rtn As System.Windows.Forms.DialogResult
                Do
                    rtn = System.Windows.Forms.MessageBox.Show("会社情報のデータベースに接続できません。再接続を行いますか？　", "データ読込", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    If rtn <> System.Windows.Forms.DialogResult.OK Then
                        'キャンセル
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    flag = LockPrefCustomMDB()
                Loop Until 0 < flag
            End If
            ' The lock is held at this point, so a failed open must release it before returning.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rs As ADODB.Recordset = New ADODB.Recordset
            Dim strSQL As String

            DataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                ' MakeWHERESection must yield a complete WHERE clause, because " AND disabled = 0"
                ' is appended directly after it. Rows flagged as disabled are never read.
                strSQL = "SELECT * FROM " & tblName_ISOICHIRAN_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' The recordset is read-only here, unlike the optimistic lock used by the save
                ' method.
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()

                txtCorpName.Text = LoadData(rs, tFld_CorpName0)
                txtApfName.Text = LoadData(rs, tFld_ApfName0)
                cboPost.Text = LoadData(rs, tFld_Post0)
                ' A null review date leaves txtReviewDate unchanged instead of clearing it.
                If IsDBNull(rs.Fields(tFld_ReviewDate).Value) = False Then txtReviewDate.Text = ConvertToDateFromNum(rs.Fields(tFld_ReviewDate).Value, , , )
            End If

            rs.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True
        Catch ex As Exception
            ' The catch path calls close and unlock even when the failure happened before the
            ' connection was opened.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the header controls back to the first matching main-table row, or adds a new row when
    ''' none exists. It uses the same lock, retry and release sequence as the load method. It
    ''' returns True after the last field is written.
    ''' </summary>
    Private Function SaveISOIchiranKihonData() As Boolean
        Try
            Dim DataFileID As Double

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim flag As Long = LockPrefCustomMDB()
            If flag <= 0 Then
                Dim rtn As System.Windows.Forms.DialogResult
                Do
                    rtn = System.Windows.Forms.MessageBox.Show("会社情報のデータベースに接続できません。再接続を行いますか？　", "データ保存", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    If rtn <> System.Windows.Forms.DialogResult.OK Then
                        'キャンセル
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    flag = LockPrefCustomMDB()
                Loop Until 0 < flag
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim bNew As Boolean
            Dim rs As ADODB.Recordset = New ADODB.Recordset
            Dim strSQL As String

            DataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                strSQL = "SELECT * FROM " & tblName_ISOICHIRAN_MAIN & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' An optimistic lock is needed because the row is edited in place through
                ' rs.Update.
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            If Not rs.BOF And Not rs.EOF Then
                bNew = False
                rs.MoveFirst()
            Else
                bNew = True
                ' bNew records whether this is an insert, so that InetCheckDate is cleared only
                ' for new rows.
                rs.AddNew()
            End If

            ' ADO's Update(field, value) sets the field and saves the row at once. The record is
            ' therefore written one field at a time, and the first call here stores the new row.
            rs.Update("disabled", 0)
            rs.Update("CustomerID", CustID)

            ' UseID 1 writes the DataFileID and DataFileIDStr pair, and UseID 2 writes the "_KY"
            ' pair. The other pair on an existing row is left as stored.
            If UseID = 1 Then
                rs.Update("DataFileID", DataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", DataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            UpdateData(rs, tFld_CorpName0, txtCorpName.Text)
            UpdateData(rs, tFld_ApfName0, txtApfName.Text)
            UpdateData(rs, tFld_Post0, cboPost.Text)

            ' Text that IsDate2 accepts is stored as a date; anything else, including a blank box,
            ' stores null. Clearing the text box therefore clears the saved date.
            If IsDate2(Trim(txtReviewDate.Text)) = True Then
                rs.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
            Else
                rs.Update(tFld_ReviewDate, DBNull.Value)
            End If

            ' RecordUpdate is stamped on every save, for new and existing rows alike.
            rs.Update("RecordUpdate", Now())
            If bNew Then rs.Update("InetCheckDate", DBNull.Value)

            rs.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True
        Catch ex As Exception
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True as soon as any visible header input holds something: text, a combo selection, a
    ''' permit check box or the permit year. It returns False when all are empty or hidden. If an
    ''' exception occurs, the Function falls through with the Boolean default, False.
    ''' </summary>
    Private Function CheckInputKihonData() As Boolean
        Try
            If txtCorpName.Visible = True AndAlso Len(txtCorpName.Text) > 0 Then Return True
            If txtApfName.Visible = True AndAlso Len(txtApfName.Text) > 0 Then Return True
            If cboPost.Visible = True AndAlso Len(cboPost.Text) > 0 Then Return True
            If cboMinCode.Visible = True AndAlso cboMinCode.SelectedIndex >= 0 Then Return True

            ' The permit check boxes and year are tested only while their panel is visible,
            ' whatever their own Visible setting.
            If pnlPermit.Visible = True Then
                If chkPmt0.Checked = True Then Return True
                If chkPmt1.Checked = True Then Return True
                If Len(txtPmtYear.Text) > 0 Then Return True
            End If

            If txtPmtNo.Visible = True AndAlso Len(txtPmtNo.Text) > 0 Then Return True
            If txtAddress.Visible = True AndAlso Len(txtAddress.Text) > 0 Then Return True
            If txtReviewDate.Visible = True AndAlso Len(txtReviewDate.Text) > 0 Then Return True

            Return False
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies header values from the in-memory records (element 0 of each) into the visible
    ''' controls only. It then sets bEdit to True, even if no control was visible.
    ''' </summary>
    Private Sub LoadWsKihonData()
        Try
            If txtCorpName.Visible = True Then txtCorpName.Text = KihonWisRec2004.Kaisha(0)
            If txtApfName.Visible = True Then txtApfName.Text = KihonWisRec2004.Shin_name(0)
            If cboPost.Visible = True Then cboPost.Text = KihonWisRec2004.Yaku(0)
            ' txtReviewDate is not cleared first. An earlier value therefore survives when Bun(0)
            ' gives no valid date, and it blocks the KessanDate fallback below.
            If txtReviewDate.Visible = True Then
                Dim iCnt As Integer = 0
                With Bun(iCnt)
                    ' All three parts of Bun(0).Hi (year, month, day) must be numeric and above
                    ' zero. A date string is then built as Gengo_Ks.Bunsi(2) + year/month/day and
                    ' used only if IsDate2 accepts it.
                    If IsNumeric(.Hi(0)) = True AndAlso .Hi(0) > 0 AndAlso IsNumeric(.Hi(1)) = True AndAlso .Hi(1) > 0 AndAlso IsNumeric(.Hi(2)) = True AndAlso .Hi(2) > 0 Then
                        '日付指定ならば　日付セット
                        If IsDate2(Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2))) = True Then _
                                 txtReviewDate.Text = ConvertToDateFromNum(Gengo_Ks.Bunsi(2) & CStr(.Hi(0)) & "/" & CStr(.Hi(1)) & "/" & CStr(.Hi(2)), , , )
                    End If
                End With

                ' Used only when the Bun(0) date did not fill the box: the first KessanDate.DateTo
                ' entry is used if it parses as a date.
                If Len(txtReviewDate.Text) <= 0 Then
                    '決算期終了月　日付セット
                    If IsDate2(KessanDate.DateTo(0)) = True Then _
                             txtReviewDate.Text = ConvertToDateFromNum(KessanDate.DateTo(0), , , )
                End If
            End If

            bEdit = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the combo list from the first SyokuNameDataNum entries of SyokuNameMstRec. Empty
    ''' entries are skipped, duplicates are kept, and the current Text is not reset.
    ''' </summary>
    Private Sub LoadShokumeiMasterData(ByRef cbo As ComboBox)
        Try
            cbo.Items.Clear()

            For i As Integer = 0 To SyokuNameDataNum - 1
                If Len(SyokuNameMstRec(i)) > 0 Then
                    cbo.Items.Add(SyokuNameMstRec(i))
                End If
            Next i

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one grid row per active sub-table row, in vno order, then pads the grid with blank
    ''' rows. It returns False on cancel, open failure or an unsupported UseID; in those cases the
    ''' padding still runs.
    ''' </summary>
    Private Function LoadISOIchiranData() As Boolean
        Try
            Dim bError As Boolean = False
            Dim bRet As Boolean = True
            Dim DataFileID As Double

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim flag As Long = LockPrefCustomMDB()

            If flag <= 0 Then
                Dim rtn As System.Windows.Forms.DialogResult
                Do
                    rtn = System.Windows.Forms.MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    If rtn <> System.Windows.Forms.DialogResult.OK Then
                        'キャンセル
                        UnLockPrefCustomMDB()
                        ' bError skips all database work but lets control reach the padding loop,
                        ' so the grid still gets its blank rows.
                        bError = True
                        bRet = False
                        Exit Do
                    End If
                    flag = LockPrefCustomMDB()
                Loop Until 0 < flag
            End If

            ' iSetRowMax starts at 1 and grows by one per record, so after n records it is n+1.
            ' For example, 3 records give 4, and the padding loop adds rows 4 to 14, which is 11
            ' rows.
            Dim iRowMax As Integer = 15

            Dim iSetRowMax As Integer = 1

            If bError = False Then
                If OpenDBPrefCustom() = False Then
                    UnLockPrefCustomMDB()
                    bRet = False
                End If

                If bRet = True Then
                    Dim rs As New ADODB.Recordset
                    Dim strSQL As String

                    DataFileID = GetDataFileID()

                    If UseID = 1 OrElse UseID = 2 Then
                        ' Rows come from the sub table in vno order, with disabled rows excluded
                        ' in the same way as the main-table query.
                        strSQL = "SELECT * FROM " & tblName_ISOICHIRAN_SUB & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        bRet = False
                    End If

                    If bRet = True Then
                        If Not rs.BOF And Not rs.EOF Then
                            rs.MoveFirst()

                            Do Until rs.EOF
                                dgvISOIchiranData.Rows.Add()

                                For iC As Integer = 0 To dgvISOIchiranData.Columns.Count - 1
                                    ' Rows.Count - 2 addresses the row just added, on the
                                    ' condition that the grid keeps its trailing new-row line
                                    ' after the real rows.
                                    With dgvISOIchiranData.Rows(dgvISOIchiranData.Rows.Count - 2).Cells(iC)
                                        ' Cells are matched by column Name, not position. Columns
                                        ' not listed here, such as "5" and "6", stay empty. A null
                                        ' field also leaves its cell empty.
                                        Select Case dgvISOIchiranData.Columns(iC).Name
                                            Case "0" '通番
                                                If IsDBNull(rs.Fields(tFld_No).Value) = False Then .Value = CStr(rs.Fields(tFld_No).Value)
                                            Case "1" '工事等の種別
                                                If IsDBNull(rs.Fields(tFld_ConstOffice).Value) = False Then .Value = CStr(rs.Fields(tFld_ConstOffice).Value)
                                            Case "2" '主要な対象事業所の名称
                                                If IsDBNull(rs.Fields(tFld_ISOOffice).Value) = False Then .Value = CStr(rs.Fields(tFld_ISOOffice).Value)
                                            Case "3" '認証機関
                                                If IsDBNull(rs.Fields(tFld_Ninsho).Value) = False Then .Value = CStr(rs.Fields(tFld_Ninsho).Value)
                                            Case "4" '認証番号
                                                If IsDBNull(rs.Fields(tFld_NinshoNo).Value) = False Then .Value = CStr(rs.Fields(tFld_NinshoNo).Value)
                                            Case "7" '認証日
                                                If IsDBNull(rs.Fields(tFld_ValidStart).Value) = False Then .Value = ConvertToDateFromNumShort(rs.Fields(tFld_ValidStart).Value)
                                            Case "8" '有効期限日
                                                If IsDBNull(rs.Fields(tFld_ValidEnd).Value) = False Then .Value = ConvertToDateFromNumShort(rs.Fields(tFld_ValidEnd).Value)
                                            Case "9"
                                                If IsDBNull(rs.Fields(tFld_KikanName).Value) = False Then .Value = CStr(rs.Fields(tFld_KikanName).Value)
                                        End Select

                                        ' Bare LF line breaks from the database become CRLF, so
                                        ' text stored with line breaks shows them in the cell.
                                        If .Value IsNot Nothing AndAlso .Value.ToString.IndexOf(vbLf) >= 0 Then .Value = Replace(.Value.ToString, vbLf, vbCrLf)
                                    End With
                                Next

                                rs.MoveNext()

                                iSetRowMax += 1
                            Loop

                        End If

                        rs.Close()

                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                    End If
                End If
            End If

            ' A guard only: iSetRowMax starts at 1 and only increases, so it cannot be below 1
            ' here.
            If iSetRowMax < 1 Then iSetRowMax = 1

            ' No padding happens once 14 or more records were loaded, because the loop range is
            ' then empty.
            For [iS] As Integer = iSetRowMax To iRowMax - 1
                dgvISOIchiranData.Rows.Add()
            Next [iS]

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Assigning to the function name sets the value returned when the method ends.
            LoadISOIchiranData = bRet
        Catch ex As Exception
            ' Rows added before the exception stay in the grid, and the padding rows are not
            ' added.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            LoadISOIchiranData = False
        End Try
    End Function

End Class
