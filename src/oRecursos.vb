' Maintains the resource register, TRN_RECURSO, for one company. Callers set BD and CodEmpresa,
' then call MontaSet, which loads the company's resources in code order into the properties;
' LeProximo then steps through the rest. Salva does its own existence check, so it needs no prior
' lookup call. Exclui removes a resource together with its TRN_MOVIM_RECURSO rows. Outcomes are
' reported through Retorno rather than by raising errors.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
Friend Class oRecursos
    Implements System.IDisposable

    'DataSet private
    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Holds the outcome of the last operation: 0 for success, 1 when no row is available, and 2 on
    ''' error or missing connection. Salva can also set 15 or 45 when the key state does not fit the
    ''' mode.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean

    'Propriedades publicas
    Private mrecCodEmpresa As String
    Private mrecCodRecurso As String
    Private mrecDescricao As String
    Private mrecQtdExistente As Double
    Private mrecValorUnitario As Double
    Private mrecTipoRecurso As String

    Public Property CodEmpresa As String
        Get
            CodEmpresa = mrecCodEmpresa
        End Get
        Set(ByVal Value As String)
            mrecCodEmpresa = Value
        End Set
    End Property

    Public Property CodRecurso As String
        Get
            CodRecurso = mrecCodRecurso
        End Get
        Set(ByVal Value As String)
            mrecCodRecurso = Value
        End Set
    End Property

    Public Property Descricao As String
        Get
            Descricao = mrecDescricao
        End Get
        Set(ByVal Value As String)
            mrecDescricao = Value
        End Set
    End Property

    Public Property QtdExistente As Double
        Get
            QtdExistente = mrecQtdExistente
        End Get
        Set(ByVal Value As Double)
            mrecQtdExistente = Value
        End Set
    End Property

    Public Property ValorUnitario As Double
        Get
            ValorUnitario = mrecValorUnitario
        End Get
        Set(ByVal Value As Double)
            mrecValorUnitario = Value
        End Set
    End Property

    Public Property TipoRecurso As String
        Get
            TipoRecurso = mrecTipoRecurso
        End Get
        Set(ByVal Value As String)
            mrecTipoRecurso = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property


    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles single quotes so a value can be embedded between quotes in the SQL text.
    ''' </summary>
    Private Function fSqlTexto(ByVal pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Lists every resource of CodEmpresa in code order and loads the first one. Retorno is 1 when
    ''' the company has no resources.
    ''' </summary>
    Public Sub MontaSet()

        Dim mvarSQL As String

        If mvarCn Is Nothing Then
            MsgBox6("oRecursos:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo trata_erro

        'Fecha conjunto de dados, se estiver aberto
        If Not (mvarDset Is Nothing) Then
            ' The previous set is closed before the new Execute result replaces it.
            mvarDset.Close()
        End If

        'Define instrução SQL
        mvarSQL = "SELECT *"
        mvarSQL = mvarSQL & " FROM TRN_RECURSO"
        mvarSQL = mvarSQL & " WHERE recCodEmpresa='" & fSqlTexto(mrecCodEmpresa) & "'"
        mvarSQL = mvarSQL & " ORDER BY recCodRecurso ASC"

        'Abre Set
        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 after copying the first row.
        sMoveDados()

        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Inserts when pModo is 1, otherwise updates. The key is checked with its own query on company
    ''' and resource code.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim mvarSQL As String
        Dim mvarInclui As Short
        Dim mvarSet As ADODB.Recordset

        On Error GoTo trata_erro

        'Verifica existencia de chave
        mvarSQL = "SELECT * FROM TRN_RECURSO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " recCodEmpresa ='" & fSqlTexto(mrecCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND recCodRecurso ='" & fSqlTexto(mrecCodRecurso) & "'"
        mvarSet = mvarCn.Execute(mvarSQL, , 0)

        ' Example: when the resource already exists and pModo is 1, Retorno becomes 15 and nothing
        ' is written. When it is missing and pModo is not 1, Retorno becomes 45.
        If mvarSet.EOF Then
            If pModo = 1 Then
                mvarInclui = 1
            Else
                mvarRetorno = 45
                ' Jumping to trata_fim rather than exiting ensures the probe set gets closed.
                GoTo trata_fim
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo trata_fim
            Else
                mvarInclui = 0
            End If
        End If

        If mvarInclui = 1 Then
            'Inclui
            mvarSQL = "INSERT INTO TRN_RECURSO("
            mvarSQL = mvarSQL & " recCodEmpresa,"
            mvarSQL = mvarSQL & " recCodRecurso,"
            mvarSQL = mvarSQL & " recDescricao,"
            mvarSQL = mvarSQL & " recQtdExistente,"
            mvarSQL = mvarSQL & " recValorUnitario,"
            mvarSQL = mvarSQL & " recTipoRecurso)"
            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & fSqlTexto(mrecCodEmpresa) & "',"
            mvarSQL = mvarSQL & "'" & fSqlTexto(mrecCodRecurso) & "',"
            ' The description goes through CR_fCheckTexto, while the other text values go through
            ' fSqlTexto.
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mrecDescricao) & "',"
            mvarSQL = mvarSQL & CR_DesformatVlr(mrecQtdExistente) & ","
            mvarSQL = mvarSQL & CR_DesformatVlr(mrecValorUnitario) & ","
            mvarSQL = mvarSQL & "'" & fSqlTexto(mrecTipoRecurso) & "')"
        Else
            'Altera
            mvarSQL = "UPDATE TRN_RECURSO SET "
            mvarSQL = mvarSQL & "recDescricao ='" & CR_fCheckTexto(mrecDescricao) & "',"
            mvarSQL = mvarSQL & "recQtdExistente = " & CR_DesformatVlr(mrecQtdExistente) & ","
            mvarSQL = mvarSQL & "recValorUnitario = " & CR_DesformatVlr(mrecValorUnitario) & ","
            mvarSQL = mvarSQL & "recTipoRecurso='" & fSqlTexto(mrecTipoRecurso) & "'"
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " recCodEmpresa ='" & fSqlTexto(mrecCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND recCodRecurso ='" & fSqlTexto(mrecCodRecurso) & "'"
        End If
        ' Retorno becomes 0 only after the statement succeeds, and then control falls into
        ' trata_fim for cleanup.
        mvarCn.Execute(mvarSQL, , -1)
        mvarRetorno = 0


' The normal path, the early exits and the error path all pass through this label, so the probe
' set is released.
trata_fim:
        If Not (mvarSet Is Nothing) Then
            mvarSet.Close()
        End If
        mvarSet = Nothing
        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume trata_fim

    End Sub

    ''' <summary>
    ''' Copies the current row into the properties. Null codes and description become an empty
    ''' string, and null quantities and values become 0.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo trata_erro

        'Entra dados nas variáveis publicas
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("recCodEmpresa").Value) Then mrecCodEmpresa = "" Else mrecCodEmpresa = mvarDset.Fields("recCodEmpresa").Value
        If IsDBNull(mvarDset.Fields("recCodRecurso").Value) Then mrecCodRecurso = "" Else mrecCodRecurso = mvarDset.Fields("recCodRecurso").Value
        If IsDBNull(mvarDset.Fields("recDescricao").Value) Then mrecDescricao = "" Else mrecDescricao = mvarDset.Fields("recDescricao").Value
        If IsDBNull(mvarDset.Fields("recQtdExistente").Value) Then mrecQtdExistente = 0 Else mrecQtdExistente = CR_fFormataValor(mvarDset.Fields("recQtdExistente").Value)
        If IsDBNull(mvarDset.Fields("recValorUnitario").Value) Then mrecValorUnitario = 0 Else mrecValorUnitario = CR_fFormataValor(mvarDset.Fields("recValorUnitario").Value)
        ' A null resource type is loaded as "C" instead of an empty string.
        If IsDBNull(mvarDset.Fields("recTipoRecurso").Value) Then mrecTipoRecurso = "C" Else mrecTipoRecurso = mvarDset.Fields("recTipoRecurso").Value
        mvarRetorno = 0

        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the resource row and then its TRN_MOVIM_RECURSO rows for the same company and code.
    ''' </summary>
    Public Sub Exclui()

        Dim mvarSQL As String

        On Error GoTo trata_erro

        'Exclui
        mvarSQL = "DELETE FROM TRN_RECURSO"
        mvarSQL = mvarSQL & " WHERE recCodEmpresa='" & fSqlTexto(mrecCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND recCodRecurso='" & fSqlTexto(mrecCodRecurso) & "'"
        mvarCn.Execute(mvarSQL, , -1)

        ' The two deletes run as separate statements; if the first fails, control jumps to
        ' trata_erro and this one is skipped.
        mvarSQL = "DELETE FROM TRN_MOVIM_RECURSO"
        mvarSQL = mvarSQL & " WHERE tmrCodEmpresa='" & fSqlTexto(mrecCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND tmrCodRecurso='" & fSqlTexto(mrecCodRecurso) & "'"
        mvarCn.Execute(mvarSQL, , -1)

        mvarRetorno = 0

        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Moves to the next resource and loads it. Retorno becomes 1 at the end, and errors from the
    ''' move itself are suppressed.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open set while ignoring errors; Dispose relies on this method.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' The text fields start empty so the properties never return Nothing before a row is loaded.
    ''' </summary>
    Public Sub New()
        MyBase.new()
            mrecCodEmpresa = ""
            mrecCodRecurso = ""
            mrecDescricao = ""
            mrecTipoRecurso = ""

        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
