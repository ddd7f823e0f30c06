' Stand-in for the ADODB library and the Jet engine under it (neither exists off Windows).
' SKELETON: members the program calls; the working SQLite-backed bodies come with the data-layer issue.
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

    Public Class Connection
        Public Property ConnectionString As String
        Public Sub Open()
            Throw New NotImplementedException()
        End Sub
        Public Sub Close()
            Throw New NotImplementedException()
        End Sub
        Public Function Execute(ByVal CommandText As String) As Recordset
            Throw New NotImplementedException()
        End Function
        Public Sub BeginTrans()
            Throw New NotImplementedException()
        End Sub
        Public Sub CommitTrans()
            Throw New NotImplementedException()
        End Sub
        Public Sub RollbackTrans()
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class Field
        Public ReadOnly Property Name As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Property Value As Object
            Get
                Throw New NotImplementedException()
            End Get
            Set(ByVal v As Object)
                Throw New NotImplementedException()
            End Set
        End Property
        Public ReadOnly Property Type As DataTypeEnum
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    Public Class Fields
        Implements IEnumerable
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class Recordset
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            Throw New NotImplementedException()
        End Sub
        Public ReadOnly Property EOF As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property BOF As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property Fields As Fields
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property
        Public Sub MoveFirst()
            Throw New NotImplementedException()
        End Sub
        Public Sub MoveNext()
            Throw New NotImplementedException()
        End Sub
        Public Sub AddNew()
            Throw New NotImplementedException()
        End Sub
        Public Sub Update(Optional ByVal Fields As Object = Nothing, Optional ByVal Values As Object = Nothing)
            Throw New NotImplementedException()
        End Sub
        Public Sub Close()
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

End Namespace
