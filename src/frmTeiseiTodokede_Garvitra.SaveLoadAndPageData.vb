' Moves per-page form data between the form's controls, the in-memory TeiseiTodokedePageData array
' and the t99_TEISEI_TODOKE_MAIN and t99_TEISEI_TODOKE_SUB tables of the PrefCustom database,
' using ADODB. SaveCurrentPageData copies the visible page's controls into array slot CurrentPage
' - 1, and ShowCurrentPageData copies that slot back to the controls. SaveData calls
' SaveCurrentPageData first so that edits on the shown page reach the database. Each database
' method sets gstrDataPath, takes the PrefCustom lock (offering retries) and opens the connection;
' on every exit it closes the connection, releases the lock and restores the cursor. The SUB table
' holds one active row per page, and a save soft-deletes, reuses and then appends rows inside one
' transaction.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frmTeiseiTodokede_Garvitra
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Writes every page in TeiseiTodokedePageData to the SUB table and returns True only after the
    ''' transaction commits. The DataFileIDStr filter and the UseID column choice must match
    ''' LoadTeiseiTodokedeDataSub, or saved rows will not be read back.
    ''' </summary>
    Private Function SaveTeiseiTodokedeDataSub() As Boolean
        ' Set only once BeginTrans has run, so the Catch rolls back only a transaction that
        ' exists.
        Dim bTrans As Boolean = False

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            ' A result of zero or less means the lock was not taken.
            Dim ret As Long = LockPrefCustomMDB()
            If ret <= 0 Then
                Dim msgRet As DialogResult
                ' Keeps asking until the lock succeeds or the user picks Cancel. Cancel still
                ' calls UnLockPrefCustomMDB before returning False.
                Do
                    msgRet = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If msgRet <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    ret = LockPrefCustomMDB()
                Loop While ret <= 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset
            Dim sql As String

            Dim id2 As Double = GetDataFileID()
            ' Only UseID 1 or 2 picks an ID column pair. Any other value returns False without
            ' touching the table.
            If UseID = 1 OrElse UseID = 2 Then

                sql = "SELECT * FROM t99_TEISEI_TODOKE_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"

                ' An updatable cursor is required because rows are edited in place and appended
                ' through this same recordset.
                rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' The soft-delete and rewrite below run as one unit, so a failure part-way leaves the
            ' previous active rows unchanged.
            CNPrefCustom.BeginTrans()
            bTrans = True

            Dim i As Integer
            Dim j As Integer
            Dim lRecordCount As Integer = 0
            Dim bAdd As Boolean = False

            ' 既存データを削除
            If rs.BOF = False And rs.EOF = False Then
                ' Flags every active row as disabled = 1 and counts them in lRecordCount. Rows
                ' that are not reused below stay disabled, which soft-deletes pages that no longer
                ' exist.
                rs.MoveFirst()
                Do Until rs.EOF
                    lRecordCount = lRecordCount + 1
                    rs.Update("disabled", 1)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If

            ' With no existing rows, every page is appended from the start.
            If lRecordCount = 0 Then bAdd = True

            ' And binds tighter than OrElse, so this reads bAdd OrElse (not BOF And not EOF).
            If bAdd = True OrElse rs.BOF = False And rs.EOF = False Then
                If bAdd = False Then rs.MoveFirst()
                ' One record per page. Existing rows are overwritten in page order first, then new
                ' rows are added.
                For i = 0 To CurrentMaxPage - 1
                    ' When reusing an existing row, the row is re-enabled below instead of being
                    ' added.
                    If bAdd = True Then rs.AddNew()

                    rs.Update("disabled", 0)

                    'レイアウトに合わせて増やす時は、修正要
                    rs.Update("CustomerID", CustID)

                    ' UseID 1 writes the DataFileID/DataFileIDStr pair and UseID 2 writes the _KY
                    ' pair. Both use the same id2 and DataFileIDStr values.
                    If UseID = 1 Then
                        rs.Update("DataFileID", id2)
                        rs.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        rs.Update("DataFileID_KY", id2)
                        rs.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CNPrefCustom.RollbackTrans()
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If

                    ' page is 1-based, matching the ORDER BY page used when loading. j is never
                    ' changed here, so vno is always 1.
                    rs.Update("page", i + 1)
                    rs.Update("vno", j + 1)

                    With TeiseiTodokedePageData(i)
                        SaveCheckState(rs, tFld_SubmitCheck1, .bSubmitCheck(0))
                        SaveCheckState(rs, tFld_SubmitCheck2, .bSubmitCheck(1))
                        SaveCheckState(rs, tFld_SubmitCheck3, .bSubmitCheck(2))

                        ' A date that fails IsDate2 or is Nothing, for example a cleared text box,
                        ' is stored as NULL instead of a default date.
                        If IsDate2(.dReceptionDate) AndAlso .dReceptionDate <> Nothing Then
                            rs.Update(tFld_ReceptionDate, .dReceptionDate)
                        Else
                            rs.Update(tFld_ReceptionDate, System.DBNull.Value)
                        End If

                        UpdateData(rs, tFld_TodokedeJiko0, .sTodokedeJiko(0))
                        UpdateData(rs, tFld_TodokedeJiko1, .sTodokedeJiko(1))
                        UpdateData(rs, tFld_TodokedeJiko2, .sTodokedeJiko(2))
                        UpdateData(rs, tFld_TodokedeJiko3, .sTodokedeJiko(3))
                        UpdateData(rs, tFld_TodokedeJiko4, .sTodokedeJiko(4))

                        UpdateData(rs, tFld_Yoshiki0, .sYoshiki(0))
                        UpdateData(rs, tFld_Yoshiki1, .sYoshiki(1))
                        UpdateData(rs, tFld_Yoshiki2, .sYoshiki(2))
                        UpdateData(rs, tFld_Yoshiki3, .sYoshiki(3))
                        UpdateData(rs, tFld_Yoshiki4, .sYoshiki(4))

                        UpdateData(rs, tFld_TeiseiNaiyo0, .sTeiseiNaiyo(0))
                        UpdateData(rs, tFld_TeiseiNaiyo1, .sTeiseiNaiyo(1))
                        UpdateData(rs, tFld_TeiseiNaiyo2, .sTeiseiNaiyo(2))
                        UpdateData(rs, tFld_TeiseiNaiyo3, .sTeiseiNaiyo(3))
                        UpdateData(rs, tFld_TeiseiNaiyo4, .sTeiseiNaiyo(4))

                        If IsDate2(.dUsualAccountStart) AndAlso .dUsualAccountStart <> Nothing Then
                            rs.Update(tFld_UsualAccountStart, .dUsualAccountStart)
                        Else
                            rs.Update(tFld_UsualAccountStart, System.DBNull.Value)
                        End If
                        If IsDate2(.dUsualAccountEnd) AndAlso .dUsualAccountEnd <> Nothing Then
                            rs.Update(tFld_UsualAccountEnd, .dUsualAccountEnd)
                        Else
                            rs.Update(tFld_UsualAccountEnd, System.DBNull.Value)
                        End If

                        UpdateData(rs, tFld_UsualAddr, .sUsualAddr)
                        UpdateData(rs, tFld_UsualCorpName, .sUsualCorpName)
                        UpdateData(rs, tFld_UsualApfName, .sUsualApfName)
                        UpdateData(rs, tFld_UsualPost, .sUsualPost)
                        SaveCheckState(rs, tFld_UsualPmtCheck0, .bUsualPmtCheck0)
                        SaveCheckState(rs, tFld_UsualPmtCheck1, .bUsualPmtCheck1)
                        UpdateData(rs, tFld_UsualPmtYear, .sUsualPmtYear)
                        UpdateData(rs, tFld_UsualPmtNo, .sUsualPmtNo)

                        UpdateData(rs, tFld_Naiyo, .sNaiyo)
                    End With

                    ' Every written row gets the current time. InetCheckDate is cleared only on
                    ' newly appended rows, so reused rows keep their value.
                    rs.Update("RecordUpdate", Now)
                    If bAdd = True Then
                        rs.Update("InetCheckDate", System.DBNull.Value)
                    End If
                    rs.MoveNext()

                    ' Once the last existing row has been reused, switches to AddNew. Example:
                    ' with 2 existing rows and 3 pages, i = 0 and i = 1 reuse them; after i = 1, 1
                    ' + 0 = 2 - 1 is true, so page 3 is added.
                    If i * 1 + j = lRecordCount - 1 Then
                        bAdd = True
                    End If
                Next
            End If

            ' The recordset is closed before CommitTrans, and the lock is released only after the
            ' connection is closed.
            rs.Close()
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            ' Any exception, including one thrown by a field update, rolls back all changes made
            ' so far.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the whole form. Both table writes are tried even if the first one fails, and each
    ''' failure shows its own message. Returns False if either write fails.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim bRet As Boolean = True

        ' Copies the visible page into the array so the SUB save includes edits that have not yet
        ' been stored there.
        SaveCurrentPageData()

        If SaveTeiseiTodokedeDataMain() = False Then
            MessageBox.Show("届出日を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        End If

        If SaveTeiseiTodokedeDataSub() = False Then
            MessageBox.Show("届出内容を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        End If

        ' bEdit is cleared and SaveRegFlag runs only when both writes succeed. After a partial
        ' failure the form still counts as edited.
        If bRet = True Then
            bEdit = False
            SaveRegFlag()
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Reads only the first matching active MAIN row and puts its submit date, converted with
    ''' GetWareki, into txtSubmitDate. Finding no row still returns True and leaves the text box
    ''' unchanged.
    ''' </summary>
    Private Function LoadTeiseiTodokedeDataMain() As Boolean
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            Dim ret As Long = LockPrefCustomMDB()
            If ret <= 0 Then
                Dim msgRet As DialogResult
                Do
                    msgRet = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If msgRet <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    ret = LockPrefCustomMDB()
                Loop While ret <= 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset
            Dim sql As String

            Dim id2 As Double = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then

                sql = "SELECT * FROM t99_TEISEI_TODOKE_MAIN" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"

                ' A read-only cursor is enough because nothing is written here.
                rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' データの読込み
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                ' Null or non-date values are skipped, so the text box keeps its existing text.
                If IsDBNull(rs.Fields(tFld_SubmitDate).Value) = False AndAlso IsDate2(rs.Fields(tFld_SubmitDate).Value) = True Then txtSubmitDate.Text = GetWareki(CDate2(rs.Fields(tFld_SubmitDate).Value))
            End If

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
    ''' Loads SUB rows into TeiseiTodokedePageData, one row per page in page order. It grows the
    ''' page count when the table has more rows than CurrentMaxPage, but never shrinks it.
    ''' </summary>
    Private Function LoadTeiseiTodokedeDataSub() As Boolean
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            Dim ret As Long = LockPrefCustomMDB()
            If ret <= 0 Then
                Dim msgRet As DialogResult
                Do
                    msgRet = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If msgRet <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    ret = LockPrefCustomMDB()
                Loop While ret <= 0
            End If
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim rs As New ADODB.Recordset
            Dim sql As String

            Dim id2 As Double = GetDataFileID()
            If UseID = 1 OrElse UseID = 2 Then

                sql = "SELECT * FROM t99_TEISEI_TODOKE_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY page, vno"

                rs.Open(sql, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim k As Integer
            Dim i As Integer
            Dim j As Integer

            ' 最大ページ数の確定
            k = 0 'レコード数のカウント
            ' Counts the active rows so the array can be sized before filling.
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                Do Until rs.EOF
                    k = k + 1
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If

            ' With one row per page, k Mod 1 is always 0, so CurrentMaxPage becomes k. For
            ' example, 4 rows against 2 pages gives 4 pages.
            If k > CurrentMaxPage * 1 Then
                If k Mod 1 = 0 Then
                    CurrentMaxPage = k \ 1
                Else
                    CurrentMaxPage = CInt(k \ 1) + 1
                End If
                ' ReDim takes an upper bound, so the array has CurrentMaxPage + 1 slots. Preserve
                ' keeps the existing page data before the reset below.
                ReDim Preserve TeiseiTodokedePageData(CurrentMaxPage)
            End If

            ' Every page in use is reset first. Pages with no matching row keep these initial
            ' values, and dates left invalid in a row keep whatever PreserveInitialize set.
            For i = 0 To CurrentMaxPage - 1
                TeiseiTodokedePageData(i).PreserveInitialize()
            Next i

            ' 配列に読込み
            If rs.BOF = False And rs.EOF = False Then
                rs.MoveFirst()
                i = 0
                Do Until rs.EOF
                    ' Stops if there are more rows than pages.
                    If i > CurrentMaxPage - 1 Then Exit Do

                    With TeiseiTodokedePageData(i)
                        .bSubmitCheck(0) = LoadCheckState(rs, tFld_SubmitCheck1)
                        .bSubmitCheck(1) = LoadCheckState(rs, tFld_SubmitCheck2)
                        .bSubmitCheck(2) = LoadCheckState(rs, tFld_SubmitCheck3)
                        ' A date field is assigned only when it is non-null and passes IsDate2.
                        If IsDBNull(rs.Fields(tFld_ReceptionDate).Value) = False AndAlso IsDate2(rs.Fields(tFld_ReceptionDate).Value) = True Then
                            .dReceptionDate = CDate2(rs.Fields(tFld_ReceptionDate).Value)
                        End If

                        .sTodokedeJiko(0) = LoadData(rs, tFld_TodokedeJiko0)
                        .sTodokedeJiko(1) = LoadData(rs, tFld_TodokedeJiko1)
                        .sTodokedeJiko(2) = LoadData(rs, tFld_TodokedeJiko2)
                        .sTodokedeJiko(3) = LoadData(rs, tFld_TodokedeJiko3)
                        .sTodokedeJiko(4) = LoadData(rs, tFld_TodokedeJiko4)

                        .sYoshiki(0) = LoadData(rs, tFld_Yoshiki0)
                        .sYoshiki(1) = LoadData(rs, tFld_Yoshiki1)
                        .sYoshiki(2) = LoadData(rs, tFld_Yoshiki2)
                        .sYoshiki(3) = LoadData(rs, tFld_Yoshiki3)
                        .sYoshiki(4) = LoadData(rs, tFld_Yoshiki4)

                        .sTeiseiNaiyo(0) = LoadData(rs, tFld_TeiseiNaiyo0)
                        .sTeiseiNaiyo(1) = LoadData(rs, tFld_TeiseiNaiyo1)
                        .sTeiseiNaiyo(2) = LoadData(rs, tFld_TeiseiNaiyo2)
                        .sTeiseiNaiyo(3) = LoadData(rs, tFld_TeiseiNaiyo3)
                        .sTeiseiNaiyo(4) = LoadData(rs, tFld_TeiseiNaiyo4)

                        If IsDBNull(rs.Fields(tFld_UsualAccountStart).Value) = False AndAlso IsDate2(rs.Fields(tFld_UsualAccountStart).Value) = True Then .dUsualAccountStart = CDate2(rs.Fields(tFld_UsualAccountStart).Value)
                        If IsDBNull(rs.Fields(tFld_UsualAccountEnd).Value) = False AndAlso IsDate2(rs.Fields(tFld_UsualAccountEnd).Value) = True Then .dUsualAccountEnd = CDate2(rs.Fields(tFld_UsualAccountEnd).Value)

                        .sUsualAddr = LoadData(rs, tFld_UsualAddr)
                        .sUsualCorpName = LoadData(rs, tFld_UsualCorpName)
                        .sUsualApfName = LoadData(rs, tFld_UsualApfName)
                        .sUsualPost = LoadData(rs, tFld_UsualPost)

                        .bUsualPmtCheck0 = LoadCheckState(rs, tFld_UsualPmtCheck0)
                        .bUsualPmtCheck1 = LoadCheckState(rs, tFld_UsualPmtCheck1)

                        .sUsualPmtYear = LoadData(rs, tFld_UsualPmtYear)
                        .sUsualPmtNo = LoadData(rs, tFld_UsualPmtNo)

                        .sNaiyo = LoadData(rs, tFld_Naiyo)

                        ' j counts rows within the current page. With one row per page, each row
                        ' moves i to the next slot and resets j to 0.
                        j = j + 1
                        If j >= 1 Then
                            i = i + 1
                            j = 0
                        End If
                    End With
                    rs.MoveNext()
                Loop
            End If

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
    ''' Fills the controls from array slot CurrentPage - 1, so CurrentPage must be between 1 and
    ''' CurrentMaxPage. Any exception is swallowed, which can leave the controls partly filled.
    ''' </summary>
    Private Sub ShowCurrentPageData()
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' bShow is True only while the controls are being filled. Both the normal path and the
            ' Catch reset it, so it is never left set.
            bShow = True

            ' chkSubmitCheck is indexed 1 to 3, while bSubmitCheck is indexed 0 to 2.
            With TeiseiTodokedePageData(CurrentPage - 1)
                For i As Integer = 1 To 3
                    chkSubmitCheck(i).Checked = .bSubmitCheck(i - 1)
                Next
                ' A Nothing date shows as an empty box. Otherwise it is shown in the form produced
                ' by ChangeJpDate.
                If .dReceptionDate <> Nothing Then
                    txtReceptionDate.Text = ChangeJpDate(.dReceptionDate)
                Else
                    txtReceptionDate.Text = ""
                End If

                ' Grid columns 0, 1 and 2 hold the three five-element arrays. Rows 0 to 4 match
                ' the array indexes.
                For i As Integer = 0 To 4
                    dgvTeiseiJiko(0, i).Value = .sTodokedeJiko(i)
                    dgvTeiseiJiko(1, i).Value = .sYoshiki(i)
                    dgvTeiseiJiko(2, i).Value = .sTeiseiNaiyo(i)
                Next

                If .dUsualAccountStart <> Nothing Then
                    txtUsualAccountStart.Text = ChangeJpDate(.dUsualAccountStart)
                Else
                    txtUsualAccountStart.Text = ""
                End If
                If .dUsualAccountEnd <> Nothing Then
                    txtUsualAccountEnd.Text = ChangeJpDate(.dUsualAccountEnd)
                Else
                    txtUsualAccountEnd.Text = ""
                End If

                txtUsualAddr.Text = .sUsualAddr
                txtUsualCorpName.Text = .sUsualCorpName
                txtUsualApfName.Text = .sUsualApfName
                cboUsualPost.Text = .sUsualPost

                chkUsualPmtCheck0.Checked = .bUsualPmtCheck0
                chkUsualPmtCheck1.Checked = .bUsualPmtCheck1

                txtUsualPmtYear.Text = .sUsualPmtYear
                txtUsualPmtNo.Text = .sUsualPmtNo

                txtNaiyo.Text = .sNaiyo
            End With

            bShow = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            bShow = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of ShowCurrentPageData: copies the controls into array slot CurrentPage - 1. It must
    ''' run before switching pages or saving, or the visible edits are lost.
    ''' </summary>
    Private Sub SaveCurrentPageData()
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Commits any cell still being edited, so its typed value is included in the values
            ' read below.
            dgvTeiseiJiko.EndEdit()

            With TeiseiTodokedePageData(CurrentPage - 1)
                For i As Integer = 1 To 3
                    .bSubmitCheck(i - 1) = chkSubmitCheck(i).Checked
                Next
                ' Text that IsDate2 rejects, including an empty box, becomes Nothing. The SUB save
                ' then writes Nothing as NULL.
                If IsDate2(txtReceptionDate.Text) = True Then
                    .dReceptionDate = CDate2(txtReceptionDate.Text)
                Else
                    .dReceptionDate = Nothing
                End If

                For i As Integer = 0 To 4
                    ' Cell values are assigned as they are. An empty cell can give a null value
                    ' rather than an empty string.
                    .sTodokedeJiko(i) = dgvTeiseiJiko(0, i).Value
                    .sYoshiki(i) = dgvTeiseiJiko(1, i).Value
                    .sTeiseiNaiyo(i) = dgvTeiseiJiko(2, i).Value
                Next

                If IsDate2(txtUsualAccountStart.Text) = True Then
                    .dUsualAccountStart = CDate2(txtUsualAccountStart.Text)
                Else
                    .dUsualAccountStart = Nothing
                End If
                If IsDate2(txtUsualAccountEnd.Text) = True Then
                    .dUsualAccountEnd = CDate2(txtUsualAccountEnd.Text)
                Else
                    .dUsualAccountEnd = Nothing
                End If

                .sUsualAddr = txtUsualAddr.Text
                .sUsualCorpName = txtUsualCorpName.Text
                .sUsualApfName = txtUsualApfName.Text
                .sUsualPost = cboUsualPost.Text

                .bUsualPmtCheck0 = chkUsualPmtCheck0.Checked
                .bUsualPmtCheck1 = chkUsualPmtCheck1.Checked

                .sUsualPmtYear = txtUsualPmtYear.Text
                .sUsualPmtNo = txtUsualPmtNo.Text

                .sNaiyo = txtNaiyo.Text
            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Errors are swallowed, so a failure part-way leaves the slot partly updated and
            ' nothing tells the caller.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

End Class
