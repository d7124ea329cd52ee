Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

''' <summary>
''' Lists grading concepts in a flex grid and runs toolbar actions to add, edit, delete and print
''' them. sMontaGrid fills the grid from the shared oConceito instance, which the save and delete
''' paths reuse. A grid click copies the row's code, category and name into the shared T_TRN fields.
''' The edit paths then copy minimum, maximum and interpretation and open fConceitoEdita modally.
''' When T_TRN.T_Retorno comes back true, the T_TRN values are saved through oConc, audited, and the
''' grid is rebuilt. Privilege checks need the key set in Form_Load, so Form_Load must run before
''' any toolbar action.
''' </summary>
Friend Class f76Conceitos
	Inherits VBLibrary.VB6Form
	
	
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Shared record object. It is the read cursor in sMontaGrid and the target of Salva and
	''' Exclui. Rebuilding the grid overwrites its fields, so every save first reloads all fields
	''' from T_TRN.
	''' </summary>
	Private oConc As New oConceito
	''' <summary>
	''' Privilege key taken from T_TRN.T_Priv.CadConceito in Form_Load; it stays empty until then.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	
	
	''' <summary>
	''' Dispatches on the button key. Any runtime error jumps to Trata_Erro, which shows the error
	''' and resumes at TrataFim so the hourglass pointer is always reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		Dim WDENT As String = ""
		
		Select Case button.Key
			Case "SAI" 
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI" 
				
				'Verifica se usuario tem privilegio para inclusao
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEP_Alteracao, 0) Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Mode 1 is set for inclusion and 0 for editing. The dialog is shown modally, so
				' the lines after it run only once the dialog has closed.
				T_TRN.T_ModoOperacao = 1
				fConceitoEdita.Show(1, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				
				Me.Refresh()
				' A false T_Retorno means nothing to save. Exit Select still reaches TrataFim,
				' which resets the pointer.
				If Not T_TRN.T_Retorno Then Exit Select
				Dim loClass As oConceito = oConc
				With loClass
					.CodConceito = T_TRN.T_conCodConceito
					.Categoria = T_TRN.T_conCateg
					.Denominacao = T_TRN.T_conDenominacao
					.NotaMinima = T_TRN.T_conMinimo
					.NotaMaxima = T_TRN.T_conMaximo
					.IntervaloNotas = T_TRN.T_conIntervalo
					Call .Salva(1)
					' A Retorno above 2 is shown as an error message. Only 0 is audited and
					' refreshes the grid, so 1 and 2 do neither.
					If .Retorno > 2 Then
						Call oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then 
						Call oAudit.CR_Registra("Conceitos/Inclui/Cód.:" & T_TRN.T_conCodConceito)
						Call sMontaGrid()
					End If
				End With
				' Clears only the local alias; oConc itself stays alive for later calls.
				loClass = Nothing
				
			Case "EDITA" 
				
				' An empty column 0 means no concept row is selected. Clicking Cancel puts the
				' toolbar back in its no-selection state.
				Grid1.Col = 0
				If Grid1.Text = "" Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
					Exit Sub
				End If
				
				'Verifica se usuario tem privilegio para altera?o
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEP_Alteracao, 0) Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
					Exit Sub
				End If
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Code, category and name are already in T_TRN from Grid1_Click, so only columns 3
				' to 5 are read here. Val parses the formatted text, for example "10.00" becomes
				' 10.
				Grid1.Col = 3 : T_TRN.T_conMinimo = Val(Grid1.Text)
				Grid1.Col = 4 : T_TRN.T_conMaximo = Val(Grid1.Text)
				Grid1.Col = 5 : T_TRN.T_conIntervalo = CStr(Grid1.Text)
				
				T_TRN.T_ModoOperacao = 0
				fConceitoEdita.Show(1, Nothing)
				Call VBLibrary.VB6Methods.DoEvents6()
				
				If T_TRN.T_Retorno Then
					Dim loClass As oConceito = oConc
					With loClass
						.CodConceito = T_TRN.T_conCodConceito
						.Categoria = T_TRN.T_conCateg
						.Denominacao = T_TRN.T_conDenominacao
						.NotaMinima = T_TRN.T_conMinimo
						.NotaMaxima = T_TRN.T_conMaximo
						.IntervaloNotas = T_TRN.T_conIntervalo
						Call .Salva(2)
						If .Retorno > 2 Then
							Call oErr.CR_Msg(.Retorno, 16, "Salva")
						ElseIf .Retorno = 0 Then 
							Call oAudit.CR_Registra("Conceitos/Edita/Cód.:" & T_TRN.T_conCodConceito)
							Call sMontaGrid()
						End If
					End With
					loClass = Nothing
				End If
				
				' Runs whatever the save result was, so the toolbar always leaves edit mode.
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
				
			Case "EXCLUI" 
				'Verifica se usuario tem privilegio para exclusao
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEP_Exclusao, 0) Then Exit Sub
				' The toolbar is reset before the checks below, so edit and delete stay disabled
				' even if the deletion is later abandoned.
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEDITA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSALVA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUI, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIMPRIME, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
				' Only category 0 is checked for use in TRN_EVENTO_PARTICIP. Quotes in the code
				' are doubled so the SQL literal stays intact.
				If T_TRN.T_conCateg = 0 Then
					WDENT = "SELECT evpConceito FROM TRN_EVENTO_PARTICIP"
					WDENT = WDENT & " WHERE evpConceito='" & Replace(T_TRN.T_conCodConceito, "'", "''") & "'"
					If oModObj.CR_fNaoPodeExcluir(WDENT, "Inscrição") Then Exit Sub
				End If
				
				' Any answer other than vbYes aborts the deletion.
				If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Exclui receives only the code and the category.
				With oConc
					.CodConceito = T_TRN.T_conCodConceito
					.Categoria = T_TRN.T_conCateg
					Call .Exclui()
					If .Retorno = 0 Then
						Call oAudit.CR_Registra("Conceitos/Exclui/Cód.:" & T_TRN.T_conCodConceito)
						Call sMontaGrid()
					End If
				End With
				
			' Returns the toolbar to the no-selection state, where only include and print are
			' enabled.
			Case "CANCELA" 
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSALVA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEDITA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUI, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIMPRIME, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
				
			Case "IMPRIME" 
				'Verifica se usuario tem privilegio para impress?o
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEP_Impressao, 0) Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Logs the report in with the stored connection credentials and passes the company
				' name as a formula, with quotes doubled. A false result from Action(1) shows the
				' report's own error code and message.
				Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
				Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.ReportFileName = CR_f76MontaNomeExterno("rtconc", False, 0)
				If Not Report1.Action(1) Then
					Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
				End If
		End Select
		
' Both the normal path and Trata_Erro end here.
TrataFim: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume TrataFim
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		
		' Replaces the instance created by the field initializer before the preview settings are
		' applied.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		' Carrega imagens e botoes da Barra de Tarefas / Icones
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("1222201")
		
		lsUsrPrivInd = T_TRN.T_Priv.CadConceito
		
		Me.Top = 45
		Me.Left = 45
		' The connection must be set before sMontaGrid calls MontaSet at the end of this load.
		oConc.BD = HSIS.BDConexao
		
		' Sizes the grid to its height at 230 units per row, so a height of 4600 gives 20 rows.
		' sMontaGrid later recomputes this using 235.
		Grid1.Rows = CInt(Grid1.Height / 230)
		Grid1.Cols = 6
		Grid1.set_ColWidth(0, 850)
		Grid1.set_ColWidth(1, 800)
		Grid1.set_ColWidth(2, 1350)
		Grid1.set_ColWidth(3, 1100)
		Grid1.set_ColWidth(4, 1100)
		Grid1.set_ColWidth(5, 3000)
		Grid1.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		Grid1.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		Grid1.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		Grid1.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		Grid1.set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		Grid1.set_FixedAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		
		' Row 0 is the header; data rows start at row 1.
		Grid1.Row = 0
		Grid1.Col = 0 : Grid1.Text = "Código"
		Grid1.Col = 1 : Grid1.Text = "Escala"
		Grid1.Col = 2 : Grid1.Text = "Conceito"
		Grid1.Col = 3 : Grid1.Text = "Mínimo"
		Grid1.Col = 4 : Grid1.Text = "Máximo"
		Grid1.Col = 5 : Grid1.Text = "Interpretação"
		
		Call sMontaGrid()
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		Report1 = Nothing
	End Sub
	
	''' <summary>
	''' Loads the clicked row into T_TRN and enables edit, delete and cancel. A separator row has
	''' dashes in column 0, so it passes the empty check; its category text matches no case, which
	''' leaves T_conCateg unchanged.
	''' </summary>
	Private Sub Grid1_Click() Handles Grid1.Click
		
		Grid1.Col = 0
		If Grid1.Text = "" Then
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
			Exit Sub
		End If
		
		'Carrega o IND escolhido
		T_TRN.T_conCodConceito = Grid1.Text
		
		Grid1.Col = 1
		Select Case Grid1.Text
			' Reverses the number-to-text mapping that sMontaGrid applies through T_TRN.vCateg.
			Case "APRV" : T_TRN.T_conCateg = 0
			Case "AVAL" : T_TRN.T_conCateg = 1
			Case "AVL1" : T_TRN.T_conCateg = 2
			Case "AVL2" : T_TRN.T_conCateg = 3
			Case "AVL3" : T_TRN.T_conCateg = 4
			Case "DIAG" : T_TRN.T_conCateg = 5
		End Select
		
		Grid1.Col = 2 : T_TRN.T_conDenominacao = Grid1.Text
		
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEDITA, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSALVA, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUI, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
	End Sub
	
	''' <summary>
	''' Same edit sequence as the EDITA button, reached by double-clicking a row.
	''' </summary>
	Private Sub Grid1_DblClick() Handles Grid1.DblClick
		
		Grid1.Col = 0
		If Grid1.Text = "" Then
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
			Exit Sub
		End If
		
		'Verifica se usuario tem privilegio para altera?o
		If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEP_Alteracao, 0) Then
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
			Exit Sub
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Grid1.Col = 3 : T_TRN.T_conMinimo = Val(Grid1.Text)
		Grid1.Col = 4 : T_TRN.T_conMaximo = Val(Grid1.Text)
		Grid1.Col = 5 : T_TRN.T_conIntervalo = CStr(Grid1.Text)
		
		T_TRN.T_ModoOperacao = 0
		fConceitoEdita.Show(1, Nothing)
		Call VBLibrary.VB6Methods.DoEvents6()
		
		If T_TRN.T_Retorno Then
			' This handler is installed only here, so it covers just the save block.
			On Error GoTo Trata_ErroDBLClick
			Dim loClass As oConceito = oConc
			With loClass
				.CodConceito = T_TRN.T_conCodConceito
				.Categoria = T_TRN.T_conCateg
				.Denominacao = T_TRN.T_conDenominacao
				.NotaMinima = T_TRN.T_conMinimo
				.NotaMaxima = T_TRN.T_conMaximo
				.IntervaloNotas = T_TRN.T_conIntervalo
				Call .Salva(2)
				If .Retorno > 2 Then
					Call oErr.CR_Msg(.Retorno, 16, "Salva")
				ElseIf .Retorno = 0 Then 
					Call oAudit.CR_Registra("Conceitos/Edita/Cód.:" & T_TRN.T_conCodConceito)
					Call sMontaGrid()
				End If
			End With
			loClass = Nothing
		End If
		
TrataFimDBLClick: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_ErroDBLClick: 
		' The handler resets the pointer itself and the Sub then ends without a Resume.
		Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Rebuilds the grid from oConc. Setting Rows to 1 drops the old data rows before the grid is
	''' resized to fit its height.
	''' </summary>
	Private Sub sMontaGrid()
		On Error GoTo Trata_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With Grid1
			.Rows = 1
			.Rows = CInt(.Height / 235)
		End With
		
		Dim Ind As Short
		Dim loConcHist As Short
		Dim lo As oConceito = oConc
		With lo
			.TotalSet = True
			' ## FONTE DE DADOS ###
			Call .MontaSet()
			' A nonzero Retorno from MontaSet disables printing and leaves the grid with only
			' empty rows.
			If .Retorno <> 0 Then
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIMPRIME, CRToolBar80.crEnumTBBotaoStatus.crDESABILIT)
				GoTo TrataFim
			Else
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIMPRIME, CRToolBar80.crEnumTBBotaoStatus.crHABILITA)
			End If
			
			Ind = 1
			' Starts from the first record's category, so no separator row is drawn before the
			' first group.
			loConcHist = .Categoria
			
			While .Retorno = 0
				Grid1.Row = Ind
				Grid1.Col = 0
				' On a category change, a dash row is written without calling LeProximo, so the
				' same record fills the next row. For example, categories 0, 0, 1 produce record,
				' record, dashes, record. The loop stops once LeProximo sets Retorno to a nonzero
				' value.
				If .Categoria <> loConcHist Then
					loConcHist = .Categoria
					Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
					Grid1.Col = 1 : Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
					Grid1.Col = 2 : Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
					Grid1.Col = 3 : Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
					Grid1.Col = 4 : Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
					Grid1.Col = 5 : Grid1.Text = VBLibrary.VB6Methods.String6(50, "-")
				Else
					Grid1.Text = .CodConceito
					Grid1.Col = 1 : Grid1.Text = T_TRN.vCateg(.Categoria)
					Grid1.Col = 2 : Grid1.Text = .Denominacao
					' Values are shown with two decimals, so 7.5 is displayed as "7.50".
					Grid1.Col = 3 : Grid1.set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter) : Grid1.Text = VBLibrary.VB6Methods.Format6(.NotaMinima, "#,##0.00", 0, 0)
					Grid1.Col = 4 : Grid1.set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter) : Grid1.Text = VBLibrary.VB6Methods.Format6(.NotaMaxima, "#,##0.00", 0, 0)
					Grid1.Col = 5 : Grid1.Text = .IntervaloNotas
					Call .LeProximo()
				End If
				Ind = Ind + 1
				' Keeps a row available at the next index. With 20 rows, Ind reaching 20 grows the
				' grid to 21 rows.
				If Ind > Grid1.Rows - 1 Then Grid1.Rows = Ind + 1
			End While
			lo = Nothing
		End With
		
TrataFim: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		' The return value of CR_TrataErros goes into Ind and is not used afterwards.
		Ind = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		Resume TrataFim
	End Sub
	
	
End Class
