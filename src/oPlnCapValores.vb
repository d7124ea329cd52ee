' Reads, counts, inserts, updates and deletes rows of TRN_PLANOCAP_VALORES, each keyed by company,
' plan code, version, revision and skill code, and carrying a workload and a value. Callers set BD
' and TipoBanco, fill the key properties and then call a method. MontaSet loads one row or every
' row of the plan into the properties, and LeProximo(0) walks the remaining rows. BuscaHabilPlano
' lists skill codes from TRN_PLANOCAP_DETALHE, walked with LeProximo(1). Salva requires a prior
' BuscaChave, whose result decides between insert and update. Outcomes are reported through
' Retorno: 0 success, 1 no row, 2 error, and 15 or 45 for a mode that conflicts with the key
' lookup.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class oPlnCapValores
	Implements System.IDisposable
	
	''' <summary>
	''' Set by BuscaChave to whether the full key was found; Salva uses it to choose between INSERT
	''' and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave ran without error; Salva refuses to run while it is False, and
	''' nothing here clears it after a save.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor shared by MontaSet, BuscaHabilPlano and LeProximo; it is closed before each new query
	''' and on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet drops the skill-code filter and loads the whole plan; the BD setter
	''' turns it on, so TotalSet = False must be assigned after BD to fetch a single row.
	''' </summary>
	Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
	''' <summary>
	''' The constructor sets -1, meaning not informed; MontaSet, CalcNroRegistros, BuscaChave and
	''' BuscaHabilPlano stop with a message while it is still -1.
	''' </summary>
	Private mvarTipoBanco As Short
	
	Private mpcvCodEmpresa As String
    Private mpcvCodPlanoCapacitacao As String
	Private mpcvVersao As Short
    Private mpcvRevisao As Short
    Private mpcvCodHabilConhecimento As String
    Private mpcvCargaHoraria As Short
	Private mpcvValor As Double

    ''' <summary>
    ''' Skill and level names from the joined HABILID and NIVELCUR tables; sMoveDados fills them, so
    ''' they are exposed read-only.
    ''' </summary>
    Private mcadDenominacao As String
    Private mcadDenomNivel As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mpcvCodEmpresa
        End Get
        Set(ByVal Value As String)
            mpcvCodEmpresa = Value
        End Set
    End Property

    Public Property CodPlanoCapacitacao() As String
        Get
            CodPlanoCapacitacao = mpcvCodPlanoCapacitacao
        End Get
        Set(ByVal Value As String)
            mpcvCodPlanoCapacitacao = Value
        End Set
    End Property

    Public Property Versao() As Short
        Get
            Versao = mpcvVersao
        End Get
        Set(ByVal Value As Short)
            mpcvVersao = Value
        End Set
    End Property

    Public Property Revisao() As Short
        Get
            Revisao = mpcvRevisao
        End Get
        Set(ByVal Value As Short)
            mpcvRevisao = Value
        End Set
    End Property

    Public Property CodHabilConhecimento() As String
        Get
            CodHabilConhecimento = mpcvCodHabilConhecimento
        End Get
        Set(ByVal Value As String)
            mpcvCodHabilConhecimento = Value
        End Set
    End Property

    Public Property CargaHoraria() As Short
        Get
            CargaHoraria = mpcvCargaHoraria
        End Get
        Set(ByVal Value As Short)
            mpcvCargaHoraria = Value
        End Set
    End Property

    Public Property VALOR() As Double
        Get
            VALOR = mpcvValor
        End Get
        Set(ByVal Value As Double)
            mpcvValor = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mcadDenominacao
        End Get
    End Property

    Public ReadOnly Property DenomNivel() As String
        Get
            DenomNivel = mcadDenomNivel
        End Get
    End Property

    Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning a connection also switches to whole-plan loading (see mvarTotalSet).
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

	Public WriteOnly Property OrdemSet() As Short

        Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set

	End Property
	
	Public Sub MontaSet()
		
		Dim lConstLista As String
		
		' These checks run before the error handler is armed, so they set Retorno 2 through a
		' message box instead of oErr.
		If mvarCn Is Nothing Then
            MsgBox6("oPlnCapValores:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
			
		ElseIf mvarTipoBanco = -1 Then 
            MsgBox6("oPlnCapValores:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Rotina_Erro
		
		'Destroi o recordset e seta ele como nada antes de utilizar
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The skill join is INNER, so a value row whose skill code has no HABILID match is not
        ' returned; the level join is LEFT, so NDEM may be null.
        lConstLista = "SELECT PCV.*, HBL.cadDenominacao as HDEM,"
        lConstLista = lConstLista & " NVL.cadDenominacao as NDEM"
        lConstLista = lConstLista & " FROM ((TRN_PLANOCAP_VALORES PCV INNER JOIN HABILID HBL"
        lConstLista = lConstLista & " ON PCV.pcvCodHabilConhecimento=HBL.cadCodDetAssunto)"
        lConstLista = lConstLista & " LEFT JOIN NIVELCUR NVL"
        lConstLista = lConstLista & " ON HBL.cadCodNivel=NVL.cadCodDetAssunto NULL)"

        ' The $[...] and % markers are not plain SQL; the text is passed through oSQL.CR_Traduz,
        ' and only its CR_SQLGerado output is executed.
        lConstLista = lConstLista & " WHERE PCV.pcvCodEmpresa =$[" & mpcvCodEmpresa & "]"
        lConstLista = lConstLista & " AND PCV.pcvCodPlanoCapacitacao =$[" & mpcvCodPlanoCapacitacao & "]"
        lConstLista = lConstLista & " AND PCV.pcvVersao=%" & CStr(mpcvVersao)
        lConstLista = lConstLista & " AND PCV.pcvRevisao=%" & CStr(mpcvRevisao)
        ' With TotalSet False, the skill code narrows the result to one row. Otherwise, for
        ' example, skills B (level "Basic") and A (level "Advanced") come back as A then B,
        ' because they are sorted by level name and then by skill code.
        If Not mvarTotalSet Then
            lConstLista = lConstLista & " AND PCV.pcvCodHabilConhecimento =$[" & mpcvCodHabilConhecimento & "]"
        Else
            lConstLista = lConstLista & " ORDER BY NVL.cadDenominacao,PCV.pcvCodHabilConhecimento ASC"
        End If

        With oSQL
            ' If translation fails, error 1019 is shown with the message and the generated SQL,
            ' and nothing is executed.
            If .CR_Traduz(lConstLista, False) = False Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            Else
                mvarDset = mvarCn.Execute(.CR_SQLGerado)
            End If
        End With

        ' On a hit, sMoveDados copies the first row and sets Retorno 0; the cursor stays open so
        ' LeProximo(0) can continue from it.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub
		
Rotina_Erro: 
		
		Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Counts every row of the plan version and revision, whatever their skill codes. It returns 0
	''' for no row or a null count, and -1 after an error. The early exits leave the result at its
	''' default of 0 with Retorno 2, and success does not touch Retorno.
	''' </summary>
	Public Function CalcNroRegistros() As Integer

        Dim lTeste As String
        Dim lRs As ADODB.Recordset

        If mvarCn Is Nothing Then
            MsgBox6("oPlnCapacDet:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegistros")
            mvarRetorno = 2
            Exit Function
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oPlnCapacDet:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo Rotina_Erro

        lTeste = "SELECT Count(*) as C "
        lTeste = lTeste & " FROM TRN_PLANOCAP_VALORES"
        lTeste = lTeste & " WHERE "
        ' Doubling single quotes keeps a quote inside a code from ending the SQL literal, e.g. O'B
        ' becomes 'O''B'.
        lTeste = lTeste & " pcvCodEmpresa ='" & Replace(mpcvCodEmpresa, "'", "''") & "'"
        lTeste = lTeste & " AND pcvCodPlanoCapacitacao ='" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "'"
        lTeste = lTeste & " AND pcvVersao=" & CStr(mpcvVersao)
        lTeste = lTeste & " AND pcvRevisao=" & CStr(mpcvRevisao)

        lRs = mvarCn.Execute(lTeste)

        If lRs.EOF Then
            CalcNroRegistros = 0
        Else
            If IsDBNull(lRs.Fields("c").Value) Then
                CalcNroRegistros = 0
            Else
                CalcNroRegistros = lRs.Fields("c").Value
            End If
        End If

' Reached both on success and through Resume from the error handler, so the recordset is closed on
' either path.
Fim:
        If Not lRs Is Nothing Then lRs.Close()
        lRs = Nothing
        Exit Function

Rotina_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: CalcNroRegistros")
        CalcNroRegistros = -1
        Resume Fim
    End Function

	''' <summary>
	''' Checks only TipoBanco; if no connection is set, Execute raises and the error path returns
	''' False. The early exit also returns False but leaves mvarBuscaChave as it was.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim lAux As String
		Dim rs As ADODB.Recordset
		
		If mvarTipoBanco = -1 Then 
            MsgBox6("oPlnCapValores:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo Rotina_Erro
		
		
        lAux = "SELECT * FROM TRN_PLANOCAP_VALORES"
        lAux = lAux & " WHERE "
        lAux = lAux & " pcvCodEmpresa ='" & Replace(mpcvCodEmpresa, "'", "''") & "'"
        lAux = lAux & " AND pcvCodPlanoCapacitacao ='" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "'"
        lAux = lAux & " AND pcvVersao=" & CStr(mpcvVersao)
        lAux = lAux & " AND pcvRevisao=" & CStr(mpcvRevisao)
        lAux = lAux & " AND pcvCodHabilConhecimento ='" & Replace(mpcvCodHabilConhecimento, "'", "''") & "'"
		
		rs = mvarCn.Execute(lAux)
		
		If rs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' Marks the lookup as done so that Salva will accept a call.
		mvarBuscaChave = True

Rotina_Fim: 
		
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
Rotina_Erro: 
		
		Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
		' A failed lookup resets the flag, so a following Salva stops with Retorno 2 instead of
		' trusting mvarChaveExiste.
		mvarBuscaChave = False
		BuscaChave = False
		Resume Rotina_Fim
		
	End Function
	
	''' <summary>
	''' pModo 1 means insert and any other value means update. Key found with mode 1 gives Retorno
	''' 15; key missing with another mode gives 45; the other two combinations run INSERT or UPDATE
	''' respectively.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)

        Dim lConstLista As String
        Dim lQtdReg As Short

        If Not mvarBuscaChave Then
            MsgBox6("oPlnCapValores:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

		On Error GoTo Rotina_Erro
		
		
		If mvarChaveExiste = True Then
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				' lQtdReg is used only as a flag here: 1 builds the INSERT and 0 builds the
				' UPDATE.
				lQtdReg = 0 'Update
			End If
		Else
			If pModo = 1 Then
				lQtdReg = 1 'Insert
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		End If
		
		
		If lQtdReg = 1 Then
            lConstLista = "INSERT INTO TRN_PLANOCAP_VALORES("
            lConstLista = lConstLista & "pcvCodEmpresa,"
            lConstLista = lConstLista & "pcvCodPlanoCapacitacao,"
            lConstLista = lConstLista & "pcvVersao,"
            lConstLista = lConstLista & "pcvRevisao,"
            lConstLista = lConstLista & "pcvCodHabilConhecimento,"
            lConstLista = lConstLista & "pcvCargaHoraria,"
            lConstLista = lConstLista & "pcvValor)"
            lConstLista = lConstLista & " VALUES ("
            lConstLista = lConstLista & "'" & Replace(mpcvCodEmpresa, "'", "''") & "',"
            lConstLista = lConstLista & "'" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "',"
            lConstLista = lConstLista & CStr(mpcvVersao) & ","
            lConstLista = lConstLista & CStr(mpcvRevisao) & ","
            lConstLista = lConstLista & "'" & Replace(mpcvCodHabilConhecimento, "'", "''") & "',"
            lConstLista = lConstLista & CStr(mpcvCargaHoraria) & ","
            ' The value is turned into text with CStr, passed through oLib.CR_DesformatVlr and
            ' spliced in unquoted, so its result must be a valid SQL numeric literal.
            lConstLista = lConstLista & oLib.CR_DesformatVlr(CStr(mpcvValor)) & ")"
		Else
            ' Only the value and the workload change; all five key properties go into the WHERE
            ' clause, so they must still hold the key that was looked up.
            lConstLista = "UPDATE TRN_PLANOCAP_VALORES SET "
            lConstLista = lConstLista & "pcvValor = " & oLib.CR_DesformatVlr(CStr(mpcvValor)) & ","
            lConstLista = lConstLista & "pcvCargaHoraria" & "=" & CStr(mpcvCargaHoraria)
            lConstLista = lConstLista & " WHERE "
            lConstLista = lConstLista & " pcvCodEmpresa ='" & Replace(mpcvCodEmpresa, "'", "''") & "'"
            lConstLista = lConstLista & " AND pcvCodPlanoCapacitacao ='" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "'"
            lConstLista = lConstLista & " AND pcvVersao=" & CStr(mpcvVersao)
            lConstLista = lConstLista & " AND pcvRevisao=" & CStr(mpcvRevisao)
            lConstLista = lConstLista & " AND pcvCodHabilConhecimento ='" & Replace(mpcvCodHabilConhecimento, "'", "''") & "'"
        End If
	
		mvarCn.Execute(lConstLista)
		
		' Reached only when Execute did not raise; an error jumps to Rotina_Erro and sets 2
		' instead.
		mvarRetorno = 0
		
Rotina_Fim: 
		
		Exit Sub
		
Rotina_Erro: 
		
		Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
		mvarRetorno = 2
		Resume Rotina_Fim
	End Sub

    ''' <summary>
    ''' Copies only pcdCodHabilConhecimento, the single column of the BuscaHabilPlano query, into
    ''' CodHabilConhecimento; every other property keeps its previous value.
    ''' </summary>
    Private Sub sMoveDadosHab()

        On Error GoTo Rotina_Erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mpcvCodHabilConhecimento = mvarDset.Fields("pcdCodHabilConhecimento").Value

        mvarRetorno = 0

        Exit Sub
Rotina_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDadosHab")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies the cursor's current row into the properties, turning nulls into "" or 0. The
    ''' workload is converted with CShort, so a value outside the Short range raises and yields
    ''' Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Rotina_Erro

        If Not mvarDset Is Nothing Then
            If Not mvarDset.EOF Then

                If IsDBNull(mvarDset.Fields("pcvCodEmpresa").Value) Then
                    mpcvCodEmpresa = ""
                Else
                    mpcvCodEmpresa = mvarDset.Fields("pcvCodEmpresa").Value
                End If

                If IsDBNull(mvarDset.Fields("pcvCodPlanoCapacitacao").Value) Then
                    mpcvCodPlanoCapacitacao = ""
                Else
                    mpcvCodPlanoCapacitacao = mvarDset.Fields("pcvCodPlanoCapacitacao").Value
                End If

                If IsDBNull(mvarDset.Fields("pcvVersao").Value) Then
                    mpcvVersao = 0
                Else
                    mpcvVersao = mvarDset.Fields("pcvVersao").Value
                End If

                If IsDBNull(mvarDset.Fields("pcvRevisao").Value) Then
                    mpcvRevisao = 0
                Else
                    mpcvRevisao = mvarDset.Fields("pcvRevisao").Value
                End If

                If IsDBNull(mvarDset.Fields("pcvCodHabilConhecimento").Value) Then
                    mpcvCodHabilConhecimento = ""
                Else
                    mpcvCodHabilConhecimento = mvarDset.Fields("pcvCodHabilConhecimento").Value
                End If

                If IsDBNull(mvarDset.Fields("pcvCargaHoraria").Value) Then
                    mpcvCargaHoraria = 0
                Else
                    mpcvCargaHoraria = CShort(mvarDset.Fields("pcvCargaHoraria").Value)
                End If


                If IsDBNull(mvarDset.Fields("pcvValor").Value) Then
                    mpcvValor = 0
                Else
                    ' The stored value goes through oLib.CR_fFormataValor before being kept as a
                    ' Double.
                    mpcvValor = oLib.CR_fFormataValor(mvarDset.Fields("pcvValor").Value)
                End If

                ' Concatenating with "" gives a string even when the column is null, which happens
                ' for NDEM when the LEFT JOIN finds no level.
                mcadDenominacao = "" & mvarDset.Fields("HDEM").Value
                mcadDenomNivel = "" & mvarDset.Fields("NDEM").Value

                mvarRetorno = 0

                Exit Sub

            End If
        End If

        ' Reached when there is no cursor or it is past the last row.
        mvarRetorno = 1
        Exit Sub

Rotina_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the distinct skill codes recorded in the plan's detail table and puts the first one in
    ''' CodHabilConhecimento. Its rows lack the pcv and name columns, so they must be walked with
    ''' LeProximo(1); sMoveDados would raise on the missing fields and set Retorno 2.
    ''' </summary>
    Public Sub BuscaHabilPlano()

        Dim lConstLista As String

        If mvarCn Is Nothing Then
            MsgBox6("oPlnCapValores:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaHabilPlano")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oPlnCapValores:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaHabilPlano")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Rotina_Erro

        'Destroi o recordset e seta ele como nada antes de utilizar
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        lConstLista = "SELECT DISTINCT pcdCodHabilConhecimento"
        lConstLista = lConstLista & " FROM TRN_PLANOCAP_DETALHE"
        lConstLista = lConstLista & " WHERE "
        lConstLista = lConstLista & " pcdCodEmpresa ='" & Replace(mpcvCodEmpresa, "'", "''") & "'"
        lConstLista = lConstLista & " AND pcdCodPlanoCapacitacao ='" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "'"
        lConstLista = lConstLista & " AND pcdVersao=" & CStr(mpcvVersao)
        lConstLista = lConstLista & " AND pcdRevisao=" & CStr(mpcvRevisao)
        lConstLista = lConstLista & " ORDER BY pcdCodHabilConhecimento ASC"

        mvarDset = mvarCn.Execute(lConstLista)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDadosHab()

        Exit Sub

Rotina_Erro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaHabilPlano")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the row matching all five key properties without checking connection or database
    ''' type; a missing connection surfaces as Retorno 2 from the handler. Retorno is 0 even when no
    ''' row matched.
    ''' </summary>
    Public Sub Exclui()

        Dim lConstLista As String

        On Error GoTo Rotina_Erro


        lConstLista = "DELETE FROM TRN_PLANOCAP_VALORES"
        lConstLista = lConstLista & " WHERE "
        lConstLista = lConstLista & " pcvCodEmpresa ='" & Replace(mpcvCodEmpresa, "'", "''") & "'"
        lConstLista = lConstLista & " AND pcvCodPlanoCapacitacao ='" & Replace(mpcvCodPlanoCapacitacao, "'", "''") & "'"
        lConstLista = lConstLista & " AND pcvVersao=" & CStr(mpcvVersao)
        lConstLista = lConstLista & " AND pcvRevisao=" & CStr(mpcvRevisao)
        lConstLista = lConstLista & " AND pcvCodHabilConhecimento ='" & Replace(mpcvCodHabilConhecimento, "'", "''") & "'"
        mvarCn.Execute(lConstLista)

        mvarRetorno = 0

        Exit Sub

Rotina_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
        Exit Sub

    End Sub

    Public Sub LeProximo(ByVal pModo As Short)

        ' Errors are ignored here, so a failing MoveNext does not raise; the EOF check and the
        ' copy routines decide Retorno.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        'Verifica o EOF
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Mode 0 fits the cursor from MontaSet and any other mode fits the one from
        ' BuscaHabilPlano.
        If pModo = 0 Then
            Call sMoveDados()
        Else
            Call sMoveDadosHab()
        End If

        Exit Sub
    End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 is the "type not informed" sentinel tested by the query methods; the numeric key
		' fields and mvarTotalSet keep their default of 0 or False.
		mvarTipoBanco = -1
		mpcvCodEmpresa = ""
		mpcvCodPlanoCapacitacao = ""
		mpcvCodHabilConhecimento = ""
		mcadDenominacao = ""
		mcadDenomNivel = ""
		Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		' Closing is best effort; an error from an already closed or broken recordset is ignored.
		On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
	End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' The Disposing flag is not examined; both overloads end up closing the cursor.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Nothing remains for a finalizer to do once the cursor is closed, so finalization is
        ' skipped.
        System.GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
