' Replaces the ADODB library (ActiveX Data Objects) the program calls: Connection, Recordset,
' Command and the enums it names, over MariaDB through the MySqlConnector package. A query's rows
' are read into memory when it runs; a database error is raised as a COMException carrying ADO's
' provider-error HRESULT and the server's message, so the callers' On Error paths see
' Err.Number <> 0 and Err.Description.
Imports System.Runtime.InteropServices
Imports MySqlConnector

Namespace ADODB
    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
        adExecuteNoRecords = 128
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
    End Enum

    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adBoolean = 11
        adVariant = 12
        adTinyInt = 16
        adBigInt = 20
        adNumeric = 131
        adDBTimeStamp = 135
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ' ADO's error codes for the cases the callers' error handlers meet.
    Friend Module AdoErrors
        Friend Const ProviderError As Integer = -2147217900     ' 0x80040E14, an error the server reports
        Friend Const NoCurrentRecord As Integer = -2146825267   ' 0x800A0BCD, 3021
        Friend Const ItemNotFound As Integer = -2146825023      ' 0x800A0CC1, 3265
        Friend Const ObjectClosed As Integer = -2146824584      ' 0x800A0E78, 3704

        Friend Function Fail(ByVal Code As Integer, ByVal Message As String) As COMException
            Return New COMException(Message, Code)
        End Function
    End Module

    Public Class Connection
        Private m_cn As MySqlConnection
        Private m_tx As MySqlTransaction

        Public Property ConnectionString As String = ""

        ''' <summary>
        ''' Opens a MySqlConnector connection string ("Server=...;Database=...;User ID=...;Password=...").
        ''' Tiny integers stay numbers, zero dates read as Date.MinValue, and string literals treat a
        ''' backslash as an ordinary character, as the program's SQL expects.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim b As New MySqlConnectionStringBuilder(Me.ConnectionString)
            If UserID <> "" Then b.UserID = UserID
            If Password <> "" Then b.Password = Password
            b.TreatTinyAsBoolean = False
            b.ConvertZeroDateTime = True
            b.AllowUserVariables = True
            b.NoBackslashEscapes = True
            m_cn = New MySqlConnection(b.ConnectionString)
            Try
                m_cn.Open()
            Catch ex As MySqlException
                m_cn = Nothing
                Throw Fail(ProviderError, ex.Message)
            End Try
            Execute("SET SESSION sql_mode = CONCAT(@@sql_mode, ',NO_BACKSLASH_ESCAPES')")
        End Sub

        ''' <summary>
        ''' Runs CommandText. A query returns an open Recordset holding all its rows; any other
        ''' statement returns a closed one. RecordsAffected receives the count of changed rows.
        ''' </summary>
        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Return Run(CommandText, Nothing, RecordsAffected)
        End Function

        Friend Function Run(ByVal Sql As String, ByVal Values As List(Of Parameter), ByRef RecordsAffected As Object) As Recordset
            If m_cn Is Nothing Then Throw Fail(ObjectClosed, "Operation is not allowed when the object is closed.")
            Try
                Using cmd As New MySqlCommand(Sql, m_cn, m_tx)
                    If Values IsNot Nothing Then
                        For Each p As Parameter In Values
                            cmd.Parameters.Add(New MySqlParameter With {.Value = If(p.Value, DBNull.Value)})
                        Next
                    End If
                    Using r As MySqlDataReader = cmd.ExecuteReader()
                        Dim rs As New Recordset
                        If r.FieldCount > 0 Then rs.Load(r)
                        r.Close()
                        RecordsAffected = r.RecordsAffected
                        Return rs
                    End Using
                End Using
            Catch ex As MySqlException
                Throw Fail(ProviderError, ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Always returns 1, however many transactions are already open, while ADO returns the
        ''' nesting level of the new transaction.
        ''' </summary>
        Public Function BeginTrans() As Integer
            m_tx = m_cn.BeginTransaction()
            Return 1
        End Function

        Public Sub CommitTrans()
            ' Without an earlier BeginTrans m_tx is Nothing, and this throws a
            ' NullReferenceException instead of the COMException ADO raises, so Err.Number differs
            ' from ADO's.
            m_tx.Commit()
            m_tx = Nothing
        End Sub

        Public Sub RollbackTrans()
            m_tx.Rollback()
            m_tx = Nothing
        End Sub

        Public Sub Close()
            If m_cn Is Nothing Then Throw Fail(ObjectClosed, "Operation is not allowed when the object is closed.")
            m_cn.Close()
            m_cn = Nothing
            m_tx = Nothing
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(m_cn Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property
    End Class

    ''' <summary>The rows of one query, held in memory, with a current-row position.</summary>
    Public Class Recordset
        Private m_names As String() = {}
        Private m_types As Type() = {}
        Private ReadOnly m_rows As New List(Of Object())
        Private m_pos As Integer
        Private m_open As Boolean
        Private m_fields As Fields

        Friend Sub Load(ByVal r As MySqlDataReader)
            ReDim m_names(r.FieldCount - 1)
            ReDim m_types(r.FieldCount - 1)
            For i As Integer = 0 To r.FieldCount - 1
                m_names(i) = r.GetName(i)
                m_types(i) = r.GetFieldType(i)
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                r.GetValues(row)
                m_rows.Add(row)
            End While
            m_pos = 0
            m_open = True
        End Sub

        Private Sub CheckOpen()
            If Not m_open Then Throw Fail(ObjectClosed, "Operation is not allowed when the object is closed.")
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return m_pos >= m_rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                Return m_pos < 0 OrElse m_rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' Gives the real row count at once, whereas ADO with its default forward-only
                ' cursor returns -1.
                CheckOpen()
                Return m_rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                CheckOpen()
                If m_fields Is Nothing Then m_fields = New Fields(Me)
                Return m_fields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw Fail(NoCurrentRecord, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            m_pos += 1
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw Fail(NoCurrentRecord, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            m_pos -= 1
        End Sub

        Public Sub MoveFirst()
            CheckOpen()
            m_pos = 0
        End Sub

        Public Sub MoveLast()
            CheckOpen()
            m_pos = m_rows.Count - 1
        End Sub

        Public Sub Close()
            CheckOpen()
            m_open = False
            m_rows.Clear()
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(m_open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Friend ReadOnly Property Names As String()
            Get
                Return m_names
            End Get
        End Property

        Friend ReadOnly Property ColumnType(ByVal Index As Integer) As Type
            Get
                Return m_types(Index)
            End Get
        End Property

        Friend ReadOnly Property Current(ByVal Index As Integer) As Object
            Get
                If m_pos < 0 OrElse m_pos >= m_rows.Count Then Throw Fail(NoCurrentRecord, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
                Return m_rows(m_pos)(Index)
            End Get
        End Property
    End Class

    ''' <summary>The columns of a Recordset, by name (case ignored) or by position from 0.</summary>
    Public Class Fields
        Private ReadOnly m_rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            m_rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim names As String() = m_rs.Names
                Dim i As Integer = -1
                If TypeOf Index Is String Then
                    i = Array.FindIndex(names, Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= names.Length Then Throw Fail(ItemNotFound, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(m_rs, i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_rs.Names.Length
            End Get
        End Property
    End Class

    ''' <summary>One column of a Recordset; Value reads the current row (DBNull.Value for NULL).</summary>
    Public Class Field
        Private ReadOnly m_rs As Recordset
        Private ReadOnly m_index As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            m_rs = rs
            m_index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_rs.Names(m_index)
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return m_rs.Current(m_index)
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Select Case System.Type.GetTypeCode(m_rs.ColumnType(m_index))
                    Case TypeCode.String : Return DataTypeEnum.adVarChar
                    Case TypeCode.Int32, TypeCode.UInt32, TypeCode.UInt16 : Return DataTypeEnum.adInteger
                    Case TypeCode.Int16 : Return DataTypeEnum.adSmallInt
                    Case TypeCode.SByte, TypeCode.Byte : Return DataTypeEnum.adTinyInt
                    Case TypeCode.Int64, TypeCode.UInt64 : Return DataTypeEnum.adBigInt
                    Case TypeCode.Double : Return DataTypeEnum.adDouble
                    Case TypeCode.Single : Return DataTypeEnum.adSingle
                    Case TypeCode.Decimal : Return DataTypeEnum.adNumeric
                    Case TypeCode.DateTime : Return DataTypeEnum.adDBTimeStamp
                    Case TypeCode.Boolean : Return DataTypeEnum.adBoolean
                    Case Else : Return DataTypeEnum.adVariant
                End Select
            End Get
        End Property
    End Class

    ''' <summary>A statement with "?" placeholders, filled in order by the appended parameters.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnspecified
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVariant, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        Public Function Execute() As Recordset
            Return ActiveConnection.Run(CommandText, Parameters.Items, Nothing)
        End Function
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(ByVal Item As Parameter)
            Items.Add(Item)
        End Sub
    End Class

    ''' <summary>An input value; name, type and size matter only to ADO's own provider.</summary>
    Public Class Parameter
        Public Property Value As Object
    End Class
End Namespace
