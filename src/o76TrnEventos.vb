' Keeps one row of the TRN_EVENTO table in memory and moves it to and from the database as SQL
' text built by string concatenation. A caller fills the key properties (company, course, event),
' sets BDConexao and, optionally, TotalSet and OrdemSet. It then calls MontaSet to load the first
' matching row through sMoveDados, and LeProximo to step through the rest. Salva, SalvaCusto,
' SalvaEsp, AssociaFicha, AtualizaCustos and AlteraSituacao each write part of the row for the
' current key, and Exclui removes the event together with its rows in related tables. Several
' methods report through Retorno (0 success, 1 no row or end of set, 2 error; Salva adds 15 and
' 45), and three of the writers run on CR77LibLogin.HSIS.BDConexao instead of the connection given
' here.
Option Strict Off
Option Explicit On
Friend Class o76TrnEventos
    Implements System.IDisposable
    '--- OBJETOS INTERNOS DA CLASSE
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and kept open between calls so LeProximo can advance it;
    ''' MontaSet closes any previous one before reloading, and Class_Terminate_VB6 closes it on
    ''' Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    '--- VARIAVEIS INTERNAS DA CLASSE
    Private mvarRetorno As Short
    ''' <summary>
    ''' False makes MontaSet also filter by eveCodEvento and skip ordering; True lists every event
    ''' of the company and course in the order chosen by OrdemSet.
    ''' </summary>
    Private mvarTotalSet As Boolean '--> 0=Seleciona Reduzido (rotinas de inclusao) / 1=Seleciona Total
    Private mvarTipoBanco As Short '-> 0 = ACCESS / 1 = SQL / 2 = Oracle / 3 = Sybase
    ''' <summary>
    ''' Values other than 0 and 1 fall through in MontaSet to ordering by start date descending,
    ''' then by title.
    ''' </summary>
    Private mvarOrdemSet As Short '-> 0=Codigo / 1=Titulo
    '--- CAMPOS DA TABELA
    Private meveCodEmpresa As String = ""
    Private meveCodCurso As String = ""
    Private meveCodEvento As String = ""
    Private meveCodLocal As String = ""
    Private meveTituloEvento As String = ""
    Private meveNumeroVagas As Short
    Private meveEscopo As Short
    Private meveCustoEstimado As Double
    Private meveResponsavel As String = ""
    ''' <summary>
    ''' Situacao also acts as a request in MontaSet: the value 9 restricts the full set to rows
    ''' whose eveSituacao is 1.
    ''' </summary>
    Private meveSituacao As Short
    Private meveCidade As String = ""
    Private meveEstado As String = ""
    Private mevePais As String = ""
    Private meveCodFicha As String = ""
    Private meveDataInicio As String
    Private meveDataTermino As String
    ''' <summary>
    ''' Declared as Object while the DataVencimento property exposes it as String; sMoveDados stores
    ''' concatenated text here and SalvaEsp passes it to CR_FormatDataEdit.
    ''' </summary>
    Private meveDataVencimento As Object
    Private meveRevisao As Short
    Private meveValorEvento As Double
    Private meveHoraInicio As String = ""
    Private meveHrEvento As String = ""
    '--- DADOS CUSTOMIZADOS
    Private mvarCdCustom As String = ""
    '##ModelId=3EA2006B03E4
    Public WriteOnly Property CdCustom() As String
        Set(ByVal Value As String)
            ' The code CST0065 makes Salva and sMoveDados also write and read the eveDuracaoEvento
            ' column through HrEvento; any other value, including the empty default, leaves that
            ' column out of every statement.
            mvarCdCustom = Value
        End Set
    End Property

    '##ModelId=3EA2006B02F9
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meveCodEmpresa
        End Get
        Set(ByVal Value As String)
            meveCodEmpresa = Value
        End Set
    End Property

    '##ModelId=3EA2006B039A
    Public Property CodEvento() As String
        Get
            CodEvento = meveCodEvento
        End Get
        Set(ByVal Value As String)
            meveCodEvento = Value
        End Set
    End Property

    '##ModelId=3EA2006B02BC
    Public Property CodLocal() As String
        Get
            CodLocal = meveCodLocal
        End Get
        Set(ByVal Value As String)
            meveCodLocal = Value
        End Set
    End Property

    '##ModelId=3EA2006B02A8
    Public Property CodCurso() As String
        Get
            CodCurso = meveCodCurso
        End Get
        Set(ByVal Value As String)
            meveCodCurso = Value
        End Set
    End Property

    '##ModelId=3EA2006B03CE
    Public Property TituloEvento() As String
        Get
            TituloEvento = meveTituloEvento
        End Get
        Set(ByVal Value As String)
            meveTituloEvento = Value
        End Set
    End Property

    '##ModelId=3EA2006B0338
    Public Property NumeroVagas() As Short
        Get
            NumeroVagas = meveNumeroVagas
        End Get
        Set(ByVal Value As Short)
            meveNumeroVagas = Value
        End Set
    End Property

    '##ModelId=3EA2006B0328
    Public Property Escopo() As Short
        Get
            Escopo = meveEscopo
        End Get
        Set(ByVal Value As Short)
            meveEscopo = Value
        End Set
    End Property

    '##ModelId=3EA2006B03AC
    Public Property CustoEstimado() As Double
        Get
            CustoEstimado = meveCustoEstimado
        End Get
        Set(ByVal Value As Double)
            meveCustoEstimado = Value
        End Set
    End Property

    '##ModelId=3EA2006B0348
    Public Property Responsavel() As String
        Get
            Responsavel = meveResponsavel
        End Get
        Set(ByVal Value As String)
            meveResponsavel = Value
        End Set
    End Property

    '##ModelId=3EA2006B0316
    Public Property Situacao() As Short
        Get
            Situacao = meveSituacao
        End Get
        Set(ByVal Value As Short)
            meveSituacao = Value
        End Set
    End Property

    '##ModelId=3EA2006B03C0
    Public Property DataInicio() As String
        Get
            DataInicio = meveDataInicio
        End Get
        Set(ByVal Value As String)
            meveDataInicio = Value
        End Set
    End Property

    '##ModelId=3EA2006B03DC
    Public Property DataVencimento() As String
        Get
            DataVencimento = meveDataVencimento
        End Get
        Set(ByVal Value As String)
            meveDataVencimento = Value
        End Set
    End Property

    '##ModelId=3EBF1E7802EF
    Public Property HoraInicio() As String
        Get
            HoraInicio = meveHoraInicio
        End Get
        Set(ByVal Value As String)
            meveHoraInicio = Value
        End Set
    End Property

    '##ModelId=3EA2006B03B6
    Public Property DataTermino() As String
        Get
            DataTermino = meveDataTermino
        End Get
        Set(ByVal Value As String)
            meveDataTermino = Value
        End Set
    End Property

    '##ModelId=3EA2006B02DE
    Public Property Cidade() As String
        Get
            Cidade = meveCidade
        End Get
        Set(ByVal Value As String)
            meveCidade = Value
        End Set
    End Property

    '##ModelId=3EA2006B035C
    Public Property Estado() As String
        Get
            Estado = meveEstado
        End Get
        Set(ByVal Value As String)
            meveEstado = Value
        End Set
    End Property

    '##ModelId=3EA2006B0370
    Public Property Pais() As String
        Get
            Pais = mevePais
        End Get
        Set(ByVal Value As String)
            mevePais = Value
        End Set
    End Property

    '##ModelId=3EA2006B03F2
    Public Property CodigoFicha() As String
        Get
            CodigoFicha = meveCodFicha
        End Get
        Set(ByVal Value As String)
            meveCodFicha = Value
        End Set
    End Property

    '##ModelId=3EA2006B0384
    Public Property Revisao() As Short
        Get
            Revisao = meveRevisao
        End Get
        Set(ByVal Value As Short)
            meveRevisao = Value
        End Set
    End Property

    '##ModelId=3EA2006B00DA
    Public Property ValorEvento() As Double
        Get
            ValorEvento = meveValorEvento
        End Get
        Set(ByVal Value As Double)
            meveValorEvento = Value
        End Set
    End Property

    '##ModelId=3ECC268B00D3
    Public Property HrEvento() As String
        Get
            HrEvento = meveHrEvento
        End Get
        Set(ByVal Value As String)
            ' Stored only when CdCustom is CST0065; otherwise Salva ignores it and sMoveDados
            ' leaves whatever value it held.
            meveHrEvento = Value
        End Set
    End Property

    '##ModelId=3EA2006A01DA
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also switches to the full set and overwrites a TotalSet value
            ' given earlier, so set TotalSet after BDConexao when a single event is wanted.
            mvarTotalSet = True
        End Set
    End Property

    '##ModelId=3EA2006A022D
    Public ReadOnly Property Retorno() As Short
        Get
            ' Read after each call to learn the outcome; methods that never assign mvarRetorno
            ' leave the value from the previous call in place.
            Retorno = mvarRetorno
        End Get
    End Property

    '##ModelId=3EA2006A03AE
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    '##ModelId=3EA2006A027C
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' The only use of this value in the class is as the second argument to
            ' CR_FormatDataEdit in SalvaEsp.
            mvarTipoBanco = Value
        End Set
    End Property

    '##ModelId=3EA2006A029E
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    '##ModelId=3EA2006A038C
    Public Sub MontaSet()
        'Finalidade: Rotina responsavel para montar set de acordo 
        '            com a opcao selecionada na classe

        Dim sSQL As String

        'VERIFICA SE FOI INFORMADO O BANCO DE DADOS
        If mvarCn Is Nothing Then
            ' With no connection there is nothing to query, so the call ends with Retorno 2, the
            ' same code used for an exception, and the open recordset is not touched.
            VBLibrary.VB6Methods.MsgBox6("oEventos:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        'LIBERA MEMORIA DO RECORDSET
        If mvarDset Is Nothing = False Then
            ' Closing the old set first means a second MontaSet call replaces the cursor, and
            ' LeProximo then walks only the new result.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM TRN_EVENTO "
        ' fAspas doubles any single quote, so a company code O'X appears as 'O''X' in the text;
        ' company and course are always in the filter, so a set never spans companies or courses.
        sSQL = sSQL & " WHERE eveCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        If mvarTotalSet = False Then
            ' Reduced mode matches the exact event key; no ORDER BY is added here, and the
            ' Situacao 9 filter does not apply.
            sSQL = sSQL & " AND eveCodEvento='" & fAspas(meveCodEvento) & "'"
        Else
            ' The 9 is not written to the database; after sMoveDados copies the row's own status
            ' into Situacao, a repeated MontaSet no longer applies this filter unless Situacao is
            ' set to 9 again.
            If meveSituacao = 9 Then sSQL = sSQL + " AND eveSituacao=1"
            If mvarOrdemSet = 0 Then
                sSQL = sSQL + " ORDER BY eveCodEvento ASC"
            ElseIf mvarOrdemSet = 1 Then
                sSQL = sSQL + " ORDER BY eveTituloEvento ASC"
            Else
                ' Any other OrdemSet, for example 2, sorts the newest start date first and breaks
                ' ties by title.
                sSQL = sSQL + " ORDER BY eveDataInicio DESC, eveTituloEvento ASC"
            End If
        End If

        ' An empty result is detected through EOF right after the statement runs.
        mvarDset = mvarCn.Execute(sSQL, , 0)

        If mvarDset.EOF Then
            ' Retorno 1 means nothing matched; the properties keep the values they had before the
            ' call, including the keys used in the filter.
            mvarRetorno = 1
            Exit Sub
        End If

        ' Loads the first row into the fields; sMoveDados sets Retorno to 0, or to 2 if a column
        ' cannot be read.
        Call sMoveDados()

        Exit Sub

        '####################################################################
TRATA_ERRO:
        ' Errors from closing, executing or testing EOF end here with Retorno 2; if Execute
        ' failed, mvarDset is Nothing, so a following LeProximo returns 1.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        '####################################################################

    End Sub

    '##ModelId=3EA2006A03E6
    Public Sub SalvaCusto()

        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        sSQL = "UPDATE TRN_EVENTO"
        ' Writes both the estimated cost and the event value for the current key; CR_DesformatVlr
        ' turns each Double into the text placed in the statement.
        sSQL = sSQL & " SET eveCustoEstimado = " & oLib.CR_DesformatVlr(meveCustoEstimado)
        sSQL = sSQL & ",eveValorEvento = " & oLib.CR_DesformatVlr(meveValorEvento)
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"

        mvarCn.Execute(sSQL)
        ' Retorno 0 is set even when no row has the key, because an UPDATE that affects no rows
        ' raises no error.
        mvarRetorno = 0

        '####################################################################
SAIR:
        If rsTmp Is Nothing = False Then rsTmp.Close()
        rsTmp = Nothing
        Exit Sub

TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaCusto")
        mvarRetorno = 2
        ' Resume SAIR clears the error state and runs the shared cleanup before leaving.
        Resume SAIR
        '####################################################################

    End Sub

    '##ModelId=3EA2006A03CE
    Public Sub SalvaEsp(ByVal pPrimUlt As Short)
        '-> Grava a primeira e/ou ultima data do evento

        Dim sSQL As String
        Dim rsTmp As ADODB.Recordset

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        'VERIFICA SE ESTA(S) DATA(S) AINDA EXISTE(M)
        sSQL = "SELECT * FROM TRN_EVENTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"
        ' This SELECT only tests existence; none of its columns are read, and SAIR closes it on
        ' every path.
        rsTmp = mvarCn.Execute(sSQL, , 0)
        If rsTmp.EOF Then
            mvarRetorno = 0 'evento nao existe (pode ser que o usuario tenha voltado na tela de eventos e apagou esta data)
            GoTo SAIR
        End If

        sSQL = "UPDATE TRN_EVENTO SET "
        ' pPrimUlt 1 writes the start date; any other value, for example 2, writes the end date
        ' and then the due date in a second UPDATE.
        If pPrimUlt = 1 Then
            sSQL = sSQL & "eveDataInicio = " & oLib.CR_FormatDataEdit(meveDataInicio, mvarTipoBanco, "")
        Else
            sSQL = sSQL & "eveDataTermino = " & oLib.CR_FormatDataEdit(meveDataTermino, mvarTipoBanco, "")
        End If
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"

        mvarCn.Execute(sSQL)

        ' The due date changes only together with the end date; the two statements run separately,
        ' so a failure in the second leaves the end date already written and Retorno 2.
        If pPrimUlt <> 1 Then
            sSQL = "UPDATE TRN_EVENTO SET "
            sSQL = sSQL & "eveDataVencimento = " & oLib.CR_FormatDataEdit(meveDataVencimento, mvarTipoBanco, "")
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
            sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
            sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"
            mvarCn.Execute(sSQL)
        End If

        mvarRetorno = 0

        '####################################################################
SAIR:
        If rsTmp Is Nothing = False Then rsTmp.Close()
        rsTmp = Nothing
        Exit Sub

TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaEsp")
        mvarRetorno = 2
        Resume SAIR
        '####################################################################

    End Sub

    '##ModelId=3EA2006A00A8
    Public Sub AlteraSituacao(ByVal pSituacao As Short)

        Dim sSQL As String

        ' Errors are skipped rather than reported, and mvarRetorno is not assigned here, so
        ' Retorno gives no information about this call.
        On Error Resume Next

        ' pSituacao is appended as a number without quotes; the current key fields pick the row.
        sSQL = "UPDATE TRN_EVENTO SET eveSituacao = " & pSituacao
        sSQL = sSQL & " WHERE eveCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento='" & fAspas(meveCodEvento) & "'"

        ' Runs on the shared login connection, not on the one given through BDConexao, so this
        ' method does not depend on BDConexao having been set.
        CR77LibLogin.HSIS.BDConexao.Execute(sSQL)

    End Sub

    '##ModelId=3EA2006A01EE
    Public Function NroParticipantes() As Short
        'Retorno: 0 = Sem Participantes / > 0 = Existem participantes

        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        'VERIFICA SE EXISTE PARTICIPANTES NO EVENTO
        sSQL = "SELECT count(evpCodPessoa) as C FROM TRN_EVENTO_PARTICIP"
        ' COUNT without GROUP BY returns exactly one row, even with no participants, so the EOF
        ' branch below is only a guard.
        sSQL = sSQL & " WHERE evpCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND evpCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND evpCodEvento ='" & fAspas(meveCodEvento) & "'"
        rsTmp = mvarCn.Execute(sSQL, , 0)
        If rsTmp.EOF Then
            NroParticipantes = 0
        Else
            ' COUNT yields 0 rather than NULL when nothing matches, so this test only covers a
            ' provider that returns NULL.
            If IsDBNull(rsTmp.Fields("c").Value) Then
                NroParticipantes = 0
            Else
                ' The count is converted to Short; a count above 32767 raises an overflow, which
                ' TRATA_ERRO turns into a result of 0.
                NroParticipantes = rsTmp.Fields("c").Value
            End If
        End If
SAIR:
        If rsTmp Is Nothing = False Then rsTmp.Close()
        rsTmp = Nothing

        Exit Function

        '####################################################################
TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroParticipantes")
        NroParticipantes = 0
        Resume SAIR
        '####################################################################
    End Function

    '##ModelId=3EA2006A0082
    Public Sub AtualizaCustos(ByVal pNroPartic As Short, ByVal pValor As Double, ByVal pRateio As Double)
        '-> Atualiza o numero de participantes, o novo custo do evento e o rateio individual

        Dim sSQL As String

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        sSQL = "UPDATE TRN_EVENTO"
        ' pValor replaces the stored event value and pNroPartic is appended as a plain number; the
        ' fields of this object are not updated.
        sSQL = sSQL & " SET eveValorEvento = " & oLib.CR_DesformatVlr(pValor)
        sSQL = sSQL & " ,eveNroParticip=" & pNroPartic
        ' The per-person share is first formatted with two decimals and then unformatted, so a
        ' share of 100/3, about 33.3333, is written as 33.33.
        sSQL = sSQL & " ,eveRateioindiv=" & oLib.CR_DesformatVlr(VBLibrary.VB6Methods.Format6(pRateio, "#,##0.00", 0, 0))
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"

        ' Uses the shared login connection, like AlteraSituacao and AssociaFicha, rather than
        ' BDConexao.
        CR77LibLogin.HSIS.BDConexao.Execute(sSQL)

        Exit Sub

        '####################################################################
TRATA_ERRO:
        ' The error is reported, but Retorno is not changed, so it keeps the value from the
        ' previous call.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: AtualizaCustos")
        '####################################################################

    End Sub

    '##ModelId=3EA2006B0029
    Public Sub AssociaFicha(ByVal pCodFicha As String)

        Dim sSQL As String

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        'ASSOCIA FICHA AO EVENTO
        sSQL = "UPDATE TRN_EVENTO"
        ' Only the database row changes; the CodigoFicha property keeps its old value until the
        ' event is loaded again with MontaSet.
        sSQL = sSQL & " SET eveCodFicha='" & fAspas(pCodFicha) & "'"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"

        ' Runs on the shared login connection, not on BDConexao.
        CR77LibLogin.HSIS.BDConexao.Execute(sSQL)

        Exit Sub

        '####################################################################
TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: AssociaFicha")
        '####################################################################

    End Sub

    '##ModelId=3EA2006B0273
    Public Sub Salva(ByVal pModo As Short)

        Dim sSQL As String
        Dim rsTmp As ADODB.Recordset
        Dim iModo As Short '0=Altera / 1=Inclui

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        'VERIFICA SE REGISTRO JA EXISTE
        sSQL = "SELECT * FROM TRN_EVENTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"
        rsTmp = mvarCn.Execute(sSQL, , 0)
        ' pModo 1 asks for an insert and any other value for an update. A missing row with an
        ' insert request inserts, a missing row with an update request gives 45, an existing row
        ' with an insert request gives 15, and an existing row with an update request updates.
        If rsTmp.EOF Then
            If pModo = 1 Then
                iModo = 1
            Else
                mvarRetorno = 45 'Alteracao de registro inexistente
                GoTo SAIR
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15 'Inclusao de registro ja existente
                GoTo SAIR
            Else
                iModo = 0
            End If
        End If

        If iModo = 1 Then 'INCLUSAO
            sSQL = "INSERT INTO TRN_EVENTO("
            sSQL = sSQL & " eveCodEmpresa,"
            sSQL = sSQL & " eveCodCurso,"
            sSQL = sSQL & " eveCodEvento,"
            sSQL = sSQL & " eveCodLocal,"
            sSQL = sSQL & " eveTituloEvento,"
            sSQL = sSQL & " eveNumeroVagas,"
            sSQL = sSQL & " eveEscopo,"
            sSQL = sSQL & " eveCustoEstimado,"
            sSQL = sSQL & " eveResponsavel,"
            sSQL = sSQL & " eveSituacao,"
            sSQL = sSQL & " eveCidade,"
            sSQL = sSQL & " eveEstado,"
            sSQL = sSQL & " evePais,"
            sSQL = sSQL & " eveCodFicha,"
            sSQL = sSQL & " eveRevisao,"
            ' For CST0065 both the column list here and the VALUES list below gain
            ' eveDuracaoEvento; the two tests must stay paired or the number of columns and values
            ' differ.
            If mvarCdCustom <> "CST0065" Then
                sSQL = sSQL & " eveValorEvento)"
            Else
                sSQL = sSQL & " eveValorEvento,"
                sSQL = sSQL & " eveDuracaoEvento)"
            End If
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & fAspas(meveCodEmpresa) & "',"
            sSQL = sSQL & "'" & fAspas(meveCodCurso) & "',"
            sSQL = sSQL & "'" & fAspas(meveCodEvento) & "',"
            sSQL = sSQL & "'" & fAspas(meveCodLocal) & "',"
            ' Free-text columns (title, responsible, city, country) go through CR_fCheckTexto,
            ' while codes and the state go through fAspas.
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(meveTituloEvento) & "',"
            ' Short fields are appended as numbers without quotes.
            sSQL = sSQL & meveNumeroVagas & ","
            sSQL = sSQL & meveEscopo & ","
            sSQL = sSQL & oLib.CR_DesformatVlr(meveCustoEstimado) & ","
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(meveResponsavel) & "',"
            sSQL = sSQL & meveSituacao & ","
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(meveCidade) & "',"
            sSQL = sSQL & "'" & fAspas(meveEstado) & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mevePais) & "',"
            sSQL = sSQL & "'" & fAspas(meveCodFicha) & "',"
            sSQL = sSQL & meveRevisao & ","
            If mvarCdCustom <> "CST0065" Then
                sSQL = sSQL & oLib.CR_DesformatVlr(meveValorEvento) & ")"
            Else
                sSQL = sSQL & oLib.CR_DesformatVlr(meveValorEvento) & ","
                sSQL = sSQL & "'" & fAspas(meveHrEvento) & "')"
            End If
        Else
            ' Besides the estimated cost noted below, the update leaves the key columns,
            ' eveValorEvento and the start, end and due dates untouched; SalvaCusto,
            ' AtualizaCustos and SalvaEsp write those.
            sSQL = "UPDATE TRN_EVENTO SET "
            sSQL = sSQL & "eveCodLocal ='" & fAspas(meveCodLocal) & "',"
            sSQL = sSQL & "eveTituloEvento ='" & oLib.CR_fCheckTexto(meveTituloEvento) & "',"
            sSQL = sSQL & "eveNumeroVagas = " & meveNumeroVagas & ","
            sSQL = sSQL & "eveEscopo = " & meveEscopo & ","
            'META: DEVIDO A Q CUSTO ESTIMADO ERA UTILIZADO DE MTAS FORMAS DIFERENTES, BOTEI PARA NAO
            ':     ALTERAR COMO OPERACAO NORMAL DESTA TELA. ALTERACAO FEITA PARA NAO DAR ERRO DE RECALCULO
            ':     DO CUSTO.
            sSQL = sSQL & "eveResponsavel ='" & oLib.CR_fCheckTexto(meveResponsavel) & "',"
            sSQL = sSQL & "eveSituacao = " & meveSituacao & ","
            sSQL = sSQL & "eveCidade ='" & oLib.CR_fCheckTexto(meveCidade) & "',"
            sSQL = sSQL & "eveEstado ='" & fAspas(meveEstado) & "',"
            sSQL = sSQL & "evePais ='" & oLib.CR_fCheckTexto(mevePais) & "',"
            sSQL = sSQL & "eveCodFicha='" & fAspas(meveCodFicha) & "',"
            ' Same CST0065 switch as the insert: the comma after eveRevisao is added only when
            ' another column follows.
            If mvarCdCustom <> "CST0065" Then
                sSQL = sSQL & "eveRevisao=" & meveRevisao
            Else
                sSQL = sSQL & "eveRevisao=" & meveRevisao & ","
                sSQL = sSQL & "eveDuracaoEvento = '" & fAspas(meveHrEvento) & "'"
            End If
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " eveCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
            sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
            sSQL = sSQL & " AND eveCodEvento ='" & fAspas(meveCodEvento) & "'"
        End If

        ' Both branches end here with one statement on BDConexao; Retorno 0 only if it runs
        ' without error.
        mvarCn.Execute(sSQL)
        mvarRetorno = 0

        '####################################################################
SAIR:
        If rsTmp Is Nothing = False Then rsTmp.Close()
        rsTmp = Nothing
        Exit Sub

TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SAIR
        '####################################################################

    End Sub

    '------------------------------------------------------------------------------------------------------------
    'ROTINAS E FUNCOES GENERICAS
    '------------------------------------------------------------------------------------------------------------
    Private Function fAspas(ByVal pTexto As String) As String
        ' Doubling each single quote keeps a value inside its SQL literal, so O'Brien becomes
        ' O''Brien; no other character is changed.
        Return Replace(pTexto, "'", "''")
    End Function

    '##ModelId=3EA2006A007A
    Private Sub sMoveDados()

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        If mvarDset Is Nothing Then
            ' MontaSet and LeProximo already check these cases before calling; the checks keep
            ' this method from failing when no row is current.
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each column below is copied with NULL mapped to an empty string or 0, so the properties
        ' never hold DBNull.
        If IsDBNull(mvarDset.Fields("eveCodEmpresa").Value) Then
            meveCodEmpresa = ""
        Else
            meveCodEmpresa = mvarDset.Fields("eveCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("eveCodEvento").Value) Then
            meveCodEvento = ""
        Else
            meveCodEvento = mvarDset.Fields("eveCodEvento").Value
        End If

        If IsDBNull(mvarDset.Fields("eveCodLocal").Value) Then
            meveCodLocal = ""
        Else
            meveCodLocal = mvarDset.Fields("eveCodLocal").Value
        End If

        If IsDBNull(mvarDset.Fields("eveCodCurso").Value) Then
            meveCodCurso = ""
        Else
            meveCodCurso = mvarDset.Fields("eveCodCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("eveTituloEvento").Value) Then
            meveTituloEvento = ""
        Else
            meveTituloEvento = mvarDset.Fields("eveTituloEvento").Value
        End If

        If IsDBNull(mvarDset.Fields("eveNumeroVagas").Value) Then
            meveNumeroVagas = 0
        Else
            meveNumeroVagas = mvarDset.Fields("eveNumeroVagas").Value
        End If

        If IsDBNull(mvarDset.Fields("eveEscopo").Value) Then
            meveEscopo = 0
        Else
            meveEscopo = mvarDset.Fields("eveEscopo").Value
        End If

        If IsDBNull(mvarDset.Fields("eveCustoestimado").Value) Then
            meveCustoEstimado = 0
        Else
            ' The stored cost passes through CR_fFormataValor before it lands in the Double field.
            meveCustoEstimado = oLib.CR_fFormataValor(mvarDset.Fields("eveCustoestimado").Value)
        End If

        If IsDBNull(mvarDset.Fields("eveResponsavel").Value) Then
            meveResponsavel = ""
        Else
            meveResponsavel = mvarDset.Fields("eveResponsavel").Value
        End If

        If IsDBNull(mvarDset.Fields("eveSituacao").Value) Then
            meveSituacao = 0
        Else
            meveSituacao = mvarDset.Fields("eveSituacao").Value
        End If

        If IsDBNull(mvarDset.Fields("eveCidade").Value) Then
            meveCidade = ""
        Else
            meveCidade = mvarDset.Fields("eveCidade").Value
        End If

        If IsDBNull(mvarDset.Fields("eveEstado").Value) Then
            meveEstado = ""
        Else
            meveEstado = mvarDset.Fields("eveEstado").Value
        End If

        If IsDBNull(mvarDset.Fields("evePais").Value) Then
            mevePais = ""
        Else
            mevePais = mvarDset.Fields("evePais").Value
        End If

        ' Concatenating with an empty string turns NULL into empty text, and turns a date or any
        ' other value into its text form, so these fields always hold strings.
        meveCodFicha = "" & mvarDset.Fields("eveCodFicha").Value
        meveDataInicio = "" & mvarDset.Fields("eveDataInicio").Value
        meveDataTermino = "" & mvarDset.Fields("eveDataTermino").Value
        meveDataVencimento = "" & mvarDset.Fields("eveDataVencimento").Value
        ' Prefixing "0" builds text that Option Strict Off converts back to Short: a stored 3
        ' gives "03" and then 3, and NULL gives "0" and then 0.
        meveRevisao = 0 & mvarDset.Fields("eveRevisao").Value
        '-> HORA DE INICIO DO EVENTO (SE INFORMADO)
        meveHoraInicio = "" & mvarDset.Fields("eveHoraInicio").Value

        ' Without CST0065 the eveDuracaoEvento column is not read, and HrEvento keeps whatever
        ' value it had before.
        If mvarCdCustom = "CST0065" Then
            '-> HORA DO EVENTO
            If IsDBNull(mvarDset.Fields("eveDuracaoEvento").Value) Then
                meveHrEvento = ""
            Else
                meveHrEvento = "" & mvarDset.Fields("eveDuracaoEvento").Value
            End If
        End If

        ' Success is set only after every column was read; if a column is missing, the error jumps
        ' to TRATA_ERRO with some fields already overwritten from the new row.
        mvarRetorno = 0

        Exit Sub

        '####################################################################
TRATA_ERRO:
        ' With no Resume, the method ends here with Retorno 2 and leaves the recordset on the same
        ' row.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        '####################################################################

    End Sub

    '##ModelId=3EA2006A00DA
    Public Sub Exclui()

        Dim sSQL As String

        '####################################################################
        On Error GoTo TRATA_ERRO
        '####################################################################

        '1)EXCLUI O EVENTO
        sSQL = "DELETE FROM TRN_EVENTO "
        ' The event row goes first, then the rows of eight related tables, each with its own
        ' DELETE on BDConexao and the same current key.
        sSQL = sSQL & " WHERE eveCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND eveCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND eveCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '2)EXCLUI AS DATAS DE REALIZACAO DO EVENTO
        sSQL = "DELETE FROM TRN_EVENTO_DATA"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " edtCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND edtCodCurso ='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND edtCodEvento ='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '3)EXCLUI O CUSTO DO EVENTO
        sSQL = "DELETE FROM TRN_CUSTO_EVENTO "
        sSQL = sSQL & " WHERE tceCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND tceCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND tceCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '4)EXCLUI PARTICIPANTES DO EVENTO
        sSQL = "DELETE FROM TRN_EVENTO_PARTICIP "
        sSQL = sSQL & " WHERE evpCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND evpCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND evpCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '5)EXCLUI RECURSOS DO EVENTO
        sSQL = "DELETE FROM TRN_EVENTO_RECURSO "
        sSQL = sSQL & " WHERE ercCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND ercCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND ercCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)

        '6) EXCLUI IDENTIFICACAO DO EVENTO
        sSQL = "DELETE FROM TRN_IDENTIFICACAO "
        ' Identification rows are matched by company and event only; unlike the other tables, the
        ' course is not part of this filter.
        sSQL = sSQL & " WHERE idtCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND idtCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '7) EXCLUI AVALIACOES DE REACAO INDIVIDUAIS DO EVENTO
        sSQL = "DELETE FROM TRN_AVALREACAO_INDIV "
        sSQL = sSQL & " WHERE ariCodEmpresa='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND ariCodCurso='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND ariCodEvento='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '8) EXCLUI HISTORICO DE TREINAMENTO DO EVENTO
        sSQL = "DELETE FROM TRN_HIST_TREINAMENTO"
        ' This filter matches company, course and event, so only this company's rows are removed.
        sSQL = sSQL & " WHERE htrCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND htrCodCurso ='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND htrCodEvento ='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)
        '9) EXCLUI OS INSTRUTORES DA FICHA QUE FORAM INDICADOS NO EVENTO
        sSQL = "DELETE FROM TRN_EVENTO_INSTRUTOR"
        sSQL = sSQL & " WHERE ievCodEmpresa ='" & fAspas(meveCodEmpresa) & "'"
        sSQL = sSQL & " AND ievCodCurso ='" & fAspas(meveCodCurso) & "'"
        sSQL = sSQL & " AND ievCodEvento ='" & fAspas(meveCodEvento) & "'"
        mvarCn.Execute(sSQL)

        ' Retorno 0 only when all nine statements ran; on an error, the tables before the failing
        ' statement are already cleared and the later ones are left as they were.
        mvarRetorno = 0

        Exit Sub

        '####################################################################
TRATA_ERRO:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        '####################################################################

    End Sub

    '##ModelId=3EA2006A01AC
    Public Sub LeProximo()

        ' Errors are skipped rather than reported, so Retorno comes only from the checks below or
        ' from sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Typical loop: MontaSet, then read the properties and call LeProximo while Retorno is 0;
        ' Retorno 1 marks the end of the set.
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

    End Sub

    '##ModelId=3EA2006A038B
    Private Sub Class_Initialize_VB6()
    End Sub

    '##ModelId=3EA2006A03AC
    Private Sub Class_Terminate_VB6()
        '####################################################################
        On Error Resume Next
        '####################################################################

        If mvarDset Is Nothing = False Then mvarDset.Close()
        ' Only the recordset is released; the connection given through BDConexao is left open for
        ' its owner.
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        ' The initializer is empty, so every field starts at its declared default until the caller
        ' fills it.
        Class_Initialize_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Closes the recordset through the overload below, then asks the garbage collector not to
        ' finalize this object.
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not checked; repeated calls do nothing further because mvarDset is
        ' Nothing after the first call.
        Class_Terminate_VB6()
    End Sub
End Class
