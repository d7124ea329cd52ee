' Shows one employee's training history. After a person is picked in the CRMATR1 selector,
' sMostraTreinamentos reads the records of oHstTrn to build a tree of courses and their sessions,
' and sums cost and hours into planned, extra and total labels. Clicking a session node reuses the
' same oHstTrn object to query that session and list its dates, lotação and the skills trained.
' Form_Load must give oHstTrn its database connection before either query runs. A cancelled
' selection clears the tree, the list and the totals.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class fHistTreinam
    Inherits VBLibrary.VB6Form
	Dim lfLoading As Short
	Dim lsCodLotAtual As String = ""
	Dim lsNomeLotac As String = ""
	Dim llCodPessoa As Integer 'Pessoa posicionada.
	Dim liNroFilial As Short
	Dim lsNomePessoa As Object
	''' <summary>
	''' The tree build and the node-click query both use this object. Each sets its own filter
	''' properties before querying, so the filters and current record are whatever the last query
	''' left.
	''' </summary>
	Dim oHstTrn As New o76HistTreinamem

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Rebuilds the whole tree from scratch for llCodPessoa and refills the six total labels. Any
	''' error is reported once, and the cursor is then restored at L_Exit.
	''' </summary>
	Private Sub sMostraTreinamentos()
        Dim lrTotalCusto, lrTotalCH As Double
		Dim lrExtraCusto, lrExtraCH As Double

		On Error GoTo L_Erro
		
		'Pesquia sobre Dados Cadastrais da Pessoa.
		Dim lsNomeTitElem, lsCodCursoAnt, lsCodEventoAnt As String
		
		lsNomeTitElem = "Treinamentos para " & lsNomePessoa
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		'Inicializa TreeView
		With TVTrein
			.Nodes.Clear()
			.Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDITrein.ImageList1
            ' The node with key "Root" is the parent of every course node. Having no Parent is how
            ' TVTrein_NodeClick recognises and ignores it.
            With .Nodes.Add(, , "Root", lsNomeTitElem, 0, 0)
                .Image = 10
                .Expanded = True
            End With
		End With
		
		lsCodCursoAnt = ""
		lsCodEventoAnt = ""
		lrTotalCusto = 0
		lrTotalCH = 0
		
		With oHstTrn
			.CodPessoa = llCodPessoa
			.TotalSet = True 'True = Não considera filtro por setores do usuário.
			.MontaSet()
			
			' The loop reads records until Retorno becomes nonzero. LeProximo at the bottom moves
			' to the next record, so it has to stay the last step.
			Do While .Retorno = 0
				
				' Grouping relies on rows arriving ordered by course, then session. A course code
				' that reappears later would add the key "CRS…" a second time, and the TreeView
				' would raise a duplicate-key error that ends in L_Erro.
				If lsCodCursoAnt <> .CodCurso Then
					lsNomeTitElem = .CodCurso & "-" & oTRNObj.TRN_fGetNomeCurso(.CodCurso)
                    With TVTrein.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "CRS" & .CodCurso, lsNomeTitElem, 0, 0)
                        .Tag = oHstTrn.CodCurso
                        .Image = 7
                        lsCodCursoAnt = oHstTrn.CodCurso
                        ' Clearing this guarantees that the first session of a new course gets its
                        ' own node, even when its code matches the last session of the previous
                        ' course.
                        lsCodEventoAnt = ""
                    End With
				End If
				
				If lsCodEventoAnt <> .CodEvento Then
					lsNomeTitElem = .CodEvento & "-" & oTRNObj.TRN_fGetNomeEvento(.CodCurso, .CodEvento)
					' The key joins course and session codes so the same session code under two
					' courses stays distinct, e.g. course "10", session "3" gives "EVE10|3".
					With TVTrein.Nodes.Add("CRS" & .CodCurso, MSComctlLib.TreeRelationshipConstants.tvwChild, "EVE" & .CodCurso & "|" & .CodEvento, lsNomeTitElem, 0, 0)
						.Tag = oHstTrn.CodEvento
						.Image = 8
						lsCodEventoAnt = oHstTrn.CodEvento
					End With
				End If
				
				' Each record adds to the totals, so a person with no records ends with 0 cost and
				' 0 hours.
				lrTotalCusto = lrTotalCusto + .Custo
				lrTotalCH = lrTotalCH + .CargaHoraria
				
				.LeProximo(0)
			Loop 
			
			If .CalcValoresAcompIndiv(llCodPessoa, lrExtraCusto, lrExtraCH) = True Then
				lblCustoPln.Caption = VB6Methods.Format6(lrExtraCusto, Nothing, 0, 0)
				lblCHPln.Caption = CStr(lrExtraCH)
			End If
			
			' The planned figures are always shown with two decimals from whatever lrExtraCusto
			' and lrExtraCH hold after the call. They stay 0 if nothing fills them.
			lblCustoPln.Caption = VB6Methods.Format6(lrExtraCusto, "#,##0.00", 0, 0)
			lblCHPln.Caption = CStr(lrExtraCH)
			
			' The extra figure is the total minus the planned part. For example, a total of 1500
			' with 1000 planned shows "500.00".
			lblCustoExtra.Caption = VB6Methods.Format6(lrTotalCusto - lrExtraCusto, "#,##0.00", 0, 0)
			lblCHExtra.Caption = CStr(lrTotalCH - lrExtraCH)
			
			lblCustoTot.Caption = VB6Methods.Format6(lrTotalCusto, "#,##0.00", 0, 0)
			lblCHTot.Caption = CStr(lrTotalCH)
		End With 
		
L_Exit: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
		Resume L_Exit
	End Sub
	
	Private Sub cmdOK_Click()
		VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim Reply As Short
		
		'  Deve ser tratado no Crmatr.ctl conforme o valor de Tipo.
		Reply = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
	End Sub
	
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		' Pending window events are processed first, before the tree is rebuilt or cleared.
		VB6Methods.DoEvents6()
		
		If Status Then
			liNroFilial = CRMATR1.CR_oNroFilial
			llCodPessoa = CRMATR1.CR_oCodPessoa
			lsNomePessoa = CRMATR1.CR_oNomePessoa
			
			sMostraTreinamentos()
		Else
			' A value of -1 marks that no person is selected. Every display field and the name are
			' blanked so nothing from the previous person remains.
			llCodPessoa = -1
			TVTrein.Nodes.Clear()
			List1.Clear()
			lblCustoPln.Caption = ""
			lblCustoExtra.Caption = ""
			lblCustoTot.Caption = ""
			lblCHPln.Caption = ""
			lblCHExtra.Caption = ""
			lblCHTot.Caption = ""
			lsNomePessoa = ""
		End If
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L_Erro
		
		' Only the "SAI" key is handled. Any other button does nothing.
		Select Case button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
		End Select
		
L_Exit: 
		Exit Sub
		
L_Erro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L_Exit
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		Me.Left = 45
		Me.Top = 45
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("000000")
		
		With oHstTrn
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		' This flag stays True if starting the selector fails. In that case the form unloads
		' itself instead of waiting for a selection.
		lfLoading = True
		
		'Inicializa cadastro
		With CRLibMatric.MATRIC
			.Cadastro = CRSelMat80.crEnumTipoCadastro.tpEmpregado
			.Pessoa = CRSelMat80.crEnumTipoPessoa.tpFisica
			.Situacao = CRSelMat80.crEnumUltimaSituacao.tpTodasSituacoes
			.PermiteSelecao = True
		End With
		If CR_fStartMATRIC(CRMATR1) Then
			lfLoading = False
		Else
			VB6Methods.Unload6(Me)
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
	End Sub
	
	'------------------------------------
	'Treeview Esquerda
	'------------------------------------
	Private Sub TVTrein_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVTrein.NodeClick
		Dim lsNomeTitElem, lsDescrProvEvento As String
		
		On Error GoTo L_Erro
		
		List1.Clear()
		
		'-----------------------------------------------------------------------------------
		'Evitar tratar o evento Click - quando acontece o dblClick.  Foi falha no DblClick
		'ocorreu o Click e NAO deve ser tratado.
		'-----------------------------------------------------------------------------------
		If Node.Parent Is Nothing Then Exit Sub
		
		' Only session nodes trigger a query. Clicking a course node just leaves List1 empty.
		If VB.Left(Node.Key, 3) = "EVE" Then
			Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
			
			With oHstTrn
				.CodEmpresa = P_EmpCurso
				.CodPessoa = llCodPessoa
				' The course code comes from the parent course node's Tag, and the session code
				' from this node's Tag. Both were stored when the tree was built.
				.CodCurso = CStr(Node.Parent.Tag)
				.CodEvento = CStr(Node.Tag)
				
				.BuscaHCTreinadas()
				
				List1.AddItem("------- Dados do Evento --------", -1)
				lsNomeTitElem = oTRNObj.TRN_fGetDatasEvento(.CodCurso, .CodEvento)
				List1.AddItem("Data   : " & CStr(lsNomeTitElem), -1)
				List1.AddItem("Lotação:" & CStr(.CodLotacao) & "-" & oModObj.CR_fGetNomeLotacao(P_EmpLotac, .CodLotacao), -1)
				List1.AddItem("H/C treinadas:", -1)

				' Each record of BuscaHCTreinadas is one skill trained in the session. It produces
				' a skill line followed by a cost and hours line.
				Do While .Retorno = 0
					lsNomeTitElem = "   " & Trim(CStr(.CodHabilConhecim)) & "-" & oModObj.CR_fGetDescrCarac("HABILID", (.CodHabilConhecim))
					List1.AddItem(lsNomeTitElem, -1)
					
					'Verifica se há previsão de treinamento em plano de capacitação
					lsDescrProvEvento = "(PL.:" & CStr(.CodPlanoCapacitacao) & " " & CStr(.VersaoPlano) & "." & CStr(.RevisaoPlano) & ")"
					
					'Verifica se curso compoe o orçamento:
					'S - Se sim, verifica se o curso (plano)
					'N - Se sim, verifica se o curso (plano)
					If .Custo > 0 Then
						' Cost above zero marks the training as "Orçamento" when it is valid for
						' the plan, or otherwise as "Suplemento". With zero cost, no plan note is
						' shown at all.
						If .TreinValidoParaPlano Then
							lsDescrProvEvento = lsDescrProvEvento & " - Orçamento"
						Else
							lsDescrProvEvento = lsDescrProvEvento & " - Suplemento"
						End If
					Else
						lsDescrProvEvento = ""
					End If
					
					List1.AddItem("        Custo: " & CStr(VB6Methods.Format6(.Custo, "#,##0.00", 0, 0)) & "  CH: " & .CargaHoraria & "  " & lsDescrProvEvento, -1)
					
					.LeProximo(0)
				Loop 
			End With 
		End If
		
L_Exit: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Seleção")
		Resume L_Exit
	End Sub
End Class
