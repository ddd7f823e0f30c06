' Moves the main office record and the list of sub-office records for this form between the form
' and the tKAN_KAKUNINSOFU_MAIN and tKAN_KAKUNINSOFU_SUB tables. Every load and save function
' follows the same sequence. It sets gstrDataPath, takes the lock through LockPrefCustomMDB with a
' retry loop the user controls, opens the connection with OpenDBPrefCustom, and selects rows with
' MakeWHERESection(DataFileIDStr). It closes the connection once opened and releases the lock on
' every exit. Loads fill ShuEigyoshoRec, two check boxes and lstJuEigyosho, and saves read back
' from those same places, so a save writes whatever state a load or an edit has left. SaveData
' first gathers the record being edited, then runs both saves and reports each failure on its own.
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
Imports cymefen.mdlGengou
Imports cymefen.mdlInputDate
Imports cymefen.mdlUtility

Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

    ' 主たる営業所データをデータベースから読み込み、コントロールにロードする
    Private Function LoadShuEigyoshoData() As Boolean
        ' Returns True when the lock, connection and query all succeed, even if no matching row
        ' exists; in that case ShuEigyoshoRec and the two check boxes keep whatever values they
        ' held before the call. Returns False on cancel, open failure, a UseID other than 1 or 2,
        ' or any exception, which is caught here and not rethrown.
        Dim rsSubmit As ADODB.Recordset
        Dim lngRtn As Long
        Dim result As DialogResult
        Dim statement As String

        ' エラー処理開始
        Try
            ' ----------------------------------
            ' (基本処理)
            ' ----------------------------------
            Cursor.Current = Cursors.WaitCursor

            ' LoadData 中 mdlDBMain内のCloseDatabasePrefCustom での誤動作を防止するため、代入を行う
            gstrDataPath = DataFolderPath
            ' 使用者情報テーブルのロック
            lngRtn = LockPrefCustomMDB()
            ' ロックされていない場合（FALSEの場合）
            If lngRtn <= 0 Then
                ' ロックに失敗している旨のメッセージを表示し、再試行をユーザーに選択させる
                Do
                    ' The loop ends only when LockPrefCustomMDB returns a positive value or the
                    ' user presses anything but OK; there is no retry limit, so the dialog keeps
                    ' returning until the lock is obtained or the user cancels.
                    result = MessageBox.Show("主たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ読込",
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' キャンセルの場合 itemfile のロックを開放し、終了
                    If result <> DialogResult.OK Then
                        ' The connection has not been opened on this path, so only the lock
                        ' release and cursor reset are done before returning False.
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        LoadShuEigyoshoData = False
                        Exit Function
                    End If
                    ' OKの場合 itemfile ファイルに対し、ロックが解除されるまで繰り返し試行する
                    lngRtn = LockPrefCustomMDB()
                Loop Until lngRtn > 0
            End If

            ' itemfile レコードセットオブジェクト生成 
            If OpenDBPrefCustom() = False Then
                ' OpenDBPrefCustom failed, so there is no connection to close; only the lock taken
                ' above is released before returning False.
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadShuEigyoshoData = False
                Exit Function
            End If

            rsSubmit = New ADODB.Recordset

            ' DataFileIDの設定
            Dim dDataFileID As Double
            dDataFileID = GetDataFileID()

            ' ----------------------------------
            ' (レコードの読込)
            ' ----------------------------------
            ' itemfile ファイルより対象レコードを検索する
            ' (レジストリによる識別子の選択)
            If UseID = 1 OrElse
                UseID = 2 Then

                ' UseID 1 and 2 build the same query: the row is picked by
                ' MakeWHERESection(DataFileIDStr), and rows marked disabled = 1 are excluded. Any
                ' other UseID makes the load fail after closing the connection and releasing the
                ' lock.
                statement = "SELECT * FROM tKAN_KAKUNINSOFU_MAIN" &
                            MakeWHERESection(DataFileIDStr) &
                            " AND disabled = 0"

            Else
                ' 使用する識別子の異常
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadShuEigyoshoData = False
                Exit Function

            End If
            ' 確認の送付用データ 検索実行
            rsSubmit.Open(statement, CNPrefCustom, adOpenDynamic, adLockReadOnly)

            ' レコードが存在している場合（BOF,EOFがFalse）
            ' （複数存在する場合は先頭のレコード）
            If rsSubmit.BOF = False And rsSubmit.EOF = False Then

                rsSubmit.MoveFirst()

                ' 送付日
                If IsDBNull(rsSubmit.Fields(tFld_SubmitDate).Value) = False _
                            AndAlso IsDate2(rsSubmit.Fields(tFld_SubmitDate).Value) Then
                    ' A null or non-date submit date becomes #12:00:00 AM#, the value that
                    ' SaveShuEigyoshoData turns back into DBNull, so an empty date survives a
                    ' load-then-save round trip as null.
                    ShuEigyoshoRec.dSubmitDate =
                        CDate2(rsSubmit.Fields(tFld_SubmitDate).Value)
                Else
                    ShuEigyoshoRec.dSubmitDate = #12:00:00 AM#
                End If

                '1- 確認の送付
                ' 担当者の市町村コード
                ShuEigyoshoRec.sMinCode = rsSubmit.Fields(tFld_MinCode).Value
                ' 支払方法のチェック
                If IsDBNull(rsSubmit.Fields(tFld_PmtCheck0).Value) = False Then
                    ' Only the string "1" maps to 1; any other non-null value, such as "0" or "2",
                    ' maps to 0, and a null leaves iPmtCheck0 at its previous value.
                    If CStr(rsSubmit.Fields(tFld_PmtCheck0).Value) = "1" Then
                        ShuEigyoshoRec.iPmtCheck0 = 1
                    Else
                        ShuEigyoshoRec.iPmtCheck0 = 0
                    End If
                End If
                If IsDBNull(rsSubmit.Fields(tFld_PmtCheck1).Value) = False Then
                    ' Same rule as the first payment flag: "1" gives 1, any other non-null value
                    ' gives 0, and null leaves the field untouched.
                    If CStr(rsSubmit.Fields(tFld_PmtCheck1).Value) = "1" Then
                        ShuEigyoshoRec.iPmtCheck1 = 1
                    Else
                        ShuEigyoshoRec.iPmtCheck1 = 0
                    End If
                End If
                ' 支払通知書番号（和暦 元号）
                ShuEigyoshoRec.sPmtYear = LoadData(rsSubmit, tFld_PmtYear)
                ' 支払通知書番号（上四桁）
                ShuEigyoshoRec.sPmtNo = LoadData(rsSubmit, tFld_PmtNo)
                ' 都道府県名
                ShuEigyoshoRec.sPrefName = LoadData(rsSubmit, tFld_PrefName)
                ' 事業者（有）
                ' 申請日
                If IsDBNull(rsSubmit.Fields(tFld_AcceptDate).Value) = False _
                            AndAlso IsDate2(rsSubmit.Fields(tFld_AcceptDate).Value) Then
                    ' Same rule as the submit date: an unusable accept date is held as #12:00:00
                    ' AM# and saved back as null.
                    ShuEigyoshoRec.dAcceptDate =
                        CDate2(rsSubmit.Fields(tFld_AcceptDate).Value)
                Else
                    ShuEigyoshoRec.dAcceptDate = #12:00:00 AM#
                End If
                ' 許可区分
                ShuEigyoshoRec.sKyokaKubun = LoadData(rsSubmit, tFld_KyokaKubun)
                ' 営業所名称
                ShuEigyoshoRec.sOfficeName = LoadData(rsSubmit, tFld_OfficeName)
                ' 営業所所在地
                ShuEigyoshoRec.sOfficeAddress = LoadData(rsSubmit, tFld_OfficeAddress)
                ' 営業所電話番号
                ShuEigyoshoRec.sOfficeTel = LoadData(rsSubmit, tFld_OfficeTel)
                ' 特定建設業
                ShuEigyoshoRec.sTokuGyoshu = LoadData(rsSubmit, tFld_TokuGyoshu)
                ' 一般建設業
                ShuEigyoshoRec.sHanGyoshu = LoadData(rsSubmit, tFld_HanGyoshu)
                ' 住所を和暦及び略語で印字
                If IsDBNull(rsSubmit.Fields(tFld_PrintRyakugo).Value) = False _
                            AndAlso IsNumeric(rsSubmit.Fields(tFld_PrintRyakugo).Value) _
                            AndAlso CInt(rsSubmit.Fields(tFld_PrintRyakugo).Value) = 1 Then
                    ' The box is ticked only for a numeric value equal to 1; null, non-numeric
                    ' text and any other number, including the 2 that the save writes for an
                    ' unticked box, leave it cleared.
                    chkPrintRyakugo.Checked = True
                Else
                    chkPrintRyakugo.Checked = False
                End If
                ' 事業者（有）の前に○を印字する
                If IsDBNull(rsSubmit.Fields(tFld_WithRound).Value) = False _
                            AndAlso IsNumeric(rsSubmit.Fields(tFld_WithRound).Value) _
                            AndAlso CInt(rsSubmit.Fields(tFld_WithRound).Value) = 1 Then
                    ' Same mapping as the print option above: only a numeric 1 ticks the box, and
                    ' the save writes 1 or 2 back.
                    chkWithRound.Checked = True
                Else
                    chkWithRound.Checked = False
                End If

                '5- 有資格者欄（申請者が建設業に関し経営業務管理責任者として行政庁に届け出ている者）
                ' 経営業務の管理責任者
                ShuEigyoshoRec.sKeikanShiyoninName = LoadData(rsSubmit, tFld_SekininshaName)
                '6- 専任技術者欄（申請者が建設業に関し専任技術者として行政庁に届け出ている者）
                ' ちょうど３人。
                ' 専任技術者
                ShuEigyoshoRec.sSenninName0 = LoadData(rsSubmit, tFld_SenninName0)
                ShuEigyoshoRec.sSenninGyoshu0 = LoadData(rsSubmit, tFld_SenninGyoshu0)
                ShuEigyoshoRec.sSenninName1 = LoadData(rsSubmit, tFld_SenninName1)
                ShuEigyoshoRec.sSenninGyoshu1 = LoadData(rsSubmit, tFld_SenninGyoshu1)
                ShuEigyoshoRec.sSenninName2 = LoadData(rsSubmit, tFld_SenninName2)
                ShuEigyoshoRec.sSenninGyoshu2 = LoadData(rsSubmit, tFld_SenninGyoshu2)
            End If

            ' Reached whether or not a row was found; the recordset is closed before the
            ' connection, and the connection before the lock, reversing the order in which they
            ' were acquired.
            rsSubmit.Close()
            ' itemfileオブジェクトの格納を解除する       
            CloseDBPrefCustom()

            ' itemfile ファイルに対し、アクセスロックを解放する
            UnLockPrefCustomMDB()
            ' デフォルトに戻す
            Cursor.Current = Cursors.Default
            LoadShuEigyoshoData = True

        Catch ex As Exception
            ' エラー処理 out
            CloseDBPrefCustom()
            ' Any exception, whether from the query or from a field conversion above, is swallowed
            ' and reported only through the False return value.
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            LoadShuEigyoshoData = False
        End Try
    End Function

    ' 主たる営業所データを使用テーブルに保存する
    Private Function SaveShuEigyoshoData() As Boolean
        ' Writes the main office data to the first active matching row, or to a new row when none
        ' exists. Most values come from ShuEigyoshoRec, but the municipality code comes from
        ' cboMinCode.Text and the two print flags from the check boxes, so those controls must
        ' hold current values. Returns False on cancel, open failure, an unsupported UseID or any
        ' exception.
        Dim rsSubmit As ADODB.Recordset
        Dim lngRtn As Long
        Dim Result As DialogResult
        Dim statement As String
        Dim NewRecord As Boolean

        ' エラー処理開始
        Try
            ' ----------------------------------
            ' (基本処理)
            ' ----------------------------------
            ' マウスカーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            ' LoadData 中 mdlDBMain内のCloseDatabasePrefCustom での誤動作を防止するため、代入を行う
            gstrDataPath = DataFolderPath
            ' itemファイルのロック
            lngRtn = LockPrefCustomMDB()
            ' ロックされていない場合（FALSEの場合）
            If lngRtn <= 0 Then
                ' ロックに失敗している旨のメッセージを表示し、再試行をユーザーに選択させる
                Do
                    ' Same retry loop as in the load functions; only the dialog caption differs.
                    Result = MessageBox.Show("主たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ保存",
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' キャンセルの場合 itemfile のロックを開放し、終了
                    If Result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveShuEigyoshoData = False
                        Exit Function
                    End If
                    ' OKの場合 itemfile ファイルに対し、ロックが解除されるまで繰り返し試行する
                    lngRtn = LockPrefCustomMDB()
                Loop Until lngRtn > 0
            End If

            ' itemfile レコードセットオブジェクト生成 
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveShuEigyoshoData = False
                Exit Function
            End If

            rsSubmit = New ADODB.Recordset

            ' DataFileIDの設定
            Dim dDataFileID As Double
            dDataFileID = GetDataFileID()

            ' ----------------------------------
            ' (レコードの読込)
            ' ----------------------------------
            ' itemfile ファイルより対象レコードを検索する
            ' (レジストリによる識別子の選択)
            If UseID = 1 OrElse
                UseID = 2 Then

                ' The query matches the one in LoadShuEigyoshoData, so the save edits the same row
                ' that the load displayed; the recordset is opened with optimistic locking so its
                ' fields can be written.
                statement = "SELECT * FROM tKAN_KAKUNINSOFU_MAIN" &
                            MakeWHERESection(DataFileIDStr) &
                            " AND disabled = 0"

            Else
                ' 使用する識別子の異常
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveShuEigyoshoData = False
                Exit Function
            End If

            ' 確認の送付用データ 検索実行
            rsSubmit.Open(statement, CNPrefCustom, adOpenDynamic, adLockOptimistic)

            ' レコードが存在している場合（BOF,EOFがFalse）
            ' （複数存在する場合は先頭のレコード）
            If rsSubmit.BOF = False And rsSubmit.EOF = False Then
                ' NewRecord records whether AddNew was used, so InetCheckDate is cleared only for
                ' a row created by this call and an existing row keeps its value.
                NewRecord = False
                rsSubmit.MoveFirst()
            Else
                ' レコードが存在していない場合（BOF,EOFがTrue）
                NewRecord = True
                ' 新規レコード
                rsSubmit.AddNew()
            End If
            ' In ADO, Recordset.Update(field, value) assigns the field and saves the current row
            ' at once, so each call below is a separate write. Setting disabled to 0 keeps the row
            ' visible to the disabled = 0 query used by the load.
            rsSubmit.Update("disabled", 0)

            rsSubmit.Update("CustomerID", CustID)

            ' DataFileID または DataFileIDStr の設定
            If UseID = 1 Then
                ' UseID 1 writes the identifier pair to DataFileID and DataFileIDStr, and UseID 2
                ' writes it to the _KY columns; both use the same dDataFileID from GetDataFileID
                ' and the same DataFileIDStr.
                rsSubmit.Update("DataFileID", dDataFileID)
                rsSubmit.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rsSubmit.Update("DataFileID_KY", dDataFileID)
                rsSubmit.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                ' デフォルトに戻す
                Cursor.Current = Cursors.Default
                SaveShuEigyoshoData = False
                Exit Function
            End If

            ' 送付日
            If ShuEigyoshoRec.dSubmitDate <> #12:00:00 AM# Then
                ' The #12:00:00 AM# value set by the load for a missing date is written back as
                ' DBNull, so the column stays null instead of receiving that placeholder date.
                rsSubmit.Update(tFld_SubmitDate, ShuEigyoshoRec.dSubmitDate)
            Else
                rsSubmit.Update(tFld_SubmitDate, DBNull.Value)
            End If

            ' 担当者の市町村コード
            ' 1- 確認の送付 
            rsSubmit.Update(tFld_MinCode, cboMinCode.Text)
            ' 支払方法のチェック
            rsSubmit.Update(tFld_PmtCheck0, ShuEigyoshoRec.iPmtCheck0)
            ' The payment flags are written as held in ShuEigyoshoRec; the load only ever assigns
            ' them 0 or 1.
            rsSubmit.Update(tFld_PmtCheck1, ShuEigyoshoRec.iPmtCheck1)
            ' 支払通知書番号（和暦 元号）
            UpdateData(rsSubmit, tFld_PmtYear, ShuEigyoshoRec.sPmtYear)
            ' 支払通知書番号（上四桁）
            UpdateData(rsSubmit, tFld_PmtNo, ShuEigyoshoRec.sPmtNo)
            ' 都道府県名
            UpdateData(rsSubmit, tFld_PrefName, ShuEigyoshoRec.sPrefName)
            ' 事業者（有）
            ' 申請日
            If ShuEigyoshoRec.dAcceptDate <> #12:00:00 AM# Then
                rsSubmit.Update(tFld_AcceptDate, ShuEigyoshoRec.dAcceptDate)
            Else
                rsSubmit.Update(tFld_AcceptDate, DBNull.Value)
            End If
            ' 許可区分
            UpdateData(rsSubmit, tFld_KyokaKubun, ShuEigyoshoRec.sKyokaKubun)
            ' 営業所名称
            UpdateData(rsSubmit, tFld_OfficeName, ShuEigyoshoRec.sOfficeName)
            ' 営業所所在地
            UpdateData(rsSubmit, tFld_OfficeAddress, ShuEigyoshoRec.sOfficeAddress)
            ' 営業所電話番号
            UpdateData(rsSubmit, tFld_OfficeTel, ShuEigyoshoRec.sOfficeTel)
            ' 特定建設業
            UpdateData(rsSubmit, tFld_TokuGyoshu, ShuEigyoshoRec.sTokuGyoshu)
            ' 一般建設業
            UpdateData(rsSubmit, tFld_HanGyoshu, ShuEigyoshoRec.sHanGyoshu)
            ' 住所を和暦及び略語で印字
            If chkPrintRyakugo.Checked Then
                ' A ticked box is stored as 1 and an unticked box as 2, never 0; the load treats
                ' everything other than 1 as unticked.
                rsSubmit.Update(tFld_PrintRyakugo, 1)
            Else
                rsSubmit.Update(tFld_PrintRyakugo, 2)
            End If
            ' 事業者（有）の前に○を印字する
            If chkWithRound.Checked Then
                rsSubmit.Update(tFld_WithRound, 1)
            Else
                rsSubmit.Update(tFld_WithRound, 2)
            End If

            '5- 有資格者欄（申請者が建設業に関し経営業務管理責任者として行政庁に届け出ている者）
            ' 経営業務の管理責任者
            UpdateData(rsSubmit, tFld_SekininshaName, ShuEigyoshoRec.sKeikanShiyoninName)
            '6- 専任技術者欄（申請者が建設業に関し専任技術者として行政庁に届け出ている者）
            ' ちょうど３人。
            ' 専任技術者
            UpdateData(rsSubmit, tFld_SenninName0, ShuEigyoshoRec.sSenninName0)
            UpdateData(rsSubmit, tFld_SenninGyoshu0, ShuEigyoshoRec.sSenninGyoshu0)
            UpdateData(rsSubmit, tFld_SenninName1, ShuEigyoshoRec.sSenninName1)
            UpdateData(rsSubmit, tFld_SenninGyoshu1, ShuEigyoshoRec.sSenninGyoshu1)
            UpdateData(rsSubmit, tFld_SenninName2, ShuEigyoshoRec.sSenninName2)
            UpdateData(rsSubmit, tFld_SenninGyoshu2, ShuEigyoshoRec.sSenninGyoshu2)

            ' レコード更新日
            rsSubmit.Update("RecordUpdate", Microsoft.VisualBasic.Now)

            ' RecordUpdate above is refreshed on every save, while InetCheckDate is cleared only
            ' on a row that AddNew created in this call.
            If NewRecord = True Then
                rsSubmit.Update("InetCheckDate", DBNull.Value)
            End If

            rsSubmit.Close()
            ' itemfileオブジェクトの格納を解除する       
            CloseDBPrefCustom()
            ' itemfile ファイルに対し、アクセスロックを解放する
            UnLockPrefCustomMDB()
            ' デフォルトに戻す
            Cursor.Current = Cursors.Default
            SaveShuEigyoshoData = True

        Catch ex As Exception
            ' エラー処理 out
            CloseDBPrefCustom()
            ' On any failure the connection and lock are released and False is returned. Writes
            ' already made through Update are not undone here, because this save runs without a
            ' transaction, unlike SaveJuEigyoshoData.
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            SaveShuEigyoshoData = False
        End Try
    End Function

    ' 従たる営業所データをデータベースから読み込みリストにセットする
    Private Function LoadJuEigyoshoData() As Boolean
        ' Rebuilds lstJuEigyosho from every active sub-office row in page order and sets
        ' iEditingIndex. The list is cleared before the lock is attempted, so a cancelled or
        ' failed load leaves it empty or partly filled.
        Dim rsSubmit As ADODB.Recordset
        Dim lngRtn As Long
        Dim Result As DialogResult
        Dim statement As String
        Dim NewRec As EigyoshoDataRec

        ' エラー処理開始
        Try
            ' ----------------------------------
            ' (基本処理)
            ' ----------------------------------
            ' コレクションリストを初期化する
            With lstJuEigyosho
                ' Items are owner-drawn at a fixed height of 24. Each item is a DictionaryEntry
                ' whose Key, the office name, is the display text and whose Value is the full
                ' EigyoshoDataRec; SaveJuEigyoshoData reads that Value back.
                .DrawMode = DrawMode.OwnerDrawFixed
                .ItemHeight = 24
                .DisplayMember = "Key"
                .Items.Clear()
            End With

            ' マウスカーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            ' LoadData 中 mdlDBMain内のCloseDatabasePrefCustom での誤動作を防止するため、代入を行う
            gstrDataPath = DataFolderPath
            ' itemファイルのロック
            lngRtn = LockPrefCustomMDB()
            ' ロックされていない場合（FALSEの場合）
            If lngRtn <= 0 Then
                ' ロックに失敗している旨のメッセージを表示し、再試行をユーザーに選択させる
                Do
                    Result = MessageBox.Show("従たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ読込",
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' キャンセルの場合 itemfile のロックを開放し、終了
                    If Result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        LoadJuEigyoshoData = False
                        Exit Function
                    End If
                    ' OKの場合 itemfile ファイルに対し、ロックが解除されるまで繰り返し試行する
                    lngRtn = LockPrefCustomMDB()
                Loop Until lngRtn > 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadJuEigyoshoData = False
                Exit Function
            End If

            rsSubmit = New ADODB.Recordset

            ' DataFileIDの設定
            Dim dDataFileID As Double
            dDataFileID = GetDataFileID()

            ' ----------------------------------
            ' (レコードの読込)
            ' ----------------------------------
            ' itemfile ファイルより対象レコードを検索する
            ' (レジストリによる識別子の選択)
            If UseID = 1 OrElse
                UseID = 2 Then

                ' ORDER BY page makes the list order follow the page numbers written by
                ' SaveJuEigyoshoData, where list item i is saved as page i + 1. Rows left disabled
                ' by a save are skipped.
                statement = "SELECT * FROM tKAN_KAKUNINSOFU_SUB" &
                            MakeWHERESection(DataFileIDStr) &
                            " AND disabled = 0 ORDER BY page"

            Else
                ' 使用する識別子の異常
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                LoadJuEigyoshoData = False
                Exit Function
            End If

            ' 従たる営業所用データ 検索実行
            rsSubmit.Open(statement, CNPrefCustom, adOpenDynamic, adLockReadOnly)

            ' レコードが存在している場合（BOF,EOFがFalse）
            If rsSubmit.BOF = False And rsSubmit.EOF = False Then
                ' Walks every row from the first. Each pass resets NewRec from DefaultNewRec,
                ' fills it, appends it to the list and advances, so list position equals query
                ' order.
                rsSubmit.MoveFirst()
                ' レコード終了まで繰り返し
                While Not rsSubmit.EOF

                    ' NewRec 初期化
                    NewRec = DefaultNewRec

                    ' 営業所名称
                    NewRec.sOfficeName = LoadData(rsSubmit, tFld_OfficeName)
                    ' 営業所所在地
                    NewRec.sOfficeAddress = LoadData(rsSubmit, tFld_OfficeAddress)
                    ' 営業所電話番号
                    NewRec.sOfficeTel = LoadData(rsSubmit, tFld_OfficeTel)
                    ' 特定建設業
                    NewRec.sTokuGyoshu = LoadData(rsSubmit, tFld_TokuGyoshu)
                    ' 一般建設業
                    NewRec.sHanGyoshu = LoadData(rsSubmit, tFld_HanGyoshu)

                    '5- 有資格者欄（申請者が建設業に関し経営業務管理責任者として行政庁に届け出ている者）
                    ' 経営業務の管理責任者
                    NewRec.sKeikanShiyoninName = LoadData(rsSubmit, tFld_ShiyoninName)

                    '6- 専任技術者欄（申請者が建設業に関し専任技術者として行政庁に届け出ている者）
                    ' ちょうど３人。
                    ' 専任技術者
                    NewRec.sSenninName0 = LoadData(rsSubmit, tFld_SenninName0)
                    NewRec.sSenninGyoshu0 = LoadData(rsSubmit, tFld_SenninGyoshu0)
                    NewRec.sSenninName1 = LoadData(rsSubmit, tFld_SenninName1)
                    NewRec.sSenninGyoshu1 = LoadData(rsSubmit, tFld_SenninGyoshu1)
                    NewRec.sSenninName2 = LoadData(rsSubmit, tFld_SenninName2)
                    NewRec.sSenninGyoshu2 = LoadData(rsSubmit, tFld_SenninGyoshu2)

                    ' 営業所リストにレコードを追加する
                    lstJuEigyosho.Items.Add(New DictionaryEntry(NewRec.sOfficeName, NewRec))

                    ' MoveNext must stay at the end of the loop body; without it EOF never becomes
                    ' True and the While loop does not end.
                    rsSubmit.MoveNext()
                End While

            End If
            rsSubmit.Close()
            ' リストが空の場合
            If lstJuEigyosho.Items.Count <= 0 Then
                ' With no sub-offices the information label is shown and iEditingIndex is -1;
                ' otherwise editing starts at the first list item, index 0. The label is only made
                ' visible in this function, never hidden.
                lblInfo.Visible = True
                ' iEditingIndexはEditingEigyoshoRecの新規レコードを示す-1に設定
                iEditingIndex = -1
            Else
                iEditingIndex = 0
            End If
            ' itemfileオブジェクトの格納を解除する
            CloseDBPrefCustom()

            ' itemfile ファイルに対し、アクセスロックを解放する
            UnLockPrefCustomMDB()
            ' デフォルトに戻す
            Cursor.Current = Cursors.Default
            LoadJuEigyoshoData = True

        Catch ex As Exception
            ' エラー処理 out
            CloseDBPrefCustom()
            ' An exception leaves in the list only the rows added before it was raised, and the
            ' function returns False.
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            LoadJuEigyoshoData = False
        End Try
    End Function

    ' 従たる営業所データを使用テーブルに保存する
    Private Function SaveJuEigyoshoData() As Boolean
        ' Mirrors lstJuEigyosho into tKAN_KAKUNINSOFU_SUB inside one transaction, reusing existing
        ' rows in page order instead of deleting them. All matching rows are first marked disabled
        ' = 1. List item i is then written to the i-th row with disabled = 0 and page = i + 1, and
        ' items beyond the existing row count are appended with AddNew. Example: 3 rows and 5
        ' items reuse the 3 rows as pages 1 to 3 and add pages 4 and 5; 3 rows and 2 items reuse
        ' two rows and leave the third disabled.
        Dim rsSubmit As ADODB.Recordset
        Dim lngRtn As Long
        Dim Result As DialogResult
        Dim statement As String
        '7- 営業所一覧
        Dim EigyoshoRec As EigyoshoDataRec
        Dim iEigCount As Integer
        Dim i As Integer
        Dim NewRecord As Boolean
        ' True only between BeginTrans and CommitTrans, so the Catch block rolls back only while a
        ' transaction is open.
        Dim bInTrans As Boolean

        ' エラー処理開始
        Try
            ' ----------------------------------
            ' (基本処理)
            ' ----------------------------------
            ' マウスカーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            ' LoadData 中 mdlDBMain内のCloseDatabasePrefCustom での誤動作を防止するため、代入を行う
            gstrDataPath = DataFolderPath
            ' itemファイルのロック
            lngRtn = LockPrefCustomMDB()
            ' ロックされていない場合（FALSEの場合）
            If lngRtn <= 0 Then
                ' ロックに失敗している旨のメッセージを表示し、再試行をユーザーに選択させる
                Do
                    Result = MessageBox.Show("従たる営業所のデータベースに接続できません。再接続を行いますか？　", "データ保存",
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    ' キャンセルの場合 itemfile のロックを開放し、終了
                    If Result <> DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        SaveJuEigyoshoData = False
                        Exit Function
                    End If
                    ' OKの場合 itemfile ファイルに対し、ロックが解除されるまで繰り返し試行する
                    lngRtn = LockPrefCustomMDB()
                Loop Until lngRtn > 0
            End If

            ' itemfile レコードセットオブジェクト生成 
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveJuEigyoshoData = False
                Exit Function
            End If

            rsSubmit = New ADODB.Recordset

            ' DataFileIDの設定
            Dim dDataFileID As Double
            dDataFileID = GetDataFileID()

            ' ----------------------------------
            ' (レコードの読込)
            ' ----------------------------------
            ' itemfile ファイルより対象レコードを検索する
            ' (レジストリによる識別子の選択)
            If UseID = 1 OrElse
                UseID = 2 Then

                ' Unlike the load query, this one has no disabled filter, so rows left disabled by
                ' earlier saves are reused before any new row is appended.
                statement = "SELECT * FROM tKAN_KAKUNINSOFU_SUB" &
                            MakeWHERESection(DataFileIDStr) &
                            " ORDER BY page"

            Else
                ' 使用する識別子の異常
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                SaveJuEigyoshoData = False
                Exit Function
            End If

            ' 従たる営業所用データ 検索実行
            CNPrefCustom.BeginTrans()
            ' Set right after BeginTrans, so an exception from Open or from any later write
            ' triggers RollbackTrans, and the disable pass below is undone along with the rest.
            bInTrans = True
            rsSubmit.Open(statement, CNPrefCustom, adOpenDynamic, adLockOptimistic)
            ' 既存レコード数の初期化
            iEigCount = 0
            ' 新規レコードフラグ
            NewRecord = False

            ' レコードが存在している場合（BOF,EOFがFalse）
            If rsSubmit.BOF = False And rsSubmit.EOF = False Then
                ' First pass: counts the existing rows into iEigCount and disables each one, so
                ' any row that the second pass does not overwrite stays hidden from the load
                ' query.
                rsSubmit.MoveFirst()
                ' レコード終了まで繰り返し
                While Not rsSubmit.EOF
                    ' レコード数カウント
                    iEigCount = iEigCount + 1
                    rsSubmit.Update("disabled", 1)
                    rsSubmit.MoveNext()
                End While

                ' Returns to the first row so the second pass overwrites rows starting from the
                ' lowest page.
                rsSubmit.MoveFirst()

            End If

            ' With no existing rows, every list item has to be appended, so AddNew is used from
            ' the first iteration.
            If iEigCount = 0 Then NewRecord = True

            ' 新規レコード または 既存レコードが存在する場合
            If NewRecord = True OrElse (rsSubmit.BOF = False And rsSubmit.EOF = False) Then

                ' 追加レコードがある場合の処理
                ' lstJuEigyosho件数だけ繰り返し
                If NewRecord = False Then
                    rsSubmit.MoveFirst()
                End If

                ' Each iteration writes one list item. An empty list writes nothing, so after the
                ' first pass every existing row stays disabled and the next load shows no
                ' sub-offices.
                For i = 0 To lstJuEigyosho.Items.Count - 1

                    If NewRecord = True Then
                        ' 新規レコードを作る
                        rsSubmit.AddNew()
                    End If

                    rsSubmit.Update("disabled", 0)

                    rsSubmit.Update("CustomerID", CustID)

                    ' DataFileID または DataFileIDStr の設定
                    If UseID = 1 Then
                        rsSubmit.Update("DataFileID", dDataFileID)
                        rsSubmit.Update("DataFileIDStr", DataFileIDStr)
                    ElseIf UseID = 2 Then
                        rsSubmit.Update("DataFileID_KY", dDataFileID)
                        rsSubmit.Update("DataFileIDStr_KY", DataFileIDStr)
                    Else
                        CloseDBPrefCustom()
                        UnLockPrefCustomMDB()
                        ' デフォルトに戻す
                        Cursor.Current = Cursors.Default
                        SaveJuEigyoshoData = False
                        Exit Function
                    End If

                    ' ページ数
                    rsSubmit.Update("page", i + 1)

                    ' 営業所リストから追加レコードを取得
                    EigyoshoRec = CType(CType(lstJuEigyosho.Items(i), DictionaryEntry).Value, EigyoshoDataRec)
                    ' 営業所名称
                    UpdateData(rsSubmit, tFld_OfficeName, EigyoshoRec.sOfficeName)
                    ' 営業所所在地
                    UpdateData(rsSubmit, tFld_OfficeAddress, EigyoshoRec.sOfficeAddress)
                    ' 営業所電話番号
                    UpdateData(rsSubmit, tFld_OfficeTel, EigyoshoRec.sOfficeTel)
                    ' 特定建設業
                    UpdateData(rsSubmit, tFld_TokuGyoshu, EigyoshoRec.sTokuGyoshu)
                    ' 一般建設業
                    UpdateData(rsSubmit, tFld_HanGyoshu, EigyoshoRec.sHanGyoshu)

                    '5- 有資格者欄（申請者が建設業に関し経営業務管理責任者として行政庁に届け出ている者）
                    ' 経営業務の管理責任者
                    UpdateData(rsSubmit, tFld_ShiyoninName, EigyoshoRec.sKeikanShiyoninName)
                    '6- 専任技術者欄（申請者が建設業に関し専任技術者として行政庁に届け出ている者）
                    ' ちょうど３名
                    ' 専任技術者
                    UpdateData(rsSubmit, tFld_SenninName0, EigyoshoRec.sSenninName0)
                    UpdateData(rsSubmit, tFld_SenninGyoshu0, EigyoshoRec.sSenninGyoshu0)
                    UpdateData(rsSubmit, tFld_SenninName1, EigyoshoRec.sSenninName1)
                    UpdateData(rsSubmit, tFld_SenninGyoshu1, EigyoshoRec.sSenninGyoshu1)
                    UpdateData(rsSubmit, tFld_SenninName2, EigyoshoRec.sSenninName2)
                    UpdateData(rsSubmit, tFld_SenninGyoshu2, EigyoshoRec.sSenninGyoshu2)

                    ' レコード更新日
                    rsSubmit.Update("RecordUpdate", Microsoft.VisualBasic.Now)
                    ' Only rows appended by AddNew get InetCheckDate cleared; reused rows keep
                    ' their existing value.
                    If NewRecord = True Then
                        rsSubmit.Update("InetCheckDate", DBNull.Value)
                    End If

                    ' Advances to the next existing row for the next item; once the existing rows
                    ' are used up, NewRecord is already True and the next iteration calls AddNew
                    ' before writing.
                    rsSubmit.MoveNext()

                    ' Items after the one that used the last existing row (index iEigCount - 1)
                    ' are appended. With iEigCount = 3 the switch happens at i = 2, so i = 3 and i
                    ' = 4 use AddNew. When iEigCount is 0, NewRecord is already True and this test
                    ' never matches.
                    If i = iEigCount - 1 Then
                        NewRecord = True
                    End If
                Next i

            End If
            rsSubmit.Close()
            ' CommitTrans makes the disable pass and all row writes permanent together; bInTrans
            ' is cleared right after, so a later exception does not attempt a rollback.
            CNPrefCustom.CommitTrans()
            bInTrans = False
            ' itemfileオブジェクトの格納を解除する       
            CloseDBPrefCustom()

            ' itemfile ファイルに対し、アクセスロックを解放する
            UnLockPrefCustomMDB()
            ' デフォルトに戻す
            Cursor.Current = Cursors.Default
            SaveJuEigyoshoData = True

        Catch ex As Exception
            ' エラー処理 out
            If bInTrans Then
                ' The rollback is wrapped in its own Try, so a failure while rolling back does not
                ' escape this Catch block and skip the close and unlock below.
                Try
                    CNPrefCustom.RollbackTrans()
                Catch
                End Try
            End If
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            SaveJuEigyoshoData = False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only if both saves succeed. The current edit is first folded into
    ''' ShuEigyoshoRec or the list, depending on which radio button is checked. The sub-office save
    ''' still runs after a main office failure, and each failure shows its own message. Only on full
    ''' success is bEdit cleared and mdlRegConst.SaveRegFlag called.
    ''' </summary>
    Private Function SaveData() As Boolean

        ' Starts as True and is set to False by either failure below, so one result covers both
        ' saves.
        SaveData = True

        ' 主たる営業所の場合、編集中の営業所データを保存する
        If rdoEditShuEigyosho.Checked = True Then
            ' 編集中の営業所データの収集
            ShuEigyoshoRec = SaveEditingEigyoshoData()
        ElseIf rdoEditJuEigyosho.Checked = True Then
            ' 従たる営業所の場合
            ' 編集中の営業所データの収集
            Call SetNewListData()
        End If

        ' データベースへの保存処理
        ' 主たる営業所データの保存
        If SaveShuEigyoshoData() = False Then
            MessageBox.Show("主たる営業所のデータを保存できませんでした。　",
                            "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False

        End If

        ' 従たる営業所データの保存
        If SaveJuEigyoshoData() = False Then
            MessageBox.Show("従たる営業所のデータを保存できませんでした。　",
                            "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False

        End If

        ' 保存に成功した場合
        If SaveData = True Then
            ' 編集中モードを解除（Falseにする）
            bEdit = False
            ' レジストリに書き込み
            Call mdlRegConst.SaveRegFlag()
        End If

    End Function

End Class  'end of class
