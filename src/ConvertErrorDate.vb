' Shifts dates with too large a year back by 1988 years in a table of the CNPrefCustom database,
' either in every Date column or in one text column that holds dates. ConvertDate scans the
' table's field types to collect its Date columns. It then closes and unlocks the database, and
' CorrectDateByField reopens it and runs one UPDATE per column. ConvertDateString skips the scan
' and runs a single UPDATE that parses the text, shifts it and writes it back formatted. Each
' UPDATE adds the year test and disabled = 0 to the clause from MakeWHERESection, and runs in its
' own transaction on the shared CNPrefCustom connection.
Imports System.Collections.Generic
Imports ADODB

Public Class ConvertErrorDate
    Implements IDisposable

#Region " メンバー宣言・プロパティ "
    Private _CustID As Long
    Public WriteOnly Property CustID() As Long
        Set(ByVal value As Long)
            _CustID = value
        End Set
    End Property
#End Region

#Region " 日付型エラー列の日付を軽減させる(整数) "
    ''' <summary>
    ''' 日付型エラー列の日付を軽減させる(整数)
    ''' </summary>
    ''' <param name="TableName">対象テーブル名</param>
    ''' <remarks></remarks>
    Public Sub ConvertDate(ByVal TableName As String)
        If TableName Is Nothing OrElse TableName.Length < 0 Then
            Return
        End If
        ' An empty list comes back when the table has no rows or no Date columns, and then nothing
        ' is updated.
        Dim ListData As List(Of String) = MakeFieldList(TableName)
        If ListData Is Nothing Then
            Return
        End If
        If ListData.Count < 1 Then
            Return
        End If
        CorrectDateByField(TableName, ListData)
    End Sub
#End Region

#Region " エラーとなる列一覧の作成 "
    ''' <summary>
    ''' エラーとなる列一覧の作成
    ''' </summary>
    ''' <param name="TableName">対象テーブル名</param>
    ''' <returns>対象列</returns>
    ''' <remarks></remarks>
    Private Function MakeFieldList(ByVal TableName As String) As List(Of String)
        ' The shared connection is closed again before this function returns, so
        ' CorrectDateByField has to open it afresh.
        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
        End If

        Dim rs As New Recordset
        Dim strSQL As String = "SELECT * FROM " & TableName
        rs.Open(strSQL, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)

        Dim ListData As New List(Of String)

        ' Field types are only inspected when the recordset holds at least one row, so an empty
        ' table yields no columns even if it has Date fields.
        If rs.BOF = False And rs.EOF = False Then
            Dim DataType As Integer
            For Each fld As ADODB.Field In rs.Fields
                DataType = fld.Type
                ' Only fields typed exactly adDate are collected; other ADO date-like types such
                ' as adDBTimeStamp do not match.
                If DataType = DataTypeEnum.adDate Then
                    ListData.Add(fld.Name)
                End If
            Next
        End If
        rs.Close()

        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Return ListData
    End Function
#End Region
#Region " エラーとなる列の日付を修正する "
    ''' <summary>
    ''' エラーとなる列の日付を修正する
    ''' </summary>
    ''' <param name="TableName">対象テーブル名</param>
    ''' <remarks></remarks>
    Private Sub CorrectDateByField(ByVal TableName As String, ByVal FieldList As List(Of String))
        Dim DataFileID As Double = GetDataFileID()

        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
        End If
        Dim cn As ADODB.Connection = CNPrefCustom

        ' Each column gets its own transaction, so a failing UPDATE rolls back only that column
        ' and the loop moves on to the next one.
        For Each fld As String In FieldList
            cn.BeginTrans()
            ' Example: a stored year of 4000 passes the YEAR > 3856 test and becomes 2012. A
            ' second run leaves that row alone, because 2012 fails the test. Table and column
            ' names are concatenated straight into the SQL text.
            Dim strSql As String = " UPDATE " & TableName _
                  & " SET " & fld & " = DateAdd('yyyy', -1988, " & fld & ")" _
                  & MakeWHERESection(DataFileIDStr) _
                  & " AND YEAR(" & fld & ") > 3856 AND disabled = 0;"
            Try
                cn.Execute(strSql)
                cn.CommitTrans()
            Catch ex As Exception
                ' Error_Trap runs before the rollback, and the exception is not rethrown, so the
                ' caller gets no signal that this column failed.
                Error_Trap() 'workを実行した時点でエラー
                'execution-connection-transactionクローズ
                cn.RollbackTrans() '<=ロールバック処理が行われる
            End Try
        Next
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
    End Sub
#End Region

#Region " 日付型エラー列の日付を軽減させる(文字列) "
    ''' <summary>
    ''' 日付型エラー列の日付を軽減させる(文字列)
    ''' </summary>
    ''' <param name="TableName">対象テーブル名</param>
    ''' <remarks></remarks>
    Public Sub ConvertDateString(ByVal TableName As String, _
                                 ByVal FieldName As String)
        If TableName Is Nothing OrElse TableName.Length < 0 Then
            Return
        End If
        If FieldName Is Nothing OrElse FieldName.Length < 0 Then
            Return
        End If

        CorrectDateStringByField(TableName, FieldName)
    End Sub
#End Region

#Region " エラーとなる列の日付を修正する(文字列) "
    ''' <summary>
    ''' エラーとなる列の日付を修正する
    ''' </summary>
    ''' <param name="TableName">対象テーブル名</param>
    ''' <remarks></remarks>
    Private Sub CorrectDateStringByField(ByVal TableName As String, _
                                         ByVal FieldName As String)
        Dim DataFileID As Double = GetDataFileID()

        If OpenDBPrefCustom() = False Then
            UnLockPrefCustomMDB()
        End If
        Dim cn As ADODB.Connection = CNPrefCustom

        ' One transaction covers the single column, so any error leaves every row of that column
        ' unchanged.
        cn.BeginTrans()
        ' For text that IsDate rejects, the IIf yields year 0, so those rows fail the > 3856 test
        ' and stay untouched. Only text that parses to a year above 3856 is shifted and rewritten
        ' through Format with the 'gee/MM/dd' pattern.
        Dim strSql As String = " UPDATE " & TableName _
              & " SET " & FieldName & " = Format(DateAdd('yyyy', -1988, CDate(" & FieldName & ")), 'gee/MM/dd')" _
              & MakeWHERESection(DataFileIDStr) _
              & " AND IIf(IsDate(" & FieldName & "), Year(CDate(" & FieldName & ")), 0) > 3856 AND disabled = 0;"
        Try
            cn.Execute(strSql)
            cn.CommitTrans()
        Catch ex As Exception
            Error_Trap() 'workを実行した時点でエラー
            'execution-connection-transactionクローズ
            cn.RollbackTrans() '<=ロールバック処理が行われる
        End Try
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
    End Sub
#End Region

#Region " メンバー変数の初期化 "
    Private disposedValue As Boolean = False		'重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    'Visual Basic はこのコードを追加して、破棄可能パターンを正しく実装します。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
End Class
