Imports System.IO

' The data layer as the papers use it (mdlDBMain, mdlLanShare, ConvertErrorDate over the ADODB
' stand-in), on a prefcustom.dat made from the shipped schema.
Public Class DataLayerTests

    Private Const Tbl As String = "t99_PRINT_CUSTOMERDATA"

    Private Shared Function OpenRows(ByVal sWhere As String, Optional ByVal LockType As ADODB.LockTypeEnum = ADODB.LockTypeEnum.adLockReadOnly) As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM " & Tbl & sWhere, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, LockType)
        Return rs
    End Function

    ' A save through MakeStrSQL_Insert + Execute, with the texts the forms put in it (a quote, an
    ' era date, Now.ToString in the culture's form), reads back under this data file only, dates as Date.
    <Fact>
    Public Sub InsertedRowReadsBackUnderItsDataFile()
        Using env As New TestEnv("FILE-A")
            Assert.True(OpenDBPrefCustom())
            Dim sFields() As String = {"ID", "CorpName0", "PmtDate", "RecordUpdate", "InetCheckDate"}
            Dim sValues() As String = {"1", "O'Neil 建設", "令和05年03月15日", New Date(2024, 5, 1, 12, 34, 56).ToString, "NULL"}
            Dim bQuotes() As Boolean = {False, True, True, True, False}
            CNPrefCustom.BeginTrans()
            CNPrefCustom.Execute(MakeStrSQL_Insert(Tbl, sFields, sValues, bQuotes, "FILE-B"))
            sValues(0) = "2"
            CNPrefCustom.Execute(MakeStrSQL_Insert(Tbl, sFields, sValues, bQuotes, DataFileIDStr))
            CNPrefCustom.CommitTrans()

            Dim rs As ADODB.Recordset = OpenRows(MakeWHERESection(DataFileIDStr) & " AND disabled = 0")
            Assert.False(rs.EOF)
            Assert.Equal(2, CInt(rs.Fields("ID").Value))
            Assert.Equal("O'Neil 建設", rs.Fields("CorpName0").Value)
            Assert.Equal(New Date(2023, 3, 15), rs.Fields("PmtDate").Value)
            Assert.Equal(New Date(2024, 5, 1, 12, 34, 56), rs.Fields("RecordUpdate").Value)
            Assert.True(IsDBNull(rs.Fields("InetCheckDate").Value))
            rs.MoveNext()
            Assert.True(rs.EOF)
            rs.Close()
        End Using
    End Sub

    ' The forms' AddNew / Update(field, value) save: the row is written field by field, gets an ID,
    ' and a later edit changes that row, not a new one.
    <Fact>
    Public Sub AddNewRowAndItsEditReadBack()
        Using env As New TestEnv()
            Assert.True(OpenDBPrefCustom())
            Dim sWhere As String = MakeWHERESection(DataFileIDStr) & " AND disabled = 0"
            Dim rs As ADODB.Recordset = OpenRows(sWhere, ADODB.LockTypeEnum.adLockOptimistic)
            Assert.True(rs.BOF And rs.EOF)
            rs.AddNew()
            rs.Update("disabled", 0)
            rs.Update("DataFileIDStr_KY", DataFileIDStr)
            UpdateData(rs, "addr1", " 東京都" & vbCrLf & "千代田区 ")
            SaveCheckState(rs, "ChkKihonRendo", False)
            rs.Update("PmtDate", "R05/03/15")
            rs.Update("RecordUpdate", New Date(2024, 5, 1, 9, 0, 0))
            rs.Close()

            rs = OpenRows(sWhere, ADODB.LockTypeEnum.adLockOptimistic)
            Assert.Equal(1, CInt(rs.Fields("ID").Value))
            Assert.Equal("東京都" & vbCrLf & "千代田区", LoadData(rs, "addr1"))
            Assert.False(LoadCheckState(rs, "ChkKihonRendo"))
            Assert.Equal(New Date(2023, 3, 15), rs.Fields("PmtDate").Value)
            Assert.Equal(New Date(2024, 5, 1, 9, 0, 0), rs.Fields("RecordUpdate").Value)
            rs.MoveFirst()
            rs.Update("CorpName0", "改名商事")
            SaveCheckState(rs, "ChkKihonRendo", True)
            rs.Close()

            rs = OpenRows(sWhere)
            Assert.Equal("改名商事", LoadData(rs, "CorpName0"))
            Assert.True(LoadCheckState(rs, "ChkKihonRendo"))
            rs.MoveNext()
            Assert.True(rs.EOF)
            rs.Close()
        End Using
    End Sub

    <Fact>
    Public Sub GetNewIDFollowsTheHighestID()
        Using env As New TestEnv()
            Assert.True(OpenDBPrefCustom())
            Assert.Equal(1L, GetNewID(Tbl, CNPrefCustom))
            CNPrefCustom.Execute("INSERT INTO " & Tbl & " (ID, disabled) VALUES (41, 0)")
            CNPrefCustom.Execute("INSERT INTO " & Tbl & " (ID, disabled) VALUES (7, 1)")
            Assert.Equal(42L, GetNewID(Tbl, CNPrefCustom))
        End Using
    End Sub

    ' Years above 3856 (a Western year read as an era year) lose 1988 years, in date columns
    ' (ConvertDate) and in date text (ConvertDateString, written back as era text), only in this
    ' data file's live rows; other dates stay.
    <Fact>
    Public Sub ConvertErrorDateRepairsOnlyThisFilesYearsAbove3856()
        Using env As New TestEnv("FILE-A")
            Assert.True(OpenDBPrefCustom())
            For Each sRow As String In {"1, 0, 'FILE-A', '4007-04-01', '4007/04/01'", "2, 0, 'FILE-A', '2019-04-01', '2019/04/01'",
                                        "3, 0, 'FILE-B', '4007-04-01', '4007/04/01'", "4, 1, 'FILE-A', '4007-04-01', '4007/04/01'"}
                CNPrefCustom.Execute("INSERT INTO " & Tbl & " (ID, disabled, DataFileIDStr_KY, PmtDate, PmtYear) VALUES (" & sRow & ")")
            Next
            CloseDBPrefCustom()

            Using conv As New ConvertErrorDate()
                conv.ConvertDate(Tbl)
                conv.ConvertDateString(Tbl, "PmtYear")
            End Using

            Assert.True(OpenDBPrefCustom())
            Dim rs As ADODB.Recordset = OpenRows(" ORDER BY ID")
            Dim lst As New List(Of String)
            Do While Not rs.EOF
                lst.Add(CDate(rs.Fields("PmtDate").Value).ToString("yyyy-MM-dd") & " " & rs.Fields("PmtYear").Value)
                rs.MoveNext()
            Loop
            Assert.Equal({"2019-04-01 H31/04/01", "2019-04-01 2019/04/01", "4007-04-01 4007/04/01", "4007-04-01 4007/04/01"}, lst)
        End Using
    End Sub

    ' Another holder of the lock file (another instance of the program) makes the lock fail until it lets go.
    <Fact>
    Public Sub PrefCustomLockIsRefusedWhileAnotherHoldsIt()
        Using env As New TestEnv()
            gstrDataPath = DataFolderPath
            Dim nOther As Integer = FreeFile()
            FileOpen(nOther, gstrDataPath & FILE_PREFCUSTOMDB_LOCK, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
            Assert.Equal(0L, LockPrefCustomMDB())
            FileClose(nOther)
            Assert.True(LockPrefCustomMDB() > 0)
            Assert.True(UnLockPrefCustomMDB())
        End Using
    End Sub

    ' A prefcustom.dat that is no database (damaged) does not open: OpenDBPrefCustom says so.
    <Fact>
    Public Sub DamagedPrefCustomDoesNotOpen()
        Using env As New TestEnv()
            File.WriteAllBytes(Path.Combine(env.DataFolder, conDBPrefCustom), Enumerable.Repeat(CByte(&H5A), 4096).ToArray())
            Assert.False(OpenDBPrefCustom())
        End Using
    End Sub

    ' A paper whose load fails (prefcustom.dat damaged) shows the failure and closes, so no
    ' half-loaded paper stays open to be saved over the stored rows.
    <Theory>
    <InlineData(7, 27)>
    <InlineData(10302, 103)>
    <InlineData(1, 27)>
    <InlineData(2, 27)>
    <InlineData(4500, 45)>
    <InlineData(6, 27)>
    <InlineData(2001, 2)>
    <InlineData(2702, 27)>
    <InlineData(5, 27)>
    <InlineData(4, 27)>
    <InlineData(1205, 12)>
    <InlineData(4200, 42)>
    <InlineData(10501, 105)>
    <InlineData(1001, 10)>
    <InlineData(1206, 12)>
    <InlineData(10, 109)>
    <InlineData(10602, 106)>
    Public Sub PaperWithAFailedLoadCloses(ByVal PaperNo As Integer, ByVal PrefCode As Integer)
        Assert.True(StartTests.LoadSampleWorkFile())
        Using env As New TestEnv()
            File.WriteAllBytes(Path.Combine(env.DataFolder, conDBPrefCustom), Enumerable.Repeat(CByte(&H5A), 4096).ToArray())
            Dim drv As New PaperDriver()
            Try
                drv.Run(Sub() OpenPaper(PaperNo, PrefCode, 1), 8)
            Catch ex As Xunit.Sdk.EmptyException
            End Try
            Assert.NotEmpty(drv.Unexpected)
            Assert.DoesNotContain("timed out", drv.Unexpected)
        End Using
    End Sub

End Class
