' Reads and maintains rows of TRN_CARGO_HABILIDADE, keyed by company, cargo and habil-conhecimento
' code, through an ADODB connection that the caller assigns to BD. MontaSet opens a recordset
' joined to HABILID and copies its current row into the properties through sMoveDados, and
' LeProximo walks the following rows. Writes follow a fixed order: set the key properties, call
' BuscaChave to record whether the key exists, then call Salva, which chooses INSERT or UPDATE
' from that result. Each operation reports through Retorno: 0 for success, 1 for no row and 2 for
' an error, with 15 and 45 coming from Salva's mode checks.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
''' <summary>
''' Holds at most one open recordset in mvarDset, which each MontaSet replaces and Dispose closes.
''' </summary>
Friend Class o76HabilPorCargo
    Implements IDisposable

	''' <summary>
	''' BuscaChave sets this and Salva reads it to choose between INSERT and UPDATE. Salva does not
	''' refresh it, so call BuscaChave again before saving the same key a second time.
	''' </summary>
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' Becomes True only after a BuscaChave query finishes without error. Salva refuses to write
	''' while it is False.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing 'Conexão
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' A value of -1 means TipoBanco was never assigned, and MontaSet and BuscaChave then stop with
    ''' error 1020. No other value is examined in this class.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
	'Local Vars Propriedades

    '** Propriedades ***
    Private mtchCodEmpresa As String = ""
    Private mtchCodCargo As String = ""
    Private mtchCodHabilConhecimento As String = ""
	Private mcadDenominacao As String = ""
	Private mtchOrigem As Short
	Private mcadCodGrupoFator As String = ""

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mtchCodEmpresa
        End Get
        Set(ByVal Value As String)
            mtchCodEmpresa = Value
        End Set
    End Property
    Public Property CodCargo() As String
        Get
            CodCargo = mtchCodCargo
        End Get
        Set(ByVal Value As String)
            mtchCodCargo = Value
        End Set
    End Property
    Public Property Origem() As Short
        Get
            Origem = mtchOrigem
        End Get
        Set(ByVal Value As Short)
            mtchOrigem = Value
        End Set
    End Property
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mcadDenominacao
        End Get
    End Property
	
	Public ReadOnly Property CodGrupoFator() As String
        Get
            CodGrupoFator = mcadCodGrupoFator
        End Get
    End Property
	
    Public Property CodHabilConhecimento() As String
        Get
            CodHabilConhecimento = mtchCodHabilConhecimento
        End Get
        Set(ByVal Value As String)
            mtchCodHabilConhecimento = Value
        End Set
    End Property
	
    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True. To make MontaSet fetch a single key,
    ''' assign TotalSet = False after BD, not before.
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
	
	''' <summary>
	''' False makes MontaSet also filter on CodHabilConhecimento. True lists every habil row of the
	''' company and cargo, ordered by code.
	''' </summary>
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
	
	''' <summary>
	''' The value is only stored here; no query in this class reads mvarOrdemSet.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Checks the connection and TipoBanco, closes any earlier recordset, runs the joined SELECT
	''' and loads the first row into the properties. When nothing matches, Retorno is 1 and the
	''' properties keep their previous values.
	''' </summary>
	Public Sub MontaSet()
		Dim SqlStr As String
		On Error GoTo RotErro 
		
		SqlStr = ""
		
		'Validação
		If mvarCn Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, ( "Método: MontaSet"), 1)
			mvarRetorno = 2
			Exit Sub
		End If
		If (mvarTipoBanco = - 1) Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, ( "Método: MontaSet"), 1)
			mvarRetorno = 2
			Exit Sub
		End If
		
		'Fecha o dynaset
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If 
		
		
		'Transf. as propriedades p/ Dataset
        SqlStr = "SELECT TRN_CARGO_HABILIDADE.*, cadDenominacao, cadCodGrupoFator "
        SqlStr = SqlStr & " FROM TRN_CARGO_HABILIDADE,HABILID"
		SqlStr = SqlStr & " WHERE tchCodHabilConhecimento=cadCodDetAssunto"
		' Single quotes are doubled, so a code typed as AB'C becomes 'AB''C' inside the SQL
		' literal.
		SqlStr = SqlStr & " AND tchCodEmpresa =" & "'" & Replace(mtchCodEmpresa, "'", "''") & "'"
		SqlStr = SqlStr & " AND tchCodCargo = '" & Replace(mtchCodCargo, "'", "''") & "'"
        'Se for uma seleção por totalSet então totaliza
        If mvarTotalSet = False Then
            SqlStr = SqlStr & " AND tchCodHabilConhecimento =" & "'" & Replace(mtchCodHabilConhecimento, "'", "''") & "'"
        Else
            'Se uma leitura geral totaliza
            SqlStr = SqlStr & " ORDER BY tchCodHabilConhecimento ASC"
        End If
		
		mvarDset = mvarCn.Execute(SqlStr, , 0)
		' An empty result shows EOF at once, so sMoveDados runs only when at least one row came
		' back.
		If (mvarDset.EOF = True) Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
RotErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ( "Método: MontaSet"), 0)
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Looks up the exact three-part key without the HABILID join and returns whether a row exists.
	''' It returns False both when the key is absent and when the query fails; mvarBuscaChave tells
	''' these two cases apart for Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim Rst As ADODB.Recordset
        Dim SQLStr As String
		
		SQLStr = ""
		
		'Validação
		If (mvarTipoBanco = - 1) Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, ( "Método: BuscaChave"), 1)
		Else
			
			On Error GoTo RotErro
			SQLStr = "SELECT * FROM TRN_CARGO_HABILIDADE"
			SQLStr = SQLStr & " WHERE "
			SQLStr = SQLStr & " tchCodEmpresa =" & "'" & Replace(mtchCodEmpresa, "'", "''") & "'"
			SQLStr = SQLStr & " AND tchCodCargo = '" & Replace(mtchCodCargo, "'", "''") & "'"
			SQLStr = SQLStr & " AND tchCodHabilConhecimento =" & "'" & Replace(mtchCodHabilConhecimento, "'", "''") & "'"
			
			Rst = mvarCn.Execute(SQLStr, , 0)
			
			If (Rst.EOF = True) Then
				mvarChaveExiste = False
				BuscaChave = False
			Else
				mvarChaveExiste = True
				BuscaChave = True
			End If
			
			mvarBuscaChave = True
			
' Reached after success and, through Resume, after an error, so the recordset is closed on both
' paths.
RotSaida: 
			If Not (Rst Is Nothing) Then
                Rst.Close()
			End If
			
			Rst = Nothing
			
			Exit Function
			
			
RotErro: 
			Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ( "Método: BuscaChave"), 0)
			mvarBuscaChave = False
			BuscaChave = False
			Resume RotSaida 
		End If
	End Function
	
    ''' <summary>
    ''' The outcome depends on the key and pModo. Key absent with pModo 1 inserts a row. Key absent
    ''' with any other pModo sets Retorno to 45 and writes nothing. Key present with pModo 1 sets
    ''' 15. Key present with any other pModo updates the row.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short) ' pModo = 1 Inclui Inicial
        '                    pModo -> 2 Campo Foi alterado
        ' '*************************************************
        Dim SqlStr As String
        Dim mModo As Short
        On Error GoTo RotErro

        SqlStr = ""

        'Verifica se foi executado o método BuscaChave
        If mvarBuscaChave = False Then
            Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, ( "Método: Salva"), 1)
            mvarRetorno = 2
        Else
            'Verifica se já existe esta chave
            If mvarChaveExiste = False Then
                'Não existe, somente inclui
                If pModo = 1 Then
                    mModo = 1
                Else
                    mvarRetorno = 45
                    Exit Sub
                End If
            Else
                'Já existe somente pode atualizar
                'Informa para função que é pra incluir
                If pModo = 1 Then
                    mvarRetorno = 15
                    Exit Sub
                Else
                    mModo = 0
                End If
            End If

            'Inclusão ** Inclui todas os campos da tabela juntamente com os dafault( Se houver )
            If mModo = 1 Then
                ' Only the three key columns and tchOrigem are written, and any other column takes
                ' the table's default. mtchOrigem goes in unquoted because it is numeric.
                SqlStr = "INSERT INTO TRN_CARGO_HABILIDADE("
                SqlStr = SqlStr & "tchCodEmpresa,"
                SqlStr = SqlStr & "tchCodCargo,"
                SqlStr = SqlStr & "tchCodHabilConhecimento, tchOrigem)"
                SqlStr = SqlStr & " VALUES ("

                SqlStr = SqlStr & "'" & Replace(mtchCodEmpresa, "'", "''") & "',"
                SqlStr = SqlStr & "'" & Replace(mtchCodCargo, "'", "''") & "',"
                SqlStr = SqlStr & "'" & Replace(mtchCodHabilConhecimento, "'", "''") & "',"
                SqlStr = SqlStr & mtchOrigem & ")"
            Else
                ' Only tchOrigem can change. The three key columns pick the row to update.
                SqlStr = "UPDATE TRN_CARGO_HABILIDADE SET "
                SqlStr = SqlStr & "tchOrigem=" & mtchOrigem
                SqlStr = SqlStr & " WHERE "
                SqlStr = SqlStr & " tchCodEmpresa =" & "'" & Replace(mtchCodEmpresa, "'", "''") & "'"
                SqlStr = SqlStr & " AND tchCodCargo =" & "'" & Replace(mtchCodCargo, "'", "''") & "'"
                SqlStr = SqlStr & " AND tchCodHabilConhecimento =" & "'" & Replace(mtchCodHabilConhecimento, "'", "''") & "'"
            End If

            mvarCn.Execute(SqlStr)

            mvarRetorno = 0

RotSaida:
            'Libera a variável
            Exit Sub

RotErro:
            Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ( "Método: Salva"), 0)
            mvarRetorno = 2
            Resume RotSaida 
        End If
    End Sub
	
    ''' <summary>
    ''' Copies the current row of mvarDset into the backing fields and turns DBNull into empty
    ''' strings. It reads the columns produced by MontaSet's SELECT, including cadDenominacao and
    ''' cadCodGrupoFator, so any other recordset would fall into RotErro and set Retorno to 2.
    ''' </summary>
    Private Sub sMoveDados() ' Move os dados do set para as propriedades internas
        On Error GoTo RotErro

        '
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
        End If

        If (mvarDset.EOF = True) Then
            mvarRetorno = 1
            Exit Sub
        End If

        '  Move os dados do Set para as propriedades ( Baseado no Layout Atual )##
        'tchCodEmpresa 1
        If (IsDBNull(mvarDset.Fields( "tchCodEmpresa" ).Value) = True) Then
            mtchCodEmpresa = ""
        Else
            mtchCodEmpresa = mvarDset.Fields( "tchCodEmpresa" ).Value
        End If

        'tchCodCargo 2
        If (IsDBNull(mvarDset.Fields( "tchCodCargo" ).Value) = True) Then
            mtchCodCargo = ""
        Else
            mtchCodCargo = mvarDset.Fields( "tchCodCargo" ).Value
        End If

        '| CampoBase ->  7
        If (IsDBNull(mvarDset.Fields( "cadDenominacao" ).Value) = True) Then
            mcadDenominacao = ""
        Else
            mcadDenominacao = mvarDset.Fields( "cadDenominacao" ).Value
        End If
		
		'Fim
		
		'tchCodHabilConhecimento 3
		If (IsDBNull(mvarDset.Fields( "tchCodHabilConhecimento" ).Value) = True) Then
			mtchCodHabilConhecimento = ""
		Else
			mtchCodHabilConhecimento = mvarDset.Fields( "tchCodHabilConhecimento" ).Value
		End If
		
		'Fim
		
		'cadCodGrupoFator 7
		If (IsDBNull(mvarDset.Fields( "cadCodGrupoFator" ).Value) = True) Then
			mcadCodGrupoFator = ""
		Else
			mcadCodGrupoFator = mvarDset.Fields( "cadCodGrupoFator" ).Value
		End If
		
		'Fim

        mvarRetorno = 0
        Exit Sub

RotErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ( "Método: MoveDados"), 0)
        mvarRetorno = 2

    End Sub
	
    ''' <summary>
    ''' Deletes the row that matches the current three key properties without calling BuscaChave
    ''' first. Retorno becomes 0 even when no row matched, because the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        '*************************************************
        Dim SqlStr As String

        On Error GoTo RotErro

        SqlStr = ""

        SqlStr = "DELETE FROM TRN_CARGO_HABILIDADE"
        SqlStr = SqlStr & " WHERE "
        SqlStr = SqlStr & " tchCodEmpresa =" & "'" & Replace(mtchCodEmpresa, "'", "''") & "'"
        SqlStr = SqlStr & " AND tchCodCargo =" & "'" & Replace(mtchCodCargo, "'", "''") & "'"
        SqlStr = SqlStr & " AND tchCodHabilConhecimento =" & "'" & Replace(mtchCodHabilConhecimento, "'", "''") & "'"

        mvarCn.Execute(SqlStr)

        mvarRetorno = 0

RotSaida:
        'Libera a variável
        Exit Sub

RotErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, ( "Método: Exclui"), 0)
        mvarRetorno = 2

    End Sub
	
    ''' <summary>
    ''' Moves to the next row of the set built by MontaSet and loads it into the properties. Past
    ''' the last row Retorno becomes 1, and the properties keep the values of the last row read.
    ''' </summary>
    Public Sub LeProximo() 'ReadNext
        '*********************************
        On Error Resume Next

        '
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If (mvarDset.EOF = True) Then
                mvarRetorno = 1
            Else
                'Atribui para as Propriedades
                Call sMoveDados()
            End If
        End If

        Exit Sub

    End Sub
	
	
	'*********************
	'* CaminhoCampo = Tabela + "." + NomeCampo
	'* Se não Colocar Tabela -> Automatico Retira do Vetor de Atribuicao
	'* tipo1 = Inteiro // tipo2 = String / tipo3 = Data / tipo4 = Logico/ tipo5=Moeda / Outro
	
	
    Private Sub Class_Initialize_VB6()
    End Sub
	
    ''' <summary>
    ''' Closes only the recordset and leaves the connection assigned through BD for its owner to
    ''' close.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If

        mvarDset = Nothing
    End Sub

#Region "IDisposable Support"
    Public Sub New()
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not examined. A second call finds mvarDset already set to Nothing and
    ''' does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
