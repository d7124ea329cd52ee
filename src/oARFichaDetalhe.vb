Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Friend Class oARFichaDetalhe
    Implements System.IDisposable
    '============================================================================
    '= Não apague os comentários abaixo pois eles são necessários caso
    '= você utilize a ferramenta Universal Data para inclui-la no projeto

    '$Description=Objeto de ARFichaDetalhe
    '$Version=1.0.0
    '$Instancing=2
    '============================================================================

    '============================================================================
    'Declaração das Variáveis Locais desta Classe
    Private mvarChaveExiste As Boolean = False 'Armazena se as chaves existem
    Private mvarBuscaChave As Boolean = False 'Armazena se foi executado o buscachave
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    Private mvarDset As ADODB.Recordset = Nothing 'recordset para obter o set
    Private mvarRetorno As Short 'variável de retorno de erro
    Private mvarTotalSet As Boolean 'indica se traz o total da tabela
    Private mvarOrdemSet As Short 'indica a ordem inicial do select
    Private mvarTipoBanco As Short = -1 'tipo do banco de dados e usado
    'como padrão para escrever as SQL's



    'Declaração das Variáveis Públicas da Tabela
    '(Todos as Propriedades de Tabela são declarados aqui.)
    Private mfadCodFicha As String = ""
    Private mfadOrdemQuestao As Short
    Private mfadCodQuestao As Short

    'Declaração das Variáveis de Join
    '(Foi acrescentado o prefixo do nome da Tabela para evitar problemas
    'com campos que possuem mesmo nome.)
    Private mqarTexto As String = ""
    Private mqarTipoQuestao As Short
    Private mqarCodGrupo As String = ""
    Private matqTipoResposta As Short
    Private mqarTexto1 As String = ""

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade CodFicha foi atualizada. Clique aqui para obter detalhes.
    Public Property CodFicha() As String
        Get
            CodFicha = mfadCodFicha
        End Get
        Set(ByVal Value As String)
            mfadCodFicha = Value
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade OrdemQuestao foi atualizada. Clique aqui para obter detalhes.
    Public Property OrdemQuestao() As Short
        Get
            OrdemQuestao = mfadOrdemQuestao
        End Get
        Set(ByVal Value As Short)
            mfadOrdemQuestao = Value
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade CodQuestao foi atualizada. Clique aqui para obter detalhes.
    Public Property CodQuestao() As Short
        Get
            CodQuestao = mfadCodQuestao
        End Get
        Set(ByVal Value As Short)
            mfadCodQuestao = Value
        End Set
    End Property


    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade CodGrupo foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property CodGrupo() As String
        Get
            CodGrupo = mqarCodGrupo
        End Get
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade TipoQuestao foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = mqarTipoQuestao
        End Get
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade TipoResposta foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = matqTipoResposta
        End Get
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade Texto foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property Texto() As String
        Get
            Texto = mqarTexto
        End Get
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade Texto1 foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property Texto1() As String
        Get
            Texto1 = mqarTexto1
        End Get
    End Property


    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade BD foi atualizada. Clique aqui para obter detalhes.
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection switches MontaSet to list mode. A caller that wants a single
            ' row must set TotalSet to False after BD, not before.
            mvarTotalSet = True
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade Retorno foi atualizada. Clique aqui para obter detalhes.
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade TotalSet foi atualizada. Clique aqui para obter detalhes.
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade TipoBanco foi atualizada. Clique aqui para obter detalhes.
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade OrdemSet foi atualizada. Clique aqui para obter detalhes.
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property


    Public Sub MontaSet()
        'Monta a SQL de leitura

        'pelo tipo de retorno devemos ter uma fonte apenas
        'com os procedimentos de busca com seus respectivos
        'joins e demais operações


        Dim wSQL As String
        wSQL = ""
        '    Formatando a Cláusula Where e a Expressão Order By
        If mvarCn Is Nothing Then
            MsgBox6("oARFichaDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' -1 is the default and means the type was never set. Here it is only checked, never used
        ' to shape the SQL.
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' Closes the recordset from any earlier MontaSet, so only one cursor is open per object.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        'TABELAS DE RELACIONAMENTO DO SELECT AOS DEMAIS DO JOIN
        wSQL = "SELECT TRN_AVALREACAO_FICHADET.*, qarTipoQuestao,"
        wSQL = wSQL & " qarTexto,qarTexto1, qarCodGrupo,atqTipoResposta"
        wSQL = wSQL & " FROM TRN_AVALREACAO_FICHADET,TRN_AVALREACAO_QUESTAO,"
        wSQL = wSQL & " TRN_AVALREACAO_TPQUESTAO "
        wSQL = wSQL & " WHERE "

        'TABELAS DE RELACIONAMENTO DO SELECT AOS DEMAIS DO JOIN NA CLAUSULA WHERE
        wSQL = wSQL & " fadCodQuestao=qarCodQuestao"
        '04-09-02: Despreza join para obter a descrição do grupo
        wSQL = wSQL & " AND qarTipoQuestao=atqTipoQuestao"


        ' Doubling single quotes keeps the code inside the literal. For example, A'B is sent as
        ' 'A''B'.
        wSQL = wSQL & " AND fadCodFicha ='" & Replace(mfadCodFicha, "'", "''") & "'"

        'obedecendo a inicializçao de valores de variaveis
        If Not mvarTotalSet Then
            ' Numeric keys are concatenated without quotes.
            wSQL = wSQL & " AND fadCodQuestao = " & mfadCodQuestao
        Else

            wSQL = wSQL & " ORDER BY qarCodGrupo,fadOrdemQuestao,fadCodQuestao ASC"
        End If

        mvarDset = mvarCn.Execute(wSQL, , 0)

        ' Retorno 1 means no row. When a row exists, the first row is already loaded into the
        ' properties, so LeProximo moves on to the second.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Must run before Salva. It records whether the form/question pair exists, and Salva relies on
    ''' that flag. If TipoBanco is unset, it returns False and leaves the flag unset, so Salva
    ''' refuses.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim rs As ADODB.Recordset
        Dim wSQL As String
        rs = Nothing
        wSQL = ""
        '    Formatando a Cláusula Where e a Expressão Order By
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        'CRIANDO A SQL
        wSQL = "SELECT * FROM " & "TRN_AVALREACAO_FICHADET"

        wSQL = wSQL & " WHERE "


        wSQL = wSQL & " fadCodFicha ='" & Replace(mfadCodFicha, "'", "''") & "'"

        wSQL = wSQL & " AND fadCodQuestao = " & mfadCodQuestao



        rs = mvarCn.Execute(wSQL, , 0)

        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
TrataFim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function

TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Clearing the flag makes a following Salva stop instead of acting on an unknown key
        ' state.
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataFim

    End Function

    ''' <summary>
    ''' pModo 1 means insert, and any other value means update. Retorno is 0 on success, 2 on error,
    ''' 15 when inserting an existing key, and 45 when updating a missing key. Existence comes from
    ''' the last successful BuscaChave, so call it again after changing CodFicha or CodQuestao.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim wSQL As String
        Dim wAction As Short
        wSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("oARFichaDetalhe:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If Not mvarChaveExiste Then
            Select Case pModo
                Case 1
                    wAction = 1
                Case Else
                    mvarRetorno = 45
                    GoTo TrataFim
            End Select
        Else
            Select Case pModo
                Case 1
                    mvarRetorno = 15
                    GoTo TrataFim
                Case Else
                    wAction = 0
            End Select
        End If

        If wAction = 1 Then
            wSQL = "INSERT INTO TRN_AVALREACAO_FICHADET("
            wSQL = wSQL & "fadCodFicha,"
            wSQL = wSQL & "fadCodQuestao,"
            wSQL = wSQL & "fadOrdemQuestao)"

            wSQL = wSQL & " VALUES ("

            wSQL = wSQL & "'" & Replace(mfadCodFicha, "'", "''") & "',"
            wSQL = wSQL & mfadCodQuestao & ","
            wSQL = wSQL & mfadOrdemQuestao & ")"

        Else

            wSQL = "UPDATE TRN_AVALREACAO_FICHADET "
            ' Only the display order can change. The key columns stay as they are.
            wSQL = wSQL & " SET fadOrdemQuestao=" & mfadOrdemQuestao

            wSQL = wSQL & " WHERE fadCodFicha ='" & Replace(mfadCodFicha, "'", "''") & "'"

            wSQL = wSQL & " AND fadCodQuestao = " & mfadCodQuestao

        End If
        mvarCn.Execute(wSQL)
        mvarRetorno = 0
TrataFim:
        Exit Sub
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume TrataFim


    End Sub

    ''' <summary>
    ''' Reads the answer and question types loaded by sMoveDados, so call it after MontaSet or
    ''' LeProximo has loaded a row. It returns -1 on error.
    ''' </summary>
    Public Function TotalColunas() As Short
        Dim rsTot As ADODB.Recordset
        Dim wSQL As String

        wSQL = ""
        ' Answer type 1 is treated as a single column without querying the column titles.
        If matqTipoResposta = 1 Then
            TotalColunas = 1
            Exit Function
        End If

        On Error GoTo TrataErro
        ' Counts the column titles defined for the question type. A type with no titles yields 0,
        ' not 1.
        wSQL = "SELECT Count(titNroOrdem)as C FROM TRN_TPQUESTAO_TITCOL"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " titTipoQuestao = " & mqarTipoQuestao
        rsTot = mvarCn.Execute(wSQL, , 0)
        If rsTot.EOF Then
            TotalColunas = 1
        Else
            If Not (IsDBNull(rsTot.Fields("c").Value)) Then
                TotalColunas = rsTot.Fields("c").Value
            Else
                TotalColunas = 1
            End If
        End If
TrataFim:
        If Not rsTot Is Nothing Then
            rsTot.Close()
        End If
        rsTot = Nothing
        Exit Function
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
        TotalColunas = -1
        Resume TrataFim
    End Function

    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("fadCodFicha").Value) Then
            mfadCodFicha = ""
        Else
            mfadCodFicha = mvarDset.Fields("fadCodFicha").Value
        End If

        ' "0" & value turns a null into "0", which converts to 0. A value of 7 gives "07", which
        ' also converts to 7.
        mfadOrdemQuestao = 0 & mvarDset.Fields("fadOrdemQuestao").Value

        If IsDBNull(mvarDset.Fields("fadCodQuestao").Value) Then
            mfadCodQuestao = 0
        Else
            mfadCodQuestao = mvarDset.Fields("fadCodQuestao").Value
        End If


        ' "" & value turns a null into an empty string.
        mqarTexto = "" & mvarDset.Fields("qarTexto").Value

        mqarTexto1 = "" & mvarDset.Fields("qarTexto1").Value

        matqTipoResposta = 0 & mvarDset.Fields("atqTipoResposta").Value

        mqarTipoQuestao = 0 & mvarDset.Fields("qarTipoQuestao").Value

        '04-09-02: Pega o codgrupo da questao e nao da tabela de grupos
        mqarCodGrupo = "" & mvarDset.Fields("qarCodGrupo").Value

        mvarRetorno = 0
        Exit Sub
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub


    End Sub

    ''' <summary>
    ''' Removes only the one line that matches the current form and question code.
    ''' </summary>
    Public Sub Exclui(ByVal pEmp As String)
        Dim wSQL As String
        wSQL = ""
        On Error GoTo TrataErro

        wSQL = "DELETE FROM TRN_AVALREACAO_FICHADET"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " fadCodFicha ='" & Replace(mfadCodFicha, "'", "''") & "'"

        wSQL = wSQL & " AND fadCodQuestao = " & mfadCodQuestao


        mvarCn.Execute(wSQL)
        '01-02-2001
        wSQL = "DELETE FROM TRN_AVALREACAO_INDIV"
        wSQL = wSQL & " WHERE ariCodEmpresa ='" & pEmp & "'"
        wSQL = wSQL & " AND ariCodFicha='" & mfadCodFicha & "'"
        wSQL = wSQL & " AND ariCodQuestao=" & mfadCodQuestao
        mvarCn.Execute(wSQL)


        'j std - exclusão em cascata
        mvarRetorno = 0

        Exit Sub
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Errors are swallowed here. Loop while Retorno is 0, and Retorno 1 marks the end of the set.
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
        Else
            sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' The recordset opened by MontaSet is closed only through Dispose, so callers should dispose
    ''' the object when done.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
