' Reads and writes rows of the TRN_PLANOCAP_ACOMP table through an ADO connection the caller
' supplies, holding one row's values in private fields that are exposed as properties. The caller
' assigns BD and TipoBanco and fills the key properties, then calls BuscaRealizado to open a
' recordset joined with TRN_EVENTO and walks it with LeProximo. Each positioned row is copied into
' the fields by sMoveDadosAcomp. Salva checks the eight-column key and then writes the current
' field values as an insert or an update, and LimpaPlano deletes whole plan revisions. The public
' operations report their outcome through Retorno and do not raise errors to the caller.
Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
'''Classe que mapeia a tabela de Acompanhamento do Plano 
''' de Capacitação do Banco de Dados do Cadastro de Pessoal
''' </summary>
Friend Class oPlnCapAcomp
    Implements IDisposable

    Private mvarChaveExiste As Boolean
    Private mvarBuscaChave As Boolean

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Holds the result opened by BuscaRealizado between calls so LeProximo can advance it. It is
    ''' closed before each new query and again on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Besides the listed codes, Salva sets 45 when an update-only call finds no row and 15 when an
    ''' insert-only call finds the key already present.
    ''' </summary>
    Private mvarRetorno As Short ' 0-Ok; 1-Falta; 2-Erro

    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short

    ''' <summary>
    ''' New sets this to -1 to mean not informed. BuscaRealizado shows a message and sets Retorno to
    ''' 2 until the caller assigns any other value, and no query text uses the value itself.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private mvarCodEmpAtual As String

    'Propriedades fisicas da tabela

    Private mpcaCodEmpresa As String
    Private mpcaCodPlanoCapacitacao As String
    Private mpcaVersao As Short
    Private mpcaRevisao As Short
    Private mpcaCodPessoa As Integer
    Private mpcaCodHabilConhecimento As String
    Private mpcaCodCurso As String
    Private mpcaCodEvento As String
    Private mpcaRealizado As Short
    Private mpcaCustoHabilidade As Double
    Private mpcaFracaoCusto As Short

    'Denominação do evento, lida da tabela de eventos
    Private meveDenominacao As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mpcaCodEmpresa
        End Get
        Set(ByVal Value As String)
            mpcaCodEmpresa = CStr(Value)
        End Set
    End Property

    Public Property CodPlanoCapacitacao() As String
        Get
            CodPlanoCapacitacao = mpcaCodPlanoCapacitacao
        End Get
        Set(ByVal Value As String)
            mpcaCodPlanoCapacitacao = CStr(Value)
        End Set
    End Property

    Public Property Versao() As Short
        Get
            Versao = mpcaVersao
        End Get
        Set(ByVal Value As Short)
            mpcaVersao = CShort(Value)
        End Set
    End Property

    Public Property Revisao() As Short
        Get
            Revisao = mpcaRevisao
        End Get
        Set(ByVal Value As Short)
            mpcaRevisao = CShort(Value)
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mpcaCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mpcaCodPessoa = Value
        End Set
    End Property

    Public Property CodHabilConhecimento() As String
        Get
            CodHabilConhecimento = mpcaCodHabilConhecimento
        End Get
        Set(ByVal Value As String)
            mpcaCodHabilConhecimento = CStr(Value)
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = mpcaCodCurso
        End Get
        Set(ByVal Value As String)
            mpcaCodCurso = CStr(Value)
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = mpcaCodEvento
        End Get
        Set(ByVal Value As String)
            mpcaCodEvento = CStr(Value)
        End Set
    End Property
    ''' <summary>
    ''' This is read-only because the title comes only from the TRN_EVENTO join in BuscaRealizado,
    ''' and Salva never writes it back.
    ''' </summary>
    Public ReadOnly Property EventoDenominacao() As String
        Get
            EventoDenominacao = meveDenominacao
        End Get
    End Property
    Public Property Realizado() As Short
        Get
            Realizado = mpcaRealizado
        End Get
        Set(ByVal Value As Short)
            mpcaRealizado = CShort(Value)
        End Set
    End Property

    Public Property CustoHabilidade() As Double
        Get
            CustoHabilidade = mpcaCustoHabilidade
        End Get
        Set(ByVal Value As Double)
            mpcaCustoHabilidade = CDbl(Value)
        End Set
    End Property

    Public Property FracaoCusto() As Short
        Get
            FracaoCusto = mpcaFracaoCusto
        End Get
        Set(ByVal Value As Short)
            mpcaFracaoCusto = CShort(Value)
        End Set
    End Property

    Public WriteOnly Property CodEmpresaAtual() As String
        Set(ByVal Value As String)
            mvarCodEmpAtual = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True, so a TotalSet assignment made after
    ''' BD is the one that stays.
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
    ''' Loads the course and event pairs recorded for one person and skill in a plan version and
    ''' revision. CodEmpresa, CodPlanoCapacitacao, Versao, Revisao, CodPessoa and
    ''' CodHabilConhecimento are the filters, while CodCurso and CodEvento are outputs here. On
    ''' success the first row is already in the fields. With no rows Retorno is 1 and the fields
    ''' keep their previous values.
    ''' </summary>
    Public Sub BuscaRealizado()
        Dim vSql As String = ""
        'Verifica se o banco de dados foi informado
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oPlnCapAcomp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRealizado")
            mvarRetorno = 2 : Exit Sub
        End If
        'Verifica se o tipo do banco de dados foi informado
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oPlnCapAcomp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRealizado")
            mvarRetorno = 2 : Exit Sub
        End If

        ' The handler is armed only after the two checks. Those checks therefore show a message
        ' box, while any later database error goes to oErr.CR_TrataErros.
        On Error GoTo NaoComportamento
        If Not mvarDset Is Nothing Then
            ' Closing the earlier result first keeps at most one recordset open per object, so
            ' calling BuscaRealizado again restarts iteration from the first row.
            mvarDset.Close()
            mvarDset = Nothing
        End If
        vSql = "SELECT pcaCodCurso,pcaCodEvento, eveTituloEvento"
        vSql = vSql & " FROM TRN_PLANOCAP_ACOMP,TRN_EVENTO"
        vSql = vSql & " WHERE "
        ' The inner join matches company, course and event, so an accompaniment row with no
        ' matching TRN_EVENTO entry is not returned at all.
        vSql = vSql & " pcaCodEmpresa=eveCodEmpresa"
        vSql = vSql & " AND pcaCodCurso=eveCodCurso"
        vSql = vSql & " AND pcaCodEvento=eveCodEvento"
        ' Single quotes are doubled so the value stays inside the SQL literal, e.g. d'agua becomes
        ' 'd''agua'. The numeric keys are appended as plain text, so Versao 3 yields pcaVersao =
        ' 3.
        vSql = vSql & " AND pcaCodEmpresa ='" & Replace(mpcaCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pcaCodPlanoCapacitacao ='" & Replace(mpcaCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pcaVersao = " & mpcaVersao
        vSql = vSql & " AND pcaRevisao = " & mpcaRevisao
        vSql = vSql & " AND pcaCodPessoa = " & mpcaCodPessoa
        vSql = vSql & " AND pcaCodHabilConhecimento ='" & Replace(mpcaCodHabilConhecimento, "'", "''") & "'"
        ' If no connection was assigned, the earlier check has already exited. Errors raised by
        ' this call, such as a bad column name, go to the handler and set Retorno to 2.
        mvarDset = mvarCn.Execute(vSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1 : Exit Sub
        End If
        ' sMoveDadosAcomp is the step that sets Retorno to 0, so success is reported there rather
        ' than here.
        Call sMoveDadosAcomp()
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRealizado")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances the recordset from BuscaRealizado and copies the new row. Retorno 1 means either no
    ''' query was run or the rows are exhausted, and the fields then still hold the last row read.
    ''' On Error Resume Next keeps a failure in MoveNext or in the EOF test from raising, and
    ''' execution simply continues with the next statement.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1 : Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosAcomp()
        End If
    End Sub

    '----------------------------------------------------
    'Mover os dados dos campos para as variaveis internas
    '----------------------------------------------------
    Private Sub sMoveDadosAcomp()
        ' Only the course, the event and the title are copied. The other fields keep the values
        ' the caller set, which are the filters BuscaRealizado used.
        On Error GoTo NaoComportamento
        If mvarDset Is Nothing Then
            mvarRetorno = 1 : Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1 : Exit Sub
        End If
        ' Prefixing "" sends the value through string concatenation, so a null title comes out as
        ' an empty string.
        meveDenominacao = "" & mvarDset.Fields("eveTituloEvento").Value
        mpcaCodEvento = mvarDset.Fields("pcaCodEvento").Value
        mpcaCodCurso = mvarDset.Fields("pcaCodCurso").Value
        mvarRetorno = 0
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosAcomp")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo chooses the write. With 1 the method only inserts and returns 15 if the key exists.
    ''' With -1 it inserts a missing row and updates an existing one. Any other value only updates
    ''' and returns 45 when the row is missing. For example, pModo 0 on a new key gives 45 and
    ''' executes nothing.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSql As String = ""   'Guarda o comando sql a ser executado
        Dim vInserir As Short  'Pode ser 1-True ou 0-False
        On Error GoTo NaoComportamento
        vSql = "SELECT * FROM TRN_PLANOCAP_ACOMP"
        vSql = vSql & " WHERE "
        vSql = vSql & " pcaCodEmpresa ='" & Replace(mpcaCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pcaCodPlanoCapacitacao ='" & Replace(mpcaCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pcaVersao = " & mpcaVersao
        vSql = vSql & " AND pcaRevisao = " & mpcaRevisao
        vSql = vSql & " AND pcaCodPessoa = " & mpcaCodPessoa
        vSql = vSql & " AND pcaCodHabilConhecimento ='" & Replace(mpcaCodHabilConhecimento, "'", "''") & "'"
        vSql = vSql & " AND pcaCodCurso='" & Replace(mpcaCodCurso, "'", "''") & "'"
        vSql = vSql & " AND pcaCodEvento='" & Replace(mpcaCodEvento, "'", "''") & "'"
        Dim vRsChave As ADODB.Recordset
        Dim vSemChave As Boolean
        ' Existence is checked fresh on every call using all eight key columns, including CodCurso
        ' and CodEvento, so Salva does not depend on an earlier BuscaRealizado. If mvarCn is
        ' Nothing, this call raises an error that the handler turns into Retorno 2.
        vRsChave = mvarCn.Execute(vSql, , 0)
        vSemChave = vRsChave.EOF
        vRsChave.Close()
        vRsChave = Nothing
        If vSemChave Then
            If pModo = 1 Or pModo = -1 Then
                vInserir = 1
            Else
                mvarRetorno = 45 : Exit Sub 'Não encontrou a chave
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15 : Exit Sub 'Chave duplicada
            Else
                vInserir = 0
            End If
        End If
        If vInserir = 1 Then
            vSql = "INSERT INTO TRN_PLANOCAP_ACOMP("
            vSql = vSql & "pcaCodEmpresa,"
            vSql = vSql & "pcaCodPlanoCapacitacao,"
            vSql = vSql & "pcaVersao,"
            vSql = vSql & "pcaRevisao,"
            vSql = vSql & "pcaCodPessoa,"
            vSql = vSql & "pcaCodHabilConhecimento,"
            vSql = vSql & "pcaCodCurso,"
            vSql = vSql & "pcaCodEvento,"
            vSql = vSql & "pcaRealizado,"
            vSql = vSql & "pcaCustoHabilidade,"
            vSql = vSql & "pcaFracaoCusto)"
            vSql = vSql & " VALUES ("
            vSql = vSql & "'" & Replace(mpcaCodEmpresa, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpcaCodPlanoCapacitacao, "'", "''") & "',"
            vSql = vSql & mpcaVersao & ","
            vSql = vSql & mpcaRevisao & ","
            vSql = vSql & mpcaCodPessoa & ","
            vSql = vSql & "'" & Replace(mpcaCodHabilConhecimento, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpcaCodCurso, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpcaCodEvento, "'", "''") & "',"
            vSql = vSql & mpcaRealizado & ","
            ' The cost passes through oLib.CR_DesformatVlr before it is joined into the statement.
            ' The Short and Integer values are appended directly.
            vSql = vSql & oLib.CR_DesformatVlr(mpcaCustoHabilidade) & ","
            vSql = vSql & mpcaFracaoCusto & ")"
        Else
            ' An update rewrites only Realizado, CustoHabilidade and FracaoCusto, and the eight
            ' key columns serve as the filter. Changing any key value therefore leads to a new row
            ' under pModo -1 or 1, or to code 45 otherwise.
            vSql = "UPDATE TRN_PLANOCAP_ACOMP SET "
            vSql = vSql & "pcaRealizado = " & mpcaRealizado & ","
            vSql = vSql & "pcaCustoHabilidade=" & oLib.CR_DesformatVlr(mpcaCustoHabilidade) & ","
            vSql = vSql & "pcaFracaoCusto=" & mpcaFracaoCusto
            vSql = vSql & " WHERE "
            vSql = vSql & " pcaCodEmpresa ='" & Replace(mpcaCodEmpresa, "'", "''") & "'"
            vSql = vSql & " AND pcaCodPlanoCapacitacao ='" & Replace(mpcaCodPlanoCapacitacao, "'", "''") & "'"
            vSql = vSql & " AND pcaVersao = " & mpcaVersao
            vSql = vSql & " AND pcaRevisao = " & mpcaRevisao
            vSql = vSql & " AND pcaCodPessoa = " & mpcaCodPessoa
            vSql = vSql & " AND pcaCodHabilConhecimento ='" & Replace(mpcaCodHabilConhecimento, "'", "''") & "'"
            vSql = vSql & " AND pcaCodCurso='" & Replace(mpcaCodCurso, "'", "''") & "'"
            vSql = vSql & " AND pcaCodEvento='" & Replace(mpcaCodEvento, "'", "''") & "'"
        End If
        Call mvarCn.Execute(vSql)
        mvarRetorno = 0
ExitSub:
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        ' Resume ExitSub clears the pending error before the method leaves, so the error state
        ' does not carry into the next call.
        mvarRetorno = 2 : Resume ExitSub
    End Sub

    ''' <summary>
    ''' Deletes every accompaniment row of one plan version and revision, across all persons,
    ''' skills, courses and events, because only CodEmpresa, CodPlanoCapacitacao, Versao and Revisao
    ''' are in the filter. Zero matching rows still yields Retorno 0.
    ''' </summary>
    Public Sub LimpaPlano()
        Dim vSql As String = ""   'Guarda o comando sql a ser executado
        On Error GoTo NaoComportamento
        vSql = "DELETE FROM TRN_PLANOCAP_ACOMP"
        vSql = vSql & " WHERE "
        vSql = vSql & " pcaCodEmpresa ='" & Replace(mpcaCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pcaCodPlanoCapacitacao ='" & Replace(mpcaCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pcaVersao = " & mpcaVersao
        vSql = vSql & " AND pcaRevisao = " & mpcaRevisao
        Call mvarCn.Execute(vSql)
        mvarRetorno = 0
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LimpaPlano")
        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Only the recordset is closed. The connection came from the caller through BD and is left
    ''' open. On Error Resume Next lets cleanup finish even when the recordset is already closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' String fields start as empty strings rather than Nothing, numeric fields keep their default
    ''' of 0, and TipoBanco starts at the -1 that BuscaRealizado refuses.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarCodEmpAtual = ""
        mpcaCodEmpresa = ""
        mpcaCodPlanoCapacitacao = ""
        mpcaCodHabilConhecimento = ""
        mpcaCodCurso = ""
        mpcaCodEvento = ""
        meveDenominacao = ""
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The same cleanup runs whatever the value of disposing. A second call finds mvarDset already
    ''' Nothing and does nothing further.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
