' Two DataGridViews for staff rosters are built here, and the form's header values and one
' roster's rows are saved to an Access database through ADODB. Each Init routine creates its
' grid's columns from a list of column codes. It scales row heights and column widths to the
' screen DPI and stores the resulting total width in the shared DgvWidth field, so whichever Init
' runs last sets that value. Both Save routines follow the same steps: lock the database, open the
' connection, select rows by DataFileIDStr, write field by field, then close and unlock on every
' exit path. The roster save decides which column is which from the column names given by
' InitdgvKeiriShikenMeibo.
#Region "Imports"
Imports System.Data.OleDb
#End Region

Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

#Region "Win32APIのインポート"
#End Region

#Region "定数宣言"
#End Region

#Region "変数宣言"

#End Region

#Region "コントロール"
#End Region

#Region "経理試験の名簿のフィールド"
#End Region

#Region "main処理のフィールド"

#End Region

#Region "経理試験の名簿のフィールド"
#End Region

#Region "dgvKeiriShikenMeiboを初期化する"
    ''' <summary>
    ''' Sets up dgvAccMeibo with fixed-size, non-sortable columns and black gridlines. It adds one
    ''' column for each of the first KeiriMaxColNum entries of KeiriColCode, taking header text and
    ''' base width from the lookup functions.
    ''' </summary>
    Private Sub InitdgvKeiriShikenMeibo()
        Dim iCol As Integer

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            With Me.dgvAccMeibo
                ' With auto-generation off, the grid shows only the columns built below, and a
                ' bound source fills them through each column's DataPropertyName.
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 55
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AllowUserToResizeColumns = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
                .Dock = DockStyle.Fill

                ' Each column's Name and DataPropertyName are set to its numeric code, converted
                ' to text. SaveSonotaSyokuinDataKeiri later matches the Name against 0 to 3 to
                ' pick the database field, so changing these codes changes where each cell is
                ' saved.
                For iCol = 0 To (Me.KeiriMaxColNum - 1)
                    Select Case Me.KeiriColCode(iCol)
                        Case 2
                            ' Code 2 becomes a drop-down holding a blank entry, sCPA and s2ndAcc.
                            ' When saving, the chosen text is compared with those same two fields,
                            ' so the items must stay identical to them.
                            Dim dgvcbc As New DataGridViewComboBoxColumn
                            With dgvcbc
                                .DataPropertyName = Me.KeiriColCode(iCol)
                                .Name = Me.KeiriColCode(iCol)
                                .HeaderText = GetKeiriShikakuHoyuuMeiboColName(Me.KeiriColCode(iCol))
                                .Width = GetKeiriShikakuHoyuuMeiboColWidth(Me.KeiriColCode(iCol))
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .Items.Add("")
                                .Items.Add(sCPA)
                                .Items.Add(s2ndAcc)
                            End With
                            Me.dgvAccMeibo.Columns.Add(dgvcbc)
                            Me.dgvAccMeibo.Columns(Me.dgvAccMeibo.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                        Case 3
                            ' Code 3 becomes a checkbox. Its Boolean value is saved through CBool
                            ' as 1 for checked and 2 for unchecked.
                            Dim dgcb As New DataGridViewCheckBoxColumn
                            With dgcb
                                .Name = Me.KeiriColCode(iCol)
                                .HeaderText = GetKeiriShikakuHoyuuMeiboColName(Me.KeiriColCode(iCol))
                                .DataPropertyName = Me.KeiriColCode(iCol)
                                .Width = GetKeiriShikakuHoyuuMeiboColWidth(Me.KeiriColCode(iCol))
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                            End With
                            Me.dgvAccMeibo.Columns.Add(dgcb)
                            Me.dgvAccMeibo.Columns(Me.dgvAccMeibo.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                        Case Else
                            Dim dgvtc As New DataGridViewTextBoxColumn
                            With dgvtc
                                .DataPropertyName = Me.KeiriColCode(iCol)
                                .Name = Me.KeiriColCode(iCol)
                                .HeaderText = GetKeiriShikakuHoyuuMeiboColName(Me.KeiriColCode(iCol))
                                .Width = GetKeiriShikakuHoyuuMeiboColWidth(Me.KeiriColCode(iCol))
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            Me.dgvAccMeibo.Columns.Add(dgvtc)
                            Me.dgvAccMeibo.Columns(Me.dgvAccMeibo.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                    End Select
                Next

                ' Sizes are multiplied by the current DPI divided by 96, then assigned back to
                ' Integer properties. For example, at 120 DPI a 100-pixel column becomes 125 and a
                ' 20-pixel row becomes 25. Only rows that already exist at this point are
                ' rescaled; later rows use the scaled RowTemplate.
                Dim g As Graphics = Me.CreateGraphics()
                .RowTemplate.Height = (.RowTemplate.Height * (g.DpiY / 96.0F))
                For iRow As Integer = 0 To .Rows.Count - 1
                    .Rows(iRow).Height = (.Rows(iRow).Height * (g.DpiY / 96.0F))
                Next
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).Width = (.Columns(i).Width * (g.DpiX / 96.0F))
                Next
                g.Dispose()

                '列幅の合計を求める
                Me.DgvWidth = .RowHeadersWidth
                For iCol = 0 To .Columns.Count - 1
                    If .Columns(iCol).Visible Then
                        Me.DgvWidth = Me.DgvWidth + .Columns(iCol).Width
                    End If
                Next
                ' DgvWidth is RowHeadersWidth plus the widths of the visible, scaled columns, plus
                ' 20. With row headers 41 wide and columns of 125 and 150, it comes to 336.
                ' RowHeadersWidth is added even though row headers are hidden above.
                Me.DgvWidth = Me.DgvWidth + 20

            End With

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' Any exception is swallowed after the cursor is reset, so the grid may be left with
            ' only some of its columns and no error is reported.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try


    End Sub
#End Region

#Region "dgvSonotaShokuinMeiboの初期化"
    ''' <summary>
    ''' Builds dgvOthersMeibo the same way as the other grid, from SonotaColCode and
    ''' SonotaMaxColNum. It has no drop-down columns, and it overwrites DgvWidth with this grid's
    ''' own width.
    ''' </summary>
    Private Sub InitdgvSonotaShokuinMeibo()
        Dim iCol As Integer

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            With Me.dgvOthersMeibo
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 55
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AllowUserToResizeColumns = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
                .Dock = DockStyle.Fill

                For iCol = 0 To (Me.SonotaMaxColNum - 1)
                    Select Case Me.SonotaColCode(iCol)
                        ' Codes 6 to 10 become checkboxes; every other code becomes a centred,
                        ' non-sortable text column.
                        Case 6, 7, 8, 9, 10
                            Dim dgcb As New DataGridViewCheckBoxColumn
                            With dgcb
                                .Name = Me.SonotaColCode(iCol)
                                .HeaderText = GetSonotaSyokuinMeiboColName(Me.SonotaColCode(iCol))
                                .DataPropertyName = Me.SonotaColCode(iCol)
                                .Width = GetSonotaSyokuinMeiboColWidth(Me.SonotaColCode(iCol))
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                            End With
                            Me.dgvOthersMeibo.Columns.Add(dgcb)
                            Me.dgvOthersMeibo.Columns(Me.dgvOthersMeibo.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                        Case Else
                            Dim dgvtc As New DataGridViewTextBoxColumn
                            With dgvtc
                                .DataPropertyName = Me.SonotaColCode(iCol)
                                .Name = Me.SonotaColCode(iCol)
                                .HeaderText = GetSonotaSyokuinMeiboColName(Me.SonotaColCode(iCol))
                                .Width = GetSonotaSyokuinMeiboColWidth(Me.SonotaColCode(iCol))
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                            End With
                            Me.dgvOthersMeibo.Columns.Add(dgvtc)
                            Me.dgvOthersMeibo.Columns(Me.dgvOthersMeibo.Columns.Count - 1).Resizable = DataGridViewTriState.[False]
                    End Select
                Next

                Dim g As Graphics = Me.CreateGraphics()
                .RowTemplate.Height = (.RowTemplate.Height * (g.DpiY / 96.0F))
                For iRow As Integer = 0 To .Rows.Count - 1
                    .Rows(iRow).Height = (.Rows(iRow).Height * (g.DpiY / 96.0F))
                Next
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).Width = (.Columns(i).Width * (g.DpiX / 96.0F))
                Next
                g.Dispose()

                ' Same width sum as for the other grid: row header width, plus visible scaled
                ' columns, plus 20. It replaces the value the other Init may have left in
                ' DgvWidth.
                Me.DgvWidth = .RowHeadersWidth
                For iCol = 0 To .Columns.Count - 1
                    If .Columns(iCol).Visible Then
                        Me.DgvWidth = Me.DgvWidth + .Columns(iCol).Width
                    End If
                Next
                Me.DgvWidth = Me.DgvWidth + 20

            End With

            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try


    End Sub
#End Region


#Region "その他職員名簿の基本情報を保存する処理"
    ''' <summary>
    ''' Saves the header values (review date and the roster head counts) into a single
    ''' t02_SONOTASHOKUIN_KAKUNIN_MAIN record. It reuses the first enabled record for this
    ''' customer's data file, or adds one if none exists. It returns True only after the record is
    ''' written and the database is closed and unlocked.
    ''' </summary>
    Private Function SaveSonotaShokuinDataMain() As Boolean
        Dim isNewData As Boolean

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim DataFileID As Double

            '対象事業年度を示すIDを取得する
            gstrDataPath = DataFolderPath
            ' A lock result of zero or below counts as failure. The user can retry as often as
            ' they like, and Cancel unlocks and returns False before any connection is opened.
            Dim lngRes As Long = LockPrefCustomMDB()
            If lngRes <= 0 Then
                Do
                    Dim myRes As DialogResult = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If myRes = DialogResult.OK Then
                        lngRes = LockPrefCustomMDB()
                    Else
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                Loop Until lngRes > 0
            End If
            ' Once the lock is held, each early return must call UnLockPrefCustomMDB, or the lock
            ' is left in place.
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            '--- テーブルから該当データ     
            Dim rs As New ADODB.Recordset
            DataFileID = GetDataFileID()     '年度を示すIDを取得する
            ' Only UseID 1 or 2 is supported. They choose which pair of DataFileID columns holds
            ' the year ID, both here and in the writes below.
            If UseID = 1 OrElse UseID = 2 Then
                'レコードコール()
                Dim strSQL As String = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_MAIN" _
                         & MakeWHERESection(DataFileIDStr) _
                         & " AND disabled = 0"
                ' A dynamic, optimistic cursor is needed so the record can be edited in place or
                ' appended through this recordset.
                rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' An empty result means no enabled record exists yet, so a new one is added. Otherwise
            ' only the first matching record is updated.
            If Not rs.BOF And Not rs.EOF Then
                isNewData = False
                rs.MoveFirst()
            Else
                isNewData = True
                rs.AddNew()
            End If

            '基本情報の内容を全てテーブルに保存する
            rs.Update("disabled", 0)
            ' Each Update(field, value) call writes that value to the current record and saves it
            ' at once. No transaction surrounds this method, so a failure part-way leaves the
            ' fields written so far saved.
            rs.Update("CustomerID", Me.CustID)
            ' UseID 1 fills DataFileID and DataFileIDStr, and UseID 2 fills the _KY versions. The
            ' same split is used in the roster save.
            If UseID = 1 Then
                rs.Update("DataFileID", DataFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", DataFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            '見直し日付
            If Len(Me.txtReviewDate.Text) > 0 AndAlso IsDate2(Me.txtReviewDate.Text) Then
                ' The review date is stored only when it is non-empty and accepted by IsDate2.
                ' Anything else, including blank, becomes NULL.
                rs.Update(Me.tFld_ReviewDate, CDate2(Me.txtReviewDate.Text))
            Else
                rs.Update(Me.tFld_ReviewDate, DBNull.Value)
            End If

            '名簿人数　その他職員
            If Len(Me.txtGmeiboNum.Text) > 0 AndAlso IsNumeric(Me.txtGmeiboNum.Text) Then
                ' Each count is stored from its text box only when IsNumeric accepts the text. For
                ' example, "12" is saved as entered, while "" or "abc" is saved as NULL.
                rs.Update(Me.tFld_GMeiboNum, Me.txtGmeiboNum.Text)
            Else
                rs.Update(Me.tFld_GMeiboNum, DBNull.Value)
            End If

            '名簿人数　公認会計士等
            If Len(Me.txtCPANum.Text) > 0 AndAlso IsNumeric(Me.txtCPANum.Text) Then
                rs.Update(Me.tFld_CPANum, Me.txtCPANum.Text)
            Else
                rs.Update(Me.tFld_CPANum, DBNull.Value)
            End If

            '名簿人数　二級登録経理試験合格者
            If Len(Me.txtAccNum.Text) > 0 AndAlso IsNumeric(Me.txtAccNum.Text) Then
                rs.Update(Me.tFld_AccNum, Me.txtAccNum.Text)
            Else
                rs.Update(Me.tFld_AccNum, DBNull.Value)
            End If

            '名簿人数　その他の職員
            If Len(Me.txtOthersNum.Text) > 0 AndAlso IsNumeric(Me.txtOthersNum.Text) Then
                rs.Update(Me.tFld_OthersNum, Me.txtOthersNum.Text)
            Else
                rs.Update(Me.tFld_OthersNum, DBNull.Value)
            End If

            '名簿人数　合計
            If Len(Me.txtAllNum.Text) > 0 AndAlso IsNumeric(Me.txtAllNum.Text) Then
                rs.Update(Me.tFld_AllNum, Me.txtAllNum.Text)
            Else
                rs.Update(Me.tFld_AllNum, DBNull.Value)
            End If

            'レコードを更新する
            rs.Update("RecordUpdate", Now)
            If isNewData Then 'データが新規の場合、InetCheckDateにNULLをセットする
                rs.Update("InetCheckDate", DBNull.Value)
            End If

            'データベースに保存する
            rs.Close()

            ' On success, the connection is closed before the lock is released, the same order
            ' used in the Catch block.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            ' Any failure closes, unlocks and returns False without telling the user. Fields
            ' already written stay saved.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try


    End Function
#End Region


#Region "経理試験合格者の名簿から、データベースに書き込む"
    ''' <summary>
    ''' Writes the accounting-exam roster grid into t02_SONOTASHOKUIN_KAKUNIN_KEIRI inside one
    ''' transaction. Every existing record for this data file is first marked disabled. Grid rows
    ''' then overwrite those records in vno order, and extra rows are appended as new records.
    ''' </summary>
    Private Function SaveSonotaSyokuinDataKeiri() As Boolean
        Dim iRow As Integer
        Dim jCol As Integer
        Dim DelRows As Integer
        Dim bRowDataAllDelete As Boolean
        Dim strOneCellData As String
        Dim lngRes As Long
        Dim DataFileID As Double
        Dim myRes As DialogResult
        Dim strSQL As String
        Dim bTrans As Boolean = False

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'データベースが開けるかどうか
            gstrDataPath = DataFolderPath
            ' Lock, retry and open steps match the header save, including unlocking on every early
            ' return.
            lngRes = LockPrefCustomMDB()
            If lngRes <= 0 Then
                Do
                    myRes = MessageBox.Show("名簿のデータベースに接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If myRes = DialogResult.OK Then
                        lngRes = LockPrefCustomMDB()
                    Else
                        UnLockPrefCustomMDB()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                Loop Until lngRes > 0
            End If
            If Not OpenDBPrefCustom() Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            '--- テーブルから該当データ     
            Dim rs1 As New ADODB.Recordset
            DataFileID = GetDataFileID()
            '該当するレコードテーブル
            If UseID = 1 OrElse UseID = 2 Then
                'レコードコール（クエリ文字列等)
                strSQL = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_KEIRI" _
                             & MakeWHERESection(DataFileIDStr) _
                             & " ORDER BY vno"
                ' Unlike the header save, disabled records are selected too, and ordering by vno
                ' makes record reuse match grid rows by position.
                rs1.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' Everything from the soft-delete to the last row write runs in this transaction, so a
            ' failure rolls back to the rows as they were before.
            CNPrefCustom.BeginTrans()
            bTrans = True

            'テーブルのレコードをカーソルを回して、レコードがあったら削除する
            DelRows = 0
            bRowDataAllDelete = False
            ' Every existing record is set to disabled = 1 and counted in DelRows. Records that
            ' are not overwritten below stay disabled.
            If Not rs1.BOF And Not rs1.EOF Then
                rs1.MoveFirst()
                Do Until rs1.EOF
                    DelRows = DelRows + 1
                    rs1.Update("disabled", 1)
                    rs1.MoveNext()
                Loop
                rs1.MoveFirst()
            End If
            ' With no existing records, every grid row must be added as a new record.
            If DelRows = 0 Then
                bRowDataAllDelete = True
            End If

            'テーブルの該当データを全部削除した時は、dgvのレコードを全部追加する
            'テーブルの該当データの中に、削除されていないレコードが一件でも存在する時には、テーブルに追加するレコードが無いか、同じってことである。
            '従って、レコードの全削除でなけれゲレコードの追加を行わない
            If (bRowDataAllDelete = True) OrElse Not rs1.BOF And Not rs1.EOF Then
                If Not bRowDataAllDelete Then
                    rs1.MoveFirst()
                End If
                With Me.dgvAccMeibo
                    ' The loop stops one short of Rows.Count, so the grid's final row is never
                    ' written. With 3 stored records and 5 written rows, rows 0 to 2 overwrite
                    ' records with vno 1 to 3 and rows 3 and 4 are added. With only 2 written
                    ' rows, the third record stays disabled.
                    For iRow = 0 To .Rows.Count - 2
                        If bRowDataAllDelete Then
                            ' A new record is started only once all existing records have been
                            ' reused, or when none existed at all.
                            rs1.AddNew()
                        End If
                        'VNO毎にForeignKeyをセットする
                        rs1.Update("disabled", 0)
                        rs1.Update("CustomerID", Me.CustID)
                        If UseID = 1 Then
                            rs1.Update("DataFileID", DataFileID)
                            rs1.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            rs1.Update("DataFileID_KY", DataFileID)
                            rs1.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            CNPrefCustom.RollbackTrans()
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                        End If
                        ' vno is renumbered from 1 in grid order, so stored order always follows
                        ' the grid.
                        rs1.Update("vno", (iRow + 1))

                        'テーブルにレコードを書き込む
                        For jCol = 0 To (.Columns.Count - 1)
                            ' Empty cells become "". Other values are trimmed text, so checkbox
                            ' values arrive as "True" or "False". CRLF is turned into LF before
                            ' storing.
                            If Not .Rows(iRow).Cells(jCol).Value Is Nothing Then
                                strOneCellData = Trim(.Rows(iRow).Cells(jCol).Value)
                                If (strOneCellData.IndexOf(vbCrLf) >= 0) Then
                                    strOneCellData = Replace(strOneCellData, vbCrLf, vbLf)
                                End If
                            Else
                                strOneCellData = ""
                            End If

                            ' The column Name, which holds the code given at init, is compared
                            ' with 0 to 3 through implicit conversion. Columns with other codes
                            ' are not saved.
                            Select Case .Columns(jCol).Name
                                Case 0
                                    '各種役職の記入欄
                                    rs1.Update(Me.tFld_AccName, strOneCellData)
                                Case 1
                                    '生年月日の記入欄
                                    If IsDate2(strOneCellData) Then
                                        rs1.Update(Me.tFld_AccBirthday, CDate2(strOneCellData))
                                    Else
                                        rs1.Update(Me.tFld_AccBirthday, DBNull.Value)
                                    End If
                                Case 2
                                    '公認会計士等のチェック欄
                                    If Len(strOneCellData) > 0 AndAlso strOneCellData = Me.sCPA Then
                                        rs1.Update(Me.tFld_AccCPACheck, 1)
                                    Else
                                        rs1.Update(Me.tFld_AccCPACheck, 2)
                                    End If

                                    '二級登録経理試験のチェック欄
                                    If Len(strOneCellData) > 0 AndAlso strOneCellData = Me.s2ndAcc Then
                                        rs1.Update(Me.tFld_Acc2ndAccCheck, 1)
                                    Else
                                        rs1.Update(Me.tFld_Acc2ndAccCheck, 2)
                                    End If

                                Case 3
                                    '技術者であることを示す事項１７年３月３１日政令５７号記入欄
                                    If Len(strOneCellData) > 0 AndAlso CBool(strOneCellData) Then
                                        rs1.Update(Me.tFld_IsGijyutsusya, 1)
                                    Else
                                        rs1.Update(Me.tFld_IsGijyutsusya, 2)
                                    End If
                            End Select
                        Next jCol
                        rs1.Update("RecordUpdate", Now)
                        If bRowDataAllDelete Then    'データが新規の場合、InetCheckDateにNULLをセットする
                            rs1.Update("InetCheckDate", DBNull.Value)
                        End If
                        'レコードを更新する
                        rs1.MoveNext()
                        ' After the last existing record has been overwritten, the flag switches
                        ' so that the remaining rows are appended. It is set after InetCheckDate
                        ' is handled, so the last reused record keeps its InetCheckDate.
                        If iRow = (DelRows - 1) Then
                            bRowDataAllDelete = True
                        End If
                    Next iRow
                End With
            End If

            'データベースに保存する
            rs1.Close()

            ' Changes are committed after the recordset is closed. bTrans is then cleared so the
            ' Catch block will not try to roll back a committed transaction.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            ' A rollback happens only if the transaction was started. Any failure undoes the
            ' soft-delete and every row written, then closes, unlocks and returns False.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False
        End Try


    End Function
#End Region
End Class
