' Stand-in for the ADODB library and the Jet engine under it (neither exists off Windows), on SQLite
' through Mono.Data.Sqlite. Only the members the program calls. It runs the program's Jet SQL as
' written: SELECT TOP n, [bracket] names, and the Jet functions of ConvertErrorDate (DateAdd, Year,
' IIf, IsDate, CDate, Format) as SQLite functions. Dates are kept in DATETIME columns as
' "yyyy-MM-dd HH:mm:ss" text and read back as Date; a value written into such a column (a Date, or
' date text in any form the current culture reads, era text included) is turned into that form,
' and text that is no date is refused as Jet refused it.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adBoolean = 11
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Public Property ConnectionString As String

        Private mCn As SqliteConnection
        Private mTrans As SqliteTransaction
        Private ReadOnly mTriggers As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

        Shared Sub New()
            For Each t As Type In {GetType(JetDateAdd), GetType(JetYear), GetType(JetIIf), GetType(JetIsDate), GetType(JetCDate), GetType(JetFormat)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        ' Opens (creating when missing) the file named by "Data Source=" of the Jet connection string.
        Public Sub Open()
            Dim sPath As String = ""
            For Each sPart As String In ConnectionString.Split(";"c)
                Dim i As Integer = sPart.IndexOf("="c)
                If i > 0 AndAlso String.Equals(sPart.Substring(0, i).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then sPath = sPart.Substring(i + 1).Trim()
            Next
            If IO.Path.DirectorySeparatorChar = "/"c Then sPath = sPath.Replace("\"c, "/"c)
            mCn = New SqliteConnection("Data Source=" & sPath)
            mCn.Open()
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(mCn IsNot Nothing AndAlso mCn.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public Sub Close()
            If mCn Is Nothing Then Exit Sub
            mCn.Dispose()
            mCn = Nothing
            mTrans = Nothing
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim m As Match = Regex.Match(CommandText, "^\s*(?:INSERT\s+INTO|UPDATE)\s+\[?(\w+)", RegexOptions.IgnoreCase)
            If m.Success Then PrepareTable(m.Groups(1).Value)
            Using cmd As SqliteCommand = Command(JetSql.Translate(CommandText))
                cmd.ExecuteNonQuery()
            End Using
            Return Nothing
        End Function

        Public Sub BeginTrans()
            mTrans = mCn.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            mTrans.Commit()
            mTrans = Nothing
        End Sub

        Public Sub RollbackTrans()
            mTrans.Rollback()
            mTrans = Nothing
        End Sub

        Friend Function Command(ByVal sql As String, ByVal ParamArray values() As Object) As SqliteCommand
            Dim cmd As SqliteCommand = mCn.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = mTrans
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
            Next
            Return cmd
        End Function

        ' Before a table is written: triggers that do what Jet did on every write to it. Date text
        ' in its DATETIME columns becomes a date (or the write is refused), and a new row the code
        ' gave no ID gets the next one, as an AutoNumber would. They are TEMP, so they live with
        ' this connection and the file keeps only the schema; they are made again (IF NOT EXISTS)
        ' on each write, as a rolled-back transaction takes them away.
        Friend Sub PrepareTable(ByVal sTable As String)
            Dim lstSQL As List(Of String) = Nothing
            If Not mTriggers.TryGetValue(sTable, lstSQL) Then
                Dim sCheck As String = "", sSet As String = "", bHasID As Boolean = False
                Using cmd As SqliteCommand = Command("PRAGMA table_info([" & sTable & "])"), rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        Dim c As String = CStr(rd("name"))
                        If String.Equals(c, "ID", StringComparison.OrdinalIgnoreCase) Then bHasID = True
                        If Not String.Equals(CStr(rd("type")), "DATETIME", StringComparison.OrdinalIgnoreCase) Then Continue While
                        sCheck &= If(sCheck = "", "", " OR ") & "(NEW.[" & c & "] IS NOT NULL AND CDate(NEW.[" & c & "]) IS NULL)"
                        sSet &= If(sSet = "", "", ", ") & "[" & c & "] = CDate([" & c & "])"
                    End While
                End Using
                Dim sDates As String = ""
                If sSet <> "" Then sDates = "SELECT RAISE(ABORT, 'Data type mismatch in criteria expression.') WHERE " & sCheck & "; UPDATE [" & sTable & "] SET " & sSet & " WHERE _rowid_ = NEW._rowid_; "
                Dim sID As String = If(bHasID, "UPDATE [" & sTable & "] SET ID = (SELECT IFNULL(MAX(ID), 0) + 1 FROM [" & sTable & "]) WHERE _rowid_ = NEW._rowid_ AND ID IS NULL; ", "")
                lstSQL = New List(Of String)
                If sDates & sID <> "" Then lstSQL.Add("CREATE TEMP TRIGGER IF NOT EXISTS [jet_ins_" & sTable & "] AFTER INSERT ON [" & sTable & "] BEGIN " & sDates & sID & "END")
                If sDates <> "" Then lstSQL.Add("CREATE TEMP TRIGGER IF NOT EXISTS [jet_upd_" & sTable & "] AFTER UPDATE ON [" & sTable & "] BEGIN " & sDates & "END")
                mTriggers(sTable) = lstSQL
            End If
            For Each sSQL As String In lstSQL
                Using cmd As SqliteCommand = Command(sSQL)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub
    End Class

    Public Class Field
        Private ReadOnly mRs As Recordset
        Private ReadOnly mIndex As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            mRs = rs
            mIndex = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mRs.ColumnName(mIndex)
            End Get
        End Property

        ' Setting a value writes it at once, as Update(field, value) does.
        Public Property Value As Object
            Get
                Return mRs.CurrentRow()(mIndex)
            End Get
            Set(ByVal v As Object)
                mRs.Update(Name, v)
            End Set
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Select Case mRs.ColumnType(mIndex).ToUpperInvariant()
                    Case "DATETIME", "DATE" : Return DataTypeEnum.adDate
                    Case "INTEGER" : Return DataTypeEnum.adInteger
                    Case "REAL", "DOUBLE", "FLOAT" : Return DataTypeEnum.adDouble
                    Case Else : Return DataTypeEnum.adVarWChar
                End Select
            End Get
        End Property
    End Class

    Public Class Fields
        Implements IEnumerable
        Private ReadOnly mRs As Recordset
        Private ReadOnly mList As New List(Of Field)

        Friend Sub New(ByVal rs As Recordset, ByVal count As Integer)
            mRs = rs
            For i As Integer = 0 To count - 1
                mList.Add(New Field(rs, i))
            Next
        End Sub

        ' By name (any case, as Jet) or by ordinal.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each f As Field In mList
                        If String.Equals(f.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < mList.Count Then
                    Return mList(CInt(Index))
                End If
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    ' Open reads every row at once (the SQLite statement is finished before the caller goes on, so
    ' no read holds the file). An updatable recordset writes each change to its table's row, found
    ' by the SQLite rowid, at once.
    Public Class Recordset
        Private mConn As Connection
        Private mTable As String
        Private mUpdatable As Boolean
        Private mNames As New List(Of String)
        Private mTypes As New List(Of String)
        Private mRows As New List(Of Object())
        Private mRowIds As New List(Of Long)
        Private mPos As Integer
        Private mFields As Fields
        Private mNew As Boolean
        Private mOpen As Boolean

        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            mConn = CType(ActiveConnection, Connection)
            mUpdatable = LockType <> LockTypeEnum.adLockReadOnly AndAlso LockType <> LockTypeEnum.adLockUnspecified
            mTable = Regex.Match(CStr(Source), "\bFROM\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
            Dim sql As String = Regex.Replace(JetSql.Translate(CStr(Source)), "^\s*SELECT\s", "SELECT _rowid_, ", RegexOptions.IgnoreCase)
            mNames.Clear() : mTypes.Clear() : mRows.Clear() : mRowIds.Clear()
            Using cmd As SqliteCommand = mConn.Command(sql), rd As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 1 To rd.FieldCount - 1
                    mNames.Add(rd.GetName(i))
                    mTypes.Add(rd.GetDataTypeName(i))
                Next
                While rd.Read()
                    Dim row(mNames.Count - 1) As Object
                    For i As Integer = 0 To row.Length - 1
                        row(i) = ReadValue(rd, i + 1)
                    Next
                    mRows.Add(row)
                    mRowIds.Add(rd.GetInt64(0))
                End While
            End Using
            mFields = New Fields(Me, mNames.Count)
            mPos = 0
            mNew = False
            mOpen = True
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(mOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ' Mono.Data.Sqlite gives REAL as Single; Jet gave Double. Whole numbers come as Integer
        ' where they fit, as Jet's Long.
        Private Shared Function ReadValue(ByVal rd As SqliteDataReader, ByVal i As Integer) As Object
            If rd.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object = rd.GetValue(i)
            If TypeOf v Is Single Then Return rd.GetDouble(i)
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                Return mRows.Count = 0 OrElse mPos >= mRows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return mRows.Count = 0 OrElse mPos < 0
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return mFields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public Sub MoveFirst()
            If mRows.Count = 0 Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            mPos = 0
            mNew = False
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            mPos += 1
            mNew = False
        End Sub

        ' A new, empty current record; the first Update writes it to the table.
        Public Sub AddNew()
            CheckUpdatable()
            Dim row(mNames.Count - 1) As Object
            For i As Integer = 0 To row.Length - 1
                row(i) = DBNull.Value
            Next
            mRows.Add(row)
            mRowIds.Add(-1)
            mPos = mRows.Count - 1
            mNew = True
        End Sub

        ' Update(field, value) writes the one field of the current record at once (a record begun by
        ' AddNew is inserted then); Update() inserts a record begun by AddNew with no field set.
        Public Sub Update(Optional ByVal Fields As Object = Nothing, Optional ByVal Values As Object = Nothing)
            CheckUpdatable()
            CurrentRow()
            mConn.PrepareTable(mTable)
            Dim cmd As Mono.Data.Sqlite.SqliteCommand
            If Fields Is Nothing Then
                If Not mNew Then Exit Sub
                cmd = mConn.Command("INSERT INTO [" & mTable & "] DEFAULT VALUES")
            Else
                Dim sName As String = Me.Fields(Fields).Name
                Dim v As Object = Values
                If v Is Nothing Then v = DBNull.Value
                If TypeOf v Is Date Then v = If(Me.Fields(Fields).Type = DataTypeEnum.adDate, JetSql.DateText(CDate(v)), CStr(v))
                If mNew Then
                    cmd = mConn.Command("INSERT INTO [" & mTable & "] ([" & sName & "]) VALUES (@p0)", v)
                Else
                    cmd = mConn.Command("UPDATE [" & mTable & "] SET [" & sName & "] = @p0 WHERE _rowid_ = @p1", v, mRowIds(mPos))
                End If
            End If
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
            If mNew Then
                Using c As SqliteCommand = mConn.Command("SELECT last_insert_rowid()")
                    mRowIds(mPos) = CLng(c.ExecuteScalar())
                End Using
                mNew = False
            End If
            ' Read the row back, so the record shows what the table now holds (dates as Date, the ID).
            Using c As SqliteCommand = mConn.Command("SELECT * FROM [" & mTable & "] WHERE _rowid_ = @p0", mRowIds(mPos)), rd As SqliteDataReader = c.ExecuteReader()
                If rd.Read() Then
                    For i As Integer = 0 To rd.FieldCount - 1
                        Dim k As Integer = mNames.FindIndex(Function(s) String.Equals(s, rd.GetName(i), StringComparison.OrdinalIgnoreCase))
                        If k >= 0 Then mRows(mPos)(k) = ReadValue(rd, i)
                    Next
                End If
            End Using
        End Sub

        Public Sub Close()
            mRows.Clear()
            mRowIds.Clear()
            mNew = False
            mOpen = False
        End Sub

        ' Drops a record begun by AddNew that no Update has written yet; a field already set was
        ' written at once and stays.
        Public Sub CancelUpdate()
            If Not mNew Then Exit Sub
            mRows.RemoveAt(mPos)
            mRowIds.RemoveAt(mPos)
            mPos = mRows.Count
            mNew = False
        End Sub

        Friend Function ColumnName(ByVal i As Integer) As String
            Return mNames(i)
        End Function

        Friend Function ColumnType(ByVal i As Integer) As String
            Return mTypes(i)
        End Function

        Friend Function CurrentRow() As Object()
            If BOF OrElse EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return mRows(mPos)
        End Function

        Private Sub CheckUpdatable()
            If Not mUpdatable Then Throw New InvalidOperationException("Current Recordset does not support updating.")
        End Sub
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    ' Jet SQL as SQLite runs it, and dates as Jet read them.
    Friend Module JetSql
        ' SELECT TOP n ... becomes SELECT ... LIMIT n.
        Public Function Translate(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^(\s*SELECT\s+)TOP\s+(\d+)\s+(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then Return m.Groups(1).Value & m.Groups(3).Value & " LIMIT " & m.Groups(2).Value
            Return sql
        End Function

        ' A date from a Date, the stored text, date text the current culture reads (era text such as
        ' 令和05年03月15日 or R05/03/15 included), or a date serial number; Nothing when it is none.
        Public Function ToDate(ByVal v As Object) As Date?
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            If TypeOf v Is String Then
                Dim d As Date
                If Date.TryParseExact(CStr(v).Trim(), {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                If Date.TryParse(CStr(v).Trim(), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
                Return Nothing
            End If
            Try
                Return Date.FromOADate(CDbl(v))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' The one form dates are stored in.
        Public Function DateText(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Public Function DateOrNull(ByVal d As Date?) As Object
            If d.HasValue Then Return DateText(d.Value)
            Return DBNull.Value
        End Function
    End Module

    ' DateAdd(interval, number, date) with VB's intervals ('yyyy', 'm', 'd', ...).
    <SqliteFunction(Name:="DateAdd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateAdd
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date? = ToDate(args(2))
            If Not d.HasValue OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Try
                Return DateText(DateAndTime.DateAdd(CStr(args(0)), CDbl(args(1)), d.Value))
            Catch ex As ArgumentException
                Return DBNull.Value
            End Try
        End Function
    End Class

    <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date? = ToDate(args(0))
            If d.HasValue Then Return CLng(d.Value.Year)
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="IIf", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetIIf
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If Not IsDBNull(args(0)) AndAlso IsNumeric(args(0)) AndAlso CDbl(args(0)) <> 0 Then Return args(1)
            Return args(2)
        End Function
    End Class

    ' True is -1, as in Jet.
    <SqliteFunction(Name:="IsDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(ToDate(args(0)).HasValue, -1L, 0L)
        End Function
    End Class

    ' The stored form of a date value, or NULL when it is no date (the triggers refuse it then).
    <SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return DateOrNull(ToDate(args(0)))
        End Function
    End Class

    ' Format(date, fmt) with Jet's date symbols: yyyy, MM, dd, ... and the Japanese era ones,
    ' g (era letter, R), gg (令), ggg (令和), e / ee (era year, ee two digits). 'gee/MM/dd' gives R05/03/15.
    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction
        Private Shared ReadOnly EraNames() As String = {"", "明治", "大正", "昭和", "平成", "令和"}
        Private Shared ReadOnly EraLetters() As String = {"", "M", "T", "S", "H", "R"}

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date? = ToDate(args(0))
            If Not d.HasValue Then Return args(0)
            Dim jc As New JapaneseCalendar()
            Try
                Dim sFmt As String = Regex.Replace(CStr(args(1)), "g+|e+",
                    Function(m As Match) As String
                        Dim nEra As Integer = jc.GetEra(d.Value)
                        Select Case m.Value
                            Case "g" : Return "'" & EraLetters(nEra) & "'"
                            Case "gg" : Return "'" & EraNames(nEra).Substring(0, 1) & "'"
                            Case "e" : Return "'" & jc.GetYear(d.Value) & "'"
                            Case "ee" : Return "'" & jc.GetYear(d.Value).ToString("00") & "'"
                            Case Else : Return "'" & EraNames(nEra) & "'"
                        End Select
                    End Function)
                Return d.Value.ToString(sFmt, CultureInfo.InvariantCulture)
            Catch ex As ArgumentOutOfRangeException
                Return DBNull.Value
            End Try
        End Function
    End Class

End Namespace
