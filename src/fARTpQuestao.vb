' Maintains question types and, for each type, an ordered list of column titles, stored through
' oARTipoQuestao and oARTituloColuna. Form_Load gives both objects their connection before
' anything is loaded. A tree lists the stored types under one root node. Clicking a type splits
' its number and denomination out of the node text, loads its titles into List1 and sets the
' response option from the node Tag. Toolbar clicks include, save, delete and cancel the type,
' while three buttons beside the list handle single titles and then rewrite the type's column
' count.
Imports CRSegMgr80
Imports CRToolBar80

Friend Class fARTpQuestao
	Inherits VBLibrary.VB6Form
	'=========================================================================
	'= Objetivo: Cadastra tipo de questões (vinculados ao cadastro de questões)
	'=========================================================================
	
	'Declaração de variáveis locais
	
	Private oTpQ As New oARTipoQuestao
	Private oTit As New oARTituloColuna
	''' <summary>
	''' Privilege key read in Form_Load and passed to each CR_f76ChecaUsrPriv check in this form.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Mode handed to oTpQ.Salva: 1 after INCLUI, 2 after selecting a type in the tree, 0 after
	''' CANCELA.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, txDenom_Change and optResp_Click leave the toolbar Save and Cancel buttons
	''' untouched.
	''' </summary>
	Private lfLoading As Boolean
	
	''' <summary>
	''' lfLoadTit does the same for txTitulo_Change during sCarregaTitulos; lfEditTit is the mode
	''' passed to oTit.Salva, 1 after cmdIncTit and 2 after picking a title in List1.
	''' </summary>
	Private lfLoadTit As Boolean, lfEditTit As Short

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optResp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optResp_001, optResp_000})
		MyBase.ObjectIsInitializing = False
	End Sub

	'--------------------------------------------------------------------------------------
	'= Objetivo.: Inicializa os valores da tela
	'---------------------------------------------------------------------------------------
	Private Sub sSetTela()
		
		' Set so that clearing the fields does not enable Save and Cancel through txDenom_Change.
		lfLoading = True
		txTipo.Text = ""
		txDenom.Text = ""
		sLimpaTitulo()
		
		frEdicao.Enabled = False
		frEdicao.Caption = "<<não selecionado>>"
		
		lfLoading = False
		
	End Sub
	
	Private Sub cmdExcTit_Click() Handles cmdExcTit.Click
		Dim sSQL As String
		sSQL = ""
		
		' The title is removed only when CR_fNaoPodeExcluir returns 0 for the type's rows in
		' TRN_AVALREACAO_QUESTAO.
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crExcluir, 0) Then
			sSQL = "SELECT qarTipoQuestao FROM TRN_AVALREACAO_QUESTAO"
			sSQL = sSQL & " WHERE qarTipoQuestao=" & CStr(Val(txTipo.Text))
			If oModObj.CR_fNaoPodeExcluir(sSQL, "Cad. de Questões") = 0 Then
				With oTit
					.TipoQuestao = CShort(txTipo.Text)
					' ItemData holds the NroOrdem filled in by sCarregaTitulos, so the selected
					' entry gives the key of the title to delete.
					.NroOrdem = List1.ItemData(List1.ListIndex)
					.Exclui(1)
					If .Retorno = 0 Then
						' The list is reloaded and its ListCount becomes the column count stored
						' on the type.
						sCarregaTitulos()
						oTpQ.AtualizaNroColunas(CShort(txTipo.Text), List1.ListCount)
					End If
				End With
				cmdExcTit.Enabled = False
			End If
		End If
		
	End Sub
	
	Private Sub cmdIncTit_Click() Handles cmdIncTit.Click
		
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crIncluir, 0) Then
			' Proposes the next order number; mode 1 makes cmdSalvaTit insert rather than update.
			txOrdem.Text = CStr(oTit.ProximoRegistro)
			lfEditTit = 1
			txTitulo.SetFocus()
		End If
		
	End Sub
	''' <summary>
	''' Reloads List1 with the titles of the type in txTipo, reading oTit's set until Retorno turns
	''' nonzero; txTipo must hold a number or CShort fails.
	''' </summary>
	Private Sub sCarregaTitulos()
		lfLoadTit = True
		List1.Clear()
		txOrdem.Text = ""
		txTitulo.Text = ""
		With oTit
			.TipoQuestao = CShort(txTipo.Text)
			.OrdemSet = 0
			.TotalSet = True
			.MontaSet()
			Do Until .Retorno
				List1.AddItem(.TituloColuna, -1)
				' NewIndex is the row just added, so each entry carries its own NroOrdem.
				List1.ItemData(List1.NewIndex) = .NroOrdem
				.LeProximo()
			Loop 
		End With
		
		lfLoadTit = False
		
	End Sub
	
	'--------------------------------------------------------------------------------------
	' = Objetivo.: Carrega valores existentes
	'---------------------------------------------------------------------------------------
	Private Sub sCarregaTipos()
		
		' Rebuilds the tree: a root keyed "Root", then one child per stored type keyed "F" plus
		' its number, with text "number - denomination" that TWTipos_NodeClick later splits.
		On Error GoTo Trata_erro
		Dim objNode As VBLibrary.VB6Node
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With TWTipos
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDITrein.ImageList1
			
			'root
			objNode = .Nodes.Add(Nothing, 2, "Root", "Tipos Existentes", 0, 0)
			objNode.Image = 24
			objNode.Expanded = True
		End With 
		
		With oTpQ
			.OrdemSet = 0
			.TotalSet = True
			.MontaSet()
			Do Until .Retorno
				objNode = TWTipos.Nodes.Add("Root", 4, "F" & CStr(.TipoQuestao), CStr(.TipoQuestao) & " - " & .Denominacao, 0, 0)
				' The Tag is later used as the optResp index when the node is clicked.
				objNode.Tag = .TipoResposta
				objNode.Image = 17
				objNode.Expanded = True
				.LeProximo()
			Loop 
		End With
		
		' Nodes are 1-based and node 1 is the root, so node 2 is the first type when any exist.
		If TWTipos.Nodes.Count > 1 Then
			TWTipos.SelectedItem = TWTipos.Nodes(2)
		End If
		TWTipos.SetFocus()
		
Exit_Trata_Erro: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_erro: 
		' An answer of 5 resumes after the failing statement; any other answer leaves through the
		' label that restores the pointer.
		Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
		End Select
		GoTo Exit_Trata_Erro
		
	End Sub
	
	Private Sub cmdSalvaTit_Click() Handles cmdSalvaTit.Click
		Dim iRet As Short
		Dim iRes1 As Short
		Dim RetVal As Short
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crIncluir, 0) Then
			' The order must be numeric, and "N/R" in any letter case is refused as a title;
			' titles are stored in upper case.
			If Not VBLibrary.VB6Methods.IsNumeric6(txOrdem.Text) Then
				iRet = oErr.CR_Msg(168, 16, "Inclusão de Título")
				txOrdem.SetFocus()
			ElseIf UCase(txTitulo.Text) = "N/R" Then
				iRet = oErr.CR_Msg(542, 16, "Inclusão de Título")
				txTitulo.SetFocus()
			Else
				With oTit
					.TipoQuestao = CShort(txTipo.Text)
					.NroOrdem = CShort(txOrdem.Text)
					.TituloColuna = UCase(txTitulo.Text)
					RetVal = CShort(.BuscaChave())
					.Salva(lfEditTit)
					' A Retorno above 2 is shown as the message of that number; 0 to 2 reload the
					' list and store the new title count on the type.
					If .Retorno > 2 Then
						iRes1 = oErr.CR_Msg(.Retorno, 16, "Salva")
					Else
						sCarregaTitulos()
						lfEditTit = 0
						oTpQ.AtualizaNroColunas(CShort(txTipo.Text), List1.ListCount)
					End If
				End With 
				' Disabled in both outcomes, so another save needs a new edit of txTitulo.
				cmdSalvaTit.Enabled = False
			End If
		End If
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim lsSQL As String
		Dim iRet, iRes2, iRes1 As Short
		Dim RetVal As Short
		On Error GoTo Trata_Erro
		
		lsSQL = ""
		
		Select Case button.Key
			Case "SAI" 
				Call VBLibrary.VB6Methods.Unload6(Me)
			Case "INCLUI" 
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crIncluir, 0) Then
					frEdicao.Enabled = True
					frEdicao.Caption = "Inclusão"
					txTipo.Text = CStr(oTpQ.ProximoRegistro())
					txTipo.Enabled = True
					txTitulo.Text = ""
					txDenom.Text = ""
					optResp(0).Value = True
					' optResp_Click has no Handles clause, so it runs only when called like this;
					' with lfLoading False it enables Save and Cancel. The next sLimpaTitulo
					' disables the title buttons again, so titles can be added once the type is
					' saved and reselected.
					optResp_Click(0)
					sLimpaTitulo()
					lfModoEdicao = 1
					txDenom.SetFocus()
					
					lfModoEdicao = 1
					
				End If
			Case "EDITA" 
			Case "SALVA" 
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crIncluir, 0) Then
					
					If Not VBLibrary.VB6Methods.IsNumeric6(txTipo.Text) Then 
						iRet = oErr.CR_Msg(168, 16, "Crítica")
						txTipo.SetFocus()
					ElseIf Trim(txDenom.Text) = "" Then
						iRet = oErr.CR_Msg(14, 16, "Crítica")
						txDenom.SetFocus()
					Else
						With oTpQ
							.TipoQuestao = CShort(txTipo.Text)
							.Denominacao = txDenom.Text
							.TipoResposta = CShort(If(optResp(0).Value, 0, 1))
							.NroColunas = .TotalColunas()
							RetVal = CShort(.BuscaChave())
							.Salva(lfModoEdicao)
							If .Retorno > 2 Then 
								iRes1 = oErr.CR_Msg(.Retorno, 16, "Salva")
							' Only Retorno 0 audits and refreshes; 1 or 2 leaves the screen as it
							' is.
							ElseIf .Retorno = 0 Then 
								oAudit.CR_Registra("Tipos de Questões/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Tipo: " & txTipo.Text)
								' Saving with option 1 drops every title of the type: only
								' TipoQuestao is set before Exclui(0).
								If optResp(1).Value Then
									With oTit
										.TipoQuestao = CShort(txTipo.Text)
										.Exclui(0)
									End With 
								End If
								sCarregaTipos()
								' Triggers CANCELA after the tree is rebuilt, resetting buttons,
								' fields and mode to 0.
								CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancelar)
							End If
						End With
					End If
				End If
			Case "EXCLUI" 
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crExcluir, 0) Then
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
					lsSQL = "SELECT qarTipoQuestao FROM TRN_AVALREACAO_QUESTAO"
					lsSQL = lsSQL & " WHERE qarTipoQuestao=" & CStr(Val(txTipo.Text))
					' The type is deleted only when no question row references it and the user
					' confirms.
					If oModObj.CR_fNaoPodeExcluir(lsSQL, "Cad. de Questões") = 0 Then
						iRes1 = oErr.CR_Msg(12, 292, "Confirmação")
						If iRes1 = vbYes Then
							With oTpQ
								.TipoQuestao = CShort(txTipo.Text)
								.Exclui()
								If .Retorno = 0 Then
									oAudit.CR_Registra("Tipos de Questões/Exclui: " & txTipo.Text)
									sCarregaTipos()
									CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancelar)
								End If
							End With
						End If
					End If
				End If
				
			Case "CANCELA" 
				
				' Idle state: only Include stays enabled.
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBAlterar, crEnumTBBotaoStatus.crTBDesabilitado)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBDesabilitado)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancelar, crEnumTBBotaoStatus.crTBDesabilitado)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBExcluir, crEnumTBBotaoStatus.crTBDesabilitado)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBIncluir, crEnumTBBotaoStatus.crTBHabilitado)
				
				Call sSetTela()
				lfModoEdicao = 0
				
		End Select
		
		
Trata_Erro_Res: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		' Any error in a toolbar action is shown, then execution resumes at the label that
		' restores the pointer.
		iRes2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Trata_Erro_Res
	End Sub
	
	'=========================================================================
	' VB6FORM_LOAD
	'=========================================================================
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		Me.Top = 45
		Me.Left = 45
		
		lsUsrPrivInd = T_Priv.AvalReacQst
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222200")
		
		' Both objects need the connection before sCarregaTipos runs below.
		With oTpQ
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		With oTit
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		Call sCarregaTipos()
		
	End Sub
	
	'=========================================================================
	' VB6FORM_QUERYUNLOAD
	'=========================================================================
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		' With Save still enabled and a Yes answer, Save is triggered and Cancel = -1 keeps the
		' form open.
		If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBSalvar) Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalvar)
				Cancel = -1
			End If
		End If
		
	End Sub
	
	'=========================================================================
	' VB6FORM_UNLOAD
	'=========================================================================
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub
	
	Private Sub List1_Click() Handles List1.Click
		If List1.ListCount > 0 Then
			cmdExcTit.Enabled = True
			' lfEditTit 2 makes the next title save an update; txTitulo_Change checks lfLoadTit,
			' not lfLoading, so loading the text here enables cmdSalvaTit.
			txOrdem.Text = CStr(List1.ItemData(List1.ListIndex))
			lfLoading = True
			txTitulo.Text = List1.Text
			lfEditTit = 2
			lfLoading = False
		End If
	End Sub
	
	Private Sub optResp_Click(ByRef Index As Short)
		
		' Errors are skipped, so a failing SetFocus does not stop the button updates below.
		On Error Resume Next
		If optResp(0).Value Then 
			frTitulo.Enabled = True
			cmdIncTit.Enabled = True
			txOrdem.SetFocus()
		Else
			' Option 1 types carry no titles, so the title frame is disabled and emptied.
			frTitulo.Enabled = False
			sLimpaTitulo()
		End If
		If Not lfLoading Then 
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancelar, crEnumTBBotaoStatus.crTBHabilitado)
		End If
		
	End Sub
	''' <summary>
	''' Empties the title fields and list and disables all three title buttons; optResp_Click with
	''' option 0 enables cmdIncTit again.
	''' </summary>
	Private Sub sLimpaTitulo()
		
		txOrdem.Text = ""
		txTitulo.Text = ""
		List1.Clear()
		
		cmdIncTit.Enabled = False
		cmdSalvaTit.Enabled = False
		cmdExcTit.Enabled = False
		
	End Sub
	Private Sub TWTipos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWTipos.NodeClick
		
		' Only the root has no parent; clicking it returns the form to the idle state.
		If Node.Parent Is Nothing Then
			
			Call sSetTela()
			
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBAlterar, crEnumTBBotaoStatus.crTBDesabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBDesabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancelar, crEnumTBBotaoStatus.crTBDesabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBExcluir, crEnumTBBotaoStatus.crTBDesabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBIncluir, crEnumTBBotaoStatus.crTBHabilitado)
			
		Else
			' Keeps the field loads and the optResp_Click call below from enabling Save and
			' Cancel.
			lfLoading = True
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBDesabilitado)
			' Example: "7 - Escala" gives txTipo "7" and txDenom "Escala"; only the first hyphen
			' splits, so hyphens inside the denomination survive.
			txTipo.Text = Trim(Strings.Left(Node.Text, InStr(Node.Text, "-") - 1))
			txDenom.Text = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
			txTipo.Enabled = False
			
			' Titles load first, then optResp_Click enables or clears the title frame according to
			' the Tag.
			sCarregaTitulos()
			optResp(Node.Tag).Value = True
			optResp_Click(CShort(Node.Tag))

			frEdicao.Enabled = True
			frEdicao.Caption = "Edita"
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBAlterar, crEnumTBBotaoStatus.crTBHabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBExcluir, crEnumTBBotaoStatus.crTBHabilitado)
			lfLoading = False
		End If
		
	End Sub
	
	Private Sub txDenom_Change() Handles txDenom.Change
		' Only user edits enable Save and Cancel.
		If Not lfLoading Then 
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancelar, crEnumTBBotaoStatus.crTBHabilitado)
		End If
	End Sub
	
	Private Sub txTitulo_Change() Handles txTitulo.Change
		' Only user edits enable the title save button.
		If Not lfLoadTit Then 
			cmdSalvaTit.Enabled = True
		End If
	End Sub
End Class
