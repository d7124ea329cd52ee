' Reads and writes rows of TRN_AVALEFIC_INDIV, one answer per person, course company, course,
' event, form code, form number and question, and runs report queries that join those answers to
' events, questions and people. Callers first assign BD and TipoBanco plus the key properties. The
' query methods then build SQL from the fields, keep one open recordset in mvarDset, and copy its
' current row into the fields through one of three sMoveDados routines; the matching LeProximo
' method advances that same cursor. Retorno carries the outcome of most calls: 0 for a row loaded
' or a write done, 1 for no row or end of data, 2 for an error passed to oErr.CR_TrataErros, plus
' 15 and 45 from Salva. Salva acts on the flags BuscaChave leaves behind, so BuscaChave must run
' for the current key first.
Option Strict Off
Option Explicit On
Imports CR77Lib
Imports VBLibrary.VB6Methods
Partial Friend Class o77AvalEficFichaIndiv
	Implements IDisposable
	
	''' <summary>
	''' Result of the last completed BuscaChave (True when a row with the full key exists) and
	''' whether BuscaChave has completed at all; after construction only BuscaChave changes them,
	''' and Salva reads both.
	''' </summary>
	Dim mvarChaveExiste As Boolean
	Dim mvarBuscaChave As Boolean
	
	''' <summary>
	''' Caller-supplied connection and the single recordset shared by MontaSet, BuscaRespTextuais
	''' and BuscaDadosTabulacao; each of those closes the previous recordset before opening its own,
	''' so only the most recent query can be walked with LeProximo, LeProximaResp or LeProximoTab.
	''' </summary>
	Dim mvarCn As ADODB.Connection
	Dim mvarDset As ADODB.Recordset
	Dim mvarRetorno As Short
	''' <summary>
	''' When False, BuscaRespTextuais narrows to the question in CodQuestao. Assigning BD sets it to
	''' True, so TotalSet must be written after BD to get the single-question result.
	''' </summary>
	Dim mvarTotalSet As Boolean
	Dim mvarOrdemSet As Short
	''' <summary>
	''' Stays -1 until assigned; MontaSet, BuscaDadosTabulacao and BuscaChave refuse to run at -1,
	''' and the value is handed to oLib.CR_FormatData when the date range is formatted.
	''' </summary>
	Dim mvarTipoBanco As Short
	
	'Dados da Tabela
	Dim meinCodEmpresa As String
	''' <summary>
	''' Together with the company, course company, course and event fields these form the full row
	''' key; MontaSet, BuscaChave and Salva match on all of it, and Exclui drops the question when
	''' deleting a whole form.
	''' </summary>
	Dim meinCodPessoa As Integer
	Dim meinCodFicha As String
	Dim meinNroFicha As Short
	Dim meinCodQuestao As Short
	''' <summary>
	''' Answered column and the six text answers are the only columns Salva's UPDATE changes.
	''' </summary>
	Dim meinColunaResposta As Short
	Dim meinTextoResposta1 As String
	Dim meinTextoResposta2 As String
	Dim meinTextoResposta3 As String
	Dim meinTextoResposta4 As String
	Dim meinTextoResposta5 As String
	Dim meinTextoResposta6 As String
	''' <summary>
	''' Number of answers in the current tabulation row, read from the count column of
	''' BuscaDadosTabulacao.
	''' </summary>
	Dim meinSomaRespostas As Short
	
	Dim meinCodEmpCurso As String
	Dim meinCodCurso As String
	Dim meinCodEvento As String
	
	''' <summary>
	''' Question type, column count and answer type of the current tabulation row; only
	''' sMoveDadosTab fills them.
	''' </summary>
	Dim meqsTipoQuestao As Short
	Dim metqNroColunas As Short
	Dim metqTipoResposta As Short
	
	'Propriedade de Apoio dos Métodos (Relatórios)
	Dim mvarMatricula As Integer
	''' <summary>
	''' Matricula and NomeColaborador are filled only by sMoveDadosResptxt, so they stay at 0 and an
	''' empty string after the other queries.
	''' </summary>
	Dim mvarNomeColaborador As String
	''' <summary>
	''' Only the value 9 has an effect: BuscaRespTextuais then narrows to the person in CodPessoa.
	''' </summary>
	Dim mvarTipoBusca As Short
	''' <summary>
	''' Appended unchanged to every report query after other conditions, so a non-empty fragment
	''' must start with its own " AND "; the default empty string adds nothing.
	''' </summary>
	Dim mvarSqlTpPess As String
	''' <summary>
	''' In BuscaFilialLotacao it chooses whether lotação codes are listed; in the other report
	''' queries 1 filters by NroFilialEsp, 2 by NroFilialEsp and CodLotacaoEsp, and any other value
	''' applies no filter. GerEsp does that filtering in BuscaFilialLotacao only.
	''' </summary>
	Dim mvarCodQuebra As Short
	Dim mvarGerEsp As Short
	Dim mvarCodLotacaoEsp As String
	Dim mvarNroFilialEsp As Short
	
	
	''' <summary>
	''' Comma-terminated lists built by BuscaFilialLotacao; both are rebuilt from empty on each
	''' call.
	''' </summary>
	Dim mvarListaFil As String
	Dim mvarListaFilLot As String
	
	''' <summary>
	''' When both are 0 the report queries drop rows whose mteUltSituacao is '3'; either one
	''' non-zero keeps those rows.
	''' </summary>
	Dim mvarCandidato As Short
	Dim mvarIncluiDesligados As Short
	
	
	''' <summary>
	''' Fills ListaFil with the distinct mteNroFilial values, and ListaFilLot with the matching
	''' pfuCodLotacao values when CodQuebra is 2, for people who have answers for the current
	''' company, course company, course and form in events starting in the date range. The two lists
	''' are appended in the same loop, so the nth entry of ListaFil belongs to the nth entry of
	''' ListaFilLot.
	''' </summary>
	Public Function BuscaFilialLotacao(ByVal pDtIni As String, ByVal pDtFim As String) As Short
		
		Dim vbSql As String
		Dim dset As ADODB.Recordset
		
		
		On Error GoTo Err_Renamed
		
		' With CodQuebra 1 only the filial is made distinct; otherwise the pair is, so a filial
		' repeats once per lotação.
		If mvarCodQuebra = 1 Then
			vbSql = "SELECT DISTINCT mteNroFilial"
		Else
			vbSql = "SELECT DISTINCT mteNroFilial, pfuCodLotacao"
		End If
		
		vbSql = vbSql & " FROM TRN_AVALEFIC_INDIV, TRN_EVENTO,"
		vbSql = vbSql & " MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_PESS"
		vbSql = vbSql & " WHERE einCodPessoa=mteCodPessoa"
		vbSql = vbSql & " AND mteCodPessoa=pfuCodPessoa"
		vbSql = vbSql & " AND pfuCodPessoa=pesCodPessoa"
		vbSql = vbSql & " AND mteCodEmpresa=einCodEmpresa"
		
		vbSql = vbSql & " AND mteCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		
		vbSql = vbSql & " AND einCodEmpCurso = eveCodEmpresa"
		vbSql = vbSql & " AND einCodCurso = eveCodCurso"
		vbSql = vbSql & " AND einCodEvento = eveCodEvento"
		
		' GerEsp 1 keeps a single filial, 2 a single filial and lotação; any other value keeps
		' all.
		If mvarGerEsp = 1 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
		ElseIf mvarGerEsp = 2 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
			vbSql = vbSql & " AND pfuCodLotacao =" & "'" & fSqlTexto(mvarCodLotacaoEsp) & "'"
		End If
		
		vbSql = vbSql & mvarSqlTpPess
		
		If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
			vbSql = vbSql & " AND mteUltSituacao <>'3'"
		End If
		
		If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
			vbSql = vbSql & " AND mteUltSituacao <>'3'"
		End If
		
		' BETWEEN includes both ends, so events starting exactly on pDtIni or pDtFim count.
		vbSql = vbSql & "  AND eveDataInicio BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
		vbSql = vbSql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco)
		
		If mvarCodQuebra = 1 Then
			vbSql = vbSql & "  ORDER BY mteNroFilial ASC"
		Else
			vbSql = vbSql & "  ORDER BY mteNroFilial, pfuCodLotacao asc"
		End If
		
		
		dset = mvarCn.Execute(vbSql)
		
		mvarListaFil = ""
		mvarListaFilLot = ""
		
		' Example with CodQuebra 2 and rows (1,A), (1,B), (3,A): ListaFil becomes "1,1,3," and
		' ListaFilLot "A,B,A,". With a CodQuebra other than 1 or 2 the query still runs but both
		' lists stay empty.
		Do While Not dset.EOF
			
			If mvarCodQuebra = 1 Then
				mvarListaFil &= dset.Fields("mteNroFilial").Value & ","
			ElseIf mvarCodQuebra = 2 Then
				mvarListaFil &= dset.Fields("mteNroFilial").Value & ","
				mvarListaFilLot &= dset.Fields("pfuCodLotacao").Value & ","
			End If
			
			dset.MoveNext()
			
		Loop
		
Sair_Renamed:
		' Errors are ignored here so that closing a recordset that was never opened cannot jump
		' back into the handler.
		On Error Resume Next
		If Not dset Is Nothing Then dset.Close()
		dset = Nothing
		Exit Function
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaFilialLotacao")
		' Retorno changes only on error; a successful run leaves whatever value the previous call
		' set.
		mvarRetorno = 2
		Resume Sair_Renamed
		
	End Function
	
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = meinCodEmpresa
		End Get
		Set(ByVal Value As String)
			meinCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodEmpCurso() As String
		Get
			CodEmpCurso = meinCodEmpCurso
		End Get
		Set(ByVal Value As String)
			meinCodEmpCurso = Value
		End Set
	End Property
	
	Public Property CodCurso() As String
		Get
			CodCurso = meinCodCurso
		End Get
		Set(ByVal Value As String)
			meinCodCurso = Value
		End Set
	End Property
	
	Public Property CodEvento() As String
		Get
			CodEvento = meinCodEvento
		End Get
		Set(ByVal Value As String)
			meinCodEvento = Value
		End Set
	End Property
	
	Public ReadOnly Property NomeColaborador() As String
		Get
			NomeColaborador = mvarNomeColaborador
		End Get
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = meinCodPessoa
		End Get
		Set(ByVal Value As Integer)
			meinCodPessoa = Value
		End Set
	End Property
	
	Public Property Candidato() As Integer
		Get
			Candidato = mvarCandidato
		End Get
		Set(ByVal Value As Integer)
			mvarCandidato = Value
		End Set
	End Property
	
	Public ReadOnly Property Matricula() As Integer
		Get
			Matricula = mvarMatricula
		End Get
	End Property
	
	Public WriteOnly Property CodLotacaoEsp() As String
		Set(ByVal Value As String)
			mvarCodLotacaoEsp = Value
		End Set
	End Property
	
	Public WriteOnly Property SqlTpPess() As String
		Set(ByVal Value As String)
			mvarSqlTpPess = Value
		End Set
	End Property
	
	Public Property CodFicha() As String
		Get
			CodFicha = meinCodFicha
		End Get
		Set(ByVal Value As String)
			meinCodFicha = Value
		End Set
	End Property
	
	Public ReadOnly Property ListaFil() As String
		Get
			ListaFil = mvarListaFil
		End Get
	End Property
	
	Public ReadOnly Property ListaFilLot() As String
		Get
			ListaFilLot = mvarListaFilLot
		End Get
	End Property
	
	Public WriteOnly Property CodQuebra() As Short
		Set(ByVal Value As Short)
			mvarCodQuebra = Value
		End Set
	End Property
	
	Public WriteOnly Property GerEsp() As Short
		Set(ByVal Value As Short)
			mvarGerEsp = Value
		End Set
	End Property
	
	Public WriteOnly Property NroFilialEsp() As Short
		Set(ByVal Value As Short)
			mvarNroFilialEsp = Value
		End Set
	End Property
	
	Public Property NroFicha() As Short
		Get
			NroFicha = meinNroFicha
		End Get
		Set(ByVal Value As Short)
			meinNroFicha = Value
		End Set
	End Property
	
	Public Property CodQuestao() As Short
		Get
			CodQuestao = meinCodQuestao
		End Get
		Set(ByVal Value As Short)
			meinCodQuestao = Value
		End Set
	End Property
	
	Public Property ColunaResposta() As Short
		Get
			ColunaResposta = meinColunaResposta
		End Get
		Set(ByVal Value As Short)
			meinColunaResposta = Value
		End Set
	End Property
	
	Public Property TextoResposta1() As String
		Get
			TextoResposta1 = meinTextoResposta1
		End Get
		Set(ByVal Value As String)
			meinTextoResposta1 = Value
		End Set
	End Property
	
	Public Property TextoResposta2() As String
		Get
			TextoResposta2 = meinTextoResposta2
		End Get
		Set(ByVal Value As String)
			meinTextoResposta2 = Value
		End Set
	End Property
	
	Public Property TextoResposta3() As String
		Get
			TextoResposta3 = meinTextoResposta3
		End Get
		Set(ByVal Value As String)
			meinTextoResposta3 = Value
		End Set
	End Property
	
	Public Property TextoResposta4() As String
		Get
			TextoResposta4 = meinTextoResposta4
		End Get
		Set(ByVal Value As String)
			meinTextoResposta4 = Value
		End Set
	End Property
	
	Public Property TextoResposta5() As String
		Get
			TextoResposta5 = meinTextoResposta5
		End Get
		Set(ByVal Value As String)
			meinTextoResposta5 = Value
		End Set
	End Property
	
	Public Property TextoResposta6() As String
		Get
			TextoResposta6 = meinTextoResposta6
		End Get
		Set(ByVal Value As String)
			meinTextoResposta6 = Value
		End Set
	End Property
	
	Public ReadOnly Property TipoQuestao() As Short
		Get
			TipoQuestao = meqsTipoQuestao
		End Get
	End Property
	
	Public ReadOnly Property NroColunas() As Short
		Get
			NroColunas = metqNroColunas
		End Get
	End Property
	
	Public ReadOnly Property TipoResposta() As Short
		Get
			TipoResposta = metqTipoResposta
		End Get
	End Property
	
	Public ReadOnly Property SomaRespostas() As Short
		Get
			SomaRespostas = meinSomaRespostas
		End Get
	End Property
	
	
	''' <summary>
	''' Setting the connection also sets TotalSet to True, which widens BuscaRespTextuais to all
	''' questions.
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
	
	Public WriteOnly Property IncluiDesligados() As Short
		Set(ByVal Value As Short)
			mvarIncluiDesligados = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBusca() As Short
		Set(ByVal Value As Short)
			mvarTipoBusca = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Opens the row matching the full key and loads it through sMoveDados, which sets Retorno to
	''' 0; Retorno is 1 when no row matches. A missing connection or unset TipoBanco is reported by
	''' message box before any query runs.
	''' </summary>
	Public Sub MontaSet()
		
		Dim vbSql As String
		
		
		If mvarCn Is Nothing Then
			MsgBox6("oEDFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Err_Renamed
		
		' Only one cursor is kept, so any walk over an earlier query ends here.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vbSql = "SELECT * FROM TRN_AVALEFIC_INDIV"
		vbSql = vbSql & " WHERE "
		vbSql = vbSql & " einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql &= " AND einCodpessoa =" & meinCodPessoa
		vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodEvento =" & "'" & fSqlTexto(meinCodEvento) & "'"
		vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql &= " AND einNroFicha = " & meinNroFicha
		vbSql &= " AND einCodQuestao = " & meinCodQuestao
		
		mvarDset = mvarCn.Execute(vbSql)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	''' <summary>
	''' Loads the text answers, only for question types whose etqTipoResposta is 1, for the current
	''' company, form, course company and course in events starting in the date range, ordered by
	''' person name, and loads the first row; LeProximaResp walks the rest. No connection check is
	''' made here: without BD the Execute call fails and the handler sets Retorno to 2.
	''' </summary>
	Public Sub BuscaRespTextuais(ByVal pDtIni As String, ByVal pDtFim As String)
		
		Dim vbSql As String
		
		On Error GoTo Err_Renamed
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vbSql = "SELECT einTextoResposta1, einTextoResposta2,einTextoResposta3,einTextoResposta4,"
		vbSql = vbSql & " einTextoResposta5,einTextoResposta6, mteNroMatrExterno, mteNomeExtenso, einCodPessoa"
		vbSql = vbSql & " FROM TRN_AVALEFIC_INDIV, TRN_AVALEFIC_QUESTAO,TRN_EVENTO,"
		vbSql = vbSql & " TRN_AVALEFIC_TPQUESTAO, MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC"
		
		vbSql = vbSql & " WHERE "
		vbSql = vbSql & " einCodQuestao=eqsCodQuestao"
		vbSql = vbSql & " AND eqsTipoQuestao=etqTipoQuestao"
		vbSql = vbSql & " AND mteCodEmpresa=einCodEmpresa"
		vbSql = vbSql & " AND einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql = vbSql & " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql = vbSql & " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql = vbSql & " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodPessoa=mteCodPessoa"
		vbSql = vbSql & " AND einCodPessoa = pesCodPessoa"
		vbSql = vbSql & " AND mteCodPessoa=pfuCodPessoa"
		vbSql = vbSql & " AND einCodEmpCurso = eveCodEmpresa"
		vbSql = vbSql & " AND einCodCurso = eveCodCurso"
		vbSql = vbSql & " AND einCodEvento = eveCodEvento"
		
		vbSql = vbSql & mvarSqlTpPess
		
		' TotalSet False limits the result to CodQuestao; see the BD setter for why the order of
		' assignments matters.
		If Not mvarTotalSet Then
			vbSql = vbSql & " AND einCodQuestao =" & meinCodQuestao
		End If
		
		If mvarTipoBusca = 9 Then
			vbSql = vbSql & " AND einCodPessoa =" & meinCodPessoa
		End If
		
		' Same filial and lotação filter as CalcNroFichas and BuscaDadosTabulacao, driven by
		' CodQuebra.
		If mvarCodQuebra = 1 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
		ElseIf mvarCodQuebra = 2 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
			vbSql = vbSql & " AND pfuCodLotacao =" & "'" & fSqlTexto(mvarCodLotacaoEsp) & "'"
		End If
		
		If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
			vbSql = vbSql & " AND mteUltSituacao <>'3'"
		End If
		vbSql = vbSql & " AND etqTipoResposta=1"
		
		vbSql = vbSql & "  AND eveDataInicio BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
		vbSql = vbSql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco)
		
		
		vbSql = vbSql & "  ORDER BY mteNomeExtenso"
		
		
		mvarDset = mvarCn.Execute(vbSql)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			' sMoveDadosResptxt overwrites CodPessoa with the row's person, so later key-based
			' calls on this object use that person.
			Call sMoveDadosResptxt()
		End If
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRespTextuais")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Returns how many distinct form/person pairs have answers under the same filters as the other
	''' reports, 0 when none, and -1 on any error. The count is made by walking the grouped rows;
	''' beyond 32767 the Short counter overflows, the handler runs and -1 is returned.
	''' </summary>
	Public Function CalcNroFichas(ByVal pDtIni As String, ByVal pDtFim As String) As Short
		
		Dim vbSql As String
		Dim dset As ADODB.Recordset
		Dim qtFicha As Short
		Dim totFichas As Short
		
		On Error GoTo Err_Renamed
		
		vbSql = "SELECT einCodFicha,einCodPessoa"
		vbSql = vbSql & " FROM TRN_AVALEFIC_INDIV, TRN_AVALEFIC_QUESTAO, TRN_EVENTO,"
		vbSql = vbSql & " TRN_AVALEFIC_TPQUESTAO, PESSOA_PESS, MATRICULA_EXTERNA, PESSOA_FUNC"
		
		vbSql = vbSql & " WHERE "
		vbSql = vbSql & " einCodQuestao=eqsCodQuestao"
		vbSql = vbSql & " AND eqsTipoQuestao=etqTipoQuestao"
		vbSql = vbSql & " AND einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql = vbSql & " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql = vbSql & " AND mteCodEmpresa=einCodEmpresa"
		vbSql = vbSql & " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql = vbSql & " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql = vbSql & " AND einCodPessoa = pesCodPessoa"
		vbSql = vbSql & " AND einCodPessoa=mteCodPessoa"
		vbSql = vbSql & " AND mteCodPessoa=pfuCodPessoa"
		vbSql = vbSql & " AND einCodEmpCurso = eveCodEmpresa"
		vbSql = vbSql & " AND einCodCurso = eveCodCurso"
		vbSql = vbSql & " AND einCodEvento = eveCodEvento"
		
		vbSql = vbSql & mvarSqlTpPess
		
		If mvarCodQuebra = 1 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
		ElseIf mvarCodQuebra = 2 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
			vbSql = vbSql & " AND pfuCodLotacao =" & "'" & fSqlTexto(mvarCodLotacaoEsp) & "'"
		End If
		
		If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
			vbSql = vbSql & " AND mteUltSituacao <>'3'"
		End If
		
		vbSql = vbSql & "  AND eveDataInicio BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
		vbSql = vbSql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco)
		' Grouping yields one row per form and person; since einCodFicha is fixed to CodFicha, the
		' result is the number of distinct people, e.g. 3 people answering 10 questions each give
		' 30 rows but 3 groups, so 3.
		vbSql = vbSql & " GROUP BY einCodFicha,einCodPessoa"
		
		dset = mvarCn.Execute(vbSql)
		qtFicha = 0
		totFichas = 0
		
		Do While Not dset.EOF
			
			qtFicha = qtFicha + 1
			dset.MoveNext()
			
		Loop
		
		totFichas = totFichas + qtFicha
		
		CalcNroFichas = totFichas
		
Sair_Renamed:
		On Error Resume Next
		If Not dset Is Nothing Then dset.Close()
		dset = Nothing
		Exit Function
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroFichas")
		CalcNroFichas = -1
		Resume Sair_Renamed
		
	End Function
	
	''' <summary>
	''' Produces one row per question and answered column with the count of answers in C, and loads
	''' the first row through sMoveDadosTab; LeProximoTab walks the rest. Example: if three people
	''' chose column 2 of question 5 and one chose column 4, the rows are (5, 2, C=3) and (5, 4,
	''' C=1).
	''' </summary>
	Public Sub BuscaDadosTabulacao(ByVal pDtIni As String, ByVal pDtFim As String)
		
		Dim vbSql As String
		
		If mvarCn Is Nothing Then
			MsgBox6("oEDFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo Err_Renamed
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vbSql = "SELECT etqTipoResposta, einCodQuestao,eqsTipoQuestao,etqNroColunas,"
		vbSql = vbSql & "einColunaResposta,count(einColunaResposta) as C"
		vbSql = vbSql & " FROM TRN_AVALEFIC_INDIV, TRN_AVALEFIC_QUESTAO,TRN_EVENTO,"
		vbSql = vbSql & " TRN_AVALEFIC_TPQUESTAO, TRN_AVALEFIC_FICHADET, PESSOA_PESS,"
		vbSql = vbSql & " MATRICULA_EXTERNA, PESSOA_FUNC"
		
		vbSql = vbSql & " WHERE einCodQuestao=eqsCodQuestao"
		vbSql = vbSql & " AND eqsTipoQuestao=etqTipoQuestao"
		' Inner join with TRN_AVALEFIC_FICHADET supplies efdOrdemQuestao for ordering; answers
		' whose question has no detail row for that form drop out of the result.
		vbSql = vbSql & " AND einCodFicha=efdCodFicha"
		vbSql = vbSql & " AND einCodQuestao=efdCodQuestao"
		vbSql = vbSql & " AND mteCodEmpresa=einCodEmpresa"
		vbSql &= " AND einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql &= " AND einCodPessoa = pesCodPessoa"
		vbSql = vbSql & " AND einCodPessoa=mteCodPessoa"
		vbSql = vbSql & " AND mteCodPessoa=pfuCodPessoa"
		vbSql = vbSql & " AND einCodEmpCurso = eveCodEmpresa"
		vbSql = vbSql & " AND einCodCurso = eveCodCurso"
		vbSql = vbSql & " AND einCodEvento = eveCodEvento"
		
		vbSql = vbSql & mvarSqlTpPess
		
		If mvarCodQuebra = 1 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
		ElseIf mvarCodQuebra = 2 Then
			vbSql = vbSql & " AND mteNroFilial =" & mvarNroFilialEsp
			vbSql = vbSql & " AND pfuCodLotacao =" & "'" & fSqlTexto(mvarCodLotacaoEsp) & "'"
		End If
		
		If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
			vbSql = vbSql & " AND mteUltSituacao <>'3'"
		End If
		
		vbSql = vbSql & "  AND eveDataInicio BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
		vbSql = vbSql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco)
		
		' Order is answer type, question group, question order within the form, question, then
		' larger column counts first and columns ascending, so all columns of a question arrive
		' together.
		vbSql = vbSql & " GROUP BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
		vbSql = vbSql & " etqNroColunas,einColunaResposta"
		vbSql = vbSql & " ORDER BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
		vbSql = vbSql & " etqNroColunas DESC,  einColunaResposta ASC"
		
		
		mvarDset = mvarCn.Execute(vbSql)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDadosTab()
		End If
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaDadosTabulacao")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	''' <summary>
	''' Returns True when a row with the full key exists and records the result for Salva. With
	''' TipoBanco unset it returns False and leaves the flags as they were; on a query error it
	''' returns False and clears mvarBuscaChave, so Salva refuses to run.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim vbSql As String
		Dim dset As ADODB.Recordset
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			GoTo Sair_Renamed
		End If
		
		On Error GoTo Err_Renamed
		
		vbSql = "SELECT * FROM TRN_AVALEFIC_INDIV"
		vbSql = vbSql & " WHERE "
		vbSql = vbSql & " einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql &= " AND einCodPessoa =" & meinCodPessoa
		vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodEvento =" & "'" & fSqlTexto(meinCodEvento) & "'"
		vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql &= " AND einNroFicha = " & meinNroFicha
		vbSql &= " AND einCodQuestao = " & meinCodQuestao
		
		dset = mvarCn.Execute(vbSql)
		
		If dset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			'item já cadastrado
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		mvarBuscaChave = True
		
Sair_Renamed:
		' dset is still Nothing when the query was skipped, so Close runs only for an opened
		' recordset.
		If Not dset Is Nothing Then dset.Close()
		dset = Nothing
		Exit Function
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Sair_Renamed
		
	End Function
	
	''' <summary>
	''' pModo 1 inserts only (Retorno 15 if the key exists), -1 inserts when absent and updates when
	''' present, and any other value updates only (Retorno 45 if the key is absent). Example: key
	''' absent, pModo -1, insere = 1, INSERT; key present, pModo -1, insere = 0, UPDATE.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		
		Dim vbSql As String
		Dim Operacao As ADODB.Recordset
		Dim insere As Short
		Dim dset As ADODB.Recordset
		
		
		If Not mvarBuscaChave Then
			MsgBox6("oEDFichaIndiv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			
			Exit Sub
			
		End If
		On Error GoTo Err_Renamed
		
		' Decides from the cached mvarChaveExiste, not a fresh lookup, so BuscaChave must be
		' repeated after key fields change.
		If Not mvarChaveExiste Then
			If pModo = 1 Or pModo = -1 Then
				insere = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				insere = 0
			End If
		End If
		
		If insere = 1 Then
			
			vbSql = "INSERT INTO TRN_AVALEFIC_INDIV("
			vbSql = vbSql & "einCodEmpresa,"
			vbSql = vbSql & "einCodPessoa,"
			vbSql = vbSql & "einCodEmpCurso,"
			vbSql = vbSql & "einCodCurso,"
			vbSql = vbSql & "einCodEvento,"
			vbSql = vbSql & "einCodFicha,"
			vbSql = vbSql & "einNroFicha,"
			vbSql = vbSql & "einCodQuestao,"
			vbSql = vbSql & "einColunaResposta,"
			vbSql = vbSql & "einTextoResposta1,"
			vbSql = vbSql & "einTextoResposta2,"
			vbSql = vbSql & "einTextoResposta3,"
			vbSql = vbSql & "einTextoResposta4,"
			vbSql = vbSql & "einTextoResposta5,"
			vbSql = vbSql & "einTextoResposta6)"
			vbSql = vbSql & " VALUES ("
			vbSql = vbSql & "'" & fSqlTexto(meinCodEmpresa) & "',"
			vbSql &= meinCodPessoa & ","
			vbSql &= "'" & fSqlTexto(meinCodEmpCurso) & "',"
			vbSql &= "'" & fSqlTexto(meinCodCurso) & "',"
			vbSql &= "'" & fSqlTexto(meinCodEvento) & "',"
			vbSql &= "'" & fSqlTexto(meinCodFicha) & "',"
			vbSql &= meinNroFicha & ","
			vbSql &= meinCodQuestao & ","
			vbSql &= meinColunaResposta & ","
			' Text answers go through oLib.CR_fCheckTexto while key texts go through fSqlTexto;
			' numeric keys are concatenated without quotes.
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
			vbSql = vbSql & "'" & oLib.CR_fCheckTexto(meinTextoResposta6) & "')"
			
		Else
			' Key columns are not updated; the WHERE clause uses the full key, questions included.
			vbSql = "UPDATE TRN_AVALEFIC_INDIV SET "
			vbSql = vbSql & "einColunaResposta = " & meinColunaResposta & ","
			vbSql = vbSql & "einTextoResposta1 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
			vbSql = vbSql & "einTextoResposta2 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
			vbSql = vbSql & "einTextoResposta3 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
			vbSql = vbSql & "einTextoResposta4 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
			vbSql = vbSql & "einTextoResposta5 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
			vbSql = vbSql & "einTextoResposta6 =" & "'" & oLib.CR_fCheckTexto(meinTextoResposta6) & "'"
			vbSql = vbSql & " WHERE "
			vbSql = vbSql & " einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
			vbSql &= " AND einCodPessoa =" & meinCodPessoa
			vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
			vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
			vbSql &= " AND einCodEvento =" & "'" & fSqlTexto(meinCodEvento) & "'"
			vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
			vbSql &= " AND einNroFicha = " & meinNroFicha
			vbSql &= " AND einCodQuestao = " & meinCodQuestao
			
		End If
		
		Operacao = mvarCn.Execute(vbSql, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		' The flags from BuscaChave are not refreshed, so after an insert a later Salva still sees
		' the key as absent until BuscaChave runs again.
		mvarRetorno = 0
		
Sair_Renamed:
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Sair_Renamed
		
	End Sub
	
	''' <summary>
	''' Copies the current BuscaRespTextuais row into the fields, turning DBNull into 0 or an empty
	''' string, and sets Retorno to 0; Retorno is 1 when there is no recordset or it is past the
	''' end.
	''' </summary>
	Private Sub sMoveDadosResptxt()
		
		
		On Error GoTo Err_Renamed
		
		If mvarDset Is Nothing Then 'código do erro
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		If IsDBNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
			mvarMatricula = 0
		Else
			mvarMatricula = mvarDset.Fields("mteNroMatrExterno").Value
		End If
		
		If IsDBNull(mvarDset.Fields("mteNomeExtenso").Value) Then
			mvarNomeColaborador = ""
		Else
			mvarNomeColaborador = mvarDset.Fields("mteNomeExtenso").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodPessoa").Value) Then
			meinCodPessoa = 0
		Else
			meinCodPessoa = mvarDset.Fields("einCodPessoa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
			meinTextoResposta1 = ""
		Else
			meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
			meinTextoResposta2 = ""
		Else
			meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
			meinTextoResposta3 = ""
		Else
			meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
			meinTextoResposta4 = ""
		Else
			meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
		End If
		
		
		If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
			meinTextoResposta5 = ""
		Else
			meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
		End If
		
		
		If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
			meinTextoResposta6 = ""
		Else
			meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Copies the current BuscaDadosTabulacao row. Question and column map DBNull to 0, but the
	''' type, column count and count fields are read without that check, so a DBNull there goes to
	''' the handler with Retorno 2.
	''' </summary>
	Private Sub sMoveDadosTab()
		
		
		On Error GoTo Err_Renamed
		
		If mvarDset Is Nothing Then 'código do erro
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
			meinCodQuestao = 0
		Else
			meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
			meinColunaResposta = 0
		Else
			meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
		End If
		
		meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
		
		metqNroColunas = mvarDset.Fields("etqNroColunas").Value
		
		metqTipoResposta = mvarDset.Fields("etqTipoResposta").Value
		
		meinSomaRespostas = mvarDset.Fields("c").Value
		
		mvarRetorno = 0
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Copies every column of the current MontaSet row, key columns included, mapping DBNull to 0
	''' or an empty string, so the fields then describe exactly that row.
	''' </summary>
	Private Sub sMoveDados()
		
		
		On Error GoTo Err_Renamed
		
		If mvarDset Is Nothing Then 'código do erro
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		If IsDBNull(mvarDset.Fields("einCodEmpresa").Value) Then
			meinCodEmpresa = ""
		Else
			meinCodEmpresa = mvarDset.Fields("einCodEmpresa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodPessoa").Value) Then
			meinCodPessoa = 0
		Else
			meinCodPessoa = mvarDset.Fields("einCodPessoa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodEmpCurso").Value) Then
			meinCodEmpCurso = ""
		Else
			meinCodEmpCurso = mvarDset.Fields("einCodEmpCurso").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodCurso").Value) Then
			meinCodCurso = ""
		Else
			meinCodCurso = mvarDset.Fields("einCodCurso").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodEvento").Value) Then
			meinCodEvento = ""
		Else
			meinCodEvento = mvarDset.Fields("einCodEvento").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodFicha").Value) Then
			meinCodFicha = ""
		Else
			meinCodFicha = mvarDset.Fields("einCodFicha").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einNroFicha").Value) Then
			meinNroFicha = 0
		Else
			meinNroFicha = mvarDset.Fields("einNroFicha").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
			meinCodQuestao = 0
		Else
			meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
			meinColunaResposta = 0
		Else
			meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
			meinTextoResposta1 = ""
		Else
			meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
			meinTextoResposta2 = ""
		Else
			meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
			meinTextoResposta3 = ""
		Else
			meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
		End If
		
		If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
			meinTextoResposta4 = ""
		Else
			meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
		End If
		
		
		If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
			meinTextoResposta5 = ""
		Else
			meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
		End If
		
		
		If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
			meinTextoResposta6 = ""
		Else
			meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' pModo 1 deletes one question; any other value deletes every question of that form number for
	''' the person and event. No BuscaChave is needed, and deleting a row that does not exist still
	''' sets Retorno to 0.
	''' </summary>
	Public Sub Exclui(ByVal pModo As Short)
		
		Dim vbSql As String
		Dim Operacao As ADODB.Recordset
		
		On Error GoTo Err_Renamed
		
		vbSql = "DELETE FROM TRN_AVALEFIC_INDIV"
		vbSql = vbSql & " WHERE "
		
		vbSql &= " einCodEmpresa =" & "'" & fSqlTexto(meinCodEmpresa) & "'"
		vbSql &= " AND einCodPessoa =" & meinCodPessoa
		vbSql &= " AND einCodEmpCurso =" & "'" & fSqlTexto(meinCodEmpCurso) & "'"
		vbSql &= " AND einCodCurso =" & "'" & fSqlTexto(meinCodCurso) & "'"
		vbSql &= " AND einCodEvento =" & "'" & fSqlTexto(meinCodEvento) & "'"
		vbSql &= " AND einCodFicha =" & "'" & fSqlTexto(meinCodFicha) & "'"
		vbSql &= " AND einNroFicha = " & meinNroFicha
		
		' verifica se é para excluir apenas uma questao ou toda a ficha do individuo
		' pModo = 1 apenas uma questão
		If pModo = 1 Then
			vbSql &= " AND einCodQuestao = " & meinCodQuestao
		End If
		
		Operacao = mvarCn.Execute(vbSql, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		mvarRetorno = 0
		
		Exit Sub
		
Err_Renamed:
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	''' <summary>
	''' Pairs with BuscaDadosTabulacao; errors are ignored, Retorno becomes 1 at the end, and
	''' otherwise sMoveDadosTab sets it. Calling it after a different query reads absent fields and
	''' sets Retorno to 2.
	''' </summary>
	Public Sub LeProximoTab() 'Lê Próximo item da tabela
		
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then 'código do erro
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		Call sMoveDadosTab()
		
	End Sub
	
	
	''' <summary>
	''' Pairs with BuscaRespTextuais and follows the same end-of-data and error rules as
	''' LeProximoTab.
	''' </summary>
	Public Sub LeProximaResp() 'Lê Próximo item da tabela
		
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then 'código do erro
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		Call sMoveDadosResptxt()
		
	End Sub
	
	
	''' <summary>
	''' Pairs with MontaSet; since MontaSet matches the full key, this normally reaches the end at
	''' once.
	''' </summary>
	Public Sub LeProximo() 'Lê Próximo item da tabela
		
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then 'código do erro
			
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
	
	
	''' <summary>
	''' Doubles each single quote so a value stays inside its quoted SQL literal, e.g. a'b becomes
	''' a''b.
	''' </summary>
	Private Function fSqlTexto(ByVal pValor As String) As String
		fSqlTexto = Replace(pValor, "'", "''")
	End Function
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only the recordset is closed; the connection in BD remains the caller's to close.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	
	''' <summary>
	''' TipoBanco starts at -1 so the methods that check it can detect that it was never assigned;
	''' text fields start empty so queries built before assignment contain '' rather than missing
	''' values.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		
		meinCodEmpresa = ""
		meinCodFicha = ""
		meinTextoResposta1 = ""
		meinTextoResposta2 = ""
		meinTextoResposta3 = ""
		meinTextoResposta4 = ""
		meinTextoResposta5 = ""
		meinTextoResposta6 = ""
		meinCodEmpCurso = ""
		meinCodCurso = ""
		meinCodEvento = ""
		
		mvarNomeColaborador = ""
		mvarSqlTpPess = ""
		mvarCodLotacaoEsp = ""
		mvarListaFil = ""
		mvarListaFilLot = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The same cleanup runs whatever the value of disposing.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
