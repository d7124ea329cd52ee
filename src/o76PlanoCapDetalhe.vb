Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Imports ADODB
Imports CRSql80.Crsql
Imports CRPLst80.CRPLst

Friend Class o76PlanoCapDetalhe
	Implements IDisposable
	''' <summary>
	''' Set only by BuscaChave: True when a row with the full key (plan, person, skill) was found.
	''' Salva reads it to choose between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True once BuscaChave has run without error, and set back to False only when BuscaChave
	''' fails. Salva refuses to run while it is False. Nothing resets it after a save, so Salva
	''' always acts on the result of the latest BuscaChave call.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection 'local copia
	''' <summary>
	''' The one open result set shared by every list method. Each list method replaces it, so
	''' LeProximo walks whichever list was built last.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status read through Retorno: 0 when a row was copied or a statement ran, 1 when a list is
	''' empty or exhausted, 2 on error, and 15 from Salva when an insert finds the key already
	''' present.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' The constructor sets -1, and fInicializado and the inline checks refuse to work while it is
	''' still -1. The name filters pick their SQL form from 0, 1 or any other value, and the value
	''' is also passed to oLib.CR_FormatData when dates are written into SQL.
	''' </summary>
	Private mvarBDClasse As Short
	''' <summary>
	''' Copy of the pModo given to MontaSet. sMoveDados reads it to decide whether the joined person
	''' and skill columns exist in mvarDset.
	''' </summary>
	Private mvarModoInterno As Short
	''' <summary>
	''' Company used to filter MATRICULA_EXTERNA (mteCodEmpresa). It is kept apart from the plan's
	''' own company mpcdCodEmpresa, and the two may differ.
	''' </summary>
	Private mvarCodEmpAtual As String
	'
    Private mpcdCodEmpresa As String
    ''' <summary>
    ''' Together with mpcdCodEmpresa, mpcdVersao and mpcdRevisao, this names one plan revision.
    ''' Every query and statement in the class filters on all four.
    ''' </summary>
    Private mpcdCodPlanoCapacitacao As String
    Private mpcdVersao As Short
    Private mpcdRevisao As Short
	Private mpcdCodCargo As String
	''' <summary>
	''' Person key. Filled from pcdCodPessoa or mteCodPessoa by the row movers, and used as a filter
	''' by BuscaChave, Salva, Exclui, SetRealizado and MontaSet with pModo&lt;&gt;0.
	''' </summary>
	Private mpcdCodPessoa As Integer
	Private mpcdCodHabilConhecimento As String
    ''' <summary>
    ''' Written as a number into pcdRealizado. SetRealizado stores 1, and SelecParticip selects only
    ''' rows still at 0.
    ''' </summary>
    Private mpcdRealizado As Short
	Private mpcdCodCurso As String
	Private mpcdCodEvento As String
	Private mpcdPrioridade As Short
	''' <summary>
	''' The mmte, mcrg and mcad fields are read-only to callers and are filled only by the row
	''' movers, from the joined columns of whichever list was run last.
	''' </summary>
	Private mmteNroMatrExterno As Integer
	Private mmteNomeExtenso As String
	Private mmteUltSituacao As String
	Private mcrgDenominacao As String
	Private mcadDenominacao As String
	''' <summary>
	''' Pending frequency, value and hours are filled by CalcValoresEstimados. The realized
	''' counterparts are not assigned in this class after construction.
	''' </summary>
	Private mpcvFreqRealizado As Integer
	Private mpcvValorRealizado As Double
	Private mpcvFreqPendente As Integer
	Private mpcvValorPendente As Double
	Private mpcvCargaHoraria As Integer
	''' <summary>
	''' Has two uses: it is the lotação written into pcdCodLotacao and matched by SetRealizado, and
	''' it is the lower bound of BuscaPessoas mode 1. The row movers overwrite it with each row's
	''' lotação, so a bound set before one call does not survive it.
	''' </summary>
	Private mvarCodLotInicial As String
	''' <summary>
	''' Upper bound of the lotação range in BuscaPessoas mode 1, compared as text with BETWEEN.
	''' </summary>
	Private mvarCodLotFinal As String
	''' <summary>
	''' Course code in BuscaPessoas mode 3 and course-group code in mode 4. mvarCodEmpCargo and
	''' mvarCodEmpCurso give the matching company codes.
	''' </summary>
	Private mvarCodCursoCargo As String
	Private mvarCodEmpCargo As String
	Private mvarCodEmpCurso As String
	Public Property CodEmpresa() As String
		Get
            CodEmpresa = mpcdCodEmpresa
		End Get
		Set(ByVal Value As String)
            mpcdCodEmpresa = Value
		End Set
	End Property
	Public Property CodPlanoCapacitacao() As String
		Get
            CodPlanoCapacitacao = mpcdCodPlanoCapacitacao
		End Get
		Set(ByVal Value As String)
            mpcdCodPlanoCapacitacao = Value
		End Set
	End Property
    Public Property VERSAO() As Short
        Get
            VERSAO = mpcdVersao
        End Get
        Set(ByVal value As Short)
            mpcdVersao = value
        End Set
    End Property
    Public Property Revisao() As Short
        Get
            Revisao = mpcdRevisao
        End Get
        Set(ByVal value As Short)
            mpcdRevisao = value
        End Set
    End Property
	Public Property CodCargo() As String
		Get
			CodCargo = mpcdCodCargo
		End Get
		Set(ByVal Value As String)
			mpcdCodCargo = Value
		End Set
	End Property
	Public ReadOnly Property UltSituacao() As String
		Get
			UltSituacao = mmteUltSituacao
		End Get
	End Property
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mpcdCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mpcdCodPessoa = Value
		End Set
	End Property
	Public Property CodHabilConhecimento() As String
		Get
			CodHabilConhecimento = mpcdCodHabilConhecimento
		End Get
		Set(ByVal Value As String)
			mpcdCodHabilConhecimento = Value
		End Set
	End Property
    ''' <summary>
    ''' Copied into pcdRealizado by Salva on both insert and update. SetRealizado ignores it and
    ''' always writes 1.
    ''' </summary>
    Public Property Realizado() As Short
        Get
            Realizado = mpcdRealizado
        End Get
        Set(ByVal Value As Short)
            mpcdRealizado = Value
        End Set
    End Property
	''' <summary>
	''' Only BuscaPessoas reads this value. It is compared with tccCodCurso in mode 3 and with
	''' CodCursoGrupo in mode 4.
	''' </summary>
	Public WriteOnly Property CodCursoCargo() As String
		Set(ByVal Value As String)
			mvarCodCursoCargo = Value
		End Set
	End Property
	Public WriteOnly Property CodEmpCargo() As String
		Set(ByVal Value As String)
			mvarCodEmpCargo = Value
		End Set
	End Property
	Public WriteOnly Property CodEmpCurso() As String
		Set(ByVal Value As String)
			mvarCodEmpCurso = Value
		End Set
	End Property
	Public Property CodCurso() As String
		Get
			CodCurso = mpcdCodCurso
		End Get
		Set(ByVal Value As String)
			mpcdCodCurso = Value
		End Set
	End Property
	Public Property CodEvento() As String
		Get
			CodEvento = mpcdCodEvento
		End Get
		Set(ByVal Value As String)
			mpcdCodEvento = Value
		End Set
	End Property
	Public Property Prioridade() As Short
		Get
			Prioridade = mpcdPrioridade
		End Get
		Set(ByVal Value As Short)
			mpcdPrioridade = Value
		End Set
	End Property
	Public ReadOnly Property NomePessoa() As String
		Get
			NomePessoa = mmteNomeExtenso
		End Get
	End Property
	Public ReadOnly Property DenomCargo() As String
		Get
			DenomCargo = mcrgDenominacao
		End Get
	End Property
	Public ReadOnly Property DenomHabil() As String
		Get
			DenomHabil = mcadDenominacao
		End Get
	End Property
	Public ReadOnly Property Matricula() As Integer
		Get
			Matricula = mmteNroMatrExterno
		End Get
	End Property
	Public ReadOnly Property FreqRealizado() As Integer
		Get
			FreqRealizado = mpcvFreqRealizado
		End Get
	End Property
	Public ReadOnly Property ValorRealizado() As Double
		Get
			ValorRealizado = mpcvValorRealizado
		End Get
	End Property
	Public ReadOnly Property FreqPendente() As Integer
		Get
			FreqPendente = mpcvFreqPendente
		End Get
	End Property
	Public ReadOnly Property ValorPendente() As Double
		Get
			ValorPendente = mpcvValorPendente
		End Get
	End Property
	''' <summary>
	''' Sets mvarCodEmpAtual, the company that filters MATRICULA_EXTERNA in the person lists,
	''' MontaSet with pModo&lt;&gt;0, CalcNroHabil and CalcValoresEstimados.
	''' </summary>
	Public WriteOnly Property CodEmpresaAtual() As String
		Set(ByVal Value As String)
			mvarCodEmpAtual = Value
		End Set
	End Property
	Public ReadOnly Property CargaHorariaEstimada() As Integer
		Get
			CargaHorariaEstimada = mpcvCargaHoraria
		End Get
	End Property
	''' <summary>
	''' Read back after a list call to get the current row's lotação. Set before Salva to choose the
	''' pcdCodLotacao that is inserted, and before SetRealizado to pick the row.
	''' </summary>
	Public Property CodLotInicial() As String
		Get
			CodLotInicial = mvarCodLotInicial
		End Get
		Set(ByVal Value As String)
			mvarCodLotInicial = Value
		End Set
	End Property
	Public WriteOnly Property CodLotFinal() As String
		Set(ByVal Value As String)
			mvarCodLotFinal = Value
		End Set
	End Property
	''' <summary>
	''' Setting the connection also sets mvarTotalSet to True. The connection is used as given and
	''' is never opened or closed here.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mvarCn
		End Get
		Set(ByVal Value As Adodb.Connection)
            mvarCn = Value
            mvarTotalSet = True
		End Set
	End Property
	''' <summary>
	''' Check this after each Sub. Only the value from the latest call is kept, and a successful
	''' count function does not reset it.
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
	''' Must be given a value other than -1 before any data method works; see mvarBDClasse.
	''' </summary>
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
            mvarBDClasse = Value
		End Set
	End Property
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
            mvarOrdemSet = Value
		End Set
	End Property
	''' <summary>
	''' Lists people of the mvarCodEmpAtual company in grouping pCdAgrup who have no row at all in
	''' this plan revision. The list starts at pArg by matrícula (pOrdem 0) or by name (any other
	''' pOrdem). The first row is copied through sMoveDadosPess(2), and LeProximo(2) reads the rest.
	''' No connection or BDClasse check is made, so a missing connection surfaces through the error
	''' handler as Retorno 2.
	''' </summary>
	Public Sub ListaPessoasForaDoPlano(ByVal pOrdem As Short, ByVal pArg As String, ByVal pCdAgrup As String, ByVal pModo As Boolean, ByVal pDataVerif As String)
        'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        On Error GoTo TrataErro
        Dim vLcSql As String
        Dim sInicio As String
        Dim sFim As String
        ' Dropping the previous set first means a failed Execute leaves mvarDset as Nothing, and
        ' LeProximo then returns 1 instead of reading an older list.
        mvarDset = Nothing
        vLcSql = "SELECT mteCodPessoa,mteNroMatrExterno,mteNomeExtenso,pfuCodLotacao "
        sInicio = ""
        sFim = ""
        'Resgata as pessoas que nao estao cadastradas no Plano
        If pModo Then
            'entidade
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA,PESSOA_FUNC"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pfuCodPessoa"
            vLcSql = vLcSql & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
        Else
            'lotacao
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pfuCodPessoa"
            ' When pModo is False, only people whose contract started on or after pDataVerif are
            ' kept. The date text is built by oLib.CR_FormatData for the current BDClasse.
            vLcSql = vLcSql & " AND pfuDtInicioContrato >= " & oLib.CR_FormatData(pDataVerif, mvarBDClasse)
            vLcSql = vLcSql & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
        End If
        ' Filters shared by both modes: the grouping code, non-candidates (mteCandidato=0) and a
        ' last situation other than '3'.
        vLcSql = vLcSql & " AND mteCodAgrupMatr='" & fSqlTexto(pCdAgrup) & "'"
        vLcSql = vLcSql & " AND mteCandidato=0"
        vLcSql = vLcSql & " AND mteUltSituacao<>'3'"
        ' The NOT IN subquery holds every person with any skill row in this plan revision. One
        ' such row is enough to leave a person out of the list.
        vLcSql = vLcSql & " AND mteCodPessoa NOT IN"
        vLcSql = vLcSql & "(SELECT DISTINCT pcdCodPessoa"
        vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE"
        vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao) & ")"
        Select Case pOrdem
            ' Str(Val(pArg)) keeps only the leading number: "123abc" gives " 123", and "" gives "
            ' 0", so an empty pArg lists every matrícula from zero upward.
            Case 0
                'Matricula
                vLcSql = vLcSql & " AND mteNroMatrExterno >= " & Str(Val(pArg))
                vLcSql = vLcSql & " ORDER BY mteNroMatrExterno"
            Case Else
                'Nome
                If mvarBDClasse = 0 Then
                    vLcSql = vLcSql & " AND mteNomeExtenso >= '" & fSqlTexto(pArg) & "'"
                Else
                    If mvarBDClasse = 1 Then
                        ' An empty pArg takes its lower bound from String6(25, "A"), called with
                        ' the same 25 that SUBSTR cuts names to.
                        If pArg = "" Then
                            sInicio = String6(25, "A")
                        Else
                            sInicio = UCase(pArg)
                        End If
                        sFim = String6(25, "Z")
                        vLcSql = vLcSql & " AND UPPER(SUBSTR(mteNomeExtenso,1,25)) BETWEEN '" & fSqlTexto(sInicio) & "' AND '" & sFim & "'"
                    Else
                        vLcSql = vLcSql & " AND UPPER(mteNomeExtenso) >= '" & fSqlTexto(UCase(pArg)) & "'"
                    End If
                End If
                vLcSql = vLcSql & " ORDER BY mteNomeExtenso"
        End Select
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarDset = mvarCn.Execute(vLcSql)
        ' An empty result sets Retorno to 1 and leaves the instance fields from earlier calls
        ' unchanged.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosPess(2)
        End If
        Exit Sub
' Any failure, including a missing connection, is shown through oErr and turns into Retorno 2.
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ListaPessoasForaDoPlano", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Lists the distinct people of company mvarCodEmpAtual who have rows in this plan revision.
    ''' pOpc 0 takes everyone, pOpc 1 only holders of cargo pCrit, and any other pOpc only rows
    ''' whose plan lotação is pCrit. Ordering and the start filter work as in
    ''' ListaPessoasForaDoPlano. The first row is copied through sMoveDadosPess(3), and LeProximo(3)
    ''' reads the rest.
    ''' </summary>
    Public Sub ListaPessoasNoPlano(ByVal pOrdem As Short, ByVal pArg As String, ByVal pOpc As Short, ByVal pCrit As String)
        On Error GoTo TrataErro
        Dim vLcSql As String
        Dim vCampo As String
        Dim sInicio As String
        Dim sFim As String
        Dim vVBGeraRetAdm As Short
        vLcSql = ""
        vCampo = ""
        sInicio = ""
        sFim = ""
        ' Same two checks as fInicializado, written inline so that the method name appears in the
        ' message.
        If mvarCn Is Nothing Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1002, "", 16, "Método: ListaPessoasNoPlano", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarBDClasse = -1 Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1020, "", 16, "Método: ListaPessoasNoPlano", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        mvarDset = Nothing
        ' The FROM and WHERE text is built first and the SELECT list is prepended at the end,
        ' after the ORDER BY has been added.
        If pOpc = 0 Then
            'pessoa
            vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,MATRICULA_EXTERNA"
            vLcSql = vLcSql & " WHERE pcdCodPessoa=mteCodPessoa"
        ElseIf pOpc = 1 Then
            'cargo
            vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
            vLcSql = vLcSql & " WHERE pcdCodPessoa=mteCodPessoa"
            vLcSql = vLcSql & " AND pcdCodPessoa=pffCodPessoa"
            vLcSql = vLcSql & " AND pffCodCargo='" & fSqlTexto(pCrit) & "'"
        Else
            'lotacao
            vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,MATRICULA_EXTERNA"
            vLcSql = vLcSql & " WHERE pcdCodPessoa=mteCodPessoa"
            ' Filters on the lotação stored in the plan row, not on the person's current lotação
            ' in PESSOA_FUNC.
            vLcSql = vLcSql & " AND pcdCodLotacao='" & fSqlTexto(pCrit) & "'"
        End If
        ' mteCodEmpresa uses the current company, while the pcd filters use the plan's company.
        vLcSql = vLcSql & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
        vLcSql = vLcSql & " AND pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        Select Case pOrdem
            Case 0
                vLcSql = vLcSql & " AND mteNroMatrExterno >= " & Str(Val(pArg))
                vLcSql = vLcSql & " ORDER BY mteNroMatrExterno"
            Case Else
                If mvarBDClasse = 0 Then
                    vLcSql = vLcSql & " AND mteNomeExtenso >= '" & fSqlTexto(pArg) & "'"
                Else
                    If mvarBDClasse = 1 Then
                        If pArg = "" Then
                            sInicio = String6(25, "A")
                        Else
                            sInicio = UCase(pArg)
                        End If
                        sFim = String6(25, "Z")
                        vLcSql = vLcSql & " AND UPPER(SUBSTR(mteNomeExtenso,1,25)) BETWEEN '" & fSqlTexto(sInicio) & "' AND '" & sFim & "'"
                    Else
                        vLcSql = vLcSql & " AND UPPER(mteNomeExtenso) >= '" & fSqlTexto(UCase(pArg)) & "'"
                    End If
                End If
                vLcSql = vLcSql & " ORDER BY mteNomeExtenso"
        End Select
        ' DISTINCT collapses the one-row-per-skill shape of the plan. A person with three skills
        ' in one lotação comes back once, but a person whose rows carry two lotações comes back
        ' twice.
        vLcSql = "SELECT DISTINCT mteCodPessoa,mteNroMatrExterno,mteNomeExtenso,mteUltSituacao, pcdCodLotacao " & vLcSql

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarDset = mvarCn.Execute(vLcSql)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosPess(3)
        End If
        Exit Sub
TrataErro:
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ListaPessoasNoPlano", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Returns the number of detail rows in this plan revision. Returns 0 when the connection or
    ''' BDClasse is not set, or when the count is empty or Null, and returns -1 when the query
    ''' fails, so callers can tell a failure apart from an empty plan.
    ''' </summary>
    Public Function CalcNroRegistros() As Integer
        On Error GoTo TrataErro
        Dim vDset As ADODB.Recordset
        Dim vLcSql As String
        vLcSql = ""
        CalcNroRegistros = 0
        If fInicializado = False Then
            Exit Function
        End If

        vLcSql = "SELECT Count(*) as C FROM TRN_PLANOCAP_DETALHE"
        vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        vDset = mvarCn.Execute(vLcSql)
        ' COUNT(*) always yields one row, and the EOF and Null checks cover drivers that return
        ' none or Null.
        If vDset.EOF Then
            CalcNroRegistros = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If IsDBNull(vDset.Fields("c").Value) Then
                CalcNroRegistros = 0
            Else
                CalcNroRegistros = vDset.Fields("c").Value
            End If
        End If
' Reached on success and through Resume after an error. On error the recordset may still be
' Nothing, so it is closed only when it exists.
ExitProcedure:
        If Not vDset Is Nothing Then
            vDset.Close()
        End If
        'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        vDset = Nothing
        Exit Function
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 16, "Método: CalcNroRegistros")
        ' -1 is set after CR_TrataErros, and Resume ExitProcedure keeps it as the return value.
        CalcNroRegistros = -1
        Resume ExitProcedure
    End Function
    ''' <summary>
    ''' Sets pcdRealizado to 1 on the single row picked by plan, person, lotação (CodLotInicial) and
    ''' skill. If no row matches, nothing changes and Retorno is still 0.
    ''' </summary>
    Public Sub SetRealizado()
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = "UPDATE TRN_PLANOCAP_DETALHE"
        vLcSql = vLcSql & " SET pcdRealizado=1"
        vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
        ' The lotação is part of the match, so CodLotInicial must hold the row's lotação. A list
        ' call or sMoveDados leaves it set that way.
        vLcSql = vLcSql & " AND pcdCodLotacao='" & fSqlTexto(mvarCodLotInicial) & "'"
        vLcSql = vLcSql & " AND pcdCodHabilConhecimento ='" & fSqlTexto(mpcdCodHabilConhecimento) & "'"
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SetRealizado", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Builds mvarDset over this plan revision and copies the first row through sMoveDados. pModo 0
    ''' reads raw detail rows in no set order. Any other pModo reads only person mpcdCodPessoa,
    ''' joined with name, matrícula and skill name and ordered by skill code. LeProximo(0) reads the
    ''' following rows. pCriterio is not used.
    ''' </summary>
    Public Sub MontaSet(ByVal pModo As Short, ByVal pCriterio As String)
        'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = ""
        If fInicializado = False Then
            mvarRetorno = 2
            Exit Sub
        End If

        mvarDset = Nothing
        ' Stored before the query runs, so that sMoveDados, including later LeProximo(0) calls,
        ' reads the joined columns only when this query selected them.
        mvarModoInterno = pModo
        If mvarModoInterno = 0 Then
            vLcSql = "SELECT * FROM TRN_PLANOCAP_DETALHE"
            vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
            vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
            vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
            vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)

        Else
            'Dados por pessoa
            vLcSql = "SELECT TRN_PLANOCAP_DETALHE.*, cadDenominacao,"
            ' The inner joins with MATRICULA_EXTERNA and HABILID drop any detail row whose person
            ' is not registered in mvarCodEmpAtual or whose skill has no HABILID row.
            vLcSql = vLcSql & " mteNroMatrExterno,mteNomeExtenso "
            vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,MATRICULA_EXTERNA,HABILID"
            vLcSql = vLcSql & " WHERE pcdCodPessoa=mteCodPessoa"
            vLcSql = vLcSql & " AND pcdCodHabilConhecimento=HABILID.cadCodDetAssunto"
            vLcSql = vLcSql & " AND pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
            vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
            vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
            vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
            vLcSql = vLcSql & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
            vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
            vLcSql = vLcSql & " ORDER BY  pcdCodHabilConhecimento"
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarDset = mvarCn.Execute(vLcSql)
        ' With rows, sMoveDados overwrites every key property, including company, plan, version
        ' and revision, with the first row's values.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes detail rows of this plan revision and then removes value rows left without skills.
    ''' pModo 0 keeps everyone in scope, pModo 1 only holders of cargo pCriterio1, and any other
    ''' pModo only rows with plan lotação pCriterio1. A non-empty pHCIni narrows the delete to a
    ''' skill-code range. Returns False only when a statement fails.
    ''' </summary>
    Public Function LimpaPlano(ByVal pModo As Short, ByVal pCriterio1 As String, ByVal pHCIni As String, ByVal pHCFim As String) As Boolean
        On Error GoTo TrataErro
        Dim vLcSql As String
        Dim vHC As Boolean
        Dim vVBGeraRetAdm As Short
        vLcSql = ""
        ' True is set first, so the two setup failures below only report through oErr and still
        ' return True.
        LimpaPlano = True
        If mvarCn Is Nothing Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1002, "", 16, "Método: LimpaPlano", 1)
            Exit Function
        End If
        If mvarBDClasse = -1 Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1020, "", 16, "Método: LimpaPlano", 1)
            Exit Function
        End If

        ' An empty pHCFim collapses the range to one code: pHCIni "H01" with pHCFim "" gives
        ' BETWEEN 'H01' AND 'H01'. An empty pHCIni turns the skill filter off whatever pHCFim
        ' holds.
        If pHCIni = "" Then
            vHC = False
        Else
            If pHCFim = "" Then
                pHCFim = pHCIni
            End If
            vHC = True
        End If
        Select Case mvarBDClasse
            Case Else
                ' pModo 0 needs no person filter. The other branch repeats the same base text and
                ' then adds either the cargo or the lotação condition.
                If pModo = 0 Then
                    vLcSql = "DELETE FROM TRN_PLANOCAP_DETALHE"
                    vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
                    vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
                    vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
                    vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
                    If vHC Then
                        vLcSql = vLcSql & " AND pcdCodHabilConhecimento BETWEEN '" & fSqlTexto(pHCIni) & "'"
                        vLcSql = vLcSql & " AND '" & fSqlTexto(pHCFim) & "'"
                    End If
                Else
                    vLcSql = "DELETE FROM TRN_PLANOCAP_DETALHE"
                    vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
                    vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
                    vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
                    vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
                    If vHC Then
                        vLcSql = vLcSql & " AND pcdCodHabilConhecimento BETWEEN '" & fSqlTexto(pHCIni) & "'"
                        vLcSql = vLcSql & " AND '" & fSqlTexto(pHCFim) & "'"
                    End If
                    ' The cargo test uses a subquery on PESSOA_FIS_FUNC, so every plan row of
                    ' anyone holding that cargo is removed, whatever lotação the row carries.
                    If pModo = 1 Then
                        vLcSql = vLcSql & " AND pcdCodPessoa IN "
                        vLcSql = vLcSql & "(SELECT pffCodPessoa FROM PESSOA_FIS_FUNC "
                        vLcSql = vLcSql & " WHERE pffCodCargo='" & fSqlTexto(pCriterio1) & "')"
                    Else
                        vLcSql = vLcSql & " AND pcdCodLotacao='" & fSqlTexto(pCriterio1) & "'"
                    End If
                End If
                'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)

                '31/10/2002
                'Deletando da Tabela de vlr estimado as habilidades sem Participantes
                vLcSql = "DELETE FROM TRN_PLANOCAP_VALORES"
                ' This second DELETE must come after the first. It removes TRN_PLANOCAP_VALORES
                ' rows of this revision whose skill code no longer appears in any detail row, and
                ' that set is only right once the detail rows are gone.
                vLcSql = vLcSql & " WHERE pcvCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
                vLcSql = vLcSql & " AND pcvCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
                vLcSql = vLcSql & " AND pcvVersao=" & CStr(mpcdVersao)
                vLcSql = vLcSql & " AND pcvRevisao=" & CStr(mpcdRevisao)
                vLcSql = vLcSql & " AND pcvCodHabilConhecimento NOT IN "
                vLcSql = vLcSql & "(SELECT pcdCodHabilConhecimento FROM TRN_PLANOCAP_DETALHE"
                vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
                vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
                vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
                vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao) & ")"
                'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)
        End Select
        If mvarBDClasse = 2 Then
        End If
        Exit Function
TrataErro:
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: LimpaPlano", 0)
        Select Case mvarBDClasse
            Case Else
        End Select
        ' A failure in either statement lands here. If the first DELETE ran and the second failed,
        ' the detail rows stay deleted.
        LimpaPlano = False
    End Function
    ''' <summary>
    ''' Lists the distinct people in this plan revision who still have an unrealized skill
    ''' (pcdRealizado=0) that TRN_CURSO_HABILIDADE links to course pCdCurso in the plan's company.
    ''' Only pcdCodPessoa is copied, through sMoveDadosPartic, and LeProximoPartic reads the rest.
    ''' </summary>
    Public Sub SelecParticip(ByVal pCdCurso As String)
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = ""
        If fInicializado = False Then
            mvarRetorno = 2
            Exit Sub
        End If

        mvarDset = Nothing
        vLcSql = "SELECT DISTINCT pcdCodPessoa"
        vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE, TRN_CURSO_HABILIDADE"
        ' The company join and the skill join together tie each plan row to the course links of
        ' its own company.
        vLcSql = vLcSql & " WHERE pcdcodempresa=chccodempresa"
        vLcSql = vLcSql & " AND pcdcodhabilconhecimento=chccodhabilidade"
        vLcSql = vLcSql & " AND pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        vLcSql = vLcSql & " AND chccodcurso='" & fSqlTexto(pCdCurso) & "'"
        vLcSql = vLcSql & " AND pcdrealizado=0"
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarDset = mvarCn.Execute(vLcSql)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosPartic()
        End If
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SelecParticip", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Selects people of company pEmp, who are not candidates and whose situation is not '3',
    ''' ordered by person code, with their lotação and cargo. pModo 0 filters by CodCargo (everyone
    ''' when it is blank), 1 by the lotação range, 3 by cargos linked to course CodCursoCargo, and 4
    ''' by cargos linked to any course of group CodCursoCargo. The first row is copied through
    ''' sMoveDadosPess(1), and LeProximo(1) reads the rest.
    ''' </summary>
    Public Sub BuscaPessoas(ByVal pEmp As String, ByVal pModo As Short)
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = ""
        If fInicializado = False Then
            mvarRetorno = 2
            Exit Sub
        End If

        mvarDset = Nothing

        vLcSql = "SELECT mteCodPessoa,pfuCodLotacao, pffCodCargo"
        If pModo = 0 Then
            'Por cargo
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pffCodPessoa"
            vLcSql = vLcSql & " AND mteCodPessoa=pfuCodPessoa"
            ' Trim makes a cargo of only spaces count as blank, so every cargo is taken.
            If Trim(mpcdCodCargo) <> "" Then
                vLcSql = vLcSql & " AND pffCodCargo='" & fSqlTexto(mpcdCodCargo) & "'"
            End If
        ElseIf pModo = 1 Then
            'Por lotacao
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pffCodPessoa"
            vLcSql = vLcSql & " AND mteCodPessoa=pfuCodPessoa"
            ' The range bounds are read here, before sMoveDadosPess(1) overwrites CodLotInicial
            ' with the first row's lotação. Set CodLotInicial again before the next mode 1 call.
            vLcSql = vLcSql & " AND pfuCodLotacao BETWEEN '" & fSqlTexto(mvarCodLotInicial) & "' AND '" & fSqlTexto(mvarCodLotFinal) & "'"
        ElseIf pModo = 3 Then
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC, TRN_CARGO_CURSO"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pffCodPessoa"
            vLcSql = vLcSql & " AND mteCodPessoa=pfuCodPessoa"
            vLcSql = vLcSql & " AND pffCodCargo = tccCodCargo"
            vLcSql = vLcSql & " AND tccCodEmpresa = '" & fSqlTexto(mvarCodEmpCargo) & "'"
            vLcSql = vLcSql & " AND tccCodCurso = '" & fSqlTexto(mvarCodCursoCargo) & "'"
            vLcSql = vLcSql & " AND tccCodEmpCurso = '" & fSqlTexto(mvarCodEmpCurso) & "'"
        ElseIf pModo = 4 Then
            ' Mode 4 goes from the person's cargo to TRN_CARGO_CURSO and then to the group link
            ' table, which must list the cargo's course under group CodCursoCargo for company
            ' CodEmpCurso.
            vLcSql = vLcSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC, TRN_CARGO_CURSO, TRN_CURSO_GRUPO_VINC"
            vLcSql = vLcSql & " WHERE mteCodPessoa=pffCodPessoa"
            vLcSql = vLcSql & " AND mteCodPessoa=pfuCodPessoa"
            vLcSql = vLcSql & " AND pffCodCargo = tccCodCargo"
            vLcSql = vLcSql & " AND tccCodEmpresa = '" & fSqlTexto(mvarCodEmpCargo) & "'"
            vLcSql = vLcSql & " AND tccCodEmpCurso = '" & fSqlTexto(mvarCodEmpCurso) & "'"
            vLcSql = vLcSql & " AND tccCodCurso = CodCurso"
            vLcSql = vLcSql & " AND CodCursoGrupo = '" & fSqlTexto(mvarCodCursoCargo) & "'"
            vLcSql = vLcSql & " AND CodEmpresa = '" & fSqlTexto(mvarCodEmpCurso) & "'"
        End If

        ' These filters are added after every mode's WHERE, so each mode must leave the text
        ' ending in a condition.
        vLcSql = vLcSql & " AND mteCodEmpresa ='" & fSqlTexto(pEmp) & "'"
        vLcSql = vLcSql & " AND mteCandidato=0"
        vLcSql = vLcSql & " AND mteUltSituacao<>'3'"
        vLcSql = vLcSql & " ORDER BY mteCodPessoa ASC"

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarDset = mvarCn.Execute(vLcSql)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' pQuem 1 copies pfuCodLotacao into CodLotInicial and pffCodCargo into CodCargo, along
            ' with the person code.
            Call sMoveDadosPess(1)
        End If
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaPessoas", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Fills FreqPendente (count of skill rows), ValorPendente (sum of linked values) and
    ''' CargaHorariaEstimada (sum of linked hours) for this plan revision. pModo 0 takes the whole
    ''' plan, 1 one cargo, 2 one plan lotação and 3 the current company's people. Returns False only
    ''' when an error reaches the handler.
    ''' </summary>
    Public Function CalcValoresEstimados(ByVal pModo As Short, ByVal pCriterio As String) As Boolean
        On Error GoTo TrataErro
        Dim vLcSql As String
        Dim vDset As ADODB.Recordset
        Dim vVBGeraRetAdm As Short
        vLcSql = ""
        CalcValoresEstimados = True
        ' Only the two pending fields are cleared up front. On the early exits below,
        ' mpcvCargaHoraria keeps its previous value.
        mpcvFreqPendente = 0
        mpcvValorPendente = 0
        If fInicializado = False Then
            Exit Function
        End If

        ' pModo above 3 returns True with both pending fields at zero and no query run.
        If pModo > 3 Then
            Exit Function
        End If

        ' COUNT counts detail rows, so a skill held by three people counts 3, and its value row is
        ' joined, and summed, once for each of them.
        vLcSql = "SELECT count(pcdCodHabilConhecimento) as C, sum(pcvValor) As S "
        vLcSql = vLcSql & ",Sum(pcvCargaHoraria) as QH"
        '***
        '* Query para BD de cliente com Outer Join Aninhado normal
        '***
        Select Case pModo
            ' Modes 0 and 2 open the same bare FROM. Mode 2 adds its lotação condition at the
            ' start of the WHERE further down.
            Case 0
                vLcSql = vLcSql & " FROM (TRN_PLANOCAP_DETALHE PD"
            Case 1
                'Cargo
                vLcSql = vLcSql & " FROM ((TRN_PLANOCAP_DETALHE PD INNER JOIN PESSOA_FIS_FUNC PFF"
                vLcSql = vLcSql & "  ON (PD.pcdCodPessoa=PFF.pffCodPessoa NULL"
                vLcSql = vLcSql & "  AND PFF.pffCodCargo NULL=$[" & fSqlTexto(pCriterio) & "]))"
            Case 2
                vLcSql = vLcSql & " FROM (TRN_PLANOCAP_DETALHE PD"
            Case Else
                vLcSql = vLcSql & " FROM ((TRN_PLANOCAP_DETALHE PD INNER JOIN MATRICULA_EXTERNA MTE"
                vLcSql = vLcSql & "  ON PD.pcdCodPessoa=MTE.mteCodPessoa NULL"
                vLcSql = vLcSql & "  AND MTE.mteCodEmpresa=$[" & fSqlTexto(mvarCodEmpAtual) & "])"
        End Select
        ' The LEFT JOIN keeps detail rows that have no value row. They still add to the count, and
        ' SUM skips their missing values.
        vLcSql = vLcSql & " LEFT JOIN TRN_PLANOCAP_VALORES PV"
        vLcSql = vLcSql & "  ON (PD.pcdCodEmpresa = PV.pcvCodEmpresa NULL"
        vLcSql = vLcSql & "  AND PD.pcdCodPlanoCapacitacao=PV.pcvCodPlanoCapacitacao NULL"
        vLcSql = vLcSql & "  AND PD.pcdVersao = PV.pcvVersao NULL"
        vLcSql = vLcSql & "  AND PD.pcdRevisao = PV.pcvRevisao NULL"
        vLcSql = vLcSql & "  AND PD.pcdCodHabilConhecimento=PV.pcvCodhabilConhecimento NULL))"
        vLcSql = vLcSql & " WHERE "
        If pModo = 2 Then
            vLcSql = vLcSql & " PD.pcdCodLotacao=$[" & fSqlTexto(pCriterio) & "] AND "
        End If
        vLcSql = vLcSql & " PD.pcdCodEmpresa =$[" & fSqlTexto(mpcdCodEmpresa)
        vLcSql = vLcSql & "] AND PD.pcdCodPlanoCapacitacao =$[" & fSqlTexto(mpcdCodPlanoCapacitacao)
        vLcSql = vLcSql & "] AND PD.pcdVersao = %" & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND PD.pcdRevisao = %" & CStr(mpcdRevisao)

        ' The query text is written in a notation handed to oSQL.CR_Traduz rather than executed as
        ' is. Only when that returns True is CR_SQLGerado executed. When it returns False the
        ' error is shown and the method leaves with the result still True.
        If oSQL.CR_Traduz(vLcSql, False) = False Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: CalcValoresEstimados", 0)
            GoTo ExitProcedure
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object oSQL.CR_SQLGerado. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        vDset = mvarCn.Execute(oSQL.CR_SQLGerado)

        ' An aggregate with no WHERE matches still returns one row, so the EOF branch rarely runs.
        ' Each field is prefixed with "0" before oLib.CR_fFormataValor receives it.
        If vDset.EOF Then
            mpcvFreqPendente = 0
            mpcvValorPendente = 0
            mpcvCargaHoraria = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcvFreqPendente = oLib.CR_fFormataValor(0 & vDset.Fields("c").Value)
            'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcvValorPendente = oLib.CR_fFormataValor(0 & vDset.Fields("S").Value)
            'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcvCargaHoraria = oLib.CR_fFormataValor(0 & vDset.Fields("QH").Value)
        End If

' Reached on every exit path. The recordset is only released, not closed.
ExitProcedure:
        'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        vDset = Nothing
        Exit Function
TrataErro:
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcValoresEstimados", 0)
        CalcValoresEstimados = False
        Resume ExitProcedure
    End Function
	''' <summary>
	''' Counts skills in this plan revision. With Total True it returns COUNT of detail rows, and
	''' with Total False it counts distinct skill codes by walking the rows. Example: person A with
	''' H1 and H2 and person B with H1 gives 3 with Total and 2 without. pModo picks the scope as in
	''' CalcValoresEstimados: 1 cargo, 2 plan lotação, and any other non-zero value the current
	''' company.
	''' </summary>
	Public Function CalcNroHabil(ByVal pModo As Short, ByVal pCriterio As String, ByVal Total As Boolean) As Short
		'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        On Error GoTo TrataErro
        Dim vLcSql As String
        Dim vDset As ADODB.Recordset
        vLcSql = ""
        CalcNroHabil = 0
        If fInicializado = False Then
            Exit Function
        End If

        If Total Then
            vLcSql = "SELECT Count(pcdCodHabilConhecimento) as C "
        Else
            vLcSql = "SELECT DISTINCT pcdCodHabilConhecimento "
        End If
        ' pModo 0 opens a bare WHERE followed directly by the company condition. The other modes
        ' end their own filters with " AND" so that the shared plan key text fits either way.
        If pModo = 0 Then
            vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE"
            vLcSql = vLcSql & " WHERE "
        Else
            If pModo = 1 Then
                'Cargo
                vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,PESSOA_FIS_FUNC"
                vLcSql = vLcSql & " WHERE pcdCodPessoa=pffCodPessoa"
                vLcSql = vLcSql & " AND pffCodCargo='" & fSqlTexto(pCriterio) & "'"
            ElseIf pModo = 2 Then
                vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE"
                vLcSql = vLcSql & " WHERE pcdCodLotacao='" & fSqlTexto(pCriterio) & "'"
            Else
                'Restrito a entidade atual
                vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,MATRICULA_EXTERNA"
                vLcSql = vLcSql & " WHERE pcdCodPessoa=mteCodPessoa"
                vLcSql = vLcSql & " AND mteCodEmpresa='" & fSqlTexto(mvarCodEmpAtual) & "'"
            End If
            vLcSql = vLcSql & " AND"
        End If

        vLcSql = vLcSql & " pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)

        'UPGRADE_WARNING: Couldn't resolve default property of object vDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        vDset = mvarCn.Execute(vLcSql)
        CalcNroHabil = 0
        If Total Then
            If vDset.EOF Then
                CalcNroHabil = 0
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If IsDBNull(vDset.Fields("c").Value) Then
                    CalcNroHabil = 0
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    CalcNroHabil = vDset.Fields("c").Value
                End If
            End If
        Else
            ' The DISTINCT rows are counted one by one into a Short.
            Do While vDset.EOF = False
                CalcNroHabil = CalcNroHabil + 1
                vDset.MoveNext()
            Loop
        End If

ExitProcedure:
        'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        vDset = Nothing
        Exit Function
' Errors return 0, the same value as an empty plan, and are told apart only by the oErr message.
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroHabil", 0)
        CalcNroHabil = 0
        Resume ExitProcedure
    End Function
    ''' <summary>
    ''' Checks whether the row with this plan revision, person and skill exists, and stores the
    ''' answer in mvarChaveExiste for Salva. Returns False both for a missing key and for a setup or
    ''' query error. Only an error leaves mvarBuscaChave False.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vLcSql As String
        vLcSql = ""
        BuscaChave = False
        'prevencao de codigo de erro
        On Error GoTo TrataErro
        If fInicializado = False Then
            Exit Function
        End If

        vLcSql = "SELECT * FROM TRN_PLANOCAP_DETALHE"
        vLcSql = vLcSql & " WHERE pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
        vLcSql = vLcSql & " AND pcdCodHabilConhecimento ='" & fSqlTexto(mpcdCodHabilConhecimento) & "'"

        ' Only EOF is read from this recordset. It is not kept, and mvarDset is left untouched, so
        ' a list being walked is not disturbed.
        If mvarCn.Execute(vLcSql).EOF Then
            'Chave nao existe
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Skipped on error, because the handler resumes past it.
        mvarBuscaChave = True
ExitProcedure:
        Exit Function
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mvarBuscaChave = False
        BuscaChave = False
        Resume ExitProcedure
    End Function
    ''' <summary>
    ''' Writes the current row. pModo 1 inserts and requires that BuscaChave found no row. Any other
    ''' pModo updates pcdRealizado and pcdPrioridade and requires that the row exists. A mismatch is
    ''' reported and leaves Retorno at 2 (update of a missing row) or 15 (insert of an existing
    ''' row). Call BuscaChave with the same key values first.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = ""
        Dim vTipoCmd As Short
        Dim vVBGeraRetAdm As Short
        ' Without a prior successful BuscaChave there is no basis for choosing INSERT or UPDATE.
        If mvarBuscaChave = False Then
            vVBGeraRetAdm = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                vTipoCmd = 1
            Else
                vVBGeraRetAdm = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                vVBGeraRetAdm = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mvarRetorno = 15
                Exit Sub
            Else
                'Update
                vTipoCmd = 0
            End If
        End If

        ' The insert takes pcdCodLotacao from CodLotInicial, so that property must hold the
        ' intended lotação before the call.
        If vTipoCmd = 1 Then
            'Insert
            vLcSql = "INSERT INTO TRN_PLANOCAP_DETALHE("
            vLcSql = vLcSql & "pcdCodEmpresa,"
            vLcSql = vLcSql & "pcdCodPlanoCapacitacao,"
            vLcSql = vLcSql & "pcdVersao,"
            vLcSql = vLcSql & "pcdRevisao,"
            vLcSql = vLcSql & "pcdCodPessoa,"
            vLcSql = vLcSql & "pcdCodHabilConhecimento,"
            vLcSql = vLcSql & "pcdRealizado,"
            vLcSql = vLcSql & "pcdCodLotacao,pcdPrioridade)"
            vLcSql = vLcSql & " VALUES ("
            vLcSql = vLcSql & "'" & fSqlTexto(mpcdCodEmpresa) & "',"
            vLcSql = vLcSql & "'" & fSqlTexto(mpcdCodPlanoCapacitacao) & "',"
            vLcSql = vLcSql & CStr(mpcdVersao) & ","
            vLcSql = vLcSql & CStr(mpcdRevisao) & ","
            vLcSql = vLcSql & CStr(mpcdCodPessoa) & ","
            vLcSql = vLcSql & "'" & fSqlTexto(mpcdCodHabilConhecimento) & "',"
            vLcSql = vLcSql & CStr(mpcdRealizado) & ","
            vLcSql = vLcSql & "'" & fSqlTexto(mvarCodLotInicial) & "',"
            vLcSql = vLcSql & CStr(mpcdPrioridade) & ")"
        Else
            'Update
            vLcSql = "UPDATE TRN_PLANOCAP_DETALHE "
            ' The update changes only Realizado and Prioridade. The lotação and the key columns
            ' are left as they are.
            vLcSql = vLcSql & "SET pcdRealizado = " & CStr(mpcdRealizado)
            vLcSql = vLcSql & ",pcdPrioridade=" & CStr(mpcdPrioridade)
            vLcSql = vLcSql & " WHERE "
            vLcSql = vLcSql & " pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
            vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
            vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
            vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
            vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
            vLcSql = vLcSql & " AND pcdCodHabilConhecimento ='" & fSqlTexto(mpcdCodHabilConhecimento) & "'"
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)
        ' Retorno is 0 even when the UPDATE matches no rows, for example when another user deleted
        ' the row after BuscaChave.
        mvarRetorno = 0
ExitProcedure:
        Exit Sub
TrataErro:
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        Resume ExitProcedure
    End Sub
    ''' <summary>
    ''' Copies the current mvarDset row, as built by MontaSet, into the key and data fields. Null
    ''' columns become "" or 0. The lotação goes into CodLotInicial. The person name, matrícula and
    ''' skill name are read only when mvarModoInterno is non-zero, because only that query selects
    ''' them.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("pcdCodempresa").Value) Then
            mpcdCodEmpresa = ""
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodEmpresa = mvarDset.Fields("pcdCodempresa").Value
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDbNull(mvarDset.Fields("pcdcodplanocapacitacao").Value) Then
            mpcdCodPlanoCapacitacao = ""
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodPlanoCapacitacao = mvarDset.Fields("pcdcodplanocapacitacao").Value
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDbNull(mvarDset.Fields("pcdversao").Value) Then
            mpcdVersao = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdVersao = mvarDset.Fields("pcdversao").Value
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDbNull(mvarDset.Fields("pcdrevisao").Value) Then
            mpcdRevisao = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdRevisao = mvarDset.Fields("pcdrevisao").Value
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("pcdCodPessoa").Value) Then
            mpcdCodPessoa = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodPessoa = mvarDset.Fields("pcdCodPessoa").Value
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("pcdCodHabilConhecimento").Value) Then
            mpcdCodHabilConhecimento = ""
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodHabilConhecimento = mvarDset.Fields("pcdCodHabilConhecimento").Value
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDbNull(mvarDset.Fields("pcdRealizado").Value) Then
            mpcdRealizado = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdRealizado = mvarDset.Fields("pcdRealizado").Value
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarCodLotInicial = "" & mvarDset.Fields("pcdCodLotacao").Value
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("pcdPrioridade").Value) Then
            ' Null gives 0. Otherwise "0" is prefixed and the text converts back under Option
            ' Strict Off: a priority of 3 becomes "03", which is stored as 3.
            mpcdPrioridade = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdPrioridade = 0 & mvarDset.Fields("pcdPrioridade").Value
        End If
        ' These joined columns exist only in the MontaSet query with pModo<>0. Reading them after
        ' a pModo 0 set would fail.
        If mvarModoInterno <> 0 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mcadDenominacao = mvarDset.Fields("cadDenominacao").Value
        End If
        ' Success is set last, so an error on any field leaves Retorno at 2 with the fields before
        ' it already overwritten.
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Used by SelecParticip and LeProximoPartic, whose query selects only pcdCodPessoa. A Null
    ''' becomes 0.
    ''' </summary>
    Private Sub sMoveDadosPartic()
        On Error GoTo TrataErro
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("pcdCodPessoa").Value) Then
            mpcdCodPessoa = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodPessoa = mvarDset.Fields("pcdCodPessoa").Value
        End If
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDadosPartic", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Copies the current row of a person list. Every list supplies mteCodPessoa. pQuem 1
    ''' (BuscaPessoas) adds lotação and cargo, 2 (ListaPessoasForaDoPlano) adds name, matrícula and
    ''' PESSOA_FUNC lotação, and 3 (ListaPessoasNoPlano) adds name, matrícula, plan lotação and last
    ''' situation. Any other pQuem copies only the person code.
    ''' </summary>
    Private Sub sMoveDadosPess(ByVal pQuem As Short)
        On Error GoTo TrataErro
        ' Cleared first, so that a pQuem without a lotação column does not keep an earlier row's
        ' lotação.
        mvarCodLotInicial = ""
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If IsDBNull(mvarDset.Fields("mteCodPessoa").Value) Then
            mpcdCodPessoa = 0
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mpcdCodPessoa = mvarDset.Fields("mteCodPessoa").Value
        End If
        If pQuem = 1 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mvarCodLotInicial = mvarDset.Fields("pfuCodLotacao").Value
            mpcdCodCargo = "" & mvarDset.Fields("pffCodCargo").Value
        ElseIf pQuem = 2 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mvarCodLotInicial = "" & mvarDset.Fields("pfuCodLotacao").Value
        ElseIf pQuem = 3 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mvarCodLotInicial = "" & mvarDset.Fields("pcdCodLotacao").Value
            'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            mmteUltSituacao = "" & mvarDset.Fields("mteUltSituacao").Value
        End If
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDadosPess", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Counts detail rows of this plan revision whose person has a termination date (pffDtRescisao)
    ''' on or after pDataInicio. When the count is non-zero it deletes every plan row of those
    ''' people and returns the count. Returns 0 when nothing matches or on error; the error goes
    ''' through oErr.CR_TrataErros. No connection or BDClasse check is made.
    ''' </summary>
    Public Function RemoveDemitidos(ByVal pDataInicio As String) As Short
        On Error GoTo TrataErro
        Dim vRetorno As Short
        Dim vLcSql As String
        Dim vDset As ADODB.Recordset
        vRetorno = 0
        vLcSql = "SELECT Count(pcdCodPessoa) as C"
        vLcSql = vLcSql & " FROM TRN_PLANOCAP_DETALHE,PESSOA_FIS_FUNC"
        vLcSql = vLcSql & " WHERE pcdCodPessoa = pffCodPessoa"
        vLcSql = vLcSql & " AND pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        ' The date literal is formatted by oLib.CR_FormatData for the current BDClasse, and the
        ' DELETE below uses the same call so that both statements pick the same people.
        vLcSql = vLcSql & " AND pffDtRescisao >= " & oLib.CR_FormatData(pDataInicio, mvarBDClasse)
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        vDset = mvarCn.Execute(vLcSql)
        'UPGRADE_WARNING: Couldn't resolve default property of object vDset().Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If vDset.EOF = False AndAlso IsDBNull(vDset.Fields("c").Value) = False Then
            vRetorno = vDset.Fields("c").Value
            ' A non-zero Short counts as True, so the DELETE runs only when at least one row
            ' matched.
            If vRetorno Then
                If Not vDset Is Nothing Then
                    vDset.Close()
                End If
                'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                vDset = Nothing
                ' The count's recordset is closed and released before the DELETE runs on the same
                ' connection, and ExitProcedure then sees Nothing and skips a second Close.
                vLcSql = "DELETE FROM TRN_PLANOCAP_DETALHE"
                vLcSql = vLcSql & " WHERE "
                vLcSql = vLcSql & " pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
                vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
                vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
                vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
                vLcSql = vLcSql & " AND pcdCodPessoa IN "
                vLcSql = vLcSql & "(SELECT pffCodPessoa FROM PESSOA_FIS_FUNC"
                vLcSql = vLcSql & " WHERE pffDtRescisao >=" & oLib.CR_FormatData(pDataInicio, mvarBDClasse) & ")"
                'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)
            End If
        End If
' The count is returned even though the DELETE result is not checked. A DELETE failure goes to the
' handler, which resets the return value to 0.
ExitProcedure:
        RemoveDemitidos = vRetorno
        If Not vDset Is Nothing Then
            vDset.Close()
        End If
        'UPGRADE_NOTE: Object vDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        vDset = Nothing
        Exit Function
TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: RemoveDemitidos")
        vRetorno = 0
        Resume ExitProcedure
    End Function
    ''' <summary>
    ''' Deletes detail rows of this plan revision. pModo 0 deletes all of person mpcdCodPessoa's
    ''' rows, and pModo 1 only that person's skill mpcdCodHabilConhecimento. Any other pModo adds no
    ''' filter, so every row of the revision is deleted. Retorno is 0 after the statement runs, even
    ''' if nothing matched.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)
        On Error GoTo TrataErro
        Dim vLcSql As String
        vLcSql = ""
        If fInicializado = False Then
            mvarRetorno = 2
            Exit Sub
        End If

        vLcSql = "DELETE FROM TRN_PLANOCAP_DETALHE"
        vLcSql = vLcSql & " WHERE "
        vLcSql = vLcSql & " pcdCodEmpresa ='" & fSqlTexto(mpcdCodEmpresa) & "'"
        vLcSql = vLcSql & " AND pcdCodPlanoCapacitacao ='" & fSqlTexto(mpcdCodPlanoCapacitacao) & "'"
        vLcSql = vLcSql & " AND pcdVersao = " & CStr(mpcdVersao)
        vLcSql = vLcSql & " AND pcdRevisao = " & CStr(mpcdRevisao)
        If pModo = 0 Then
            'Deleta pessoa inteira
            vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
        ElseIf pModo = 1 Then
            'Deleta 1 habilidade da pessoa
            vLcSql = vLcSql & " AND pcdCodPessoa = " & CStr(mpcdCodPessoa)
            vLcSql = vLcSql & " AND pcdCodHabilConhecimento ='" & fSqlTexto(mpcdCodHabilConhecimento) & "'"
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarCn.Execute(vLcSql, , CursorTypeEnum.adOpenUnspecified)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Dim vVBGeraRetAdm As Short
        vVBGeraRetAdm = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves to the next row of the last list and copies it. pQuem must match the list that built
    ''' mvarDset: 0 for MontaSet, 1 for BuscaPessoas, 2 for ListaPessoasForaDoPlano, 3 for
    ''' ListaPessoasNoPlano. Retorno becomes 1 at the end of the set, or when no set exists.
    ''' </summary>
    Public Sub LeProximo(ByVal pQuem As Short)
        ' With Resume Next an error in MoveNext or in the EOF test is skipped, and the next
        ' statement runs on the cursor as it is.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' The mover sets Retorno to 0 for a row copied in full, or to 2 through its own
            ' handler.
            If pQuem = 0 Then
                Call sMoveDados()
            Else
                Call sMoveDadosPess(pQuem)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same walk as LeProximo, for the person-code-only set from SelecParticip.
    ''' </summary>
    Public Sub LeProximoPartic()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosPartic()
        End If
    End Sub
	''' <summary>
	''' Shared guard for the data methods. It returns False and shows a message through oErr when
	''' the connection is missing or BDClasse is still -1, checked in that order, so only the first
	''' failing condition is reported.
	''' </summary>
	Private Function fInicializado() As Boolean
		fInicializado = False
		If mvarCn Is Nothing Then
			Dim vVBGeraRetAdm As Short
			vVBGeraRetAdm = oErr.CR_ExibeErros(1002, "", 16, "o76PlanoCapDetalhe", 1)
			Exit Function
		End If
		If mvarBDClasse = -1 Then
			Dim vVBGeraRetAdm As Short
			vVBGeraRetAdm = oErr.CR_ExibeErros(1020, "", 16, "o76PlanoCapDetalhe", 1)
			Exit Function
		End If
		fInicializado = True
	End Function
	''' <summary>
	''' Doubles each single quote so that a value fits inside a quoted SQL literal: O'Brien becomes
	''' O''Brien.
	''' </summary>
	Private Function fSqlTexto(ByVal pValor As String) As String
		fSqlTexto = Replace(pValor, "'", "''")
	End Function
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Called by Dispose. It closes the current list recordset and ignores any error, such as a set
	''' that is already closed.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' Starts with no connection and BDClasse at -1, so every method guarded by fInicializado or
	''' the inline checks refuses to run until both BDConexao and BDClasse are set. Text fields
	''' start as "" and numeric fields as 0.
	''' </summary>
	Public Sub New()
        MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		'UPGRADE_NOTE: Object mvarDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		mvarBDClasse = -1
		mvarCodEmpAtual = ""
		mpcdCodEmpresa = ""
        mpcdCodPlanoCapacitacao = ""
		mpcdCodCargo = ""
		mpcdCodHabilConhecimento = ""
		mpcdCodCurso = ""
		mpcdCodEvento = ""
		mmteNomeExtenso = ""
		mmteUltSituacao = ""
		mcrgDenominacao = ""
		mcadDenominacao = ""
		mvarCodLotInicial = ""
		mvarCodLotFinal = ""
		mvarCodCursoCargo = ""
		mvarCodEmpCargo = ""
		mvarCodEmpCurso = ""
		' Runs after the defaults are set. The method body is empty.
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Releases the list recordset and suppresses finalization. The connection in mvarCn is neither
	''' closed nor cleared.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Both Dispose(True) and any other caller reach the same cleanup, since disposing is not
	''' checked.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
