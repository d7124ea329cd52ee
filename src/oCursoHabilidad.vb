' Reads, inserts, updates and deletes rows of TRN_CURSO_HABILIDADE, which links a company's course
' to a skill code and a degree, and joins HABILID for descriptive columns. A caller assigns BD and
' TipoBanco and the key properties, then calls MontaSet and reads further rows with LeProximo
' while Retorno stays 0. sMoveDados copies each row into the fields. Writing needs BuscaChave
' first, because Salva picks insert or update from the flags that BuscaChave leaves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary

Friend Class oCursoHabilidad
    Implements System.IDisposable
	
    '--- variaveis internas
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' True only after a BuscaChave whose query ran without error. Changing the key properties does
	''' not reset it, so a key changed after the lookup is saved using the old result.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo. It is closed before each new
	''' MontaSet and on Dispose. The connection in mvarCn is never closed here.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' 0 is success, 1 is no row or end of set, 2 is an error or missing setup, 15 is inserting an
	''' existing key and 45 is updating a missing key. BuscaChave leaves it untouched.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' True makes MontaSet list every skill of the course. False makes it filter to the skill in
	''' CodHabilidade.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means not assigned. MontaSet and BuscaChave refuse to run while it holds -1.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	
	Private mchcCodEmpresa As String = ""
	Private mchcCodCurso As String = ""
	Private mchcCodHabilidade As String = ""
    Private mchcNroGrau As Short
    Private mcadDenominacao As String = ""

    Private mcadOrigem As Short
    Private mcadCodGrupoFator As String = ""
    Private mcadDenominacaoGrupo As String = ""

    '---------------------------------------------------------------
    'PROPRIEDADES DA CLASSE
    '---------------------------------------------------------------
    '--- propriedades retornadas
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mchcCodEmpresa
        End Get
        Set(ByVal Value As String)
            mchcCodEmpresa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mchcCodCurso
        End Get
        Set(ByVal Value As String)
            mchcCodCurso = Value
        End Set
    End Property
    Public Property NroGrau() As Short
        Get
            NroGrau = mchcNroGrau
        End Get
        Set(ByVal Value As Short)
            mchcNroGrau = Value
        End Set
    End Property


    Public Property CodHabilidade() As String
		Get
            CodHabilidade = mchcCodHabilidade
		End Get
		Set(ByVal Value As String)
            mchcCodHabilidade = Value
		End Set
	End Property
	Public ReadOnly Property Denominacao() As String
		Get
            Denominacao = mcadDenominacao
		End Get
	End Property
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection also switches to the full listing, so a caller who wants a
			' single skill must set TotalSet to False after BD, not before.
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
	
	'---------------------------------------------------------------
	'LEITURA DE DADOS DA CLASSE
	'---------------------------------------------------------------
	'--- monta set de leitura
	
	Public Sub MontaSet()
		' Opens the set and loads its first row into the fields. When the result is empty, Retorno
		' is 1 and the fields keep their previous values.
		Dim wSQL As String = ""
		If mvarCn Is Nothing Then
			VB6Methods.MsgBox6("oCursoHabilidad:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VB6Methods.MsgBox6("oCursoHabilidad:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Leitura
		
		'--- se o set foi montado, fecho o set antes.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
        wSQL = "SELECT TRN_CURSO_HABILIDADE.*, HABILID.* "
        wSQL = wSQL & " FROM TRN_CURSO_HABILIDADE, HABILID"
		wSQL = wSQL & " WHERE "
		' This is an inner join, so a link whose skill code has no matching cadCodDetAssunto in
		' HABILID is not returned.
		wSQL = wSQL & " chcCodHabilidade=HABILID.cadCodDetAssunto"
		' Quotes are doubled so that a code such as O'B becomes 'O''B' and stays inside the
		' literal. The same escaping is used in every statement below.
		wSQL = wSQL & " AND chcCodEmpresa ='" & Replace(mchcCodEmpresa, "'", "''") & "'"
		wSQL = wSQL & " AND chcCodCurso ='" & Replace(mchcCodCurso, "'", "''") & "'"
		
		If Not mvarTotalSet Then
			wSQL = wSQL & " AND chcCodHabilidade ='" & Replace(mchcCodHabilidade, "'", "''") & "'"
		Else
			wSQL = wSQL & " ORDER BY chcCodHabilidade ASC"
		End If
		
		mvarDset = mvarCn.Execute(wSQL, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
		Exit Sub
		
Erro_Leitura: 
		' This handler has no Resume, so the method ends here with Retorno 2.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	

    Public Property Origem() As Short
        Get
            Origem = mcadOrigem
        End Get
        Set(ByVal Value As Short)
            mcadOrigem = Value
        End Set
    End Property

    Public Property DenominacaoGrupo() As String
        Get
            DenominacaoGrupo = mcadDenominacaoGrupo
        End Get
        Set(ByVal Value As String)
            mcadDenominacaoGrupo = Value
        End Set
    End Property

    Public Property CodGrupoFator() As String
        Get
            CodGrupoFator = mcadCodGrupoFator
        End Get
        Set(ByVal Value As String)
            mcadCodGrupoFator = Value
        End Set
    End Property

    '--- verifica se a chave informada existe
    Public Function BuscaChave() As Boolean
		
		' Checks the three-part key without the HABILID join. It returns False both when the key
		' is absent and when the query fails, and only mvarBuscaChave tells these cases apart.
		Dim wSQL As String = ""
		Dim wDset As ADODB.Recordset
		
		If mvarTipoBanco = -1 Then
			VB6Methods.MsgBox6("oCursoHabilidad:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			' Leaves mvarBuscaChave unchanged, so after a first call a following Salva stops with
			' Retorno 2.
			Exit Function
		End If
		
		On Error GoTo Erro_BuscaChave
		
		'--- verifica se existe a chave
		wSQL = "SELECT * FROM TRN_CURSO_HABILIDADE"
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & " chcCodEmpresa ='" & Replace(mchcCodEmpresa, "'", "''") & "'"
		wSQL = wSQL & " AND chcCodCurso ='" & Replace(mchcCodCurso, "'", "''") & "'"
		
		wSQL = wSQL & " AND chcCodHabilidade ='" & Replace(mchcCodHabilidade, "'", "''") & "'"
		
		wDset = mvarCn.Execute(wSQL, , 0)
		If wDset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		mvarBuscaChave = True
Sai: 
		' Reached on success and, through Resume Sai, on error, so the temporary recordset is
		' closed in both cases.
		If Not wDset Is Nothing Then
			wDset.Close()
		End If
		wDset = Nothing
		Exit Function
		
Erro_BuscaChave: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Sai
	End Function
	
	'---------------------------------------------------------------
	'PERSISTÊNCIA DE DADOS DA CLASSE
	'---------------------------------------------------------------
	'--- faz a validação e a gravação dos dados
    Public Sub Salva(ByVal pModo As Short)
        ' pModo 1 requests an insert, and any other value requests an update.
        Dim wSQL As String = ""

        '--- deve-se executar o método de busca da chave, para ver se a chave já existe
        If mvarBuscaChave = False Then
            VB6Methods.MsgBox6("oCursoHabilidad:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Salva

        '--- defino se o comando será uma inclusao ou alteração
        Dim wModo As Short
        ' The request is checked against the stored lookup. For example, after BuscaChave returned
        ' True, Salva(1) ends with 15 without touching the database and Salva(0) updates. After
        ' False, Salva(1) inserts and Salva(0) ends with 45.
        If mvarChaveExiste = False Then
            '--- se a chave não existir, apenas inclusão é possível
            If pModo = 1 Then
                '--- inclusão
                wModo = 1
            Else
                '--- alteração
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                '--- inclusão
                '--- não pode haver inclusão de chave existente
                mvarRetorno = 15
                Exit Sub
            Else
                '--- alteração
                wModo = 0
                'Monta SQL de update the campos
            End If
        End If

        If wModo = 1 Then
            '--- inclusao
            '--- monto o comando de SQL
            wSQL = "INSERT INTO TRN_CURSO_HABILIDADE("
            wSQL = wSQL & "chcCodEmpresa,"
            wSQL = wSQL & "chcCodCurso,"
            wSQL = wSQL & "chcCodHabilidade,chcNroGrau)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & "'" & Replace(mchcCodEmpresa, "'", "''") & "',"
            wSQL = wSQL & "'" & Replace(mchcCodCurso, "'", "''") & "',"
            wSQL = wSQL & "'" & Replace(mchcCodHabilidade, "'", "''") & "',"
            ' The degree is written as a bare number, so a degree of 3 ends the statement with
            ' ,3).
            wSQL = wSQL & mchcNroGrau & ")"
        Else
            '--- alteração
            '--- passo os valores do objeto para as colunas do BD
            '--- monto o comando de SQL
            wSQL = "UPDATE TRN_CURSO_HABILIDADE SET "
            ' Only the degree changes. The three codes identify the row.
            wSQL = wSQL & "chcNroGrau = " & mchcNroGrau
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " chcCodEmpresa ='" & Replace(mchcCodEmpresa, "'", "''") & "'"
            wSQL = wSQL & " AND chcCodCurso ='" & Replace(mchcCodCurso, "'", "''") & "'"
            wSQL = wSQL & " AND chcCodHabilidade ='" & Replace(mchcCodHabilidade, "'", "''") & "'"
        End If

        '--- executo o SQL
        mvarCn.Execute(wSQL, )

        mvarRetorno = 0
Sai:
        Exit Sub

Erro_Salva:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '--- move dados para as propriedades da classe
    Private Sub sMoveDados()

        On Error GoTo Erro_MoveDados

        ' Maps DBNull to an empty string or 0. MontaSet and LeProximo call it only after checking
        ' EOF, so these guards return 1 only on other paths.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '--- passo os dados das colunas para as propriedades
        If IsDBNull(mvarDset.Fields("chcCodEmpresa").Value) Then
            mchcCodEmpresa = ""
        Else
            mchcCodEmpresa = mvarDset.Fields("chcCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("chcCodCurso").Value) Then
            mchcCodCurso = ""
        Else
            mchcCodCurso = mvarDset.Fields("chcCodCurso").Value
        End If
        If IsDBNull(mvarDset.Fields("chcCodHabilidade").Value) Then
            mchcCodHabilidade = ""
        Else
            mchcCodHabilidade = mvarDset.Fields("chcCodHabilidade").Value
        End If

        ' Denominacao has no setter, so this row copy is its only source.
        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mcadDenominacao = ""
        Else
            mcadDenominacao = mvarDset.Fields("cadDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("cadOrigem").Value) Then
            mcadOrigem = 0
        Else
            ' With Option Strict Off the value converts implicitly to Short. A value outside the
            ' Short range raises an error that lands in Erro_MoveDados with Retorno 2.
            mcadOrigem = mvarDset.Fields("cadOrigem").Value
        End If
        If IsDBNull(mvarDset.Fields("cadCodGrupoFator").Value) Then
            mcadCodGrupoFator = ""
        Else
            mcadCodGrupoFator = mvarDset.Fields("cadCodGrupoFator").Value
        End If
        If IsDBNull(mvarDset.Fields("cadDenominacaoGrupo").Value) Then
            mcadDenominacaoGrupo = ""
        Else
            mcadDenominacaoGrupo = mvarDset.Fields("cadDenominacaoGrupo").Value
        End If


        If IsDBNull(mvarDset.Fields("chcNroGrau").Value) Then
            mchcNroGrau = 0
        Else
            mchcNroGrau = mvarDset.Fields("chcNroGrau").Value
        End If

        mvarRetorno = 0

Sai:
        Exit Sub

Erro_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '---------------------------------------------------------------
    'EXCLUSAO DE DADOS DA CLASSE
    '---------------------------------------------------------------
    '--- exclui o registro
    Public Sub Exclui()
        Dim wSQL As String = ""

        ' Deletes by the three codes without checking BD, TipoBanco or BuscaChave. A key that
        ' matches no row still ends with Retorno 0.
        On Error GoTo Erro_Exclui

        wSQL = "DELETE FROM TRN_CURSO_HABILIDADE"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " chcCodEmpresa ='" & Replace(mchcCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND chcCodCurso ='" & Replace(mchcCodCurso, "'", "''") & "'"

        wSQL = wSQL & " AND chcCodHabilidade ='" & Replace(mchcCodHabilidade, "'", "''") & "'"

        mvarCn.Execute(wSQL, )

        mvarRetorno = 0

Sai:
        Exit Sub

Erro_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '--- lê o próximo dado do set
    Public Sub LeProximo()

        ' Errors from MoveNext are skipped rather than reported, while sMoveDados keeps its own
        ' handler. Callers loop while Retorno is 0, and 1 marks the end.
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

        Call sMoveDados()
    End Sub

    '---------------------------------------------------------------
    'FUNCOES DE INICIALIZACAO DA CLASSE
    '---------------------------------------------------------------
    '--- inicializa a classe

    Private Sub Class_Initialize_VB6()

    End Sub


    '--- finaliza a classe
    Private Sub Class_Terminate_VB6()
        ' Close errors are ignored so that disposal carries on and clears the reference.
        On Error Resume Next

        '--- encerro o set de dados
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
