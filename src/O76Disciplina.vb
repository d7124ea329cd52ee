' Holds one row of TRN_DISCIPLINA in its fields and moves it to and from the database over an ADO
' connection that the caller supplies. A caller assigns BDConexao, sets the key properties, calls
' MontaSet to load the first matching row and then calls LeProximo to step through the rest,
' reading Retorno after each call. MontaSet leaves its recordset open between calls, so LeProximo
' and the private sMoveDados share it as a cursor. sMoveDados copies the current row into the
' fields. Salva inserts or updates the row from the fields, and Exclui deletes the row together
' with its TRN_DISC_INSTRUTOR links.
Option Strict Off
Option Explicit On
Friend Class o76Disciplina
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor opened by MontaSet and advanced by LeProximo. It stays open until the next MontaSet
	''' or Dispose, and each row read from it overwrites the data fields below.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarClasseBD As Short
	Private mvarRetorno As Short
	''' <summary>
	''' Chooses the shape of the query in MontaSet. True lists every discipline of the company
	''' ordered by code, and False fetches only the discipline whose code is in CodDisciplina.
	''' </summary>
	Private mvarTotalSet As Boolean
	
	Private mdcpCodEmpresa As String
	Private mdcpCodDisciplina As String
	Private mdcpTitulo As String
	''' <summary>
	''' Stored as a Double. On load the column value passes through CR_fFormataValor. On save the
	''' value is turned to text with CStr, passed through CR_DesformatVlr and placed in the SQL
	''' without quotes.
	''' </summary>
	Private mdcpCargaHoraria As Double
	Private mdcpConteudo As String
	Private mdcpConteudo1 As String
	Private mdcpConteudo2 As String
	Private mdcpConteudo3 As String
	Private mdcpConteudo4 As String
	Private mdcpConteudo5 As String
	
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mdcpCodEmpresa
		End Get
		Set(ByVal Value As String)
			mdcpCodEmpresa = Value
		End Set
	End Property
	
	
	Public Property CodDisciplina() As String
		Get
			CodDisciplina = mdcpCodDisciplina
		End Get
		Set(ByVal Value As String)
			mdcpCodDisciplina = Value
		End Set
	End Property
	
	
	Public Property Titulo() As String
		Get
			Titulo = mdcpTitulo
		End Get
		Set(ByVal Value As String)
			mdcpTitulo = Value
		End Set
	End Property
	
	
	Public Property CargaHoraria() As Double
		Get
			CargaHoraria = mdcpCargaHoraria
		End Get
		Set(ByVal Value As Double)
			mdcpCargaHoraria = Value
		End Set
	End Property
	
	
	Public Property Conteudo() As String
		Get
			Conteudo = mdcpConteudo
		End Get
		Set(ByVal Value As String)
			mdcpConteudo = Value
		End Set
	End Property
	
	
	Public Property Conteudo1() As String
		Get
			Conteudo1 = mdcpConteudo1
		End Get
		Set(ByVal Value As String)
			mdcpConteudo1 = Value
		End Set
	End Property
	
	
	Public Property Conteudo2() As String
		Get
			Conteudo2 = mdcpConteudo2
		End Get
		Set(ByVal Value As String)
			mdcpConteudo2 = Value
		End Set
	End Property
	
	
	Public Property Conteudo3() As String
		Get
			Conteudo3 = mdcpConteudo3
		End Get
		Set(ByVal Value As String)
			mdcpConteudo3 = Value
		End Set
	End Property
	
	
	Public Property Conteudo4() As String
		Get
			Conteudo4 = mdcpConteudo4
		End Get
		Set(ByVal Value As String)
			mdcpConteudo4 = Value
		End Set
	End Property
	
	
	Public Property Conteudo5() As String
		Get
			Conteudo5 = mdcpConteudo5
		End Get
		Set(ByVal Value As String)
			mdcpConteudo5 = Value
		End Set
	End Property
	
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches back to list-all mode, so a caller who wants a
			' single row must set TotalSet to False after setting BDConexao. Before any connection
			' is assigned the flag holds the Boolean default, False.
			mvarTotalSet = True
		End Set
	End Property
	
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mvarClasseBD = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Reports the outcome of the last call. A successful save or delete sets it to 0 or BDSemErro,
	''' failures set BDErro, and MontaSet sets the literal 1 when its query returns no rows.
	''' </summary>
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
	
	
	''' <summary>
	''' Runs the select and loads the first row through sMoveDados. Without a connection it reports
	''' error 1002, sets BDErro and returns before the previous recordset is closed.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo LedMonta_Err
		
		Dim wSql As String
		
		
		If (mvarCn Is Nothing) Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = eRetorno.BDErro
			Exit Sub
		End If
		
		
		' The previous result is closed and dropped first. If the query fails, LeProximo then finds no
		' recordset and reports BDSemDados instead of reading old rows.
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
		
		wSql = "SELECT * FROM TRN_DISCIPLINA "
		' Single quotes are doubled, so a code O'B becomes the literal 'O''B'.
		wSql = wSql & " WHERE dcpCodEmpresa='" & Replace(mdcpCodEmpresa, "'", "''") & "'"
		If Not mvarTotalSet Then
			wSql = wSql & " AND dcpCodDisciplina='" & Replace(mdcpCodDisciplina, "'", "''") & "'"
		Else 
			wSql = wSql & " ORDER BY dcpCodDisciplina"
		End If
		
		mvarDset = mvarCn.Execute(wSql, , 0)
		
		' When the result is empty the fields keep their earlier values, because sMoveDados is not
		' reached.
		If (mvarDset.EOF()) Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
LedMonta_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	
	''' <summary>
	''' pModo gives the intended action, and the existence check below decides whether it is
	''' allowed. Inclusion on a missing key inserts, and any other mode on an existing key updates.
	''' Inclusion on an existing key reports 15, and another mode on a missing key reports 45. Both
	''' refusals set BDErro and write nothing.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo LedSalva_Err
		
		Dim wSql As String
		Dim wModo As Short
		Dim wDset As ADODB.Recordset
		
		
		wSql = "SELECT * FROM TRN_DISCIPLINA"
		wSql = wSql & " WHERE "
		wSql = wSql & " dcpCodEmpresa ='" & Replace(mdcpCodEmpresa, "'", "''") & "'"
		wSql = wSql & " AND dcpCodDisciplina ='" & Replace(mdcpCodDisciplina, "'", "''") & "'"
		
		wDset = mvarCn.Execute(wSql, , 0)
		
		If (wDset.EOF()) Then
			If (pModo = eModoManut.eModoInclusao) Then
				wModo = eModoManut.eModoInclusao
			Else 
				wDset.Close()
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mvarRetorno = eRetorno.BDErro
				Exit Sub
			End If
		Else 
			If (pModo = eModoManut.eModoInclusao) Then
				wDset.Close()
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mvarRetorno = eRetorno.BDErro
				Exit Sub
			Else 
				wModo = eModoManut.eModoAlteracao
			End If
		End If
		' Only the insert and update paths reach this line, so the probe recordset is closed on
		' every path before the write runs.
		wDset.Close()
		
		
		If (wModo = eModoManut.eModoInclusao) Then
			wSql = "INSERT INTO TRN_DISCIPLINA("
			wSql = wSql & " dcpCodEmpresa,"
			wSql = wSql & " dcpCodDisciplina,"
			wSql = wSql & " dcpTitulo,"
			wSql = wSql & " dcpCargaHoraria,"
			wSql = wSql & "dcpConteudo,dcpConteudo1,dcpConteudo2,dcpConteudo3,dcpConteudo4,dcpConteudo5)"
			wSql = wSql & " VALUES ("
			wSql = wSql & "'" & Replace(mdcpCodEmpresa, "'", "''") & "',"
			wSql = wSql & "'" & Replace(mdcpCodDisciplina, "'", "''") & "',"
			' Text columns pass through CR_fCheckTexto, while the two key columns use the same
			' quote doubling as the WHERE clauses.
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpTitulo) & "',"
			wSql = wSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mdcpCargaHoraria)) & ","
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo) & "',"
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo1) & "',"
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo2) & "',"
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo3) & "',"
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo4) & "',"
			wSql = wSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo5) & "')"
		Else 
			' The key columns are not in the SET list, so the update changes only the title, the
			' hours and the six content columns of the row found by the current keys.
			wSql = "UPDATE TRN_DISCIPLINA SET "
			wSql = wSql & "dcpTitulo ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpTitulo) & "',"
			wSql = wSql & "dcpCargaHoraria = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mdcpCargaHoraria)) & ","
			wSql = wSql & "dcpConteudo ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo) & "',"
			wSql = wSql & "dcpConteudo1 ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo1) & "',"
			wSql = wSql & "dcpConteudo2 ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo2) & "',"
			wSql = wSql & "dcpConteudo3 ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo3) & "',"
			wSql = wSql & "dcpConteudo4 ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo4) & "',"
			wSql = wSql & "dcpConteudo5 ='" & CR77Lib.oLib.CR_fCheckTexto(mdcpConteudo5) & "'"
			wSql = wSql & " WHERE "
			wSql = wSql & " dcpCodEmpresa ='" & Replace(mdcpCodEmpresa, "'", "''") & "'"
			wSql = wSql & " AND dcpCodDisciplina ='" & Replace(mdcpCodDisciplina, "'", "''") & "'"
		End If
		
		' Retorno becomes 0 only if the statement runs without raising. An error jumps to
		' LedSalva_Err, and Resume then leaves through LedSalva_Exit.
		mvarCn.Execute(wSql)
		mvarRetorno = 0
		
LedSalva_Exit: 
		Exit Sub
LedSalva_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = eRetorno.BDErro
		Resume LedSalva_Exit
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the fields. A NULL text column becomes an empty
	''' string and a NULL CargaHoraria becomes 0. MontaSet calls it for the first row and LeProximo
	''' for later rows, and it reports BDSemDados when there is no recordset or the recordset is at
	''' EOF.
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
		
		If (IsDBNull(mvarDset.Fields("dcpCodEmpresa").Value)) Then
			mdcpCodEmpresa = ""
		Else
			mdcpCodEmpresa = mvarDset.Fields("dcpCodEmpresa").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpCodDisciplina").Value)) Then
			mdcpCodDisciplina = ""
		Else
			mdcpCodDisciplina = mvarDset.Fields("dcpCodDisciplina").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpTitulo").Value)) Then
			mdcpTitulo = ""
		Else
			mdcpTitulo = mvarDset.Fields("dcpTitulo").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpCargaHoraria").Value)) Then
			mdcpCargaHoraria = 0
		Else
			mdcpCargaHoraria = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("dcpCargaHoraria").Value)
		End If
		
		If (IsDBNull(mvarDset.Fields("dcpConteudo").Value)) Then
			mdcpConteudo = ""
		Else
			mdcpConteudo = mvarDset.Fields("dcpConteudo").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpConteudo1").Value)) Then
			mdcpConteudo1 = ""
		Else
			mdcpConteudo1 = mvarDset.Fields("dcpConteudo1").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpConteudo2").Value)) Then
			mdcpConteudo2 = ""
		Else
			mdcpConteudo2 = mvarDset.Fields("dcpConteudo2").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpConteudo3").Value)) Then
			mdcpConteudo3 = ""
		Else
			mdcpConteudo3 = mvarDset.Fields("dcpConteudo3").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpConteudo4").Value)) Then
			mdcpConteudo4 = ""
		Else
			mdcpConteudo4 = mvarDset.Fields("dcpConteudo4").Value
		End If
		If (IsDBNull(mvarDset.Fields("dcpConteudo5").Value)) Then
			mdcpConteudo5 = ""
		Else
			mdcpConteudo5 = mvarDset.Fields("dcpConteudo5").Value
		End If
		
		mvarRetorno = eRetorno.BDSemErro
		Exit Sub
LbMoveDados_Err: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	
	''' <summary>
	''' Runs two separate deletes on the connection: first the discipline row, then the instructor
	''' links with the same company and code. If the first delete raises, the second is skipped. If
	''' the second raises, the first has already run. Errors here go to CR_TrataErros, not
	''' CR_ExibeErros.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo LedRem_Err
		
		
		Dim wSql As String
		
		
		wSql = "DELETE FROM TRN_DISCIPLINA "
		wSql = wSql & " WHERE dcpCodEmpresa='" & Replace(mdcpCodEmpresa, "'", "''") & "'"
		wSql = wSql & " AND dcpCodDisciplina='" & Replace(mdcpCodDisciplina, "'", "''") & "'"
		mvarCn.Execute(wSql)
		
		wSql = "DELETE FROM TRN_DISC_INSTRUTOR"
		wSql = wSql & " WHERE tidCodEmpresa='" & Replace(mdcpCodEmpresa, "'", "''") & "'"
		wSql = wSql & " AND tidCodDisciplina='" & Replace(mdcpCodDisciplina, "'", "''") & "'"
		mvarCn.Execute(wSql)
		
		mvarRetorno = eRetorno.BDSemErro
		Exit Sub
		
LedRem_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = eRetorno.BDErro
	End Sub
	
	''' <summary>
	''' Errors are not reported here. A caller's loop ends when Retorno becomes BDSemDados, which
	''' happens once the cursor passes the last row or when no MontaSet result exists.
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
		
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' mvarTotalSet and mdcpCargaHoraria are not assigned here, so they start as False and 0.
	''' </summary>
	Public Sub New()
		mvarCn = Nothing
		mvarDset = Nothing
		
		mdcpCodEmpresa = ""
		mdcpCodDisciplina = ""
		mdcpTitulo = ""
		mdcpConteudo = ""
		mdcpConteudo1 = ""
		mdcpConteudo2 = ""
		mdcpConteudo3 = ""
		mdcpConteudo4 = ""
		mdcpConteudo5 = ""
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only the recordset is closed and dropped. The connection given through BDConexao stays open
	''' for its owner.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
