' Handles the applicant entry dialog's buttons and moves applicant data between the database, two
' in-memory records and the form controls. Loading reads the first enabled row of
' t99_PRINT_CUSTOMERDATA for the current data file into ShinseisyaRec and ShinseisyaChRec. The
' Show functions copy those records into the controls, the Store functions copy the controls back,
' and saving writes both records to that row or to a new one. Each database routine locks the
' shared database file and opens the connection, and on every exit it closes the connection,
' releases the lock and restores the cursor. The OK button stores, then saves, then hides the
' form, and it sets DialogResult to Cancel when the save fails.
Imports ADODB
Partial Public Class frmInputShinseisha
    Inherits System.Windows.Forms.Form

#Region "Button Event"
    'TAG:入力ボタンのイベント処理
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '記載基準事項
        If chkKihonRendo.Checked = True Then
        Else
            ' Form edits reach ShinseisyaRec only when chkKihonRendo is unchecked. When it is
            ' checked, the record keeps its earlier loaded or stored values, and
            ' SavePrintShinseishaData writes those values together with the checkbox state.
            StorePrintShinseishaData()
        End If

        '主任技術者及び監理技術者の配置を要
        If chkChRendo.Checked = True Then
        Else
            ' Same rule for ShinseisyaChRec: the Ch text boxes are copied only when chkChRendo is
            ' unchecked.
            StorePrintShinseishaDataCh()
        End If

        ' Runs even when both copies were skipped, so the checkbox flags and the current record
        ' contents are persisted on every OK. A False result covers a cancelled reconnect, a
        ' failed open, a UseID other than 1 or 2, or any exception.
        If SavePrintShinseishaData() = False Then
            MessageBox.Show("申請者情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Only the failure path changes DialogResult; on success it is left as it was.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End If

        ' The form is hidden rather than closed in both outcomes, so its controls and records
        ' remain available the next time it is shown.
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel writes nothing to the database and leaves both records as they are; it only hides
        ' the form.
        Me.Hide()
    End Sub

    '職名入力用コンボボックスの初期化
    Public Sub InitCboPost()

        ' Errors while setting up the combo box, including any from the master-data load, are
        ' ignored and execution continues with the next statement.
        On Error Resume Next

        ' DropDown style lets the user type a job title that is not in the master list;
        ' StorePrintShinseishaData reads cboPost.Text, so typed text is saved as it is.
        cboPost.DropDownStyle = ComboBoxStyle.DropDown
        cboPost.MaxDropDownItems = 16

        '職名マスターを載せる
        basSyokuMaster.LoadShokumeiMasterData(cboPost)

        On Error GoTo 0
    End Sub

    '大臣知事許可指定コンボボックスの初期化
    Public Sub InitCboDaijinChiji()

        On Error Resume Next

        With cboDaijinChiji
            ' DropDownList forbids free text, so SelectedIndex is one of the three fixed positions
            ' or -1.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .MaxDropDownItems = 3
            .Items.Clear()
            ' Item order matters: the index (0 blank, 1, 2) is the value saved as DaijinChiji and
            ' is reused as SelectedIndex when the record is shown, so inserting an item would
            ' shift what stored values mean.
            .Items.Add("")          '未入力という意味
            .Items.Add("大臣許可")
            .Items.Add("知事許可")
        End With
        On Error GoTo 0

    End Sub

#End Region

#Region "DB Access"
    '各種データを読み込む
    Private Function LoadPrintShinseishaData() As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The shared data path is refreshed from DataFolderPath before locking, the same way
            ' SavePrintShinseishaData does it.
            mdlLanShare.gstrDataPath = DataFolderPath
            Dim lngRet As Long
            ' A result above zero means the lock was taken; zero or less starts the retry prompt
            ' below.
            lngRet = LockPrefCustomMDB()
            If lngRet <= 0 Then
                Dim ans As DialogResult
                ' Keeps asking until the lock succeeds or the user cancels. Cancelling releases
                ' the lock and returns False without touching the records or checkboxes.
                Do
                    ans = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                    "データ読込", _
                                    MessageBoxButtons.OKCancel, _
                                    MessageBoxIcon.Warning)
                    If ans <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngRet = LockPrefCustomMDB()
                Loop Until lngRet > 0
            End If


            ' A failed open releases the lock before returning, so the file is not left locked.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As Recordset
            rs = New Recordset

            Dim CustID As Double
            CustID = GetDataFileID()

            ' Only UseID 1 and 2 run a query; any other value closes the connection, unlocks and
            ' returns False. The row is matched by the WHERE clause MakeWHERESection builds from
            ' DataFileIDStr, plus disabled = 0, and is opened read-only.
            If UseID = 1 OrElse UseID = 2 Then
                Dim strSQL1 As String
                strSQL1 = "SELECT * FROM t99_PRINT_CUSTOMERDATA" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                rs.Open(strSQL1, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If


            ' With no matching row nothing is assigned, so the checkboxes and both records keep
            ' their current values and the function still returns True.
            If Not rs.BOF And Not rs.EOF Then
                rs.MoveFirst()
                ' Only the text "1" checks the box. The 2 that SavePrintShinseishaData writes for
                ' unchecked, or any other value, unchecks it.
                If LoadData(rs, tFld_ChkKihonRendo) = "1" Then
                    chkKihonRendo.Checked = True
                Else
                    chkKihonRendo.Checked = False
                End If
                If LoadData(rs, tFld_ChkChRendo) = "1" Then
                    chkChRendo.Checked = True
                Else
                    chkChRendo.Checked = False
                End If
                ShinseisyaRec.Address = LoadData(rs, tFld_Addr1)
                ShinseisyaRec.AddressKana = LoadData(rs, tFld_AddrKana1)
                ShinseisyaRec.CorpName = LoadData(rs, tFld_CorpName0)
                ShinseisyaRec.CorpNameKana = LoadData(rs, tFld_CorpNameKana0)
                ShinseisyaRec.Post = LoadData(rs, tFld_Post0)
                ShinseisyaRec.ApfName = LoadData(rs, tFld_ApfName0)
                ShinseisyaRec.ApfNameKana = LoadData(rs, tFld_ApfNameKana0)
                ShinseisyaRec.PostalCode0 = LoadData(rs, tFld_ZipCode1)
                ShinseisyaRec.PostalCode1 = LoadData(rs, tFld_ZipCode2)
                ShinseisyaRec.PhoneNum0 = LoadData(rs, tFld_Tel1)
                ShinseisyaRec.PhoneNum1 = LoadData(rs, tFld_Tel2)
                ShinseisyaRec.PhoneNum2 = LoadData(rs, tFld_Tel3)
                ShinseisyaRec.Fax0 = LoadData(rs, tFld_Fax1)
                ShinseisyaRec.Fax1 = LoadData(rs, tFld_Fax2)
                ShinseisyaRec.Fax2 = LoadData(rs, tFld_Fax3)
                ' Flags are normalized to 1 or 2: a stored 1 gives 1 and anything else gives 2,
                ' matching the 1/2 values the save writes.
                If LoadData(rs, tFld_PmtCheck0) = "1" Then
                    ShinseisyaRec.Pmt0 = 1
                Else
                    ShinseisyaRec.Pmt0 = 2
                End If
                If LoadData(rs, tFld_PmtCheck1) = "1" Then
                    ShinseisyaRec.Pmt1 = 1
                Else
                    ShinseisyaRec.Pmt1 = 2
                End If
                ShinseisyaRec.PmtYear = LoadData(rs, tFld_PmtYear)
                ShinseisyaRec.PmtNo = LoadData(rs, tFld_PmtNo)
                ShinseisyaRec.TAddress = LoadData(rs, tFld_TAddress)
                ShinseisyaRec.City = LoadData(rs, tFld_City)
                ' 1 sets Hojin and 2 sets Kojin; anything else sets both to 2. In the first two
                ' cases the other member is set to 2.
                If LoadData(rs, tFld_HoKoType) = "1" Then
                    ShinseisyaRec.Hojin = 1
                    ShinseisyaRec.Kojin = 2
                ElseIf LoadData(rs, tFld_HoKoType) = "2" Then
                    ShinseisyaRec.Kojin = 1
                    ShinseisyaRec.Hojin = 2
                Else
                    ' With the save, which writes 0 when neither flag is 1, a "neither" choice
                    ' round-trips: a stored 0 loads as Hojin 2 and Kojin 2, which saves as 0
                    ' again.
                    ShinseisyaRec.Hojin = 2
                    ShinseisyaRec.Kojin = 2
                End If
                ShinseisyaRec.KengyoNaiyo = LoadData(rs, tFld_KengyoNaiyo)
                ShinseisyaRec.CorpNum0 = LoadData(rs, tFld_CorpNum1)
                ShinseisyaRec.CorpNum1 = LoadData(rs, tFld_CorpNum2)
                ShinseisyaRec.CorpNum2 = LoadData(rs, tFld_CorpNum3)
                ' DaijinChiji is taken only when the field is numeric and at most 2; otherwise the
                ' record keeps its previous value. Example: a stored 1 sets 1, which later selects
                ' the second combo item; a stored 5 is ignored.
                If IsNumeric(LoadData(rs, tFld_DaijinChiji)) = True Then
                    If CInt(LoadData(rs, tFld_DaijinChiji)) <= 2 Then
                        ShinseisyaRec.DaijinChiji = CInt(LoadData(rs, tFld_DaijinChiji))
                    End If
                End If
                ShinseisyaRec.MandGcode = LoadData(rs, tFld_MAndGCode)
                ' A null or non-date payment date leaves PmtDate unchanged. A valid date is kept
                ' as the string GetWareki returns, not as a Date, and ShowPrintShinseishaData
                ' converts it again for display.
                If IsDBNull(rs.Fields(tFld_PmtDate).Value) = False Then
                    If IsDate2(rs.Fields(tFld_PmtDate).Value) = True Then
                        ShinseisyaRec.PmtDate = GetWareki(CDate2(rs.Fields(tFld_PmtDate).Value))
                    End If
                End If

                ' The Ch fields are loaded whatever the state of chkChRendo.
                ShinseisyaChRec.ChPost = LoadData(rs, tFld_ChPost)
                ShinseisyaChRec.ChName = LoadData(rs, tFld_ChName)
                ShinseisyaChRec.ChPhoneNum0 = LoadData(rs, tFld_ChTel1)
                ShinseisyaChRec.ChPhoneNum1 = LoadData(rs, tFld_ChTel2)
                ShinseisyaChRec.ChPhoneNum2 = LoadData(rs, tFld_ChTel3)
                ShinseisyaChRec.ChFax0 = LoadData(rs, tFld_ChFax1)
                ShinseisyaChRec.ChFax1 = LoadData(rs, tFld_ChFax2)
                ShinseisyaChRec.ChFax2 = LoadData(rs, tFld_ChFax3)
                ShinseisyaChRec.ChOffice = LoadData(rs, tFld_ChOffice)
                ShinseisyaChRec.ChAddress = LoadData(rs, tFld_ChAdd)
                ShinseisyaChRec.ChBrought = LoadData(rs, tFld_ChBrought)
            End If

            ' The recordset is closed first, then the connection, then the lock is released and
            ' the cursor restored.
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            ' Assigning to the function name sets the return value, and execution then falls
            ' through to End Function.
            LoadPrintShinseishaData = True
        Catch ex As Exception
            ' Any exception, whether from the query or a field read, closes the connection,
            ' releases the lock and reports False. Fields already copied before the failure stay
            ' in the records.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function
#End Region


#Region "Print Data Get/Store process of mode 'po' "
    ''' <summary>
    ''' Copies ShinseisyaRec into the controls without checking chkKihonRendo. If an assignment
    ''' throws, it returns False and the later controls keep their old contents.
    ''' </summary>
    Private Function ShowPrintShinseishaData() As Boolean
        Try
            Me.txtAddress.Text = ShinseisyaRec.Address
            Me.txtAddressKana.Text = ShinseisyaRec.AddressKana
            Me.txtCorpName.Text = ShinseisyaRec.CorpName
            Me.txtCorpNameKana.Text = ShinseisyaRec.CorpNameKana
            Me.cboPost.Text = ShinseisyaRec.Post
            Me.txtApfName.Text = ShinseisyaRec.ApfName
            Me.txtApfNamekana.Text = ShinseisyaRec.ApfNameKana
            Me.txtPostalCode0.Text = ShinseisyaRec.PostalCode0
            Me.txtPostalCode1.Text = ShinseisyaRec.PostalCode1
            Me.txtPhoneNum0.Text = ShinseisyaRec.PhoneNum0
            Me.txtPhoneNum1.Text = ShinseisyaRec.PhoneNum1
            Me.txtPhoneNum2.Text = ShinseisyaRec.PhoneNum2
            Me.txtFax0.Text = ShinseisyaRec.Fax0
            Me.txtFax1.Text = ShinseisyaRec.Fax1
            Me.txtFax2.Text = ShinseisyaRec.Fax2
            ' Only the value 1 checks a box; 2 or any other value clears it.
            If ShinseisyaRec.Pmt0 = 1 Then
                Me.chkPmt0.Checked = True
            Else
                Me.chkPmt0.Checked = False
            End If
            If ShinseisyaRec.Pmt1 = 1 Then
                Me.chkPmt1.Checked = True
            Else
                Me.chkPmt1.Checked = False
            End If
            Me.txtPmtYear.Text = ShinseisyaRec.PmtYear
            Me.txtPmtNo.Text = ShinseisyaRec.PmtNo
            Me.txtTAddress.Text = ShinseisyaRec.TAddress
            Me.txtCity.Text = ShinseisyaRec.City
            ' Hojin wins if both were 1. With neither at 1, both radio buttons are cleared, which
            ' is the state the save maps to HoKoType 0.
            If ShinseisyaRec.Hojin = 1 Then
                Me.rdoHojin.Checked = True
            ElseIf ShinseisyaRec.Kojin = 1 Then
                Me.rdoKojin.Checked = True
            Else
                Me.rdoHojin.Checked = False
                Me.rdoKojin.Checked = False
            End If

            Me.txtKengyoNaiyo.Text = ShinseisyaRec.KengyoNaiyo
            Me.txtCorpNum0.Text = ShinseisyaRec.CorpNum0
            Me.txtCorpNum1.Text = ShinseisyaRec.CorpNum1
            Me.txtCorpNum2.Text = ShinseisyaRec.CorpNum2
            ' AndAlso keeps CInt from running on a non-numeric value. A value above 2 leaves the
            ' current selection unchanged.
            If IsNumeric(ShinseisyaRec.DaijinChiji) = True AndAlso _
                CInt(ShinseisyaRec.DaijinChiji) <= 2 Then
                cboDaijinChiji.SelectedIndex = CInt(ShinseisyaRec.DaijinChiji)
            End If
            Me.txtMandGCode.Text = ShinseisyaRec.MandGcode
            ' An empty PmtDate leaves txtPmtDate as it is rather than clearing it.
            If Len(ShinseisyaRec.PmtDate) > 0 Then
                If IsDate2(ShinseisyaRec.PmtDate) = True Then
                    Me.txtPmtDate.Text = GetWareki(CDate2(ShinseisyaRec.PmtDate))
                End If
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '画面上のデータを各構造体へコピー
    Private Function StorePrintShinseishaData() As Boolean
        ' Reverses ShowPrintShinseishaData by copying the controls into ShinseisyaRec; btnOK calls
        ' it only when chkKihonRendo is unchecked.
        Try

            ShinseisyaRec.Address = Me.txtAddress.Text
            ShinseisyaRec.AddressKana = Me.txtAddressKana.Text
            ShinseisyaRec.CorpName = Me.txtCorpName.Text
            ShinseisyaRec.CorpNameKana = Me.txtCorpNameKana.Text
            ShinseisyaRec.Post = Me.cboPost.Text
            ShinseisyaRec.ApfName = Me.txtApfName.Text
            ShinseisyaRec.ApfNameKana = Me.txtApfNamekana.Text
            ShinseisyaRec.PostalCode0 = Me.txtPostalCode0.Text
            ShinseisyaRec.PostalCode1 = Me.txtPostalCode1.Text
            ShinseisyaRec.PhoneNum0 = Me.txtPhoneNum0.Text
            ShinseisyaRec.PhoneNum1 = Me.txtPhoneNum1.Text
            ShinseisyaRec.PhoneNum2 = Me.txtPhoneNum2.Text
            ShinseisyaRec.Fax0 = Me.txtFax0.Text
            ShinseisyaRec.Fax1 = Me.txtFax1.Text
            ShinseisyaRec.Fax2 = Me.txtFax2.Text
            ' Unchecked boxes are stored as 2, not 0, in line with the 1/2 convention used by load
            ' and save.
            If Me.chkPmt0.Checked = True Then
                ShinseisyaRec.Pmt0 = 1
            Else
                ShinseisyaRec.Pmt0 = 2
            End If
            If Me.chkPmt1.Checked = True Then
                ShinseisyaRec.Pmt1 = 1
            Else
                ShinseisyaRec.Pmt1 = 2
            End If
            ShinseisyaRec.PmtYear = Me.txtPmtYear.Text
            ShinseisyaRec.PmtNo = Me.txtPmtNo.Text
            ShinseisyaRec.TAddress = Me.txtTAddress.Text
            ShinseisyaRec.City = Me.txtCity.Text
            ' At most one of Hojin and Kojin becomes 1; with neither radio button checked, both
            ' become 2.
            If Me.rdoHojin.Checked = True Then
                ShinseisyaRec.Hojin = 1
                ShinseisyaRec.Kojin = 2
            ElseIf Me.rdoKojin.Checked = True Then
                ShinseisyaRec.Kojin = 1
                ShinseisyaRec.Hojin = 2
            Else
                ShinseisyaRec.Hojin = 2
                ShinseisyaRec.Kojin = 2
            End If
            ShinseisyaRec.KengyoNaiyo = Me.txtKengyoNaiyo.Text
            ShinseisyaRec.CorpNum0 = Me.txtCorpNum0.Text
            ShinseisyaRec.CorpNum1 = Me.txtCorpNum1.Text
            ShinseisyaRec.CorpNum2 = Me.txtCorpNum2.Text
            ' SelectedIndex is stored directly: 0 for the blank item, 1 or 2 for a choice, or -1
            ' if nothing is selected.
            ShinseisyaRec.DaijinChiji = Me.cboDaijinChiji.SelectedIndex
            ShinseisyaRec.MandGcode = Me.txtMandGCode.Text
            ' The date is kept as the raw display text. SavePrintShinseishaData parses it with
            ' IsDate2 and CDate2 and writes null if it does not parse.
            ShinseisyaRec.PmtDate = Me.txtPmtDate.Text


            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Print Data Get/Store process by mode 'po' of Foreman The previous 
    Private Function ShowPrintShinseishaDataCh() As Boolean
        ' Copies ShinseisyaChRec into the Ch text boxes with no conversions, so only an exception
        ' from a control yields False.
        Try
            Me.txtChPost.Text = ShinseisyaChRec.ChPost
            Me.txtChName.Text = ShinseisyaChRec.ChName
            Me.txtChPhoneNum0.Text = ShinseisyaChRec.ChPhoneNum0
            Me.txtChPhoneNum1.Text = ShinseisyaChRec.ChPhoneNum1
            Me.txtChPhoneNum2.Text = ShinseisyaChRec.ChPhoneNum2
            Me.txtChFax0.Text = ShinseisyaChRec.ChFax0
            Me.txtChFax1.Text = ShinseisyaChRec.ChFax1
            Me.txtChFax2.Text = ShinseisyaChRec.ChFax2
            Me.txtChOffice.Text = ShinseisyaChRec.ChOffice
            Me.txtChAddress.Text = ShinseisyaChRec.ChAddress
            Me.txtChBrought.Text = ShinseisyaChRec.ChBrought

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '主任技術者及び監理技術者の配置を要するもの指定
    Private Function StorePrintShinseishaDataCh() As Boolean
        ' Reverses ShowPrintShinseishaDataCh; btnOK calls it only when chkChRendo is unchecked.
        Try
            ShinseisyaChRec.ChPost = Me.txtChPost.Text
            ShinseisyaChRec.ChName = Me.txtChName.Text
            ShinseisyaChRec.ChPhoneNum0 = Me.txtChPhoneNum0.Text
            ShinseisyaChRec.ChPhoneNum1 = Me.txtChPhoneNum1.Text
            ShinseisyaChRec.ChPhoneNum2 = Me.txtChPhoneNum2.Text
            ShinseisyaChRec.ChFax0 = Me.txtChFax0.Text
            ShinseisyaChRec.ChFax1 = Me.txtChFax1.Text
            ShinseisyaChRec.ChFax2 = Me.txtChFax2.Text
            ShinseisyaChRec.ChOffice = Me.txtChOffice.Text
            ShinseisyaChRec.ChAddress = Me.txtChAddress.Text
            ShinseisyaChRec.ChBrought = Me.txtChBrought.Text

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Save Print Data"
    ' 申請者を更新する
    Private Function SavePrintShinseishaData() As Boolean
        ' Saves both records and both checkbox states to one row of t99_PRINT_CUSTOMERDATA, using
        ' the same lock, retry, open and cleanup sequence as LoadPrintShinseishaData.
        Try
            Cursor.Current = Cursors.WaitCursor
            mdlLanShare.gstrDataPath = DataFolderPath
            Dim lngRet As Long
            lngRet = LockPrefCustomMDB()
            If lngRet <= 0 Then
                Dim ans As DialogResult
                Do
                    ans = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", _
                                    "データ保存", _
                                    MessageBoxButtons.OKCancel, _
                                    MessageBoxIcon.Warning)
                    If ans <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lngRet = LockPrefCustomMDB()
                Loop Until lngRet > 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rs As Recordset
            rs = New Recordset

            Dim dblFileID As Double
            dblFileID = GetDataFileID()

            ' True only when a new row is created, so InetCheckDate is cleared for new rows while
            ' existing rows keep their value.
            Dim bSetInetCheckDate As Boolean '入力時のみＮｅｔ申請チェック日付けクリア
            If UseID = 1 OrElse UseID = 2 Then
                Dim strSQL1 As String
                strSQL1 = "SELECT * FROM t99_PRINT_CUSTOMERDATA" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Opened with optimistic locking so the row can be edited or added, unlike the
                ' read-only open used by the load.
                rs.Open(strSQL1, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If
            ' An existing row is edited in place. With no match, a new row is added and the fields
            ' below fill it.
            If Not rs.BOF And Not rs.EOF Then
                bSetInetCheckDate = False
                rs.MoveFirst()
            Else
                bSetInetCheckDate = True
                rs.AddNew() ' 新規レコード
            End If

            ' disabled is forced to 0 so the row matches the disabled = 0 filter of the next load;
            ' CustomerID comes from the class's CustID.
            rs.Update("disabled", 0)                 'disabledフラグ
            rs.Update("CustomerID", CustID)
            ' UseID decides which column pair receives the file ID: 1 writes DataFileID and
            ' DataFileIDStr, and 2 writes the _KY columns.
            If UseID = 1 Then
                rs.Update("DataFileID", dblFileID)
                rs.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                rs.Update("DataFileID_KY", dblFileID)
                rs.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default
                Return False
            End If

            ' Checkbox states are written as 1 or 2, the values LoadPrintShinseishaData tests
            ' against "1".
            If chkKihonRendo.Checked = True Then
                rs.Update(tFld_ChkKihonRendo, 1)
            Else
                rs.Update(tFld_ChkKihonRendo, 2)
            End If

            ' Most text fields go through UpdateData, while the two corporate name fields below
            ' are written with rs.Update directly.
            UpdateData(rs, tFld_Addr1, ShinseisyaRec.Address)
            UpdateData(rs, tFld_AddrKana1, ShinseisyaRec.AddressKana)
            rs.Update(tFld_CorpName0, ShinseisyaRec.CorpName)
            rs.Update(tFld_CorpNameKana0, ShinseisyaRec.CorpNameKana)
            UpdateData(rs, tFld_Post0, ShinseisyaRec.Post)
            UpdateData(rs, tFld_ApfName0, ShinseisyaRec.ApfName)
            UpdateData(rs, tFld_ApfNameKana0, ShinseisyaRec.ApfNameKana)
            UpdateData(rs, tFld_ZipCode1, ShinseisyaRec.PostalCode0)
            UpdateData(rs, tFld_ZipCode2, ShinseisyaRec.PostalCode1)
            UpdateData(rs, tFld_Tel1, ShinseisyaRec.PhoneNum0)
            UpdateData(rs, tFld_Tel2, ShinseisyaRec.PhoneNum1)
            UpdateData(rs, tFld_Tel3, ShinseisyaRec.PhoneNum2)
            UpdateData(rs, tFld_Fax1, ShinseisyaRec.Fax0)
            UpdateData(rs, tFld_Fax2, ShinseisyaRec.Fax1)
            UpdateData(rs, tFld_Fax3, ShinseisyaRec.Fax2)
            If ShinseisyaRec.Pmt0 = 1 Then
                rs.Update(tFld_PmtCheck0, 1)
            Else
                rs.Update(tFld_PmtCheck0, 2)
            End If
            If ShinseisyaRec.Pmt1 = 1 Then
                rs.Update(tFld_PmtCheck1, 1)
            Else
                rs.Update(tFld_PmtCheck1, 2)
            End If
            UpdateData(rs, tFld_PmtYear, ShinseisyaRec.PmtYear)
            UpdateData(rs, tFld_PmtNo, ShinseisyaRec.PmtNo)
            UpdateData(rs, tFld_TAddress, ShinseisyaRec.TAddress)
            UpdateData(rs, tFld_City, ShinseisyaRec.City)
            ' Hojin and Kojin collapse into one column: 1, 2, or 0 when neither is chosen.
            If ShinseisyaRec.Hojin = 1 Then
                rs.Update(tFld_HoKoType, 1)
            ElseIf ShinseisyaRec.Kojin = 1 Then
                rs.Update(tFld_HoKoType, 2)
            Else
                rs.Update(tFld_HoKoType, 0)
            End If
            UpdateData(rs, tFld_KengyoNaiyo, ShinseisyaRec.KengyoNaiyo)
            UpdateData(rs, tFld_CorpNum1, ShinseisyaRec.CorpNum0)
            UpdateData(rs, tFld_CorpNum2, ShinseisyaRec.CorpNum1)
            UpdateData(rs, tFld_CorpNum3, ShinseisyaRec.CorpNum2)
            ' Written as the raw index, so -1 is stored when no item was selected. On load, -1
            ' passes the <= 2 check, and showing it sets SelectedIndex to -1, which clears the
            ' selection.
            rs.Update(tFld_DaijinChiji, ShinseisyaRec.DaijinChiji)
            UpdateData(rs, tFld_MAndGCode, ShinseisyaRec.MandGcode)
            ' A text that parses to the default Date value #12:00:00 AM# is handled like empty or
            ' unparseable text and stored as null.
            If IsDate2(ShinseisyaRec.PmtDate) = True AndAlso _
                CDate2(ShinseisyaRec.PmtDate) <> #12:00:00 AM# Then
                rs.Update(tFld_PmtDate, CDate2(ShinseisyaRec.PmtDate))
            Else
                rs.Update(tFld_PmtDate, System.DBNull.Value)
            End If

            If chkChRendo.Checked = True Then
                rs.Update(tFld_ChkChRendo, 1)
            Else
                rs.Update(tFld_ChkChRendo, 2)
            End If
            UpdateData(rs, tFld_ChPost, ShinseisyaChRec.ChPost)
            UpdateData(rs, tFld_ChName, ShinseisyaChRec.ChName)
            UpdateData(rs, tFld_ChTel1, ShinseisyaChRec.ChPhoneNum0)
            UpdateData(rs, tFld_ChTel2, ShinseisyaChRec.ChPhoneNum1)
            UpdateData(rs, tFld_ChTel3, ShinseisyaChRec.ChPhoneNum2)
            UpdateData(rs, tFld_ChFax1, ShinseisyaChRec.ChFax0)
            UpdateData(rs, tFld_ChFax2, ShinseisyaChRec.ChFax1)
            UpdateData(rs, tFld_ChFax3, ShinseisyaChRec.ChFax2)
            UpdateData(rs, tFld_ChOffice, ShinseisyaChRec.ChOffice)
            UpdateData(rs, tFld_ChAdd, ShinseisyaChRec.ChAddress)
            UpdateData(rs, tFld_ChBrought, ShinseisyaChRec.ChBrought)
            ' RecordUpdate is set to the current local time on every save, for new and existing
            ' rows alike.
            rs.Update("RecordUpdate", Now) '更新日
            ' InetCheckDate is cleared only on rows created by this save.
            If bSetInetCheckDate = True Then rs.Update("InetCheckDate", DBNull.Value) 'Net申請チェック初期化 

            ' Cleanup runs in the same order as the load: recordset, connection, lock, cursor.
            rs.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default

            ' SaveRegFlag runs only after a successful write and after the lock is released; the
            ' exception path skips it.
            SaveRegFlag()

            Return True
        Catch ex As Exception
            ' Any failure during the write closes the connection, releases the lock and returns
            ' False, which makes btnOK show the warning and set DialogResult to Cancel.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try
    End Function

#End Region

End Class
