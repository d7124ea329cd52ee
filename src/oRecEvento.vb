' Wraps one row of the event-resource link table, TRN_EVENTO_RECURSO, joined to the resource table
' TRN_RECURSO for its type, description and unit value. Callers set BD and TipoBanco first, fill
' the key properties, and then call MontaSet to load the first matching row into the properties.
' After that, LeProximo moves through the rest of the rows. To write, BuscaChave must run before
' Salva, because Salva decides between insert and update from the flags BuscaChave leaves behind.
' Every public method reports its result through Retorno rather than by raising an error.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
Friend Class oRecEvento
    Implements System.IDisposable

    'DataSet private
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' BuscaChave sets this flag once a lookup has finished, and sets mvarChaveExiste above to
    ''' whether the row was found. Salva refuses to run while this flag is False and does not reset
    ''' either flag afterwards.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Holds the outcome of the last operation: 0 for success, 1 when no row is available, and 2
    ''' after an error or missing setup. Salva can also set 15 or 45 when the key state does not fit
    ''' the requested mode.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, MontaSet narrows the query to the single CodRecurso. When True, it returns every
    ''' resource of the event.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means the value has not been set. MontaSet and BuscaChave refuse to run while it is -1,
    ''' and in this class it is only compared with -1.
    ''' </summary>
    Private mvarTipoBanco As Short = -1

    'Propriedades publicas
    Private mercCodEmpresa As String
    Private mercCodCurso As String
    Private mercCodEvento As String
    Private mercCodRecurso As String
    Private mercQuantidade As Double
    Private mercFatorUtilizacao As Double
    ''' <summary>
    ''' These fields come from the joined TRN_RECURSO row and are exposed read-only, so Salva never
    ''' writes them.
    ''' </summary>
    Private mrecTipoRecurso As String
    Private mrecDescricao As String
    Private mrecValorUnitario As Double

    Public Property CodEmpresa As String
        Get
            CodEmpresa = mercCodEmpresa
        End Get
        Set(ByVal Value As String)
            mercCodEmpresa = Value
        End Set
    End Property

    Public Property CodCurso As String
        Get
            CodCurso = mercCodCurso
        End Get
        Set(ByVal Value As String)
            mercCodCurso = Value
        End Set
    End Property

    Public Property CodEvento As String
        Get
            CodEvento = mercCodEvento
        End Get
        Set(ByVal Value As String)
            mercCodEvento = Value
        End Set
    End Property

    Public Property CodRecurso As String
        Get
            CodRecurso = mercCodRecurso
        End Get
        Set(ByVal Value As String)
            mercCodRecurso = Value
        End Set
    End Property

    Public Property Quantidade As Double
        Get
            Quantidade = mercQuantidade
        End Get
        Set(ByVal Value As Double)
            mercQuantidade = Value
        End Set
    End Property

    Public Property FatorUtilizacao As Double
        Get
            FatorUtilizacao = mercFatorUtilizacao
        End Get
        Set(ByVal Value As Double)
            mercFatorUtilizacao = Value
        End Set
    End Property

    Public ReadOnly Property TipoRecurso As String
        Get
            TipoRecurso = mrecTipoRecurso
        End Get
    End Property

    Public ReadOnly Property Descricao As String
        Get
            Descricao = mrecDescricao
        End Get
    End Property

    Public ReadOnly Property ValorUnitario As Double
        Get
            ValorUnitario = mrecValorUnitario
        End Get
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning BD also switches TotalSet on. A caller that wants only one resource must
            ' therefore set TotalSet = False after BD, not before it.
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


    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
    ''' d'agua becomes d''agua.
    ''' </summary>
    Private Function fSqlTexto(ByVal pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Opens the event's resource rows and copies the first one into the properties. Retorno is 1
    ''' when nothing matches and 2 on error or missing setup.
    ''' </summary>
    Public Sub MontaSet()

        Dim mvarSQL As String

        If mvarCn Is Nothing Then
            MsgBox6("oRecEvento:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oRecEvento:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo trata_erro

        'Fecha conjunto de dados, se estiver aberto
        If Not (mvarDset Is Nothing) Then
            ' The previous set is closed and released so that MontaSet can be called again with
            ' new key values.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'Define instrução SQL
        mvarSQL = "SELECT TRN_EVENTO_RECURSO.*,"
        ' The join conditions on company and resource code bring in the resource's type,
        ' description and unit value for each link row.
        mvarSQL = mvarSQL & " recTipoRecurso, recDescricao,recValorUnitario"
        mvarSQL = mvarSQL & " FROM TRN_EVENTO_RECURSO, TRN_RECURSO"
        mvarSQL = mvarSQL & " WHERE ercCodEmpresa ='" & fSqlTexto(mercCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND ercCodEmpresa=recCodEmpresa"
        mvarSQL = mvarSQL & " AND ercCodRecurso=recCodRecurso"
        mvarSQL = mvarSQL & " AND ercCodCurso ='" & fSqlTexto(mercCodCurso) & "'"
        mvarSQL = mvarSQL & " AND ercCodEvento ='" & fSqlTexto(mercCodEvento) & "'"

        ' With TotalSet False, the key is complete, so at most the one link for CodRecurso is
        ' returned.
        If Not (mvarTotalSet) Then mvarSQL = mvarSQL & " AND ercCodRecurso ='" & fSqlTexto(mercCodRecurso) & "'"

        ' Ordering by resource code fixes the sequence that LeProximo walks through.
        mvarSQL = mvarSQL & " ORDER BY ercCodRecurso ASC"

        'Abre Set
        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        ' On a match, sMoveDados fills the properties and sets Retorno to 0.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If
        Exit Sub

' Any failure while building or opening the set lands here, which leaves Retorno at 2.
trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Checks whether the full four-part key already exists and records the answer for Salva. The
    ''' probe recordset is local to this method and is closed before it returns.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mvarSet As ADODB.Recordset
        Dim mvarSQL As String

        ' This early exit returns False but leaves the flags from any earlier lookup untouched.
        If mvarTipoBanco = -1 Then
            MsgBox6("oRecEvento:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo trata_erro

        'Define instrução SQL
        mvarSQL = "SELECT * FROM TRN_EVENTO_RECURSO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " ercCodEmpresa ='" & fSqlTexto(mercCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND ercCodCurso ='" & fSqlTexto(mercCodCurso) & "'"
        mvarSQL = mvarSQL & " AND ercCodEvento ='" & fSqlTexto(mercCodEvento) & "'"
        mvarSQL = mvarSQL & " AND ercCodRecurso ='" & fSqlTexto(mercCodRecurso) & "'"

        'Abre Set
        mvarSet = mvarCn.Execute(mvarSQL, , 0)

        If mvarSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' This flag is set only after the query succeeds. The error path clears it, so Salva will
        ' not trust a failed lookup.
        mvarBuscaChave = True

' Both the success path and the error path reach this label, so the probe set is closed either
' way.
trata_exit:
        If Not (mvarSet Is Nothing) Then
            mvarSet.Close()
        End If
        mvarSet = Nothing
        Exit Function

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume trata_exit

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert, and any other value asks for an update. The choice is checked
    ''' against the last BuscaChave result.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim mvarSQL As String
        Dim mvarInclui As Short

        ' Without a completed lookup, Salva cannot tell whether the row exists, so it stops with
        ' Retorno 2.
        If Not (mvarBuscaChave) Then
            MsgBox6("oRecEvento:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo trata_erro

        ' Example: when the key exists and pModo is 1, Retorno becomes 15 and nothing is written.
        ' When the key is missing and pModo is 2, Retorno becomes 45.
        If Not (mvarChaveExiste) Then
            If pModo = 1 Then
                mvarInclui = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarInclui = 0
            End If
        End If

        If mvarInclui = 1 Then
            'Inclui
            mvarSQL = "INSERT INTO TRN_EVENTO_RECURSO("
            mvarSQL = mvarSQL & "ercCodEmpresa,"
            mvarSQL = mvarSQL & "ercCodCurso,"
            mvarSQL = mvarSQL & "ercCodEvento,"
            mvarSQL = mvarSQL & "ercCodRecurso,"
            mvarSQL = mvarSQL & "ercQuantidade,"
            mvarSQL = mvarSQL & "ercFatorUtilizacao)"
            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & fSqlTexto(mercCodEmpresa) & "',"
            mvarSQL = mvarSQL & "'" & fSqlTexto(mercCodCurso) & "',"
            mvarSQL = mvarSQL & "'" & fSqlTexto(mercCodEvento) & "',"
            mvarSQL = mvarSQL & "'" & fSqlTexto(mercCodRecurso) & "',"
            ' The numeric values pass through CR_DesformatVlr and go into the statement unquoted.
            mvarSQL = mvarSQL & CR_DesformatVlr(mercQuantidade) & ","
            mvarSQL = mvarSQL & CR_DesformatVlr(mercFatorUtilizacao) & ")"
        Else
            'Altera
            mvarSQL = "UPDATE TRN_EVENTO_RECURSO SET "
            mvarSQL = mvarSQL & "ercQuantidade = " & CR_DesformatVlr(mercQuantidade) & ","
            mvarSQL = mvarSQL & "ercFatorUtilizacao = " & CR_DesformatVlr(mercFatorUtilizacao)
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " ercCodEmpresa ='" & fSqlTexto(mercCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND ercCodCurso ='" & fSqlTexto(mercCodCurso) & "'"
            mvarSQL = mvarSQL & " AND ercCodEvento ='" & fSqlTexto(mercCodEvento) & "'"
            mvarSQL = mvarSQL & " AND ercCodRecurso ='" & fSqlTexto(mercCodRecurso) & "'"
        End If
        ' Retorno becomes 0 only after the statement has run without error.
        mvarCn.Execute(mvarSQL, , -1)
        mvarRetorno = 0

trata_fim:
        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume trata_fim

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the properties, and leaves Retorno at 1 when there
    ''' is no current row.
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

        ' The resource columns are assigned without a null check, unlike the link columns below.
        mrecTipoRecurso = mvarDset.Fields("recTipoRecurso").Value
        mrecDescricao = mvarDset.Fields("recDescricao").Value
        mrecValorUnitario = CR_fFormataValor(mvarDset.Fields("recValorUnitario").Value)

        ' Null link columns become an empty string for codes and 0 for numbers.
        If IsDBNull(mvarDset.Fields("ercCodEmpresa").Value) Then mercCodEmpresa = "" Else mercCodEmpresa = mvarDset.Fields("ercCodEmpresa").Value
        If IsDBNull(mvarDset.Fields("ercCodCurso").Value) Then mercCodCurso = "" Else mercCodCurso = mvarDset.Fields("ercCodCurso").Value
        If IsDBNull(mvarDset.Fields("ercCodEvento").Value) Then mercCodEvento = "" Else mercCodEvento = mvarDset.Fields("ercCodEvento").Value
        If IsDBNull(mvarDset.Fields("ercCodRecurso").Value) Then mercCodRecurso = "" Else mercCodRecurso = mvarDset.Fields("ercCodRecurso").Value
        If IsDBNull(mvarDset.Fields("ercQuantidade").Value) Then mercQuantidade = 0 Else mercQuantidade = CR_fFormataValor(mvarDset.Fields("ercQuantidade").Value)
        If IsDBNull(mvarDset.Fields("ercFatorUtilizacao").Value) Then mercFatorUtilizacao = 0 Else mercFatorUtilizacao = CR_fFormataValor(mvarDset.Fields("ercFatorUtilizacao").Value)
        mvarRetorno = 0

        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the single link row named by the four key properties. It does not need BuscaChave or
    ''' an open set.
    ''' </summary>
    Public Sub Exclui()

        Dim mvarSQL As String

        On Error GoTo trata_erro

        'Define instrução SQL
        mvarSQL = "DELETE FROM TRN_EVENTO_RECURSO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " ercCodEmpresa ='" & fSqlTexto(mercCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND ercCodCurso ='" & fSqlTexto(mercCodCurso) & "'"
        mvarSQL = mvarSQL & " AND ercCodEvento ='" & fSqlTexto(mercCodEvento) & "'"
        mvarSQL = mvarSQL & " AND ercCodRecurso ='" & fSqlTexto(mercCodRecurso) & "'"

        mvarCn.Execute(mvarSQL, , -1)
        mvarRetorno = 0

        Exit Sub

trata_erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the open set and loads the next row. Retorno becomes 1 once the set is exhausted,
    ''' which ends a caller's loop.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors are suppressed here. sMoveDados has its own handler and still sets Retorno to 2
        ' on a failed read.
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
            Call sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open set while ignoring errors, so it can run even when the set is already
    ''' closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' The string fields start empty rather than Nothing before any key is assigned.
    ''' </summary>
    Public Sub New()
        MyBase.new()
            mercCodEmpresa = ""
            mercCodCurso = ""
            mercCodEvento = ""
            mercCodRecurso = ""
            mrecTipoRecurso = ""
            mrecDescricao = ""

        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releasing the object runs the same cleanup as Class_Terminate_VB6 and closes any open set.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
