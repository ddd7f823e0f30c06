Imports System.Runtime.InteropServices
Imports adodb
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    '機械一覧のデータを読み込む
    Private Function LoadKikaiIchiranData() As Boolean
        ' Loads the active rows of t99_KIKAIICHIRAN_SUB for the current data file into
        ' dgvKikaiIchiranData, then appends blank rows until the count of read records plus blank
        ' rows reaches lLastRow - 1. It returns False if the user cancels the lock retry, if the
        ' database will not open, if UseID is not 1 or 2, or if any exception is raised. An empty
        ' result still returns True. Padding runs on every path except an exception, so a failed
        ' load still leaves a padded grid.
        Dim strSQL As String
        ' Holds the rows of the SUB table. It is created only after OpenDBPrefCustom succeeds, and
        ' it is opened read-only. When UseID passes, it is closed before the connection closes and
        ' the lock is released.
        Dim rs As ADODB.Recordset
        ' Counts output rows starting at 1. The read loop adds one per record, and the padding
        ' loop then starts from its final value, so it decides how many blank rows follow.
        Dim r As Integer
        ' Index into dgvKikaiIchiranData.Columns for the cell-filling loop. The same index
        ' addresses both the grid column and the matching cell in myRow, because CreateCells
        ' builds the cells in column order.
        Dim c As Integer
        ' Loop variable for the padding loop. Only the number of times it runs matters, because
        ' each pass appends one row at the end of the grid.
        Dim CldIndex As Integer
        ' Target used by the padding loop. It is set from PrefCode before any reading happens, and
        ' it is set on the cancel path too, so the padding loop always has a bound.
        Dim lLastRow As Integer
        ' Numeric machine type taken from tFld_MachineType. It is set only after IsNumeric accepts
        ' the field, and it is passed with its text to ConvMachineTypeComboBox_R5.
        Dim iMachineTypeNum As Integer
        ' Shared scratch value for the ShoyuLease and SelfCheck remapping. It is assigned just
        ' before each use, so a value left from an earlier column or record is never read.
        Dim Number As Integer
        ' Text half of the machine type pair. A null tFld_MachineTypeStr becomes an empty string,
        ' so the converter never receives DBNull.
        Dim strTmpValue As String
        ' Result flag. It starts True, and only the cancel, open-failure and unsupported-UseID
        ' paths set it to False. Nothing sets it back to True, so one failure decides the return
        ' value.
        Dim bRet As Boolean
        ' Local Boolean that starts False on every call. This method never assigns it directly; it
        ' only passes it to the Conv... functions and tests it before the save call.
        Dim bFixTxt As Boolean
        ' Set only when the user cancels the lock prompt. It then makes the method skip opening
        ' and reading entirely, but the padding loop and CheckRowStateAll still run.
        Dim bConv As Boolean
        ' Scratch strings that hand field text to the Conv... functions. A null field is always
        ' passed as an empty string, never as DBNull.
        Dim strTemp1 As String
        Dim strTemp2 As String
        Dim strTemp3 As String
        ' Holds the text of tFld_HaiGas so the chain of exact string comparisons reads the field
        ' only once per record.
        Dim strShubetsuKikaku As String
        ' Return value of LockPrefCustomMDB. It is declared Long, and the only test applied to it
        ' is whether it is zero or less.
        Dim lngRtn As Long
        ' The button chosen in the reconnect prompt. Only OK leads to another lock attempt.
        Dim iRet As System.Windows.Forms.DialogResult
        ' One row per record. It is built and filled off-grid and handed to the grid only after
        ' every column has been handled.
        Dim myRow As DataGridViewRow
        ' Data file ID read before the query. It is passed, together with CustID, to whichever
        ' DeleteOldData routine matches PrefCode.
        Dim dXlsFileId As Double
        ' Gate for the DeleteOldData block after the read. It is reset to False before each read.
        Dim bExistID As Boolean

        ' Any exception from locking, opening, reading a field or a conversion call jumps to the
        ' Catch block. That block closes and unlocks without checking what was actually opened.
        Try


            ' Both flags are set here explicitly because each later step tests them to decide
            ' whether to continue.
            bConv = False
            bRet = True
            ' Form-level flag that is cleared at the start of every load.
            bBigDumpCar = False
            ' The wait cursor is reset on both the normal path and the exception path.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The data path is refreshed before the first lock call, in the same order
            ' SaveKikaiIchiranKihonISOData uses.
            gstrDataPath = DataFolderPath    'Ver2006.04 データパスの取得
            ' First lock attempt. If it succeeds, the retry prompt below is never shown.
            lngRtn = LockPrefCustomMDB()
            ' A return value of zero or less counts as a failed lock. The loop retries until the
            ' lock succeeds or the user picks Cancel. On Cancel, UnLockPrefCustomMDB is still
            ' called, and bConv then skips the whole copy block.
            If lngRtn <= 0 Then
                ' Do ... Loop While tests its condition at the bottom, so the prompt appears at
                ' least once after a failed first attempt.
                Do
                    ' Any result other than OK, including closing the box, takes the cancel
                    ' branch.
                    iRet = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If iRet <> System.Windows.Forms.DialogResult.OK Then
                        'キャンセルの場合
                        Call UnLockPrefCustomMDB()
                        ' Setting bConv here skips the whole copy block. A database that was never
                        ' locked is therefore never opened.
                        bConv = True
                        ' The method will return False, even though the grid still receives its
                        ' blank rows.
                        bRet = False
                        ' Leaves the retry loop at once, so no further lock attempt is made after
                        ' a cancel.
                        Exit Do
                    End If
                    ' Retries the lock after the user pressed OK. A value of zero or less loops
                    ' back to the prompt.
                    lngRtn = LockPrefCustomMDB()
                Loop While lngRtn <= 0
            End If

            '第８版 2013.03.15
            Select Case PrefCode
                ' Code 43 pads to one row more than every other code.
                Case 43   '福岡県
                    lLastRow = 16
                Case Else
                    ' Default target for all codes other than 43. For example, with no records
                    ' read, r stays 1 and the loop adds 14 blank rows.
                    lLastRow = 15
            End Select

            ' r starts at 1 and goes up by one for each record, so after the read it equals the
            ' record count plus one.
            r = 1   '出力開始行

            'データのコピー  ***************************************************************
            If Not bConv Then

                ' If the open fails, the lock is released here and bRet skips the read. The method
                ' then returns False after padding.
                If OpenDBPrefCustom() = False Then
                    ' Only the lock is released on this path. bRet then skips both the query and
                    ' the DeleteOldData block.
                    Call UnLockPrefCustomMDB()
                    bRet = False
                End If

                ' Reached only when the open succeeded. Everything inside assumes CNPrefCustom is
                ' connected.
                If bRet Then
                    'レコードセットのオブジェクトを作成
                    rs = New ADODB.Recordset
                    ' Cleared before the read, so the DeleteOldData block below needs the flag to
                    ' be True for this load.
                    bExistID = False
                    ' dXlsFileId is used only by the DeleteOldData calls below.
                    dXlsFileId = GetDataFileID()
                    'データを読み込む
                    'データＩＤを使用する自治体の場合
                    If UseID = 1 Or UseID = 2 Then
                        ' The text after MakeWHERESection begins with " AND", so that call must
                        ' return a clause that already holds a WHERE condition. Rows with disabled
                        ' other than 0 are never loaded. vno sets the order of the grid rows.
                        strSQL = "SELECT * FROM t99_KIKAIICHIRAN_SUB" & MakeWHERESection(DataFileIDStr) & " AND disabled = 0 ORDER BY vno"
                        ' The recordset is read-only, so edits in the grid are never written back
                        ' through it. Saving goes through SaveKikaiIchiranData.
                        rs.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
                    Else
                        'データＩＤを使用しない自治体の場合
                        Call CloseDBPrefCustom()
                        ' UseID values other than 1 and 2 close and unlock here, because the close
                        ' and unlock after the read loop sit inside the next bRet test and are
                        ' skipped.
                        Call UnLockPrefCustomMDB()
                        ' The recordset was created but never opened. Turning bRet off here also
                        ' stops rs.Close from being called on it.
                        bRet = False
                    End If

                    ' Guards the read and the rs.Close call, so both run only when the query was
                    ' actually opened.
                    If bRet Then
                        'データがある場合実行
                        If Not rs.BOF And Not rs.EOF Then
                            ' Both BOF and EOF are False, so at least one row exists and MoveFirst
                            ' is valid. The Do Until loop then reads up to EOF.
                            rs.MoveFirst()
                            Do Until rs.EOF
                                '捨て用変数を初期化
                                strTemp1 = ""
                                strTemp2 = ""
                                strTemp3 = ""

                                ' CreateCells gives the row the grid's own column layout. Cells
                                ' are then matched to fields by column Name, so the column order
                                ' does not matter. A column whose Name matches no Case stays
                                ' Nothing.
                                myRow = New DataGridViewRow
                                ' The row is shaped from the grid's current columns. Any column
                                ' added to the grid later gets a cell here automatically, but it
                                ' stays Nothing until a Case handles it.
                                myRow.CreateCells(dgvKikaiIchiranData)
                                ' Visits every grid column once per record, so each record costs
                                ' one full pass over the Select Case.
                                For c = 0 To dgvKikaiIchiranData.Columns.Count - 1
                                    ' Inside the With block, every .Value below refers to this
                                    ' record's cell for column c.
                                    With myRow.Cells(c)
                                        ' Column names are matched against the sCol... constants.
                                        ' Two columns with the same Name would both receive the
                                        ' same field.
                                        Select Case dgvKikaiIchiranData.Columns(c).Name
                                            Case sColNo
                                                ' Each field is checked with IsDBNull before any
                                                ' conversion, because CType on DBNull would throw
                                                ' and send the load to Catch.
                                                If Not IsDBNull(rs.Fields(tFld_No).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_No).Value) Then
                                                        ' Stored as an Integer, so the No column sorts and
                                                        ' compares as a number in the grid.
                                                        .Value = CType(rs.Fields(tFld_No).Value, Integer)
                                                    End If
                                                End If
                                            Case sColMachineTypeName
                                                ' The machine type is converted only when its number
                                                ' is present and numeric. Otherwise the cell stays
                                                ' Nothing, whatever the text field holds.
                                                If Not IsDBNull(rs.Fields(tFld_MachineType).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_MachineType).Value) Then
                                                        iMachineTypeNum = rs.Fields(tFld_MachineType).Value
                                                        If Not IsDBNull(rs.Fields(tFld_MachineTypeStr).Value) Then
                                                            strTmpValue = rs.Fields(tFld_MachineTypeStr).Value
                                                        Else
                                                            strTmpValue = ""
                                                        End If
                                                        ' The machine type number and its text are converted
                                                        ' together. Null text is passed as an empty string.
                                                        .Value = ConvMachineTypeComboBox_R5(iMachineTypeNum, strTmpValue)
                                                    End If
                                                End If
                                            Case sColMaker
                                                If Not IsDBNull(rs.Fields(tFld_Maker).Value) Then
                                                    ' Plain text columns copy the field as a String with
                                                    ' no trimming or conversion. Every CType(...,
                                                    ' String) case below follows the same pattern.
                                                    .Value = CType(rs.Fields(tFld_Maker).Value, String)
                                                End If
                                            Case sColModel
                                                If Not IsDBNull(rs.Fields(tFld_Model).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Model).Value, String)
                                                End If
                                            Case sColSerialNum
                                                If Not IsDBNull(rs.Fields(tFld_SerialNum).Value) Then
                                                    .Value = CType(rs.Fields(tFld_SerialNum).Value, String)
                                                End If
                                            Case sColSyoyu
                                                If Not IsDBNull(rs.Fields(tFld_ShoyuLease).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_ShoyuLease).Value) Then
                                                        ' The numeric code is copied into Number so that the
                                                        ' chain of comparisons below reads the field only
                                                        ' once.
                                                        Number = rs.Fields(tFld_ShoyuLease).Value
                                                        ' Code 28 keeps 0 to 3, maps 4 to 3, maps 5 to 7 to
                                                        ' 1, and maps anything else to 0. Other codes keep 0
                                                        ' to 2, map 3 and 4 to 2, map 5 to 7 to 1, and map
                                                        ' anything else to 0. For example, a stored 4 shows
                                                        ' as 3 for code 28 and as 2 elsewhere.
                                                        If PrefCode = 28 Then
                                                            '和歌山の場合
                                                            If Number = 4 Then
                                                                ' The test for 4 comes before the range test, which
                                                                ' is why code 28 shows 3 for a stored 4 instead of
                                                                ' keeping the 4.
                                                                .Value = 3
                                                            Else
                                                                If Number = 0 Or Number = 1 Or Number = 2 Or Number = 3 Then
                                                                    .Value = Number
                                                                Else
                                                                    ' Codes 5, 6 and 7 collapse to 1 under both
                                                                    ' branches, so after loading these stored values can
                                                                    ' no longer be told apart.
                                                                    If Number = 5 Or Number = 6 Or Number = 7 Then
                                                                        .Value = 1
                                                                    Else
                                                                        .Value = 0
                                                                    End If
                                                                End If
                                                            End If
                                                        Else
                                                            ' Outside code 28, only 0, 1 and 2 pass through
                                                            ' unchanged. The grid therefore never shows 3 or
                                                            ' above for this column.
                                                            If Number = 0 Or Number = 1 Or Number = 2 Then
                                                                .Value = Number
                                                            Else
                                                                If Number = 3 Or Number = 4 Then
                                                                    .Value = 2
                                                                Else
                                                                    If Number = 5 Or Number = 6 Or Number = 7 Then
                                                                        .Value = 1
                                                                    Else
                                                                        ' Catch-all: negative numbers and numbers above 7
                                                                        ' become 0 rather than being left empty.
                                                                        .Value = 0
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Case sColGetDate
                                                ' Dates are passed through ConvertToDateFromNumShort
                                                ' as text. The cell therefore holds whatever that
                                                ' function returns, not a Date value.
                                                If Not IsDBNull(rs.Fields(tFld_GetDate).Value) Then
                                                    ' The stored value is converted to a string before
                                                    ' date conversion, and a null field leaves the cell
                                                    ' empty. The other date columns follow the same
                                                    ' rule.
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_GetDate).Value, String))
                                                End If
                                            Case sColLeaseStart
                                                If Not IsDBNull(rs.Fields(tFld_LeaseStart).Value) Then
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_LeaseStart).Value, String))
                                                End If
                                            Case sColLeaseEnd
                                                If Not IsDBNull(rs.Fields(tFld_LeaseEnd).Value) Then
                                                    ' The LeaseEnd cell is first filled from the raw
                                                    ' field. For codes 23, 21 and 105 the block just
                                                    ' below overwrites it.
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_LeaseEnd).Value, String))
                                                End If
                                                '**********中部県域  H27 *************
                                                If PrefCode = 23 Or PrefCode = 21 Or PrefCode = 105 Then
                                                    If Not IsDBNull(rs.Fields(tFld_LeaseEnd).Value) Then
                                                        strTemp1 = CType(rs.Fields(tFld_LeaseEnd).Value, String)
                                                    Else
                                                        strTemp1 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_ExpiryDate).Value) Then
                                                        strTemp2 = CType(rs.Fields(tFld_ExpiryDate).Value, String)
                                                    Else
                                                        strTemp2 = ""
                                                    End If
                                                    ' bFixTxt is passed to ConvLeaseEnd_ChubuH27 each
                                                    ' time, and nothing in this method resets it between
                                                    ' records.
                                                    .Value = ConvertToDateFromNumShort(ConvLeaseEnd_ChubuH27(strTemp1, strTemp2, bFixTxt))
                                                End If
                                                '************************************
                                            Case sColCheckPeriod
                                                ' For the listed codes, the stored text is shown
                                                ' unchanged. Code 103 shows the converted date only
                                                ' when IsDate2 accepts it, and the raw text
                                                ' otherwise. Every other code always shows the
                                                ' converted value.
                                                If Not IsDBNull(rs.Fields(tFld_CheckPeriod).Value) Then
                                                    '八王子市、中野市、吹田市、高槻市、尼崎市、奈良、徳島、三重県(H22.7)
                                                    If PrefCode = 40 Or PrefCode = 43 Or PrefCode = 11 Or PrefCode = 33 _
                                                        Or PrefCode = 15 Or PrefCode = 45 Or PrefCode = 36 Then
                                                        ' For these seven codes the check period is free
                                                        ' text, so it is shown unchanged with no date
                                                        ' conversion.
                                                        .Value = CType(rs.Fields(tFld_CheckPeriod).Value, String)
                                                    Else
                                                        If PrefCode = 103 Then '熊本（第10版)
                                                            ' For code 103 the conversion runs twice: first to
                                                            ' test whether the result is a date, then again to
                                                            ' assign it.
                                                            If IsDate2(ConvertToDateFromNumShort(CType(rs.Fields(tFld_CheckPeriod).Value, String))) Then
                                                                .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_CheckPeriod).Value, String))
                                                            Else
                                                                .Value = CType(rs.Fields(tFld_CheckPeriod).Value, String)
                                                            End If
                                                        Else
                                                            ' Every code not listed above always receives the
                                                            ' converted text, even when the stored value is not
                                                            ' a date.
                                                            .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_CheckPeriod).Value, String))
                                                        End If
                                                    End If
                                                End If
                                            Case sColJidoKoshin
                                                If Not IsDBNull(rs.Fields(tFld_JidoKoshin).Value) Then
                                                    ' The numeric test guards the Integer conversion.
                                                    ' Non-numeric text leaves the cell empty instead of
                                                    ' raising an error into the Catch block.
                                                    If IsNumeric(rs.Fields(tFld_JidoKoshin).Value) Then
                                                        ' Integer value for this column, in contrast to the
                                                        ' "1"/"2" strings used by the flag columns further
                                                        ' down.
                                                        .Value = CType(rs.Fields(tFld_JidoKoshin).Value, Integer)
                                                    End If
                                                End If
                                            Case sColAttachment
                                                If Not IsDBNull(rs.Fields(tFld_Attachment).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Attachment).Value, String)
                                                End If
                                            Case sColWeight
                                                If Not IsDBNull(rs.Fields(tFld_Weight).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Weight).Value, String)
                                                End If
                                            Case sColBucket
                                                If Not IsDBNull(rs.Fields(tFld_Bucket).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Bucket).Value, String)
                                                End If
                                            Case sColExpiryDate
                                                If Not IsDBNull(rs.Fields(tFld_ExpiryDate).Value) Then
                                                    ' Expiry date follows the same text-to-short-date
                                                    ' rule as the acquisition and lease dates.
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_ExpiryDate).Value, String))
                                                End If
                                            Case sColSelfCheck
                                                If Not IsDBNull(rs.Fields(tFld_SelfCheck).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_SelfCheck).Value) Then
                                                        ' The numeric self-check code is copied before it is
                                                        ' remapped per code.
                                                        Number = rs.Fields(tFld_SelfCheck).Value
                                                        ' Codes 106 and 36 turn 1 into 0 and keep 0 and 2 to
                                                        ' 4, so 1 never appears in their cells. Other codes
                                                        ' map 3 and 4 to 1, keep 0 to 2, and map anything
                                                        ' else to 0.
                                                        If PrefCode = 106 Or PrefCode = 36 Then
                                                            ' For codes 106 and 36 the test for 1 runs first, so
                                                            ' a stored 1 becomes 0 before the 0 to 4 range test
                                                            ' is reached.
                                                            If Number = 1 Then
                                                                .Value = 0
                                                            Else
                                                                ' For example, a stored 3 stays 3 for codes 106 and
                                                                ' 36, while the else branch below shows the same 3
                                                                ' as 1.
                                                                If Number >= 0 And Number <= 4 Then
                                                                    .Value = Number
                                                                Else
                                                                    .Value = 0
                                                                End If
                                                            End If
                                                        Else
                                                            If Number = 3 Or Number = 4 Then
                                                                .Value = 1
                                                            Else
                                                                If Number = 0 Or Number = 1 Or Number = 2 Then
                                                                    .Value = Number
                                                                Else
                                                                    ' Negative numbers and numbers above 4 (above 2
                                                                    ' after the remapping) fall through to 0.
                                                                    .Value = 0
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Case sColBiko
                                                If Not IsDBNull(rs.Fields(tFld_Biko).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Biko).Value, String)
                                                End If
                                            Case sColJishuKensaKishu
                                                If Not IsDBNull(rs.Fields(tFld_JishuKensaKishu).Value) Then
                                                    ' Filled from the raw field first. For code 9 the
                                                    ' block below replaces it.
                                                    .Value = CType(rs.Fields(tFld_JishuKensaKishu).Value, String)
                                                End If
                                                'H27変更対応　福岡県
                                                If PrefCode = 9 Then    '*仮に栃木で
                                                    If Not IsDBNull(rs.Fields(tFld_JishuKensaKishu).Value) Then
                                                        strTemp1 = CType(rs.Fields(tFld_JishuKensaKishu).Value, String)  '特定自主検査機種(車上)
                                                    Else
                                                        strTemp1 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_MachineName).Value) Then
                                                        strTemp2 = CType(rs.Fields(tFld_MachineName).Value, String) '車両積載用作業車
                                                    Else
                                                        strTemp2 = ""
                                                    End If
                                                    .Value = ConvMachineName_TochigiH27(strTemp1, strTemp2, bFixTxt)
                                                End If
                                            Case sColLeaseType
                                                If Not IsDBNull(rs.Fields(tFld_LeaseType).Value) Then
                                                    .Value = CType(rs.Fields(tFld_LeaseType).Value, String)
                                                End If
                                            Case sColMoushidesho
                                                If Not IsDBNull(rs.Fields(tFld_Moushidesho).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_Moushidesho).Value) Then
                                                        .Value = CType(rs.Fields(tFld_Moushidesho).Value, Integer)
                                                    End If
                                                End If
                                            Case sColShubetsuKikaku
                                                ' Each branch combines tFld_ShubetsuKikaku with a
                                                ' different companion field before conversion. Code
                                                ' 1 uses Bucket and Weight, code 20 uses Attachment,
                                                ' and codes 16 and 5 use Biko. All other codes show
                                                ' the raw text, and leave the cell empty when it is
                                                ' null.
                                                If PrefCode = 1 Then  '*Ver.1.8.7 北海道　構造規格
                                                    ' Each input is read with its own IsDBNull check, so
                                                    ' one null field does not stop the other two from
                                                    ' being passed.
                                                    If Not IsDBNull(rs.Fields(tFld_ShubetsuKikaku).Value) Then  '種別・規格 2011/6/8追加
                                                        strTemp1 = CType(rs.Fields(tFld_ShubetsuKikaku).Value, String)
                                                    Else
                                                        strTemp1 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_Bucket).Value) Then
                                                        strTemp2 = CType(rs.Fields(tFld_Bucket).Value, String)
                                                    Else
                                                        strTemp2 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_Weight).Value) Then
                                                        strTemp3 = CType(rs.Fields(tFld_Weight).Value, String)
                                                    Else
                                                        strTemp3 = ""
                                                    End If
                                                    ' Code 1 combines three fields into this one cell.
                                                    ' The Bucket and Weight columns still show their own
                                                    ' raw values in their own Case branches.
                                                    .Value = ConvShubetsuKikaku_HokkaidoH27(strTemp1, strTemp2, strTemp3, bFixTxt)
                                                    '第９版　2013.02.08　長野市は添付書類を置く（北海道で使わない位置に設置）
                                                ElseIf PrefCode = 20 Then  '長野市は省略なのか？　種別・規格　を呼び出す
                                                    If Not IsDBNull(rs.Fields(tFld_ShubetsuKikaku).Value) Then  '種別・規格 2011/6/8追加
                                                        strTemp1 = CType(rs.Fields(tFld_ShubetsuKikaku).Value, String)
                                                    Else
                                                        strTemp1 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_Attachment).Value) Then  'ヴァージョンアップによってフィールドが違う
                                                        strTemp2 = CType(rs.Fields(tFld_Attachment).Value, String)
                                                    Else
                                                        strTemp2 = ""
                                                    End If
                                                    ' Code 20 pairs the type/spec text with
                                                    ' tFld_Attachment.
                                                    .Value = ConvShubetsuKikaku_NaganoH27(strTemp1, strTemp2, bFixTxt)
                                                ElseIf PrefCode = 16 Or PrefCode = 5 Then
                                                    If Not IsDBNull(rs.Fields(tFld_ShubetsuKikaku).Value) Then  '種別・規格 2011/6/8追加
                                                        strTemp1 = CType(rs.Fields(tFld_ShubetsuKikaku).Value, String)
                                                    Else
                                                        strTemp1 = ""
                                                    End If
                                                    If Not IsDBNull(rs.Fields(tFld_Biko).Value) Then  'ヴァージョンアップによってフィールドが違う
                                                        strTemp2 = CType(rs.Fields(tFld_Biko).Value, String)
                                                    Else
                                                        strTemp2 = ""
                                                    End If
                                                    ' Codes 16 and 5 share one conversion, and it reads
                                                    ' tFld_Biko as its second input.
                                                    .Value = ConvShubetsuKikaku_ToyamaH27(strTemp1, strTemp2, bFixTxt)
                                                    'ここまで
                                                Else
                                                    If Not IsDBNull(rs.Fields(tFld_ShubetsuKikaku).Value) Then
                                                        ' Codes that use no conversion show the raw text,
                                                        ' and the cell stays Nothing when the field is null.
                                                        .Value = CType(rs.Fields(tFld_ShubetsuKikaku).Value, String)
                                                    End If
                                                End If
                                            Case sColCheckName
                                                ' Any number other than 1, including 0, shows as
                                                ' "2". The value is stored as the string "1" or "2",
                                                ' not as an integer, and non-numeric text leaves the
                                                ' cell empty. The other two-state flag columns below
                                                ' follow the same rule.
                                                If Not IsDBNull(rs.Fields(tFld_Check).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_Check).Value) Then
                                                        ' CInt is applied only after IsNumeric succeeds. A
                                                        ' numeric text such as "1" therefore also counts as
                                                        ' the flag being set.
                                                        If CInt(rs.Fields(tFld_Check).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            ' This column is never filled here, so it stays
                                            ' Nothing on loaded rows.
                                            Case sColPromiseName
                                                '複数の市で使用している項目（Do Nothing)
                                            Case sColTeihoHani
                                                ' Text columns from here on copy the field unchanged
                                                ' when it is not null.
                                                If Not IsDBNull(rs.Fields(tFld_TeitohoHani).Value) Then
                                                    .Value = CType(rs.Fields(tFld_TeitohoHani).Value, String)
                                                End If
                                            Case sColAbirity
                                                If Not IsDBNull(rs.Fields(tFld_Abirity).Value) Then
                                                    .Value = CType(rs.Fields(tFld_Abirity).Value, String)
                                                End If
                                            Case sColKikaiSonryoKubun
                                                If Not IsDBNull(rs.Fields(tFld_KikaiSonryoKubun).Value) Then
                                                    .Value = CType(rs.Fields(tFld_KikaiSonryoKubun).Value, String)
                                                End If
                                            Case sColSonryoCode1Name
                                                If Not IsDBNull(rs.Fields(tFld_SonryoCode1).Value) Then
                                                    .Value = CType(rs.Fields(tFld_SonryoCode1).Value, String)
                                                End If
                                            Case sColSonryoCode2Name
                                                If Not IsDBNull(rs.Fields(tFld_SonryoCode2).Value) Then
                                                    .Value = CType(rs.Fields(tFld_SonryoCode2).Value, String)
                                                End If
                                                '*******奈良市、和歌山市
                                            Case sColSonryoCode3Name
                                                If Not IsDBNull(rs.Fields(tFld_SonryoCode3).Value) Then
                                                    .Value = CType(rs.Fields(tFld_SonryoCode3).Value, String)
                                                End If
                                                '******************
                                            Case sColHaiGas
                                                ' Only exact text matches count, giving 1 to 4 in
                                                ' the order tested, so "第2次基準" becomes 3. Any other
                                                ' text becomes 0, while a null field leaves the cell
                                                ' empty.
                                                If Not IsDBNull(rs.Fields(tFld_HaiGas).Value) Then
                                                    ' The field is read as a String, so the comparisons
                                                    ' below are case- and width-sensitive exact matches.
                                                    strShubetsuKikaku = CType(rs.Fields(tFld_HaiGas).Value, String)
                                                    '第８版  2013.03.15
                                                    If strShubetsuKikaku = "規制対象外" Then
                                                        .Value = 1
                                                    Else
                                                        If strShubetsuKikaku = "第1次基準" Then
                                                            .Value = 2
                                                        Else
                                                            If strShubetsuKikaku = "第2次基準" Then
                                                                .Value = 3
                                                            Else
                                                                If strShubetsuKikaku = "オフ、第3次基準" Then
                                                                    .Value = 4
                                                                Else
                                                                    ' Any non-empty text outside the four known labels,
                                                                    ' including extra spaces, becomes 0 instead of
                                                                    ' staying empty.
                                                                    .Value = 0
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Case sColMachineName
                                                If Not IsDBNull(rs.Fields(tFld_MachineName).Value) Then
                                                    .Value = CType(rs.Fields(tFld_MachineName).Value, String)
                                                End If
                                            Case sColSelfCheckNo
                                                If Not IsDBNull(rs.Fields(tFld_SelfCheckNo).Value) Then
                                                    .Value = CType(rs.Fields(tFld_SelfCheckNo).Value, String)
                                                End If
                                            Case sColCheckTargetName
                                                If Not IsDBNull(rs.Fields(tFld_CheckTarget).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_CheckTarget).Value) Then
                                                        ' Same two-state rule as the check column: 1 gives
                                                        ' "1", and any other number gives "2".
                                                        If CInt(rs.Fields(tFld_CheckTarget).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColOnRoad
                                                If Not IsDBNull(rs.Fields(tFld_OnRoad).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_OnRoad).Value) Then
                                                        ' Stored as an Integer, unlike the two-state flag
                                                        ' columns, which store strings.
                                                        .Value = CType(rs.Fields(tFld_OnRoad).Value, Integer)
                                                    End If
                                                End If
                                            Case sColUserName
                                                If Not IsDBNull(rs.Fields(tFld_UserName).Value) Then
                                                    .Value = CType(rs.Fields(tFld_UserName).Value, String)
                                                End If
                                            Case sColCheckCorpName
                                                If Not IsDBNull(rs.Fields(tFld_CheckCorpName).Value) Then
                                                    .Value = CType(rs.Fields(tFld_CheckCorpName).Value, String)
                                                End If
                                            Case sColCheckRecord
                                                '******分かりにくいが、ここでデータ登録をしております***********
                                                If Not IsDBNull(rs.Fields(tFld_CheckRecord).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_CheckRecord).Value) Then
                                                        ' Integer value when the field is numeric. A
                                                        ' non-numeric value leaves the cell empty.
                                                        .Value = CType(rs.Fields(tFld_CheckRecord).Value, Integer)
                                                    End If
                                                End If
                                                '*************************************************************
                                            Case sColCheckPromise
                                                If Not IsDBNull(rs.Fields(tFld_CheckPromise).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_CheckPromise).Value) Then
                                                        If CInt(rs.Fields(tFld_CheckPromise).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColTakePicDate
                                                If Not IsDBNull(rs.Fields(tFld_TakePicDate).Value) Then
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_TakePicDate).Value, String))
                                                End If
                                            Case sColMachineNum
                                                If Not IsDBNull(rs.Fields(tFld_MachineNum).Value) Then
                                                    .Value = CType(rs.Fields(tFld_MachineNum).Value, String)
                                                End If
                                            Case sColCheckSubmitPic
                                                If Not IsDBNull(rs.Fields(tFld_CheckSubmitPic).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_CheckSubmitPic).Value) Then
                                                        If CInt(rs.Fields(tFld_CheckSubmitPic).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                                '*************************************************************
                                            Case sColGetDateNoDayFlag
                                                ' Start-date and end-date flags keep 1 and 3 and
                                                ' turn everything else into "2". The check-date,
                                                ' expiry and dump-truck flags have only two states,
                                                ' so a stored 3 shows there as "2".
                                                If Not IsDBNull(rs.Fields(tFld_GetDateNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_GetDateNoDayFlag).Value) Then
                                                        ' Three-state date flag. For example, a stored 3
                                                        ' shows as "3" and a stored 0 shows as "2".
                                                        If CInt(rs.Fields(tFld_GetDateNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        ElseIf CInt(rs.Fields(tFld_GetDateNoDayFlag).Value) = 3 Then
                                                            .Value = "3"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColLeaseStartNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_LeaseStartNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_LeaseStartNoDayFlag).Value) Then
                                                        If CInt(rs.Fields(tFld_LeaseStartNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        ElseIf CInt(rs.Fields(tFld_LeaseStartNoDayFlag).Value) = 3 Then
                                                            .Value = "3"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColLeaseEndNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_LeaseEndNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_LeaseEndNoDayFlag).Value) Then
                                                        If CInt(rs.Fields(tFld_LeaseEndNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        ElseIf CInt(rs.Fields(tFld_LeaseEndNoDayFlag).Value) = 3 Then
                                                            .Value = "3"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColCheckDateNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_CheckDateNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_CheckDateNoDayFlag).Value) Then
                                                        ' Two-state date flag: a stored 3 shows here as "2",
                                                        ' while the start-date flag above would keep it as
                                                        ' "3".
                                                        If CInt(rs.Fields(tFld_CheckDateNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColExpiryDateNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_ExpiryDateNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_ExpiryDateNoDayFlag).Value) Then
                                                        If CInt(rs.Fields(tFld_ExpiryDateNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColAboutLease
                                                If Not IsDBNull(rs.Fields(tFld_AboutLease).Value) Then
                                                    ' Lease notes are copied as text and take part in
                                                    ' the line-break normalisation after the Select.
                                                    .Value = CType(rs.Fields(tFld_AboutLease).Value, String)
                                                End If
                                                '*************************************************************
                                            Case sColZennenShinsa
                                                '******　松江市　********************************************
                                                If Not IsDBNull(rs.Fields(tFld_ZennenShinsa).Value) Then
                                                    ' The numeric check comes before both branches, so
                                                    ' non-numeric text leaves the cell empty for every
                                                    ' code.
                                                    If IsNumeric(rs.Fields(tFld_ZennenShinsa).Value) Then
                                                        ' Code 26 stores the integers 1, 2 or 0, while other
                                                        ' codes store the strings "1" or "2". The blank-row
                                                        ' defaults below follow the same split: integer 0
                                                        ' for code 26 and "2" for code 38.
                                                        If PrefCode = 26 Then  'H27 変更
                                                            ' For example, under code 26 a stored 5 becomes the
                                                            ' integer 0. Under any other code a stored 0 becomes
                                                            ' the string "2".
                                                            If CInt(rs.Fields(tFld_ZennenShinsa).Value) = 1 Then
                                                                .Value = 1
                                                            ElseIf CInt(rs.Fields(tFld_ZennenShinsa).Value) = 2 Then
                                                                .Value = 2
                                                            Else
                                                                .Value = 0
                                                            End If
                                                        Else
                                                            If CInt(rs.Fields(tFld_ZennenShinsa).Value) = 1 Then
                                                                .Value = "1"
                                                            Else
                                                                .Value = "2"
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                                '*************************************************************
                                            Case sColMaxLoad
                                                'Ver1.6.9 高所　定格荷重
                                                If Not IsDBNull(rs.Fields(tFld_MaxLoad).Value) Then
                                                    ' Load and weight values are copied as text with no
                                                    ' numeric check, so units or other characters typed
                                                    ' into them survive the load.
                                                    .Value = CType(rs.Fields(tFld_MaxLoad).Value, String)
                                                End If
                                            Case sColCarWeight
                                                'Ver1.6.9 高所　車体重量
                                                If Not IsDBNull(rs.Fields(tFld_CarWeight).Value) Then
                                                    .Value = CType(rs.Fields(tFld_CarWeight).Value, String)
                                                End If
                                            Case sColLiftLoad
                                                'Ver1.6.9 高所　定格荷重＋作業床の最大積載荷重
                                                If Not IsDBNull(rs.Fields(tFld_LiftLoad).Value) Then
                                                    .Value = CType(rs.Fields(tFld_LiftLoad).Value, String)
                                                End If
                                                '********札幌からの変更依頼 2010/11/05**************************
                                            Case sColNewCheckOnly
                                                If Not IsDBNull(rs.Fields(tFld_ShinkiKeisai).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_ShinkiKeisai).Value) Then
                                                        ' Same two-state rule as the other flag columns. The
                                                        ' blank rows added for code 12 default this column
                                                        ' to "2" as well.
                                                        If CInt(rs.Fields(tFld_ShinkiKeisai).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                                '****************************************************************
                                            Case sColShinsa
                                                If Not IsDBNull(rs.Fields(tFld_Shinsya).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_Shinsya).Value) Then
                                                        If CInt(rs.Fields(tFld_Shinsya).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColDumpTruckRegDate
                                                If Not IsDBNull(rs.Fields(tFld_DumpTruckRegDate).Value) Then
                                                    ' Dump-truck dates use the same conversion as every
                                                    ' other date column.
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_DumpTruckRegDate).Value, String))
                                                End If
                                            Case sColDumpTruckExpiry
                                                If Not IsDBNull(rs.Fields(tFld_DumpTruckExpiryDate).Value) Then
                                                    .Value = ConvertToDateFromNumShort(CType(rs.Fields(tFld_DumpTruckExpiryDate).Value, String))
                                                End If
                                            Case sColDumpTruckRegDateNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_DumpTruckRegDateNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_DumpTruckRegDateNoDayFlag).Value) Then
                                                        ' Two-state flag for the dump-truck registration
                                                        ' date, so any value other than 1 shows as "2".
                                                        If CInt(rs.Fields(tFld_DumpTruckRegDateNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColDumpTruckExpiryDateNoDayFlag
                                                If Not IsDBNull(rs.Fields(tFld_DumpTruckExpiryDateNoDayFlag).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_DumpTruckExpiryDateNoDayFlag).Value) Then
                                                        If CInt(rs.Fields(tFld_DumpTruckExpiryDateNoDayFlag).Value) = 1 Then
                                                            .Value = "1"
                                                        Else
                                                            .Value = "2"
                                                        End If
                                                    End If
                                                End If
                                            Case sColHyojiNum
                                                If Not IsDBNull(rs.Fields(tFld_HyojiNum).Value) Then
                                                    ' Text copy with no conversion.
                                                    .Value = CType(rs.Fields(tFld_HyojiNum).Value, String)
                                                End If
                                            Case sColJikaEigyou
                                                If Not IsDBNull(rs.Fields(tFld_JikaEigyo).Value) Then
                                                    If IsNumeric(rs.Fields(tFld_JikaEigyo).Value) Then
                                                        ' Integer value when the field is numeric.
                                                        .Value = CType(rs.Fields(tFld_JikaEigyo).Value, Integer)
                                                    End If
                                                End If
                                        End Select
                                        ' This runs for every column, including ones that no Case
                                        ' filled, so Nothing must be skipped before calling
                                        ' ToString. Any bare LF in the text becomes vbNewLine (CR
                                        ' LF), whatever type the cell value has.
                                        If Not .Value Is Nothing Then
                                            ' Only values that contain an LF are rewritten. Other
                                            ' values keep their original type, such as Integer.
                                            If .Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then
                                                ' CRLF is first reduced to LF so that existing pairs
                                                ' are not doubled. For example, "a" CRLF "b" becomes
                                                ' "a" LF "b" and then "a" CRLF "b" again, while "a"
                                                ' LF "b" becomes "a" CRLF "b".
                                                .Value = Replace(Replace(.Value.ToString, vbCrLf, vbLf), vbLf, vbNewLine)
                                            End If
                                        End If
                                    End With
                                Next
                                ' AddRange appends after any rows already in the grid, because the
                                ' grid is not cleared in this method.
                                dgvKikaiIchiranData.Rows.AddRange(myRow)
                                ' Moves to the next record. Without this call, EOF would never be
                                ' reached and the loop would not end.
                                rs.MoveNext()
                                ' After the last record, r equals the number of records read plus
                                ' one.
                                r = r + 1
                            Loop
                        End If
                        ' The lock is held for the whole read. It is released only after the
                        ' recordset and connection are closed.
                        rs.Close()
                        ' The connection is closed only after the recordset has been closed above.
                        Call CloseDBPrefCustom()
                        ' 一覧表データベースとの接続を解放する
                        Call UnLockPrefCustomMDB()
                    End If
                    '  *****************************************************************************
                    If bExistID = True Then
                        ' These cases follow the same PrefCode groups as the conversion branches
                        ' in the loop: 1, 20, 16/5, 9 and 105/21/23. The DeleteOldData call for
                        ' each group is paired with its Conv... function.
                        Select Case PrefCode
                            ' Code 1 pairs with the conversion used for the type/spec column under
                            ' code 1.
                            Case 1 '北海道  * H27
                                ConvShubetsuKikaku_HokkaidoH27_DeleteOldData(dXlsFileId, CustID)
                            ' Code 20 pairs with the type/spec conversion that uses the attachment
                            ' field.
                            Case 20 '長野県  * H27
                                ConvShubetsuKikaku_NaganoH27_DeleteOldData(dXlsFileId, CustID)
                            ' Codes 16 and 5 share one DeleteOldData call, just as they share one
                            ' conversion in the loop.
                            Case 16, 5 '富山県  * H27
                                ConvShubetsuKikaku_ToyamaH27_DeleteOldData(dXlsFileId, CustID)
                            ' Code 9 pairs with the machine-name conversion applied to the
                            ' inspection-type column.
                            Case 9  '栃木県  * H27
                                ConvMachineName_TochigiH27_DeleteOldData(dXlsFileId, CustID)
                            ' Codes 105, 21 and 23 pair with the lease-end conversion.
                            Case 105, 21, 23 '富山市(105) H27 八王子(21) 東大阪(23)
                                ConvLeaseEnd_ChubuH27_DeleteOldData(dXlsFileId, CustID)
                        End Select
                    End If

                    ' In this method bFixTxt is only handed to the Conv... conversion calls. When
                    ' it is True, the grid is saved right after loading. The save runs after this
                    ' method has closed the connection and released the lock.
                    If bFixTxt = True Then
                        ' Called only when bFixTxt is True after all records are read, and only
                        ' after the connection and lock opened here have been released.
                        Call SaveKikaiIchiranData()
                    End If
                End If
            End If

            ' 書き込みが終わった空行を追加してデータをクリア
            ' r = Sheet3のレコード総数+1
            ' lLastRow = サンプルの総数

            If r < 1 Then
                ' r starts at 1 and only grows in this method, so this clamp keeps the first
                ' padding index at 1 or above.
                r = 1
            End If

            ' Padding is based on r, which counts records read, not on the rows already in the
            ' grid. For example, with lLastRow = 15 and 3 records read, r is 4 and CldIndex runs
            ' from 4 to 14, adding 11 blank rows for 14 in total. With 14 or more records, the
            ' loop body never runs and no blank rows are added.
            For CldIndex = r To lLastRow - 1
                ' Padding runs after the read on every non-exception path, including the cancel
                ' and open-failure paths.
                With dgvKikaiIchiranData
                    ' Rows.Add appends a blank row at the end, so Rows.Count - 1 below always
                    ' addresses the row just added.
                    .Rows.Add()


                    ' Blank rows get a per-code default, written with the same type the loaded
                    ' rows use in that column. Codes 24, 38 and 12 get the string "2", and code 26
                    ' gets the integer 0.
                    If PrefCode = 24 Then '札幌（第９版）
                        ' Code 24 starts each blank row with the check target flag set to "2", the
                        ' value a loaded non-1 flag would show.
                        dgvKikaiIchiranData(sColCheckTargetName, .Rows.Count - 1).Value = "2"
                    ElseIf PrefCode = 38 Then '仙台（第10版)
                        ' Code 38 defaults the previous-year review column to the string "2",
                        ' matching the string values loaded for codes other than 26.
                        dgvKikaiIchiranData(sColZennenShinsa, .Rows.Count - 1).Value = "2"
                        ''''(第12版)
                    ElseIf PrefCode = 26 Then
                        ' Code 26 uses the integer 0, matching the integer values its loaded rows
                        ' hold in this column.
                        dgvKikaiIchiranData(sColZennenShinsa, .Rows.Count - 1).Value = 0
                    ElseIf PrefCode = 12 Then
                        ' Code 12 defaults the new-entry flag to "2" on blank rows.
                        dgvKikaiIchiranData(sColNewCheckOnly, .Rows.Count - 1).Value = "2"
                    End If
                End With
            Next CldIndex
            ''''ここから（第12版2016/05/10）
            Call CheckRowStateAll()
            ''''ここまで
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' bRet can be False even though blank rows were added above.
            LoadKikaiIchiranData = bRet
        Catch ex As Exception
            ' Close and unlock are called no matter how far the Try block got. The cursor is
            ' restored and False is returned. Padding and CheckRowStateAll are skipped on this
            ' path.
            Call CloseDBPrefCustom()
            ' 一覧表データベースとの接続を解放する
            Call UnLockPrefCustomMDB()
            ' The cursor is restored on the exception path as well, so a failed load does not
            ' leave the wait cursor showing.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Any exception returns False, even if some records were already added to the grid
            ' before it was raised.
            LoadKikaiIchiranData = False
        End Try

    End Function

End Class
