' Reads and writes the TRN_CURSO_EXTERNO table, which holds a provider code and an external course
' code for each company and course, through an ADO connection set in BD. MontaSet opens a
' recordset for the company and copies its current row into the fields via sMoveDados, and
' LeProximo advances through it. Salva replaces the row for the company and course inside a
' transaction, and Exclui removes it. Results come back through Retorno: 0 for success, 1 for no
' row, 2 for an error.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CR77Lib
Friend Class o77TRNCursoExterno
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarTipoBanco As Short
	
	'Variaveis Locais para Setters
	Private mCustomID As String = ""
	
	'Variaveis Locais para Setters /Getters
	Private mcreCodEmpresa As String = ""
	Private mcreCodPrestador As String = ""
	Private mcreCodCurso As String = ""
	Private mcreCodCursoExterno As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mcreCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcreCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPrestador() As String
		Get
			CodPrestador = mcreCodPrestador
		End Get
		Set(ByVal Value As String)
			mcreCodPrestador = Value
		End Set
	End Property
	
	Public Property CodCurso() As String
		Get
			CodCurso = mcreCodCurso
		End Get
		Set(ByVal Value As String)
			mcreCodCurso = Value
		End Set
	End Property
	
	Public Property CodCursoExterno() As String
		Get
			CodCursoExterno = mcreCodCursoExterno
		End Get
		Set(ByVal Value As String)
			mcreCodCursoExterno = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			' Setting the connection turns TotalSet on, so MontaSet lists every row unless
			' TotalSet = False is assigned afterwards.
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
	
	Public WriteOnly Property CustomID() As String
		Set(ByVal Value As String)
			
			mCustomID = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Deletes by company and course only, so every row for that pair is removed whatever its
	''' provider or external code. Retorno is 0 even if nothing matched.
	''' </summary>
	Public Sub Exclui()
		
		'***************************************************************************
		'Descrição: Exclui a associação de um curso externo
		'***************************************************************************
		
		Dim sSQL As String
		
		On Error GoTo Trata_Erro
		
		sSQL = "DELETE FROM TRN_CURSO_EXTERNO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "creCodEmpresa = '" & fSqlTexto(mcreCodEmpresa) & "'"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "creCodCurso = '" & fSqlTexto(mcreCodCurso) & "'"
		
		'Executando o SQL
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		
		mvarRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub LeProximo()
		
		'***********************************************************************************
		'Metodo...: LeProximo
		'Parametros.: -
		'Objetivo.: Posicionar no Proximo registro da coleção caso exista
		'***********************************************************************************
		
		On Error Resume Next
		
		' Retorno becomes 1 at the end of the recordset and becomes 0 only through sMoveDados;
		' errors in between are swallowed.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				'Se chego aki esta tudo OK
				Call sMoveDados()
			End If
		End If
		
		' Restores normal error raising after the swallowed errors above.
		On Error GoTo 0
		
	End Sub
	
	Public Sub MontaSet()
		
		'***********************************************************************
		'Descrição: Montar um Set Adodb de acordo com parâmetros passados
		
		Dim sSQL As String
		
		On Error GoTo Trata_Erro
		
		sSQL = ""
		' Without a connection nothing is queried: the user gets a message box and Retorno becomes
		' 2.
		If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o77TRNCursoExterno:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
		
		'Fechando objetos abertos
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		sSQL = "SELECT *"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & " TRN_CURSO_EXTERNO "
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " creCodEmpresa = '" & fSqlTexto(mcreCodEmpresa) & "'"

        ' A non-blank CodCursoExterno narrows the search to that external code; a blank value adds
        ' no filter on it.
        If Trim(mcreCodCursoExterno) <> "" Then
            sSQL = sSQL & " AND "
            sSQL = sSQL & "creCodCursoExterno = '" & fSqlTexto(mcreCodCursoExterno) & "'"
        End If

        'Tipo de Montagem...
		If mvarTotalSet = True Then
			sSQL = sSQL & " ORDER BY "
			sSQL = sSQL & " creCodPrestador, "
			sSQL = sSQL & " creCodCurso ASC"
		Else
			sSQL = sSQL & " AND creCodCurso = '" & fSqlTexto(mcreCodCurso) & "'"
		End If
		
		mvarDset = mvarCn.Execute(sSQL)
		' An empty result sets Retorno to 1 and leaves the fields unchanged.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
		
		Exit Sub
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Delete-then-insert makes this an upsert for the company and course pair: any existing rows
	''' for the pair are replaced by one row built from the four fields.
	''' </summary>
	Public Sub Salva()
		
		'***************************************************************************
		'Descrição: Salva um Curso de programação de treinamento
		'***************************************************************************
		
		Dim rs As Recordset
		Dim sSQL As String
		Dim bTrans As Boolean
		
		
		On Error GoTo Trata_Erro
		
		sSQL = "DELETE FROM "
		sSQL = sSQL & "TRN_CURSO_EXTERNO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "creCodEmpresa = '" & fSqlTexto(mcreCodEmpresa) & "'"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "creCodCurso = '" & fSqlTexto(mcreCodCurso) & "'"
        ' If the insert below fails, the delete here is rolled back and Retorno is 2.
        mvarCn.BeginTrans()
        ' bTrans marks an open transaction, so Termina rolls back only when the commit was not
        ' reached.
        bTrans = True
        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        sSQL = "INSERT INTO TRN_CURSO_EXTERNO"
        sSQL = sSQL & "("
        sSQL = sSQL & "creCodEmpresa,"
        sSQL = sSQL & "creCodPrestador,"
        sSQL = sSQL & "creCodCurso,"
        sSQL = sSQL & "creCodCursoExterno"
        sSQL = sSQL & ") VALUES ("
        sSQL = sSQL & "'" & fSqlTexto(mcreCodEmpresa) & "',"
        sSQL = sSQL & "'" & fSqlTexto(mcreCodPrestador) & "',"
        sSQL = sSQL & "'" & fSqlTexto(mcreCodCurso) & "',"
        sSQL = sSQL & "'" & fSqlTexto(mcreCodCursoExterno) & "'"
        sSQL = sSQL & ")"

        mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarCn.CommitTrans()
        ' Cleared right after the commit, so the rollback in Termina is skipped on success.
        bTrans = False

        mvarRetorno = 0
		
Termina: 
		
		On Error Resume Next
		
		If bTrans Then
			mvarCn.RollbackTrans()
		End If
		
		If Not (rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Sub
		
Trata_Erro: 
		
		' Unlike the other methods, errors here are reported through CR_ExibeErros.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2
		Resume Termina
		Resume
		
	End Sub
	 ''' <summary>
	 ''' Concatenating each field with "" turns Null columns into empty strings. The loaded company
	 ''' and course become the keys that Salva and Exclui act on next.
	 ''' </summary>
	 Private Sub sMoveDados()

        '***********************************************************************************
        'Metodo...: sMoveDados
        'Parametros.: -
        'Objetivo.: Jogar campos do Recordset nas propriedades internas da Classe
        '***********************************************************************************

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mcreCodEmpresa = "" & mvarDset.Fields("creCodEmpresa").Value
        mcreCodPrestador = "" & mvarDset.Fields("creCodPrestador").Value
        mcreCodCurso = "" & mvarDset.Fields("creCodCurso").Value
        mcreCodCursoExterno = "" & mvarDset.Fields("creCodCursoExterno").Value

        mvarRetorno = 0

        Exit Sub

Trata_Erro:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sMoveDados")
        mvarRetorno = 2

    End Sub
	
	''' <summary>
	''' Doubles each single quote so that the value stays inside its SQL string literal.
	''' </summary>
	Private Function fSqlTexto(ByVal pTexto As String) As String
		fSqlTexto = Replace(pTexto, "'", "''")
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes only the recordset; the connection set through BD is left open for whoever supplied
	''' it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted; both paths close the recordset the same way.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
