' Reads and writes rows of CES_CARGO_ESPECIFICACAO, each keyed by company, position, factor group,
' factor and grade, and holding weight, points, required level and accepted gap values. Callers
' set the key properties, BDConexao and BDClasse first. They then call MontaSet and walk the rows
' with LeProximo, call BuscaChave followed by Salva to insert or update, or call Exclui to delete.
' Every statement is written with $[...] and % markers, passed to CR77Lib.oSQL.CR_Traduz, and the
' text it leaves in CR_SQLGerado is executed on the connection. Outcomes come back through Retorno
' (0 ok, 1 no rows, 2 error), and errors are shown through CR77Lib.oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Friend Class o76CargoRequisitos
	Implements IDisposable
	
	'------ Propriedades desta Classe
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave ran its query without error; Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Result set of MontaSet, positioned on the current row; sMoveDados copies that row into the
	''' fields below and LeProximo advances it.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	
	''' <summary>
	''' Not cleared when a method starts, so read it only after a call that sets it; BuscaChave
	''' never touches it and reports through its return value instead.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' True selects list mode in MontaSet (all grades of the position, ordered); False selects a
	''' single-record lookup by the full key.
	''' </summary>
	Private mTotalSet As Boolean
	Private mTotalGrp As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse was never assigned; MontaSet and BuscaChave stop with an error while it
	''' holds that value.
	''' </summary>
	Private mTipoBanco As Short = -1
	Private mCodEmpresa As String = ""
	Private mCodCargo As String = ""
	Private mCodGrupoFator As String = ""
	Private mCodFator As String = ""
	Private mPesoFator As Short
	Private mNroGrau As Short
	Private mNroPontosGrau As Short
	Private mExigivel As Short
	Private mGapAceito As Short
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	Public Property CodGrupoFator() As String
		Get
			CodGrupoFator = mCodGrupoFator
		End Get
		Set(ByVal Value As String)
			mCodGrupoFator = Value
		End Set
	End Property
	
	Public Property CodFator() As String
		Get
			CodFator = mCodFator
		End Get
		Set(ByVal Value As String)
			mCodFator = Value
		End Set
	End Property
	
	Public Property PesoFator() As Short
		Get
			PesoFator = mPesoFator
		End Get
		Set(ByVal Value As Short)
			mPesoFator = Value
		End Set
	End Property
	
	Public Property NroGrau() As Short
		Get
			NroGrau = mNroGrau
		End Get
		Set(ByVal Value As Short)
			mNroGrau = Value
		End Set
	End Property
	
	Public Property NroPontosGrau() As Short
		Get
			NroPontosGrau = mNroPontosGrau
		End Get
		Set(ByVal Value As Short)
			mNroPontosGrau = Value
		End Set
	End Property
	
	Public Property Exigivel() As Short
		Get
			Exigivel = mExigivel
		End Get
		Set(ByVal Value As Short)
			mExigivel = Value
		End Set
	End Property
	
	Public Property GapAceito() As Short
		Get
			GapAceito = mGapAceito
		End Get
		Set(ByVal Value As Short)
			mGapAceito = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
			' Assigning the connection switches to list mode, so TotalSet = False must be set
			' after BDConexao, not before, to get a single-record lookup.
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			
			Retorno = mRetorno
			
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TotalGrp() As Boolean
		Set(ByVal Value As Boolean)
			mTotalGrp = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	Public Sub MontaSet()
		'---------------------------------------------------------------------------
		'   Objetivo   - Pesquisar registros em banco de dados e montar um Recordset
		'   Retorno    - 0 - OK
		'              - 1 - Nao tem registros
		'              - 2 - Erro
		'---------------------------------------------------------------------------
		On Error GoTo vTrata
		
		Dim vSQL As String = ""

		' Both checks run before mDset is replaced, so a failed precondition leaves any earlier
		' result set in place.
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		vSQL = "SELECT * FROM CES_CARGO_ESPECIFICACAO"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQL = vSQL & " AND CodCargo =$[" & mCodCargo & "]"
		' Always applied to a single-record lookup. In list mode it narrows the list to one factor
		' group; otherwise all groups of the position are returned.
		If mTotalGrp Or mTotalSet = False Then
			vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		End If

		' Example: TotalSet True with TotalGrp False filters on CodEmpresa and CodCargo only and
		' orders by group, factor, grade; TotalSet False adds CodGrupoFator, CodFator and NroGrau,
		' and TotalGrp then has no effect.
		If mTotalSet = False Then
			vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
			vSQL = vSQL & " AND NroGrau = %" & CStr(mNroGrau)
		Else
			vSQL = vSQL & " ORDER BY CodGrupoFator ASC, CodFator ASC, NroGrau ASC"
		End If
		With CR77Lib.oSQL
			' When CR_Traduz returns False, its message and generated text are shown and no
			' statement is run.
			If .CR_Traduz(vSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' On a non-empty result, sMoveDados loads the first row into the properties and sets
		' Retorno to 0; this is the only path where MontaSet ends with 0.
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
vTrata: 
		' Any runtime error, including a failed Execute, ends here with Retorno 2.
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Returns True when a row with all five key values exists, and records both the answer and the
	''' fact that the lookup completed, for Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo vTrata
		
		Dim vRst As ADODB.Recordset
		Dim vSQL As String = ""
		
		' Cleared first, so a lookup that fails or stops early leaves Salva blocked.
		mBuscaChave = False
		BuscaChave = False
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		vSQL = "SELECT * FROM CES_CARGO_ESPECIFICACAO"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQL = vSQL & " AND CodCargo =$[" & mCodCargo & "]"
		vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
		vSQL = vSQL & " AND NroGrau = %" & CStr(mNroGrau)
		With CR77Lib.oSQL
			If .CR_Traduz(vSQL, False) Then
				vRst = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo vFim
			End If
		End With
		
		If vRst.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only after the query ran, whether or not a row was found.
		mBuscaChave = True
		
vFim: 
		' Reached on the normal path, after a translation failure and, through Resume, after a
		' runtime error; in the last two cases vRst may still be Nothing, hence the check.
		If Not vRst Is Nothing AndAlso vRst.State = ADODB.ObjectStateEnum.adStateOpen Then vRst.Close()
		vRst = Nothing
		
		Exit Function
vTrata: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume vFim
		
	End Function
	
	''' <summary>
	''' pModo 1 inserts and any other value updates. Example: key absent with pModo 1 inserts,
	''' absent with pModo 2 shows error 45, present with pModo 1 shows error 15, present with pModo
	''' 2 updates.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		' pModo - 1 Inclusão
		Dim vSQL As String
		' Holds 1 for INSERT and 0 for UPDATE; its value survives the Resume TrataErro retry
		' below.
		Dim pErro As Short
		
		On Error GoTo vTrata
		vSQL = ""
		' Depends on an earlier BuscaChave. The flag stays True until the next BuscaChave, so key
		' properties changed in between make Salva act on the old existence result.
		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mChaveExiste = False Then
			If pModo = 1 Then
				pErro = 1
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				pErro = 0
			End If
		End If
		
' Retry point: the error handler resumes here when CR_ExibeErros returns 4, rebuilding and
' executing the same statement again.
TrataErro: 
		
		If pErro = 1 Then
			vSQL = "INSERT INTO CES_CARGO_ESPECIFICACAO("
			vSQL = vSQL & "CodEmpresa,"
			vSQL = vSQL & "CodCargo,"
			vSQL = vSQL & "CodGrupoFator,"
			vSQL = vSQL & "CodFator,"
			vSQL = vSQL & "NroGrau,"
			vSQL = vSQL & "PesoFator,"
			vSQL = vSQL & "NroPontosGrau,"
			vSQL = vSQL & "Exigivel,"
			vSQL = vSQL & "GapAceito)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "$[" & mCodEmpresa & "],"
			vSQL = vSQL & "$[" & mCodCargo & "],"
			vSQL = vSQL & "$[" & mCodGrupoFator & "],"
			vSQL = vSQL & "$[" & mCodFator & "],"
			vSQL = vSQL & "%" & CStr(mNroGrau) & ","
			vSQL = vSQL & "%" & CStr(mPesoFator) & ","
			vSQL = vSQL & "%" & CStr(mNroPontosGrau) & ","
			vSQL = vSQL & "%" & CStr(mExigivel) & ","
			vSQL = vSQL & "%" & CStr(mGapAceito) & ")"
		Else
			' Only the non-key columns change; the five key columns select the row and are left as
			' they are.
			vSQL = "UPDATE CES_CARGO_ESPECIFICACAO SET "
			vSQL = vSQL & "PesoFator = %" & CStr(mPesoFator) & ","
			vSQL = vSQL & "NroPontosGrau = %" & CStr(mNroPontosGrau) & ","
			vSQL = vSQL & "Exigivel = %" & CStr(mExigivel) & ","
			vSQL = vSQL & "GapAceito =%" & CStr(mGapAceito)
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			vSQL = vSQL & " AND CodCargo =$[" & mCodCargo & "]"
			vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
			vSQL = vSQL & " AND NroGrau = %" & CStr(mNroGrau)
		End If
		With CR77Lib.oSQL
			If .CR_Traduz(vSQL, False) Then
				Call mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
vFim: 
		
		Exit Sub
vTrata: 
		' A return value of 4 from the error display retries the statement; any other answer ends
		' with Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume TrataErro
		End If
		mRetorno = 2
		Resume vFim
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into every field, key properties included, so in list mode
	''' CodGrupoFator, CodFator and NroGrau follow the row being read. Null text becomes an empty
	''' string and null numbers become 0.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo vTrata
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = CStr(mDset("CodEmpresa").Value)
		End If
		
		If IsDBNull(mDset("CodCargo").Value) Then
			mCodCargo = ""
		Else
			mCodCargo = CStr(mDset("CodCargo").Value)
		End If
		
		If IsDBNull(mDset("CodGrupoFator").Value) Then
			mCodGrupoFator = ""
		Else
			mCodGrupoFator = CStr(mDset("CodGrupoFator").Value)
		End If
		
		If IsDBNull(mDset("CodFator").Value) Then
			mCodFator = ""
		Else
			mCodFator = CStr(mDset("CodFator").Value)
		End If
		
		If IsDBNull(mDset("PesoFator").Value) Then
			mPesoFator = 0
		Else
			' CShort raises an error for values outside -32768 to 32767, which sends control to
			' the handler with Retorno 2.
			mPesoFator = CShort(mDset("PesoFator").Value)
		End If
		
		If IsDBNull(mDset("NroGrau").Value) Then
			mNroGrau = 0
		Else
			mNroGrau = CShort(mDset("NroGrau").Value)
		End If
		
		If IsDBNull(mDset("NroPontosGrau").Value) Then
			mNroPontosGrau = 0
		Else
			mNroPontosGrau = CShort(mDset("NroPontosGrau").Value)
		End If
		
		If IsDBNull(mDset("Exigivel").Value) Then
			mExigivel = 0
		Else
			mExigivel = CShort(mDset("Exigivel").Value)
		End If
		
		If IsDBNull(mDset("GapAceito").Value) Then
			mGapAceito = 0
		Else
			mGapAceito = CShort(mDset("GapAceito").Value)
		End If
		
		
		mRetorno = 0
		
		Exit Sub
vTrata: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the row matching the full key. Unlike MontaSet it checks neither the connection nor
	''' BDClasse, and a missing connection raises an error that the handler turns into Retorno 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo vTrata
		Dim vSQL As String
		vSQL = "DELETE FROM CES_CARGO_ESPECIFICACAO"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQL = vSQL & " AND CodCargo =$[" & mCodCargo & "]"
		vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
		vSQL = vSQL & " AND NroGrau = %" & CStr(mNroGrau)
		With CR77Lib.oSQL
			If .CR_Traduz(vSQL, False) Then
				Call mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
vTrata: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances through the MontaSet result: Retorno becomes 1 at the end of the set, otherwise
	''' sMoveDados loads the row and sets 0. Typical loop: call MontaSet, then read properties and
	''' call LeProximo while Retorno is 0.
	''' </summary>
	Public Sub LeProximo()
		' Errors are skipped rather than reported, so a failed MoveNext falls through to the EOF
		' check.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
	End Sub
	
	'+--------------------------------------------------------------------------+
	'| Metodos de Inicializacao e Terminaçao de Classe                          |
	'|--------------------------------------------------------------------------|
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Releases the reference to the result set; reached through Dispose.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		mDset = Nothing
		
	End Sub
	
	'+--------------------------------------------------------------------------+
	'| Implementacao dos metodos de Inicializacao e Terminaçao da Classe        |
	'|--------------------------------------------------------------------------|
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Runs the terminate logic and suppresses finalization; the connection held in BDConexao is
	''' not closed here.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
	
End Class
