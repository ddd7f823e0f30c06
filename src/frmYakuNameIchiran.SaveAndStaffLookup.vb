' Collects the officer list grid into the YakuinRec array and writes it, together with the
' submission-office header fields, into the main and sub officer tables of the prefecture customer
' database, and can also merge officers taken from the staff roster into that array. SaveData runs
' the steps in order: grid to YakuinRec, then the header row, then one sub row per record. Both
' database writers follow the same sequence: lock the mdb with a retry prompt, open the connection
' and a recordset filtered by the data file key, start a transaction, mark existing rows disabled,
' overwrite or append, then commit, close and unlock. The import path runs YakuinSansyo, which
' saves the grid first, filters ShokuinRec into ShokuLoadRec, matches on name and birthday, and
' redraws the grid. YakuinRec, ShokuLoadRec, bEdit, CustID and UseID are shared across these
' steps.
Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

    'フィールド定数
    Private Const Col_Print As String = "0"         '印刷
    ''' <summary>
    ''' The values here are compared with the grid column Name, not the header text, in
    ''' SaveYakuNameIchiranData, so each must match the Name given to its grid column.
    ''' </summary>
    Private Const Col_Name As String = "1"          '氏名
    Private Const Col_Kana As String = "2"          'フリガナ
    Private Const Col_Seibetu As String = "3"       '性別
    Private Const Col_BirthDay As String = "4"      '生年月日
    Private Const Col_Yakusyoku As String = "5"     '役名
    Private Const Col_Address As String = "6"       '住所
    Private Const Col_Honseki As String = "7"       '本籍地
    Private Const Col_ZipCode As String = "8"       '郵便番号

    '-------------------------------------------------------------------------------
    '　説明：データ保存処理
    '  
    '  【メモ】 
    '-------------------------------------------------------------------------------
    Private Function SaveYakuNameIchiranDataMain() As Boolean

        ' Becomes True when the filtered query returns no rows, so that a record is added instead
        ' of overwriting the first existing one.
        Dim NewData As Boolean              ' データ新規フラグ
        Dim RecCount As Integer
        Dim lngRecCnt2 As Integer

        Dim TScnt As Long
        Dim datafileid As Double
        Dim LockCode As Long
        Dim ans As DialogResult

        Dim SQL As String
        Dim RS As ADODB.Recordset
        Dim bTrans As Boolean = False

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '稼動パスワード取得（ロック解除用）
            gstrDataPath = DataFolderPath

            'データファイル系のmdbのパスワード取得
            TScnt = 0
            ' A result above zero counts as a successful lock. Until then the user is asked again
            ' and again, and cancelling releases the lock and returns False before any database
            ' work is done.
            LockCode = LockPrefCustomMDB()
            If LockCode <= 0 Then
                Do
                    ans = MessageBox.Show("提出先情報に接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ans <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    LockCode = LockPrefCustomMDB()
                Loop Until LockCode > 0
            End If

            ' The connection must be open before the recordset below can be opened on
            ' CNPrefCustom.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            '①都道府県個人情報データベース open
            RS = New ADODB.Recordset

            ' UseID picks which pair of columns receives this key: DataFileID/DataFileIDStr for 1,
            ' and the _KY pair for 2.
            datafileid = GetDataFileID()   ' グループ化キー

            ' Any other UseID has no target columns, so the method closes and unlocks without
            ' writing anything.
            If UseID = 1 OrElse UseID = 2 Then
                SQL = "SELECT * FROM tKYOKA_YAKUINNAME_ITIRAN_MAIN" + MakeWHERESection(DataFileIDStr)   '元データから読み込み
                RS.Open(SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'エラー
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' The transaction starts only after the recordset is open. bTrans tells the Catch
            ' block whether a rollback is needed.
            CNPrefCustom.BeginTrans()
            bTrans = True

            'データが既にある場合には一旦全部無効にする
            lngRecCnt2 = 0
            NewData = False
            ' Every stored header row for this data file is first set to disabled=1. Only the
            ' first row is re-enabled and overwritten below, so any extra duplicate rows stay
            ' disabled.
            If Not RS.BOF And Not RS.EOF Then
                RS.MoveFirst()
                Do Until RS.EOF
                    lngRecCnt2 = lngRecCnt2 + 1
                    RS.Update("disabled", 1)
                    RS.MoveNext()
                Loop
                RS.MoveFirst()
            End If
            If lngRecCnt2 = 0 Then
                NewData = True
            End If

            ' When NewData is False, lngRecCnt2 is above zero, so the recordset is known to hold
            ' rows and the cursor is back on the first row.
            If NewData = True OrElse (Not RS.BOF And Not RS.EOF) Then

                If NewData = False Then RS.MoveFirst()


                RecCount = 1

                '' マスタデータを書き込む
                If NewData = True Then
                    ' On an empty result a new row is added. Otherwise the first existing row is
                    ' reused, which keeps a single live header row.
                    RS.AddNew()
                End If

                RS.Update("disabled", 0)
                RS.Update("CustomerID", CustID)

                If UseID = 1 Then
                    RS.Update("DataFileID", datafileid)
                    RS.Update("DataFileIDStr", DataFileIDStr)
                ElseIf UseID = 2 Then
                    RS.Update("DataFileID_KY", datafileid)
                    RS.Update("DataFileIDStr_KY", DataFileIDStr)
                Else
                    'エラー
                    CNPrefCustom.RollbackTrans()
                    CloseDBPrefCustom()
                    UnLockPrefCustomMDB()
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Return False
                End If

                ' The office field is written as 1 or 2 only when one of the radio buttons is
                ' checked. With neither checked, an existing row keeps its old value.
                If rdoKen.Checked = True Then
                    RS.Update(tFld_SubmitOffice, 1)
                ElseIf rdoDoboku.Checked = True Then
                    RS.Update(tFld_SubmitOffice, 2)
                End If

                RS.Update(tFld_SubmitOfficeName, cboDoboku.Text)

                ' An empty or unparsable date is stored as DBNull instead of raising an error, so
                ' a blank date box clears the stored date.
                If Len(txtSubmitDate.Text) > 0 AndAlso IsDate2(txtSubmitDate.Text) = True Then
                    RS.Update(tFld_SubmitDate, CDate2(txtSubmitDate.Text))
                Else
                    RS.Update(tFld_SubmitDate, System.DBNull.Value)
                End If

                SaveCheckState(RS, tFld_Shinki, chkShinki.Checked)
                SaveCheckState(RS, tFld_Koshin, chkKoshin.Checked)
                SaveCheckState(RS, tFld_Tsuika, chkTsuika.Checked)

                ' The update time is set on every save. The check date is cleared only for a newly
                ' added row, so an overwritten row keeps its earlier value.
                RS.Update(tFld_RecordUpdate, Now)
                If NewData = True Then
                    RS.Update(tFld_InetCheckDate, System.DBNull.Value)
                End If

                RS.MoveNext()

            End If

            RS.Close()

            ' The commit comes before closing the connection. Any exception before this point
            ' rolls back both the disabling pass and the new values.
            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()       '常に閉じる
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            ' bTrans is still True only if an exception occurred between BeginTrans and
            ' CommitTrans.
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()       '常に閉じる
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Writes one sub-table row per YakuinRec element, reusing the stored rows in vno order and
    ''' appending once they run out.
    ''' </summary>
    Private Function SaveYakuNameIchiranDataSub() As Boolean

        Dim NewData As Boolean              ' データ新規フラグ
        Dim RecCount As Integer
        Dim r As Integer
        Dim lngRecCnt2 As Integer

        Dim TScnt As Long
        Dim datafileid As Double
        Dim LockCode As Long
        Dim ans As DialogResult

        Dim SQL As String
        Dim RS As ADODB.Recordset
        Dim bTrans As Boolean = False

        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '稼動パスワード取得（ロック解除用）
            gstrDataPath = DataFolderPath

            'データファイル系のmdbのパスワード取得
            TScnt = 0
            LockCode = LockPrefCustomMDB()
            If LockCode <= 0 Then
                Do
                    ans = MessageBox.Show("役員情報に接続できません。再接続を行いますか？　", "データ保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If ans <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    LockCode = LockPrefCustomMDB()
                Loop Until LockCode > 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            '①都道府県個人情報データベース open
            RS = New ADODB.Recordset

            datafileid = GetDataFileID()   ' グループ化キー

            If UseID = 1 OrElse UseID = 2 Then
                ' ORDER BY vno makes the existing rows get reused in the same order they were
                ' numbered on the previous save.
                SQL = "SELECT * FROM tKYOKA_YAKUINNAME_ITIRAN_SUB" + MakeWHERESection(DataFileIDStr) + " ORDER BY vno"   '元データから読み込み
                RS.Open(SQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                'エラー
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            CNPrefCustom.BeginTrans()
            bTrans = True

            'データが既にある場合には一旦全部無効にする
            lngRecCnt2 = 0
            NewData = False
            ' All stored officer rows for this data file are first marked disabled=1. The loop
            ' below re-enables only as many rows as there are records, so leftover rows remain
            ' disabled. For example, with 5 stored rows and 3 records, rows 4 and 5 stay disabled.
            If Not RS.BOF And Not RS.EOF Then
                RS.MoveFirst()
                Do Until RS.EOF
                    lngRecCnt2 = lngRecCnt2 + 1
                    RS.Update("disabled", 1)
                    RS.MoveNext()
                Loop
                RS.MoveFirst()
            End If
            If lngRecCnt2 = 0 Then
                NewData = True
            End If

            If NewData = True OrElse (Not RS.BOF And Not RS.EOF) Then

                If NewData = False Then RS.MoveFirst()


                ' YakuinRec always has at least one element because SaveYakuNameIchiranData starts
                ' with ReDim YakuinRec(0), so at least one row is written even when the grid is
                ' empty.
                RecCount = 1

                '' マスタデータを書き込む
                For r = 0 To YakuinRec.Length - 1

                    With YakuinRec(r)

                        If NewData = True Then
                            RS.AddNew()
                        End If

                        RS.Update("disabled", 0)
                        RS.Update("CustomerID", CustID)

                        If UseID = 1 Then
                            RS.Update("DataFileID", datafileid)
                            RS.Update("DataFileIDStr", DataFileIDStr)
                        ElseIf UseID = 2 Then
                            RS.Update("DataFileID_KY", datafileid)
                            RS.Update("DataFileIDStr_KY", DataFileIDStr)
                        Else
                            'エラー
                            CNPrefCustom.RollbackTrans()
                            CloseDBPrefCustom()
                            UnLockPrefCustomMDB()
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                        End If

                        ' vno is rebuilt from the array position, 1-based, so after each save the
                        ' numbering is contiguous in grid order.
                        RS.Update("vno", r + 1)
                        RS.Update(tFld_Print, .Print)
                        RS.Update(tFld_Name, .YakuRec.sName)
                        RS.Update(tFld_Kana, .YakuRec.sFurigana)
                        RS.Update(tFld_Seibetu, .Gender)
                        ' An unset Date compares equal to Nothing, meaning the default date value,
                        ' and in that case DBNull is stored instead of that default.
                        If .YakuRec.dBirthday <> Nothing Then
                            RS.Update(tFld_BirthDay, CDate2(.YakuRec.dBirthday))
                        Else
                            RS.Update(tFld_BirthDay, System.DBNull.Value)
                        End If
                        RS.Update(tFld_Yakusyoku, .YakuRec.sPost)
                        RS.Update(tFld_Address, .YakuRec.sAddress)
                        RS.Update(tFld_Honseki, .Honseki)
                        RS.Update(tFld_ZipCode, .ZipCode)

                        RS.Update(tFld_RecordUpdate, Now)
                        If NewData = True Then
                            RS.Update(tFld_InetCheckDate, System.DBNull.Value)
                        End If

                        RS.MoveNext()

                        ' Once the last existing row has been overwritten, later records switch to
                        ' AddNew. For example, with 3 stored rows and 5 records, r=0..2 overwrite,
                        ' NewData flips at r=2, and r=3 and 4 are added.
                        If r = lngRecCnt2 - 1 Then NewData = True

                    End With

                Next

            End If

            RS.Close()

            CNPrefCustom.CommitTrans()
            bTrans = False

            CloseDBPrefCustom()       '常に閉じる
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return True

        Catch ex As Exception
            If bTrans Then
                CNPrefCustom.RollbackTrans()
            End If
            CloseDBPrefCustom()       '常に閉じる
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds YakuinRec from the grid, one element per row, by matching each column's Name
    ''' against the Col_ constants. Columns with other names are ignored.
    ''' </summary>
    Private Function SaveYakuNameIchiranData() As Boolean

        Dim LastGyo As Integer
        Dim rCnt As Integer
        Dim fldNum As Integer
        Dim i As Integer

        Try

            LastGyo = 0
            ' Resets the array to one empty element, so the callers can always index YakuinRec(0)
            ' even when the grid holds no data rows.
            ReDim YakuinRec(0)

            '項目名の写しを作る

            For rCnt = 0 To Me.dgvYakuNameIchiranData.Rows.Count - 2

                '領域を１つ増やす
                ReDim Preserve YakuinRec(LastGyo)

                ' Columns are visited in their collection order, but GetColNum resolves the cell
                ' index from the column name, so the value is read by name and not by position.
                For fldNum = 0 To Me.dgvYakuNameIchiranData.Columns.Count - 1

                    i = GetColNum(Me.dgvYakuNameIchiranData.Columns(fldNum).Name, Me.dgvYakuNameIchiranData)

                    Select Case Me.dgvYakuNameIchiranData.Columns(fldNum).Name

                        Case Col_Print
                            ' The stored Print flag is 1 for a checked box and 2 otherwise, not
                            ' 0/1.
                            If CBool(Me.dgvYakuNameIchiranData(i, rCnt).Value) Then
                                YakuinRec(LastGyo).Print = 1
                            Else
                                YakuinRec(LastGyo).Print = 2
                            End If

                        Case Col_Name
                            YakuinRec(LastGyo).YakuRec.sName = Me.dgvYakuNameIchiranData(i, rCnt).Value

                        Case Col_Kana
                            YakuinRec(LastGyo).YakuRec.sFurigana = Me.dgvYakuNameIchiranData(i, rCnt).Value

                        Case Col_Seibetu
                            ' Only 1 and 2 are kept as genders. Any other value becomes 0.
                            If CInt(Me.dgvYakuNameIchiranData(i, rCnt).Value) = 1 Then
                                YakuinRec(LastGyo).Gender = 1
                            ElseIf CInt(Me.dgvYakuNameIchiranData(i, rCnt).Value) = 2 Then
                                YakuinRec(LastGyo).Gender = 2
                            Else
                                YakuinRec(LastGyo).Gender = 0
                            End If

                        Case Col_BirthDay
                            ' An invalid or empty birthday is stored as Nothing, which the
                            ' sub-table writer then turns into DBNull.
                            If IsDate2(Me.dgvYakuNameIchiranData(i, rCnt).Value) = True Then
                                YakuinRec(LastGyo).YakuRec.dBirthday = CDate2(Me.dgvYakuNameIchiranData(i, rCnt).Value)
                            Else
                                YakuinRec(LastGyo).YakuRec.dBirthday = Nothing
                            End If

                        Case Col_Yakusyoku
                            YakuinRec(LastGyo).YakuRec.sPost = Me.dgvYakuNameIchiranData(i, rCnt).Value

                        Case Col_Address
                            YakuinRec(LastGyo).YakuRec.sAddress = Me.dgvYakuNameIchiranData(i, rCnt).Value

                        Case Col_Honseki
                            YakuinRec(LastGyo).Honseki = Me.dgvYakuNameIchiranData(i, rCnt).Value

                        Case Col_ZipCode
                            YakuinRec(LastGyo).ZipCode = Me.dgvYakuNameIchiranData(i, rCnt).Value

                    End Select
                Next

                LastGyo = LastGyo + 1            '行数追加

            Next

            Return True

        Catch ex As Exception
            ' Any conversion error, for example CInt on a non-numeric gender cell, ends the copy
            ' and returns False. YakuinRec then holds only the rows copied so far.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the grid copy and both table writes succeed.
    ''' </summary>
    Private Function SaveData() As Boolean

        ' Assigning the function name sets the default result. The later checks can only change it
        ' to False.
        SaveData = True

        '間借りバージョン サブルーチン作成用
        If SaveYakuNameIchiranData() = False Then
            MessageBox.Show("役員情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' The header and sub writes each run in their own transaction and both are attempted. A
        ' failed header write does not stop the sub write, and it does not roll back a finished
        ' one.
        If SaveYakuNameIchiranDataMain() = False Then
            MessageBox.Show("提出先情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveYakuNameIchiranDataSub() = False Then
            MessageBox.Show("役員情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData = True Then
            ' The edit flag is cleared and the registration flag saved only after a fully
            ' successful save, so a partial failure leaves the form marked as edited.
            bEdit = False

            '手動保存
            SaveRegFlag()

        End If

    End Function

    Private Sub btnInputShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click
        ' Passes the customer, this form's name and the prefecture code to the shared applicant
        ' input routine.
        Call InputShinseishaData(CustID, Me.Name, PrefCode)
    End Sub

    '-------------------------------------------------------------------------------
    '　説明：取り込めるレコードのデータの読み込み
    '  
    '  【メモ】 
    '-------------------------------------------------------------------------------
    Private Sub LoadShokuinRecData()

        Dim i As Integer
        Dim LastGyou As Integer
        Dim sName As String
        Dim sFurigana As String
        Dim tmpDate As Date
        Dim flg As Boolean

        Try

            LastGyou = 0
            ReDim ShokuLoadRec(0)

            For i = 0 To ShokuinRec.Length - 1

                flg = False

                ' An entry qualifies if category 2 or 12 is marked "○", or category 8 is marked
                ' when PrefCode is not 22. With PrefCode 22, category 8 alone does not qualify an
                ' entry.
                If ( _
                        ShokuinRec(i).Bunrui(2) = "○" Or _
                        ShokuinRec(i).Bunrui(12) = "○" _
                    ) Or _
                    ( _
                        PrefCode <> 22 AndAlso _
                        ShokuinRec(i).Bunrui(8) = "○" _
                    ) Then
                    flg = True
                End If

                If flg = True Then
                    ' At least one of the two name parts must be non-blank, so entries with no
                    ' name are skipped.
                    If Len(Trim(ShokuinRec(i).Namae(0))) > 0 OrElse Len(Trim(ShokuinRec(i).Namae(1))) > 0 Then

                        '省略した役員は表示しない
                        If ShokuinRec(i).Bunrui(9) <> "○" AndAlso Len(ShokuinRec(i).Bunrui(10)) <= 0 Then

                            sName = Trim(ShokuinRec(i).Namae(0)) & "　" & Trim(ShokuinRec(i).Namae(1))
                            sName = Trim(sName)
                            sFurigana = Trim(ShokuinRec(i).Namae(2)) & " " & Trim(ShokuinRec(i).Namae(3))
                            sFurigana = Trim(sFurigana)

                            If Len(ShokuinRec(i).Born) > 0 AndAlso IsDate2(ShokuinRec(i).Born) = True Then
                                tmpDate = CDate2(ShokuinRec(i).Born)
                            Else
                                tmpDate = Nothing
                            End If

                            ' The array grows one element per accepted entry. Since it starts with
                            ' one element, the first accepted entry fills index 0.
                            ReDim Preserve ShokuLoadRec(LastGyou)

                            'ShokuLoadRec()にデータを追加
                            ShokuLoadRec(LastGyou).Print = 1
                            ShokuLoadRec(LastGyou).YakuRec.sName = sName
                            ShokuLoadRec(LastGyou).YakuRec.sFurigana = sFurigana
                            ShokuLoadRec(LastGyou).YakuRec.dBirthday = tmpDate
                            ShokuLoadRec(LastGyou).YakuRec.sAddress = Trim(ShokuinRec(i).Jusyo)
                            ShokuLoadRec(LastGyou).YakuRec.sPost = Trim(ShokuinRec(i).Yakusyoku)
                            ' Gender is written only for "男" (1) or "女" (2). Any other text leaves
                            ' the field as it was.
                            If ShokuinRec(i).Seibetu = "男" Then
                                ShokuLoadRec(LastGyou).Gender = 1
                            ElseIf ShokuinRec(i).Seibetu = "女" Then
                                ShokuLoadRec(LastGyou).Gender = 2
                            End If
                            ' The zip code comes from the first Other slot and is normalised by
                            ' StrConvZipCode. Honseki is not filled from the roster.
                            ShokuLoadRec(LastGyou).ZipCode = StrConvZipCode(ShokuinRec(i).Other(0))
                            LastGyou = LastGyou + 1            '行数追加
                        End If
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' bEdit is set after YakuinSansyo returns, including the cases where it imported nothing or
    ''' ended early.
    ''' </summary>
    Private Sub btnYakuinSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYakuinSansyo.Click
        Try
            If MessageBox.Show("職員名簿に登録されている役員の参照を行います。", "役員参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                Call YakuinSansyo()    '引き継ぎ
                bEdit = True
            End If

        Catch ex As Exception

        End Try


    End Sub

    '-------------------------------------------------------------------------------
    '　説明：役員の参照
    '  
    '  【メモ】 なるべく流用する
    '-------------------------------------------------------------------------------
    Private Sub YakuinSansyo()

        Dim addCnt As Integer
        Dim i As Integer
        Dim w As Integer
        Dim lp As Integer
        Dim p As Integer
        Dim newData As YAKUIN_REC

        Try

            newData = Nothing

            '保存
            If SaveYakuNameIchiranData() = False Then
                MessageBox.Show("役員の参照を行えませんでした。　", "役員参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Call LoadShokuinRecData()

            '取り込めるレコードが無ければ終った方が良い
            If ShokuLoadRec.Length > 1 Or Len(ShokuLoadRec(0).YakuRec.sName) > 0 Then
                ' A single element with no name means the grid was empty, so appending starts at
                ' index 0 and one row is expected.
                If YakuinRec.Length = 1 And Len(YakuinRec(0).YakuRec.sName) <= 0 Then
                    addCnt = 0
                    p = 1
                Else
                    '追加開始行
                    addCnt = GetLastInputRow() + 1
                    'データが抜けている行は一旦すべて削除して捜すことにしたので
                    'レコード数の変更も考慮すること
                    p = YakuinRec.Length
                End If

                For w = 0 To ShokuLoadRec.Length - 1

                    If CheckRecDataExist(ShokuLoadRec(w)) = True Then
                        i = -1
                        '同一行があるか捜しておく
                        For lp = 0 To YakuinRec.Length - 1

                            ' A match needs both the same name and the same birthday, so two
                            ' officers with the same name but different birthdays stay separate.
                            If ShokuLoadRec(w).YakuRec.sName = YakuinRec(lp).YakuRec.sName And _
                                    ShokuLoadRec(w).YakuRec.dBirthday = YakuinRec(lp).YakuRec.dBirthday Then
                                i = lp
                                Exit For
                            End If
                        Next

                        '同一行が無ければ、追加処理
                        If i = -1 Then
                            ' A new element is created at addCnt and addCnt advances, so later
                            ' unmatched entries follow each other.
                            ReDim Preserve YakuinRec(addCnt)
                            i = addCnt
                            addCnt = addCnt + 1
                        End If

                        With ShokuLoadRec(w)
                            YakuinRec(i).Print = .Print
                            YakuinRec(i).YakuRec.sName = .YakuRec.sName
                            YakuinRec(i).YakuRec.sFurigana = .YakuRec.sFurigana
                            YakuinRec(i).Gender = .Gender
                            YakuinRec(i).YakuRec.dBirthday = .YakuRec.dBirthday
                            YakuinRec(i).YakuRec.sPost = .YakuRec.sPost
                            YakuinRec(i).YakuRec.sAddress = .YakuRec.sAddress
                            ' The zip code is replaced only when the roster provides one. Honseki
                            ' is not touched, so values typed into the grid survive the merge.
                            If Len(.ZipCode) > 0 Then YakuinRec(i).ZipCode = .ZipCode
                        End With

                    End If

                Next

                '足りない行が存在すれば追加する（行削除で空にした行）
                '有効な行数 = p
                '行数 = addCnt
                If p > addCnt Then
                    ' If the earlier row count p is higher than the rows now used, blank
                    ' YAKUIN_REC elements are added. For example, with p=5 and addCnt=3 the loop
                    ' runs for w=4 only.
                    For w = addCnt + 1 To p - 1
                        ReDim Preserve YakuinRec(w)
                        YakuinRec(w) = newData
                    Next
                End If

                ' The grid is redrawn from YakuinRec only when there was something to import.
                ShowYakuNameIchiranData()

            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
