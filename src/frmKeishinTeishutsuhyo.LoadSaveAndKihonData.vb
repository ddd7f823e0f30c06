' Moves the 経審提出票 form's data between its controls and one row of t99_KEISHIN_TEISHUTSUHYO, fills
' the basic-data controls from the in-memory KihonWisRec2004, Bun and KessanDate records, and
' answers whether any basic field or any trade checkbox holds input. Load and save follow the same
' sequence: show the wait cursor, take the shared lock through mdlLanShare, open the CNPrefCustom
' connection, query by the data-file key, then close the recordset, close the connection and
' release the lock. Every failure path closes and unlocks, resets the cursor and returns False.
' The control-to-field pairings in load and save mirror each other, so a field added to one needs
' adding to the other.
Partial Public Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

#Region "経審提出票データ取得"
    ''' <summary>
    ''' Returns True once the controls are filled or when no row matches, leaving the controls
    ''' untouched in that case. Returns False when the user gives up on locking, the connection
    ''' fails, UseID is neither 1 nor 2, or any exception occurs. An exception partway through
    ''' leaves the controls already assigned with their new values.
    ''' </summary>
    Private Function LoadKeishinTeishutsuhyoData() As Boolean
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' gstrDataPath is refreshed from DataFolderPath on every call, before any lock or
            ' connection step runs.
            gstrDataPath = DataFolderPath

            Dim ret As Long
            ' A result of zero or below counts as failure to obtain the lock.
            ret = mdlLanShare.LockPrefCustomMDB()
            If ret <= 0 Then
                Dim res As System.Windows.Forms.DialogResult
                ' Retries until the lock succeeds or the user picks anything other than OK. There
                ' is no retry limit, so the dialog keeps reappearing while locking keeps failing.
                Do
                    res = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", _
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If res <> DialogResult.OK Then
                        ' Releases through mdlLanShare before bailing out, as on every other exit
                        ' path.
                        mdlLanShare.UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    ret = mdlLanShare.LockPrefCustomMDB()
                Loop While ret <= 0
            End If

            ' The lock is already held here, so a failed open must still release it.
            If OpenDBPrefCustom() = False Then
                mdlLanShare.UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim objRS As New ADODB.Recordset
            Dim DataFileID As Double
            DataFileID = GetDataFileID()

            ' Only UseID 1 and 2 have a key to query by. Any other value aborts before a recordset
            ' is opened.
            If UseID = 1 OrElse UseID = 2 Then
                ' The appended " AND disabled = 0" only forms valid SQL if MakeWHERESection
                ' returns a clause that already has a WHERE condition. Rows marked disabled are
                ' never read.
                Dim sSQL As String = "SELECT * FROM t99_KEISHIN_TEISHUTSUHYO" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                objRS.Open(sSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                mdlLanShare.UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' With BOF and EOF both False the recordset has a row. Only the first matching row is
            ' used.
            If objRS.BOF = False And objRS.EOF = False Then
                objRS.MoveFirst()

                txtCorpName.Text = LoadData(objRS, tFld_CorpName0)
                txtApfName.Text = LoadData(objRS, tFld_ApfName0)
                cboPost.Text = LoadData(objRS, tFld_Post0)
                txtAddress.Text = LoadData(objRS, tFld_Addr1)

                ' A null review date leaves whatever text txtReviewDate already had.
                If IsDBNull(objRS.Fields(tFld_ReviewDate).Value) = False Then
                    txtReviewDate.Text = ConvertToDateFromNum(CStr(objRS.Fields(tFld_ReviewDate).Value), False, False, False)
                End If

                ' The stored code maps to the combo as value minus one: 1 gives index 0, 2 gives
                ' index 1, and any other number clears the selection. A null or non-numeric value
                ' leaves the current selection unchanged. SaveKeishinTeishutsuhyoData writes
                ' SelectedIndex + 1, so a cleared combo is saved as 0 and reloads as -1.
                If IsDBNull(objRS.Fields(tFld_MinCode).Value) = False Then
                    If IsNumeric(objRS.Fields(tFld_MinCode).Value) Then
                        If CInt(objRS.Fields(tFld_MinCode).Value) = 1 Then
                            cboMinCode.SelectedIndex = 0
                        ElseIf CInt(objRS.Fields(tFld_MinCode).Value) = 2 Then
                            cboMinCode.SelectedIndex = 1
                        Else
                            cboMinCode.SelectedIndex = -1
                        End If
                    End If
                End If

                ' The radio buttons below are assigned one by one, so if the stored flags mark
                ' more than one of a group, the last one set to True within that group wins.
                chkPmt0.Checked = LoadCheckState(objRS, tFld_PmtCheck0)
                chkPmt1.Checked = LoadCheckState(objRS, tFld_PmtCheck1)
                txtPmtYear.Text = LoadData(objRS, tFld_PmtYear)
                txtPmtNo.Text = LoadData(objRS, tFld_PmtNo)

                rdoShinsei_Seikyu.Checked = LoadCheckState(objRS, tFld_Shinsei_Seikyu)
                rdoHyokaShinsei.Checked = LoadCheckState(objRS, tFld_HyokaShinsei)
                rdoHyoteichiSeikyu.Checked = LoadCheckState(objRS, tFld_HyoteichiSeikyu)
                rdoMoshitate_Seikyu.Checked = LoadCheckState(objRS, tFld_Moshitate_Seikyu)
                rdoSaishinsaMoshitate.Checked = LoadCheckState(objRS, tFld_SaishinsaMoshitate)
                rdoMoshitate_Seikyu_Kaisei.Checked = LoadCheckState(objRS, tFld_Moshitate_Seikyu_Kaisei)
                rdoSaishinsaMoshitate_Kaisei.Checked = LoadCheckState(objRS, tFld_SaishinsaMoshitate_Kaisei)

                chkDoboku.Checked = LoadCheckState(objRS, tFld_Doboku)
                chkKenchiku.Checked = LoadCheckState(objRS, tFld_Kenchiku)
                chkDaiku.Checked = LoadCheckState(objRS, tFld_Daiku)
                chkSakan.Checked = LoadCheckState(objRS, tFld_Sakan)
                chkTobiDoko.Checked = LoadCheckState(objRS, tFld_TobiDoko)
                chkIshi.Checked = LoadCheckState(objRS, tFld_Ishi)
                chkYane.Checked = LoadCheckState(objRS, tFld_Yane)
                chkDenki.Checked = LoadCheckState(objRS, tFld_Denki)
                chkKan.Checked = LoadCheckState(objRS, tFld_Kan)
                chkTile.Checked = LoadCheckState(objRS, tFld_Tile)
                chkKoKozobutsu.Checked = LoadCheckState(objRS, tFld_KoKozobutsu)
                chkTekkin.Checked = LoadCheckState(objRS, tFld_Tekkin)
                chkHoso.Checked = LoadCheckState(objRS, tFld_Hoso)
                chkShunsetsu.Checked = LoadCheckState(objRS, tFld_Shunsetsu)
                chkBankin.Checked = LoadCheckState(objRS, tFld_Bankin)
                chkGlass.Checked = LoadCheckState(objRS, tFld_Glass)
                chkToso.Checked = LoadCheckState(objRS, tFld_Toso)
                chkBosui.Checked = LoadCheckState(objRS, tFld_Bosui)
                chkNaiso.Checked = LoadCheckState(objRS, tFld_Naiso)
                chkKikaiKigu.Checked = LoadCheckState(objRS, tFld_KikaiKigu)
                chkNetsuZetsuen.Checked = LoadCheckState(objRS, tFld_NetsuZetsuen)
                chkDenkiTsushin.Checked = LoadCheckState(objRS, tFld_DenkiTsushin)
                chkZoen.Checked = LoadCheckState(objRS, tFld_Zoen)
                chkSakui.Checked = LoadCheckState(objRS, tFld_Sakui)
                chkKengu.Checked = LoadCheckState(objRS, tFld_Kengu)
                chkSuido.Checked = LoadCheckState(objRS, tFld_Suido)
                chkShobo.Checked = LoadCheckState(objRS, tFld_Shobo)
                chkSeiso.Checked = LoadCheckState(objRS, tFld_Seiso)
                chkKaitai.Checked = LoadCheckState(objRS, tFld_Kaitai)

                ' A stored 1 selects rdoAri and any other value selects rdoNashi. A null leaves
                ' both buttons as they were, and a non-numeric value throws, which makes the
                ' function return False.
                If IsDBNull(objRS.Fields(tFld_KojiTsumiage).Value) = False Then
                    If CInt(objRS.Fields(tFld_KojiTsumiage).Value) = 1 Then
                        rdoAri.Checked = True
                        rdoNashi.Checked = False
                    Else
                        rdoAri.Checked = False
                        rdoNashi.Checked = True
                    End If
                End If

            End If

            ' Cleanup runs recordset first, then connection, then lock, the reverse of the order
            ' they were acquired.
            objRS.Close()
            CloseDBPrefCustom()
            mdlLanShare.UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            ' objRS may still be open at this point. Only the connection and the lock are released
            ' here.
            CloseDBPrefCustom()
            mdlLanShare.UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False

        End Try

    End Function
#End Region

#Region "経審提出票データ保存"
    ''' <summary>
    ''' Updates the first enabled row for the current key, or inserts one when none exists. Returns
    ''' True on success and False on lock refusal, connection failure, an unsupported UseID or any
    ''' exception. Fields written before an exception keep the values already stored by their Update
    ''' calls.
    ''' </summary>
    Private Function SaveKeishinTeishutsuhyoData() As Boolean
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim ret As Long
            ret = mdlLanShare.LockPrefCustomMDB()
            If ret <= 0 Then
                Dim res As System.Windows.Forms.DialogResult
                Do
                    res = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", _
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If res <> DialogResult.OK Then
                        mdlLanShare.UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    ret = mdlLanShare.LockPrefCustomMDB()
                Loop While ret <= 0
            End If

            If OpenDBPrefCustom() = False Then
                mdlLanShare.UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            Dim objRS As New ADODB.Recordset
            Dim DataFileID As Double
            Dim bNewID As Boolean
            DataFileID = GetDataFileID()

            If UseID = 1 OrElse UseID = 2 Then
                Dim sSQL As String = "SELECT * FROM t99_KEISHIN_TEISHUTSUHYO" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
                ' Optimistic locking, unlike the read-only cursor used for loading, lets this
                ' recordset be edited and appended to.
                objRS.Open(sSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                mdlLanShare.UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' bNewID records whether the row is being inserted, so that InetCheckDate is only
            ' cleared on new rows.
            If objRS.BOF = False And objRS.EOF = False Then
                bNewID = False
                objRS.MoveFirst()
            Else
                bNewID = True
                objRS.AddNew()
            End If

            ' ADO's Update with a field name and value assigns that field on the current row and
            ' saves it. Each of the calls below therefore writes immediately rather than in one
            ' batch.
            objRS.Update("disabled", 0)
            objRS.Update("CustomerID", CustID)
            ' UseID chooses the key column pair. With 1 the key goes into DataFileID and
            ' DataFileIDStr, and with 2 into DataFileID_KY and DataFileIDStr_KY. The other pair is
            ' not touched.
            If UseID = 1 Then
                objRS.Update("DataFileID", DataFileID)
                objRS.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then
                objRS.Update("DataFileID_KY", DataFileID)
                objRS.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                mdlLanShare.UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' These calls and the SaveCheckState calls below use the same field constants and
            ' controls as LoadKeishinTeishutsuhyoData, so a saved form reloads into the same
            ' controls.
            UpdateData(objRS, tFld_CorpName0, txtCorpName.Text)
            UpdateData(objRS, tFld_ApfName0, txtApfName.Text)
            UpdateData(objRS, tFld_Post0, cboPost.Text)
            UpdateData(objRS, tFld_Addr1, txtAddress.Text)

            ' A blank or unparseable date stores DBNull, so clearing the textbox clears the column
            ' instead of keeping the old date.
            If IsDate2(Trim(txtReviewDate.Text)) Then
                objRS.Update(tFld_ReviewDate, CDate2(Trim(txtReviewDate.Text)))
            Else
                objRS.Update(tFld_ReviewDate, System.DBNull.Value)
            End If
            ' Example: no selection (-1) stores 0, the first entry stores 1 and the second stores
            ' 2.
            objRS.Update(tFld_MinCode, cboMinCode.SelectedIndex + 1)

            SaveCheckState(objRS, tFld_PmtCheck0, chkPmt0.Checked)
            SaveCheckState(objRS, tFld_PmtCheck1, chkPmt1.Checked)
            UpdateData(objRS, tFld_PmtYear, txtPmtYear.Text)
            UpdateData(objRS, tFld_PmtNo, txtPmtNo.Text)

            SaveCheckState(objRS, tFld_Shinsei_Seikyu, rdoShinsei_Seikyu.Checked)
            SaveCheckState(objRS, tFld_HyokaShinsei, rdoHyokaShinsei.Checked)
            SaveCheckState(objRS, tFld_HyoteichiSeikyu, rdoHyoteichiSeikyu.Checked)
            SaveCheckState(objRS, tFld_Moshitate_Seikyu, rdoMoshitate_Seikyu.Checked)
            SaveCheckState(objRS, tFld_SaishinsaMoshitate, rdoSaishinsaMoshitate.Checked)
            SaveCheckState(objRS, tFld_Moshitate_Seikyu_Kaisei, rdoMoshitate_Seikyu_Kaisei.Checked)
            SaveCheckState(objRS, tFld_SaishinsaMoshitate_Kaisei, rdoSaishinsaMoshitate_Kaisei.Checked)

            SaveCheckState(objRS, tFld_Doboku, chkDoboku.Checked)
            SaveCheckState(objRS, tFld_Kenchiku, chkKenchiku.Checked)
            SaveCheckState(objRS, tFld_Daiku, chkDaiku.Checked)
            SaveCheckState(objRS, tFld_Sakan, chkSakan.Checked)
            SaveCheckState(objRS, tFld_TobiDoko, chkTobiDoko.Checked)
            SaveCheckState(objRS, tFld_Ishi, chkIshi.Checked)
            SaveCheckState(objRS, tFld_Yane, chkYane.Checked)
            SaveCheckState(objRS, tFld_Denki, chkDenki.Checked)
            SaveCheckState(objRS, tFld_Kan, chkKan.Checked)
            SaveCheckState(objRS, tFld_Tile, chkTile.Checked)
            SaveCheckState(objRS, tFld_KoKozobutsu, chkKoKozobutsu.Checked)
            SaveCheckState(objRS, tFld_Tekkin, chkTekkin.Checked)
            SaveCheckState(objRS, tFld_Hoso, chkHoso.Checked)
            SaveCheckState(objRS, tFld_Shunsetsu, chkShunsetsu.Checked)
            SaveCheckState(objRS, tFld_Bankin, chkBankin.Checked)
            SaveCheckState(objRS, tFld_Glass, chkGlass.Checked)
            SaveCheckState(objRS, tFld_Toso, chkToso.Checked)
            SaveCheckState(objRS, tFld_Bosui, chkBosui.Checked)
            SaveCheckState(objRS, tFld_Naiso, chkNaiso.Checked)
            SaveCheckState(objRS, tFld_KikaiKigu, chkKikaiKigu.Checked)
            SaveCheckState(objRS, tFld_NetsuZetsuen, chkNetsuZetsuen.Checked)
            SaveCheckState(objRS, tFld_DenkiTsushin, chkDenkiTsushin.Checked)
            SaveCheckState(objRS, tFld_Zoen, chkZoen.Checked)
            SaveCheckState(objRS, tFld_Sakui, chkSakui.Checked)
            SaveCheckState(objRS, tFld_Kengu, chkKengu.Checked)
            SaveCheckState(objRS, tFld_Suido, chkSuido.Checked)
            SaveCheckState(objRS, tFld_Shobo, chkShobo.Checked)
            SaveCheckState(objRS, tFld_Seiso, chkSeiso.Checked)
            SaveCheckState(objRS, tFld_Kaitai, chkKaitai.Checked)

            ' Only rdoAri is saved. On reload a stored 1 selects rdoAri and anything else selects
            ' rdoNashi, so rdoNashi's own state is never needed.
            SaveCheckState(objRS, tFld_KojiTsumiage, rdoAri.Checked)

            ' RecordUpdate is stamped with the local time on every successful save, whether the
            ' row is new or existing.
            objRS.Update("RecordUpdate", Now)
            ' An existing row keeps its InetCheckDate, while a new row gets it explicitly set to
            ' null.
            If bNewID = True Then
                objRS.Update("InetCheckDate", System.DBNull.Value)
            End If

            ' This cleanup follows the same order as in the load path.
            objRS.Close()
            CloseDBPrefCustom()
            mdlLanShare.UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return True

        Catch ex As Exception
            ' The exception path ends the same way as the load error path.
            CloseDBPrefCustom()
            mdlLanShare.UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return False

        End Try

    End Function
#End Region

#Region "基本データ処理"
    ''' <summary>
    ''' Returns True as soon as one visible basic-data control holds input: text of length one or
    ''' more, a combo selection, or a checked permit box. Hidden controls are ignored. Returns False
    ''' when every visible one is empty, and also on an exception, because the function then ends
    ''' without an explicit return value.
    ''' </summary>
    Private Function CheckInputKihonData() As Boolean

        Try
            ' The checks run in a fixed order, and the first non-empty visible field ends the
            ' method.
            If txtCorpName.Visible = True Then
                If Len(txtCorpName.Text) > 0 Then
                    Return True
                End If
            End If

            If txtApfName.Visible = True Then
                If Len(txtApfName.Text) > 0 Then
                    Return True
                End If
            End If

            If cboPost.Visible = True Then
                If Len(cboPost.Text) > 0 Then
                    Return True
                End If
            End If

            If cboMinCode.Visible = True Then
                If cboMinCode.SelectedIndex >= 0 Then
                    Return True
                End If
            End If

            ' The permit checkboxes and the permit year only count while pnlPermit is visible,
            ' whatever they contain.
            If pnlPermit.Visible = True Then
                If chkPmt0.Checked = True Then
                    Return True
                End If
                If chkPmt1.Checked = True Then
                    Return True
                End If
                If Len(txtPmtYear.Text) > 0 Then
                    Return True
                End If
            End If

            If txtPmtNo.Visible = True Then
                If Len(txtPmtNo.Text) > 0 Then
                    Return True
                End If
            End If

            If txtAddress.Visible = True Then
                If Len(txtAddress.Text) > 0 Then
                    Return True
                End If
            End If

            If txtReviewDate.Visible = True Then
                If Len(txtReviewDate.Text) > 0 Then
                    Return True
                End If
            End If

            ' Reached only when no visible field has content.
            Return False

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies values from KihonWisRec2004, Bun(0), Gengo_Ks and KessanDate into each visible
    ''' control, overwriting what it held. Hidden controls keep their values. bEdit is set only when
    ''' no exception occurs; an exception skips the rest silently.
    ''' </summary>
    Private Sub LoadWsKihonData()

        Try
            If txtCorpName.Visible = True Then
                txtCorpName.Text = KihonWisRec2004.Kaisha(0)
            End If

            If txtApfName.Visible = True Then
                txtApfName.Text = KihonWisRec2004.Shin_name(0)
            End If

            If cboPost.Visible = True Then
                cboPost.Text = KihonWisRec2004.Yaku(0)
            End If

            ' Ban(0) equal to 0 selects the first entry. A nonzero value selects the second only
            ' when it equals PrefCode, and only for a PrefCode of 12 or 23; for example PrefCode
            ' 23 with Ban(0) 23 gives index 1, and PrefCode 12 with Ban(0) 23 gives -1. A
            ' non-numeric Ban(0) leaves the combo unchanged.
            If cboMinCode.Visible = True Then
                If IsNumeric(KihonWisRec2004.Ban(0)) Then
                    If CInt(KihonWisRec2004.Ban(0)) = 0 Then
                        cboMinCode.SelectedIndex = 0
                    Else
                        If (PrefCode = 12 AndAlso CInt(KihonWisRec2004.Ban(0)) = 12) _
                            Or (PrefCode = 23 AndAlso CInt(KihonWisRec2004.Ban(0)) = 23) Then
                            cboMinCode.SelectedIndex = 1
                        Else
                            cboMinCode.SelectedIndex = -1
                        End If
                    End If
                End If
            End If

            ' Each permit box is checked only when its chk entry equals exactly &H1. Any other
            ' value unchecks it.
            If pnlPermit.Visible = True Then
                If KihonWisRec2004.chk(0) = &H1 Then
                    chkPmt0.Checked = True
                Else
                    chkPmt0.Checked = False
                End If
                If KihonWisRec2004.chk(1) = &H1 Then
                    chkPmt1.Checked = True
                Else
                    chkPmt1.Checked = False
                End If
                ' The permit year comes from Ban(1), while Ban(0) feeds the combo above.
                txtPmtYear.Text = KihonWisRec2004.Ban(1)
            End If

            If txtPmtNo.Visible = True Then
                txtPmtNo.Text = KihonWisRec2004.Gou
            End If

            ' When PrefCustomFlags(0) is 1, Jusho(0) is left out and only Jusho(1) and Jusho(2)
            ' are joined. Otherwise all three parts are joined with no separator.
            If txtAddress.Visible = True Then
                If PrefCustomFlags(0) = 1 Then
                    txtAddress.Text = KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
                Else
                    txtAddress.Text = KihonWisRec2004.Jusho(0) & KihonWisRec2004.Jusho(1) & KihonWisRec2004.Jusho(2)
                End If
            End If

            ' The date is built from Bun(0).Hi as Gengo_Ks.Bunsi(2), then Hi(0), Hi(1) and Hi(2)
            ' separated by "/". All three parts must be numeric and above zero, and the whole
            ' string must pass IsDate2.
            If txtReviewDate.Visible = True Then
                With Bun(0)
                    If IsNumeric(.Hi(0)) AndAlso .Hi(0) > 0 AndAlso _
                       IsNumeric(.Hi(1)) AndAlso .Hi(1) > 0 AndAlso _
                       IsNumeric(.Hi(2)) AndAlso .Hi(2) > 0 Then
                        ' The string built here is the same one passed to ConvertToDateFromNum, so
                        ' the validity check and the conversion always see identical input.
                        If IsDate2(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)) Then
                            txtReviewDate.Text = ConvertToDateFromNum(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2), False, False, False)
                        End If
                    End If
                End With
                ' KessanDate.DateTo(0) is used only when the textbox is still empty. Text left
                ' from earlier survives an invalid Bun date and blocks this fallback.
                If Len(txtReviewDate.Text) <= 0 Then
                    If IsDate2(KessanDate.DateTo(0)) Then
                        txtReviewDate.Text = ConvertToDateFromNum(KessanDate.DateTo(0), False, False, False)
                    End If
                End If
            End If

            ' Set only when the load above finishes without an exception.
            bEdit = True

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "対象業種チェック処理"
    ''' <summary>
    ''' Returns True when at least one of the 29 trade checkboxes saved by
    ''' SaveKeishinTeishutsuhyoData is checked. Returns False when none is checked or an exception
    ''' occurs, and the Finally block restores the cursor in every case.
    ''' </summary>
    Private Function CheckInputTaishoGyoshu() As Boolean
        Try
            'カーソルを変更
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Unlike CheckInputKihonData, this test ignores visibility, so a checked box counts
            ' even while it is hidden.
            If chkDoboku.Checked = True _
            OrElse chkKenchiku.Checked = True _
            OrElse chkDaiku.Checked = True _
            OrElse chkSakan.Checked = True _
            OrElse chkTobiDoko.Checked = True _
            OrElse chkIshi.Checked = True _
            OrElse chkYane.Checked = True _
            OrElse chkDenki.Checked = True _
            OrElse chkKan.Checked = True _
            OrElse chkTile.Checked = True _
            OrElse chkKoKozobutsu.Checked = True _
            OrElse chkTekkin.Checked = True _
            OrElse chkHoso.Checked = True _
            OrElse chkShunsetsu.Checked = True _
            OrElse chkBankin.Checked = True _
            OrElse chkGlass.Checked = True _
            OrElse chkToso.Checked = True _
            OrElse chkBosui.Checked = True _
            OrElse chkNaiso.Checked = True _
            OrElse chkKikaiKigu.Checked = True _
            OrElse chkNetsuZetsuen.Checked = True _
            OrElse chkDenkiTsushin.Checked = True _
            OrElse chkZoen.Checked = True _
            OrElse chkSakui.Checked = True _
            OrElse chkKengu.Checked = True _
            OrElse chkSuido.Checked = True _
            OrElse chkShobo.Checked = True _
            OrElse chkSeiso.Checked = True _
            OrElse chkKaitai.Checked = True Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
        Finally
            'カーソルを元に戻す
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function
#End Region

End Class
