' Reads, inserts, updates and deletes the rows that link an evaluation form (ficha) to its
' questions, and reports each outcome through Retorno instead of raising errors. Callers set BD
' and TipoBanco first. To read, they call MontaSet to open a cursor joined with question text and
' type data, then step through it with LeProximo. To write, they set CodFicha and CodQuestao, call
' BuscaChave, then Salva. sMoveDados copies the current cursor row into the fields behind the
' read-only properties, so TotalColunas works on the question type of whichever row was loaded
' last.
Imports ADODB

Friend Class o77AvalEficFichaDetalhe
    Implements IDisposable

    ''' <summary>
    ''' Written only by BuscaChave. Salva stops with Retorno 2 while mvarBuscaChave is False, and
    ''' uses mvarChaveExiste to decide between insert and update.
    ''' </summary>
    Dim mvarChaveExiste As Boolean = False
    Dim mvarBuscaChave As Boolean = False

    Dim mvarCn As Connection = Nothing
    Dim mvarDset As Recordset = Nothing

    Dim mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet loads every question of the form; when False, only the row for
    ''' CodQuestao.
    ''' </summary>
    Dim mvarTotalSet As Boolean
    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not yet set. MontaSet and BuscaChave refuse to query while it is -1, and no other
    ''' value is inspected.
    ''' </summary>
    Dim mvarTipoBanco As Short = -1

    Dim mefdCodFicha As String = ""
    Dim mefdOrdemQuestao As Short
    Dim mefdCodQuestao As Short
    'Query SET
    Dim meqsTexto As String = ""
    ''' <summary>
    ''' These fields have no setters and are filled only by sMoveDados from the joined query. They
    ''' keep the last loaded row's values through BuscaChave, Salva and Exclui.
    ''' </summary>
    Dim meqsTipoQuestao As Short
    Dim meqsCodGrupo As String = ""
    Dim metqTipoResposta As Short
    Dim meqsTexto1 As String = ""

    Public Property CodFicha() As String
        Get
            CodFicha = mefdCodFicha
        End Get
        Set(value As String)
            mefdCodFicha = value
        End Set
    End Property

    Public Property OrdemQuestao() As Short
        Get
            OrdemQuestao = mefdOrdemQuestao
        End Get
        Set(value As Short)
            mefdOrdemQuestao = value
        End Set
    End Property


    Public Property CodQuestao() As Short
        Get
            CodQuestao = mefdCodQuestao
        End Get
        Set(value As Short)
            mefdCodQuestao = value
        End Set
    End Property

    Public ReadOnly Property CodGrupo() As String
        Get
            CodGrupo = meqsCodGrupo
        End Get
    End Property


    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao
        End Get
    End Property

    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = metqTipoResposta
        End Get
    End Property

    Public ReadOnly Property texto() As String
        Get
            texto = meqsTexto
        End Get
    End Property

    Public ReadOnly Property texto1() As String
        Get
            texto1 = meqsTexto1
        End Get
    End Property

    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(value As Connection)
            mvarCn = value
            ' Assigning a connection switches MontaSet to full-list mode. A caller who wants a
            ' single question must set TotalSet to False after setting BD, not before.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(value As Boolean)
            mvarTotalSet = value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(value As Short)
            mvarOrdemSet = value
        End Set
    End Property


    ''' <summary>
    ''' Opens the cursor used by LeProximo and loads its first row. Retorno becomes 0 through
    ''' sMoveDados, 1 when nothing matches, or 2 for a missing connection, an unset TipoBanco or a
    ''' query error.
    ''' </summary>
    Public Sub MontaSet()

        Dim mvarWhere As String

        'Se não houver conexão, dá erro
        If IsNothing(mvarCn) Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaErr

        ' A cursor left from an earlier call is closed first, so each MontaSet starts reading from
        ' a fresh position.
        If Not IsNothing(mvarDset) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mvarWhere = "SELECT TRN_AVALEFIC_FICHADET.*, eqsTipoQuestao,"
        mvarWhere = mvarWhere & " eqsTexto,eqsTexto1,eqsCodGrupo,etqTipoResposta"
        mvarWhere = mvarWhere & " FROM TRN_AVALEFIC_FICHADET,TRN_AVALEFIC_QUESTAO,"
        mvarWhere = mvarWhere & " TRN_AVALEFIC_TPQUESTAO "
        mvarWhere = mvarWhere & " WHERE "

        ' These are inner joins written in the WHERE clause: a detail row whose question or
        ' question type has no match is left out of the result.
        mvarWhere = mvarWhere & " efdCodQuestao=eqsCodQuestao"
        mvarWhere = mvarWhere & " AND eqsTipoQuestao=etqTipoQuestao"
        ' Single quotes in the form code are doubled, so a code such as A'B is sent as 'A''B'.
        mvarWhere = mvarWhere & " AND efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"


        'se a montagem do select é total(itens da lista), utiliza
        'o parâmetro campo+ordem como filtro
        If Not mvarTotalSet Then

            mvarWhere = mvarWhere & " AND efdCodQuestao = " & mefdCodQuestao

        Else

            ' Groups come first, so questions of one group arrive together, then by their order in
            ' the form, with the question code breaking ties. OrdemSet is not consulted.
            mvarWhere = mvarWhere & " ORDER BY eqsCodGrupo,efdOrdemQuestao,efdCodQuestao ASC"

        End If


        mvarDset = mvarCn.Execute(mvarWhere, , 0)

        ' On an empty result, the previously loaded field values stay in place and only Retorno
        ' changes, to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

MontaErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True when the form/question pair exists. It returns False both when the pair is
    ''' missing and when the query fails; on a failure the lookup flag is cleared, so a following
    ''' Salva stops with Retorno 2.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mvarWhere As String
        Dim mvarRdo As Recordset

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChaveErr

        mvarWhere = "SELECT * FROM TRN_AVALEFIC_FICHADET"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
        mvarWhere = mvarWhere & " AND efdCodQuestao = " & mefdCodQuestao

        mvarRdo = mvarCn.Execute(mvarWhere, , 0)

        If mvarRdo.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True


BuscaChaveSai:

        ' The handler resumes here, so the recordset is closed on both the normal and the error
        ' path.
        If Not mvarRdo Is Nothing Then
            mvarRdo.Close()
        End If
        mvarRdo = Nothing

        Exit Function

BuscaChaveErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False

        Resume BuscaChaveSai


    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value requests an update. If the request
    ''' contradicts the last BuscaChave result, nothing is written and Retorno reports the mismatch.
    ''' </summary>
    Public Sub Salva(pModo As Short)

        Dim mvarWhere As String
        Dim mvarModo As Short

        'Verifica se já foi executado o BuscaChave
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaDetalhe:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo SalvaErr

        'Verifica se pode inserir um novo registro
        If Not mvarChaveExiste Then
            ' Pair not found: only an insert is allowed. For example, pModo 0 returns 45 without
            ' writing.
            If pModo = 1 Then
                mvarModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            'Verifica se pode alterar um registro existente
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarModo = 0
            End If
        End If

        If mvarModo = 1 Then

            'monta o insert
            mvarWhere = "INSERT INTO TRN_AVALEFIC_FICHADET("
            mvarWhere = mvarWhere & "efdCodFicha,"
            mvarWhere = mvarWhere & "efdCodQuestao,"
            mvarWhere = mvarWhere & "efdOrdemQuestao)"
            mvarWhere = mvarWhere & " VALUES ("

            mvarWhere = mvarWhere & "'" & Replace(mefdCodFicha, "'", "''") & "',"
            mvarWhere = mvarWhere & mefdCodQuestao & ","
            mvarWhere = mvarWhere & mefdOrdemQuestao & ")"
        Else

            ' Only the order can change here; the form code and question code are the key in the
            ' WHERE clause.
            mvarWhere = "UPDATE TRN_AVALEFIC_FICHADET "
            mvarWhere = mvarWhere & " SET efdOrdemQuestao=" & mefdOrdemQuestao
            mvarWhere = mvarWhere & " WHERE efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
            mvarWhere = mvarWhere & " AND efdCodQuestao = " & mefdCodQuestao

        End If

        mvarCn.Execute(mvarWhere, , -1)

        mvarRetorno = 0


SalvaSai:

        Exit Sub

SalvaErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2

        Resume SalvaSai
    End Sub

    'Pode ser uma rda(radio vertical),rda(fone)...
    Public Function TotalColunas() As Short

        Dim mvarWhere As String
        Dim rdoTmp As Recordset

        If metqTipoResposta = 1 Then
            TotalColunas = 1
            Exit Function
        End If

        On Error GoTo TotalColunasErr

        mvarWhere = "SELECT Count(etcNroOrdem)as C FROM TRN_TPQUESTAOAVAL_TITCOL"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " etcTipoQuestao = " & meqsTipoQuestao

        rdoTmp = mvarCn.Execute(mvarWhere, , 0)

        ' COUNT yields one row, so EOF and a null count are fallbacks that give 1. A type with no
        ' title rows gives 0.
        If rdoTmp.EOF Then
            TotalColunas = 1
        Else
            If Not IsDBNull(rdoTmp.Fields("c").Value) Then
                TotalColunas = rdoTmp.Fields("c").Value
            Else
                TotalColunas = 1
            End If
        End If

TotalColunasSai:

        If Not rdoTmp Is Nothing Then rdoTmp.Close()
        rdoTmp = Nothing
        Exit Function

TotalColunasErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
        TotalColunas = -1
        Resume TotalColunasSai


    End Function
    ''' <summary>
    ''' Copies the cursor's current row into the fields. Retorno becomes 1 if there is no cursor or
    ''' it is past the end, 0 after a full copy and 2 on a conversion or field error.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDadosErr

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        'verifica se o recordset esta vazio(nenhum registro encontrado)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("efdCodFicha").Value) Then
            mefdCodFicha = ""
        Else
            mefdCodFicha = mvarDset.Fields("efdCodFicha").Value
        End If
        ' Prefixing "0" turns a null into "0" and a value such as 7 into "07"; these convert to
        ' the Short values 0 and 7.
        mefdOrdemQuestao = 0 & mvarDset.Fields("efdOrdemQuestao").Value
        If IsDBNull(mvarDset.Fields("efdCodQuestao").Value) Then
            mefdCodQuestao = 0
        Else
            mefdCodQuestao = mvarDset.Fields("efdCodQuestao").Value
        End If

        meqsTexto = "" & mvarDset.Fields("eqsTexto").Value
        meqsTexto1 = "" & mvarDset.Fields("eqsTexto1").Value
        metqTipoResposta = 0 & mvarDset.Fields("etqTipoResposta").Value
        meqsTipoQuestao = 0 & mvarDset.Fields("eqsTipoQuestao").Value
        meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value

        mvarRetorno = 0

MoveDadosSai:

        Exit Sub

MoveDadosErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

        Resume MoveDadosSai
    End Sub
    ''' <summary>
    ''' Deletes the form/question link, then the individual evaluation rows for that question in
    ''' company pEmp. The two statements run separately, so if the second fails, the first delete is
    ''' already applied and Retorno is 2.
    ''' </summary>
    Public Sub Exclui(pEmp As String)
        Dim mvarWhere As String

        On Error GoTo ExcluiErr


        mvarWhere = "DELETE FROM TRN_AVALEFIC_FICHADET"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
        mvarWhere = mvarWhere & " AND efdCodQuestao = " & mefdCodQuestao
        mvarCn.Execute(mvarWhere, , -1)

        mvarWhere = "DELETE FROM TRN_AVALEFIC_INDIV"
        mvarWhere = mvarWhere & " WHERE einCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        mvarWhere = mvarWhere & " AND einCodFicha='" & Replace(mefdCodFicha, "'", "''") & "'"
        mvarWhere = mvarWhere & " AND einCodQuestao=" & mefdCodQuestao
        mvarCn.Execute(mvarWhere, , -1)


        mvarRetorno = 0


ExcluiSai:

        Exit Sub

ExcluiErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Resume ExcluiSai

    End Sub

    Public Sub LeProximo()

        ' Errors are passed over, leaving the EOF test to decide between Retorno 1 and loading the
        ' row.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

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
    ''' Only the cursor is closed. The connection came from the caller through BD and stays open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
