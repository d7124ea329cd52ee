''' <summary>
''' Reads and writes training-history rows in TRN_HIST_TREINAMENTO through an ADO connection,
''' keeping one row at a time in private fields that the public properties expose. Before a search,
''' the caller sets the connection, sets BDClasse to something other than -1 and fills the key
''' properties. The search (MontaSet, BuscaHCTreinadas or BuscaRealizado) opens a shared recordset,
''' loads its first row through sMoveDados and leaves the recordset open so LeProximo can walk it.
''' Writes go through BuscaChave followed by Salva, or through Exclui. The Calc methods join the
''' history to TRN_PLANOCAP_DETALHE to total cost, hours and activities for a plan version and
''' revision. Results are reported through Retorno, the Calc outputs and the Progresso event raised
''' by the two transfer methods, which stage rows in TRN_HIST_TREIN_TEMP.
''' </summary>
Friend Class o76HistTreinamem
  Implements IDisposable
  ''' <summary>
  ''' Set by BuscaChave to record whether a row with the full nine-column key already exists. Salva
  ''' reads it to choose between INSERT and UPDATE.
  ''' </summary>
  Private mvarChaveExiste As Boolean = False
  ''' <summary>
  ''' True only after BuscaChave has finished its query without error, and Salva refuses to run
  ''' while it is False. Salva resets neither flag, so each new key needs a fresh BuscaChave call
  ''' before the next Salva.
  ''' </summary>
  Private mvarBuscaChave As Boolean = False
  Private mvarCn As ADODB.Connection = Nothing
  ''' <summary>
  ''' Recordset shared by the search methods, sMoveDados and LeProximo. It stays open between calls
  ''' so the caller can step through rows. It is closed before each new search and on Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset = Nothing
  ''' <summary>
  ''' Status of the last search, move or write. It is 0 when a row was loaded or written, 1 when no
  ''' row was found or the end was passed, and 2 on error. Salva can also leave 15 or 45.
  ''' </summary>
  Private mvarRetorno As Short
  ''' <summary>
  ''' When True, MontaSet returns the person's whole history ordered by course and event instead of
  ''' filtering by course, event and HC. Assigning BDConexao forces this to True, so TotalSet =
  ''' False only takes effect if it is set after the connection.
  ''' </summary>
  Private mvarTotalSet As Boolean
  Private mvarOrdemSet As Short
  ''' <summary>
  ''' -1 marks the class as not configured. While it keeps this value, every search, BuscaChave and
  ''' the Calc methods that check it show an error and stop.
  ''' </summary>
  Private mvarBDClasse As Short = -1
  ''' <summary>
  ''' Prefixed to the table name only in MontaSet's SELECT and Salva's UPDATE. Every other statement
  ''' names the tables without it.
  ''' </summary>
  Private mvarBDEsquema As String = ""

  ''' <summary>
  ''' The mhtr fields mirror the htr columns of TRN_HIST_TREINAMENTO. sMoveDados fills them from the
  ''' current row, and they supply the key and values for every lookup and write.
  ''' </summary>
  Private mhtrCodPessoa As Integer
  Private mhtrCodCurso As String = ""
  Private mhtrCodEvento As String = ""
  Private mhtrCodHabilConhecim As String = ""
  Private mhtrCodLotacao As String = ""
  Private mhtrCodPlanoEmpresa As String = ""
  Private mhtrCodPlanoCapacitacao As String = ""
  Private mhtrVersaoPlano As Short
  Private mhtrRevisaoPlano As Short
  Private mhtrCusto As Double
  Private mhtrCargaHoraria As Double
  Private mhtrApropriacao As Short
  ''' <summary>
  ''' Read only by TreinValidoParaPlano, which matches it against pcdCodEmpresa in the plan detail.
  ''' It is separate from mhtrCodPlanoEmpresa, which maps to htrCodEmpresa.
  ''' </summary>
  Private mvarCodEmpresa As String = ""
  ''' <summary>
  ''' Read only in the MATRICULA_EXTERNA branch of the three Calc methods that take pModo. There it
  ''' limits the people counted to those registered under this company through mteCodEmpresa.
  ''' </summary>
  Private mvarCodEmpAtual As String = ""
  ''' <summary>
  ''' Output of CalcAtividadesRealizadas. It is reset to 0 once that method has passed its
  ''' connection and BDClasse checks.
  ''' </summary>
  Private mvarFreqRealizado As Integer
  ''' <summary>
  ''' Output of CalcValoresAcomp. It is reset to 0 after the precondition checks pass, so it stays 0
  ''' when the sum is empty or null.
  ''' </summary>
  Private mvarValorRealizado As Double
  ''' <summary>
  ''' Filled only when sMoveDados runs with pQuem = 1. Otherwise it keeps its previous value.
  ''' </summary>
  Private meveDenominacao As String = ""

  ''' <summary>
  ''' Raised by TransfereHistoricos and DesfazTransfHistoricos after a processed row whenever the
  ''' rounded percentage is a multiple of 10. pCont is the number of rows processed so far.
  ''' </summary>
  Public Event Progresso(ByVal pFlood As Short, ByVal pCont As Integer)

  Public Property CodPlanoEmpresa() As String
    Get
      ' Written to htrCodEmpresa on insert and used to filter that column in key lookups, updates,
      ' deletes and plan totals. sMoveDados sets it from htrCodEmpresa.
      CodPlanoEmpresa = mhtrCodPlanoEmpresa
    End Get
    Set(ByVal value As String)
      mhtrCodPlanoEmpresa = value
    End Set
  End Property

  Public Property CodPessoa() As Integer
    Get
      CodPessoa = mhtrCodPessoa
    End Get
    Set(ByVal value As Integer)
      ' Concatenated into SQL as a bare number, so it needs no quoting.
      mhtrCodPessoa = value
    End Set
  End Property

  Public Property CodCurso() As String
    Get
      CodCurso = mhtrCodCurso
    End Get
    Set(ByVal value As String)
      mhtrCodCurso = value
    End Set
  End Property

  Public Property CodEvento() As String
    Get
      CodEvento = mhtrCodEvento
    End Get
    Set(ByVal value As String)
      mhtrCodEvento = value
    End Set
  End Property

  Public Property CodHabilConhecim() As String
    Get
      CodHabilConhecim = mhtrCodHabilConhecim
    End Get
    Set(ByVal value As String)
      mhtrCodHabilConhecim = value
    End Set
  End Property

  Public Property CodLotacao() As String
    Get
      CodLotacao = mhtrCodLotacao
    End Get
    Set(ByVal value As String)
      mhtrCodLotacao = value
    End Set
  End Property

  Public Property CodPlanoCapacitacao() As String
    Get
      CodPlanoCapacitacao = mhtrCodPlanoCapacitacao
    End Get
    Set(ByVal value As String)
      ' Together with VersaoPlano and RevisaoPlano, this identifies the plan that the lookups,
      ' totals and transfers work on.
      mhtrCodPlanoCapacitacao = value
    End Set
  End Property

  Public Property VersaoPlano() As Short
    Get
      VersaoPlano = mhtrVersaoPlano
    End Get
    Set(ByVal value As Short)
      mhtrVersaoPlano = value
    End Set
  End Property

  Public Property RevisaoPlano() As Short
    Get
      RevisaoPlano = mhtrRevisaoPlano
    End Get
    Set(ByVal value As Short)
      mhtrRevisaoPlano = value
    End Set
  End Property

  Public Property Custo() As Double
    Get
      Custo = mhtrCusto
    End Get
    Set(ByVal value As Double)
      mhtrCusto = value
    End Set
  End Property

  Public Property CargaHoraria() As Double
    Get
      CargaHoraria = mhtrCargaHoraria
    End Get
    Set(ByVal value As Double)
      mhtrCargaHoraria = value
    End Set
  End Property

  Public Property Apropriacao() As Short
    Get
      Apropriacao = mhtrApropriacao
    End Get
    Set(ByVal value As Short)
      ' Written to htrApropriacao by Salva. CalcVlrSuplementar sums only the rows where this
      ' column equals 2.
      mhtrApropriacao = value
    End Set
  End Property

  Public WriteOnly Property CodEmpresaAtual() As String
    Set(ByVal value As String)
      mvarCodEmpAtual = value
    End Set
  End Property

  Public WriteOnly Property CodEmpresa() As String
    Set(ByVal Value As String)
      mvarCodEmpresa = Value
    End Set
  End Property

  Public ReadOnly Property FreqRealizado() As Integer
    Get
      ' Meaningful only after CalcAtividadesRealizadas has run.
      FreqRealizado = mvarFreqRealizado
    End Get
  End Property

  Public ReadOnly Property ValorRealizado() As Double
    Get
      ' Meaningful only after CalcValoresAcomp has run.
      ValorRealizado = mvarValorRealizado
    End Get
  End Property

  Public ReadOnly Property EventoDenominacao() As String
    Get
      EventoDenominacao = meveDenominacao
    End Get
  End Property

  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mvarCn
    End Get
    Set(ByVal Value As ADODB.Connection)
      ' The connection is held, not opened here. Every statement in the class runs through it.
      mvarCn = Value
      ' Assigning a connection switches MontaSet to whole-history mode. Set TotalSet to False
      ' afterwards if filtered mode is wanted.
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

  Public WriteOnly Property BDClasse() As Short
    Set(ByVal pBDClasse As Short)
      ' Any value other than -1 lets the checked methods proceed.
      mvarBDClasse = pBDClasse
    End Set
  End Property

  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mvarOrdemSet = Value
    End Set
  End Property

  Private Function fSqlTexto(ByVal pValor As Object) As String
    ' Formats a value for use inside a quoted SQL literal. Nothing and DBNull become an empty
    ' string.
    If pValor Is Nothing OrElse IsDBNull(pValor) Then
      fSqlTexto = ""
    Else
      ' Each single quote is doubled so the literal cannot end early, for example it's becomes
      ' it''s.
      fSqlTexto = Replace(CStr(pValor), "'", "''")
    End If
  End Function

  'Trazer todo o historico de um funcionario
  Public Sub MontaSet()
    On Error GoTo TrataErro 

    Dim iErro As Short
    Dim pSQL As String = ""

    ' Checks the connection first and BDClasse second. Either failure sets Retorno 2 and leaves
    ' any previous recordset open.
    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    ' Closes the previous result so only one recordset is held. LeProximo then walks the new one.
    If mvarDset IsNot Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    pSQL = "SELECT * FROM " & mvarBDEsquema & "TRN_HIST_TREINAMENTO"
    pSQL = pSQL & " WHERE "
    ' Every query starts from the person code, so CodPessoa must be set before the call.
    pSQL = pSQL & " htrCodPessoa = " & mhtrCodPessoa

    If Not mvarTotalSet Then
      ' In filtered mode, course, event and HC must all equal the set properties. The user's text
      ' passes through fSqlTexto.
      pSQL = pSQL & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
      pSQL = pSQL & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"
      pSQL = pSQL & " AND htrCodHabilConhecim ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"
    Else
      'Ordenar Lista de historicos em Codigo de Curso + Codigo de Evento
      'Para manter uma unica lista  (e nao duas, uma por empresa e outra por evento)
      pSQL = pSQL & " ORDER BY htrCodCurso,htrCodEvento"
    End If

    ' The result is kept in mvarDset. If it is empty at once, Retorno becomes 1 and the empty
    ' recordset stays open until the next search or Dispose.
    mvarDset = mvarCn.Execute(pSQL, , 0)
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' pQuem 0 is used because this query has no event-title column. The loaded row overwrites the
    ' properties: in whole-history mode CodCurso and CodEvento become those of the first row in
    ' course and event order.
    sMoveDados(0)
    Exit Sub

TrataErro:
    ' Any runtime error, including a failed Execute, is shown through oErr.CR_ExibeErros and sets
    ' Retorno 2.
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mvarRetorno = 2
  End Sub

  'Verificar se um historico de curso/evento pode ser utilizado como historico acompanhdo de
  'um plano de capacitacao.
  '----------------------------------------------------------------------------------------
  ' Um historico so pode ser utilizado se ele foi criado como treinamento do plano ou
  ' se o plano foi criado como treinamento de outro historico do plano.
  '   Verifica se, para  um mesmo curso/evento, existe, no detalhe do plano de  capacitacao
  '   passado como parametro, uma habilidade/conhecimento  que esta sendo esperada para o
  '   funcionario.
  '   Se sim, o historico pode ser utilizado como de curso acompanhado.
  Public Function TreinValidoParaPlano() As Boolean
    On Error GoTo TrataErro

    Dim rset As ADODB.Recordset
    Dim SqlString As String = ""

    ' Starts False, so every early exit and error path reports the history as not usable.
    TreinValidoParaPlano = False

    ' An empty plan code returns False without querying.
    If mhtrCodPlanoCapacitacao = "" Then 'programacao invalida
      Exit Function
    End If

    ' Looks for the plan-detail row that expects this person's HC in the plan version and
    ' revision, for the company set through CodEmpresa.
    SqlString = "SELECT pcdCodLotacao FROM TRN_PLANOCAP_DETALHE"
    SqlString = SqlString & " WHERE pcdCodEmpresa ='" & fSqlTexto(mvarCodEmpresa) & "'"
    SqlString = SqlString & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND pcdVersao = " & mhtrVersaoPlano
    SqlString = SqlString & " AND pcdRevisao = " & mhtrRevisaoPlano
    SqlString = SqlString & " AND pcdCodPessoa = " & mhtrCodPessoa
    SqlString = SqlString & " AND pcdCodHabilConhecimento ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"

    ' No connection check is made here. A missing connection raises an error that the handler
    ' turns into False.
    rset = mvarCn.Execute(SqlString, , 0)
    If Not rset.EOF Then
      ' Only the first returned row is examined, and the result is True only if its pcdCodLotacao
      ' equals CodLotacao. For example, a detail lotação A with CodLotacao A gives True, while
      ' CodLotacao B gives False.
      If rset("pcdCodLotacao").Value = mhtrCodLotacao Then
        TreinValidoParaPlano = True
      End If
    End If

TrataSaida:
    ' Both the normal path and the error path, through Resume TrataSaida, arrive here to close the
    ' recordset.
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing

    Exit Function
TrataErro:
    ' Errors go to oErr.CR_TrataErros, and the function still returns False.
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TreinValidoParaPlano")
    TreinValidoParaPlano = False
    Resume TrataSaida
  End Function

  Public Sub BuscaHCTreinadas()
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""

    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaHCTreinadas", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaHCTreinadas", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarDset IsNot Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    ' Follows the same flow as MontaSet but always filters by person, course and event without HC.
    ' Each HC that the person trained through that course and event comes back as its own row.
    SqlString = "SELECT * FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE "
    SqlString = SqlString & " htrCodPessoa = " & mhtrCodPessoa
    SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
    SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"

    'Ordenar Lista de historicos em Codigo de Curso + Codigo de Evento
    'Para manter uma unica lista  (e nao duas, uma por empresa e outra por evento)
    SqlString = SqlString & " ORDER BY htrCodCurso,htrCodEvento"

    ' An empty result sets Retorno 1. Otherwise the first row is loaded and LeProximo(0) gives the
    ' rest.
    mvarDset = mvarCn.Execute(SqlString, , 0)
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    sMoveDados(0)
    Exit Sub

TrataErro:
    ' Errors set Retorno 2, and the fields keep whatever they held before the call.
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaHCTreinadas", 0)
    mvarRetorno = 2
  End Sub

  'Buscar todos os cursos/eventos que estao sendo acompanhados em um plano para a pessoa passada como 
  'parametro (mhtrCodPessoa)  alem de trazer o HC que esta sendo exigido.
  'A lista so pode conter cursos/eventos criados para o plano (extras nao entram).
  Public Sub BuscaRealizado(ByVal pEmp As String)
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""

    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaRealizado", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaRealizado", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarDset IsNot Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    ' Joins three tables. A history row must match a plan-detail row on person, HC, company, plan,
    ' version, revision and lotação, and must match an event of company pEmp, which supplies
    ' eveTituloEvento.
    SqlString = "SELECT TRN_HIST_TREINAMENTO.*, eveTituloEvento"
    SqlString = SqlString & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,TRN_EVENTO"
    SqlString = SqlString & " WHERE pcdCodPessoa=htrCodPessoa"
    SqlString = SqlString & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
    SqlString = SqlString & " AND htrCodCurso=eveCodCurso"
    SqlString = SqlString & " AND htrCodEvento=eveCodEvento"
    SqlString = SqlString & " AND eveCodEmpresa ='" & fSqlTexto(pEmp) & "'"
    SqlString = SqlString & " AND pcdCodEmpresa = htrCodEmpresa"
    SqlString = SqlString & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
    SqlString = SqlString & " AND pcdVersao = htrVersaoPlano"
    SqlString = SqlString & " AND pcdRevisao = htrRevisaoPlano"
    SqlString = SqlString & " AND pcdCodLotacao=htrCodLotacao"
    ' The joined rows are then narrowed to the plan, version, revision, person and HC held in the
    ' fields. Only history rows created for the plan can pass the detail join.
    SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    SqlString = SqlString & " AND htrCodPessoa = " & mhtrCodPessoa
    SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"

    'Ordenar Lista de historicos em Codigo de Curso + Codigo de Evento
    'Para manter uma unica lista  (e nao duas, uma por empresa e outra por evento)
    SqlString = SqlString & " ORDER BY htrCodCurso,htrCodEvento,htrCodHabilConhecim"

    mvarDset = mvarCn.Execute(SqlString, , 0)
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' pQuem 1 also loads eveTituloEvento into EventoDenominacao. Later rows must be read with
    ' LeProximo(1), since only this query selects that column.
    sMoveDados(1)
    Exit Sub

TrataErro:
    ' Errors here go to oErr.CR_TrataErros rather than CR_ExibeErros, and Retorno becomes 2.
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRealizado")
    mvarRetorno = 2
  End Sub

  Public Function BuscaChave() As Boolean
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""

    ' Both results are cleared first, so a failed lookup leaves Salva blocked instead of acting on
    ' an earlier lookup.
    BuscaChave = False
    mvarBuscaChave = False

    ' A failed precondition exits with mvarBuscaChave False and Retorno untouched.
    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    ' The nine key columns here are the same set used by Salva's UPDATE and by Exclui mode 0. Any
    ' change to the key must be made in all three.
    SqlString = "SELECT * FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPessoa = " & mhtrCodPessoa
    SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
    SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"
    SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"
    SqlString = SqlString & " AND htrCodLotacao ='" & fSqlTexto(mhtrCodLotacao) & "'"
    SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
    SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano

    ' Only EOF is tested, and the recordset is not kept in a variable.
    If mvarCn.Execute(SqlString, , 0).EOF Then
      mvarChaveExiste = False
      BuscaChave = False
    Else
      mvarChaveExiste = True
      BuscaChave = True
    End If

    ' Marks a completed lookup so that Salva may proceed.
    mvarBuscaChave = True

TrataSaida:
    Exit Function

TrataErro:
    ' An error clears mvarBuscaChave again, so Salva will refuse until a lookup succeeds.
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mvarBuscaChave = False
    BuscaChave = False
    Resume TrataSaida
  End Function

  'Transferencia de historicos para um plano passado como parametro)
  '---------------------------------------------------------------------------
  'Busca todos os historicos de todas os funcionarios para o plano de capacitacao em uso
  'e cria, para um novo plano,  os mesmos historicos sem vinculo com plano de capacitacao.
  'Metodo obsoleto na gerencia das mudancas 
  Public Function TransfereHistoricos(ByVal pCodPlano As String, ByVal pVersao As Short, ByVal pRevisao As Short) As Integer
    ' Moves every history row of the plan, version and revision held in the fields to the target
    ' pCodPlano, pVersao and pRevisao, across all people. It returns 1 when the source has no
    ' rows, 0 after the loop and -1 on error. mvarCn must already be set, because this method does
    ' not check it.
    On Error GoTo TrataErro

    Dim SqlString As String = ""
    Dim rset As ADODB.Recordset
    Dim rsetBusca As ADODB.Recordset
    Dim vIgual As Short
    Dim vContReg As Integer
    Dim vPorcent As Single
    Dim vFlood As Short
    Dim pExibeProgresso As Boolean = False

    ' The row count is the denominator for the progress percentage.
    SqlString = "SELECT COUNT(*) as C FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    rset = mvarCn.Execute(SqlString, , 0)

    If rset.EOF Then
      TransfereHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    ' A null count is treated like an empty source.
    If IsDBNull(rset("c").Value) Then
      TransfereHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    vContReg = rset("c").Value
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    ' Zero rows returns 1 and leaves both tables unchanged.
    If vContReg = 0 Then
      TransfereHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    ' Percentage per processed row. For example, 40 rows give 2.5.
    vPorcent = 100 / vContReg

    pExibeProgresso = True

    'guarda originalmente no temp todos os historicos que serao trasferidos
    'para evita-se que estes historicos sofra's acrescimos ou exclusoes durante 
    'o processo de trasferencia
    SqlString = "DELETE FROM TRN_HIST_TREIN_TEMP"
    mvarCn.Execute(SqlString)

    SqlString = "INSERT INTO TRN_HIST_TREIN_TEMP"
    SqlString = SqlString & " SELECT TRN_HIST_TREINAMENTO.* FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    ' Copies the source rows before deleting them. The loop reads this snapshot, so rows added or
    ' removed during the transfer do not affect it.
    mvarCn.Execute(SqlString)

    'exclui da tabela de trabalho somente os registros de configuracao de historico para o plano.
    'apos a transferencia elas (seriam incluidas para o novo plano neste mesmo metodo.
    SqlString = "DELETE FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    ' From here until their reinsertion in the loop, the source rows exist only in
    ' TRN_HIST_TREIN_TEMP.
    mvarCn.Execute(SqlString)

    SqlString = "SELECT * FROM TRN_HIST_TREIN_TEMP"
    rset = mvarCn.Execute(SqlString, , 0)
    vContReg = 0
    Do While Not rset.EOF

      ' Checks whether the target plan already has a row with the same person, course, event, HC,
      ' lotação and company.
      SqlString = "SELECT * FROM TRN_HIST_TREINAMENTO"
      SqlString = SqlString & " WHERE htrCodPessoa = " & rset("htrCodPessoa").Value
      SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(rset("htrCodCurso").Value) & "'"
      SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(rset("htrCodevento").Value) & "'"
      SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(rset("htrCodHabilConhecim").Value) & "'"
      SqlString = SqlString & " AND htrCodLotacao ='" & fSqlTexto(rset("htrCodLotacao").Value) & "'"
      SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(rset("htrCodEmpresa").Value) & "'"
      SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(pCodPlano) & "'"
      SqlString = SqlString & " AND htrVersaoPlano = " & pVersao
      SqlString = SqlString & " AND htrRevisaoPlano = " & pRevisao

      rsetBusca = mvarCn.Execute(SqlString, , 0)
      ' vIgual 1 means the target key is free, so the row will be inserted. vIgual 0 means the
      ' existing target row will be updated.
      If rsetBusca.EOF Then
        vIgual = 1
      Else
        vIgual = 0
      End If
      rsetBusca.Close()

      If vIgual = 1 Then
        ' The new row copies the key, cost and hours under the target plan. It records the source
        ' plan, version and revision in the origin columns, which DesfazTransfHistoricos later
        ' selects on. htrApropriacao is not copied.
        SqlString = "INSERT INTO TRN_HIST_TREINAMENTO("
        SqlString = SqlString & "htrCodPessoa,"
        SqlString = SqlString & "htrCodCurso,"
        SqlString = SqlString & "htrCodEvento,"
        SqlString = SqlString & "htrCodHabilConhecim,"
        SqlString = SqlString & "htrCodLotacao,"
        SqlString = SqlString & "htrCodEmpresa,"
        SqlString = SqlString & "htrCodPlanoCapacitacao,"
        SqlString = SqlString & "htrVersaoPlano,"
        SqlString = SqlString & "htrRevisaoPlano,"
        SqlString = SqlString & "htrCusto,"
        SqlString = SqlString & "htrCargaHoraria,"
        SqlString = SqlString & "htrCodPlanoOrigem,"
        SqlString = SqlString & "htrVerPlanoOrigem,"
        SqlString = SqlString & "htrRevPlanoOrigem)"
        SqlString = SqlString & " VALUES ("
        SqlString = SqlString & rset("htrCodPessoa").Value & ","
        SqlString = SqlString & "'" & fSqlTexto(rset("htrCodCurso").Value) & "',"
        SqlString = SqlString & "'" & fSqlTexto(rset("htrCodevento").Value) & "',"
        SqlString = SqlString & "'" & fSqlTexto(rset("htrCodHabilConhecim").Value) & "',"
        SqlString = SqlString & "'" & oLib.CR_fCheckTexto(rset("htrCodLotacao").Value) & "',"
        SqlString = SqlString & "'" & fSqlTexto(rset("htrCodEmpresa").Value) & "',"
        SqlString = SqlString & "'" & fSqlTexto(pCodPlano) & "',"
        SqlString = SqlString & pVersao & ","
        SqlString = SqlString & pRevisao & ","
        SqlString = SqlString & oLib.CR_DesformatVlr(rset("htrCusto").Value) & ","
        SqlString = SqlString & oLib.CR_DesformatVlr(rset("htrCargaHoraria").Value) & ","
        SqlString = SqlString & "'" & fSqlTexto(mhtrCodPlanoCapacitacao) & "',"
        SqlString = SqlString & mhtrVersaoPlano & ","
        SqlString = SqlString & mhtrRevisaoPlano & ")"

      Else
        ' When the target row already exists, only its cost, hours and origin columns are
        ' overwritten.
        SqlString = "UPDATE TRN_HIST_TREINAMENTO"
        SqlString = SqlString & " SET htrCusto = " & oLib.CR_DesformatVlr(rset("htrCusto").Value)
        SqlString = SqlString & ",htrCargaHoraria = " & oLib.CR_DesformatVlr(rset("htrCargaHoraria").Value)
        SqlString = SqlString & ",htrCodPlanoOrigem='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
        SqlString = SqlString & ",htrVerPlanoOrigem=" & mhtrVersaoPlano
        SqlString = SqlString & ",htrRevPlanoOrigem=" & mhtrRevisaoPlano
        SqlString = SqlString & " WHERE htrCodPessoa = " & rset("htrCodPessoa").Value
        SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(rset("htrCodCurso").Value) & "'"
        SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(rset("htrCodevento").Value) & "'"
        SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(rset("htrCodHabilConhecim").Value) & "'"
        SqlString = SqlString & " AND htrCodLotacao ='" & fSqlTexto(rset("htrCodLotacao").Value) & "'"
        SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(rset("htrCodEmpresa").Value) & "'"
        SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(pCodPlano) & "'"
        SqlString = SqlString & " AND htrVersaoPlano = " & pVersao
        SqlString = SqlString & " AND htrRevisaoPlano = " & pRevisao
      End If

      mvarCn.Execute(SqlString)

      ' Moves to the next row before the counter goes up, so vContReg counts rows already written.
      rset.MoveNext()

      vContReg = vContReg + 1
      ' Assigning to Short rounds to the nearest integer, with ties going to the even number. With
      ' 40 rows, rows 1 to 4 give 2, 5, 8 and 10, so the event first fires after row 4. With 3
      ' rows, the values are 33, 67 and 100, so it fires only at the end. With 400 rows, rows 1
      ' and 2 both round to 0, which is a multiple of 10, so Progresso(0, n) fires for them.
      vFlood = vPorcent * vContReg

      ' Caps the percentage at 100.
      If vFlood > 100 Then
        vFlood = 100
      End If

      If (vFlood Mod 10) = 0 Then
        RaiseEvent Progresso(vFlood, vContReg)
      End If

      VBLibrary.VB6Methods.DoEvents6()
    Loop
    pExibeProgresso = False

    TransfereHistoricos = 0

fim:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function
TrataErro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TransfereHistoricos")
    pExibeProgresso = False
    ' On error, the function returns -1 and resumes at fim to close the recordset.
    TransfereHistoricos = -1
    Resume fim

  End Function

  'Desfazer a transferencia de historicos de um plano para outro (expurgo)
  '-----------------------------------------------------------------------
  ' RECONSTROI HISTORICOS
  '-----------------------------------------------------------------------------
  'Metodo obsoleto na gerencia das mudancas
  Public Function DesfazTransfHistoricos() As Short
    ' Moves every row whose origin columns name the plan in the fields back under that plan. The
    ' rows are copied to TRN_HIST_TREIN_TEMP, deleted, and reinserted with the plan, version and
    ' revision from the fields and NULL origin. It returns 1 when no such rows exist, 0 after the
    ' loop and -1 on error. There is no connection check.
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim rset As ADODB.Recordset
    Dim SqlString As String = ""
    Dim vContReg As Integer
    Dim vPorcent As Double
    Dim vFlood As Short
    Dim pExibeProgresso As Boolean = False

    SqlString = "SELECT COUNT(*) as C FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoOrigem ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVerPlanoOrigem = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevPlanoOrigem = " & mhtrRevisaoPlano
    rset = mvarCn.Execute(SqlString, , 0)

    If rset.EOF Then
      DesfazTransfHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    If IsDBNull(rset("c").Value) Then
      DesfazTransfHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    ' The count is read before the recordset is closed, because the loop reuses rset.
    vContReg = rset("c").Value
    rset.Close()
    rset = Nothing
    If vContReg = 0 Then
      DesfazTransfHistoricos = 1 'PlanoCap   Cadastrar plano a ser atualizado
      GoTo fim
    End If

    ' Double here, but it is rounded into Short the same way as in TransfereHistoricos. For
    ' example, 20 rows give 5 per row, so events fire after rows 2, 4, 6 and so on.
    vPorcent = 100 / vContReg

    pExibeProgresso = True
    'guarda originalmente no temp todos os historicos que foram trasferidos
    'para o plano passado como parametro;
    '  - Para estes historicos serf's feitos os expurgos
    SqlString = "DELETE FROM TRN_HIST_TREIN_TEMP"
    mvarCn.Execute(SqlString)

    SqlString = "INSERT INTO TRN_HIST_TREIN_TEMP"
    SqlString = SqlString & " SELECT TRN_HIST_TREINAMENTO.* FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoOrigem ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVerPlanoOrigem = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevPlanoOrigem = " & mhtrRevisaoPlano
    mvarCn.Execute(SqlString)

    SqlString = "DELETE FROM TRN_HIST_TREINAMENTO"
    SqlString = SqlString & " WHERE htrCodPlanoOrigem ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    SqlString = SqlString & " AND htrVerPlanoOrigem = " & mhtrVersaoPlano
    SqlString = SqlString & " AND htrRevPlanoOrigem = " & mhtrRevisaoPlano
    ' Deletes the staged rows from the main table. The loop below recreates one row for each
    ' staged row.
    mvarCn.Execute(SqlString)

    SqlString = "SELECT * FROM TRN_HIST_TREIN_TEMP"
    rset = mvarCn.Execute(SqlString, , 0)
    vContReg = 0
    Do While Not rset.EOF

      ' Every staged row is inserted without checking for a row under the same key in the field
      ' plan.
      SqlString = "INSERT INTO TRN_HIST_TREINAMENTO("
      SqlString = SqlString & "htrCodPessoa,"
      SqlString = SqlString & "htrCodCurso,"
      SqlString = SqlString & "htrCodEvento,"
      SqlString = SqlString & "htrCodHabilConhecim,"
      SqlString = SqlString & "htrCodLotacao,"
      SqlString = SqlString & "htrCodEmpresa,"
      SqlString = SqlString & "htrCodPlanoCapacitacao,"
      SqlString = SqlString & "htrVersaoPlano,"
      SqlString = SqlString & "htrRevisaoPlano,"
      SqlString = SqlString & "htrCusto,"
      SqlString = SqlString & "htrCargaHoraria,"
      SqlString = SqlString & "htrCodPlanoOrigem,"
      SqlString = SqlString & "htrVerPlanoOrigem,"
      SqlString = SqlString & "htrRevPlanoOrigem)"

      SqlString = SqlString & " VALUES ("
      SqlString = SqlString & rset("htrCodPessoa").Value & ","
      SqlString = SqlString & "'" & fSqlTexto(rset("htrCodCurso").Value) & "',"
      SqlString = SqlString & "'" & fSqlTexto(rset("htrCodevento").Value) & "',"
      SqlString = SqlString & "'" & fSqlTexto(rset("htrCodHabilConhecim").Value) & "',"
      SqlString = SqlString & "'" & oLib.CR_fCheckTexto(rset("htrCodLotacao").Value) & "',"
      SqlString = SqlString & "'" & fSqlTexto(rset("htrCodEmpresa").Value) & "',"
      ' The reinsertion uses the plan, version and revision held in the fields, whatever plan the
      ' row was under before.
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodPlanoCapacitacao) & "',"
      SqlString = SqlString & mhtrVersaoPlano & ","
      SqlString = SqlString & mhtrRevisaoPlano & ","
      SqlString = SqlString & oLib.CR_DesformatVlr(rset("htrCusto").Value) & ","
      SqlString = SqlString & oLib.CR_DesformatVlr(rset("htrCargaHoraria").Value) & ","
      ' The NULL origin columns mean these rows no longer match a later DesfazTransfHistoricos for
      ' this plan.
      SqlString = SqlString & "NULL,"
      SqlString = SqlString & "NULL,"
      SqlString = SqlString & "NULL)"

      mvarCn.Execute(SqlString)

      rset.MoveNext()

      vContReg = vContReg + 1
      vFlood = vPorcent * vContReg

      If vFlood > 100 Then
        vFlood = 100
      End If

      If (vFlood Mod 10) = 0 Then
        ' Progresso carries the percentage and the count of rows written so far.
        RaiseEvent Progresso(vFlood, vContReg)
      End If
      VBLibrary.VB6Methods.DoEvents6()
    Loop
    pExibeProgresso = False

    DesfazTransfHistoricos = 0

fim:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing

    Exit Function
TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: DesfazTransfHistoricos", 0)
    pExibeProgresso = False
    ' On error, the function returns -1 and resumes at fim to close the recordset.
    DesfazTransfHistoricos = -1
    Resume fim
  End Function


  Public Function CalcValoresAcompIndiv(ByVal pCodPessoa As Integer, ByRef pVlr As Double, ByRef pCH As Double) As Boolean
    ' Sums cost and hours for pCodPessoa over every history row that has a matching plan-detail
    ' row, across all plans and versions. No plan fields are applied as filters. pVlr and pCH are
    ' ByRef outputs. The function returns True unless an error occurs.
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim pSQL As String = ""
    Dim rset As ADODB.Recordset

    pSQL = "SELECT  sum(htrCusto) As CUSTO, Sum(htrCargaHoraria) as CH "

    ' The outputs are zeroed before the query, so an empty result leaves them at 0. There is no
    ' connection check.
    CalcValoresAcompIndiv = True
    pVlr = 0
    pCH = 0

    pSQL = pSQL & " FROM TRN_HIST_TREINAMENTO,TRN_PLANOCAP_DETALHE"
    pSQL = pSQL & " WHERE htrCodPessoa=pcdCodPessoa"
    pSQL = pSQL & " AND htrCodHabilConhecim=pcdCodHabilConhecimento"
    pSQL = pSQL & " AND htrCodEmpresa =pcdCodEmpresa"
    pSQL = pSQL & " AND htrCodPlanoCapacitacao =pcdCodPlanoCapacitacao"
    pSQL = pSQL & " AND htrVersaoPlano=pcdVersao"
    pSQL = pSQL & " AND htrRevisaoPlano=pcdRevisao"
    pSQL = pSQL & " AND htrCodLotacao=pcdCodLotacao"
    pSQL = pSQL & " AND htrCodPessoa=" & pCodPessoa

    rset = mvarCn.Execute(pSQL, , 0)
    If Not rset.EOF Then
      ' Both sums pass through oLib.CR_fFormataValor after a 0 is prepended to the value.
      pVlr = oLib.CR_fFormataValor(0 & rset("Custo").Value)
      pCH = oLib.CR_fFormataValor(0 & rset("CH").Value)
    End If

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcValoresAcompIndiv", 0)

    ' On error, the function returns False, and the outputs keep whatever was assigned before the
    ' error.
    CalcValoresAcompIndiv = False
    Resume TrataSaida
  End Function

  Public Function CalcVlrSuplementar(ByVal pCodLotacao As String) As Double
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim pSQL As String = ""
    Dim rset As ADODB.Recordset

    ' Returns 0 when BDClasse is unset, when no rows match or when the sum is null. It returns -1
    ' on error, which lets callers tell a failure from a zero total.
    CalcVlrSuplementar = 0
    pSQL = "SELECT  sum(htrCusto) As SUPL "

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: CalcVlrSuplementar", 1)
      Exit Function
    End If

    ' Sums only history rows of the plan, version, revision and company in the fields, for lotação
    ' pCodLotacao, and only those with htrApropriacao = 2. No plan-detail join is applied here.
    pSQL = pSQL & " FROM TRN_HIST_TREINAMENTO"
    pSQL = pSQL & " WHERE htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
    pSQL = pSQL & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    pSQL = pSQL & " AND htrVersaoPlano = " & mhtrVersaoPlano
    pSQL = pSQL & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    pSQL = pSQL & " AND htrCodLotacao='" & fSqlTexto(pCodLotacao) & "'"
    pSQL = pSQL & " AND htrApropriacao=2"

    rset = mvarCn.Execute(pSQL, , 0)
    If rset.EOF Then
      CalcVlrSuplementar = 0
    Else
      If IsDBNull(rset("SUPL").Value) Then
        CalcVlrSuplementar = 0
      Else
        CalcVlrSuplementar = oLib.CR_fFormataValor(rset("SUPL").Value)
      End If
    End If

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcVlrSuplementar", 0)
    CalcVlrSuplementar = -1
    Resume TrataSaida
  End Function

  Public Function CalcValoresAcomp(ByVal pModo As Short, ByVal pCriterio As String) As Boolean
    ' Totals cost for the plan in the fields over a population chosen by pModo: 0 for all, 1 for
    ' the cargo in pCriterio, 2 for the lotação in pCriterio, and any other value for people
    ' registered under CodEmpresaAtual. The result goes to ValorRealizado. The function returns
    ' True once the query ran, even if the sum is 0.
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim pSQL As String = ""
    Dim rset As ADODB.Recordset

    CalcValoresAcomp = False

    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: CalcValoresAcomp", 1)
      Exit Function
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: CalcValoresAcomp", 1)
      Exit Function
    End If

    ' ValorRealizado is reset before querying, so a failed query leaves 0, never an earlier total.
    mvarValorRealizado = 0
    CalcValoresAcomp = True

    pSQL = "SELECT  sum(htrCusto) As S "
    If pModo = 0 Then 'Funcionarios da Empresa
      pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
      pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
      pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
      pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
      pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
      pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano "
      pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
      ' Every branch must end with AND so that the shared plan filter below completes the WHERE
      ' clause. Mode 0 adds it on its last join line, and the other modes add it after their
      ' branch.
      pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao AND"

    Else
      If pModo = 1 Then  'Cargo
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,PESSOA_FIS_FUNC"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=pffCodPessoa"
        ' The cargo filter reaches the person through PESSOA_FIS_FUNC on htrCodPessoa =
        ' pffCodPessoa.
        pSQL = pSQL & " AND pffCodCargo='" & fSqlTexto(pCriterio) & "'"

      ElseIf pModo = 2 Then  'Lotacao

        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND pcdCodLotacao='" & fSqlTexto(pCriterio) & "'"

      Else 'qualquer lotacao atual da empresa(cadastro principal)
        ' Any pModo other than 0, 1 or 2 uses this branch, which ignores pCriterio and filters by
        ' CodEmpresaAtual.
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,MATRICULA_EXTERNA"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=mteCodPessoa"
        pSQL = pSQL & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
      End If
      pSQL = pSQL & " AND"
    End If

    ' The plan filter comes from the fields, so CodPlanoEmpresa, CodPlanoCapacitacao, VersaoPlano
    ' and RevisaoPlano must be set first.
    pSQL = pSQL & " htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
    pSQL = pSQL & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    pSQL = pSQL & " AND htrVersaoPlano = " & mhtrVersaoPlano
    pSQL = pSQL & " AND htrRevisaoPlano = " & mhtrRevisaoPlano

    rset = mvarCn.Execute(pSQL, , 0)
    ' No rows or a null sum both leave ValorRealizado at 0.
    If rset.EOF Then
      mvarValorRealizado = 0
    Else
      If IsDBNull(rset("S").Value) Then
        mvarValorRealizado = 0
      Else
        mvarValorRealizado = oLib.CR_fFormataValor(rset("S").Value)
      End If
    End If

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcValoresAcomp", 0)
    CalcValoresAcomp = False
    Resume TrataSaida

  End Function
  Public Function CalcQHRealizada(ByVal pEmpCurso As String, ByVal pModo As Short, ByVal pCriterio As String) As Double
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim pSQL As String = ""
    Dim rset As ADODB.Recordset

    ' Returns 0 when a precondition fails or an error occurs, so an error cannot be told apart
    ' from a plan with no hours.
    CalcQHRealizada = 0

    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: CalcQHRealizada", 1)
      Exit Function
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: CalcQHRealizada", 1)
      Exit Function
    End If

    ' DISTINCT on person, course, event and hours means that a training linked to several HCs is
    ' counted once. For example, person 7 with course A, event 1 and 8 hours under two HCs gives
    ' one row, so 8 hours are counted instead of 16.
    pSQL = "SELECT DISTINCT htrCodPessoa,htrCodCurso,htrCodEvento, htrCargaHoraria "

    If pModo = 0 Then 'Funcionarios da Empresa
      pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
      pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
      pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
      pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
      pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
      pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
      pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
      pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
      pSQL = pSQL & " AND "
    Else
      If pModo = 1 Then  'Cargo
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,PESSOA_FIS_FUNC"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=pffCodPessoa"
        pSQL = pSQL & " AND pffCodCargo='" & fSqlTexto(pCriterio) & "'"
      ElseIf pModo = 2 Then  'Lotacao
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        ' The lotação mode filters htrCodLotacao. The join already makes it equal to
        ' pcdCodLotacao.
        pSQL = pSQL & " AND htrCodLotacao='" & fSqlTexto(pCriterio) & "'"

      Else 'qualquer lotacao  da empresa(cadastro principal)
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,MATRICULA_EXTERNA"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=mteCodPessoa"
        pSQL = pSQL & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
      End If
      ' The trailing AND is joined by the plan filter below, as in CalcValoresAcomp.
      pSQL = pSQL & " AND"
    End If

    pSQL = pSQL & " htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
    pSQL = pSQL & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    pSQL = pSQL & " AND htrVersaoPlano = " & mhtrVersaoPlano
    pSQL = pSQL & " AND htrRevisaoPlano = " & mhtrRevisaoPlano

    rset = mvarCn.Execute(pSQL, , 0)
    Dim vAux As Double = 0
    Do While Not rset.EOF
      ' Null hours are skipped, and the others are added row by row. For example, rows (7,A,1,8)
      ' and (7,B,2,4) total 12.
      If Not IsDBNull(rset("htrCargaHoraria").Value) Then
        vAux = vAux + oLib.CR_fFormataValor(rset("htrCargaHoraria").Value)
      End If
      rset.MoveNext()
    Loop
    CalcQHRealizada = vAux

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcQHRealizada", 0)
    CalcQHRealizada = 0
    Resume TrataSaida

  End Function

  Public Function CalcAtividadesRealizadas(ByVal pModo As Short, ByVal pCriterio As String, ByVal pDistintas As Boolean) As Boolean
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim pSQL As String = ""
    Dim rset As ADODB.Recordset

    CalcAtividadesRealizadas = False

    If mvarCn Is Nothing Then
      iErro = oErr.CR_ExibeErros(1002, "", 16, "Método: CalcAtividadesRealizadas", 1)
      Exit Function
    End If

    If mvarBDClasse = -1 Then
      iErro = oErr.CR_ExibeErros(1020, "", 16, "Método: CalcAtividadesRealizadas", 1)
      Exit Function
    End If

    ' FreqRealizado is reset once the checks pass, so a failed query leaves it at 0.
    mvarFreqRealizado = 0

    ' pDistintas True counts distinct person and HC pairs, and False counts distinct course and
    ' event pairs. For example, if person 7 trained HC X and HC Y through course A event 1, and
    ' person 9 trained HC X through the same event, True gives 3 and False gives 1.
    If pDistintas Then
      pSQL = "SELECT DISTINCT htrCodPessoa,htrCodHabilConhecim "
    Else
      pSQL = "SELECT DISTINCT htrCodCurso,htrCodEvento "
    End If
    
    If pModo = 0 Then 'Funcionarios da Empresa
      pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
      pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
      pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
      pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
      pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
      pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
      pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
      ' The population branches and the plan filter work as in CalcValoresAcomp and
      ' CalcQHRealizada.
      pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao AND"
    Else
      If pModo = 1 Then  'Cargo
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,PESSOA_FIS_FUNC"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=pffCodPessoa"
        pSQL = pSQL & " AND pffCodCargo='" & fSqlTexto(pCriterio) & "'"
      ElseIf pModo = 2 Then  'Lotacao
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodLotacao='" & fSqlTexto(pCriterio) & "'"

      Else 'qualquer lotacao  da empresa(cadastro principal)
        pSQL = pSQL & " FROM TRN_PLANOCAP_DETALHE,TRN_HIST_TREINAMENTO,MATRICULA_EXTERNA"
        pSQL = pSQL & " WHERE pcdCodPessoa=htrCodPessoa"
        pSQL = pSQL & " AND pcdCodEmpresa =htrCodEmpresa"
        pSQL = pSQL & " AND pcdCodPlanoCapacitacao =htrCodPlanoCapacitacao"
        pSQL = pSQL & " AND pcdVersao = htrVersaoPlano"
        pSQL = pSQL & " AND pcdRevisao = htrRevisaoPlano"
        pSQL = pSQL & " AND pcdCodHabilConhecimento=htrCodHabilConhecim"
        pSQL = pSQL & " AND pcdCodLotacao=htrCodLotacao"
        pSQL = pSQL & " AND htrCodPessoa=mteCodPessoa"
        pSQL = pSQL & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
      End If
      pSQL = pSQL & " AND"
    End If

    pSQL = pSQL & " htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
    pSQL = pSQL & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
    pSQL = pSQL & " AND htrVersaoPlano = " & mhtrVersaoPlano
    pSQL = pSQL & " AND htrRevisaoPlano = " & mhtrRevisaoPlano

    rset = mvarCn.Execute(pSQL, , 0)
    Dim vAux As Integer = 0
    ' The rows are counted by walking the recordset to EOF. The count goes to FreqRealizado, and
    ' True is returned.
    Do While Not rset.EOF
      vAux = vAux + 1
      rset.MoveNext()
    Loop
    mvarFreqRealizado = vAux

    CalcAtividadesRealizadas = True

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcAtividadesRealizadas", 0)
    ' On error, the function returns False, and FreqRealizado keeps the 0 set before the query.
    CalcAtividadesRealizadas = False
    Resume TrataSaida

  End Function


  'Salvar os dados de historio de funcionario (treinamento+evento = HC)
  '---------------------------------------------------------------------
  'O historico nao faz parte da programacao (apos programado fazia parte).
  'Todos os historicos foram originalmente criados  como parte de um plano que,
  'atualmente atende automaticamente um (historico). Sera feita uma transferencia
  'de historico de um plano para outro sem a vinculacao deles com o plano novamente
  'Deve ser tratado tambem o retorno do estatus FY_ComandoIncExec pois aqui nao e 
  'efetuada uma transacao e podera nao ser uma inclusao.  Pela chave do historico,
  'poderia estar se tentando insere um registro duplicado
  Public Sub Salva(ByVal pModo As Short)
    ' BuscaChave must have run for the same key values. For a missing key, pModo 1 or -1 inserts
    ' and any other mode sets Retorno 45 without writing. For an existing key, pModo 1 sets
    ' Retorno 15 and any other mode updates. So 1 means insert only, -1 means insert or update,
    ' and other values mean update only.
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""
    Dim vAux As Short

    If Not mvarBuscaChave Then
      ' This precondition failure shows a message box directly instead of going through oErr, and
      ' sets Retorno 2.
      VBLibrary.VB6Methods.MsgBox6("oHistTreinamen:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
      mvarRetorno = 2
      Exit Sub
    End If

    If Not mvarChaveExiste Then
      If pModo = 1 Or pModo = -1 Then
        vAux = 1
      Else
        mvarRetorno = 45
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15
        Exit Sub
      Else
        vAux = 0
      End If
    End If

    If vAux = 1 Then
      ' The insert writes the key, cost, hours and appropriation but not the origin columns. The
      ' lotação passes through oLib.CR_fCheckTexto, and the amounts pass through
      ' oLib.CR_DesformatVlr.
      SqlString = "INSERT INTO TRN_HIST_TREINAMENTO("
      SqlString = SqlString & "htrCodPessoa,"
      SqlString = SqlString & "htrCodCurso,"
      SqlString = SqlString & "htrCodEvento,"
      SqlString = SqlString & "htrCodHabilConhecim,"
      SqlString = SqlString & "htrCodLotacao,"
      SqlString = SqlString & "htrCodEmpresa,"
      SqlString = SqlString & "htrCodPlanoCapacitacao,"
      SqlString = SqlString & "htrVersaoPlano,"
      SqlString = SqlString & "htrRevisaoPlano,"
      SqlString = SqlString & "htrCusto,"
      SqlString = SqlString & "htrCargaHoraria,"
      SqlString = SqlString & "htrApropriacao)"
      SqlString = SqlString & " VALUES ("
      SqlString = SqlString & mhtrCodPessoa & ","
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodCurso) & "',"
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodEvento) & "',"
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodHabilConhecim) & "',"
      SqlString = SqlString & "'" & oLib.CR_fCheckTexto(mhtrCodLotacao) & "',"
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodPlanoEmpresa) & "',"
      SqlString = SqlString & "'" & fSqlTexto(mhtrCodPlanoCapacitacao) & "',"
      SqlString = SqlString & mhtrVersaoPlano & ","
      SqlString = SqlString & mhtrRevisaoPlano & ","
      SqlString = SqlString & oLib.CR_DesformatVlr(mhtrCusto) & ","
      SqlString = SqlString & oLib.CR_DesformatVlr(mhtrCargaHoraria) & ","
      SqlString = SqlString & mhtrApropriacao & ")"
    Else
      ' The update changes only cost, hours and appropriation. It matches on the same nine key
      ' columns as BuscaChave.
      SqlString = "UPDATE " & mvarBDEsquema & "TRN_HIST_TREINAMENTO"
      SqlString = SqlString & " SET htrCusto = " & oLib.CR_DesformatVlr(mhtrCusto)
      SqlString = SqlString & ",htrCargaHoraria = " & oLib.CR_DesformatVlr(mhtrCargaHoraria)
      SqlString = SqlString & ",htrApropriacao = " & mhtrApropriacao
      SqlString = SqlString & " WHERE "
      SqlString = SqlString & " htrCodPessoa = " & mhtrCodPessoa
      SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
      SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"
      SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"
      SqlString = SqlString & " AND htrCodLotacao ='" & fSqlTexto(mhtrCodLotacao) & "'"
      SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
      SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
      SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
      SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    End If
    ' Runs as a single statement without a transaction, so the existence test in BuscaChave and
    ' this write are separate steps.
    mvarCn.Execute(SqlString)
    ' Retorno is set to 0 once Execute returns, whether or not an UPDATE matched any row.
    mvarRetorno = 0 '(sem erro)

TrataSaida:
    Exit Sub

TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
    mvarRetorno = 2
    Resume TrataSaida
  End Sub

  '-----------------------------------------------------------------------------
  Public Function CalcNroRegs() As Integer
    '-----------------------------------------------------------------------------
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""
    Dim rset As ADODB.Recordset

    mvarDset = mvarCn.Execute(SqlString, , 0)
    If rset.EOF Then
      CalcNroRegs = 0
      Exit Function
    End If

TrataSaida:
    If rset IsNot Nothing Then
      rset.Close()
    End If
    rset = Nothing
    Exit Function

TrataErro:
    ' Errors are shown through oErr.CR_ExibeErros, and the function then returns 0.
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
    CalcNroRegs = 0
    Resume TrataSaida

  End Function

  '-----------------------------------------------------------------------------
  Private Sub sMoveDados(ByVal pQuem As Short)
    '-----------------------------------------------------------------------------
    On Error GoTo TrataErro

    ' A missing or exhausted recordset sets Retorno 1 and leaves the fields unchanged.
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' Each key column that is DBNull becomes 0 or an empty string, so the fields never hold DBNull
    ' and can be concatenated straight into later SQL.
    If IsDBNull(mvarDset("htrCodPessoa").Value) Then
      mhtrCodPessoa = 0
    Else
      mhtrCodPessoa = mvarDset("htrCodPessoa").Value
    End If

    If IsDBNull(mvarDset("htrCodCurso").Value) Then
      mhtrCodCurso = ""
    Else
      mhtrCodCurso = mvarDset("htrCodCurso").Value
    End If

    If IsDBNull(mvarDset("htrCodevento").Value) Then
      mhtrCodEvento = ""
    Else
      mhtrCodEvento = mvarDset("htrCodevento").Value
    End If

    If IsDBNull(mvarDset("htrCodHabilConhecim").Value) Then
      mhtrCodHabilConhecim = ""
    Else
      mhtrCodHabilConhecim = mvarDset("htrCodHabilConhecim").Value
    End If

    If IsDBNull(mvarDset("htrCodLotacao").Value) Then
      mhtrCodLotacao = ""
    Else
      mhtrCodLotacao = mvarDset("htrCodLotacao").Value
    End If

    If IsDBNull(mvarDset("htrCodEmpresa").Value) Then
      mhtrCodPlanoEmpresa = ""
    Else
      ' htrCodEmpresa loads into CodPlanoEmpresa, not into CodEmpresa.
      mhtrCodPlanoEmpresa = mvarDset("htrCodEmpresa").Value
    End If

    If IsDBNull(mvarDset("htrCodPlanoCapacitacao").Value) Then
      mhtrCodPlanoCapacitacao = ""
    Else
      mhtrCodPlanoCapacitacao = mvarDset("htrCodPlanoCapacitacao").Value
    End If

    If IsDBNull(mvarDset("htrVersaoPlano").Value) Then
      mhtrVersaoPlano = 0
    Else
      mhtrVersaoPlano = mvarDset("htrVersaoPlano").Value
    End If

    If IsDBNull(mvarDset("htrRevisaoPlano").Value) Then
      mhtrRevisaoPlano = 0
    Else
      mhtrRevisaoPlano = mvarDset("htrRevisaoPlano").Value
    End If

    ' Cost, hours and appropriation pass through oLib.CR_fFormataValor without a null test of
    ' their own.
    mhtrCusto = oLib.CR_fFormataValor(mvarDset("htrCusto").Value)
    mhtrCargaHoraria = oLib.CR_fFormataValor(mvarDset("htrCargaHoraria").Value)
    mhtrApropriacao = oLib.CR_fFormataValor(mvarDset("htrApropriacao").Value)

    ' Only BuscaRealizado's query selects eveTituloEvento. Calling with pQuem 1 after any other
    ' search raises an error that sets Retorno 2.
    If pQuem = 1 Then
      meveDenominacao = "" & mvarDset("eveTituloEvento").Value
    End If

    mvarRetorno = 0 '(sem erro)

    Exit Sub
TrataErro:
    'Trata os erros do método
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

    ' On error, the fields read before the failing column already hold the new row's values, while
    ' the rest keep the old row's values.
    mvarRetorno = 2
  End Sub

  '-----------------------------------------------------------------------------
  Public Sub Exclui(ByVal pModo As Short)
    '-----------------------------------------------------------------------------
    On Error GoTo TrataErro

    Dim iErro As Short
    Dim SqlString As String = ""

    ' Mode 0 deletes exactly the row with the nine-column key. Any other mode omits HC and
    ' lotação, so it deletes every HC and lotação row of that person, course and event within the
    ' plan version and revision. For example, two HC rows for one event are both removed.
    If pModo = 0 Then 'exclusao do historico inteiro
      SqlString = "DELETE FROM TRN_HIST_TREINAMENTO"
      SqlString = SqlString & " WHERE "
      SqlString = SqlString & " htrCodPessoa = " & mhtrCodPessoa
      SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
      SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"
      SqlString = SqlString & " AND htrCodHabilConhecim ='" & fSqlTexto(mhtrCodHabilConhecim) & "'"
      SqlString = SqlString & " AND htrCodLotacao ='" & fSqlTexto(mhtrCodLotacao) & "'"
      SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
      SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
      SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
      SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano

    Else 'exclui historico para transferir sem vinculo para o plano
      SqlString = "DELETE FROM TRN_HIST_TREINAMENTO"
      SqlString = SqlString & " WHERE "
      SqlString = SqlString & " htrCodPessoa = " & mhtrCodPessoa
      SqlString = SqlString & " AND htrCodCurso ='" & fSqlTexto(mhtrCodCurso) & "'"
      SqlString = SqlString & " AND htrCodEvento ='" & fSqlTexto(mhtrCodEvento) & "'"
      SqlString = SqlString & " AND htrCodEmpresa ='" & fSqlTexto(mhtrCodPlanoEmpresa) & "'"
      SqlString = SqlString & " AND htrCodPlanoCapacitacao ='" & fSqlTexto(mhtrCodPlanoCapacitacao) & "'"
      SqlString = SqlString & " AND htrVersaoPlano = " & mhtrVersaoPlano
      SqlString = SqlString & " AND htrRevisaoPlano = " & mhtrRevisaoPlano
    End If

    ' No connection check is made. Retorno becomes 0 once Execute returns, even if no row matched.
    mvarCn.Execute(SqlString)
    mvarRetorno = 0 '(sem erro)
    Exit Sub
TrataErro:
    iErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mvarRetorno = 2
  End Sub

  '-----------------------------------------------------------------------------
  Public Sub LeProximo(ByVal pQuem As Short)
    '-----------------------------------------------------------------------------
    On Error Resume Next

    ' pQuem must match the search that opened the recordset: 1 only after BuscaRealizado, 0
    ' otherwise.
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    mvarDset.MoveNext()

    ' Past the last row, Retorno becomes 1 and the fields keep the last row loaded.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    sMoveDados(pQuem)
  End Sub

  Private Sub Class_Initialize_VB6()
  End Sub

  '-----------------------------------------------------------------------------
  Private Sub Class_Terminate_VB6()
    '-----------------------------------------------------------------------------
    On Error Resume Next

    ' Closes the shared recordset that the searches leave open. Errors are ignored, so closing an
    ' already closed recordset is harmless.
    If mvarDset IsNot Nothing Then
      mvarDset.Close()
    End If

    ' Clearing the reference makes a second Dispose skip the Close.
    mvarDset = Nothing
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub


#Region "IDisposable Support"
  ' IMPLEMENTAÇÃO IDisposable

  'IDisposable
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    ' Runs the same cleanup whatever the value of disposing.
    Class_Terminate_VB6()
  End Sub

  ' Esse código adicionado pelo Visual Basic para implementar corretamente o padrão de descarte.
  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    ' Não altere esse código. Coloque o código de limpeza em Dispose(ByVal disposing As Boolean).
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
