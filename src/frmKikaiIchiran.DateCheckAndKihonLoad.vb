' Loads one company's header and ISO certification data from the prefecture customer database into
' the form, and maintains per-row flags in the machine list grid. CheckInputYearMonthDate derives
' a date-style code for a row from the global YearMonthStyle and YearStyle flags. CountCheckTarget
' and CheckMachineTypeSelectedAll act only for certain PrefCode values and do nothing otherwise.
' LoadKikaiIchiranKihonISOData takes the database lock, opens the connection, reads and then
' closes in that order, and every exit after a lock attempt calls UnLockPrefCustomMDB. All methods
' swallow exceptions, so callers only see a default result.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-runs CheckMachineTypeSelected on every grid row, but only when PrefCode is 28, 29, 33,
    ''' 35, 15 or 5. An exception on any row is swallowed, so the loop stops silently and later rows
    ''' are left unchecked.
    ''' </summary>
    Private Sub CheckMachineTypeSelectedAll()

        Dim i As Integer
        Try
            If PrefCode <> 28 AndAlso _
               PrefCode <> 29 AndAlso _
               PrefCode <> 33 AndAlso _
               PrefCode <> 35 AndAlso _
               PrefCode <> 15 AndAlso _
               PrefCode <> 5 Then
                Exit Sub
            End If

            ' This runs from 0 to Count - 1, so unlike CountCheckTarget it includes the last grid
            ' row; with zero rows the loop body never runs.
            For i = 0 To dgvKikaiIchiranData.Rows.Count - 1
                Call CheckMachineTypeSelected(dgvKikaiIchiranData, i)
            Next i

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts rows whose column named "29" holds the string "1", and only when PrefCode is 24; any
    ''' other code returns 0. If an exception occurs before the final assignment, the function
    ''' returns its default of 0 rather than a partial count.
    ''' </summary>
    Private Function CountCheckTarget() As Integer

        Dim CountTarget As Integer
        Dim i As Integer

        Try
            If PrefCode <> 24 Then
                CountCheckTarget = 0
                Exit Function
            End If

            CountTarget = 0
            ' The upper bound is Count - 2, so the last grid row is never examined; with 5 rows,
            ' only indexes 0 to 3 are counted.
            For i = 0 To dgvKikaiIchiranData.Rows.Count - 2
                If CType(dgvKikaiIchiranData.Item("29", i).Value, String) = "1" Then
                    CountTarget = CountTarget + 1
                End If
            Next i

            CountCheckTarget = CountTarget

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Maps an edited date column to its companion style column: 6→38, 7→39, 8→40, 9→41, 14→42,
    ''' 50→52 and 51→53. Any other column name changes nothing. The companion column gets "1" for
    ''' year-month style, "3" for year-only style, and "2" otherwise.
    ''' </summary>
    Private Sub CheckInputYearMonthDate(ByRef dgv As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        Dim CheckDate As DataGridViewCell
        Dim ColName As String

        Try
            CheckDate = dgv.Item(ColumnIndex, RowIndex)
            ColName = dgv.Columns(ColumnIndex).Name
            Select Case ColName
                Case "6"
                    ' YearMonthStyle is tested first, so it wins when both flags are set. An empty
                    ' or null cell converts to "" and always gets "2", whatever the flags are.
                    ' Example: column "14" holds text, YearMonthStyle is False and YearStyle is
                    ' True, so column "42" becomes "3".
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("38", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("38", RowIndex).Value = "3"
                    Else
                        dgv.Item("38", RowIndex).Value = "2"
                    End If

                Case "7"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("39", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("39", RowIndex).Value = "3"
                    Else
                        dgv.Item("39", RowIndex).Value = "2"
                    End If

                Case "8"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("40", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("40", RowIndex).Value = "3"
                    Else
                        dgv.Item("40", RowIndex).Value = "2"
                    End If

                Case "9"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("41", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("41", RowIndex).Value = "3"
                    Else
                        dgv.Item("41", RowIndex).Value = "2"
                    End If

                Case "14"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("42", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("42", RowIndex).Value = "3"
                    Else
                        dgv.Item("42", RowIndex).Value = "2"
                    End If

                Case "50"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("52", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("52", RowIndex).Value = "3"
                    Else
                        dgv.Item("52", RowIndex).Value = "2"
                    End If

                Case "51"
                    If YearMonthStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("53", RowIndex).Value = "1"
                    ElseIf YearStyle AndAlso Len(Convert.ToString(CheckDate.Value)) > 0 Then
                        dgv.Item("53", RowIndex).Value = "3"
                    Else
                        dgv.Item("53", RowIndex).Value = "2"
                    End If

            End Select

            CheckDate = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True after a successful read, even when no matching record exists; in that case the
    ''' controls are untouched and the ISO record stays cleared. Returns False when the user cancels
    ''' reconnecting, the open fails, UseID is neither 1 nor 2, or any exception occurs.
    ''' </summary>
    Private Function LoadKikaiIchiranKihonISOData() As Boolean

        Dim ResLock As Long
        Dim rsKikaiIchiran As Recordset
        Dim DataFileID As Double
        Dim rtn As DialogResult
        Dim SQLstr As String

        Try
            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            'LANの場合は都道府県排他
            ResLock = LockPrefCustomMDB()
            ' A lock result of zero or less counts as failure. The user is asked repeatedly until
            ' a positive result is returned or Cancel is chosen, and the Cancel path still calls
            ' UnLockPrefCustomMDB.
            If ResLock <= 0 Then
                Do
                    rtn = System.Windows.Forms.MessageBox.Show("会社情報のデータベースに接続できません。再接続を行いますか？　", "データ読込", _
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If rtn <> DialogResult.OK Then
                        Call UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    ResLock = LockPrefCustomMDB()
                Loop Until ResLock > 0
            End If

            ' The lock is already held at this point, so it must be released when the connection
            ' cannot be opened.
            If OpenDBPrefCustom() = False Then
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' The shared ISO record is reset before reading. This way, a missing row or a null or
            ' invalid field leaves empty values instead of data from an earlier load.
            gKikaiIchiranISORec.sISO9001_Ninsho = ""
            gKikaiIchiranISORec.sISO9001_Office = ""
            gKikaiIchiranISORec.sISO9001_ConstOffice = ""
            gKikaiIchiranISORec.sISO9001_Gyoshu = ""
            gKikaiIchiranISORec.dISO9001_ValidStart = Nothing
            gKikaiIchiranISORec.dISO9001_ValidEnd = Nothing

            gKikaiIchiranISORec.sISO14001_Ninsho = ""
            gKikaiIchiranISORec.sISO14001_Office = ""
            gKikaiIchiranISORec.sISO14001_ConstOffice = ""
            gKikaiIchiranISORec.sISO14001_Gyoshu = ""
            gKikaiIchiranISORec.dISO14001_ValidStart = Nothing
            gKikaiIchiranISORec.dISO14001_ValidEnd = Nothing


            rsKikaiIchiran = New ADODB.Recordset
            DataFileID = GetDataFileID()

            ' Only UseID 1 or 2 builds a query. It is the WHERE clause from
            ' MakeWHERESection(DataFileIDStr) with "disabled = 0" appended, so disabled rows are
            ' excluded. Any other UseID closes the connection and the lock and reports failure.
            If UseID = 1 OrElse UseID = 2 Then
                'データファイルID仕様の場合
                SQLstr = "SELECT * FROM t99_KIKAIICHIRAN_MAIN" & MakeWHERESection(DataFileIDStr) & _
                         " AND disabled = 0"

                rsKikaiIchiran.Open(SQLstr, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                Call CloseDBPrefCustom()
                Call UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' BOF and EOF both being False means at least one row matched; only the first row is
            ' read.
            If rsKikaiIchiran.BOF = False And rsKikaiIchiran.EOF = False Then
                rsKikaiIchiran.MoveFirst()
                txtCorpName.Text = LoadData(rsKikaiIchiran, tFld_CorpName0)

                txtApfName.Text = LoadData(rsKikaiIchiran, tFld_ApfName0)
                cboPost.Text = LoadData(rsKikaiIchiran, tFld_Post0)
                txtAddress.Text = LoadData(rsKikaiIchiran, tFld_Addr1)
                '検査年月日　()年()月()日表示
                If IsDBNull(rsKikaiIchiran.Fields(tFld_ReviewDate).Value) = False Then
                    ' When the field is null, the text box is not assigned and keeps whatever it
                    ' showed before.
                    txtReviewDate.Text = ConvertToDateFromNum(CStr(rsKikaiIchiran.Fields(tFld_ReviewDate).Value), False, False, False)
                End If
                '都道府県コード
                If IsDBNull(rsKikaiIchiran.Fields(tFld_MinCode).Value) = False Then
                    If IsNumeric(rsKikaiIchiran.Fields(tFld_MinCode).Value) = True Then
                        ' The stored number is used directly as the list position, so a value of
                        ' 13 selects item index 13. A value outside the list's range throws, and
                        ' the method then ends through Catch returning False.
                        cboMinCode.SelectedIndex = rsKikaiIchiran.Fields(tFld_MinCode).Value
                    End If
                End If
                '所管部署　受付印
                If IsDBNull(rsKikaiIchiran.Fields(tFld_PmtCheck0).Value) = False Then
                    ' Only the string "1" checks the box, and any other non-null value unchecks
                    ' it; a null value leaves the checkbox as it was. The same rule applies to
                    ' chkPmt1 below.
                    If CStr(rsKikaiIchiran.Fields(tFld_PmtCheck0).Value) = "1" Then
                        chkPmt0.Checked = True
                    Else
                        chkPmt0.Checked = False
                    End If
                End If
                '所管部署　受理印
                If IsDBNull(rsKikaiIchiran.Fields(tFld_PmtCheck1).Value) = False Then
                    If CStr(rsKikaiIchiran.Fields(tFld_PmtCheck1).Value) = "1" Then
                        chkPmt1.Checked = True
                    Else
                        chkPmt1.Checked = False
                    End If
                End If
                txtPmtYear.Text = LoadData(rsKikaiIchiran, tFld_PmtYear)
                txtPmtNo.Text = LoadData(rsKikaiIchiran, tFld_PmtNo)
                ' For PrefCode 11, the promise date is shown only as chkPromise, which is checked
                ' when the field is non-null and IsDate2 accepts it. Every other code shows the
                ' converted date in txtPromiseDate instead.
                Select Case PrefCode
                    Case 11
                        If IsDBNull(rsKikaiIchiran.Fields(tFld_PromiseDate).Value) = False AndAlso IsDate2(CStr(rsKikaiIchiran.Fields(tFld_PromiseDate).Value)) = True Then
                            chkPromise.Checked = True
                        Else
                            chkPromise.Checked = False
                        End If
                    Case Else
                        If IsDBNull(rsKikaiIchiran.Fields(tFld_PromiseDate).Value) = False Then
                            txtPromiseDate.Text = ConvertToDateFromNum(CStr(rsKikaiIchiran.Fields(tFld_PromiseDate).Value), False, False, False)
                        End If
                End Select
                '受理年月日　()年()月()日表示
                If IsDBNull(rsKikaiIchiran.Fields(tFld_SubmitDate).Value) = False Then
                    txtSubmitDate.Text = ConvertToDateFromNum(CStr(rsKikaiIchiran.Fields(tFld_SubmitDate).Value), False, False, False)
                End If

                'ISO9001
                gKikaiIchiranISORec.sISO9001_Ninsho = LoadData(rsKikaiIchiran, tFld_ISO9001_Ninsho)
                gKikaiIchiranISORec.sISO9001_Office = LoadData(rsKikaiIchiran, tFld_ISO9001_Office)
                gKikaiIchiranISORec.sISO9001_ConstOffice = LoadData(rsKikaiIchiran, tFld_ISO9001_ConstOffice)
                gKikaiIchiranISORec.sISO9001_Gyoshu = LoadData(rsKikaiIchiran, tFld_ISO9001_Gyoshu)
                ' A validity date is stored only when it is non-null and IsDate2 accepts it;
                ' otherwise it keeps the reset value set above. The same applies to the ISO14001
                ' dates.
                If IsDBNull(rsKikaiIchiran.Fields(tFld_ISO9001_ValidStart).Value) = False AndAlso IsDate2(rsKikaiIchiran.Fields(tFld_ISO9001_ValidStart).Value) = True Then
                    gKikaiIchiranISORec.dISO9001_ValidStart = CDate2(rsKikaiIchiran.Fields(tFld_ISO9001_ValidStart).Value)
                End If
                If IsDBNull(rsKikaiIchiran.Fields(tFld_ISO9001_ValidEnd).Value) = False AndAlso IsDate2(rsKikaiIchiran.Fields(tFld_ISO9001_ValidEnd).Value) = True Then
                    gKikaiIchiranISORec.dISO9001_ValidEnd = CDate2(rsKikaiIchiran.Fields(tFld_ISO9001_ValidEnd).Value)
                End If

                'ISO14001
                gKikaiIchiranISORec.sISO14001_Ninsho = LoadData(rsKikaiIchiran, tFld_ISO14001_Ninsho)
                gKikaiIchiranISORec.sISO14001_Office = LoadData(rsKikaiIchiran, tFld_ISO14001_Office)
                gKikaiIchiranISORec.sISO14001_ConstOffice = LoadData(rsKikaiIchiran, tFld_ISO14001_ConstOffice)
                gKikaiIchiranISORec.sISO14001_Gyoshu = LoadData(rsKikaiIchiran, tFld_ISO14001_Gyoshu)
                If IsDBNull(rsKikaiIchiran.Fields(tFld_ISO14001_ValidStart).Value) = False AndAlso IsDate2(rsKikaiIchiran.Fields(tFld_ISO14001_ValidStart).Value) = True Then
                    gKikaiIchiranISORec.dISO14001_ValidStart = CDate2(rsKikaiIchiran.Fields(tFld_ISO14001_ValidStart).Value)
                End If
                If IsDBNull(rsKikaiIchiran.Fields(tFld_ISO14001_ValidEnd).Value) = False AndAlso IsDate2(rsKikaiIchiran.Fields(tFld_ISO14001_ValidEnd).Value) = True Then
                    gKikaiIchiranISORec.dISO14001_ValidEnd = CDate2(rsKikaiIchiran.Fields(tFld_ISO14001_ValidEnd).Value)
                End If


            End If

            ' Resources are released in reverse order of acquisition: the recordset, then the
            ' connection, then the lock.
            rsKikaiIchiran.Close()
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()

            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            ' The Catch path releases the connection and the lock, so a failure partway through
            ' the read does not leave the database locked.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function

End Class
