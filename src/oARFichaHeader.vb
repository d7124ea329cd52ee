Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oARFichaHeader
    Implements System.IDisposable
    '============================================================================
    '= Não apague os comentários abaixo pois eles são necessários caso
    '= você utilize a ferramenta Universal Data para inclui-la no projeto

    '$Description=Objeto de ARFichaHeader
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

    Private mfahCodFicha As String = ""

    Private mfahDenominacao As String = ""

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade CodFicha foi atualizada. Clique aqui para obter detalhes.
    Public Property CodFicha() As String
        Get
            CodFicha = mfahCodFicha
        End Get
        Set(ByVal Value As String)
            mfahCodFicha = Value
        End Set
    End Property

    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade Denominacao foi atualizada. Clique aqui para obter detalhes.
    Public Property Denominacao() As String
        Get
            Denominacao = mfahDenominacao
        End Get
        Set(ByVal Value As String)
            mfahDenominacao = Value
        End Set
    End Property


    'UPGRADE_NOTE: (9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7) Declaração de propriedade BD foi atualizada. Clique aqui para obter detalhes.
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection switches MontaSet to list mode. To read one form, set
            ' TotalSet to False after assigning BD.
            mvarCn = Value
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
            MsgBox6("oARFichaHeader:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' Both the connection and the database type must be set. Retorno 2 reports either one
        ' missing.
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaHeader:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        'TABELAS DE RELACIONAMENTO DO SELECT AOS DEMAIS DO JOIN
        wSQL = "SELECT * FROM " & "TRN_AVALREACAO_FICHAHDR "

        If Not mvarTotalSet Then
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " fahCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"
        Else
            ' OrdemSet 0 sorts by code. Any other value sorts by denomination.
            If mvarOrdemSet = 0 Then
                wSQL = wSQL & "ORDER BY fahCodFicha Asc"
            Else
                wSQL = wSQL & "ORDER BY fahDenominacao Asc"
            End If
        End If

        mvarDset = mvarCn.Execute(wSQL, , 0)

        ' When a row exists, the first one is already loaded into the properties, and LeProximo
        ' continues from there.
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
    ''' Must run before Salva, which relies on the existence flag set here. An unset TipoBanco
    ''' returns False without setting the flag.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim rs As ADODB.Recordset
        Dim wSQL As String
        rs = Nothing
        wSQL = ""
        '    Formatando a Cláusula Where e a Expressão Order By
        If mvarTipoBanco = -1 Then
            MsgBox6("oARFichaHeader:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        'CRIANDO A SQL
        wSQL = "SELECT * FROM " & "TRN_AVALREACAO_FICHAHDR"

        wSQL = wSQL & " WHERE "


        wSQL = wSQL & " fahCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"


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
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataFim

    End Function

    ''' <summary>
    ''' pModo 1 means insert, and any other value means update. Retorno is 15 when inserting an
    ''' existing code and 45 when updating a missing one. Both use the result of the last successful
    ''' BuscaChave.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim wSQL As String
        Dim wAction As Short
        wSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("oARFichaHeader:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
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
            wSQL = "INSERT INTO " & "TRN_AVALREACAO_FICHAHDR("
            wSQL = wSQL & "fahCodFicha,"
            wSQL = wSQL & "fahDenominacao)"

            wSQL = wSQL & " VALUES ("

            wSQL = wSQL & "'" & Replace(mfahCodFicha, "'", "''") & "',"
            wSQL = wSQL & "'" & CR_fCheckTexto(mfahDenominacao) & "')"

        Else

            wSQL = "UPDATE TRN_AVALREACAO_FICHAHDR SET "
            wSQL = wSQL & "fahDenominacao ='" & CR_fCheckTexto(mfahDenominacao) & "'"

            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " fahCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"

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

        If IsDBNull(mvarDset.Fields("fahCodFicha").Value) Then
            mfahCodFicha = ""
        Else
            mfahCodFicha = mvarDset.Fields("fahCodFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("fahDenominacao").Value) Then
            mfahDenominacao = ""
        Else
            mfahDenominacao = mvarDset.Fields("fahDenominacao").Value
        End If

        mvarRetorno = 0
        Exit Sub
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub


    End Sub

    ''' <summary>
    ''' Returns 0 when no event of the company uses this form, 1 when at least one does, and -1 on
    ''' error. Exclui detaches such events, so call this first to warn the user.
    ''' </summary>
    Public Function TemEventoAssociado(ByVal pEmp As String) As Short
        Dim RsT As ADODB.Recordset
        Dim wSQL As String
        wSQL = ""
        On Error GoTo TrataErro
        wSQL = "SELECT eveCodEvento FROM TRN_EVENTO"
        wSQL = wSQL & " WHERE eveCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        wSQL = wSQL & " AND eveCodFicha='" & Replace(mfahCodFicha, "'", "''") & "'"
        RsT = mvarCn.Execute(wSQL, , 0)
        If RsT.EOF Then
            TemEventoAssociado = 0
        Else
            TemEventoAssociado = 1
        End If
TrataFim:
        If Not RsT Is Nothing Then RsT.Close()
        RsT = Nothing
        Exit Function
TrataErro:
        'UPGRADE_NOTE: (1040) Analogia de tratamento de erro foi generalizada até efeitos de ativação. Clique aqui para obter detalhes.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: TemEventoAssociado")
        TemEventoAssociado = -1
        Resume TrataFim
    End Function
    ''' <summary>
    ''' Deletes the header, then all its question lines, then the company's answers for the form,
    ''' and finally clears the form from the company's events. Header and lines are removed for
    ''' every company, while answers and events only for pEmp. No transaction is opened here, so a
    ''' failure midway leaves the earlier statements applied and sets Retorno to 2.
    ''' </summary>
    Public Sub Exclui(ByVal pEmp As String)
        Dim wSQL As String
        wSQL = ""
        On Error GoTo TrataErro

        wSQL = "DELETE FROM " & "TRN_AVALREACAO_FICHAHDR"

        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " fahCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"


        mvarCn.Execute(wSQL)
        wSQL = "DELETE FROM TRN_AVALREACAO_FICHADET"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " fadCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"

        mvarCn.Execute(wSQL)

        'INDIVIDUO/RESPOSTA
        wSQL = "DELETE FROM TRN_AVALREACAO_INDIV"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " ariCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        wSQL = wSQL & " AND ariCodFicha ='" & Replace(mfahCodFicha, "'", "''") & "'"

        mvarCn.Execute(wSQL)
        '01-02-2001

        'limpar eventos
        wSQL = "UPDATE TRN_EVENTO"
        wSQL = wSQL & " SET eveCodFicha=NULL"
        wSQL = wSQL & " WHERE eveCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        wSQL = wSQL & " AND eveCodFicha='" & Replace(mfahCodFicha, "'", "''") & "'"


        mvarCn.Execute(wSQL)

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
    ''' The recordset from MontaSet is closed only through Dispose.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
