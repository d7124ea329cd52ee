' Maps rows of TRN_EVENTO_PARTICIP, one participant of a course event, onto private fields and
' writes them back with SQL built by joining field values into strings, with apostrophes doubled
' by SqlTexto. The caller assigns BD an open ADO connection and fills CodEmpresa, CodCurso,
' CodEvento and, for single-row work, CodPessoa before calling any query method. MontaSet opens a
' recordset joined with MATRICULA_EXTERNA and kept in mvarDset, sMoveDados copies its current row
' into the fields, and LeProximo advances the same recordset one row at a time. MontaSet, Salva,
' SalvaTodos, ExcluiParticipante and LeProximo report their outcome through Retorno, while the
' counting and checking functions return 0 or False when their query fails. Dispose closes the
' held recordset.
Option Strict Off
Option Explicit On
Friend Class oEventoPartic
    Implements System.IDisposable

    '**************************************************************************
    '* Classe: oEventoPartic
    '* Objetivo: Encapsular a tabela TRN_EVENTO_PARTICIP
    '**************************************************************************

    '--- objetos a serem utilizados
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo and sMoveDados. The functions that
    ''' declare a local mvarDset use their own variable and leave this one untouched.
    ''' </summary>
    Private mvarDset As ADODB.Recordset

    '-----código de retorno da última operação:
    '0-> execução perfeita
    '1-> Nenhum registro satisfaz
    '2-> Erro não tratado - vide os logs
    Private mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet leaves out the CodPessoa filter, so the set holds every participant of
    ''' the event. Assigning BD resets it to False, so TotalSet must be set after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' 0 makes MontaSet order by mteNroMatrExterno. Any other value orders by mteNomeExtenso.
    ''' </summary>
    Private mvarOrdemSet As Short

    ''' <summary>
    ''' Passed to CR_FormatDataEdit when Salva and SalvaTodos write evpDataImport. CursoAtualizado
    ''' takes its bank type as a parameter instead.
    ''' </summary>
    Private mvarTipoBanco As Short

    '--- propriedades da TRN_EVENTO_PARTICIP
    Private mevpCodEmpresa As String
    Private mevpCodEvento As String
    Private mevpCodCurso As String
    Private mevpCodPessoa As Integer
    Private mevpSituacao As Short
    Private mevpHabilitado As Short
    Private mevpValorPago As Double
    Private mevpConceito As String
    ''' <summary>
    ''' Holds a string after sMoveDados, empty when the column is null. Salva writes NULL when it
    ''' holds an empty string.
    ''' </summary>
    Private mevpDataImport As Object

    '--- propriedades extras
    Private mvarNomePessoa As String
    ''' <summary>
    ''' Filled only from the joined MATRICULA_EXTERNA columns, so these values exist only after
    ''' MontaSet or LeProximo.
    ''' </summary>
    Private mvarNroMatricula As Integer
    ''' <summary>
    ''' This field and mvarCodLotacao are read only when mvarLogModo is 1. MontaSet sets it to 0, so
    ''' after MontaSet they keep whatever they held before, "" after construction.
    ''' </summary>
    Private mvarCodHabilidade As String
    Private mvarCodLotacao As String
    '--- formato display:=0/ formato Arquivo:=1
    Private mvarLogModo As Short


    ''' <summary>
    ''' One of the key parts used in every WHERE clause on TRN_EVENTO_PARTICIP. It is also
    ''' overwritten by each row that sMoveDados loads.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mevpCodEmpresa

        End Get
        Set(ByVal Value As String)
            mevpCodEmpresa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mevpCodCurso

        End Get
        Set(ByVal Value As String)
            mevpCodCurso = Value
        End Set
    End Property
    Public Property CodEvento() As String
        Get
            CodEvento = mevpCodEvento

        End Get
        Set(ByVal Value As String)
            mevpCodEvento = Value
        End Set
    End Property

    ''' <summary>
    ''' Goes into the SQL unquoted through CStr. It is 0 until set, and a query run then filters on
    ''' evpCodPessoa = 0.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mevpCodPessoa

        End Get
        Set(ByVal Value As Integer)
            mevpCodPessoa = Value
        End Set
    End Property

    'Situação:=0/ aguardando confirmação:=1/ participante confirmado:=2/ presença confirmada:=3
    Public Property Situacao() As Short
        Get
            Situacao = mevpSituacao

        End Get
        Set(ByVal Value As Short)
            mevpSituacao = Value
        End Set
    End Property

    'Habilitado=1/ Não habilitado=0
    Public Property Habilitado() As Short
        Get
            Habilitado = mevpHabilitado

        End Get
        Set(ByVal Value As Short)
            mevpHabilitado = Value
        End Set
    End Property

    Public Property ValorPago() As Double
        Get
            ValorPago = mevpValorPago

        End Get
        Set(ByVal Value As Double)
            mevpValorPago = Value
        End Set
    End Property

    Public Property Conceito() As String
        Get
            Conceito = mevpConceito

        End Get
        Set(ByVal Value As String)
            mevpConceito = Value
        End Set
    End Property

    Public Property DataImportacao() As Object
        Get
            DataImportacao = mevpDataImport

        End Get
        Set(ByVal Value As Object)
            mevpDataImport = Value
        End Set
    End Property

    Public ReadOnly Property CodHabilidade() As String
        Get
            CodHabilidade = mvarCodHabilidade

        End Get
    End Property
    Public ReadOnly Property CodLotacao() As String
        Get
            CodLotacao = mvarCodLotacao

        End Get
    End Property

    '-----------Atribuições----------
    Public ReadOnly Property NomePessoa() As String
        Get
            NomePessoa = mvarNomePessoa
        End Get
    End Property

    Public ReadOnly Property Matricula() As Integer
        Get
            Matricula = mvarNroMatricula
        End Get
    End Property

    ''' <summary>
    ''' Every query method calls Execute on this connection without checking it. Only MontaSet tests
    ''' for Nothing first.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn

        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Changing the connection always drops a previous TotalSet choice, so MontaSet filters
            ' by person again unless TotalSet is reassigned.
            mvarCn = Value
            '----retira a opção TOTAL, se definida anteriormente
            TotalSet = False
        End Set
    End Property
    ''' <summary>
    ''' Besides the 0, 1 and 2 in the field comment, Salva can leave 15 or 45 here. No method resets
    ''' it on entry, so a path that skips assigning it keeps the earlier value.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal value As Boolean)
            mvarTotalSet = value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal value As Short)
            mvarOrdemSet = value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    '-------------------------------------------------------------------------
    '---- Métodos Públicos
    '-------------------------------------------------------------------------
    Public Sub MarcaComoAtualizado()

        '--- Objetivo: Função para marcar o evento como atualizado

        '--- Variáveis utilizadas
        Dim mvarSQL As String

        '--- prepara o SQL

        On Error Resume Next

        ' Writes only evpHabilitado for the one row matched by all four keys. With On Error Resume
        ' Next, a failed Execute is not reported and Retorno is not changed.
        mvarSQL = "UPDATE TRN_EVENTO_PARTICIP "
        mvarSQL = mvarSQL & " SET evpHabilitado=" & CStr(mevpHabilitado)

        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        mvarSQL = mvarSQL & " AND evpCodPessoa = " & CStr(mevpCodPessoa)

        '------Executa o SQL
        mvarCn.Execute(mvarSQL, , -1)

    End Sub

    ''' <summary>
    ''' Counts the rows of the event given by company, course and event. CodPessoa is not used, so
    ''' the count covers all participants.
    ''' </summary>
    Public Function NroParticiantes() As Short

        '--- Objetivo: Função para retornar o número de participantes do evento
        '--- Observação: Verificar se três parametros é melhor

        '--- Variáveis utilizadas
        Dim mvarSQL As String
        Dim mvarDset As ADODB.Recordset

        '--- prepara o SQL

        On Error GoTo Trata_Erro

        mvarSQL = "SELECT count(evpCodPessoa) as C "
        mvarSQL = mvarSQL & " FROM TRN_EVENTO_PARTICIP"

        mvarSQL = mvarSQL & " WHERE evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"

LerNovoRegistro:

        ' COUNT yields one row, so the EOF and null branches are fallbacks that also return 0. For
        ' example, three participant rows give C = 3, which becomes the Short result.
        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            NroParticiantes = 0
            GoTo Destruir
        Else
            '--verifica se há nulos
            If IsDBNull(mvarDset.Fields("c").Value) Then
                NroParticiantes = 0
            Else
                NroParticiantes = mvarDset.Fields("c").Value
            End If
        End If


Destruir:
        ' Both the normal path and the error path, through Resume Destruir, reach this point, so
        ' the local recordset is always closed when it was opened.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
        Exit Function

Trata_Erro:
        ' On error the result is 0, so the caller sees the same value as for an event with no
        ' participants.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroParticiantes")
        '-------coloca mensagem padrão
        NroParticiantes = 0
        Resume Destruir

    End Function

    ''' <summary>
    ''' Returns True when CURSO holds any row for this person and course whose curData equals pData.
    ''' The date is formatted by CR77Lib.oLib.CR_FormatData for the given bank type.
    ''' </summary>
    Public Function CursoAtualizado(ByVal pData As Object, ByVal pTipoBanco As Object) As Boolean

        '--- Objetivo: Função para verificar se o curso foi
        '--- normalizado

        '--- Variáveis utilizadas
        Dim mvarSQL As String
        Dim mvarDset As ADODB.Recordset

        '--- prepara o SQL

        On Error GoTo Trata_Erro

        mvarSQL = "SELECT curCodCurso "
        mvarSQL = mvarSQL & " FROM CURSO"

        mvarSQL = mvarSQL & " WHERE curCodPessoa=" & CStr(mevpCodPessoa)
        mvarSQL = mvarSQL & " AND curCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        ' pTipoBanco goes through CShort. A value that cannot convert raises an error, which lands
        ' in Trata_Erro and returns False.
        mvarSQL = mvarSQL & " AND curData=" & CR77Lib.oLib.CR_FormatData(CStr(pData), CShort(pTipoBanco))

LerNovoRegistro:

        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            CursoAtualizado = False
        Else
            CursoAtualizado = True
        End If


Destruir:
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CursoAtualizado")
        '-------coloca mensagem padrão
        CursoAtualizado = False
        Resume Destruir

    End Function


    ''' <summary>
    ''' Counts the TRN_CURSO_HABILIDADE rows for company and course. Event and person play no part
    ''' in the result.
    ''' </summary>
    Public Function NroHabilCurso() As Short

        '--- Objetivo: Função para retornar o número de habilidades
        '--- que um curso atende.

        '--- Variáveis utilizadas
        Dim mvarSQL As String
        Dim mvarDset As ADODB.Recordset

        '--- prepara o SQL

        On Error GoTo Trata_Erro

        mvarSQL = "SELECT count(chcCodHabilidade) as C "
        mvarSQL = mvarSQL & " FROM TRN_CURSO_HABILIDADE"

        mvarSQL = mvarSQL & " WHERE chcCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND chcCodCurso ='" & SqlTexto(mevpCodCurso) & "'"

LerNovoRegistro:

        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            NroHabilCurso = 0
            GoTo Destruir
        Else
            '--verifica se há nulos
            If IsDBNull(mvarDset.Fields("c").Value) Then
                NroHabilCurso = 0
            Else
                NroHabilCurso = mvarDset.Fields("c").Value
            End If
        End If


Destruir:
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroHabilCurso")
        '-------coloca mensagem padrão
        NroHabilCurso = 0
        Resume Destruir

    End Function

    ''' <summary>
    ''' Connection check runs before On Error is set. A missing BD shows a message box, sets Retorno
    ''' 2 and leaves any earlier recordset open.
    ''' </summary>
    Public Sub MontaSet()

        '--- Objetivo: Rotina para retornar todos os eventos


        '--- Variáveis utilizadas
        Dim mvarSQL As String
        '--- verifica se o banco de dados foi informado
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oEventoPartic:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If


        '--- prepara o SQL

        On Error GoTo Trata_Erro

        '--- Destrói o recordset, se já estiver sido definido
        If Not mvarDset Is Nothing Then
            ' Closes a set left by a previous call before the new query replaces it.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Mode 0 stops sMoveDados from reading chcCodHabilidade and pfuCodLotacao, which this
        ' SELECT does not return.
        mvarLogModo = 0
        ' Inner join on evpCodPessoa = mteCodPessoa, so a participant with no MATRICULA_EXTERNA
        ' row never appears in the set.
        mvarSQL = "SELECT TRN_EVENTO_PARTICIP.*,mteNroMatrExterno,mteNomeExtenso"
        mvarSQL = mvarSQL & " FROM TRN_EVENTO_PARTICIP,MATRICULA_EXTERNA"
        mvarSQL = mvarSQL & " WHERE evpCodPessoa=mteCodPessoa"
        mvarSQL = mvarSQL & " AND evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        ' With TotalSet False and CodPessoa 57, the clause " AND evpCodPessoa = 57" is added,
        ' limiting the set to that person.
        If Not mvarTotalSet Then
            mvarSQL = mvarSQL & " AND evpCodPessoa = " & CStr(mevpCodPessoa)
        End If
        If mvarOrdemSet = 0 Then
            mvarSQL = mvarSQL & " ORDER BY mteNroMatrExterno ASC"
        Else
            mvarSQL = mvarSQL & " ORDER BY mteNomeExtenso ASC"
        End If

LerNovoRegistro:

        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        ' An empty set gives Retorno 1, and the open recordset stays in mvarDset.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            ' Loads the first row into the fields. sMoveDados sets Retorno to 0 on success.
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        '-------coloca mensagem padrão
        mvarRetorno = 2
        Exit Sub
    End Sub

    'Objetivo: Salvar todos os participantes
    Public Sub SalvaTodos()

        '--- Variáveis utilizadas
        Dim mvarSQL As String
        On Error GoTo Trata_Erro

        ' The WHERE clause has no CodPessoa, so every participant of this company, course and
        ' event gets the same situation, habilitado, value, conceito and import date.
        mvarSQL = "UPDATE TRN_EVENTO_PARTICIP SET "
        mvarSQL = mvarSQL & "evpSituacao = " & CStr(mevpSituacao) & ","
        mvarSQL = mvarSQL & "evpHabilitado=" & CStr(mevpHabilitado) & ","
        ' The Double goes through CStr and CR77Lib.oLib.CR_DesformatVlr and is then placed in the
        ' SQL unquoted.
        mvarSQL = mvarSQL & "evpValorPago=" & CR77Lib.oLib.CR_DesformatVlr(CStr(mevpValorPago)) & ","
        mvarSQL = mvarSQL & "evpConceito='" & SqlTexto(mevpConceito) & "',"
        ' Unlike Salva, which tests for an empty string, this method writes NULL for any value
        ' IsDate6 rejects.
        If Not VBLibrary.VB6Methods.IsDate6(mevpDataImport) Then
            mvarSQL = mvarSQL & "evpDataImport=NULL"
        Else
            mvarSQL = mvarSQL & "evpDataImport=" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mevpDataImport), mvarTipoBanco, "")
        End If
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"

        '------Executa o SQL
        mvarCn.Execute(mvarSQL, , -1)

        ' Retorno becomes 0 only after Execute returns without error. Otherwise Trata_Erro sets 2.
        mvarRetorno = 0

Sair:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaTodos")
        '-------coloca mensagem padrão
        mvarRetorno = 2
        Resume Sair
    End Sub

    'Objetivo: Salvar um participante
    Public Sub Salva(ByVal pModo As Short)

        '--- Variáveis utilizadas
        Dim mvarSQL As String
        Dim mvarDset As ADODB.Recordset
        Dim mvarInsere As Short

        ' pModo 1 means insert and any other value means update. No row with pModo 1 inserts, and
        ' no row otherwise gives Retorno 45 with no write. An existing row with pModo 1 gives
        ' Retorno 15 with no write, and otherwise the row is updated.
        On Error GoTo Trata_Erro

        mvarSQL = "SELECT * FROM TRN_EVENTO_PARTICIP"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        mvarSQL = mvarSQL & " AND evpCodPessoa = " & CStr(mevpCodPessoa)

        '--Abre o Recordset
        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            If pModo = 1 Then
                mvarInsere = 1
            Else
                mvarRetorno = 45
                GoTo Encerrar
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Encerrar
            Else
                mvarInsere = 0
            End If
        End If

        If mvarInsere = 1 Then
            mvarSQL = "INSERT INTO TRN_EVENTO_PARTICIP("
            mvarSQL = mvarSQL & "evpCodEmpresa,"
            mvarSQL = mvarSQL & "evpCodCurso,"
            mvarSQL = mvarSQL & "evpCodEvento,"
            mvarSQL = mvarSQL & "evpCodPessoa,"
            mvarSQL = mvarSQL & "evpSituacao,"
            mvarSQL = mvarSQL & "evpHabilitado,"
            mvarSQL = mvarSQL & "evpValorPago,"
            mvarSQL = mvarSQL & "evpConceito,"
            mvarSQL = mvarSQL & "evpDataImport)"
            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & SqlTexto(mevpCodEmpresa) & "',"
            mvarSQL = mvarSQL & "'" & SqlTexto(mevpCodCurso) & "',"
            mvarSQL = mvarSQL & "'" & SqlTexto(mevpCodEvento) & "',"
            mvarSQL = mvarSQL & CStr(mevpCodPessoa) & ","
            mvarSQL = mvarSQL & CStr(mevpSituacao) & ","
            mvarSQL = mvarSQL & CStr(mevpHabilitado) & ","
            ' The value follows the same path as in SalvaTodos, through CStr and CR_DesformatVlr,
            ' unquoted.
            mvarSQL = mvarSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mevpValorPago)) & ","
            mvarSQL = mvarSQL & "'" & SqlTexto(mevpConceito) & "',"

            ' An empty DataImport, as sMoveDados leaves it for a null column, is written as NULL.
            ' Any other value is formatted with TipoBanco.
            If mevpDataImport = "" Then
                mvarSQL = mvarSQL & "NULL)"
            Else
                mvarSQL = mvarSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mevpDataImport), mvarTipoBanco, "") & ")"
            End If
        Else
            '------monta o SQL

            mvarSQL = "UPDATE TRN_EVENTO_PARTICIP SET "
            ' This update repeats the column list of SalvaTodos but adds evpCodPessoa to the WHERE
            ' clause, so it touches only one row.
            mvarSQL = mvarSQL & "evpSituacao = " & CStr(mevpSituacao) & ","
            mvarSQL = mvarSQL & "evpHabilitado=" & CStr(mevpHabilitado) & ","
            mvarSQL = mvarSQL & "evpValorPago=" & CR77Lib.oLib.CR_DesformatVlr(CStr(mevpValorPago)) & ","
            mvarSQL = mvarSQL & "evpConceito='" & SqlTexto(mevpConceito) & "',"
            If mevpDataImport = "" Then
                mvarSQL = mvarSQL & "evpDataImport=NULL"
            Else
                mvarSQL = mvarSQL & "evpDataImport=" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mevpDataImport), mvarTipoBanco, "")
            End If
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND evpCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
            mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
            mvarSQL = mvarSQL & " AND evpCodPessoa = " & CStr(mevpCodPessoa)
        End If


        '------Executa o SQL
        mvarCn.Execute(mvarSQL, , -1)

        ' The early exits to Encerrar skip this line and keep 45 or 15 in Retorno.
        mvarRetorno = 0

Encerrar:
        ' Reached from the success path, both early exits and the error handler, so the
        ' existence-check recordset is closed every time.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        '-------coloca mensagem padrão
        mvarRetorno = 2
        Resume Encerrar
    End Sub

    '-------------------------------------------------------------------------
    '---- Métodos Privados
    '-------------------------------------------------------------------------
    Private Function SqlTexto(ByVal pValor As String) As String
        '--- Duplica os apóstrofos para uso dentro de literais SQL
        SqlTexto = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields with the same mapping and Retorno codes
    ''' as sMoveDados. Its error message also names MoveDados.
    ''' </summary>
    Private Sub sMoveDadosEmail()

        '--- Objetivo: Mover conteúdo de recordset para propriedades

        On Error GoTo Trata_Erro

        With mvarDset
            If mvarDset Is Nothing Then
                mvarRetorno = 1
                Exit Sub
            End If

            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If

            '--- Move os dados do recordset sobre as propriedades
            If IsDBNull(.Fields("evpCodEmpresa").Value) Then
                mevpCodEmpresa = ""
            Else
                mevpCodEmpresa = .Fields("evpCodEmpresa").Value
            End If

            If IsDBNull(.Fields("evpCodCurso").Value) Then
                mevpCodCurso = ""
            Else
                mevpCodCurso = .Fields("evpCodCurso").Value
            End If

            If IsDBNull(.Fields("evpcodevento").Value) Then
                mevpCodEvento = ""
            Else
                mevpCodEvento = .Fields("evpcodevento").Value
            End If

            If IsDBNull(.Fields("evpCodpessoa").Value) Then
                mevpCodPessoa = 0
            Else
                mevpCodPessoa = .Fields("evpCodpessoa").Value
            End If

            If IsDBNull(.Fields("evpSituacao").Value) Then
                mevpSituacao = 0
            Else
                mevpSituacao = .Fields("evpSituacao").Value
            End If

            '-----campos não nulos
            mevpHabilitado = .Fields("evpHabilitado").Value
            mevpValorPago = CR77Lib.oLib.CR_fFormataValor(0 & .Fields("evpValorPago").Value)
            mevpConceito = "" & .Fields("evpConceito").Value
            mvarNomePessoa = "" & .Fields("mteNomeExtenso").Value
            mvarNroMatricula = 0 & .Fields("mteNroMatrExterno").Value

            If mvarLogModo = 1 Then
                mvarCodHabilidade = "" & .Fields("chcCodHabilidade").Value
                mvarCodLotacao = "" & .Fields("pfuCodLotacao").Value
            End If

            mevpDataImport = "" & .Fields("evpDataImport").Value
        End With

        mvarRetorno = 0

Sair:

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        '-------coloca mensagem padrão
        mvarRetorno = 2
        GoTo Sair
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields. A missing or exhausted recordset gives
    ''' Retorno 1 and leaves the fields unchanged.
    ''' </summary>
    Private Sub sMoveDados()

        '--- Objetivo: Mover conteúdo de recordset para propriedades

        On Error GoTo Trata_Erro

        With mvarDset
            If mvarDset Is Nothing Then
                mvarRetorno = 1
                Exit Sub
            End If

            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If

            '--- Move os dados do recordset sobre as propriedades
            If IsDBNull(.Fields("evpCodEmpresa").Value) Then
                mevpCodEmpresa = ""
            Else
                mevpCodEmpresa = .Fields("evpCodEmpresa").Value
            End If

            If IsDBNull(.Fields("evpCodCurso").Value) Then
                mevpCodCurso = ""
            Else
                mevpCodCurso = .Fields("evpCodCurso").Value
            End If

            If IsDBNull(.Fields("evpcodevento").Value) Then
                mevpCodEvento = ""
            Else
                mevpCodEvento = .Fields("evpcodevento").Value
            End If

            If IsDBNull(.Fields("evpCodpessoa").Value) Then
                mevpCodPessoa = 0
            Else
                mevpCodPessoa = .Fields("evpCodpessoa").Value
            End If

            If IsDBNull(.Fields("evpSituacao").Value) Then
                mevpSituacao = 0
            Else
                mevpSituacao = .Fields("evpSituacao").Value
            End If

            '-----campos não nulos
            mevpHabilitado = .Fields("evpHabilitado").Value
            ' Prefixing "0" turns a null into "0" and 150 into "0150" before
            ' CR77Lib.oLib.CR_fFormataValor converts it.
            mevpValorPago = CR77Lib.oLib.CR_fFormataValor(0 & .Fields("evpValorPago").Value)
            ' Joining with "" turns a null into an empty string.
            mevpConceito = "" & .Fields("evpConceito").Value
            mvarNomePessoa = "" & .Fields("mteNomeExtenso").Value
            ' The "0" prefix turns a null into "0" and 1234 into "01234". With Option Strict Off
            ' these convert to 0 and 1234.
            mvarNroMatricula = 0 & .Fields("mteNroMatrExterno").Value

            ' These two columns exist only in a query run with mvarLogModo 1. MontaSet uses 0, so
            ' they are skipped there.
            If mvarLogModo = 1 Then
                mvarCodHabilidade = "" & .Fields("chcCodHabilidade").Value
                mvarCodLotacao = "" & .Fields("pfuCodLotacao").Value
            End If

            ' Stored as text, empty when null. Salva relies on this to choose between NULL and a
            ' formatted date.
            mevpDataImport = "" & .Fields("evpDataImport").Value
        End With

        ' Reached only when every field read succeeded. A failing column sends control to
        ' Trata_Erro and gives Retorno 2, and the fields already copied keep their new values.
        mvarRetorno = 0

Sair:

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        '-------coloca mensagem padrão
        mvarRetorno = 2
        GoTo Sair
    End Sub

    'Objetivo: Exclui participante e suas dependências
    Public Sub ExcluiParticipante(ByVal pDataCurso As Object)

        ' Runs three DELETE statements in order: the participant, the training history, then
        ' CRL_TREINAMENTO. No transaction is opened here, so if a later step fails the earlier
        ' deletions remain.
        Dim mvarSQL As String

        On Error GoTo Trata_Erro

        'Exclui Participe
        mvarSQL = "DELETE FROM TRN_EVENTO_PARTICIP"
        mvarSQL = mvarSQL & " WHERE evpCodEmpresa ='" & SqlTexto(mevpCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND evpCodCurso='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND evpCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        mvarSQL = mvarSQL & " AND evpCodPessoa = " & CStr(mevpCodPessoa)
        mvarCn.Execute(mvarSQL, , -1)

        'Exclui Histórico de Treinamento
        mvarSQL = "DELETE FROM TRN_HIST_TREINAMENTO"
        ' History rows are matched by person, course and event. Company is not part of this match.
        mvarSQL = mvarSQL & " WHERE htrCodPessoa = " & CStr(mevpCodPessoa)
        mvarSQL = mvarSQL & " AND htrCodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND htrCodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        mvarCn.Execute(mvarSQL, , -1)

        'Exclui Curso Realizado
        mvarSQL = "DELETE FROM CRL_TREINAMENTO"
        mvarSQL = mvarSQL & " WHERE CodPessoa = " & CStr(mevpCodPessoa)
        '----Código da empresa de controle de treinamento
        mvarSQL = mvarSQL & " AND CodEmpresa ='" & SqlTexto(CR77Lib.P_EmpCurso) & "'"
        mvarSQL = mvarSQL & " AND CodCurso ='" & SqlTexto(mevpCodCurso) & "'"
        mvarSQL = mvarSQL & " AND CodEvento ='" & SqlTexto(mevpCodEvento) & "'"
        mvarCn.Execute(mvarSQL, , -1)

        mvarRetorno = 0

        Exit Sub

' Reached by any failing statement, so Retorno 2 does not tell which of the three deletes ran.
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        '-------coloca mensagem padrão
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Must follow a MontaSet that returned rows. Each call moves one row forward, reloads the
    ''' fields and leaves Retorno 0, or leaves Retorno 1 at the end. Callers loop while Retorno is
    ''' 0.
    ''' </summary>
    Public Sub LeProximo()

        '--- Objetivo: Permite navegação sobre a set através das propriedades
        '--- navega para o próximo registro da tabela referenciada pela propriedade BD

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Under On Error Resume Next, a MoveNext on an already-exhausted set fails quietly, and
        ' the EOF test below still gives Retorno 1.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Called only from Dispose(Boolean). A second call finds mvarDset already Nothing and closes
    ''' nothing.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '---Destrói o Recordset auxiliar:
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' String fields start as "" so the properties return empty text rather than Nothing before any
    ''' row is loaded. The numeric fields start at 0 and DataImport at Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '--- inicializar as strings para o Visual Studio .NET
        mvarCn = Nothing
        mvarDset = Nothing
        mevpCodEmpresa = ""
        mevpCodEvento = ""
        mevpCodCurso = ""
        mevpConceito = ""
        mvarNomePessoa = ""
        mvarCodHabilidade = ""
        mvarCodLotacao = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Calls the Boolean overload first, then tells the runtime not to finalize this object.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored. Class_Terminate_VB6 runs the same way for every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
