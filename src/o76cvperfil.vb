' Reads and writes rows of CRL_PESSOA_PERFIL, keyed by person, factor group, factor and grade,
' through an ADO connection the caller supplies. Each statement is built as text, passed to
' CR77Lib.oSQL.CR_Traduz, and run only when that call returns true. Failures are shown through
' CR77Lib.oErr.CR_ExibeErros and recorded in Retorno. Callers set BDConexao and BDClasse first,
' then either walk rows with MontaSet and LeProximo, or call BuscaChave before Salva so the
' insert-or-update choice rests on whether the key exists. The loaded row's values live in the
' same fields that serve as keys for later writes.
Option Strict Off
Option Explicit On

Friend Class o76CVPerfil
	Implements System.IDisposable
	
	'---------------------------------------------------------------
	
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	
	'---------------------------------------------------------------
	
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	
	''' <summary>
	''' Outcome of the last operation as the methods set it: 0 for success, 1 when there is no row
	''' to load, 2 for failure.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When true, MontaSet loads all profile rows for the person; when false, only the rows
	''' matching the full key. Setting BDConexao turns it on.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	
	''' <summary>
	''' Set through BDClasse. The -1 from the constructor means unset, and MontaSet, BuscaChave and
	''' CalcNroRegs stop with an error while it stays so.
	''' </summary>
	Private mTipoBanco As Short
	
	'--------------------------------------------------------------
	
	Private mCodPessoa As Integer
	Private mCodGrupoFator As String
	Private mCodFator As String
	Private mOrdemGrau As Short
	
	'----------------
	'Atributo Extra
	'----------------
	Private mDenomFator As String
	
	
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mCodPessoa
			
		End Get
		Set(ByVal Value As Integer)
			
			mCodPessoa = Value
			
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
	
	Public Property OrdemGrau() As Short
		Get
			
			OrdemGrau = mOrdemGrau
			
		End Get
		Set(ByVal Value As Short)
			
			mOrdemGrau = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Filled only from the joined CAD_FATOR column when a row is loaded, so it stays empty for a
	''' key the caller typed in.
	''' </summary>
	Public ReadOnly Property DenominacaoFator() As String
		Get
			
			DenominacaoFator = mDenomFator
			
		End Get
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			
			BDConexao = mCnx
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			' Assigning a connection also selects the whole-set mode, so TotalSet = False must
			' come after this to narrow MontaSet to one key.
			mCnx = Value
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
	
	''' <summary>
	''' Runs a select that joins each profile row to CAD_FATOR for its factor name, then loads the
	''' first row into the fields. Retorno is 1 when nothing matched. The recordset stays open in
	''' mDset for LeProximo.
	''' </summary>
	Public Sub MontaSet()
		
		On Error GoTo Erro_MontaSet
		
		Dim sSql As String = ""
		Dim iRetorno As Short
		
		If mCnx Is Nothing Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSql = "SELECT P.*, F.DenominacaoFator "
		sSql = sSql & " FROM CRL_PESSOA_PERFIL P, CAD_FATOR F"
		sSql = sSql & " WHERE P.CodGrupoFator=F.CodGrupoFator"
		sSql = sSql & " AND P.CodFator=F.CodFator "
		
		sSql = sSql & " AND P.CodPessoa = %" & CStr(mCodPessoa)
		
		' Example: with mTotalSet true and mCodPessoa 7, all rows of person 7 come back ordered by
		' factor, then grade. With it false, the group, factor and grade conditions are appended,
		' so only rows with that exact key match.
		If mTotalSet = False Then
			sSql = sSql & " AND P.CodGrupoFator =$[" & mCodGrupoFator & "]"
			sSql = sSql & " AND P.CodFator =$[" & mCodFator & "]"
			sSql = sSql & " AND P.OrdemGrau=%" & CStr(mOrdemGrau)
		Else
			sSql = sSql & " ORDER BY P.CodFator ASC, P.OrdemGrau ASC"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			' Retorno is set to 0 by sMoveDados once the first row is copied.
			sMoveDados()
		End If
		
		Exit Sub
Erro_MontaSet: 
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Checks whether a row with the full four-part key exists and records the answer for Salva.
	''' Returns false both when the row is missing and when the lookup failed; only mBuscaChave
	''' tells the two apart.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo Erro_BuscaChave
		
		Dim sSql As String = ""
		Dim iRetorno As Short
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSql = "SELECT * FROM CRL_PESSOA_PERFIL"
		sSql = sSql & " WHERE "
		
		sSql = sSql & " CodPessoa = %" & CStr(mCodPessoa)
		
		sSql = sSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSql = sSql & " AND CodFator =$[" & mCodFator & "]"
		
		sSql = sSql & " AND OrdemGrau =%" & CStr(mOrdemGrau)
		
		Dim dSet As ADODB.Recordset
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				dSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Sai_BuscaChave
			End If
		End With
		
		If dSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' Reached on both the normal and the error path, so the local recordset is closed whichever way
' the method ended.
Sai_BuscaChave: 
		If Not dSet Is Nothing Then
			If dSet.State = ADODB.ObjectStateEnum.adStateOpen Then dSet.Close()
		End If
		dSet = Nothing
		
		Exit Function
Erro_BuscaChave: 
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Sai_BuscaChave
		
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert, which needs the key to be absent; any other value asks for an
	''' update, which needs the key present. Example: after BuscaChave found the row, Salva(1) shows
	''' error 15 and sets Retorno 2, while Salva(0) runs the update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Erro_Salva
		
		Dim sSql As String = ""
		Dim iRetorno As Short
		
		If mBuscaChave = False Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		Dim iModo As Short
		If mChaveExiste = False Then
			If pModo = 1 Then
				iModo = 1
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				iRetorno = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				iModo = 0
			End If
		End If
		
Grava_Salva: 
		If iModo = 1 Then
			sSql = "INSERT INTO CRL_PESSOA_PERFIL("
			sSql = sSql & "CodPessoa,"
			sSql = sSql & "CodGrupoFator,"
			sSql = sSql & "CodFator,"
			sSql = sSql & "OrdemGrau)"
			sSql = sSql & " VALUES ("
			
			sSql = sSql & "%" & CStr(mCodPessoa) & ","
			sSql = sSql & "$[" & mCodGrupoFator & "],"
			sSql = sSql & "$[" & mCodFator & "],"
			sSql = sSql & "%" & CStr(mOrdemGrau) & ")"
			
		Else
			' The update matches the whole key, grade included, as BuscaChave does.
			sSql = "UPDATE CRL_PESSOA_PERFIL SET "
			sSql = sSql & "OrdemGrau = %" & CStr(mOrdemGrau)
			sSql = sSql & " WHERE "
			
			sSql = sSql & " CodPessoa = %" & CStr(mCodPessoa)
			
			sSql = sSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			sSql = sSql & " AND CodFator =$[" & mCodFator & "]"
			sSql = sSql & " AND OrdemGrau =%" & CStr(mOrdemGrau)
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Sai_Salva: 
		Exit Sub
Erro_Salva: 
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' If the error display returns 4, the statement is rebuilt and run again from Grava_Salva;
		' any other answer ends with Retorno 2.
		If iRetorno = 4 Then Resume Grava_Salva
		mRetorno = 2
		Resume Sai_Salva
		
	End Sub
	
	Public Function CalcNroRegs() As Integer
		
		On Error GoTo Erro_CalcNroRegs
		
		Dim sSql As String = ""
		Dim iRetorno As Short
		
		If mTipoBanco = -1 Then
			iRetorno = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
			Exit Function
		End If
		
		sSql = "SELECT COUNT(*) AS C "
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) = False Then
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
				Exit Function
			End If
		End With
		
		
Sai_CalcNroRegs: 
		
		Exit Function
Erro_CalcNroRegs: 
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
		CalcNroRegs = 0
		Resume Sai_CalcNroRegs
		
	End Function
	
	''' <summary>
	''' Copies the current mDset row into the fields, turning database nulls into 0 or an empty
	''' string, and sets Retorno to 0. A missing or exhausted recordset gives 1 instead.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Erro_MoveDados
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		If IsDBNull(mDset.Fields("CodGrupoFator").Value) Then
			mCodGrupoFator = ""
		Else
			mCodGrupoFator = mDset.Fields("CodGrupoFator").Value
		End If
		If IsDBNull(mDset.Fields("CodFator").Value) Then
			mCodFator = ""
		Else
			mCodFator = mDset.Fields("CodFator").Value
		End If
		If IsDBNull(mDset.Fields("OrdemGrau").Value) Then
			mOrdemGrau = 0
		Else
			mOrdemGrau = mDset.Fields("OrdemGrau").Value
		End If
		If IsDBNull(mDset.Fields("DenominacaoFator").Value) Then
			mDenomFator = ""
		Else
			mDenomFator = mDset.Fields("DenominacaoFator").Value
		End If
		mRetorno = 0
		Exit Sub
Erro_MoveDados: 
		Dim iRetorno As Short
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the profile row matching the full key, then the rows with the same key in
	''' CRL_PESSOA_PERFIL_HIST. Each statement is translated and executed in turn, so a failure at
	''' the second one leaves Retorno 2 after the first delete has already run.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Erro_Exclui
		
		Dim sSql As String = ""
		Dim iRetorno As Short
		
		sSql = "DELETE FROM CRL_PESSOA_PERFIL"
		sSql = sSql & " WHERE "
		
		sSql = sSql & " CodPessoa = %" & CStr(mCodPessoa)
		
		sSql = sSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSql = sSql & " AND CodFator =$[" & mCodFator & "]"
		
		sSql = sSql & " AND OrdemGrau =%" & CStr(mOrdemGrau)
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		sSql = "DELETE FROM CRL_PESSOA_PERFIL_HIST"
		sSql = sSql & " WHERE "
		
		sSql = sSql & " CodPessoa = %" & CStr(mCodPessoa)
		
		sSql = sSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSql = sSql & " AND CodFator =$[" & mCodFator & "]"
		
		sSql = sSql & " AND OrdemGrau = %" & CStr(mOrdemGrau)
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
Erro_Exclui: 
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row; Retorno 1 marks the end of
	''' the rows. Errors are ignored here, so Retorno keeps whatever value sMoveDados or an earlier
	''' step left.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			mDset.MoveNext()
			If mDset.EOF Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Closes the recordset left open by MontaSet. The connection from BDConexao is left to its
	''' owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		
	End Sub
	
	''' <summary>
	''' Starts with no connection, no recordset, an unset database class and empty text keys, so
	''' MontaSet and BuscaChave refuse to run until BDConexao and BDClasse are assigned.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mCodGrupoFator = ""
		mCodFator = ""
		mDenomFator = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Both disposal paths only run Class_Terminate_VB6; the disposing flag is not consulted.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
