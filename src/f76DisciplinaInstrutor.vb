' Maintains the list of instructors linked to one discipline of the current course company.
' Form_Load puts the discipline code and name in the status bar, connects the picklist and the
' data object, and fills the grid through sMontaGrid, which steps through records with MontaSet
' and LeProximo. A grid click stores the chosen instructor in T_itrCodInstrutor for the toolbar's
' delete action. Adding opens picklist PL1, and its Change event saves the choice. Add and delete
' both read the discipline code from status bar panel 1, and each success rebuilds the grid.
Option Strict Off
Option Explicit On

Partial Friend Class f76DisciplinaInstrutor
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' One data object serves listing, insert and delete; its key properties are reassigned before
	''' every call, and its connection is set in Form_Load.
	''' </summary>
	Dim oInstDcp As o76DisciplinaInstrutor = New o76DisciplinaInstrutor()
	
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		' On any error the handler shows the message and resumes at TrataSaida, so the cursor is
		' always restored.
		On Error GoTo TrataErro
		
		Dim locSql As String = ""
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(T_Priv.CadDiscip, CR_Inclui, 0) Then Exit Sub
				CRTBAR1.CR_SetBarra("202")
				
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL_Normal
				PL1.Titulo = "Instrutores"
				PL1.Campo1 = "itrCodInstrutor"
				PL1.Campo2 = "itrNome"
				' Single quotes are doubled so the company code cannot end the SQL literal; the
				' sort clauses are held apart in SqlOrdCod and SqlOrdAlfa.
				PL1.Sql = "TRN_INSTRUTOR WHERE itrCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
				PL1.SqlOrdCod = "ORDER BY itrCodInstrutor ASC"
				PL1.SqlOrdAlfa = "ORDER BY itrNome ASC"
				' The chosen instructor comes back later through PL1_Change, not here.
				Call PL1.Ativa()
				
			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(T_Priv.CadDiscip, CR_Exclui, 0) Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				locSql = "SELECT ievCodInstrutor FROM TRN_EVENTO_INSTRUTOR"
				locSql = locSql & " WHERE ievCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
				locSql = locSql & " AND ievCodDisciplina='" & Replace(stBar.Panels(1).Text, "'", "''") & "'"
				locSql = locSql & " AND ievCodInstrutor='" & Replace(T_itrCodInstrutor, "'", "''") & "'"
				' T_itrCodInstrutor holds the last row clicked in Grid1; a nonzero result here
				' means the instructor is still linked to events of this discipline, so nothing is
				' deleted.
				If oModObj.CR_fNaoPodeExcluir(locSql, "Instrutores do Evento") <> 0 Then GoTo TrataSaida
				' Deletion continues only when the reply is 6.
				If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then GoTo TrataSaida
				
				With oInstDcp
					.CodEmpresa = P_EmpCurso
					.CodDisciplina = stBar.Panels(1).Text
					.CodInstrutor = T_itrCodInstrutor
					Call .Exclui()
					' Only on Retorno 0 is the deletion audited; the simulated Cancel click then
					' runs the CANCELA branch, which resets the toolbar and rebuilds the grid.
					If .Retorno = 0 Then
						oAudit.CR_Registra("Instrutores da Disciplina/Exclui/Disc.:" & stBar.Panels(1).Text & "/Instr.:" & T_itrCodInstrutor)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_CANCELA)
					End If
				End With
			Case "CANCELA"
				CRTBAR1.CR_SetBarra("102")
				Call sMontaGrid()
		End Select
TrataSaida: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume TrataSaida
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		Me.Top = 450
		Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
		
		' Dividing by 15 turns twips into pixels at 15 twips per pixel, e.g. a width of 9000 gives
		' 599.
		stBar_Control.Width = CInt(Me.Width / 15 - 1)
		
		stBar.Panels(1).Text = T_dcpCodDiscip
		stBar.Panels(2).Text = T_dcpDenominacao
		
		CRTBAR1.CR_SetBarra("102")
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		oInstDcp.BDConexao = HSIS.BDConexao
		
		' Rows come from grid height over 285, e.g. a height of 2850 gives 10 rows, with row 0 as
		' the header.
		Grid1.Rows = CInt(CType(Me.Grid1, VBLibrary.VB6Control).Height / 285)
		Grid1.Cols = 3
		Grid1.ColWidth(0) = 1200
		Grid1.ColWidth(1) = 4000
		Grid1.ColWidth(2) = 890
		Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
		Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
		Grid1.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
		Grid1.Row = 0
		Grid1.Col = 0
		Grid1.Text = "Código"
		Grid1.Col = 1
		Grid1.Text = "Nome do Instrutor"
		Grid1.Col = 2
		Grid1.Text = "Origem"
		Call sMontaGrid()
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub
	
	
	Private Sub Grid1_Click() Handles Grid1.Click
		
		Grid1.Col = 0
		' An empty code cell means a blank row was clicked, so the click acts like Cancel.
		If Grid1.Text = "" Then
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_CANCELA)
			Exit Sub
		End If
		T_itrCodInstrutor = Grid1.Text
		Grid1.Col = 1
		T_itrNome = Grid1.Text
		CRTBAR1.CR_SetBarra("201")
		
	End Sub
	
	
	Private Sub sMontaGrid()
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With Me.Grid1
			' Setting Rows to 1 first drops the old data rows; the grid is then refilled to the
			' visible row count.
			.Rows = 1
			.Rows = CInt(CType(Me.Grid1, VBLibrary.VB6Control).Height / 235)
		End With
		
		Dim iLinhaAtu As Short
		
		With oInstDcp
			.CodEmpresa = P_EmpCurso
			.CodDisciplina = stBar.Panels(1).Text
			Call .MontaSet()
			If .Retorno = 0 Then
				iLinhaAtu = 1
				' Retorno 0 means a current record is loaded; LeProximo advances, and any nonzero
				' value ends the loop.
				Do While .Retorno = 0
					Grid1.Row = iLinhaAtu
					Grid1.Col = 0
					Grid1.Text = .CodInstrutor
					Grid1.Col = 1
					Grid1.Text = .Nome
					Grid1.Col = 2
					' Origem 0 shows as Interno, and any other value as Externo.
					If .Origem = 0 Then
						Grid1.Text = "Interno"
					Else
						Grid1.Text = "Externo"
					End If
					
					iLinhaAtu = iLinhaAtu + 1
					' The grid grows by one row when the next row would pass the last one, e.g.
					' with 10 rows, after row 9 is filled iLinhaAtu becomes 10 and Rows becomes
					' 11.
					If iLinhaAtu > Grid1.Rows - 1 Then
						Grid1.Rows = iLinhaAtu + 1
					End If
					Call .LeProximo()
				Loop 
			End If
		End With
		
TrataSaida: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		iLinhaAtu = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		Resume TrataSaida
	End Sub
	
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Status False means the picklist closed without a choice, so only the cursor is restored.
		If Not Status Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		T_itrCodInstrutor = PL1.Retorno1
		With oInstDcp
			.CodEmpresa = P_EmpCurso
			.CodDisciplina = stBar.Panels(1).Text
			.CodInstrutor = T_itrCodInstrutor
			Call .Salva(1)
			' A Retorno above 2 is shown as a message number; 0 is audited and redrawn; 1 and 2
			' get neither.
			If .Retorno > 2 Then
				Call oErr.CR_Msg(.Retorno, 16, "Inclusão")
			ElseIf .Retorno = 0 Then 
				oAudit.CR_Registra("Instrutores da Disciplina/Inclui/Disc.:" & stBar.Panels(1).Text & "/Instr.:" & T_itrCodInstrutor)
				Call sMontaGrid()
			End If
		End With
		
TrataSaida: 
		' Every outcome, errors included, returns the toolbar to state "102".
		CRTBAR1.CR_SetBarra("102")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Inclusão", 0)
		Resume TrataSaida
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
End Class
