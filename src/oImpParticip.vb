' Reads and writes rows of the TRN_IMPORT_PARTICIP table over an ADODB connection. When reading,
' it joins each row with MATRICULA_EXTERNA and PESSOA_PESS on the person code. The caller sets BD
' and TipoBanco first, then the key properties. MontaSet opens a recordset and copies its first
' row into the fields through sMoveDados, and LeProximo advances one row at a time. For writing,
' BuscaChave must run first to record whether the key exists; Salva relies on that to choose
' between insert and update. Each outcome is reported through Retorno rather than by exceptions.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oImpParticip
	Implements System.IDisposable
	'**********************************************
	'variaveis locais para as propriedades
	'**********************************************
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set only by BuscaChave. Salva refuses to run while it is False, and mvarChaveExiste holds
	''' that search's answer.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Result codes seen here: 0 success, 1 no row, 2 error or missing setup, 15 insert of an
	''' existing key, 45 update of a missing key.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' True means MontaSet lists every row of the company in order and Exclui deletes without a
	''' WHERE clause; False restricts both to the full four-part key.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means not yet informed; MontaSet and BuscaChave stop when it still holds that value.
	''' </summary>
	Private mvarTipoBanco As Short
	''' <summary>
	''' Prepended verbatim to every table name, so a non-empty value must carry its own separator.
	''' </summary>
	Private mvarBDEsquema As String
	
	'==============================================================================
	'Dados da classe TRN_IMPORT_PARTICIP
	'==============================================================================
	Private mippCodEmpresa As String
	Private mippCodCurso As String
	Private mippCodEvento As String
	Private mippCodPessoa As Integer
	Private mippSituacao As Short
	
	''' <summary>
	''' The mte and pes fields are filled only from the joined row in sMoveDados; Salva never writes
	''' them back.
	''' </summary>
	Private mmteNomeExtenso As String
	Private mmteNroMatrExterno As Integer
	Private mmteCodEmpMte As String
	Private mmteNroFilial As Short
	Private mmteCodAgrupMatr As String
	
	Private mpesTipoPessoa As String
	
	'==============================================================================
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mippCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mippCodEmpresa = Value
			
		End Set
	End Property
	
	Public Property CodCurso() As String
		Get
			
			CodCurso = mippCodCurso
			
		End Get
		Set(ByVal Value As String)
			
			mippCodCurso = Value
			
		End Set
	End Property
	
	Public ReadOnly Property CodEmpMte() As String
		Get
			
			CodEmpMte = mmteCodEmpMte
			
		End Get
	End Property
	
	Public ReadOnly Property CodAgrupMatr() As String
		Get
			
			CodAgrupMatr = mmteCodAgrupMatr
			
		End Get
	End Property
	
	Public ReadOnly Property TipoPessoa() As String
		Get
			
			TipoPessoa = mpesTipoPessoa
			
		End Get
	End Property
	
	Public Property NomeExtenso() As String
		Get
			
			NomeExtenso = mmteNomeExtenso
			
		End Get
		Set(ByVal Value As String)
			
			mmteNomeExtenso = Value
			
		End Set
	End Property
	
	
	Public Property CodEvento() As String
		Get
			
			CodEvento = mippCodEvento
			
		End Get
		Set(ByVal Value As String)
			
			mippCodEvento = Value
			
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mippCodPessoa
			
		End Get
		Set(ByVal Value As Integer)
			
			mippCodPessoa = Value
			
		End Set
	End Property
	
	Public Property NroMatrExterno() As Integer
		Get
			
			NroMatrExterno = mmteNroMatrExterno
			
		End Get
		Set(ByVal Value As Integer)
			mmteNroMatrExterno = Value
		End Set
	End Property
	
	
	Public Property Situacao() As Short
		Get
			
			Situacao = mippSituacao
			
		End Get
		Set(ByVal Value As Short)
			
			mippSituacao = Value
			
		End Set
	End Property
	
	Public ReadOnly Property NroFilial() As Short
		Get
			NroFilial = mmteNroFilial
		End Get
	End Property
	'**********************************************
	
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection also switches to the full listing, so set TotalSet to False
			' after BD when a single key is wanted.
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
	
	
	'duplica os apostrofos de um texto usado em comando SQL
	Private Function fSql(ByVal pValor As String) As String
		' For example, D'Avila becomes D''Avila, which keeps the quote inside the SQL literal.
		fSql = Replace(pValor, "'", "''")
	End Function
	
	
	Public Sub MontaSet()
		Dim SQL As String
		
		SQL = ""
		
		' Both setup checks run before error trapping and report 2 without touching the open
		' recordset.
		If mvarCn Is Nothing Then
			MsgBox6("oImpParticip:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oImpParticip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo MontaSet_err
		
		'fecha o dataset, se estiver aberto
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' The three tables are listed with commas, so the join conditions must stay in the WHERE
		' clause built below.
		SQL = "SELECT * " & "FROM " & mvarBDEsquema & "TRN_IMPORT_PARTICIP," & mvarBDEsquema & "MATRICULA_EXTERNA," & mvarBDEsquema & "PESSOA_PESS"
		
		SQL = SQL & " WHERE "
		SQL = SQL & " ippCodEmpresa ='" & fSql(mippCodEmpresa) & "'"
		SQL = SQL & " AND ippCodPessoa = mteCodPessoa"
		SQL = SQL & " AND ippCodPessoa = pesCodPessoa"
		
		' With the key filter at most the matching participants are returned; with the full
		' listing, rows come sorted by course, event and name for LeProximo to walk.
		If Not mvarTotalSet Then
			SQL = SQL & " AND ippCodCurso ='" & fSql(mippCodCurso) & "'"
			SQL = SQL & " AND ippCodEvento ='" & fSql(mippCodEvento) & "'"
			SQL = SQL & " AND ippCodPessoa = " & CStr(mippCodPessoa)
			
		Else
			SQL = SQL & " ORDER BY ippCodCurso, ippCodEvento, mteNomeExtenso"
		End If
		
		mvarDset = mvarCn.Execute(SQL, , 0)
		
		' On an empty result the properties keep whatever values they held before, so callers must
		' check Retorno before reading them.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
MontaSet_err: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		
		mvarRetorno = 2
		
	End Sub
	
	
	''' <summary>
	''' Returns True when a row with the four key values exists. If TipoBanco is unset it returns
	''' False without changing mvarBuscaChave, so a previous search result stays in force.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		SQL = ""
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oImpParticip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo BuscaChave_err
		
		SQL = "SELECT * FROM " & mvarBDEsquema & "TRN_IMPORT_PARTICIP"
		
		SQL = SQL & " WHERE "
		SQL = SQL & " ippCodEmpresa ='" & fSql(mippCodEmpresa) & "'"
		SQL = SQL & " AND ippCodCurso ='" & fSql(mippCodCurso) & "'"
		SQL = SQL & " AND ippCodEvento ='" & fSql(mippCodEvento) & "'"
		SQL = SQL & " AND ippCodPessoa = " & CStr(mippCodPessoa)
		' No connection check is made here; a missing BD raises an error that the handler below
		' turns into False.
		rs = mvarCn.Execute(SQL, , 0)
		
		If rs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' Marks that the search completed, which unlocks Salva.
		mvarBuscaChave = True
		
BuscaChave_fim: 
		
		' Runs on both the normal and error paths, releasing the recordset opened for the test.
		If Not (rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Function
		
BuscaChave_err: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		
		' Clearing the flag makes Salva reject later calls until a search succeeds.
		mvarBuscaChave = False
		BuscaChave = False
		
		Resume BuscaChave_fim
		
	End Function
	
	
	''' <summary>
	''' pModo 1 asks for an insert; any other value asks for an update of ippSituacao.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim SQL As String
		Dim mOpcao As Short
		
		SQL = ""
		
		If Not mvarBuscaChave Then
			MsgBox6("oImpParticip:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Salva_err
		
		' For example, key absent with pModo 2 gives 45, and key present with pModo 1 gives 15;
		' neither case touches the database.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				mOpcao = 1
			Else 
				mvarRetorno = 45
				Exit Sub
			End If
		Else 
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				mOpcao = 0
			End If
		End If
		
		If mOpcao = 1 Then
			SQL = "INSERT INTO " & mvarBDEsquema & "TRN_IMPORT_PARTICIP("
			SQL = SQL & "ippCodEmpresa,"
			SQL = SQL & "ippCodCurso,"
			SQL = SQL & "ippCodEvento,"
			SQL = SQL & "ippCodPessoa,"
			SQL = SQL & "ippSituacao)"
			
			SQL = SQL & " VALUES ("
			SQL = SQL & "'" & fSql(mippCodEmpresa) & "',"
			SQL = SQL & "'" & fSql(mippCodCurso) & "',"
			SQL = SQL & "'" & fSql(mippCodEvento) & "',"
			SQL = SQL & CStr(mippCodPessoa) & ","
			SQL = SQL & CStr(mippSituacao) & ")"
			
		Else 
			' Only the situation column changes; the key columns identify the row and stay as they
			' are.
			SQL = "UPDATE " & mvarBDEsquema & "TRN_IMPORT_PARTICIP SET "
			
			SQL = SQL & "ippSituacao = " & CStr(mippSituacao)
			
			SQL = SQL & " WHERE "
			SQL = SQL & " ippCodEmpresa ='" & fSql(mippCodEmpresa) & "'"
			SQL = SQL & " AND ippCodCurso ='" & fSql(mippCodCurso) & "'"
			SQL = SQL & " AND ippCodEvento ='" & fSql(mippCodEvento) & "'"
			SQL = SQL & " AND ippCodPessoa = " & CStr(mippCodPessoa)
		End If
		
		' mvarChaveExiste is not refreshed after this statement, so another Salva without a new
		' BuscaChave reuses the earlier answer.
		mvarCn.Execute(SQL, , -1)
		
		mvarRetorno = 0
		
Salva_fim: 
		
		Exit Sub
		
Salva_err: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		
		mvarRetorno = 2
		
		Resume Salva_fim
		
	End Sub
	
	
	''' <summary>
	''' Copies the current recordset row into the fields, replacing each NULL column with an empty
	''' string or 0, and sets Retorno to 0 on success.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo MoveDados_err
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		'campos Tabela TRN_IMPORT_PARTICIP
		If Not IsDbNull(mvarDset.Fields("ippCodEmpresa").Value) Then
			mippCodEmpresa = mvarDset.Fields("ippCodEmpresa").Value
		Else
			mippCodEmpresa = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("ippCodCurso").Value) Then
			mippCodCurso = mvarDset.Fields("ippCodCurso").Value
		Else
			mippCodCurso = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("ippCodEvento").Value) Then
			mippCodEvento = mvarDset.Fields("ippCodEvento").Value
		Else
			mippCodEvento = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("ippCodPessoa").Value) Then
			mippCodPessoa = mvarDset.Fields("ippCodPessoa").Value
		Else
			mippCodPessoa = 0
		End If
		
		If Not IsDbNull(mvarDset.Fields("ippSituacao").Value) Then
			mippSituacao = mvarDset.Fields("ippSituacao").Value
		Else
			mippSituacao = 0
		End If
		
		If Not IsDbNull(mvarDset.Fields("MteNomeExtenso").Value) Then
			mmteNomeExtenso = mvarDset.Fields("MteNomeExtenso").Value
		Else
			mmteNomeExtenso = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
			mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
		Else
			mmteNroMatrExterno = 0
		End If
		
		' The company column of MATRICULA_EXTERNA goes to CodEmpMte, separate from the
		' participant's ippCodEmpresa.
		If Not IsDbNull(mvarDset.Fields("mteCodEmpresa").Value) Then
			mmteCodEmpMte = mvarDset.Fields("mteCodEmpresa").Value
		Else
			mmteCodEmpMte = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("mteNroFilial").Value) Then
			mmteNroFilial = mvarDset.Fields("mteNroFilial").Value
		Else
			mmteNroFilial = 0
		End If
		
		If Not IsDbNull(mvarDset.Fields("mteCodAgrupMatr").Value) Then
			mmteCodAgrupMatr = mvarDset.Fields("mteCodAgrupMatr").Value
		Else
			mmteCodAgrupMatr = ""
		End If
		
		If Not IsDbNull(mvarDset.Fields("pesTipoPessoa").Value) Then
			mpesTipoPessoa = mvarDset.Fields("pesTipoPessoa").Value
		Else
			mpesTipoPessoa = ""
		End If
		
		mvarRetorno = 0
		
MoveDados_fim: 
		
		Exit Sub
		
MoveDados_err: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		
		mvarRetorno = 2
		
		GoTo MoveDados_fim
		
	End Sub
	
	
	''' <summary>
	''' No connection or search check precedes the delete. With mvarTotalSet True, every row of the
	''' table is removed.
	''' </summary>
	Public Sub Exclui()
		Dim SQL As String
		
		On Error GoTo Exclui_err
		
		SQL = "DELETE FROM " & mvarBDEsquema & "TRN_IMPORT_PARTICIP"
		
		If Not mvarTotalSet Then
			SQL = SQL & " WHERE "
			SQL = SQL & " ippCodEmpresa ='" & fSql(mippCodEmpresa) & "'"
			SQL = SQL & " AND ippCodCurso ='" & fSql(mippCodCurso) & "'"
			SQL = SQL & " AND ippCodEvento ='" & fSql(mippCodEvento) & "'"
			SQL = SQL & " AND ippCodPessoa = " & CStr(mippCodPessoa)
		End If
		
		mvarCn.Execute(SQL, , -1)
		
		mvarRetorno = 0
		
Exclui_fim: 
		
		Exit Sub
		
Exclui_err: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		
		mvarRetorno = 2
		
		GoTo Exclui_fim
		
	End Sub
	
	
	Public Sub LeProximo()
		' Errors from MoveNext or EOF are ignored here; Retorno comes from the EOF test or from
		' sMoveDados.
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		' Reaching the end leaves the fields holding the last row read.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	
	''' <summary>
	''' Closes any open recordset; On Error Resume Next tolerates a close on an already closed
	''' cursor.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v120/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		On Error Resume Next
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 marks TipoBanco as not informed until the caller sets it.
		mvarTipoBanco = -1
		mvarBDEsquema = ""
		
		mippCodEmpresa = ""
		mippCodCurso = ""
		mippCodEvento = ""
		mmteNomeExtenso = ""
		mmteCodEmpMte = ""
		mmteCodAgrupMatr = ""
		mpesTipoPessoa = ""
		
		Class_Initialize_VB6()
	End Sub
	
	Protected Overrides Sub Finalize()
		' Both finalization and Dispose run the same cleanup, so it can execute twice for one
		' object.
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		' After an explicit Dispose the finalizer is skipped, so the cleanup is not repeated by
		' the garbage collector.
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
