' A maintenance screen for question groups: a grid lists the groups read through oGrpQst, and the
' toolbar drives include, save, delete and cancel. Clicking a grid row copies that row into the
' edit fields and sets edit mode, while Include clears the fields and sets inclusion mode. A
' successful save or delete reloads the grid and triggers Cancel, which resets the toolbar and
' clears the panel. lfLoading mutes the description change handler while code fills the boxes, so
' only user typing enables Save and Cancel.
Option Strict Off
Option Explicit On
Friend Class fARGrpQuestao
	Inherits VBLibrary.VB6Form
	
	Dim oGrpQst As New oARGrupoQuestao
	
	''' <summary>
	''' Holds 0 after Cancel, 1 for inclusion and 2 for editing; Save passes it to Salva and uses it
	''' to pick the audit verb.
	''' </summary>
	Dim lfModoEdicao As Short
	''' <summary>
	''' Stays True only while code writes the text boxes, so txDenom_Change ignores those writes.
	''' </summary>
	Dim lfLoading As Boolean
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Clears the fields under lfLoading so the change handler does not re-enable Save, then locks
	''' the panel.
	''' </summary>
	Private Sub sLimpaTela()
		
		lfLoading = True
		txCodGrupo.Text = ""
		txDenom.Text = ""
		frEdicao.Enabled = False
		frEdicao.Caption = "<< >>"
		lfLoading = False
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		
		Dim lcSQL As String = ""
		
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI" 
				
				' Include and Save require the access privilege; Delete below checks the exclusion
				' privilege instead.
				If Not CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalReacQst, CRSegMgr80.crEnumPrivilegios.crPrvACESSO, 0) Then Return 
				lfModoEdicao = 1
				frEdicao.Enabled = True
				frEdicao.Caption = "Inclusão"
				
				txCodGrupo.Text = ""
				' The code box is enabled only here; the grid click disables it, so an edited
				' group keeps its key.
				txCodGrupo.Enabled = True
				txDenom.Text = ""
				txCodGrupo.SetFocus()
				
			Case "EDITA" 
				
			Case "SALVA" 
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalReacQst, CRSegMgr80.crEnumPrivilegios.crPrvACESSO, 0) Then Return 
				
				' The code is checked before the description, and focus goes to the first empty
				' field.
				If Trim(txCodGrupo.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txCodGrupo.SetFocus()
					Return 
				End If
				
				If Trim(txDenom.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
					txDenom.SetFocus()
					Return 
				End If
				
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				With oGrpQst
					.CodGrupo = txCodGrupo.Text
					.Denominacao = txDenom.Text
					Call .BuscaChave()
					Call .Salva(lfModoEdicao)
					' Retorno above 2 is shown as a message code; 0 to 2 count as success, so they
					' are audited and the grid is reloaded.
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					Else
						CR77Lib.oAudit.CR_Registra("Avaliação de Reação/Grupo de Questões/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Grupo: " & txCodGrupo.Text)
						Call sMostraTela()
						Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
					End If
				End With
				
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				
			Case "EXCLUI" 
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalReacQst, CRSegMgr80.crEnumPrivilegios.crPrvEXCLUSAO, 0) Then Return 
				
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Lists the questions that still reference this group; quotes are doubled so a
				' code containing an apostrophe stays inside the SQL literal.
				lcSQL = "SELECT qarCodQuestao FROM TRN_AVALREACAO_QUESTAO"
				lcSQL = lcSQL & " WHERE qarCodGrupo='" & Replace(txCodGrupo.Text, "'", "''") & "'"
				
				' Deletion proceeds only when this check returns 0 and the user answers Yes.
				If CR77Lib.oModObj.CR_fNaoPodeExcluir(lcSQL, "Cadastro de Questões") = 0 Then
					If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
						With oGrpQst
							.CodGrupo = txCodGrupo.Text
							Call .Exclui()
							If .Retorno = 0 Then
								CR77Lib.oAudit.CR_Registra("Avaliação de Reação/Grupo de Questões/Exclui/Grupo: " & txCodGrupo.Text)
								Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
								Call sMostraTela()
							End If
						End With
					End If
				End If
				
			Case "CANCELA" 
				
				' After Cancel, Include is the only button left enabled.
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crStatusDesabilitado)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusDesabilitado)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusDesabilitado)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crStatusDesabilitado)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crStatusAbilitado)
				lfModoEdicao = 0
				
				Call sLimpaTela()
				
			Case Else
				
		End Select
		
' Both the normal end and the error handler pass through here, so the hourglass is always reset.
Sair: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sair
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 45
		Me.Left = 45
		
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("1222200")
		
		With oGrpQst
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		With grGrupo
			.FixedCols = 0
			.FixedRows = 1
			.Cols = 2
			' Fills the visible area with rows of 230 units each; a height of 2300 gives 10 rows,
			' the header plus 9 blank.
			.Rows = CInt(.Height / 230)
			.Row = 0
			.Col = 0
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 450
			.Text = "Cód."
			.Col = 1
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			' Column 1 takes the width left after the 450-unit code column and a 330-unit margin.
			.ColWidth(1) = CInt(.Width - 450 - 330)
			.Text = "Denominação"
		End With
		
		Call sMostraTela()
		
	End Sub
	
	Private Sub sMostraTela()
		
		On Error GoTo Trata_Erro
		
		Dim liLinha As Short
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With grGrupo
			' Dropping to 1 row discards the old contents before the blank rows are restored.
			.Rows = 1
			.Rows = CInt(.Height / 230)
		End With
		
		With oGrpQst
			.TotalSet = True
			.OrdemSet = 0
			Call .MontaSet()
			liLinha = 1
			' Retorno 0 means a record is current; LeProximo advances, and the loop stops on any
			' other value.
			Do While .Retorno = 0
				With grGrupo
					.Row = liLinha
					.Col = 0
					.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
					.Text = oGrpQst.CodGrupo
					.Col = 1
					.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
					.Text = oGrpQst.Denominacao
				End With
				liLinha = liLinha + 1
				' Adds a row whenever the next index passes the last row: with 10 rows, filling
				' row 9 makes liLinha 10, so Rows becomes 11.
				If liLinha > grGrupo.Rows - 1 Then
					grGrupo.Rows = liLinha + 1
				End If
				Call .LeProximo()
			Loop 
		End With
		
Sair: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
		Resume Sair
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
	End Sub
	
	Private Sub grGrupo_Click() Handles grGrupo.Click
		
		With grGrupo
			.Col = 0
			' A blank code cell, as in the padding rows, acts like Cancel.
			If .Text = "" Then
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
				Exit Sub
			End If
			
			lfLoading = True
			txCodGrupo.Text = .Text
			.Col = 1
			txDenom.Text = .Text
			lfLoading = False
			
		End With
		
		' Delete and Edit are enabled now, but Save waits until the description is changed.
		lfModoEdicao = 2
		frEdicao.Enabled = True
		frEdicao.Caption = "Edição"
		txCodGrupo.Enabled = False
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crStatusAbilitado)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crStatusAbilitado)
		
	End Sub
	
	Private Sub txDenom_Change() Handles txDenom.Change
		
		' Only user edits reach here, so Save and Cancel light up only after the user types.
		If lfLoading Then Exit Sub
		
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusAbilitado)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusAbilitado)
		
	End Sub
	
End Class
