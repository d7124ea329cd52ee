' Manages the links between a course and its disciplines in TRN_CURSO_DISCIP over an ADO
' connection that the caller supplies. MontaSet joins those links with TRN_DISCIPLINA to list a
' course's disciplines with their title and hours. LeProximo walks the same open recordset, and
' sMoveDados copies each row into the fields. Salva adds one link and Exclui removes one, both
' keyed by company, course and discipline code, and neither one writes to TRN_DISCIPLINA.
Option Strict Off
Option Explicit On
Friend Class o76DisciplinaCurso
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarClasseBD As Short
	Private mvarRetorno As Short
	
	Private mtcdCodEmpresa As String
	Private mtcdCodCurso As String
	Private mtcdCodDisciplina As String
	''' <summary>
	''' Title and hours are filled only by the join in MontaSet. They have no setters, and Salva
	''' stores only the three key columns.
	''' </summary>
	Private mdcpTitulo As String
	Private mdcpCargaHoraria As Double
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mtcdCodEmpresa
		End Get
		Set(ByVal Value As String)
			mtcdCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCurso() As String
		Get
			CodCurso = mtcdCodCurso
		End Get
		Set(ByVal Value As String)
			mtcdCodCurso = Value
		End Set
	End Property
	
	Public Property CodDisciplina() As String
		Get
			CodDisciplina = mtcdCodDisciplina
		End Get
		Set(ByVal Value As String)
			mtcdCodDisciplina = Value
		End Set
	End Property
	
	Public ReadOnly Property Titulo() As String
		Get
			Titulo = mdcpTitulo
		End Get
	End Property
	
	Public ReadOnly Property CargaHoraria() As Double
		Get
			CargaHoraria = mdcpCargaHoraria
		End Get
	End Property
	
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property
	
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mvarClasseBD = Value
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	
	Public Sub MontaSet()
		On Error GoTo LedMonta_Err
		
		Dim wSql As String
		
		
		If (mvarCn Is Nothing) Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = eRetorno.BDErro
			Exit Sub
		End If
		
		
		' The State check keeps Close from being called on a recordset that is already closed.
		If Not (mvarDset Is Nothing) AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
		
		wSql = "SELECT dcpCodDisciplina, dcpTitulo,dcpCargaHoraria"
		
		wSql = wSql & " FROM TRN_CURSO_DISCIP,TRN_DISCIPLINA"
		
		wSql = wSql & " WHERE tcdCodEmpresa='" & Replace(mtcdCodEmpresa, "'", "''") & "'"
		' The join matches each link to its discipline on both company and code, so a link whose
		' discipline row is missing is not listed.
		wSql = wSql & " AND tcdCodEmpresa=dcpCodEmpresa"
		wSql = wSql & " AND tcdCodCurso='" & Replace(mtcdCodCurso, "'", "''") & "'"
		wSql = wSql & " AND tcdCodDisciplina=dcpCodDisciplina"
		wSql = wSql & " ORDER BY dcpCodDisciplina ASC"
		
		mvarDset = mvarCn.Execute(wSql, , 0)
		
		' A course with no disciplines sets Retorno to 1 and leaves the fields as they were.
		If (mvarDset.EOF()) Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
LedMonta_Exit: 
		Exit Sub
LedMonta_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	
	''' <summary>
	''' Inserts the link only when the company, course and discipline triple is absent. An existing
	''' triple reports 15, sets BDErro and writes nothing.
	''' </summary>
	Public Sub Salva()
		On Error GoTo LedSalva_Err
		
		Dim wSql As String
		
		
		wSql = "SELECT * "
		wSql = wSql & " FROM TRN_CURSO_DISCIP"
		wSql = wSql & " WHERE tcdCodEmpresa='" & Replace(mtcdCodEmpresa, "'", "''") & "'"
		wSql = wSql & " AND tcdCodCurso='" & Replace(mtcdCodCurso, "'", "''") & "'"
		wSql = wSql & " AND tcdCodDisciplina='" & Replace(mtcdCodDisciplina, "'", "''") & "'"
		
		Dim wDset As ADODB.Recordset
		wDset = mvarCn.Execute(wSql, , 0)
		
		If (wDset.EOF()) Then
			
			wSql = "INSERT INTO TRN_CURSO_DISCIP"
			wSql = wSql & " (tcdCodEmpresa,tcdCodCurso,tcdCodDisciplina) "
			wSql = wSql & " VALUES ('" & Replace(mtcdCodEmpresa, "'", "''") & "',"
			wSql = wSql & "'" & Replace(mtcdCodCurso, "'", "''") & "',"
			wSql = wSql & "'" & Replace(mtcdCodDisciplina, "'", "''") & "')"
			
			mvarCn.Execute(wSql)
			mvarRetorno = 0
		Else 
			Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
			mvarRetorno = eRetorno.BDErro
		End If
		
LedSalva_Exit: 
		' Runs on the success, duplicate and error paths alike. The Nothing check covers the case
		' where the probe query itself failed and wDset was never assigned.
		If Not (wDset Is Nothing) AndAlso wDset.State = ADODB.ObjectStateEnum.adStateOpen Then wDset.Close()
		Exit Sub
LedSalva_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = eRetorno.BDErro
		Resume LedSalva_Exit
	End Sub
	
	''' <summary>
	''' CodDisciplina is overwritten with the code of the current row. After MontaSet or LeProximo,
	''' Exclui therefore removes the link for the row just read.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo LbMoveDados_Err
		
		If (mvarDset Is Nothing) Then
			mvarRetorno = eRetorno.BDSemDados
			Exit Sub
		End If
		
		If (mvarDset.EOF()) Then
			mvarRetorno = eRetorno.BDSemDados
			Exit Sub
		End If
		
		If (IsDBNull(mvarDset.Fields("dcpCodDisciplina").Value)) Then
			mtcdCodDisciplina = ""
		Else
			mtcdCodDisciplina = mvarDset.Fields("dcpCodDisciplina").Value
		End If
		' The hours value passes through CR_fFormataValor before it is stored in the Double field.
		mdcpCargaHoraria = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("dcpCargaHoraria").Value)
		mdcpTitulo = mvarDset.Fields("dcpTitulo").Value
		
		mvarRetorno = eRetorno.BDSemErro
LbMoveDados_Exit: 
		Exit Sub
LbMoveDados_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	
	''' <summary>
	''' Removes only the link row. The discipline and its links to other courses remain.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo LedRem_Err
		
		
		Dim wSql As String
		
		
		wSql = "DELETE "
		wSql = wSql & " FROM TRN_CURSO_DISCIP"
		wSql = wSql & " WHERE tcdCodEmpresa='" & Replace(mtcdCodEmpresa, "'", "''") & "'"
		wSql = wSql & " AND tcdCodCurso='" & Replace(mtcdCodCurso, "'", "''") & "'"
		wSql = wSql & " AND tcdCodDisciplina='" & Replace(mtcdCodDisciplina, "'", "''") & "'"
		mvarCn.Execute(wSql)
		
		mvarRetorno = eRetorno.BDSemErro
		
LedRem_Exit: 
		Exit Sub
LedRem_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	''' <summary>
	''' Walks the recordset left by MontaSet. Retorno becomes BDSemDados once the cursor passes the
	''' last row or when no recordset exists, and errors are not reported.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If (mvarDset Is Nothing) Then
			mvarRetorno = eRetorno.BDSemDados
		Else
			mvarDset.MoveNext()
			If (mvarDset.EOF()) Then
				mvarRetorno = eRetorno.BDSemDados
			Else
				Call sMoveDados()
			End If
		End If
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not (mvarDset Is Nothing) AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	
	Public Sub New()
		mvarCn = Nothing
		mvarDset = Nothing
		mvarClasseBD = -1
		
		mtcdCodEmpresa = ""
		mtcdCodCurso = ""
		mtcdCodDisciplina = ""
		mdcpTitulo = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Only the recordset is released. The connection from BDConexao is left to its owner.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
