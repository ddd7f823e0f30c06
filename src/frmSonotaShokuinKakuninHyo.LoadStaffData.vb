' Fills the dgvOthersMeibo grid from the t02_SONOTASHOKUIN_KAKUNIN_SONOTA table, copies the staff
' in ShokuinRec into two parallel SonotaSyokuinRec arrays, and picks a review date string. The
' load runs in a fixed order: lock the database file, open the connection, read the recordset,
' then close and unlock. LoadShokuinRecData reads the names and birthdays already in dgvAccMeibo
' and dgvOthersMeibo to set each record's bTarget flag, so those grids must be filled before it
' runs. Otherwise that flag can only be set from the Bunrui markers. GetReviewDate falls back
' through several date sources and returns an empty string when none of them is accepted by
' IsDate2.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports ADODB

Partial Public Class frmSonotaShokuinKakuninHyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the user cancels the reconnect prompt, when the connection fails, when
    ''' UseID is neither 1 nor 2, or when an exception is thrown. Every path except the exception
    ''' path still pads the grid at LoadExit.
    ''' </summary>
    Private Function LoadSonotaShokuinDataSonota() As Boolean
        Dim bolResult As Boolean = True
        Dim i As Integer
        Dim intRwCnt As Integer
        ' WI starts at 1 and goes up once per record read, so it ends at the record count plus one
        ' and marks where padding starts. With 3 records WI becomes 4, and the loop at LoadExit
        ' adds rows 4 to 14, which is 11 rows, for 14 data rows in all.
        Dim WI As Integer = 1

        Dim rsShokuin As ADODB.Recordset
        Dim SQLstr As String

        Dim lRtn As Long
        Try
            Dim HasError As Boolean = False
            Dim r As DialogResult

            Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath
            lRtn = LockPrefCustomMDB()
            ' A return value of zero or less is treated as a failed lock.
            If lRtn <= 0 Then
' GoTo at the retry branch jumps back here, so the prompt repeats with no limit until the lock
' succeeds or the user picks Cancel.
ReConnectionDB:
                r = MessageBox.Show("一覧表のデータベースに接続できません。再接続を行いますか？　", "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If r <> Windows.Forms.DialogResult.OK Then
                    UnLockPrefCustomMDB()
                    HasError = True
                    bolResult = False
                Else
                    lRtn = LockPrefCustomMDB()
                    If lRtn <= 0 Then
                        GoTo ReConnectionDB
                    End If
                End If
            End If
            ' Set before the HasError jump so that the padding at LoadExit also runs when the user
            ' cancels.
            intRwCnt = 15

            If HasError Then GoTo LoadExit

            ' A failed open releases the lock here, and bolResult False skips the read while still
            ' reaching the padding.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                bolResult = False
            End If

            If bolResult = True Then
                rsShokuin = New ADODB.Recordset
                'サーバーデータベースからレコードセットへ読込みする
                Dim d As Double = GetDataFileID()

                ' The appended " AND disabled = 0" only forms valid SQL if MakeWHERESection
                ' returns text that already holds a WHERE condition. Bad SQL would throw and end
                ' in the Catch block. Any UseID other than 1 or 2 releases the connection and lock
                ' and returns False.
                If UseID = 1 OrElse UseID = 2 Then
                    SQLstr = "SELECT * FROM t02_SONOTASHOKUIN_KAKUNIN_SONOTA" & MakeWHERESection(DataFileIDStr) & _
                             " AND disabled = 0 ORDER BY vno"
                    ' Read-only access is enough because the rows are only copied into the grid.
                    ' ORDER BY vno fixes the grid's row order.
                    rsShokuin.Open(SQLstr, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

                Else
                    Call CloseDBPrefCustom()
                    Call UnLockPrefCustomMDB()
                    bolResult = False
                End If


                If bolResult = True Then
                    ' An empty recordset skips the loop but still reaches the close and unlock
                    ' below.
                    If rsShokuin.BOF = False And rsShokuin.EOF = False Then  'レコードポインタ位置を先頭レコードに移動
                        rsShokuin.MoveFirst()

                        While rsShokuin.EOF = False
                            Me.dgvOthersMeibo.Rows.Add()
                            For i = 0 To dgvOthersMeibo.Columns.Count - 1
                                ' Index Count - 2 assumes the grid keeps a trailing new-entry row.
                                ' Starting from that single row, Add makes Count 2, so the new
                                ' data row is index 0.
                                With dgvOthersMeibo.Rows(dgvOthersMeibo.Rows.Count - 2).Cells(i)
                                    ' Each cell is filled by matching the column's Name against
                                    ' the CStr of a SonotaSyokuinMeiboColCode member. A column
                                    ' whose name matches none of them keeps an empty cell.
                                    Select Case dgvOthersMeibo.Columns(i).Name
                                        Case CStr(SonotaSyokuinMeiboColCode.ColName)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_OthersName).Value) Then
                                                .Value = CStr(rsShokuin.Fields(tFld_OthersName).Value)
                                            End If
                                        Case CStr(SonotaSyokuinMeiboColCode.ColBirthday)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_OthersBirthday).Value) Then
                                                If IsDate2(rsShokuin.Fields(tFld_OthersBirthday).Value) Then
                                                    ' A birthday that is null or rejected by IsDate2
                                                    ' leaves the cell empty rather than failing the row.
                                                    .Value = ConvertToDateFromNumShort(rsShokuin.Fields(tFld_OthersBirthday).Value)
                                                End If
                                            End If
                                        ' Here and in the four check columns below, a cell is True
                                        ' only when the field is numeric and CInt of it is 1.
                                        ' Null, non-numeric text and any other number give False.
                                        ' CInt rounds, so 1.4 gives True while 1.6 and 2 give
                                        ' False.
                                        Case CStr(SonotaSyokuinMeiboColCode.ColYakuinCheck)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_YakuinCheck).Value) Then
                                                If IsNumeric(rsShokuin.Fields(tFld_YakuinCheck).Value) Then
                                                    If CInt(rsShokuin.Fields(tFld_YakuinCheck).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Else
                                                .Value = False
                                            End If
                                        Case CStr(SonotaSyokuinMeiboColCode.ColSyomuCheck)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_SyomuCheck).Value) Then
                                                If IsNumeric(rsShokuin.Fields(tFld_SyomuCheck).Value) Then
                                                    If CInt(rsShokuin.Fields(tFld_SyomuCheck).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Else
                                                .Value = False
                                            End If
                                        Case CStr(SonotaSyokuinMeiboColCode.ColKeiriCheck)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_KeiriCheck).Value) Then
                                                If IsNumeric(rsShokuin.Fields(tFld_KeiriCheck).Value) Then
                                                    If CInt(rsShokuin.Fields(tFld_KeiriCheck).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Else
                                                .Value = False
                                            End If
                                        Case CStr(SonotaSyokuinMeiboColCode.ColEigyoCheck)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_EigyoCheck).Value) Then
                                                If IsNumeric(rsShokuin.Fields(tFld_EigyoCheck).Value) Then
                                                    If CInt(rsShokuin.Fields(tFld_EigyoCheck).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Else
                                                .Value = False
                                            End If
                                        Case CStr(SonotaSyokuinMeiboColCode.ColOthersCheck)
                                            If Not IsDBNull(rsShokuin.Fields(tFld_OthersCheck).Value) Then
                                                If IsNumeric(rsShokuin.Fields(tFld_OthersCheck).Value) Then
                                                    If CInt(rsShokuin.Fields(tFld_OthersCheck).Value) = 1 Then
                                                        .Value = True
                                                    Else
                                                        .Value = False
                                                    End If
                                                Else
                                                    .Value = False
                                                End If
                                            Else
                                                .Value = False
                                            End If
                                    End Select

                                    ' Runs for every cell after the Select. Any value holding LF
                                    ' has it rewritten to CRLF so that stored line breaks show in
                                    ' the grid. Boolean cells never contain LF and are left alone.
                                    If .Value IsNot Nothing AndAlso .Value.ToString.IndexOf(ControlChars.Lf) >= 0 Then
                                        .Value = Replace(.Value.ToString, vbLf, vbCrLf)
                                    End If
                                End With
                            Next

                            ' WI is counted only after MoveNext, so it ends one above the number
                            ' of rows read.
                            Call rsShokuin.MoveNext()
                            WI += 1
                        End While
                    End If

                    ' The normal path releases the recordset, then the connection, then the lock.
                    rsShokuin.Close()
                    Call CloseDBPrefCustom()
                    Call UnLockPrefCustomMDB()
                End If

            End If

LoadExit:
            If WI < 1 Then WI = 1
            ' Tops the grid up to intRwCnt - 1 data rows. With zero records WI is 1, so 14 empty
            ' rows are added. With 14 or more records nothing is added.
            For i = WI To intRwCnt - 1
                dgvOthersMeibo.Rows.Add()
            Next
            Cursor.Current = Cursors.Default
            Return bolResult
        Catch ex As System.Exception
            ' Close and unlock are called whether or not the open and lock had succeeded. Rows
            ' added before the failure stay in the grid, and no padding is done.
            Call CloseDBPrefCustom()
            Call UnLockPrefCustomMDB()
            Cursor.Current = Cursors.Default
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Each qualifying ShokuinRec entry is written to the same index of SonotaSyokuinRec(0) and
    ''' SonotaSyokuinRec(1), so the two arrays stay the same length. They differ only in bTarget.
    ''' Array (0) is flagged from a dgvAccMeibo match or Bunrui(5), and array (1) from a
    ''' dgvOthersMeibo match or Bunrui(4).
    ''' </summary>
    Private Sub LoadShokuinRecData()
        Try
            Dim icnt As Integer
            Dim jcnt As Integer
            Dim idx As Integer
            Dim CnvDt As Boolean
            Cursor.Current = Cursors.WaitCursor
            idx = 0
            CnvDt = False
            ' Both arrays start with two elements and later grow to idx + 1 elements, so the last
            ' element is never written. With 3 qualifying staff the arrays hold 4 elements and
            ' index 3 stays default. With none, both elements stay default.
            ReDim SonotaSyokuinRec(0).LoadSyokuinRec(1)
            ReDim SonotaSyokuinRec(1).LoadSyokuinRec(1)
            For icnt = 0 To ShokuinRec.Length - 1

                '会計監査人報酬と同じ条件にする
                With ShokuinRec(icnt)
                    ' An entry qualifies only when Bunrui(9) is not "○" and Bunrui(10) is empty.
                    ' CnvDt is cleared at the end of each entry, so the result never carries over
                    ' to the next one.
                    If .Bunrui(9) <> "○" Then   '会計監査人報酬
                        If Len(.Bunrui(10)) <= 0 Then
                            CnvDt = True
                        End If
                    End If
                    If CnvDt Then
                        ' An entry whose name parts are both blank is skipped. This also
                        ' guarantees sName is never empty, so empty padding rows in the grids can
                        ' never match it by name.
                        If Len(Trim(.Namae(0))) > 0 OrElse Len(Trim(.Namae(1))) > 0 Then

                            ' idx counts qualifying entries and is one above the index being
                            ' written.
                            idx += 1

                            If idx > 1 Then
                                ReDim Preserve SonotaSyokuinRec(0).LoadSyokuinRec(idx)
                            End If

                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sName = Trim(.Namae(0)) & "　" & Trim(.Namae(1))
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sName = Trim(SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sName)
                            ' If Born is empty or invalid, dBirthday keeps its default of
                            ' DateTime.MinValue. The match below treats that value as a wildcard,
                            ' so the name alone decides.
                            If Len(.Born) > 0 AndAlso IsDate2(.Born) = True Then
                                SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).dBirthday = CDate2(.Born)
                            End If
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sAddress = .Jusyo
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sPost = .Yakusyoku
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).Bunrui = .Bunrui
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).Other = .Other
                            SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).bTarget = False

                            ' The loop has no early exit, so any matching row sets the flag. Later
                            ' rows can only set it again, never clear it.
                            For jcnt = 0 To dgvAccMeibo.RowCount - 1
                                If SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).sName = CStr(dgvAccMeibo.Item(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColName), dgvAccMeibo), jcnt).Value) _
                                    And (ConvertToDateFromNumShort(SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).dBirthday) = ConvertToDateFromNumShort(CStr(dgvAccMeibo.Item(GetColNum(CStr(KeiriShikakuHoyuuMeiboColCode.ColBirthday), dgvAccMeibo), jcnt).Value)) OrElse SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).dBirthday = DateTime.MinValue) Then
                                    SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).bTarget = True
                                End If
                            Next
                            ' This marker sets the flag whether or not a grid row matched.
                            If Len(.Bunrui(5)) > 0 AndAlso .Bunrui(5) = "○" Then   'その他監事
                                SonotaSyokuinRec(0).LoadSyokuinRec(idx - 1).bTarget = True
                            End If

                            ' Grown in step with SonotaSyokuinRec(0), so index idx - 1 is valid in
                            ' both arrays.
                            If idx > 1 Then
                                ReDim Preserve SonotaSyokuinRec(1).LoadSyokuinRec(idx)
                            End If

                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sName = Trim(.Namae(0)) & "　" & Trim(.Namae(1))
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sName = Trim(SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sName)
                            If Len(.Born) > 0 AndAlso IsDate2(.Born) = True Then
                                SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).dBirthday = CDate2(.Born)
                            End If
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sAddress = .Jusyo
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sPost = .Yakusyoku
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).Bunrui = .Bunrui
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).Other = .Other
                            SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).bTarget = False

                            ' dgvOthersMeibo is the grid filled by LoadSonotaShokuinDataSonota. If
                            ' this runs before that load, no row can match here.
                            For jcnt = 0 To dgvOthersMeibo.RowCount - 1
                                If SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).sName = CStr(dgvOthersMeibo.Item(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColName), dgvOthersMeibo), jcnt).Value) _
                                    And (ConvertToDateFromNumShort(SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).dBirthday) = ConvertToDateFromNumShort(CStr(dgvOthersMeibo.Item(GetColNum(CStr(SonotaSyokuinMeiboColCode.ColBirthday), dgvOthersMeibo), jcnt).Value)) OrElse SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).dBirthday = DateTime.MinValue) Then
                                    SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).bTarget = True
                                End If
                            Next
                            If Len(.Bunrui(4)) > 0 AndAlso .Bunrui(4) = "○" Then
                                SonotaSyokuinRec(1).LoadSyokuinRec(idx - 1).bTarget = True
                            End If

                        End If
                    End If

                    ' Reset for every entry, whether or not it qualified.
                    CnvDt = False
                End With
            Next
            Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            ' Exceptions are swallowed, and the arrays keep whatever entries were written before
            ' the failure.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' When s is given, s is returned only if IsDate2 accepts it, and otherwise "". When s is
    ''' empty, the date is built from Gengo_Ks.Bunsi(2) followed by Hi(0), Hi(1) and Hi(2) joined
    ''' with "/". For example, parts 5, 3 and 31 give the prefix followed by "5/3/31".
    ''' </summary>
    Private Function GetReviewDate(Optional ByVal s As String = "") As String
        GetReviewDate = ""
        If Len(s) <= 0 Then
            With Bun(0)
                ' IsNumeric is checked first with AndAlso, so the comparison with zero never tries
                ' to convert non-numeric text. A missing, zero or negative part skips the built
                ' date.
                If IsNumeric(.Hi(0)) AndAlso .Hi(0) > 0 Then
                    If IsNumeric(.Hi(1)) AndAlso .Hi(1) > 0 Then
                        If IsNumeric(.Hi(2)) AndAlso .Hi(2) > 0 Then
                            If IsDate2(Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)) Then
                                GetReviewDate = Gengo_Ks.Bunsi(2) & .Hi(0) & "/" & .Hi(1) & "/" & .Hi(2)
                            End If
                        End If
                    End If
                End If
            End With

            With KessanDate
                ' KessanDate.DateTo(0) is used only when the built date was rejected. If it also
                ' fails IsDate2, the result stays "".
                If Len(GetReviewDate) <= 0 Then
                    If IsDate2(.DateTo(0)) Then
                        GetReviewDate = .DateTo(0)
                    End If
                End If
            End With
        Else
            If IsDate2(s) Then
                GetReviewDate = s
            End If
        End If

    End Function

End Class
