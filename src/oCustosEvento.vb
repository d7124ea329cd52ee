' Keeps the cost entries of a training event in table TRN_CUSTO_EVENTO, each identified by
' company, course, event and entry number, and reads, inserts, updates and deletes them over the
' ADO connection given through BD. Callers fill the key properties first. MontaSet then loads one
' entry, or every entry of the event in number order, into the properties through sMoveDados, and
' LeProximo walks the remaining rows. ApuraRecDesp rebuilds the automatic expense entries numbered
' 1 to 3, so ProxNroLanc starts manual numbering at 4. Each method reports its outcome through
' Retorno.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods


Friend Class oCustosEvento
    Implements IDisposable
    ''' <summary>
    ''' Connection used by nearly every query. ApuraRecDesp writes through
    ''' CR77LibLogin.HSIS.BDConexao instead, so both connections must reach the same database.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Open result of the last MontaSet. LeProximo moves through it, and Class_Terminate_VB6 closes
    ''' it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status of the last call: 0 ok, 1 no row, 2 error or no connection, 15 entry already exists
	''' on insert, 45 entry missing on update. A method that exits early leaves the earlier value in
	''' place.
	''' </summary>
	Private mvarRetorno As Short 
	''' <summary>
	''' When False, MontaSet reads only the entry named by NroLancamento. When True, it reads every
	''' entry of the event. Assigning BD sets this to True.
	''' </summary>
	Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Passed unchanged to CR_FormatDataEdit whenever Salva writes a date.
    ''' </summary>
    Private mvarTipoBanco As Short 
	
	Private mtceCodEmpresa As String
	Private mtceCodCurso As String
	Private mtceCodEvento As String
	Private mtceNroLancamento As Short
	Private mtceTipoLancamento As String
    ''' <summary>
    ''' Holds either a date value or an empty string. sMoveDados stores "" for a NULL column, and
    ''' Salva writes NULL back for an empty or non-date value.
    ''' </summary>
    Private mtceDataLancamento As Object
	Private mtceDescricao As String
	''' <summary>
	''' Money amount. A NULL column is read as 0.
	''' </summary>
	Private mtceValor As Double
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Class Builder
	'--------------------------------------------------------------------------------
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property CodEmpresa() As String
		Get 
			CodEmpresa = mtceCodEmpresa
		End Get
		Set(ByVal Value As String)
			mtceCodEmpresa = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property CodCurso() As String
		Get 
			CodCurso = mtceCodCurso
		End Get
		Set(ByVal Value As String)
			mtceCodCurso = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property CodEvento() As String
		Get 
			CodEvento = mtceCodEvento
		End Get
		Set(ByVal Value As String)
			mtceCodEvento = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property NroLancamento() As Short
		Get 
			NroLancamento = mtceNroLancamento
		End Get
		Set(ByVal Value As Short)
			mtceNroLancamento = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property TipoLancamento() As String
		Get 
			TipoLancamento = mtceTipoLancamento
		End Get
		Set(ByVal Value As String)
			mtceTipoLancamento = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
    Public Property DataLancamento() As Object
        Get
            DataLancamento = mtceDataLancamento
        End Get
        Set(ByVal value As Object)
            mtceDataLancamento = value
        End Set
    End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property Descricao() As String
		Get 
			Descricao = mtceDescricao
		End Get
		Set(ByVal Value As String)
			mtceDescricao = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public Property Valor() As Double
		Get 
			Valor = mtceValor
		End Get
		Set(ByVal Value As Double)
			mtceValor = Value
		End Set
	End Property
	
	
	'--------------------------------------------------------------------------------
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Function Template: Auto-Create Method
	' Created: 11/04/2001 18:26
	'--------------------------------------------------------------------------------
	Public Function NroParticipantes() As Short 
	
		'PROPÓSITO: Obtém o número de participantes
		
		
		Dim lvSql As String
		Dim lrec As ADODB.Recordset
		On Error GoTo FIM_ERRO
		NroParticipantes = 0
		lvSql = ""
		lvSql = "SELECT count(evpCodPessoa) as C   "
		lvSql = lvSql & " FROM TRN_EVENTO_PARTICIP"
		lvSql = lvSql & " WHERE evpCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
		lvSql = lvSql & " AND evpCodCurso ='" & fTextoSql(mtceCodCurso) & "'"
		lvSql = lvSql & " AND evpCodEvento='" & fTextoSql(mtceCodEvento) & "'"
		lrec = mvarCn.Execute(lvSql, , 0)
		If lrec.EOF = False Then
			If IsDbnull(lrec.Fields("c").Value) Then
                NroParticipantes = 0
			Else
                ' The count column is read back under the alias C given in the SELECT. The value
                ' is narrowed into a Short.
                NroParticipantes = lrec.Fields("c").Value
			End If
		End If
' The close path runs on both success and failure. The error handler reaches it through Resume,
' which also clears the error.
FIM: 
		If Not lrec Is Nothing Then
			lrec.Close()
		End If
		lrec = Nothing
        Exit Function
FIM_ERRO: 
		With CR77Lib.oErr
.CR_TrataErros(Err.Number, ErrorToString, 0, "Método: NroParticipantes")
		End With
        NroParticipantes = 0
        Resume FIM
	End Function
	
			
	''' <summary>
	''' Assigning a connection also forces TotalSet to True. A caller who wants a single entry from
	''' MontaSet must set TotalSet to False after setting BD, not before.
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
	

	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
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
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Property Template: Auto-Declaration
	'--------------------------------------------------------------------------------
	Public WriteOnly Property TipoBanco() As Short
	    Set(ByVal Value As Short)
		    mvarTipoBanco = Value
	    End Set
	End Property
	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Function Template: Auto-Instancing Method
	' Created: 22/05/2001 17:11
	'--------------------------------------------------------------------------------
	Public Sub MontaSet() 
	
		'PROPÓSITO: Trazer todos os dados de todos objetos via recordset
		' Entrada: mvarCn= Conexao com o Banco de Dados
		' Saída:   mvarDset= Recordset de Objetos
		'          mvarRetorno
		'             0 - Ok
		'             1 - Arquivo vazio
		'             2 - Deu pau
		
		Dim lvSql As String
		' Without a connection the method shows a message and returns 2 before any query runs.
		If mvarCn Is Nothing Then
			MsgBox6("oCustosEvento:Banco de Dados não informado!",  MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If			
		On Error GoTo Erro_MontaSet
		' Any earlier result set is closed before the field is reused, so repeated calls do not
		' leave recordsets open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		lvSql = "SELECT *"
		lvSql = lvSql & " FROM TRN_CUSTO_EVENTO"
		
		
		lvSql = lvSql & " WHERE tceCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
		lvSql = lvSql & " AND tceCodCurso='" & fTextoSql(mtceCodCurso) & "'"
		lvSql = lvSql & " AND tceCodEvento='" & fTextoSql(mtceCodEvento) & "'"
		' With TotalSet False the filter adds the entry number. For NroLancamento 5 the clause
		' becomes "AND tceNroLancamento =5", which returns at most that entry. With TotalSet True
		' the full list is sorted by number, ready for LeProximo.
		If mvarTotalSet = False Then
			lvSql = lvSql & " AND tceNroLancamento =" & CStr(mtceNroLancamento)
		Else
            lvSql = lvSql & " ORDER BY tceNrolancamento ASC"
		End If
        mvarDset = mvarCn.Execute(lvSql, , 0)
		' An empty result gives Retorno 1 and leaves the properties as they were, so they still
		' hold the caller's keys.
		If mvarDset.EOF Then
			mvarRetorno = 1
			GoTo Sai_MontaSet
		End If
        sMoveDados()
Sai_MontaSet: 
		Exit Sub

		
Erro_MontaSet: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		GoTo Sai_MontaSet
		
	End Sub
	
    '****************
    Public Function CalcValorTotal(ByVal pTipo As Short) As Double

        'PROPÓSITO: Somar Todos Lancamentos.

        Dim lvSQL As String
        Dim lrec As ADODB.Recordset
        On Error GoTo FIM_ERRO

       
        lvSQL = "SELECT Sum(tceValor) as VALOR FROM TRN_CUSTO_EVENTO"
        lvSQL = lvSQL & " WHERE "
        lvSQL = lvSQL & " tceCodEmpresa ='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSQL = lvSQL & " AND tceCodCurso ='" & fTextoSql(mtceCodCurso) & "'"
        lvSQL = lvSQL & " AND tceCodEvento ='" & fTextoSql(mtceCodEvento) & "'"
        If pTipo = 0 Then
            lvSQL = lvSQL & " AND tceTipoLancamento='R'"
        Else
            lvSQL = lvSQL & " AND tceTipoLancamento='D'"

        End If
        lrec = mvarCn.Execute(lvSQL, , 0)
        If lrec.EOF = True Then
            CalcValorTotal = 0
        Else
            ' SUM yields NULL when no row matches. Prefixing "0" with & turns NULL into "0" before
            ' formatting, and it leaves a real sum's value unchanged ("0" & "150.5" gives
            ' "0150.5").
            CalcValorTotal = CR77Lib.oLib.CR_fFormataValor(0 & lrec.Fields("Valor").Value)
        End If
FIM: 
        If Not lrec Is Nothing Then
            lrec.Close()
        End If
        lrec = Nothing
        Exit Function
FIM_ERRO: 
        With CR77Lib.oErr
            .CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcValorTotal")
        End With
		CalcValorTotal = 0
		Resume FIM
		
	End Function


    '****************

	
	'--------------------------------------------------------------------------------
	' VB/Assist (tm) Function Template: Auto-Create Method
	' Created: 22/05/2001 17:11
	'--------------------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short) 
	
		'PropósitoMétodo que SALVA ou ALTERA UM OBJETO
		'Entrada: 
		' mvarCn= Conexao com o Banco de Dados
		' pModo= 1 - Incluir
		'       <>1 - Alterar
		' Objeto com todos os dados q serao salvos
		' Saída: 
		' mvarRetorno
		'             0 - Ok
		'             2 - Deu pau
		'             15- Já existe cadastrado
		'             45- Nao existe cadastrado
		
		
		Dim lvSql As String
		Dim lrec As ADODB.Recordset
		Dim lbInclui As Short 
		
		On Error GoTo Erro_Salva
		lvSql = "SELECT * FROM TRN_CUSTO_EVENTO"
		
		
		
		lvSql = lvSql & " WHERE "
		lvSql = lvSql & " tceCodEmpresa ='" & fTextoSql(mtceCodEmpresa) & "'"
		lvSql = lvSql & " AND tceCodCurso ='" & fTextoSql(mtceCodCurso) & "'"
		lvSql = lvSql & " AND tceCodEvento ='" & fTextoSql(mtceCodEvento) & "'"
		lvSql = lvSql & " AND tceNroLancamento = " & CStr(mtceNroLancamento)
		
        lrec = mvarCn.Execute(lvSql, , 0)
		' Outcomes: missing key with pModo 1 inserts; missing key otherwise sets 45; existing key
		' with pModo 1 sets 15; existing key otherwise updates. The 15 and 45 cases skip the write
		' entirely.
		If lrec.EOF Then
			If pModo = 1 Then
				lbInclui = 1
			Else
				mvarRetorno = 45
				GoTo Sai_Salva
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo Sai_Salva
			Else
				lbInclui = 0
			End If
		End If
		
		If lbInclui = 1 Then 'Incluindo
			
			lvSql = "INSERT INTO TRN_CUSTO_EVENTO("
			lvSql = lvSql & " tceCodEmpresa,"
            lvSql = lvSql & " tceCodCurso,"
            lvSql = lvSql & " tceCodEvento,"
			lvSql = lvSql & " tceNroLancamento,"
            lvSql = lvSql & " tceTipoLancamento,"
            lvSql = lvSql & " tceDataLancamento,"
			lvSql = lvSql & " tceDescricao,"
			lvSql = lvSql & "tceValor)"
			
			lvSql = lvSql & " VALUES ("
			lvSql = lvSql & "'" & fTextoSql(mtceCodEmpresa) & "',"
            lvSql = lvSql & "'" & fTextoSql(mtceCodCurso) & "',"
            lvSql = lvSql & "'" & fTextoSql(mtceCodEvento) & "',"
			lvSql = lvSql & CStr(mtceNroLancamento) & ","
            lvSql = lvSql & "'" & fTextoSql(mtceTipoLancamento) & "',"
            ' On insert, a blank date (the "" that sMoveDados stores for NULL) is written as NULL.
            ' Any other text is passed on to CR_FormatDataEdit.
            If Trim(mtceDataLancamento) = "" Then
                lvSql = lvSql & "NULL,"
            Else
                lvSql = lvSql & CR77Lib.oLib.CR_FormatDataEdit(CStr(mtceDataLancamento), mvarTipoBanco, "") & ","
            End If
            lvSql = lvSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mtceDescricao) & "',"
			lvSql = lvSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mtceValor)) & ")"
			
			
		Else 'Alterando
			lvSql = "UPDATE TRN_CUSTO_EVENTO SET "
			lvSql = lvSql & "tceTipoLancamento ='" & fTextoSql(mtceTipoLancamento) & "',"
            ' On update, the test is IsDate6 rather than a blank check, so any text that is not a
            ' date is stored as NULL.
            If IsDate6(mtceDataLancamento) = False Then
                lvSql = lvSql & "tceDataLancamento = NULL,"
            Else
                lvSql = lvSql & "tceDataLancamento = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mtceDataLancamento), mvarTipoBanco, "") & ","
			End If
			lvSql = lvSql & "tceDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(mtceDescricao) & "',"
			lvSql = lvSql & "tceValor = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mtceValor))
            lvSql = lvSql & " WHERE "
            ' The UPDATE uses the same four-column key as the lookup above, so it changes exactly
            ' the row that was found.
            lvSql = lvSql & " tceCodEmpresa ='" & fTextoSql(mtceCodEmpresa) & "'"
            lvSql = lvSql & " AND tceCodCurso ='" & fTextoSql(mtceCodCurso) & "'"
            lvSql = lvSql & " AND tceCodEvento ='" & fTextoSql(mtceCodEvento) & "'"
            lvSql = lvSql & " AND tceNroLancamento = " & CStr(mtceNroLancamento)
        End If
        ' Retorno becomes 0 only after this statement runs without raising an error. Failures in
        ' the lookup or the write set 2 through Erro_Salva.
        mvarCn.Execute(lvSql, , -1)
        mvarRetorno = 0
Sai_Salva:
        If Not lrec Is Nothing Then
			lrec.Close()
		End If
		lrec = Nothing
		Exit Sub
		
		
Erro_Salva: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		GoTo Sai_Salva
	End Sub
	
    '****************
	
    '*********************************************************************************
    Public Function ProxNroLanc() As Short

        'PropósitoMétodo que traz o proximo nro


        Dim lvSql As String
        Dim lRec As ADODB.Recordset
        On Error GoTo FIM_ERRO

        lvSql = ""
        lvSql = "SELECT Max(tceNroLancamento) as M  "
        lvSql = lvSql & " FROM TRN_CUSTO_EVENTO"
        lvSql = lvSql & " WHERE tceCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & " AND tceCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & " AND tceCodEvento='" & fTextoSql(mtceCodEvento) & "'"
        ' Numbers of 9999 and above are left out of the maximum, so an entry at 9999 does not push
        ' the next number past it.
        lvSql = lvSql & " AND tceNroLancamento < 9999"
        lRec = mvarCn.Execute(lvSql, , 0)
        If lRec.EOF Then
            ProxNroLanc = 4
            GoTo FIM
        End If
        If IsDbnull(lRec.Fields("m").Value) Then
            ProxNroLanc = 4
            GoTo FIM
        End If
        ' Numbers 1 to 3 belong to the automatic entries of ApuraRecDesp. A highest value of 2
        ' still returns 4, while a highest value of 7 returns 8.
        If lRec.Fields("m").Value < 4 Then
            ProxNroLanc = 4
            GoTo FIM
        End If
        ProxNroLanc = lRec.Fields("m").Value + 1
FIM: If Not lRec Is Nothing Then
            lRec.Close()
        End If
        lRec = Nothing
        Exit Function
' On error the function returns only what was assigned before the failure, which is 0 if nothing
' was set.
FIM_ERRO: With CR77Lib.oErr
            .CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProxNroLanc")
        End With
		Resume FIM
	End Function

    '*********************************************************************************
	
	'---------------------------------------------------------------------------------------
	' Procedure : sMoveDados
	' Purpose   : Coloca os dados atuais do Dset nas variaveis da classe
	'---------------------------------------------------------------------------------------
    Private Sub sMoveDados() 
		
		On Error GoTo Erro_sMoveDados
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If


		If IsDbnull(mvarDset.Fields("tceCodEmpresa").Value) Then
			mtceCodEmpresa = ""
		Else
			mtceCodEmpresa = mvarDset.Fields("tceCodEmpresa").Value
		End If
        ' Concatenating with "" turns a NULL course code into an empty string, the same result the
        ' IsDbnull checks give the other columns.
        mtceCodCurso = "" & mvarDset.Fields("tceCodCurso").Value
		If IsDbnull(mvarDset.Fields("tceCodEvento").Value) Then
            mtceCodEvento = ""
		Else
			mtceCodEvento = mvarDset.Fields("tceCodEvento").Value
		End If
		If IsDbnull(mvarDset.Fields("tceNroLancamento").Value) Then
			mtceNroLancamento = 0
		Else
			' Assigning into a Short raises an error for entry numbers outside the Short range.
			' That error is handled by Erro_sMoveDados, which sets Retorno to 2.
			mtceNroLancamento = mvarDset.Fields("tceNroLancamento").Value
		End If
        If IsDbnull(mvarDset.Fields("tceTipoLancamento").Value) Then
            mtceTipoLancamento = ""
		Else
            mtceTipoLancamento = mvarDset.Fields("tceTipoLancamento").Value
		End If
        If IsDbnull(mvarDset.Fields("tceDataLancamento").Value) Then
            mtceDataLancamento = ""
		Else
            mtceDataLancamento = mvarDset.Fields("tceDataLancamento").Value
		End If
        If IsDbnull(mvarDset.Fields("tceDescricao").Value) Then
            mtceDescricao = ""
		Else
			mtceDescricao = mvarDset.Fields("tceDescricao").Value
		End If
		If IsDbnull(mvarDset.Fields("tceValor").Value) Then
			mtceValor = 0
		Else
			mtceValor = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("tceValor").Value)
		End If
		mvarRetorno = 0
Sai_sMoveDados: 
		Exit Sub
		
		
Erro_sMoveDados: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		GoTo Sai_sMoveDados
	End Sub
    ''' <summary>
    ''' Deletes the entry named by the four key fields. No existence check is made, so Retorno is 0
    ''' even when no row matched.
    ''' </summary>
    Public Sub Exclui()
        Dim lvSql As String
        On Error GoTo Erro_Exclui
        lvSql = "DELETE FROM TRN_CUSTO_EVENTO "
        lvSql = lvSql & " WHERE tceCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & " AND tceCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & " AND tceCodEvento='" & fTextoSql(mtceCodEvento) & "'"
        lvSql = lvSql & " AND tceNroLancamento =" & CStr(mtceNroLancamento)
        mvarCn.Execute(lvSql, , -1)
        mvarRetorno = 0
Sai_Geral: Exit Sub
Erro_Exclui: CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
		GoTo Sai_Geral
	End Sub
	
	'-------------------------------------------------------------------------------
	Public Sub LeProximo() 
		
		' With Resume Next, a failing MoveNext does not stop the method. The EOF test and
		' sMoveDados then decide the resulting Retorno.
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
	End Sub
	
	'-------------------------------------------------------------------------------
	' Atualiza custos padrao
    '-------------------------------------------------------------------------------
    Public Sub ApuraRecDesp(ByVal pModo As Short)

        Dim lrec As ADODB.Recordset
        Dim lvSql As String
        Dim lvCargaHoraria As Single
        Dim lvValorHora As Single
        Dim lvValor As Double
        Dim lvNroLancamento As Short
        Dim lvTipo As String
        Dim lvDescr As String

        On Error GoTo FIM_ERRO
        Dim incluirOK As New Stack(Of Integer)
        ' Entry numbers follow the stage: 1 here, raised to 2 at FALSOA and to 3 at FALSOB.
        lvNroLancamento = 1
        'APAGA TODOS OS LANÇAMENTOS NO PADRAO
        lvSql = "DELETE FROM TRN_CUSTO_EVENTO "
        lvSql = lvSql & " WHERE tceCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & " AND tceCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & " AND tceCodEvento='" & fTextoSql(mtceCodEvento) & "'"
        ' Only entries below 4 are removed, so manual entries numbered from 4 upward, as given by
        ' ProxNroLanc, survive a recalculation.
        lvSql = lvSql & " AND tceNrolancamento < 4"
        
        CR77LibLogin.HSIS.BDConexao.Execute(lvSql, , -1)
        'Carga horaria*Valor da hora
        If pModo = 0 Then
            lvSql = "SELECT crsCargaHoraria FROM TRN_CURSO"
            lvSql = lvSql & " WHERE crsCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
            lvSql = lvSql & " AND crsCodCurso='" & fTextoSql(mtceCodCurso) & "'"
            lrec = mvarCn.Execute(lvSql, , 0)
            If lrec.EOF = False Then
                lvCargaHoraria = lrec.Fields("crsCargaHoraria").Value
            Else
                lvCargaHoraria = 0
            End If
            lvSql = "SELECT sum(itrValorHoraAula) as S "
            lvSql = lvSql & "  FROM TRN_EVENTO_INSTRUTOR,TRN_INSTRUTOR"
            lvSql = lvSql & "  WHERE ievCodEmpresa=itrCodEmpresa"
            lvSql = lvSql & "  AND ievCodInstrutor=itrCodInstrutor"
            lvSql = lvSql & "  AND ievCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
            lvSql = lvSql & "  AND ievCodCurso='" & fTextoSql(mtceCodCurso) & "'"
            lvSql = lvSql & "  AND ievCodEvento='" & fTextoSql(mtceCodEvento) & "'"
            ' This instructor sum is limited to the fixed discipline code shown. The pModo 1
            ' branch below takes every other code.
            lvSql = lvSql & "  AND ievCodDisciplina='00000000'"
            sFechaRec(lrec)
            lrec = mvarCn.Execute(lvSql, , 0)
            If lrec.EOF = False Then
                If IsDbnull(lrec.Fields("S").Value) Then
                    lvValorHora = 0
                Else
                    lvValorHora = CR77Lib.oLib.CR_fFormataValor(lrec.Fields("S").Value)
                End If
            Else
                lvValorHora = 0
            End If

            ' Worked example: 20 course hours times summed hourly rates of 50 gives 1000, which
            ' TEM_VALOR writes as entry 1 of type D.
            lvValor = lvCargaHoraria * lvValorHora
            lvTipo = "D"
            lvDescr = "Despesas c/ Instrutores"
            ' The pushed number tells the Select after TEM_VALOR where to resume. Values 1 to 3
            ' all continue at FALSOA.
            incluirOK.Push(1)
            GoTo TEM_VALOR
         
        End If


        'Soma carga*Valor da hora por disciplina
        If pModo = 1 Then

            lvSql = "SELECT Sum(dcpCargaHoraria) as S"
            lvSql = lvSql & " FROM TRN_CURSO_DISCIP,TRN_DISCIPLINA"
            lvSql = lvSql & " WHERE tcdCodEmpresa=dcpCodEmpresa"
            lvSql = lvSql & " AND tcdCodDisciplina=dcpCodDisciplina"
            lvSql = lvSql & " AND tcdCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
            lvSql = lvSql & " AND tcdCodCurso='" & fTextoSql(mtceCodCurso) & "'"

            lrec = mvarCn.Execute(lvSql, , 0)
            If lrec.EOF = False Then
                If IsDbnull(lrec.Fields("S").Value) Then
                    lvCargaHoraria = 0
                Else
                    ' Prefixing "0" turns a NULL sum into "0", as in CalcValorTotal.
                    lvCargaHoraria = CR77Lib.oLib.CR_fFormataValor(0 & lrec.Fields("S").Value)
                End If
            Else
                lvCargaHoraria = 0
            End If
            lvSql = "SELECT sum(itrValorHoraAula) as S "
            lvSql = lvSql & "  FROM TRN_EVENTO_INSTRUTOR,TRN_INSTRUTOR"
            lvSql = lvSql & "  WHERE ievCodEmpresa=itrCodEmpresa"
            lvSql = lvSql & "  AND ievCodInstrutor=itrCodInstrutor"
            lvSql = lvSql & "  AND ievCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
            lvSql = lvSql & "  AND ievCodCurso='" & fTextoSql(mtceCodCurso) & "'"
            lvSql = lvSql & "  AND ievCodEvento='" & fTextoSql(mtceCodEvento) & "'"
            lvSql = lvSql & "  AND ievCodDisciplina<>'00000000'"
            sFechaRec(lrec)
            lrec = mvarCn.Execute(lvSql, , 0)
            If lrec.EOF = False Then
                If IsDbnull(lrec.Fields("S").Value) Then
                    lvValorHora = 0
                Else
                    lvValorHora = CR77Lib.oLib.CR_fFormataValor(0 & lrec.Fields("S").Value)
                End If
            Else
                lvValorHora = 0
            End If
            lvValor = lvCargaHoraria * lvValorHora
            lvTipo = "D"
            lvDescr = "Despesas c/ Instrutores"
            incluirOK.Push(2)
            GoTo TEM_VALOR

        End If
        'Soma carga*Valor da hora por instrutor evento_disciplina
        lvSql = "SELECT sum(dcpCargaHoraria * itrValorHoraAula) as S   "
        lvSql = lvSql & "  FROM TRN_EVENTO_INSTRUTOR,TRN_INSTRUTOR,TRN_DISCIPLINA"
        lvSql = lvSql & "  WHERE ievCodEmpresa=itrCodEmpresa"
        lvSql = lvSql & "  AND ievCodEmpresa=dcpCodEmpresa"
        lvSql = lvSql & "  AND ievCodInstrutor=itrCodInstrutor"
        lvSql = lvSql & "  AND ievCodDisciplina=dcpCodDisciplina"
        lvSql = lvSql & "  AND ievCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & "  AND ievCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & "  AND ievCodEvento='" & fTextoSql(mtceCodEvento) & "'"

        lrec = mvarCn.Execute(lvSql, , 0)
        ' If no row comes back, execution falls into FALSOA with lvValor unchanged, so no
        ' instructor entry is written.
        If lrec.EOF = False Then
            If IsDbnull(lrec.Fields("S").Value) Then
                lvValor = 0
            Else
                lvValor = CR77Lib.oLib.CR_fFormataValor(lrec.Fields("S").Value)
            End If
            lvTipo = "D"
            lvDescr = "Despesas c/ Instrutores"
            incluirOK.Push(3)
            GoTo TEM_VALOR
        End If

FALSOA: 'Custo Despesas com Instrutores=0
          
        lvNroLancamento = lvNroLancamento + 1
        ' When BDClasse is 4 the quantity and usage factor are cast to double before the
        ' arithmetic. Otherwise the plain expression is used. The factor is a percentage, so
        ' quantity 2, factor 50 and unit value 30 give 2 × 0.5 × 30 = 30.
        If CR77LibLogin.HSIS.BDClasse = 4 Then
            lvSql = "SELECT sum(Cast(ercQuantidade as double) * (Cast(ercFatorUtilizacao as double)/100) * recValorUnitario) AS S  "
        Else
            lvSql = "SELECT sum(ercQuantidade * (ercFatorUtilizacao/100) * recValorUnitario) AS S  "
        End If
        lvSql = lvSql & "  FROM TRN_EVENTO_RECURSO,TRN_RECURSO"
        lvSql = lvSql & "  WHERE ercCodEmpresa=recCodEmpresa"
        lvSql = lvSql & "  AND ercCodRecurso=recCodRecurso"
        lvSql = lvSql & "  AND ercCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & "  AND ercCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & "  AND ercCodEvento='" & fTextoSql(mtceCodEvento) & "'"
        sFechaRec(lrec)
        lrec = mvarCn.Execute(lvSql, , 0)
        ' With a result row, the resource cost goes through TEM_VALOR as entry 2, and the popped 4
        ' leads to FALSOB.
        If lrec.EOF = False Then
            lvValor = CR77Lib.oLib.CR_fFormataValor(0 & lrec.Fields("S").Value)
            lvTipo = "D"
            lvDescr = "Despesas com Recursos"
            incluirOK.Push(4)
            GoTo TEM_VALOR

        End If
FALSOB: 'Custo Despesas com Recursos=0
        lvNroLancamento = lvNroLancamento + 1
        '-> local 01/10/03
        lvSql = "SELECT eveCodLocal FROM TRN_EVENTO"
        lvSql = lvSql & "  WHERE eveCodEmpresa='" & fTextoSql(mtceCodEmpresa) & "'"
        lvSql = lvSql & "  AND eveCodCurso='" & fTextoSql(mtceCodCurso) & "'"
        lvSql = lvSql & "  AND eveCodEvento='" & fTextoSql(mtceCodEvento) & "'"
        sFechaRec(lrec)
        lrec = mvarCn.Execute(lvSql, , 0)
        ' An event without a location ends the method here, so no entry 3 is written.
        If lrec.EOF OrElse IsDbnull(lrec.Fields("eveCodLocal").Value) Then
            GoTo FIM
        End If
        lvSql = "SELECT locCusto FROM TRN_LOCAL"
        lvSql = lvSql & " WHERE "
        lvSql = lvSql & " locCodLocal ='" & fTextoSql(lrec.Fields("eveCodLocal").Value) & "'"
        sFechaRec(lrec)
        lrec = mvarCn.Execute(lvSql, , 0)
        If lrec.EOF = True Then
            GoTo FIM
        End If
        lvValor = CR77Lib.oLib.CR_fFormataValor(0 & lrec.Fields("locCusto").Value)
        ' A zero or negative location cost is not recorded.
        If lvValor <= 0 Then
            GoTo FIM
        End If
        lvTipo = "D"
        lvDescr = "Despesas com Local"
        ' Execution falls through to TEM_VALOR. The popped 5 then ends at FIM.
        incluirOK.Push(5)

TEM_VALOR:

        'SE ACHOU CUSTO, GRAVA O LANCAMENTO
        If lvValor <> 0 Then
            lvSql = "INSERT INTO TRN_CUSTO_EVENTO"
            lvSql = lvSql & "(tceCodEmpresa,tceCodCurso,tceCodEvento,tceNroLancamento,"
            lvSql = lvSql & "tceTipoLancamento,tceDescricao,tceValor)"
            lvSql = lvSql & " VALUES ("
            lvSql = lvSql & "'" & fTextoSql(mtceCodEmpresa) & "',"
            lvSql = lvSql & "'" & fTextoSql(mtceCodCurso) & "',"
            lvSql = lvSql & "'" & fTextoSql(mtceCodEvento) & "',"
            lvSql = lvSql & CStr(lvNroLancamento) & ","
            lvSql = lvSql & "'" & lvTipo & "',"
            lvSql = lvSql & "'" & CR77Lib.oLib.CR_fCheckTexto(lvDescr) & "',"
            lvSql = lvSql & CR77Lib.oLib.CR_DesformatVlr(CStr(lvValor)) & ")"
            ' Inserts go through the HSIS connection, the same one that ran the DELETE, while the
            ' reads above use mvarCn.
            CR77LibLogin.HSIS.BDConexao.Execute(lvSql, , -1)
        End If

        ' Arriving here with an empty stack raises error 3. That error is passed to the handler,
        ' which ends the method.
        If incluirOK.Count = 0 Then
            Err.Raise(3)
        End If

        Select Case incluirOK.Pop
            Case 1
                GoTo FALSOA
            Case 2
                GoTo FALSOA
            Case 3
                GoTo FALSOA
            Case 4
                GoTo FALSOB
            Case 5
                GoTo FIM
        End Select

FIM:    'FECHA E SAI
        If Not lrec Is Nothing Then
            lrec.Close()
        End If
        lrec = Nothing
        Exit Sub
FIM_ERRO:
        ' Errors are reported under the label "Apuração dos Custos". Resume FIM then closes any
        ' open recordset. Entries inserted before the error remain in the table.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Apuração dos Custos")
        Resume FIM


    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal: D'Agua becomes
    ''' D''Agua.
    ''' </summary>
    Private Function fTextoSql(ByVal pTexto As String) As String
        fTextoSql = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' ByRef lets this close the caller's recordset and also clear the caller's variable, so the
    ''' next Execute result replaces a closed object rather than an open one.
    ''' </summary>
    Private Sub sFechaRec(ByRef pRec As ADODB.Recordset)
        If Not pRec Is Nothing Then
            pRec.Close()
        End If
        pRec = Nothing
    End Sub
	
    Private Sub Class_Initialize_VB6()
	End Sub

    ''' <summary>
    ''' Closes the open result set and ignores any error, such as one that was already closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mvarDset = Nothing
    End Sub

    '--------------------------------------------------------------------------------
    Public Sub New()
        ' The connection starts empty, so MontaSet returns 2 until BD is assigned. The string keys
        ' start as "" so the queries always receive text.
        mvarCn = Nothing
        mvarDset = Nothing
        mtceCodEmpresa = ""
        mtceCodCurso = ""
        mtceCodEvento = ""
        mtceTipoLancamento = ""
        mtceDescricao = ""
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Both Dispose() and any caller of this overload run the same cleanup, whatever the value of
    ''' disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub


End Class
