' Handles this form's side of a training-plan detail screen: it sets up the shared picklist PL1
' for each lookup button, enrolls the people selected in List2 into a course event, saves one
' plan-detail row per person and skill, and reacts to the toolbar. Form_Load must run first,
' because it copies the connection and database class into PL1, oEve, oEvePart, oHabil,
' oPlnCapDet, oHstTrn and oHblCrg. The methods share liModoOper, lsCodEmpresa and the plan values
' held in the T_pcp variables. sSetModOper switches the controls between mode 0 (cleared), mode 1
' (skill entry) and mode 2 (skill entry locked), and saving moves the form to mode 1.
Imports VBLibrary.VB6Methods
Partial Friend Class f77PlanoCapDetalhe
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Fills PL1 for the pressed lookup button and opens it with Ativa at the end. The include
	''' privilege is checked before anything else, so a denied user sees no change. Several indexes
	''' share one lookup: 0, 3 and 11 list positions, 2, 5, 8 and 9 list skills, and 4, 6, 7 and 10
	''' list units.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)
		
		Dim lsWhere As String
		lsWhere = ""
		
		If Not CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivPosInclui, 0) Then
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.Indice = Index
		' Tipo is reset to 0 on every click, so the 12 set by the registration lookup does not
		' carry over to the other lookups.
		PL1.Tipo = 0
		
		Select Case Index
			Case 0, 3, 11 'Cargos
				PL1.Titulo = "Cargos"
				PL1.Campo1 = "CodCargo"
				PL1.Campo2 = "Denominacao"
				PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "' AND Habilitado =0"
				
				' When position codes are numeric, a text sort would put "10" before "9", so the
				' code is cast to a number using the syntax for BDClasse: 0 uses Val, 1 uses
				' TO_NUMBER, 2 to 4 use Cast as int, and any other value falls back to TO_NUMBER.
				If oModObj.CR_f76CodCargoNumerico = True Then
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
				End If
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				
			Case 1 
                ' Matrículas 
                If cbFilial.ListCount = 0 Then
					Call oErr.CR_Msg(134, 16, "Crítica")
					MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
					Exit Sub
				End If
				
				If fCriticaArgOpc() = False Then
					Exit Sub
				End If
				
				PL1.Tipo = 12
				lfDemitido = True
				
				' Opc chooses the source. 0 lists every external registration of lsCodEmpresa. 1
				' joins PESSOA_FIS_FUNC and filters on the chosen position code. 2 joins
				' PESSOA_FUNC and filters on txCodLotacao. Single quotes typed in the text boxes
				' are doubled before they go into the SQL.
				Select Case Opc
					Case 0
						lsWhere = "MATRICULA_EXTERNA"
						lsWhere = lsWhere & " WHERE mteCodEmpresa='" & lsCodEmpresa & "'"
						
					Case 1 
						lsWhere = "MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
						lsWhere = lsWhere & " WHERE mteCodPessoa=pffCodPessoa"
						lsWhere = lsWhere & " AND mteCodEmpresa='" & lsCodEmpresa & "'"
						lsWhere = lsWhere & " AND pffCodCargo='" & Replace(Me.txSelCodCargo.Text, "'", "''") & "'"
						
					Case 2
						lsWhere = "MATRICULA_EXTERNA,PESSOA_FUNC"
						lsWhere = lsWhere & " WHERE mteCodPessoa=pfuCodPessoa"
						lsWhere = lsWhere & " AND mteCodEmpresa='" & lsCodEmpresa & "'"
						lsWhere = lsWhere & " AND pfuCodLotacao='" & Replace(txCodLotacao.Text, "'", "''") & "'"
				End Select
				
				' A liNroFilial of 0 adds no branch filter, so registrations from every branch are
				' listed.
				If liNroFilial <> 0 Then
					lsWhere = lsWhere & " AND mteNroFilial=" & liNroFilial
				End If
				
				lsWhere = lsWhere & " AND mteCodAgrupMatr='" & lsCodAgrupMatr & "'"
				lsWhere = lsWhere & " AND mteCandidato=0"
				
				' In mode 1 the lookup leaves out rows whose last situation is '3', and lfDemitido
				' becomes False before it is passed to CR_fGetMatrInicial.
				If liModoOper = 1 Then
					lfDemitido = False
					lsWhere = lsWhere & " AND mteUltSituacao<>'3'"
				End If
				
				PL1.Titulo = "Matrículas"
				PL1.Campo1 = "mteNroMatrExterno"
				PL1.Campo2 = "mteNomeExtenso"
				PL1.Sql = lsWhere
				PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
				PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
				' The second argument is 0 when P_InsNumMatr is 1 and liNroFilial otherwise. For
				' example, with P_InsNumMatr = 2 and branch 5, the call receives 5 and 5.
				PL1.MatrInicial = oModObj.CR_fGetMatrInicial((CR77LibLogin.HSIS.CodEmpresa), CShort(If(P_InsNumMatr <> 1, liNroFilial, 0)), liNroFilial, lsCodAgrupMatr, 0, lfDemitido)
				
			Case 2, 5, 8, 9 'Habilidades Competências
				PL1.Tipo = 0
				PL1.Titulo = "Habilidades Conhecimentos"
				PL1.Campo3 = "cadCodGrupoFator"
				PL1.Campo1 = "cadCodDetAssunto"
				PL1.Campo2 = "cadDenominacao"
				PL1.TituloCol3 = "Grupo Competência"
				PL1.TituloCol1 = "Código Fator"
				PL1.TituloCol2 = "Denominação"
				PL1.Sql = "HABILID"
				' Here Sql is the bare name "HABILID", and the two order values are column lists
				' without ORDER BY that sort by factor group first.
				PL1.SqlOrdAlfa = "cadCodGrupoFator, cadDenominacao ASC"
				PL1.SqlOrdCod = "cadCodGrupoFator, cadCodDetAssunto ASC"

            Case 4, 6, 7, 10 ' Lotações
                PL1.Titulo = "Lotações"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 12 'Eventos
                PL1.Titulo = "Eventos"
				PL1.Campo1 = "eveCodEvento"
				PL1.Campo2 = "eveTituloEvento"
                lsWhere = "TRN_EVENTO WHERE eveCodEmpresa='" & P_EmpCurso & "'"
				lsWhere = lsWhere & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
				PL1.Sql = lsWhere
				PL1.SqlOrdCod = "ORDER BY eveCodEvento ASC"
				PL1.SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"

            Case 13 'Cursos
                ' Picking a course clears the event and disables the event button (index 12),
                ' because the event lookup filters on txCodCurso.
                cmdPList(12).Enabled = False
				txCodEvento.Text = ""
                PL1.Titulo = "Cursos"
				PL1.Campo1 = "crsCodCurso"
				PL1.Campo2 = "crsTituloCurso"
                PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
				PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
				PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

            Case 14 'Cursos/Grupos
                ' When chkGrpCurso is checked the lookup lists course groups from TRN_CURSO_GRUPO;
                ' otherwise it lists enabled courses, as index 13 does.
                If chkGrpCurso.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
					PL1.Tipo = 0
                    PL1.Titulo = "Grupos de Cursos"
					PL1.Campo1 = "CodCursoGrupo"
					PL1.Campo2 = "Denominacao"
                    PL1.Sql = "TRN_CURSO_GRUPO WHERE CodEmpresa='" & P_EmpCurso & "'"
					PL1.SqlOrdCod = "ORDER BY CodCursoGrupo ASC"
					PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				Else
					PL1.Tipo = 0
					PL1.Titulo = "Cursos"
					PL1.Campo1 = "crsCodCurso"
					PL1.Campo2 = "crsTituloCurso"
                    PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
					PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
					PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
				End If
		End Select
		
		PL1.Ativa()
	End Sub

	''' <summary>
	''' When the registration button gets focus, the form returns to mode 0 and the current
	''' registration, name and plan tree are cleared before a new person is chosen.
	''' </summary>
	Private Sub cmdPlist_GotFocus(ByRef Index As Short)
		With Me
			If Index = 1 Then
				Call sSetModOper(0)
				.txMatric.Text = ""
				.lblNome.Caption = ""
				.TVPlanos.Nodes.Clear()
			End If
		End With
	End Sub

	''' <summary>
	''' Enrolls each selected List2 entry in the chosen course and event. Course and event are both
	''' required, and focus is sent to the missing lookup button. sSetEvento is called before the
	''' loop, which then reads oEve.DataInicio and oEve.DataTermino for every person.
	''' </summary>
	Private Sub cmdRegistra_Click() Handles cmdRegistra.Click
		
		Dim liReg As Integer
		Dim siRetu As Short
		Dim lsCodCurso As String
		Dim lsCodEvento As String
		
		lsCodCurso = ""
		lsCodEvento = ""
		
		On Error GoTo Registro_ErrHandler
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		If txCodCurso.Text = "" Then
			MsgBox6("Selecione o Curso!", MsgBoxStyle.Critical, "Crítica")
			Me.cmdPList(13).SetFocus()
			GoTo Registro_ExitHandler
		End If
		
		If txCodEvento.Text = "" Then
			MsgBox6("Selecione o Evento!", MsgBoxStyle.Critical, "Crítica")
			Me.cmdPList(12).SetFocus()
			GoTo Registro_ExitHandler
		End If
		
		Call sSetEvento()
		
		For liReg = 0 To List2.ListCount - 1
			If List2.Selected(liReg) Then
				' The prerequisite result decides what happens. 0 asks for confirmation (message
				' 495), -1 skips the person without a message, and any other value goes on to the
				' date checks.
				siRetu = oTRNObj.TRN_fGetPreReqCurso(P_EmpCurso, txCodCurso.Text, List2.ItemData(liReg))
				If siRetu = 0 Then
                    If CR77Lib.oErr.CR_Msg(495, 36, "Aviso   " & List2.List(liReg)) <> MsgBoxResult.Yes Then
                        Continue For
                    End If
                ElseIf siRetu = -1 Then
                    Continue For
                End If
                ' If either event date is not a valid date, a message is shown and Exit For stops
                ' the loop. People earlier in the list have already been saved, and no one after
                ' them is processed.
                If IsDate6(oEve.DataInicio) And IsDate6(oEve.DataTermino) Then
                    ' Check type 1 finds people on vacation and check type 2 finds dismissal.
                    ' Every confirmation defaults to No (DefaultButton2), so pressing Enter skips
                    ' that person.
                    If oModObj.CR_fPessoaComFeriasRescisao(List2.ItemData(liReg), 1, VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEve.DataInicio), VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEve.DataTermino)) = True Then
                        If MsgBox6("Colaborador em férias! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação   " & List2.List(liReg)) <> MsgBoxResult.Yes Then
                            Continue For
                        End If
                        End If
                        If oModObj.CR_fPessoaComFeriasRescisao(List2.ItemData(liReg), 2, VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEve.DataInicio), VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEve.DataTermino)) = True Then
                        If MsgBox6("Colaborador rescindido ou com rescisão programada! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação   " & List2.List(liReg)) <> MsgBoxResult.Yes Then
                            Continue For
                        End If
                        End If
                        ' A False result means a clash with another event. The message shows
                        ' lsCodCurso and lsCodEvento, which are passed into this call.
                        If Not oTRNObj.TRN_fConsisteDatasEvento(P_EmpCurso, txCodCurso.Text, txCodEvento.Text, oEve.DataInicio, oEve.DataTermino, List2.ItemData(liReg), lsCodCurso, lsCodEvento) Then
                        If MsgBox6("Colaborador com outro curso/evento '" & lsCodCurso & "/" & lsCodEvento & "' programado para o mesmo período! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação   " & List2.List(liReg)) <> MsgBoxResult.Yes Then
                            Continue For
                        End If
                    End If
                Else
                    Call MsgBox6("Evento não possui datas de realização! Registros não efetuados", MsgBoxStyle.Critical, "Crítica")
                    Exit For
                End If
					
                ' Each person who passes every check is saved by oEvePart.Salva(1) with situation
                ' 0, enabled 0 and empty grade and import date, and is then written to the
                ' curriculum.
                With oEvePart
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCodEvento.Text
                    .CodPessoa = List2.ItemData(liReg)
                    .Situacao = 0
                    .Conceito = ""
                    .Habilitado = 0
                    .DataImportacao = ""
                    .Salva(1)
                End With
					
                siRetu = T_f76RegCursoCurriculo(List2.ItemData(liReg), txCodEvento.Text, txCodCurso.Text, 0, "")
            End If
        Next liReg

Registro_ExitHandler: 
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Registro_ErrHandler: 
        ' Any runtime error ends the whole loop. It is reported through CR_TrataErros, and
        ' execution resumes at the exit label so the mouse pointer is reset.
        siRetu = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Registro da Pesquisa")
        Resume Registro_ExitHandler
    End Sub

    ''' <summary>
    ''' Resets the List2 search. lsArgIni becomes 1 when chkOrdem is unchecked and an empty string
    ''' when it is checked. lsArgFim and the argument label are cleared.
    ''' </summary>
    Private Sub cmdRestaura_Click() Handles cmdRestaura.Click
		
		With Me
			If .chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
				Me.lsArgIni = 1
			Else
				Me.lsArgIni = ""
			End If
			
			Me.lsArgFim = ""
			.lblArgum.Caption = ""
			.List2.Clear()
		End With
	End Sub

    ''' <summary>
    ''' Does the same reset for the verification list List3, using chkOrdemVerif, lsArgIniV and
    ''' lsArgFimV.
    ''' </summary>
    Private Sub cmdResturaVerif_Click() Handles cmdResturaVerif.Click
		
		With Me
			If .chkOrdemVerif.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
				Me.lsArgIniV = 1
			Else
				Me.lsArgIniV = ""
			End If
			
			Me.lsArgFimV = ""
			.lblArgumVerif.Caption = ""
			.List3.Clear()
		End With
	End Sub

    ''' <summary>
    ''' Saves one plan-detail row for the current person and skill. It needs the include privilege,
    ''' a registration, a skill code and lsCodLotacao, and it stops at the first one missing. Under
    ''' On Error Resume Next a runtime error does not end the sub.
    ''' </summary>
    Private Sub sSalva()
        Dim lfCondic As Boolean
        On Error Resume Next
        Dim siRetu As Short

        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivPosInclui, 0) = False Then
            Exit Sub
        End If

        If Trim(txMatric.Text) = "" Then
            Call oErr.CR_Msg(190, 16, "Crítica")
            Me.cmdPList(1).SetFocus()
            Exit Sub
        End If

        If Trim(txCodHabil.Text) = "" Then
            Call oErr.CR_Msg(498, 16, "Crítica")
            Me.cmdPList(2).SetFocus()
            Exit Sub
        End If
        If Trim(lsCodLotacao) = "" Then
            Call oErr.CR_Msg(450, 16, "Crítica")
            Exit Sub
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfCondic = False
        ' lfCondic records whether the form was in mode 1 before saving, so that liModoOper can be
        ' set back to 1 after a successful save.
        If liModoOper = 1 Then
            lfCondic = True
        End If

        With oPlnCapDet
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao
            .CodPessoa = llCodPessoa
            .CodHabilConhecimento = txCodHabil.Text
            .Realizado = 0
            .CodLotInicial = lsCodLotPlano
            ' Prioridade is the combo's ListIndex, so "0-Alta" is saved as 0 and "2-Baixa" as 2.
            .Prioridade = cbPrioridade.ListIndex
            ' BuscaChave runs on the filled key before Salva(liModoOper).
            siRetu = .BuscaChave()
            .Salva(liModoOper)

            ' A Retorno of 0 is the only case that is audited and that reloads the plans. For
            ' example, plan "P1", version 2, revision 3 and registration 123 produce "Plano Cap.
            ' Detalhe/Plano:P1-2.3/Matr.:123".
            If .Retorno = 0 Then
                oAudit.CR_Registra("Plano Cap. Detalhe/Plano:" + T_pcpCodPlano + "-" + CStr(T_pcpVersao) + "." + CStr(T_pcpRevisao) + "/Matr.:" & txMatric.Text)
                Call sCarregaPlanos()
                CRTBAR1.CR_SetBarra("000220")
                sSetModOper(1)
                If lfCondic = True Then
                    liModoOper = 1
                End If
                txCodHabil.SetFocus()
            End If
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		
		Dim liReg As Short
		
		With List2
			For liReg = 0 To .ListCount - 1
				.Selected(liReg) = True
			Next liReg
		End With
	End Sub

    Private Sub cmdValores_Click() Handles cmdValores.Click
        fPlanoCapCusto.Show(1, Nothing)
        Call sCalculaTotais()
    End Sub

    ''' <summary>
    ''' Handles the toolbar key: SAI unloads the form, SALVA runs sSalva, and CANCELA sets
    ''' liModoOper to 0 and clears the controls. Any error is shown through CR_ExibeErros, and the
    ''' pointer is reset at Trata_Fim.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "SALVA"
                Call sSalva()

            Case "CANCELA"
                liModoOper = 0
                Call sSetModOper(0)
        End Select

Trata_Fim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Fim
    End Sub

    ''' <summary>
    ''' Prepares the form. The window is centered horizontally under FMDI, every data object gets
    ''' the login connection and database class, and the plan values are shown on the status bar.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Dim lsTmp As String
        lsTmp = ""
		
		Call setaHelpContextID(Me)
		
		Icon = FMDI.Icon
		Top = 1200
		Left = (FMDI.Width - Width) / 2
		
		stBar_Control.Width = Width / 15 - 1
		
		CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("000220")
		
		' *** Setando as propriedades da PickList
		With PL1
			.DBClasse = (CR77LibLogin.HSIS.BDClasse)
			.DBConexao = (CR77LibLogin.HSIS.BDConexao)
		End With
		
		cmdValores.Enabled = False
		OrcamTotal = T_pcpOrcamento
		
		' *** Prioridades
        With cbPrioridade
            .AddItem("0-Alta")
            .AddItem("1-Média")
            .AddItem("2-Baixa")
        End With
        ' A ListIndex of -1 leaves no priority selected until the user picks one.
        cbPrioridade.ListIndex = -1

		lblCursoCargo.Caption = ""
		
		With oEve
			.BDConexao = (CR77LibLogin.HSIS.BDConexao)
			.BDClasse = (CR77LibLogin.HSIS.BDClasse)
		End With
		With oEvePart
			.BD = (CR77LibLogin.HSIS.BDConexao)
			.TipoBanco = (CR77LibLogin.HSIS.BDClasse)
		End With
		With oHabil
			.BD = (CR77LibLogin.HSIS.BDConexao)
			.TipoBanco = (CR77LibLogin.HSIS.BDClasse)
		End With
		
		With stBar
			.Panels.Item(1).Text = T_pcpCodPlano
			.Panels.Item(2).Text = CStr(T_pcpVersao) & "." & Format6((T_pcpRevisao), "0#")
			.Panels.Item(3).Text = T_pcpDenomPlano
			.Panels.Item(4).Text = CStr(T_pcpDtInicio)
			.Panels.Item(5).Text = CStr(T_pcpDtFim)
			' Status 1 shows the plan as FECHADO: tabs are disabled and chkPlanoAcomp is enabled.
			' Any other status shows ABERTO, enables the tabs, and unchecks and disables
			' chkPlanoAcomp.
			If T_pcpStatus = 1 Then
				.Panels.Item(6).Text = "FECHADO"
				SSTab1.TabEnabled(2) = False
				SSTab1.TabEnabled(4) = False
				chkPlanoAcomp.Enabled = True
				SSTab3.TabEnabled(2) = False
			Else
				.Panels.Item(6).Text = "ABERTO"
				SSTab1.TabEnabled(2) = True
				SSTab1.TabEnabled(4) = True
				chkPlanoAcomp.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
				chkPlanoAcomp.Enabled = False
				SSTab3.TabEnabled(2) = True
			End If
		End With
		
		With oPlnCapDet
			.BDConexao = (CR77LibLogin.HSIS.BDConexao)
			.BDClasse = (CR77LibLogin.HSIS.BDClasse)
		End With
		
		With oHstTrn
			.BDConexao = (CR77LibLogin.HSIS.BDConexao)
			.BDClasse = (CR77LibLogin.HSIS.BDClasse)
		End With
		
		With oHblCrg
			.BD = (CR77LibLogin.HSIS.BDConexao)
			.TipoBanco = (CR77LibLogin.HSIS.BDClasse)
		End With
		
		With oRegistry
			.CR_HKEY = CRRegMgr80.crEnumTipoHKEY.LOCAL_MACHINE
			.CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Humanus\" & CR77LibLogin.HSIS.VERSAO
            ' The search block size is read from the TamBlocoBusca value under the local-machine
            ' key.
            lsTmp = .CR_LeValor("Opcoes", "TamBlocoBusca")
		End With
		
		' A missing or non-numeric value falls back to 100. Val then fills both block-size boxes,
		' so a stored "50" shows as 50.
		If Not IsNumeric6(lsTmp) Then
			lsTmp = "100"
		End If
		txTamBloco.Text = CStr(Val(lsTmp))
		txTamBlocoVerif.Text = CStr(Val(lsTmp))

        lsCodAgrupMatr = oModObj.CR_fUnicoAgrupMatr
		
		' When CR_fUnicoAgrupMatr returns a code, the person-type combo is left empty and
		' disabled. Otherwise the combo is filled.
		If lsCodAgrupMatr <> "" Then
			cbTpPess.ListIndex = -1
			cbTpPess.Enabled = False
		Else
			oModObj.CR_sCarregaTpPess(cbTpPess, 4)
		End If
		
		oTRNObj.TRN_sCarregaEmpresas(cbEmpresa)
		lsCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
		Call CR_sSetCbEmpresa(lsCodEmpresa, cbEmpresa)
		
		' liModoOper starts at -1, which is none of the modes handled in this file.
		liModoOper = -1
		
		If T_pcpStatus = 1 Then
			cmdIncluiColab.Enabled = False
		Else
			cmdIncluiColab.Enabled = True
		End If
		
		cmdValores.Enabled = True
		lblArgum.Caption = ""
		lblArgumVerif.Caption = ""
		
		' The first selection option starts checked, and tab 2 of SSTab2 starts disabled.
		optSelecao(0).Value = True
		Me.SSTab2.TabEnabled(2) = False
		
		Call sSetModOper(0)
		
		VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub

	''' <summary>
	''' Asks oPlnCapDet.RemoveDemitidos to drop dismissed people from the current plan version and
	''' revision, using the given start date. It reports the count, in singular or plural. A count
	''' of 0 shows nothing.
	''' </summary>
	Private Sub sLimpaDemitidos(ByVal pDataInicio As Object)
    	
    	Dim liErr As Short
    	Dim lsMens As String
    	lsMens = ""
    	
    	On Error GoTo Remove_ErrHandler
    	
    	Dim siRemovidos As Short
    	
    	With oPlnCapDet
    		.CodEmpresaAtual = lsCodEmpresa
    		.CodEmpresa = P_EmpCurso
    		.CodPlanoCapacitacao = T_pcpCodPlano
    		.VERSAO = T_pcpVersao
    		.Revisao = T_pcpRevisao
    		siRemovidos = .RemoveDemitidos(CStr(pDataInicio))
    		If siRemovidos > 0 Then
    			If siRemovidos = 1 Then
    				lsMens = "Foi removido do Plano " & CStr(siRemovidos) & " Colaborador demitido"
    			ElseIf siRemovidos > 1 Then 
    				lsMens = "Foram removidos do Plano " & CStr(siRemovidos) & " Colaboradores demitidos"
    			End If
    			Call MsgBox6(lsMens, MsgBoxStyle.Information, "Verirficação")
    		End If
    	End With
    	
Remove_ExitHandler: 
    	Exit Sub
    	
Remove_ErrHandler: 
    	' After CR_TrataErros reports an error, the sub ends without resuming.
    	liErr = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Remove demitidos")
    End Sub

    ''' <summary>
    ''' Sets the controls for a mode. 0 clears the person, skill, tree and mode label and disables
    ''' the skill and delete buttons. 1 enables skill entry with an empty skill. 2 locks skill entry
    ''' and the skill delete button. lfLoading is True while the controls change and is set back to
    ''' False at the end, and the toolbar is reset to "000220" for every mode.
    ''' </summary>
    Private Sub sSetModOper(ByVal pModo As Short)
		
		Call CRTBAR1.CR_SetBarra("000220")
		lfLoading = True
		
        Select Case pModo
            Case 0
                frHabil.Enabled = False
                cmdPList(2).Enabled = False
                txCodHabil.Text = ""
                cbPrioridade.Enabled = False
                lblHabil.Caption = ""
                txMatric.Text = ""
                lblNome.Caption = ""
                cmdIncluiHabil.Enabled = False
                cmdExcluiHabil.Enabled = False
                cmdExcluiColab.Enabled = False
                cmdDados.Enabled = False
                TVPlanos.Nodes.Clear()
                lblMODO.Caption = ""
			
            Case 1
                frHabil.Enabled = True
                cmdPList(2).Enabled = True
                txCodHabil.Text = ""
                cbPrioridade.Enabled = True
                lblHabil.Caption = ""
			
            Case 2 
                frHabil.Enabled = False
                cmdPList(2).Enabled = False
                txCodHabil.Text = ""
                lblHabil.Caption = ""
                cbPrioridade.Enabled = False
                cmdExcluiHabil.Enabled = False
        End Select
		
		lfLoading = False
	End Sub

End Class
