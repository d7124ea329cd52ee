' Reads and writes rows of the TRN_QUESTAOAVAL_GRUPO table, keyed by egrCodGrupo, mapping them
' onto the CodGrupo and Denominacao properties. It builds plain SQL strings and runs them over an
' ADODB connection that the caller supplies. Reads go through MontaSet, which opens a recordset
' for one key or for the whole table and copies the current row into the properties via
' sMoveDados; LeProximo then advances that cursor. Writes need BuscaChave first, because Salva
' picks INSERT or UPDATE from the existence flag BuscaChave leaves behind. Outcomes come back
' through Retorno rather than exceptions: 0 success, 1 no row, 2 error or missing setup, and 15 or
' 45 from Salva's mode checks.
Imports VBLibrary

Friend Class o77AvalEficGrupoQuestao
    Implements IDisposable


    ''' <summary>
    ''' Holds the answer of the last BuscaChave, and Salva acts on it without re-reading the table,
    ''' so changing CodGrupo after BuscaChave leaves it describing a different key.
    ''' </summary>
    Private mvarChaveExiste As Boolean  ' variável que indica se o item setado existe
    ''' <summary>
    ''' Becomes True when BuscaChave runs to completion, and False again only when a later
    ''' BuscaChave fails; Salva refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'dialog foi aberto através da BuscaChave
    Private mvarCn As ADODB.Connection  'conexão
    ''' <summary>
    ''' Cursor shared by MontaSet, LeProximo and sMoveDados; it stays open between calls until the
    ''' next MontaSet or Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset  'result set
    Private mvarRetorno As Short      'valor de retorno dos métodos
    ''' <summary>
    ''' True makes MontaSet list the whole table, False selects only the row for CodGrupo; assigning
    ''' BD also sets it True, so TotalSet = False must be set after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Only compared with the -1 sentinel stored by New; any other value lets MontaSet and
    ''' BuscaChave proceed.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Prepended verbatim to the table name in every statement, so a non-empty value must carry its
    ''' own separator; New sets it to an empty string.
    ''' </summary>
    Private mvarBDEsquema As String

    ' Propriedades Public

    Private megrCodGrupo As String
    Private megrDenominacao As String

    Public Property CodGrupo() As String
        Get
            CodGrupo = megrCodGrupo
        End Get
        Set(ByVal Value As String)
            megrCodGrupo = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = megrDenominacao
        End Get
        Set(ByVal Value As String)
            megrDenominacao = Value
        End Set
    End Property

    ' Somente Leitura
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
    ' Somente Gravacao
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
    ''' Opens the read cursor and loads its first row into the properties; with TotalSet False it
    ''' fetches the single row matching CodGrupo, otherwise every group ordered by code. While
    ''' Retorno is 0, call LeProximo to walk the remaining rows.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String

        vSQL = ""
        ' verifica se parametros ok
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oEDGrupoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSetErro
        ' Closing the previous cursor first keeps repeated MontaSet calls from leaving recordsets
        ' open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM " & mvarBDEsquema & "TRN_QUESTAOAVAL_GRUPO"
        If Not mvarTotalSet Then
            ' Single quotes are doubled so the key stays inside the literal, e.g. A'B is sent as
            ' 'A''B'.
            vSQL = vSQL & " WHERE egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        Else
            vSQL = vSQL & " ORDER BY egrCodGrupo ASC"
        End If
        mvarDset = mvarCn.Execute(vSQL, , 0)
        ' On an empty result the properties keep whatever they held before and Retorno is 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

' If Execute failed, mvarDset is already Nothing, so a following LeProximo just returns 1.
MontaSetErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Only tests whether a row with the current CodGrupo exists, without loading its columns, and
    ''' stores the answer for Salva. It returns False both for a missing key and for a failed query,
    ''' and it never changes Retorno.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim vDSet As ADODB.Recordset

        vSQL = ""
        ' Returning here leaves both flags as they were, so a later Salva still depends on any
        ' earlier lookup.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChaveErro

        vSQL = "SELECT * FROM " & mvarBDEsquema & "TRN_QUESTAOAVAL_GRUPO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        vDSet = mvarCn.Execute(vSQL, , 0)
        If vDSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached on success and, through Resume, after an error; vDSet is Nothing when Execute itself
' failed, hence the check before Close.
BuscaChaveSair:
        If Not vDSet Is Nothing Then
            vDSet.Close()
        End If
        vDSet = Nothing
        Exit Function

BuscaChaveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChaveSair
    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value an update. A missing row with pModo 1
    ''' inserts, an existing row with another mode updates, a missing row without insert mode gives
    ''' Retorno 45, and an existing row with pModo 1 gives 15; the last two run no SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vNovoRegistro As Short   '0= Update, 1= Insert

        vSQL = ""
        ' verifica se o método busca chave foi executado
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oEDGrupoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo SalvaErro

        ' ve se registro existe
        If mvarChaveExiste = False Then
            If pModo = 1 Then  ' ve se permite inclusao
                vNovoRegistro = 1
            Else   ' nao permite inclusao
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then  ' se inclusao e registro existe
                mvarRetorno = 15
                Exit Sub
            Else
                vNovoRegistro = 0
            End If
        End If

        If vNovoRegistro = 1 Then
            vSQL = "INSERT INTO " & mvarBDEsquema & "TRN_QUESTAOAVAL_GRUPO("
            vSQL = vSQL & "egrCodGrupo,"
            vSQL = vSQL & "egrDenominacao)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & Replace(megrCodGrupo, "'", "''") & "',"
            ' The description passes through the library text check, while the key gets only quote
            ' doubling.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "')"
        Else
            ' The UPDATE rewrites only egrDenominacao; the key itself cannot be changed through
            ' Salva.
            vSQL = "UPDATE " & mvarBDEsquema & "TRN_QUESTAOAVAL_GRUPO SET "
            vSQL = vSQL & "egrDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "'"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        End If
        mvarCn.Execute(vSQL)
        ' Reached only when Execute returns; an exception skips it and the handler sets 2 instead.
        mvarRetorno = 0
SalvaSair:
        Exit Sub

SalvaErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SalvaSair
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the property fields, turning null columns into empty
    ''' strings, and sets Retorno to 0, or to 1 when there is no current row.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDadosErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("egrCodGrupo").Value) Then
            megrCodGrupo = ""
        Else
            megrCodGrupo = mvarDset.Fields("egrCodGrupo").Value
        End If

        If IsDBNull(mvarDset.Fields("egrDenominacao").Value) Then
            megrDenominacao = ""
        Else
            megrDenominacao = mvarDset.Fields("egrDenominacao").Value
        End If

        mvarRetorno = 0
        Exit Sub

MoveDadosErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the row for the current CodGrupo without requiring BuscaChave; Retorno is 0 whether
    ''' or not a row matched, since the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String

        vSQL = ""
        On Error GoTo ErroExclui
        vSQL = "DELETE FROM " & mvarBDEsquema & "TRN_QUESTAOAVAL_GRUPO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        mvarCn.Execute(vSQL)
        mvarRetorno = 0
        Exit Sub

ErroExclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Moves the cursor one row forward and loads it through sMoveDados. Because of On Error Resume
    ''' Next, a failure here never reaches CR_TrataErros, so Retorno is the only signal.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
    End Sub

    ' eventos

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Called from both Finalize and Dispose, it closes only the cursor; the connection passed
    ''' through BD is left for its owner to close.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        ' fecha apenas se já estava aberto
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False  ' inicializa valor indicativo
        mvarBuscaChave = False  ' inicializa valor indicativo
        mvarCn = Nothing  ' inicializa banco de dados
        mvarDset = Nothing  ' inicializa result set
        ' -1 is the not-set value that MontaSet and BuscaChave test for.
        mvarTipoBanco = -1  ' inicializa tipo do banco de dados
        mvarBDEsquema = ""

        ' inicializa variáveis das propriedades
        megrCodGrupo = ""
        megrDenominacao = ""
        Class_Initialize_VB6()
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

#Region "IDisposable Support"
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Dispose has already run the cleanup, so finalization is suppressed to keep the garbage
        ' collector from running Class_Terminate_VB6 again.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
