' Reads and writes individual answers in TRN_AVALREACAO_INDIV, where each row is keyed by company,
' course, event, form code, form number and question. The caller first sets the key properties,
' the BD connection and TipoBanco. MontaSet, BuscaRespTextuais or BuscaDadosTabulacao then open
' the shared cursor mvarDset and copy its first row into the fields through a matching sMoveDados*
' routine, and the LeProximo* methods step through the rest. Salva refuses to run until BuscaChave
' or BuscaUltimaFicha has set mvarBuscaChave, and it uses mvarChaveExiste to choose between INSERT
' and UPDATE. Most methods report through Retorno: 0 for success, 1 for no row, 2 for an error,
' and Salva adds 15 and 45.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class oARFichaIndiv
    Implements IDisposable

    'local variable(s) to hold property value(s)
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Gate for Salva; set True by BuscaChave and BuscaUltimaFicha, set False only when BuscaChave
    ''' fails, so once set it stays set across later key changes.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied by the caller through BD; every query runs on it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Single cursor shared by the three search methods; opening a new search closes the previous
    ''' one, so only one result set can be walked at a time.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status of the last operation, read through Retorno; see the overview for the codes.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Passed to CR_FormatData to format the period dates; the constructor sets -1, which the
    ''' guarded methods treat as not informed.
    ''' </summary>
    Private mvarTipoBanco As Short

    'Atributos publicos
    Private mariCodEmpresa As String
    Private mariCodCurso As String
    Private mariCodEvento As String
    Private mariCodFicha As String
    ''' <summary>
    ''' Numeric key parts are concatenated into SQL without quotes, so they must stay numeric.
    ''' </summary>
    Private mariNroFicha As Short
    Private mariCodQuestao As Short
    Private mariColunaResposta As Short
    Private mariTextoResposta As String
    ''' <summary>
    ''' Answer count for one question and column, taken from the C column of the tabulation query.
    ''' </summary>
    Private mariSomaRespostas As Short

    ''' <summary>
    ''' Filled only by sMoveDadosTab, so it is meaningful only while walking a BuscaDadosTabulacao
    ''' result.
    ''' </summary>
    Private mqarTipoQuestao As Short
    ''' <summary>
    ''' Number of answer columns of the question type; like TipoQuestao, it is set only from the
    ''' tabulation cursor.
    ''' </summary>
    Private matqNroColunas As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mariCodEmpresa
        End Get
        Set(ByVal Value As String)
            mariCodEmpresa = Value
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = mariCodCurso
        End Get
        Set(ByVal Value As String)
            mariCodCurso = Value
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = mariCodEvento
        End Get
        Set(ByVal Value As String)
            mariCodEvento = Value
        End Set
    End Property

    Public Property CodFicha() As String
        Get
            CodFicha = mariCodFicha
        End Get
        Set(ByVal Value As String)
            mariCodFicha = Value
        End Set
    End Property

    Public Property NroFicha() As Short
        Get
            NroFicha = mariNroFicha
        End Get
        Set(ByVal Value As Short)
            mariNroFicha = Value
        End Set
    End Property

    Public Property CodQuestao() As Short
        Get
            CodQuestao = mariCodQuestao
        End Get
        Set(ByVal Value As Short)
            mariCodQuestao = Value
        End Set
    End Property

    Public Property ColunaResposta() As Short
        Get
            ColunaResposta = mariColunaResposta
        End Get
        Set(ByVal Value As Short)
            mariColunaResposta = Value
        End Set
    End Property

    Public Property TextoResposta() As String
        Get
            TextoResposta = mariTextoResposta
        End Get
        Set(ByVal Value As String)
            mariTextoResposta = Value
        End Set
    End Property

    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = mqarTipoQuestao
        End Get
    End Property

    Public ReadOnly Property NroColunas() As Short
        Get
            NroColunas = matqNroColunas
        End Get
    End Property

    Public ReadOnly Property SomaRespostas() As Short
        Get
            SomaRespostas = mariSomaRespostas
        End Get
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True.
    ''' </summary>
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
    ''' Must be set before MontaSet, BuscaDadosTabulacao, BuscaUltimaFicha and BuscaChave, which
    ''' stop while it is still -1.
    ''' </summary>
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
    ''' Loads the row matching all six key parts into the fields. Retorno becomes 1 when nothing
    ''' matches and 0 after a successful copy. A missing connection or database type shows a message
    ''' and sets Retorno to 2 before any query runs.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String = ""

        '-----------------------------------------------------------------------------------
        If mvarCn Is Nothing Then
            MsgBox6("oARFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        'Verifica se foi informado o Tipo do Banco de Dados
        '----------------------------------------------------------------------------------------
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' The handler is armed only after the guard checks, so those early exits never reach
        ' CR_TrataErros.
        On Error GoTo Trata_Erro
        If Not mvarDset Is Nothing Then
            'caso seja novamente montado o Set fecha o Set para poder reabri-lo.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Quotes in text keys are doubled by fTrataAspas, so a company code A'B becomes the
        ' literal 'A''B'.
        vSQL = "SELECT * FROM TRN_AVALREACAO_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND ariCodEvento ='" & fTrataAspas(mariCodEvento) & "'"
        vSQL = vSQL & " AND ariCodFicha ='" & fTrataAspas(mariCodFicha) & "'"
        vSQL = vSQL & " AND ariNroFicha = " & mariNroFicha
        vSQL = vSQL & " AND ariCodQuestao = " & mariCodQuestao

        'cria um novo conjunto de registros com o resultado da pesquisa ao Banco
        mvarDset = mvarCn.Execute(vSQL, , 0)
        ' On no match, mvarDset stays open at EOF, and a later LeProximo* just reports 1 again.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            'lê os dados para os atributos públicos
            Call sMoveDados()
        End If

        Exit Sub
Trata_Erro:
        ' The error goes to CR_TrataErros and Retorno becomes 2; the fields keep whatever they
        ' held before.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Lists the free-text answers for the company and course whose events have a date in the
    ''' period. The CodEvento, CodFicha, NroFicha and CodQuestao properties are ignored here. Unlike
    ''' MontaSet, there is no guard for the connection or the database type, so a missing connection
    ''' only surfaces through the error handler. The first row is copied by sMoveDadosResptxt, and
    ''' LeProximaResp reads the next rows.
    ''' </summary>
    Public Sub BuscaRespTextuais(ByVal pDtIni As String, ByVal pDtFim As String)
        'Função: Busca respostas textuais por periodo
        '-----------------------------------------------------------------------------------
        Dim vSQL As String = ""

        On Error GoTo Trata_Erro

        If Not mvarDset Is Nothing Then
            'caso seja novamente montado o Set fecha o Set para poder reabri-lo.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'QUANDO FOR TRN_AVALREACAO_TPQUESTAO.atqTipoResposta=1 TEXTO LIVRE
        vSQL = "SELECT ariTextoResposta, ariCodQuestao"
        ' The joins link each answer to its question and to the question's type, which is where
        ' atqTipoResposta lives.
        vSQL = vSQL & " FROM TRN_AVALREACAO_INDIV, TRN_AVALREACAO_QUESTAO,"
        vSQL = vSQL & "      TRN_AVALREACAO_TPQUESTAO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodQuestao=qarCodQuestao"
        vSQL = vSQL & " AND qarTipoQuestao=atqTipoQuestao"
        vSQL = vSQL & " AND ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND atqTipoResposta=1"

        ' BETWEEN includes both ends, so events dated exactly on pDtIni or pDtFim are included.
        vSQL = vSQL & " AND ariCodEvento IN"
        vSQL = vSQL & " (SELECT edtCodEvento "
        vSQL = vSQL & "  FROM TRN_EVENTO_DATA"
        vSQL = vSQL & "  WHERE edtCodCurso='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & "  AND edtData BETWEEN " & CR77Lib.oLib.CR_FormatData(pDtIni, mvarTipoBanco)
        vSQL = vSQL & "  AND " & CR77Lib.oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"

        'cria um novo conjunto de registros com o resultado da pesquisa ao Banco
        mvarDset = mvarCn.Execute(vSQL, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1 'não encontrou registro
        Else
            'lê os dados para os atributos públicos
            Call sMoveDadosResptxt()
        End If

        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaRespTextuais")
        mvarRetorno = 2
    End Sub


    ''' <summary>
    ''' Counts the distinct forms with at least one objective answer in the period and returns -1 on
    ''' error. It uses its own recordset, so it does not disturb a cursor already open in mvarDset.
    ''' The counter is a Short, so a total above 32767 overflows into the error path and returns -1.
    ''' </summary>
    Public Function CalcNroFichas(ByVal pDtIni As String, ByVal pDtFim As String) As Short
        Dim vSQL As String = ""
        Dim vNroFichasEvento As Short
        Dim vNroFichasTotal As Short
        Dim vCurrentEvento As String
        Dim vSet As ADODB.Recordset

        On Error GoTo Trata_Erro
        'QUANDO FOR TRN_AVALREACAO_TPQUESTAO.atqTipoResposta=0 Objetiva O No.de Fichas 
        'deve ser buscado em qualquer questao objetiva pois o total sera o mesmo
        vSQL = "SELECT ariCodEvento,ariCodFicha,ariNroFicha"
        vSQL = vSQL & " FROM TRN_AVALREACAO_INDIV, TRN_AVALREACAO_QUESTAO,"
        vSQL = vSQL & "      TRN_AVALREACAO_TPQUESTAO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodQuestao=qarCodQuestao"
        vSQL = vSQL & " AND qarTipoQuestao=atqTipoQuestao"
        vSQL = vSQL & " AND ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND atqTipoResposta=0"

        vSQL = vSQL & " AND ariCodEvento IN"
        vSQL = vSQL & " (SELECT edtCodEvento "
        vSQL = vSQL & "  FROM TRN_EVENTO_DATA"
        vSQL = vSQL & "  WHERE edtCodCurso='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & "  AND edtData BETWEEN " & CR77Lib.oLib.CR_FormatData(pDtIni, mvarTipoBanco)
        vSQL = vSQL & "  AND " & CR77Lib.oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"

        ' Grouping by event, form code and form number leaves exactly one row per form, however
        ' many questions it answered.
        vSQL = vSQL & " GROUP BY ariCodEvento,ariCodFicha,ariNroFicha"

        vSet = mvarCn.Execute(vSQL, , 0)

        vNroFichasEvento = 0
        vNroFichasTotal = 0
        vCurrentEvento = ""
        ' Each row adds one to the per-event count, and each count is added to the total when the
        ' event changes or after the loop. The result therefore equals the row count. Trace with
        ' rows (E1,F,1),(E1,F,2),(E2,F,1): the first row adds 0 to the total and the event count
        ' becomes 1; the second makes it 2; the third moves 2 into the total and restarts at 1;
        ' the final add gives 3.
        Do While Not vSet.EOF
            'Se mudar o evento soma o contador de fichas de cada evento  e zera o contador 
            'para começar a contar previamente as fichas do novo evento
            If vSet.Fields("ariCodEvento").Value <> vCurrentEvento Then
                vNroFichasTotal = vNroFichasTotal + vNroFichasEvento
                vNroFichasEvento = 0
                vCurrentEvento = vSet.Fields("ariCodEvento").Value
            End If
            vNroFichasEvento = vNroFichasEvento + 1

            vSet.MoveNext()
        Loop

        'Adiciona o contador final de fichas do ultimo evento
        vNroFichasTotal = vNroFichasTotal + vNroFichasEvento

        ' With no rows, both counters stay 0, so the result is 0 rather than -1.
        CalcNroFichas = vNroFichasTotal

CalcNroFichas_Exit:
        ' If Execute itself fails, vSet is still Nothing and Close is skipped.
        If Not vSet Is Nothing Then
            vSet.Close()
        End If
        vSet = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: CalcNroFichas")
        CalcNroFichas = -1
        Resume CalcNroFichas_Exit
    End Function

    ''' <summary>
    ''' Builds the answer distribution for the management report: one row per objective question and
    ''' chosen column, with the count in C. Columns nobody chose produce no row, so a reader must
    ''' treat missing columns as zero. Rows with more answer columns come first, then rows are
    ''' ordered by question and by column. The first row is copied by sMoveDadosTab, and
    ''' LeProximoTab reads the rest.
    ''' </summary>
    Public Sub BuscaDadosTabulacao(ByVal pDtIni As String, ByVal pDtFim As String)
        'Função: Busca dados para tabular no relatório gerencial
        '-----------------------------------------------------------------------------------
        Dim vSQL As String = ""

        If mvarCn Is Nothing Then
            MsgBox6("oARFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
            mvarRetorno = 2
            Exit Sub
        End If

        'Verifica se foi informado o Tipo do Banco de Dados
        '----------------------------------------------------------------------------------------
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro
        If Not mvarDset Is Nothing Then
            'caso seja novamente montado o Set fecha o Set para poder reabri-lo.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'QUANDO FOR TRN_AVALREACAO_TPQUESTAO.atqTipoResposta=0 Objetiva
        vSQL = "SELECT ariCodQuestao,qarTipoQuestao,atqNroColunas,"
        vSQL = vSQL & "ariColunaResposta,count(ariColunaResposta) as C"
        vSQL = vSQL & " FROM TRN_AVALREACAO_INDIV, TRN_AVALREACAO_QUESTAO,"
        vSQL = vSQL & "      TRN_AVALREACAO_TPQUESTAO"
        vSQL = vSQL & " WHERE ariCodQuestao=qarCodQuestao"
        vSQL = vSQL & " AND qarTipoQuestao=atqTipoQuestao"
        vSQL = vSQL & " AND ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND atqTipoResposta=0"

        vSQL = vSQL & " AND ariCodEvento IN"
        vSQL = vSQL & " (SELECT edtCodEvento "
        vSQL = vSQL & "  FROM TRN_EVENTO_DATA"
        vSQL = vSQL & "  WHERE edtCodCurso='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & "  AND edtData BETWEEN " & CR77Lib.oLib.CR_FormatData(pDtIni, mvarTipoBanco)
        vSQL = vSQL & "  AND " & CR77Lib.oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"

        vSQL = vSQL & " GROUP BY ariCodQuestao,qarTipoQuestao,atqNroColunas,ariColunaResposta"
        vSQL = vSQL & " ORDER BY atqNroColunas DESC, ariCodQuestao ASC, ariColunaResposta ASC"

        'cria um novo conjunto de registros com o resultado da pesquisa ao Banco
        mvarDset = mvarCn.Execute(vSQL, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            'lê os dados para os atributos públicos
            Call sMoveDadosTab()
        End If

        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaDadosTabulacao")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns the highest form number for company, course, event and form code, 0 when there is
    ''' none and -1 on error. When the database type is missing, it shows a message and returns the
    ''' Short default of 0, which looks the same as no forms. On success it arms Salva through
    ''' mvarBuscaChave but leaves mvarChaveExiste unchanged.
    ''' </summary>
    Public Function BuscaUltimaFicha() As Short
        Dim vSQL As String = ""
        Dim rs As ADODB.Recordset

        'Verifica se foi informado o Tipo do Banco de Dados
        '----------------------------------------------------------------------------------------
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaUltimaFicha")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        'Essa combinação de chaves é o que determina uma ficha
        vSQL = "SELECT Max(ariNroFicha) as M FROM TRN_AVALREACAO_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND ariCodEvento ='" & fTrataAspas(mariCodEvento) & "'"
        vSQL = vSQL & " AND ariCodFicha ='" & fTrataAspas(mariCodFicha) & "'"

        rs = mvarCn.Execute(vSQL, , 0)
        ' MAX over no matching rows still returns one row holding NULL, so the IsDBNull test is
        ' what turns an empty set into 0.
        If rs.EOF OrElse IsDBNull(rs.Fields("M").Value) Then
            BuscaUltimaFicha = 0
        Else
            BuscaUltimaFicha = rs.Fields("M").Value
        End If
        mvarBuscaChave = True
BuscaUltimaFicha_Exit:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaUltimaFicha")
        BuscaUltimaFicha = -1
        Resume BuscaUltimaFicha_Exit
    End Function

    ''' <summary>
    ''' Tests whether the six-part key already exists and records the answer in mvarChaveExiste for
    ''' Salva. When the database type is missing, it returns False without touching either flag, so
    ''' Salva stays blocked unless an earlier search armed it.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vSQL As String = ""
        Dim rs As ADODB.Recordset

        'Verifica se foi informado o Tipo do Banco de Dados
        '----------------------------------------------------------------------------------------
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        vSQL = "SELECT * FROM TRN_AVALREACAO_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND ariCodEvento ='" & fTrataAspas(mariCodEvento) & "'"
        vSQL = vSQL & " AND ariCodFicha ='" & fTrataAspas(mariCodFicha) & "'"
        vSQL = vSQL & " AND ariNroFicha = " & mariNroFicha
        vSQL = vSQL & " AND ariCodQuestao = " & mariCodQuestao

        rs = mvarCn.Execute(vSQL, , 0)
        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Only the success path arms Salva; the error path below clears the gate.
        mvarBuscaChave = True
BuscaChave_Exit:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_Exit
    End Function

    ''' <summary>
    ''' pModo 1 inserts only, -1 inserts or updates depending on the key, and any other value
    ''' updates only. Traced against the last BuscaChave: key absent with 1 or -1 inserts, key
    ''' absent with another value gives Retorno 45, key present with 1 gives Retorno 15, and key
    ''' present otherwise updates. Neither flag is refreshed afterwards, so after an insert a
    ''' repeated Salva still follows the absent branch until BuscaChave runs again.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String = ""
        Dim vModo As Short

        'Verifica se foi buscado chave
        '----------------------------------------------------------------------------------------
        If Not mvarBuscaChave Then
            MsgBox6("oARFichaIndiv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro


        ' The decision uses the stored flag, not a fresh lookup, so key properties changed since
        ' BuscaChave are not rechecked.
        If mvarChaveExiste = False Then
            If (pModo = 1 Or pModo = -1) Then
                vModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vModo = 0
            End If
        End If

        'Prepara o SQL para chamar a execução do Comando no Banco de Dados
        If vModo = 1 Then
            'Inclusão
            vSQL = "INSERT INTO TRN_AVALREACAO_INDIV("
            vSQL = vSQL & "ariCodEmpresa,"
            vSQL = vSQL & "ariCodCurso,"
            vSQL = vSQL & "ariCodEvento,"
            vSQL = vSQL & "ariCodFicha,"
            vSQL = vSQL & "ariNroFicha,"
            vSQL = vSQL & "ariCodQuestao,"
            vSQL = vSQL & "ariColunaResposta,"
            vSQL = vSQL & "ariTextoResposta)"

            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fTrataAspas(mariCodEmpresa) & "',"
            vSQL = vSQL & "'" & fTrataAspas(mariCodCurso) & "',"
            vSQL = vSQL & "'" & fTrataAspas(mariCodEvento) & "',"
            vSQL = vSQL & "'" & fTrataAspas(mariCodFicha) & "',"
            vSQL = vSQL & mariNroFicha & ","
            vSQL = vSQL & mariCodQuestao & ","
            vSQL = vSQL & mariColunaResposta & ","
            ' The answer text goes through CR_fCheckTexto, while the key texts use fTrataAspas.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mariTextoResposta) & "')"
        Else
            'Alteração
            vSQL = "UPDATE TRN_AVALREACAO_INDIV SET "
            'Não temos campos informativos sobre a resposta, apenas o que o figurante respondeu
            vSQL = vSQL & "ariColunaResposta = " & mariColunaResposta & ","
            ' Only the answer column and text change; the six key parts serve purely as the WHERE
            ' filter.
            vSQL = vSQL & "ariTextoResposta ='" & CR77Lib.oLib.CR_fCheckTexto(mariTextoResposta) & "'"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
            vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
            vSQL = vSQL & " AND ariCodEvento ='" & fTrataAspas(mariCodEvento) & "'"
            vSQL = vSQL & " AND ariCodFicha ='" & fTrataAspas(mariCodFicha) & "'"
            vSQL = vSQL & " AND ariNroFicha = " & mariNroFicha
            vSQL = vSQL & " AND ariCodQuestao = " & mariCodQuestao
        End If

        'Executa o SQL no Banco de Dados
        mvarCn.Execute(vSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        ' Success is set without checking how many rows the statement touched.
        mvarRetorno = 0

Salva_Exit:
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        Resume Salva_Exit
    End Sub

    ''' <summary>
    ''' Copies the text answer and the question code of the current row. A NULL becomes "" or 0.
    ''' Callers must have checked for EOF, which this routine checks again before reading.
    ''' </summary>
    Private Sub sMoveDadosResptxt()
        On Error GoTo Trata_Erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mvarDset.Fields("ariTextoResposta").Value) Then
            mariTextoResposta = ""
        Else
            mariTextoResposta = mvarDset.Fields("ariTextoResposta").Value
        End If

        If IsDBNull(mvarDset.Fields("ariCodQuestao").Value) Then
            mariCodQuestao = 0
        Else
            mariCodQuestao = mvarDset.Fields("ariCodQuestao").Value
        End If

        mvarRetorno = 0

Exit_Function:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        GoTo Exit_Function
    End Sub

    ''' <summary>
    ''' Copies the question, column, question type, column count and answer count of the current
    ''' tabulation row.
    ''' </summary>
    Private Sub sMoveDadosTab()
        On Error GoTo Trata_Erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mvarDset.Fields("ariCodQuestao").Value) Then
            mariCodQuestao = 0
        Else
            mariCodQuestao = mvarDset.Fields("ariCodQuestao").Value
        End If

        If IsDBNull(mvarDset.Fields("ariColunaResposta").Value) Then
            mariColunaResposta = 0
        Else
            mariColunaResposta = mvarDset.Fields("ariColunaResposta").Value
        End If

        ' These three columns have no DBNull check; a NULL here fails the conversion, and the
        ' handler sets Retorno to 2.
        mqarTipoQuestao = mvarDset.Fields("qarTipoQuestao").Value
        matqNroColunas = mvarDset.Fields("atqNroColunas").Value
        ' Reads the count through the alias C defined in BuscaDadosTabulacao.
        mariSomaRespostas = mvarDset.Fields("c").Value

        mvarRetorno = 0

Exit_Function:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        GoTo Exit_Function
    End Sub

    ''' <summary>
    ''' Overwrites every key and answer field with the current row, replacing the key values the
    ''' caller set before the search. NULL text becomes "" and NULL numbers become 0.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mvarDset.Fields("ariCodEmpresa").Value) Then
            mariCodEmpresa = ""
        Else
            mariCodEmpresa = mvarDset.Fields("ariCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("ariCodCurso").Value) Then
            mariCodCurso = ""
        Else
            mariCodCurso = mvarDset.Fields("ariCodCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("ariCodEvento").Value) Then
            mariCodEvento = ""
        Else
            mariCodEvento = mvarDset.Fields("ariCodEvento").Value
        End If

        If IsDBNull(mvarDset.Fields("ariCodFicha").Value) Then
            mariCodFicha = ""
        Else
            mariCodFicha = mvarDset.Fields("ariCodFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("ariNroFicha").Value) Then
            mariNroFicha = 0
        Else
            mariNroFicha = mvarDset.Fields("ariNroFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("ariCodQuestao").Value) Then
            mariCodQuestao = 0
        Else
            mariCodQuestao = mvarDset.Fields("ariCodQuestao").Value
        End If

        If IsDBNull(mvarDset.Fields("ariColunaResposta").Value) Then
            mariColunaResposta = 0
        Else
            mariColunaResposta = mvarDset.Fields("ariColunaResposta").Value
        End If

        If IsDBNull(mvarDset.Fields("ariTextoResposta").Value) Then
            mariTextoResposta = ""
        Else
            mariTextoResposta = mvarDset.Fields("ariTextoResposta").Value
        End If

        mvarRetorno = 0

Exit_Function:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        GoTo Exit_Function
    End Sub

    ''' <summary>
    ''' Deletes answers of one form. pModo 1 deletes only the current question; any other value
    ''' deletes every question of that form. No prior BuscaChave is required. Retorno becomes 0 even
    ''' when no row matched.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)
        Dim vSQL As String = ""

        On Error GoTo Trata_Erro


        'Prepara o SQL(Delete)
        vSQL = "DELETE FROM TRN_AVALREACAO_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ariCodEmpresa ='" & fTrataAspas(mariCodEmpresa) & "'"
        vSQL = vSQL & " AND ariCodCurso ='" & fTrataAspas(mariCodCurso) & "'"
        vSQL = vSQL & " AND ariCodEvento ='" & fTrataAspas(mariCodEvento) & "'"
        vSQL = vSQL & " AND ariCodFicha ='" & fTrataAspas(mariCodFicha) & "'"
        vSQL = vSQL & " AND ariNroFicha = " & mariNroFicha
        If pModo = 1 Then
            vSQL = vSQL & " AND ariCodQuestao = " & mariCodQuestao
        End If

        'Executa o SQL, apagando o registro
        mvarCn.Execute(vSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        mvarRetorno = 0

Exclui_Exit:
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
        GoTo Exclui_Exit
    End Sub

    ''' <summary>
    ''' Advances the tabulation cursor and refreshes the fields. Retorno becomes 1 at the end;
    ''' otherwise sMoveDadosTab sets 0, or 2 when the columns are absent because another search
    ''' opened the cursor.
    ''' </summary>
    Public Sub LeProximoTab()
        ' Errors from MoveNext or EOF are ignored here, so Retorno is the only signal the caller
        ' gets.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            Else
                Call sMoveDadosTab()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pairs with BuscaRespTextuais. It advances the shared cursor and copies text and question
    ''' through sMoveDadosResptxt, and Retorno becomes 1 at the end.
    ''' </summary>
    Public Sub LeProximaResp()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            Else
                Call sMoveDadosResptxt()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pairs with MontaSet. It advances and copies every column through sMoveDados; since MontaSet
    ''' filters on the full key, a further row exists only when the key repeats.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            Else
                Call sMoveDados()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubling each apostrophe keeps a value inside its SQL quotes; for example, A'B becomes A''B.
    ''' Numbers and the answer text do not pass through here.
    ''' </summary>
    Private Function fTrataAspas(ByVal pValor As String) As String
        'Duplica os apóstrofos para uso seguro dentro de literais SQL
        fTrataAspas = Replace(pValor, "'", "''")
    End Function


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' The -1 sentinel makes the guarded methods refuse to run until TipoBanco is set. The empty
    ''' strings give the SQL builders defined text; numeric keys start at 0.
    ''' </summary>
    Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        mariCodEmpresa = ""
        mariCodCurso = ""
        mariCodEvento = ""
        mariCodFicha = ""
        mariTextoResposta = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset this class opened; the BD connection belongs to the caller and
    ''' stays open. Errors from closing an already closed cursor are ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
