' Reads and writes rows of TRN_AVALEFIC_QUESTAO, keyed by the numeric eqsCodQuestao, using SQL
' strings over a caller-supplied ADODB connection. It also exposes the denomination of each
' question's group, read from TRN_QUESTAOAVAL_GRUPO. MontaSet opens a joined cursor for one
' question or for all of them, sMoveDados copies the current row into the fields, and LeProximo
' advances the cursor. ProximoRegistro proposes the next code, BuscaChave records whether the
' current code exists, and Salva uses that record to choose INSERT or UPDATE. Outcomes come back
' through Retorno: 0 success, 1 no row, 2 error or missing setup, and 15 or 45 when Salva's mode
' does not match.
Imports VBLibrary

Friend Class o77AvalEficQuestoes
    Implements IDisposable


    ''' <summary>
    ''' Holds the answer of the last BuscaChave for CodQuestao; Salva trusts it, so the key must not
    ''' change between the two calls.
    ''' </summary>
    Private mvarChaveExiste As Boolean  ' variável que indica se o item setado existe
    ''' <summary>
    ''' Becomes True when BuscaChave completes, and False again only when a later BuscaChave fails;
    ''' Salva refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'dialog foi aberto através da BuscaChave
    Private mvarCn As ADODB.Connection  'conexão
    Private mvarDset As ADODB.Recordset  'result set
    Private mvarRetorno As Short      'valor de retorno dos métodos
    ''' <summary>
    ''' True makes MontaSet list every question, False only the one in CodQuestao; assigning BD sets
    ''' it True, so TotalSet = False must come after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Read only by the full listing in MontaSet: 0 orders by group then question code, any other
    ''' value by group then text.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Only compared with the -1 sentinel set by New; any other value passes the checks.
    ''' </summary>
    Private mvarTipoBanco As Short

    ' Propriedades Public

    Private meqsCodQuestao As Short
    Private meqsTipoQuestao As Short
    Private meqsTexto As String
    Private meqsCodGrupo As String
    ''' <summary>
    ''' Filled only by sMoveDados from the joined group row and never written to the database.
    ''' </summary>
    Private megrDenominacao As String
    Private meqsTexto1 As String

    Public Property CodQuestao() As Short
        Get
            CodQuestao = meqsCodQuestao
        End Get
        Set(ByVal Value As Short)
            meqsCodQuestao = Value
        End Set
    End Property
    Public Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao
        End Get
        Set(ByVal Value As Short)
            meqsTipoQuestao = Value
        End Set
    End Property
    Public Property texto() As String
        Get
            texto = meqsTexto
        End Get
        Set(ByVal Value As String)
            meqsTexto = Value
        End Set
    End Property
    Public Property texto1() As String
        Get
            texto1 = meqsTexto1
        End Get
        Set(ByVal Value As String)
            meqsTexto1 = Value
        End Set
    End Property
    Public Property CodGrupo() As String
        Get
            CodGrupo = meqsCodGrupo
        End Get
        Set(ByVal Value As String)
            meqsCodGrupo = Value
        End Set
    End Property
    ' Somente Leitura
    Public ReadOnly Property DenomGrupo() As String
        Get
            DenomGrupo = megrDenominacao
        End Get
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
    ''' Opens the read cursor and loads its first row. The group table is joined through eqsCodGrupo
    ''' = egrCodGrupo, so a question whose group code has no group row never appears here, even
    ''' though BuscaChave still finds it.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String

        vSQL = ""
        ' verifica se parametros ok
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oEDQuestoes:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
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

        vSQL = "SELECT TRN_AVALEFIC_QUESTAO.*, egrDenominacao "
        vSQL = vSQL & " FROM TRN_AVALEFIC_QUESTAO,TRN_QUESTAOAVAL_GRUPO"
        vSQL = vSQL & " WHERE eqsCodGrupo=egrCodGrupo"
        If Not mvarTotalSet Then
            ' CodQuestao goes into the SQL as a bare number, e.g. 7 yields AND eqsCodQuestao = 7.
            vSQL = vSQL & " AND eqsCodQuestao = " & meqsCodQuestao
        Else
            If mvarOrdemSet = 0 Then
                vSQL = vSQL & " ORDER BY eqsCodGrupo,eqsCodQuestao ASC"
            Else
                vSQL = vSQL & " ORDER BY eqsCodGrupo,eqsTexto ASC"
            End If

        End If
        mvarDset = mvarCn.Execute(vSQL, , 0)
        ' On an empty result the properties keep their previous values and Retorno is 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

MontaSetErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub
    ''' <summary>
    ''' Proposes a code for a new question as one above the highest stored code: a maximum of 41
    ''' gives 42. On an empty table MAX returns one null row, which gives 1. Any error, including
    ''' the Short overflow when the maximum is 32767, gives -1, and an unset TipoBanco gives 0 after
    ''' the message. Nothing is reserved, so the value is only a proposal until Salva inserts it.
    ''' </summary>
    Public Function ProximoRegistro() As Short
        Dim vSQL As String
        Dim vDSet As ADODB.Recordset

        vSQL = ""
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ProximoRegistroErro
        vSQL = "SELECT Max(eqsCodQuestao) as M "
        vSQL = vSQL & " FROM TRN_AVALEFIC_QUESTAO"
        vDSet = mvarCn.Execute(vSQL, , 0)
        If vDSet.EOF Then
            ProximoRegistro = 1
        Else
            If IsDBNull(vDSet.Fields("M").Value) Then
                ProximoRegistro = 1
            Else
                ProximoRegistro = CShort(vDSet.Fields("M").Value + 1)
            End If
        End If

' vDSet is Nothing when Execute failed, hence the check before Close.
ProximoRegistrosair:
        If Not vDSet Is Nothing Then
            vDSet.Close()
        End If
        vDSet = Nothing
        Exit Function

ProximoRegistroErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
        ProximoRegistro = -1
        Resume ProximoRegistrosair
    End Function
    ''' <summary>
    ''' Tests only TRN_AVALEFIC_QUESTAO for the current CodQuestao and stores the answer for Salva.
    ''' It returns False both for a missing key and for a failed query, and it leaves Retorno
    ''' unchanged.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim vDSet As ADODB.Recordset

        vSQL = ""
        ' Returning here leaves both flags as they were, so Salva still relies on any earlier
        ' lookup.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChaveErro

        vSQL = "SELECT * FROM TRN_AVALEFIC_QUESTAO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " eqsCodQuestao = " & meqsCodQuestao
        vDSet = mvarCn.Execute(vSQL, , 0)
        If vDSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached on success and, through Resume, after the error handler.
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
    ''' inserts, an existing row with another mode updates, a missing row without insert mode sets
    ''' Retorno 45, and an existing row with pModo 1 sets 15; the last two send no SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vNovoRegistro As Short   '0= Update, 1= Insert

        vSQL = ""
        ' verifica se o método busca chave foi executado
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oEDQuestoes:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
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

        ' The key is written exactly as held in CodQuestao, so it must be the same value
        ' BuscaChave checked.
        If vNovoRegistro = 1 Then
            vSQL = "INSERT INTO TRN_AVALEFIC_QUESTAO("
            vSQL = vSQL & "eqsCodQuestao,"
            vSQL = vSQL & "eqsTipoQuestao,"
            vSQL = vSQL & "eqsTexto,"
            vSQL = vSQL & "eqsCodGrupo,eqsTexto1)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & meqsCodQuestao & ","
            vSQL = vSQL & meqsTipoQuestao & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
            ' The group code gets quote doubling only, while both texts go through the library
            ' text check.
            vSQL = vSQL & "'" & Replace(meqsCodGrupo, "'", "''") & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "')"
        Else
            ' The UPDATE rewrites every column except the key, so it can also move the question to
            ' another group.
            vSQL = "UPDATE TRN_AVALEFIC_QUESTAO SET "
            vSQL = vSQL & "eqsTipoQuestao=" & meqsTipoQuestao & ","
            vSQL = vSQL & "eqsTexto ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
            vSQL = vSQL & "eqsCodGrupo='" & Replace(meqsCodGrupo, "'", "''") & "',"
            vSQL = vSQL & "eqsTexto1 ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "'"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " eqsCodQuestao = " & meqsCodQuestao
        End If
        mvarCn.Execute(vSQL)
        ' Reached only when Execute returns; an exception skips it and the handler sets 2.
        mvarRetorno = 0
SalvaSair:
        Exit Sub

SalvaErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SalvaSair
    End Sub

    ''' <summary>
    ''' Copies the current joined row into the fields. Null numbers become 0 and null texts become
    ''' empty strings. A code outside the Short range raises on assignment, which sends control to
    ''' MoveDadosErro with Retorno 2.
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

        If IsDBNull(mvarDset.Fields("eqsCodQuestao").Value) Then
            meqsCodQuestao = 0
        Else
            meqsCodQuestao = mvarDset.Fields("eqsCodQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqsTipoQuestao").Value) Then
            meqsTipoQuestao = 0
        Else
            meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqsTexto").Value) Then
            meqsTexto = ""
        Else
            meqsTexto = mvarDset.Fields("eqsTexto").Value
        End If
        If IsDBNull(mvarDset.Fields("eqsTexto1").Value) Then
            meqsTexto1 = ""
        Else
            meqsTexto1 = mvarDset.Fields("eqsTexto1").Value
        End If

        ' These two columns are not tested with IsDBNull; concatenating onto an empty string turns
        ' the field value into text.
        meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value
        megrDenominacao = "" & mvarDset.Fields("egrDenominacao").Value

        mvarRetorno = 0
        Exit Sub

MoveDadosErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes only the question row, leaving its group untouched, and needs no BuscaChave; Retorno
    ''' is 0 whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String

        vSQL = ""
        On Error GoTo ErroExclui
        vSQL = "DELETE FROM TRN_AVALEFIC_QUESTAO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " eqsCodQuestao = " & meqsCodQuestao
        mvarCn.Execute(vSQL)
        mvarRetorno = 0
        Exit Sub

ErroExclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Moves the cursor one row forward and loads it through sMoveDados. On Error Resume Next keeps
    ''' failures here from reaching CR_TrataErros, so callers rely on Retorno alone.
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
    ''' Called from both Finalize and Dispose, it closes only the cursor and leaves the BD
    ''' connection to its owner.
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
        ' -1 is the not-set value that MontaSet, ProximoRegistro and BuscaChave test for.
        mvarTipoBanco = -1  ' inicializa tipo do banco de dados

        ' inicializa variáveis das propriedades
        meqsTexto = ""
        meqsCodGrupo = ""
        megrDenominacao = ""
        meqsTexto1 = ""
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
        ' Dispose has already run the cleanup, so finalization is suppressed to keep
        ' Class_Terminate_VB6 from running twice.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region


End Class
