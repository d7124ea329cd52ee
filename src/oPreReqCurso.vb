' Reads and writes a course's prerequisite rows in two tables: TRN_PREREQ_ATR, joined to
' TRN_ATRIBUTO, and TRN_PREREQ_FAT, joined to FATOR. It works over an ADODB connection supplied
' through BD. A caller sets the key properties and calls MontaSetAtr or MontaSetFat, which opens
' an ordered cursor and loads its first row into the private fields. The caller then calls
' LeProximoAtr or LeProximoFat until Retorno stops being 0. SalvaAtr and SalvaFat look up the key
' to choose between INSERT and UPDATE, and ExcluiAtr and ExcluiFat delete by key. The Monta,
' Salva, Exclui and LeProximo methods report through Retorno rather than by raising, and both row
' families share the one cursor in mvarDset.
Option Strict Off
Option Explicit On
Friend Class oPreReqCurso
    Implements System.IDisposable
	' Purpose   : Classe que abstrai uma Junção de Pré-Requisito
	' Layer     : Segundo nível
	' File      : oPreReqCurso.cls
	' Date      : 12/02/99
	
	Private mvarCn As ADODB.Connection 'Conexão com banco
	''' <summary>
	''' One cursor serves both the attribute reads and the factor reads. Opening one family closes
	''' the other's cursor, so LeProximoAtr must follow MontaSetAtr and LeProximoFat must follow
	''' MontaSetFat.
	''' </summary>
	Private mvarDset As ADODB.Recordset 'Dset
	''' <summary>
	''' Holds 0 after success. Holds 1 when a query returns no row, or the cursor is exhausted or
	''' absent. Holds 2 after an error or a missing connection.
	''' </summary>
	Private mvarRetorno As Short 'Retorno da última operação da classe
	Private mvarTotalSet As Boolean 'Define se a leitura é total ou parcial
	Private mvarTipoBanco As Short 'Define se o banco é CONSULTA ou UPDATE
	
	'Propriedades da tabela TRN_PREREQ_ATR
	Private mpraCodEmpresa As String
	''' <summary>
	''' Company, course, sequence and attribute code together identify a row for SalvaAtr, while
	''' ExcluiAtr matches only the first three.
	''' </summary>
	Private mpraCodCurso As String
	Private mpraNroSequencial As Short
	Private mpraAbreParentese As Short
	Private mpraCodAtributo As Short
	Private mpraCondicao As Short
	Private mpraValorAtributo As String
	Private mpraFechaParentese As Short
	Private mpraLigacao As Short
	
	'Propriedades auxiliares da tabela ATRIBUTO
	Private matrDenominacao As String
	''' <summary>
	''' Set only by sMoveDadosAtr from the joined TRN_ATRIBUTO row, and no property writes it.
	''' </summary>
	Private matrTipoAtributo As Short 'Não é Passada
	
	
	'Propriedades da tabela TRN_PREREQ_FAT
	Private mprfCodEmpresa As String
	''' <summary>
	''' Company, course, factor code and grade identify a TRN_PREREQ_FAT row for both SalvaFat and
	''' ExcluiFat.
	''' </summary>
	Private mprfCodCurso As String
	Private mprfCodFator As String
	Private mprfCodGrau As Short
	Private mprfAbreParentese As Short
	Private mprfLigacao As Short
	Private mprfFechaParentese As Short
	
	'Propriedades auxiliares da tabela FATOR
	Private mfatDenominacao As String
	
	Public Property ACodEmpresa() As String
		Get
			ACodEmpresa = mpraCodEmpresa
		End Get
		Set(ByVal Value As String)
			mpraCodEmpresa = Value
		End Set
	End Property
	
	Public Property ACodCurso() As String
		Get
			ACodCurso = mpraCodCurso
		End Get
		Set(ByVal Value As String)
			mpraCodCurso = Value
		End Set
	End Property
	
	Public Property ANroSequencial() As Short
		Get
			ANroSequencial = mpraNroSequencial
		End Get
		Set(ByVal Value As Short)
			mpraNroSequencial = Value
		End Set
	End Property
	
	Public Property AAbreParentese() As Short
		Get
			AAbreParentese = mpraAbreParentese
		End Get
		Set(ByVal Value As Short)
			mpraAbreParentese = Value
		End Set
	End Property
	
	Public Property ACodAtributo() As Short
		Get
			ACodAtributo = mpraCodAtributo
		End Get
		Set(ByVal Value As Short)
			mpraCodAtributo = Value
		End Set
	End Property
	
	Public ReadOnly Property ATipoAtributo() As Short
		Get
			ATipoAtributo = matrTipoAtributo
		End Get
	End Property
	
	Public Property ACondicao() As Short
		Get
			ACondicao = mpraCondicao
		End Get
		Set(ByVal Value As Short)
			mpraCondicao = Value
		End Set
	End Property
	
	Public Property AValorAtributo() As String
		Get
			AValorAtributo = mpraValorAtributo
		End Get
		Set(ByVal Value As String)
			mpraValorAtributo = Value
		End Set
	End Property
	
	Public Property AFechaParentese() As Short
		Get
			AFechaParentese = mpraFechaParentese
		End Get
		Set(ByVal Value As Short)
			mpraFechaParentese = Value
		End Set
	End Property
	
	Public Property ALigacao() As Short
		Get
			ALigacao = mpraLigacao
		End Get
		Set(ByVal Value As Short)
			mpraLigacao = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Replacing the connection does not close a cursor opened on the previous one. The
			' next MontaSetAtr or MontaSetFat call closes it before querying.
			mvarCn = Value
			'Se o Banco mudar a leitura é total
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
	
	Public Property FCodEmpresa() As String
		Get
			FCodEmpresa = mprfCodEmpresa
		End Get
		Set(ByVal Value As String)
			mprfCodEmpresa = Value
		End Set
	End Property
	
	Public Property FCodCurso() As String
		Get
			FCodCurso = mprfCodCurso
		End Get
		Set(ByVal Value As String)
			mprfCodCurso = Value
		End Set
	End Property
	
	Public Property FCodFator() As String
		Get
			FCodFator = mprfCodFator
		End Get
		Set(ByVal Value As String)
			mprfCodFator = Value
		End Set
	End Property
	
	Public Property FCodGrau() As Short
		Get
			FCodGrau = mprfCodGrau
		End Get
		Set(ByVal Value As Short)
			mprfCodGrau = Value
		End Set
	End Property
	
	Public Property FAbreParentese() As Short
		Get
			FAbreParentese = mprfAbreParentese
		End Get
		Set(ByVal Value As Short)
			mprfAbreParentese = Value
		End Set
	End Property
	
	Public Property FLigacao() As Short
		Get
			FLigacao = mprfLigacao
		End Get
		Set(ByVal Value As Short)
			mprfLigacao = Value
		End Set
	End Property
	
	Public Property FFechaParentese() As Short
		Get
			FFechaParentese = mprfFechaParentese
		End Get
		Set(ByVal Value As Short)
			mprfFechaParentese = Value
		End Set
	End Property
	
	''' <summary>
	''' Filled from cadDenominacao of the joined FATOR row by sMoveDadosFat, so it is only
	''' meaningful after MontaSetFat or LeProximoFat.
	''' </summary>
	Public ReadOnly Property FDenominacao() As String
		Get
			FDenominacao = mfatDenominacao
		End Get
	End Property
	
	Public ReadOnly Property ADenominacao() As String
		Get
			ADenominacao = matrDenominacao
		End Get
	End Property
	
	'Dobra os apóstrofos para uso seguro dentro de literais SQL
	Private Function fTextoSql(ByVal Valor As String) As String
		' Each single quote becomes two, so a value such as AB'C is embedded as 'AB''C' and stays
		' inside the quoted literal.
		fTextoSql = Replace(Valor, "'", "''")
	End Function
	
	Public Sub MontaSetAtr()
		'Monta Set de Dados para cargas completas (default)
		'Cria uma única string com todos os comandos da consulta
		Dim wSQL As String = ""
		'Exibe Mensagem de erro caso a propriedade não tenha sido satisfeita
		If mvarCn Is Nothing Then
			' This check runs before On Error is installed, so a missing connection is shown in a
			' message box instead of going through CR_TrataErros, and Retorno becomes 2.
			VBLibrary.VB6Methods.MsgBox6("oPreregAtrib:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo MontaSetAtrErr
		' A previous cursor, from either table, is closed before the new query replaces it.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		wSQL = "SELECT *"
		wSQL = wSQL & " FROM TRN_PREREQ_ATR,TRN_ATRIBUTO"
		wSQL = wSQL & " WHERE praCodEmpresa='" & fTextoSql(mpraCodEmpresa) & "'"
		wSQL = wSQL & " AND praCodCurso='" & fTextoSql(mpraCodCurso) & "'"
		' The join keeps only prerequisite rows whose attribute exists in TRN_ATRIBUTO. ORDER BY
		' returns them by sequence, so stored sequences 3, 1, 2 are read as 1, 2, 3.
		wSQL = wSQL & " AND praCodAtributo=atrCodAtributo"
		wSQL = wSQL & " ORDER BY praNroSequencial ASC"
		mvarDset = mvarCn.Execute(wSQL, , 0)
		' An empty result leaves the empty cursor in mvarDset and sets Retorno to 1 without
		' touching the property fields, which keep their previous values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' Loads the first row into the fields, and sMoveDadosAtr sets Retorno itself.
		Call sMoveDadosAtr()
		Exit Sub
MontaSetAtrErr: 
		' Any error in the close, query or load ends here with Retorno 2.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet(Atr)")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Checks whether the four key fields already match a row, then runs either an INSERT or an
	''' UPDATE on the same connection.
	''' </summary>
	Public Sub SalvaAtr()
		Dim wSQL As String = ""
		Dim RdoSav As ADODB.Recordset
		On Error GoTo SalvaAtrErr
		'Esta verificação pode ser retirada caso o objeto de banco não seja
		'único para toda a aplicação
		'Verifica se é update ou insert
		wSQL = "SELECT *"
		wSQL = wSQL & " FROM TRN_PREREQ_ATR"
		wSQL = wSQL & " WHERE praCodEmpresa='" & fTextoSql(mpraCodEmpresa) & "'"
		wSQL = wSQL & " AND praCodCurso='" & fTextoSql(mpraCodCurso) & "'"
		' Short values are concatenated as plain numbers, so sequence 5 and attribute 12 give
		' "praNroSequencial=5 AND praCodAtributo=12".
		wSQL = wSQL & " AND praNroSequencial=" & CStr(mpraNroSequencial)
		wSQL = wSQL & " AND praCodAtributo=" & CStr(mpraCodAtributo)
		RdoSav = mvarCn.Execute(wSQL, , 0)
		'Gera o comando SQL
		If RdoSav.EOF Then
			' No existing row for the key means an INSERT of every column. Otherwise an UPDATE
			' rewrites only the non-key columns.
			wSQL = "INSERT INTO TRN_PREREQ_ATR "
			wSQL = wSQL & "(praCodEmpresa,praCodCurso,praCodAtributo, praAbreParentese,"
			wSQL = wSQL & "praNroSequencial,praCondicao,praValorAtributo,praFechaParentese,praLigacao)"
			wSQL = wSQL & " VALUES ("
			wSQL = wSQL & "'" & fTextoSql(mpraCodEmpresa) & "',"
			wSQL = wSQL & "'" & fTextoSql(mpraCodCurso) & "',"
			wSQL = wSQL & mpraCodAtributo & ","
			wSQL = wSQL & mpraAbreParentese & ","
			wSQL = wSQL & mpraNroSequencial & ","
			wSQL = wSQL & mpraCondicao & ","
			wSQL = wSQL & "'" & fTextoSql(mpraValorAtributo) & "',"
			wSQL = wSQL & mpraFechaParentese & ","
			wSQL = wSQL & mpraLigacao & ")"
		Else
			wSQL = "UPDATE TRN_PREREQ_ATR "
			wSQL = wSQL & " SET"
			wSQL = wSQL & " praAbreParentese=" & mpraAbreParentese & ","
			wSQL = wSQL & " praCondicao=" & mpraCondicao & ","
			wSQL = wSQL & " praValorAtributo='" & fTextoSql(mpraValorAtributo) & "',"
			wSQL = wSQL & " praFechaParentese=" & mpraFechaParentese & ","
			wSQL = wSQL & " praLigacao=" & mpraLigacao
			wSQL = wSQL & " WHERE "
			wSQL = wSQL & " praCodEmpresa='" & fTextoSql(mpraCodEmpresa) & "'"
			wSQL = wSQL & " AND praCodCurso='" & fTextoSql(mpraCodCurso) & "'"
			wSQL = wSQL & " AND praNroSequencial=" & mpraNroSequencial
			wSQL = wSQL & " AND praCodAtributo=" & mpraCodAtributo
		End If
		'Executa o comando SQL
		mvarCn.Execute(wSQL)
		' Retorno becomes 0 only after the INSERT or UPDATE returns without error.
		mvarRetorno = 0
' Both success and the error handler, through Resume, pass here, so the lookup recordset is closed
' on either path.
SalvaAtrExit: 
		'Fecha RdoSav para salvar memória
		If Not RdoSav Is Nothing Then RdoSav.Close()
		RdoSav = Nothing
		Exit Sub
SalvaAtrErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva(Atr)")
		mvarRetorno = 2
		Resume SalvaAtrExit
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the attribute fields. It is reached only from
	''' MontaSetAtr and LeProximoAtr, so it expects a cursor from the TRN_PREREQ_ATR and
	''' TRN_ATRIBUTO join.
	''' </summary>
	Private Sub sMoveDadosAtr()
		On Error GoTo sMoveDadosAtrErr
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
		Else
			' The joined TRN_ATRIBUTO columns are copied as they come. Each pra column below turns
			' a database null into "" or 0, so a sparse row still loads.
			matrDenominacao = mvarDset.Fields("atrDenominacao").Value
			matrTipoAtributo = mvarDset.Fields("atrTipoAtributo").Value
			If IsDBNull(mvarDset.Fields("praCodEmpresa").Value) Then
				mpraCodEmpresa = ""
			Else
				mpraCodEmpresa = mvarDset.Fields("praCodEmpresa").Value
			End If
			If IsDBNull(mvarDset.Fields("praCodCurso").Value) Then
				mpraCodCurso = ""
			Else
				mpraCodCurso = mvarDset.Fields("praCodCurso").Value
			End If
			If IsDBNull(mvarDset.Fields("praNroSequencial").Value) Then
				mpraNroSequencial = 0
			Else
				mpraNroSequencial = mvarDset.Fields("praNroSequencial").Value
			End If
			If IsDBNull(mvarDset.Fields("praAbreParentese").Value) Then
				mpraAbreParentese = 0
			Else
				mpraAbreParentese = mvarDset.Fields("praAbreParentese").Value
			End If
			If IsDBNull(mvarDset.Fields("praCodAtributo").Value) Then
				mpraCodAtributo = 0
			Else
				mpraCodAtributo = mvarDset.Fields("praCodAtributo").Value
			End If
			If IsDBNull(mvarDset.Fields("praCondicao").Value) Then
				mpraCondicao = 0
			Else
				mpraCondicao = mvarDset.Fields("praCondicao").Value
			End If
			If IsDBNull(mvarDset.Fields("praValorAtributo").Value) Then
				mpraValorAtributo = ""
			Else
				mpraValorAtributo = mvarDset.Fields("praValorAtributo").Value
			End If
			If IsDBNull(mvarDset.Fields("praFechaParentese").Value) Then
				mpraFechaParentese = 0
			Else
				mpraFechaParentese = mvarDset.Fields("praFechaParentese").Value
			End If
			If IsDBNull(mvarDset.Fields("praLigacao").Value) Then
				mpraLigacao = 0
			Else
				mpraLigacao = mvarDset.Fields("praLigacao").Value
			End If
			mvarRetorno = 0
		End If
		Exit Sub
sMoveDadosAtrErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados(Atr)")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes by company, course and sequence only, so every row sharing that sequence is removed
	''' whatever its attribute code. A missing BD ends in the error branch with Retorno 2.
	''' </summary>
	Public Sub ExcluiAtr()
		Dim wSQL As String = ""
		
		On Error GoTo ExcluiAtrErr
		wSQL = "DELETE FROM TRN_PREREQ_ATR "
		wSQL = wSQL & " WHERE praCodEmpresa='" & fTextoSql(mpraCodEmpresa) & "'"
		wSQL = wSQL & " AND praCodCurso='" & fTextoSql(mpraCodCurso) & "'"
		wSQL = wSQL & " AND praNroSequencial=" & mpraNroSequencial
		mvarCn.Execute(wSQL)
		mvarRetorno = 0
		Exit Sub
ExcluiAtrErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui(Atr)")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the cursor opened by MontaSetAtr and loads the next row, and callers loop while
	''' Retorno is 0.
	''' </summary>
	Public Sub LeProximoAtr()
		
		' With Resume Next, errors in this method are not sent to CR_TrataErros. Retorno is set
		' only by the branches below or by sMoveDadosAtr.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1 'Não existe Consulta sendo executada
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1 'Não existem mais registros
			Else
				Call sMoveDadosAtr()
			End If
		End If
	End Sub
	
	Public Sub MontaSetFat()
		'Monta Set de Dados para cargas completas (default)
		'Cria uma única string com todos os comandos da consulta
		Dim wSQL As String = ""
		'Exibe Mensagem de erro caso a propriedade não tenha sido satisfeita
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oPreReqFator:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo MontaSetFatErr
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		wSQL = "SELECT *"
		wSQL = wSQL & " FROM TRN_PREREQ_FAT, FATOR"
		wSQL = wSQL & " WHERE prfCodEmpresa='" & fTextoSql(mprfCodEmpresa) & "'"
		wSQL = wSQL & " AND prfCodCurso='" & fTextoSql(mprfCodCurso) & "'"
		' Factor rows join FATOR on cadCodDetAssunto and come back ordered by factor code, then
		' grade. For example, (F2,1), (F1,3), (F1,2) are read as (F1,2), (F1,3), (F2,1).
		wSQL = wSQL & " AND prfCodfator=cadCodDetAssunto"
		wSQL = wSQL & " ORDER BY prfCodfator,prfCodGrau ASC"
		mvarDset = mvarCn.Execute(wSQL, , 0)
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		Call sMoveDadosFat()
		Exit Sub
MontaSetFatErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet(Fat)")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Uses the same existence test as SalvaAtr, keyed on company, course, factor and grade.
	''' </summary>
	Public Sub SalvaFat()
		Dim wSQL As String = ""
		Dim RdoSav As ADODB.Recordset
		On Error GoTo SalvaFatErr
		'Esta verificação pode ser retirada caso o objeto de banco não seja
		'único para toda a aplicação
		'Verifica se é update ou insert
		wSQL = "SELECT *"
		wSQL = wSQL & " FROM TRN_PREREQ_FAT"
		wSQL = wSQL & " WHERE prfCodEmpresa='" & fTextoSql(mprfCodEmpresa) & "'"
		wSQL = wSQL & " AND prfCodCurso='" & fTextoSql(mprfCodCurso) & "'"
		wSQL = wSQL & " AND prfCodfator='" & fTextoSql(mprfCodFator) & "'"
		wSQL = wSQL & " AND prfCodGrau=" & CStr(mprfCodGrau)
		RdoSav = mvarCn.Execute(wSQL, , 0)
		'Gera o comando SQL
		If RdoSav.EOF Then
			wSQL = "INSERT INTO TRN_PREREQ_FAT "
			wSQL = wSQL & "(prfCodEmpresa,prfCodCurso,prfCodFator,prfAbreParentese, "
			wSQL = wSQL & "prfCodGrau,prfFechaParentese,prfLigacao)"
			wSQL = wSQL & " VALUES ("
			wSQL = wSQL & "'" & fTextoSql(mprfCodEmpresa) & "',"
			wSQL = wSQL & "'" & fTextoSql(mprfCodCurso) & "',"
			wSQL = wSQL & "'" & fTextoSql(mprfCodFator) & "',"
			wSQL = wSQL & mprfAbreParentese & ","
			wSQL = wSQL & mprfCodGrau & ","
			wSQL = wSQL & mprfFechaParentese & ","
			wSQL = wSQL & mprfLigacao & ")"
		Else
			' The UPDATE changes only the parentheses and link columns, because the other stored
			' columns form the key itself.
			wSQL = "UPDATE TRN_PREREQ_FAT "
			wSQL = wSQL & " SET"
			wSQL = wSQL & " prfAbreParentese=" & mprfAbreParentese & ","
			wSQL = wSQL & " prfLigacao=" & mprfLigacao & ","
			wSQL = wSQL & " prfFechaParentese=" & mprfFechaParentese
			wSQL = wSQL & " WHERE "
			wSQL = wSQL & " prfCodEmpresa='" & fTextoSql(mprfCodEmpresa) & "'"
			wSQL = wSQL & " AND prfCodCurso='" & fTextoSql(mprfCodCurso) & "'"
			wSQL = wSQL & " AND prfCodFator='" & fTextoSql(mprfCodFator) & "'"
			wSQL = wSQL & " AND prfCodGrau=" & mprfCodGrau
		End If
		'Executa o comando SQL
		mvarCn.Execute(wSQL)
		mvarRetorno = 0
SalvaFatExit: 
		'Fecha RdoSav para salvar memória
		If Not RdoSav Is Nothing Then RdoSav.Close()
		RdoSav = Nothing
		Exit Sub
SalvaFatErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva(Fat)")
		mvarRetorno = 2
		Resume SalvaFatExit
	End Sub
	
	''' <summary>
	''' Copies the current joined row into the factor fields. The FATOR denomination is read as it
	''' comes, while each prf column maps a database null to "" or 0.
	''' </summary>
	Private Sub sMoveDadosFat()
		On Error GoTo sMoveDadosFatErr
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
		Else
			mfatDenominacao = mvarDset.Fields("cadDenominacao").Value
			If IsDBNull(mvarDset.Fields("prfCodEmpresa").Value) Then
				mprfCodEmpresa = ""
			Else
				mprfCodEmpresa = mvarDset.Fields("prfCodEmpresa").Value
			End If
			If IsDBNull(mvarDset.Fields("prfCodCurso").Value) Then
				mprfCodCurso = ""
			Else
				mprfCodCurso = mvarDset.Fields("prfCodCurso").Value
			End If
			If IsDBNull(mvarDset.Fields("prfCodFator").Value) Then
				mprfCodFator = ""
			Else
				mprfCodFator = mvarDset.Fields("prfCodFator").Value
			End If
			If IsDBNull(mvarDset.Fields("prfCodGrau").Value) Then
				mprfCodGrau = 0
			Else
				mprfCodGrau = mvarDset.Fields("prfCodGrau").Value
			End If
			If IsDBNull(mvarDset.Fields("prfAbreParentese").Value) Then
				mprfAbreParentese = 0
			Else
				mprfAbreParentese = mvarDset.Fields("prfAbreParentese").Value
			End If
			If IsDBNull(mvarDset.Fields("prfLigacao").Value) Then
				mprfLigacao = 0
			Else
				mprfLigacao = mvarDset.Fields("prfLigacao").Value
			End If
			If IsDBNull(mvarDset.Fields("prfFechaParentese").Value) Then
				mprfFechaParentese = 0
			Else
				mprfFechaParentese = mvarDset.Fields("prfFechaParentese").Value
			End If
			mvarRetorno = 0
		End If
		Exit Sub
sMoveDadosFatErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados(Fat)")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' This delete matches the same four key fields SalvaFat uses, unlike ExcluiAtr, which ignores
	''' the attribute code.
	''' </summary>
	Public Sub ExcluiFat()
		Dim wSQL As String = ""
		
		On Error GoTo ExcluiFatErr
		wSQL = "DELETE FROM TRN_PREREQ_FAT "
		wSQL = wSQL & " WHERE prfCodEmpresa='" & fTextoSql(mprfCodEmpresa) & "'"
		wSQL = wSQL & " AND prfCodCurso='" & fTextoSql(mprfCodCurso) & "'"
		wSQL = wSQL & " AND prfCodFator='" & fTextoSql(mprfCodFator) & "'"
		wSQL = wSQL & " AND prfCodGrau=" & mprfCodGrau
		mvarCn.Execute(wSQL)
		mvarRetorno = 0
		Exit Sub
ExcluiFatErr: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui(Fat)")
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximoFat()
		
		' As in LeProximoAtr, errors here do not reach the handler, and Retorno comes only from
		' the branches or from sMoveDadosFat.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1 'Não existe Consulta sendo executada
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1 'Não existem mais registros
			Else
				Call sMoveDadosFat()
			End If
		End If
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Every string field starts empty and both ADO references start as Nothing. The connection
	''' checks in MontaSetAtr and MontaSetFat, and the cursor checks in the read methods, rely on
	''' this.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		mpraCodEmpresa = ""
		mpraCodCurso = ""
		mpraValorAtributo = ""
		matrDenominacao = ""
		mprfCodEmpresa = ""
		mprfCodCurso = ""
		mprfCodFator = ""
		mfatDenominacao = ""
		Class_Initialize_VB6()
	End Sub
	

	''' <summary>
	''' Releases the shared cursor, and Resume Next lets cleanup continue if closing fails. The
	''' connection comes from outside through BD and is left open.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
#Region "IDisposable Support"
    ' Visual Basic está acrescentando este código para implementar adequadamente o modelo de descarte para esta
    ' classe descartável. Não alterar este código. 
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not consulted, so every call runs the same cleanup. A second
        ' Dispose finds mvarDset already Nothing and does nothing.
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
