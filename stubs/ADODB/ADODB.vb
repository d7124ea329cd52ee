' Replaces the ADODB library (ActiveX Data Objects) the program calls: Connection, Recordset,
' Command over MariaDB through MySqlConnector.
' SKELETON: signatures only, to be filled by the ADODB issue.
Namespace ADODB
    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Throw New NotImplementedException()
        End Sub
        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Throw New NotImplementedException()
        End Function
        Public Function BeginTrans() As Integer
            Throw New NotImplementedException()
        End Function
        Public Sub CommitTrans()
            Throw New NotImplementedException()
        End Sub
        Public Sub RollbackTrans()
            Throw New NotImplementedException()
        End Sub
        Public Sub Close()
            Throw New NotImplementedException()
        End Sub
        Public ReadOnly Property State As Integer
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Class Recordset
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
        Public Sub MoveNext()
            Throw New NotImplementedException()
        End Sub
        Public Sub Close()
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class Fields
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
    End Class

    Public Class Field
        Public ReadOnly Property Name As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Property Value As Object
    End Class
End Namespace
