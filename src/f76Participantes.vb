' Maintains the participant list of one course event. The user picks a course and then an event,
' by picklist or by typing a code and pressing Enter; sSetEvento loads the event header and its
' total cost, and sCarregaParticipantes fills grPart and splits that cost evenly across the rows
' it read. Clicking a row loads that person into the edit frame through sBuscaParticipante. The
' toolbar handler then routes to inclusion, saving, deletion, printing or re-sorting; an inclusion
' is finished in CRMATR1_Resposta after the person is chosen and the eligibility checks pass.
' State passes through form fields and the global T_TRN record, chiefly T_evpCodPessoa, which
' holds the selected person and is set to -1 when nobody is selected; the per-person cost is
' written back with oEve.AtualizaCustos from several handlers and on unload.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class f76Participantes
	Inherits VBLibrary.VB6Form
	
	#Region ":: DECLARAÇÕES "

	''' <summary>
	''' Event header for the current course and event. sSetEvento loads its DataInicio and
	''' DataTermino, and CRMATR1_Resposta and grPart_Click read them, so those checks rely on
	''' sSetEvento having run for the event on screen.
	''' </summary>
	Dim oEve As o76TrnEventos = New o76TrnEventos
    ''' <summary>
    ''' Used only by fBuscaCusto to total the event's cost items.
    ''' </summary>
    Dim oCustoEve As oCustosEvento = New oCustosEvento
    ''' <summary>
    ''' One object serves single reads, the full list loop, saves, deletions and the curriculum
    ''' sync, so each use sets the key properties again before calling it.
    ''' </summary>
    Dim oEvePart As oEventoPartic = New oEventoPartic
	
	Private liModoLista As Short
	''' <summary>
	''' Snapshot of the course and event codes taken when the list is loaded. The Change handlers
	''' use these, not the text boxes, so the costs go to the event that was loaded rather than the
	''' code now being typed.
	''' </summary>
	Private CdCurso As String = ""
    Private CdEvento As String = ""
	
	''' <summary>
	''' Set True only after a successful inclusion in CRMATR1_Resposta and reset only in Form_Load.
	''' It enables the cost write-back in the course and event Change handlers.
	''' </summary>
	Private lfAltCusto As Boolean ' Flag se rateio foi alterado durante sessão
	
	''' <summary>
	''' While True, cbSituacao_Click and txAproveitam_Change leave the toolbar alone, so values
	''' filled in by code do not look like user edits.
	''' </summary>
	Private lfLoading As Boolean ' Flag se Form está carregando
	Private IndElem As Short

	
	''' <summary>
	''' Privilege string read in Form_Load and passed to CR_f76ChecaUsrPriv before each toolbar
	''' action.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	
	Private Partcipa As Boolean
	Private AutoClick As Boolean
	
	''' <summary>
	''' Total event cost from fBuscaCusto. sCarregaParticipantes divides it by the participant
	''' count, and sSetEvento sets it to 0 when the event has no dates.
	''' </summary>
	Private lValorEvento As Double
	''' <summary>
	''' Holds the CR_Msg answer in sSalvaParticip, where 6 is the Yes result.
	''' </summary>
	Private lfConfirma As Short
	
	Private ldDataImport As Object
	
	''' <summary>
	''' Set to 1 by the INCLUI button and to 0 by sLimpaTela, grPart_Click and sSalvaParticip. It is
	''' passed to Salva, and CRMATR1_Resposta runs its inclusion checks only while it is nonzero.
	''' </summary>
	Private liModoEdicao As Short
	
	''' <summary>
	''' Code and name parsed from a cbEmpresa item of the form "code - name".
	''' </summary>
	Private sCodEmp As String = ""
	Private sNomEmp As String = ""
	''' <summary>
	''' List order passed to OrdemSet: 0 after ORDCOD, 1 after ORDNOME.
	''' </summary>
	Private iOrdem As Short
	''' <summary>
	''' Grid row where the last list load found T_evpCodPessoa, or 0 when that person was not
	''' listed; used to reselect the row after saving or inclusion.
	''' </summary>
	Private iNrReg As Short

    ' Variáveis para guarda do support de usuário
    Private iBkpUsrNvl As Short
    ''' <summary>
    ''' Session identity saved before cmdReabTurma may replace it with an authorizing user;
    ''' Form_Unload restores it when sBkpUsrNome is not blank.
    ''' </summary>
    Private sBkpUsrNome As String = ""
    Private sBkpPrivNvl As String = ""

#End Region

#Region ":: ROTINAS PRIVADAS "
	
    ''' <summary>
    ''' Fills the edit frame for the person in T_TRN.T_evpCodPessoa. It selects that person's
    ''' company and candidate option, hands the person to CRMATR1 in locked mode, then reads the
    ''' participation record for the current course and event. Situation, concept and import date
    ''' are shown only when that read returns 0.
    ''' </summary>
    Private Sub sBuscaParticipante()

        On Error GoTo L1

        Dim Indice As Short
        Dim EmpPessoa As Short
        Dim mteCand As Short
        Dim sSql As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Each newly loaded participant starts with the apply-to-all option off, so a save affects
		' only this person unless it is ticked again.
		chkDadosTodos.Value = VBRUN.CheckBoxConstants.vbUnchecked
		lfLoading = True
		
        ' Desbloqueia edição
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"

        With CRMATR1

            ' sSql holds the person's company code here, not SQL text.
            sSql = CR77Lib.oModObj.CR_fGetEmpresaPessoa(T_TRN.T_evpCodPessoa)

            For Indice = 0 To cbEmpresa.ListCount - 1
                ' The code is taken as everything up to two characters before the first hyphen;
                ' for "01 - Matriz" InStr returns 4 and Mid keeps 2 characters, giving "01". An
                ' item without a hyphen gives a negative length, which raises an error handled at
                ' L1.
                If sSql = Mid(cbEmpresa.List(Indice), 1, InStr(1, cbEmpresa.List(Indice), "-", CompareMethod.Binary) - 2) Then
                    cbEmpresa.ListIndex = Indice
                    Exit For
                End If
            Next Indice

            mteCand = CR77Lib.oModObj.CR_f77GetmteCandidato(T_TRN.T_evpCodPessoa)

            ' The option whose index equals the candidate value is selected; if no index matches,
            ' no option is changed.
            For Indice = 0 To opCand.Count - 1
                If Indice = mteCand Then
                    opCand.Item(Indice).Value = True
                    Exit For
                End If
            Next Indice

            ' An existing participant's company and candidate type are frozen here; the INCLUI
            ' button enables them again.
            Frame2.Enabled = False
            cbEmpresa.Enabled = False

            VB6Methods.DoEvents6()

            ' The person is set before locking so CRMATR1 shows the record but cannot be used to
            ' pick another person.
            .CR_SetPessoa((T_TRN.T_evpCodPessoa))
            .CR_iBloqueado = True

        End With

		With oEvePart
			.CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCdEvento.Text
			.CodPessoa = T_TRN.T_evpCodPessoa
			' False reads just the record for the CodPessoa set above; sCarregaParticipantes uses
			' True with a LeProximo loop to walk the whole event.
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
				' The stored situation is used directly as the combo index, so its values must
				' follow the order of the six entries added in Form_Load.
				cbSituacao.ListIndex = .Situacao
				Partcipa = True
				
				txAproveitam.Text = .Conceito
				lblConceito.Caption = CR77Lib.oModObj.CR_fGetConceito((txAproveitam.Text))
				
				If .DataImportacao <> "" Then
					lblImport.Visible = True
					lblImport.Caption = "Movimento importado em: " & VB6Methods.Format6(.DataImportacao, "dd/mm/yyyy", 0, 0)
				Else
					lblImport.Visible = False
					lblImport.Caption = ""
				End If
			End If
		End With

L0:
		lfLoading = False
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub

L1:
		' mteCand is reused only to receive the message result.
		mteCand = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16,  "Busca Participante", 0)
		' Resuming at L0 ensures lfLoading is cleared and the pointer restored after an error.
		Resume L0
		
	End Sub

    ''' <summary>
    ''' Clear empties the fixed header row as well, so the headers and widths are written again
    ''' before the grid is enabled or disabled. The edit frame is then reset through sLimpaTela. The
    ''' name column takes the grid width minus 2700, which is the 1200 and 1400 of the other two
    ''' columns plus 100.
    ''' </summary>
    Private Sub sSetTela(ByVal pModo As Boolean)

        With grPart
            .Clear()
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1200
            .Text = "Matricula"
            .Col = 1
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = .Width - 2700
            .Text = "Nome"
            .Col = 2
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 1400
            .Text = "Situação"
        End With

        grPart.Enabled = pModo

        sLimpaTela()
        CRTBAR1.CR_SetBarra("202220222")

    End Sub

	''' <summary>
	''' Splits the chosen item at the first hyphen: for "01 - Matriz", iPos is 4, the code is
	''' Left(…, 2) = "01" and the name is Mid(…, 6) = "Matriz". Without a hyphen both fields are
	''' cleared and CRMATR1 keeps its previous company.
	''' </summary>
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		
		Dim sEmpresa As String = cbEmpresa.Text
        Dim iPos As Short = InStr(sEmpresa, "-")
		
		If iPos = 0 Then
			sCodEmp = ""
			sNomEmp = ""
		Else
			sCodEmp = Strings.Left(sEmpresa, iPos - 2)
			sNomEmp = Mid(sEmpresa, iPos + 2)
			CRMATR1.CR_iCodEmpresa = (sCodEmp)
		End If
		
	End Sub
	
	Private Sub cbSituacao_Click() Handles cbSituacao.Click
		
		' Index 0 is "Em Andamento". A grade concept can be chosen only for a later status; index
		' 0 or no selection (-1) clears any concept.
		If cbSituacao.ListIndex > 0 Then
			cmdPlist(1).Enabled = True
		Else
			cmdPlist(1).Enabled = False
			lblConceito.Caption = ""
			txAproveitam.Text = ""
		End If
		
        ' Only user changes switch the toolbar into its edited pattern.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("202110222")
        End If

    End Sub

    ''' <summary>
    ''' The report form reads the event code and the course title from T_TRN. It is shown modeless,
    ''' so this routine returns at once.
    ''' </summary>
    Private Sub sEmiteParticip()

        If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daImprimir, 0) Then

            On Error GoTo L0

            T_TRN.T_evpCodEvento = (txCdEvento.Text)
            T_TRN.T_evpCurso = (lblCurso.Caption)

            f76ParticipanteImp.Show(0, Nothing)

            Exit Sub
L0:

            VB6Methods.MsgBox6("Possível erro de configuração Microsoft Exchange! Erro: (" & CStr(Err.Number) & ")-" & Err.Description, MsgBoxStyle.Critical, "Emissão")

        End If

    End Sub

	''' <summary>
	''' After confirmation, T_fBuscaDadosEvento must return an empty string for the deletion to go
	''' ahead. "Erro" stops without a message here, and any other text is shown as the reason. On
	''' success the list is reloaded and a Cancel click resets the edit area.
	''' </summary>
	Private Sub sExcluiParticip()

        Dim sRet As String = ""

		If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
			
			' Verifica se curso pode ser excluído
            On Error Resume Next

            ' Under On Error Resume Next a failing call does not stop the routine, so the pointer
            ' is always reset at the end.
            MousePointer = VBRUN.MousePointerConstants.vbHourglass
			
            sRet = T_TRN.T_fBuscaDadosEvento(CStr(txCodCurso.Text), CStr(txCdEvento.Text))
            If sRet <> "" Then
                If sRet <> "Erro" Then
                    CR77Lib.oErr.CR_TrataErros(9999, sRet, 0, "Busca Dados do Evento")
                End If
            Else
                With oEvePart
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    .CodPessoa = T_TRN.T_evpCodPessoa
                    .ExcluiParticipante((T_TRN.T_RegCurso.dtInicio))
                    If .Retorno = 0 Then ' Excluiu sem problemas
                        sCarregaParticipantes()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancela)
                    End If
                End With
            End If

            MousePointer = VBRUN.MousePointerConstants.vbDefault

		End If
		
	End Sub

    ''' <summary>
    ''' The codes are passed through properties before the form is shown modally, so they must be
    ''' set first.
    ''' </summary>
    Private Sub cmdDocumentos_Click() Handles cmdDocumentos.Click
        f77CadDocumentoNew.CR_CodCurso = Me.txCodCurso.Text
        f77CadDocumentoNew.CR_CodEvento = Me.txCdEvento.Text
        f77CadDocumentoNew.Show(1, Nothing)
    End Sub

    ''' <summary>
    ''' Checks that the current user, or another user who logs in, holds the privilege behind the
    ''' fixed function code, then writes an audit entry for reopening this course and event. A user
    ''' whose UsrNivel is 0 or less skips every check and goes straight to the audit. Any refusal or
    ''' a cancelled login returns without auditing.
    ''' </summary>
    Private Sub cmdReabTurma_Click() Handles cmdReabTurma.Click

        ' Rotina de acionamento dos suportes de usuário
        On Error GoTo L2

        Dim sMsg As String = ""
        Dim oPerfil As CRLgnMgr80.CRPerfil

        ' Grava os dados atuais de usuário para restauração após processo
        If Trim(sBkpUsrNome) = "" Then
            ' The backup is taken only once while sBkpUsrNome is blank, so repeated clicks keep
            ' the identity of the user who opened the form.
            iBkpUsrNvl = CR77LibLogin.HSIS.UsrNivel
            sBkpUsrNome = CR77LibLogin.HSIS.UsrNome
            sBkpPrivNvl = CR77LibLogin.HSIS.UsrPrivilegioNivel
        End If

        ' Caso o usuário já tenha privilégio habilitado, nem executa o processo abaixo
        If CR77LibLogin.HSIS.UsrNivel > 0 Then
            ' Inicialização dos níveis de privilégio e habilitação do suporte
            sMsg = CR77Lib.CR_f76BuscaPrivilegios(6, "M08.02.016.000", 1)
            ' An empty privilege string is checked as it stands; the user is not offered a login
            ' on this path.
            If sMsg = "" Then
                ' Significa que não possui privilégio para executar o processo
                If CR77Lib.CR_f76ChecaUsrPriv(sMsg, CRSegMgr80.crEnumPrivilegios.daImprimir, 1) Then
                    ' Possui Privilégio
                Else
                    ' Retira privilégio
                    CR77Lib.oErr.CR_Msg(461, 16, "Processo")
                    Exit Sub
                End If
            Else
                If Not CR77Lib.CR_f76ChecaUsrPriv(sMsg, CRSegMgr80.crEnumPrivilegios.daImprimir, 1) Then
                    ' Solicita Login e Senha
                    oPerfil = CR77LibLogin.oLogin.CR_LoginInternoFlexivel("")
                    ' A cancelled login or a blank user ID ends the routine with no audit entry.
                    If Not oPerfil Is Nothing AndAlso oPerfil.CR_UserID <> "" Then
                        ' The global session now runs as the authorizing user, and later actions
                        ' in this form use that identity until Form_Unload restores the backup.
                        CR77LibLogin.HSIS.UsrNivel = oPerfil.CR_UserNivel
                        CR77LibLogin.HSIS.UsrNome = oPerfil.CR_UserID
                        CR77LibLogin.HSIS.UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
                        If CR77LibLogin.HSIS.UsrNivel > 0 Then
                            ' Inicialização dos níveis de privilégio e habilitação do suporte
                            sMsg = CR77Lib.CR_f76BuscaPrivilegios(6, "M08.02.016.000", 1)
                            ' After the new login, a "*" result counts as no privilege.
                            If sMsg = "*" Then
                                CR77Lib.oErr.CR_Msg(461, 16, "Processo")
                                Exit Sub
                            Else
                                If Not CR77Lib.CR_f76ChecaUsrPriv(sMsg, CRSegMgr80.crEnumPrivilegios.daImprimir, 1) Then
                                    CR77Lib.oErr.CR_Msg(461, 16, "Processo")
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' Não possui Privilégio
                            ' Segue com privilégio padrão
                        End If
                    Else
                        ' Usuário desitiu de colocar Login e Senha. Sai fora!!!
                        Exit Sub
                    End If
                Else
                    ' Possui Privilégio
                    If Not CR77Lib.CR_f76ChecaUsrPriv(sMsg, CRSegMgr80.crEnumPrivilegios.daImprimir, 0) Then
                        Exit Sub
                    End If
                End If
            End If

        End If

        ' Caso contrário, o usuário já tem privilégio,não necessitando ser solicitado o privilégio,
        ' seguindo o fluxo padrão do sistema
L0:
        'Solicita reabertura
        CR77Lib.oAudit.CR_Registra("Reabertura de Turma: " & txCodCurso.Text & "-" & txCdEvento.Text)

L1:
        Exit Sub

L2:
        ' Errors are shown and the routine leaves through L1, skipping the audit.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16,  "Reabertura de Turma", 0)
        Resume L1

    End Sub
	
    ''' <summary>
    ''' Sets up PL1 for one list and opens it: 0 lists the course's events, 1 grade concepts and 2
    ''' courses. The choice comes back through PL1_Change with the same index. The picklist gets the
    ''' table plus its filter and the column names separately.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Dim sSQL As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.plCadastro
            .Indice = Index
            Select Case Index
                Case 0 'Evento

                    ' The grid and edit area are cleared before another event is picked, so rows
                    ' from the old event cannot be edited.
                    sSetTela(False)

                    .Titulo = "Eventos"
                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"
                    ' Single quotes are doubled so a code such as a'b becomes 'a''b' inside the
                    ' SQL literal.
                    sSQL = "TRN_EVENTO WHERE eveCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
                    sSQL = sSQL & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    ' When ticked, only events with eveSituacao = 1 are offered.
                    If chkHabilitados.Value = VBRUN.CheckBoxConstants.vbChecked Then
                        sSQL += " AND eveSituacao=1"
                    End If
                    .Sql = sSQL
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"

                Case 1 'Conceito

                    .Titulo = "Conceitos"
                    .Campo1 = "conCodConceito"
                    .Campo2 = "conDenominacao"
                    .Campo3 = "conIntervaloNotas"
                    .TituloCol3 = "Avaliação"
                    .Sql = "TRN_CONCEITO WHERE conCategoria=0"
                    .SqlOrdCod = "ORDER BY conCodConceito ASC"

                Case 2 'Curso

                    sSetTela(False)
                    ' A new course invalidates the event, so the event button stays disabled until
                    ' PL1_Change returns a course.
                    cmdPlist(0).Enabled = False
                    txCdEvento.Text = ""

                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    ' Only courses with crsHabilitado equal to 0 or null are listed.
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

            End Select
            .Ativa()
        End With

    End Sub
	
	''' <summary>
	''' Resets the edit area and CRMATR1 and locks the frame, leaving liModoEdicao at 0. The grid
	''' and the course and event fields are not touched.
	''' </summary>
	Private Sub sLimpaTela()
		
		cbSituacao.ListIndex = -1
		txAproveitam.Text = ""
		lblConceito.Caption = ""
				
		lblImport.Caption = ""
		lblLotacao.Caption = ""
		lblNroPart.Caption = ""
		lblRateio.Caption = ""
		
		' Bloqueia edição
		frEdicao.Caption = "<>"
		frEdicao.Enabled = False
		
		CRTBAR1.CR_SetBarra("202220122")
		
		liModoEdicao = 0
		CRMATR1.CR_Reset()
		
	End Sub

    ''' <summary>
    ''' Rebuilds the grid from every participant of the current course and event in iOrdem order,
    ''' remembers the row of T_evpCodPessoa in iNrReg, and works out the per-person cost from the
    ''' row count.
    ''' </summary>
    Private Sub sCarregaParticipantes()

        On Error GoTo L1

        Dim iNroLinha As Short = 0

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        iNrReg = 0
        lfLoading = True

        sSetTela(False)

        ' These snapshots tell the Change handlers which event the shown count and cost belong to.
        CdCurso = (txCodCurso.Text)
        CdEvento = (txCdEvento.Text)

        With oEvePart
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCdEvento.Text
            .OrdemSet = iOrdem
            .TotalSet = True
            .MontaSet()
            ' Retorno 0 means a record was read; the loop ends at the first nonzero value.
            Do While .Retorno = 0
                iNroLinha = iNroLinha + 1
                ' Rows grow when there are more participants than preallocated rows. This routine
                ' never removes rows, so PL1_Change and txCdEvento_KeyPress shrink the grid first.
                If iNroLinha > grPart.Rows - 1 Then
                    grPart.Rows = iNroLinha + 1
                End If
                grPart.Row = iNroLinha
                grPart.Col = 0
                grPart.Text = CStr(.Matricula)
                grPart.Col = 1
                grPart.Text = (.NomePessoa)
                grPart.Col = 2
                grPart.Text = cbSituacao.List(.Situacao)
                grPart.Col = 3
                ' Column 3 holds the person code that grPart_Click reads back.
                grPart.Text = CStr(.CodPessoa)
                If .CodPessoa = T_TRN.T_evpCodPessoa Then
                    iNrReg = iNroLinha
                End If
                .LeProximo()
                ' DoEvents keeps the form responsive while a long list loads.
                VB6Methods.DoEvents6()
            Loop
        End With

        lblNroPart.Caption = CStr(iNroLinha)
        ' With 0 rows the cost is not divided; otherwise, for example, 1500.00 over 4 rows gives
        ' 375.00 per person.
        If iNroLinha = 0 Then
            T_TRN.T_evpRateioIndiv = 0
        Else
            T_TRN.T_evpRateioIndiv = lValorEvento / iNroLinha
        End If
        lblRateio.Caption = VB6Methods.Format6(T_TRN.T_evpRateioIndiv, "#,##0.00", 0, 0)

        grPart.Enabled = True
        CRTBAR1.CR_SetBarra("102220111")

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16,  "Carrega Participantes", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' When focus reaches the event or course button with both codes filled, the current count,
    ''' total and per-person cost are written to the event before the user can switch. Index 2 then
    ''' also clears the course and the event.
    ''' </summary>
    Private Sub cmdPlist_GotFocus(ByRef Index As Short)

        On Error Resume Next

        If Index = 0 Or Index = 2 Then  ' Evento na Turma
            ' Atualiza Custos do Rateio
            If Trim(txCodCurso.Text) <> "" And Trim(txCdEvento.Text) <> "" Then
                With oEve
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    .AtualizaCustos(CShort(lblNroPart.Caption), lValorEvento, T_TRN.T_evpRateioIndiv)
                End With
            End If
            If Index = 2 Then ' Curso changed
                txCodCurso.Text = ""
                lblCurso.Caption = ""
                txCdEvento.Text = ""
                lblEvento.Caption = ""
            End If
            lblCustoTotal.Caption = ""
            sLimpaTela()
        End If

    End Sub

    ''' <summary>
    ''' Saves the edited participant, or every participant of the event after confirmation, then
    ''' copies the saved situation and concept into each affected person's curriculum. Afterwards it
    ''' triggers Cancel to reload the list and reselects the person's row.
    ''' </summary>
    Private Sub sSalvaParticip()

        Dim sBuscaOutrasSituacoes As String = ""
        Dim iTipoAtuali As Short = 0
        Dim sCurso As String = ""
        Dim sEvento As String = ""

        Dim sRet As String = ""


        On Error Resume Next

        iTipoAtuali = 0

        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daAlterar, 0) Then
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' An empty result lets the save go ahead; any other text except "Erro" is shown, and the
        ' edit is left unsaved.
        sRet = T_TRN.T_fBuscaDadosEvento(CStr(txCodCurso.Text), CStr(txCdEvento.Text))
        If sRet <> "" Then
            If sRet <> "Erro" Then
                CR77Lib.oErr.CR_ExibeErros(9999, sRet, 64, "Busca Dados do Evento", 2)
            End If
        Else

            With oEvePart
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodCurso = txCodCurso.Text
                .CodEvento = txCdEvento.Text
                .CodPessoa = T_TRN.T_evpCodPessoa
                .Situacao = cbSituacao.ListIndex
                .Habilitado = 0
                .ValorPago = 0
                .Conceito = txAproveitam.Text
                If chkDadosTodos.Value = VBRUN.CheckBoxConstants.vbChecked Then

                    lfConfirma = CR77Lib.oErr.CR_Msg(485, 292, "Confirmação")
                    ' Any answer other than Yes saves only the current person.
                    If lfConfirma <> 6 Then
                        .Salva((liModoEdicao))
                        ' The curriculum is synced only when not in inclusion mode: 1 marks a
                        ' single-person save and 2 a save of all.
                        If liModoEdicao <> 1 Then iTipoAtuali = 1
                    Else
                        .SalvaTodos()
                        If liModoEdicao <> 1 Then iTipoAtuali = 2
                    End If
                Else
                    .Salva((liModoEdicao))
                    If liModoEdicao <> 1 Then iTipoAtuali = 1
                End If
            End With

            ' Sincroniza o situação atual com a matriz curricular do usuário
            If iTipoAtuali <> 0 Then
                ' In single mode the set reads just the current person; in all mode it walks the
                ' whole event, calling T_f76RegCursoCurriculo once per record read.
                With oEvePart
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    If iTipoAtuali = 1 Then
                        .CodPessoa = T_TRN.T_evpCodPessoa
                        .TotalSet = False
                    Else
                        .TotalSet = True
                    End If
                    .MontaSet()
                    Do While .Retorno = 0
                        T_TRN.T_f76RegCursoCurriculo(.CodPessoa, .CodEvento, .CodCurso, .Situacao, .Conceito)
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop
                End With
            End If

            ' The Cancel branch reloads the list while T_evpCodPessoa still holds this person, so
            ' iNrReg points at the saved row before the code is set to -1.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancela)

            If iNrReg > 0 Then
                grPart.Row = iNrReg
                grPart.Col = 0
                grPart.ColSel = grPart.Cols - 1
            End If

            liModoEdicao = 0
            chkDadosTodos.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkDadosTodos.Enabled = True

        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

	Private Sub cmdSelColetiva_Click() Handles cmdSelColetiva.Click


        If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daAlterar, 0) Then

            MousePointer = VBRUN.MousePointerConstants.vbHourglass

		    f77SelPartTreinColetiva.Show(1, Nothing)
		
		    '	Atualiza cabeçalho do evento na TELA para calcular rateio
		    sSetEvento()
		
		    sCarregaParticipantes()
		
	        If Trim(txCodCurso.Text) <> "" And Trim(txCdEvento.Text) <> "" Then
		        With oEve
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
			        .AtualizaCustos(CShort(lblNroPart.Caption),lValorEvento,T_TRN.T_evpRateioIndiv)
		        End With
            End If

            VB6Methods.DoEvents6()

            MousePointer = VBRUN.MousePointerConstants.vbDefault

        End If

	End Sub
	
    ''' <summary>
    ''' Selector errors are passed to the common error display.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' Runs when CRMATR1 reports a selection. The person and their lotação are always stored and
    ''' shown, but a participant is added only in inclusion mode. Several checks run first; each
    ''' question defaults to No, and any No or failed check jumps to Fim without saving.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        Dim iSit As Short
        Dim sLotacao As String = ""
        Dim sCdCurso As String = "" ' Curso de Origem
        Dim sCdEvento As String = "" ' Evento de Origem
        Dim sDtIni As String = "" ' Data Inicio Evento de Origem
        Dim sDtTer As String = "" ' Data Termino Evento de Origem
        Dim sDtIniAfast As String = ""
        Dim sDtTerAfast As String = ""
        Dim iCritInc As Short
        Dim iCritHor As Short
        Dim sHrIniIC As String = ""

        If Status Then

            ' Seleção de nove Participante
            T_TRN.T_evpCodPessoa = CRMATR1.CR_oCodPessoa
            sLotacao = CRMATR1.CR_oCodLotacao
            lblLotacao.Caption = sLotacao & " - " & CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, sLotacao)

            If liModoEdicao <> 0 Then

                ' Verifica se é necessário algum pré-requisito
                iCritInc = T_Main.oTRNObj.TRN_fGetPreReqCurso(CR77Lib.P_EmpCurso, txCodCurso.Text, T_TRN.T_evpCodPessoa)
                ' A prerequisite result of 0 asks the user to confirm, -1 stops, and any other
                ' value continues.
                If iCritInc = 0 Then
                    If CR77Lib.oErr.CR_Msg(495, 36, "Aviso") <> 6 Then
                        GoTo Fim
                    End If
                ElseIf iCritInc = -1 Then
                    GoTo Fim
                End If

                ' Verifica se o evento a ser inserido tem data definida na turma de destino
                If VB6Methods.IsDate6(oEve.DataInicio) And VB6Methods.IsDate6(oEve.DataTermino) Then

                    ' Verifca se Colaborador está em férias
                    If CR77Lib.oModObj.CR_fPessoaComFeriasRescisao(T_TRN.T_evpCodPessoa, 1, VB6SpecialMethods.ByVal6(Of String)(oEve.DataInicio), VB6SpecialMethods.ByVal6(Of String)(oEve.DataTermino)) Then
                        If VB6Methods.MsgBox6("Colaborador em férias! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
                            GoTo Fim
                        End If
                    End If

                    ' Verifica se colaborador possui rescisão programada / efetuada
                    If CR77Lib.oModObj.CR_fPessoaComFeriasRescisao(T_TRN.T_evpCodPessoa, 2, VB6SpecialMethods.ByVal6(Of String)(oEve.DataInicio), VB6SpecialMethods.ByVal6(Of String)(oEve.DataTermino)) Then
                        If VB6Methods.MsgBox6("Colaborador rescindido ou com rescisão programada! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
                            GoTo Fim
                        End If
                    End If

                    ' Consiste se Colaborador se inscrever para algum evento que esteja programado para o mesmo
                    ' Período de Data de Realização do evento
                    If Not T_Main.oTRNObj.TRN_fConsisteDatasEvento(CR77Lib.P_EmpCurso, txCodCurso.Text, txCdEvento.Text, oEve.DataInicio, oEve.DataTermino, T_TRN.T_evpCodPessoa, sCdCurso, sCdEvento) Then
                        ' sCdCurso and sCdEvento come back filled with the clashing course and
                        ' event for the message.
                        If vbYes <> VB6Methods.MsgBox6("Colaborador com outro curso/evento '" & sCdCurso & "/" & sCdEvento & "' programado para o mesmo período! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") Then
                            GoTo Fim
                        End If
                    End If

                    ' Consiste se Colaborador possui afastamentos no período
                    ' Verifica se Colaborador está afastado
                    iSit = CR77Lib.oModObj.CR_f77SePessTemAfast(T_TRN.T_evpCodPessoa, oEve.DataInicio, oEve.DataTermino, sDtIniAfast, sDtTerAfast)
                    ' A result of 1 means a leave of absence, whose dates come back in sDtIniAfast
                    ' and sDtTerAfast.
                    If iSit = 1 Then
                        If vbYes <> VB6Methods.MsgBox6("Colaborador com afastamento (" & sDtIniAfast & "-" & sDtTerAfast & ")! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") Then
                            GoTo Fim
                        End If
                    End If

                    ' Only the CST0228 customization adds the start-date and working-hours checks.
                    If CR77LibLogin.HSIS.CustomID = "CST0228" Then

                        ' Se a data de início do evento é retroativa,
                        ' não permite a inscrição no evento
                        If T_TRN.T_Opcoes.PermInscrEvtAndam = 1 Then
                            ' A negative day count means the event started before today; for
                            ' example, a start two days ago gives -2 and is refused. This applies
                            ' only when PermInscrEvtAndam is 1.
                            If VB6VariantMethods.DateDiff6("d", Today, oEve.DataInicio, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                                VB6Methods.MsgBox6("Data de início do curso é anterior à data atual! Inclusão no evento não efetuada.", MsgBoxStyle.Critical, "Crítica")
                                GoTo Fim
                            End If
                        End If

                        ' The function's own return value is not used for the decision; iCritHor
                        ' decides: 1 asks for confirmation, 2 refuses and shows sHrIniIC.
                        iCritInc = T_Main.oTRNObj.TRN_fConsisteHorarioCurso(CR77Lib.P_EmpCurso, CR77Lib.P_EmpHorar, txCodCurso.Text, txCdEvento.Text, T_TRN.T_evpCodPessoa, iCritHor, sHrIniIC)
                        If iCritHor = 1 Then
                            If VB6Methods.MsgBox6("Horário do Curso excede a jornada em até 2 horas! Inscreve assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
                                GoTo Fim
                            End If
                        ElseIf iCritHor = 2 Then
                            VB6Methods.MsgBox6("Horário do curso excede a jornada em mais de 2 horas! Inclusão no evento não efetuada " & sHrIniIC, MsgBoxStyle.Critical, "Crítica")
                            GoTo Fim
                        End If

                    End If

                    ' Candidato pode se inscrever no evento
                    With oEvePart
                        .CodEmpresa = CR77Lib.P_EmpCurso
                        .CodCurso = txCodCurso.Text
                        .CodPessoa = T_TRN.T_evpCodPessoa
                        .CodEvento = txCdEvento.Text
                        .Situacao = 0
                        .Conceito = ""
                        .Habilitado = 0
                        .DataImportacao = ""
                        .Salva(1)
                        ' A Retorno above 2 is passed to CR_Msg as a message code; values 0 to 2
                        ' count as success.
                        If .Retorno > 2 Then
                            iCritInc = CR77Lib.oErr.CR_Msg((.Retorno), 16, "Inclusão")
                        Else

                            ' Marks that the count changed, so the Change handlers will write the
                            ' new cost back.
                            lfAltCusto = True

                            ' Inclui o registro na CurriculoMatrCredenciada
                            iCritInc = T_TRN.T_f76RegCursoCurriculo((T_TRN.T_evpCodPessoa), txCdEvento.Text, txCodCurso.Text, 0, "")
                        End If
                    End With

                Else
                    VB6Methods.MsgBox6("Evento não possui datas de realização! Inclusão no evento não efetuada", MsgBoxStyle.Critical, "Crítica")
                    GoTo Fim
                End If

                ' Clicking Include again resets the edit area and keeps inclusion mode on, ready
                ' for the next person. The reload then finds the new row through T_evpCodPessoa
                ' and scrolls to it.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInclui)
                sCarregaParticipantes()
                If iNrReg > 0 Then
                    grPart.TopRow = iNrReg
                    grPart.Row = iNrReg
                    grPart.Col = 0
                    grPart.ColSel = grPart.Cols - 1
                End If

            End If

        End If

Fim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. Include, Exclude, Save and Print check the matching
    ''' privilege first, and errors go to L18.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L18

        Dim sBtnKey As String = button.Key

        Select Case sBtnKey

            Case "SAI"

                VB6Methods.Unload6(Me)
                ' The early exit skips the pointer reset, since the form is unloading.
                Exit Sub

            Case "INCLUI"

                ' Include unlocks CRMATR1, restarts it in employee mode through opCand_Click(0)
                ' and sets liModoEdicao to 1, which CRMATR1_Resposta needs before it adds anyone.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daAlterar, 0) Then
                    Exit Sub
                End If
                sLimpaTela()

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
                CRMATR1.CR_iBloqueado = False
                chkDadosTodos.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkDadosTodos.Enabled = False
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                Call opCand_Click(0)
                CRMATR1.SetFocus()
                liModoEdicao = 1
                Frame2.Enabled = True
                cbEmpresa.Enabled = True

            Case "EXCLUI"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daExcluir, 0) Then
                    Exit Sub
                End If
                sExcluiParticip()

            Case "SALVA"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daAlterar, 0) Then
                    Exit Sub
                End If
                sSalvaParticip()

            Case "CANCELA"

                ' The reload runs before T_evpCodPessoa is set to -1, so iNrReg still finds the
                ' previously selected row.
                sLimpaTela()
                chkDadosTodos.Enabled = True
                sCarregaParticipantes()
                T_TRN.T_evpCodPessoa = -1

            Case "IMPRIME"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.daImprimir, 0) Then
                    Exit Sub
                End If
                sEmiteParticip()

            Case "ORDCOD"

                ' 0 sorts by code and 1 by name; the list is reloaded at once.
                iOrdem = 0
                sCarregaParticipantes()

            Case "ORDNOME"

                iOrdem = 1
                sCarregaParticipantes()

        End Select

L17:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L18:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L17

    End Sub

    ''' <summary>
    ''' Sets up the form, the data objects' connections, the status list and the person selector.
    ''' The selector must start, or the form unloads itself.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)


        Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        ' Incremented here and decremented in Form_Unload, so the two must stay paired.
        CR77Lib.I_ProcGeracaoAtivo += 1

        lsUsrPrivInd = T_TRN.T_Priv.TrPartic

		CRTBAR1.CR_SetBarra("002220222")

        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            lblTitCurso.Caption = "Ação de T&&D"
            lblTitEvento.Caption = "Agenda"
        End If

        ' Apresenta botão de geração de relatório de presença por turma
        If (CR77LibLogin.HSIS.CustomID = "CST0228") Then
            cmdDocumentos.Visible = True
            cmdReabTurma.Visible = True
            ' The CST0228 layout shows two extra buttons and a shorter grid.
            grPart.Height = 3195
        Else
            cmdDocumentos.Visible = False
            cmdReabTurma.Visible = False
            grPart.Height = 3555
        End If

        lblEvento.Caption = ""
        lblCurso.Caption = ""
		lfAltCusto = False
        iOrdem = 0

        With grPart
            ' Rows are sized to fit the height: 3195 / 230 = 13.89 rounds to 14, and 3555 / 230 =
            ' 15.46 rounds to 15.
            .Rows = Me.grPart.Height / 230
            .Cols = 4
            .Row = 0
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1200
            .Text = "Matricula"
            .Col = 1
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = Me.grPart.Width - 2700
            .Text = "Nome"
            .Col = 2
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 1400
            .Text = "Situação"
        End With

        With oEve
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With oCustoEve
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oEvePart
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        ' Each item's position (0 to 5) is the situation value saved and read by oEvePart, so the
        ' order must not change.
        cbSituacao.AddItem("Em Andamento", -1)
        cbSituacao.AddItem("Concluído", -1)
        cbSituacao.AddItem("Abandonado", -1)
        cbSituacao.AddItem("Incompleto", -1)
        cbSituacao.AddItem("Inscrito", -1)
        cbSituacao.AddItem("Não Participou", -1)

        ' -1 means no participant is selected.
        T_TRN.T_evpCodPessoa = -1

        With CRLibMatric.MATRIC
            .Candidato = 0
            .Cadastro = CRSelMat80.crEnumTipoCadastro.cadAmbos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.pesFuncionario
            .Situacao = CRSelMat80.crEnumUltimaSituacao.ultNenhuma
            .PermiteSelecao = True
        End With

        ' Without a working selector the form cannot include participants, so it unloads.
        If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            VB6Methods.Unload6(Me)
        End If

        CRObsoletas.CR_sCarregaEmpresas(cbEmpresa, CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel, CR77LibLogin.HSIS.CodEmpresa)

		opCand.Item(0).Value = True
		
	End Sub
	
	''' <summary>
	''' Restores any identity replaced in cmdReabTurma, writes the final count and cost to the
	''' event, and releases the counter taken in Form_Load. On Error Resume Next keeps a failure
	''' from blocking the close.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        ' Restaura os dados de usuário
        If Trim(sBkpUsrNome) <> "" Then
            CR77LibLogin.HSIS.UsrNivel = iBkpUsrNvl
            CR77LibLogin.HSIS.UsrNome = sBkpUsrNome
            CR77LibLogin.HSIS.UsrPrivilegioNivel = sBkpPrivNvl
        End If

        'Atualiza Custos do Rateio
        If Trim(txCodCurso.Text) <> "" And Trim(txCdEvento.Text) <> "" Then
            With oEve
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodCurso = txCodCurso.Text
                .CodEvento = txCdEvento.Text
                .AtualizaCustos(CShort(lblNroPart.Caption), lValorEvento, T_TRN.T_evpRateioIndiv)
            End With
        End If

        CR77Lib.I_ProcGeracaoAtivo -= 1

    End Sub
	
	''' <summary>
	''' Loads the event header into oEve and shows its title and total cost. An event with a missing
	''' start or end date is refused: the cost is set to 0 and the screen cleared.
	''' </summary>
	Private Sub sSetEvento()

        ' Altera a tela para comportar o evento e custos digitados

        Me.Refresh()


        ' The instructor array is reset to one element each time an event is loaded.
        ReDim T_TRN.T_evpInstrut(0)

        With oEve
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCdEvento.Text
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then

                If .DataInicio = "" Or .DataTermino = "" Then
                    VB6Methods.MsgBox6("Evento não possui data!", MsgBoxStyle.Critical, "Crítica")
                    lValorEvento = 0
                    sSetTela(False)
                    Exit Sub
                End If
                lblEvento.Caption = .TituloEvento
                lValorEvento = fBuscaCusto()
                lblCustoTotal.Caption = VB6Methods.Format6(lValorEvento, "#,##0.00", 0, 0)
            End If
        End With

    End Sub
	
    ''' <summary>
    ''' Returns the event's total from CalcValorTotal(1); if that call fails, On Error Resume Next
    ''' leaves the initial 0 as the result.
    ''' </summary>
    Private Function fBuscaCusto() As Double

        On Error Resume Next

        Dim vValorTot As Double

        vValorTot = 0

        With oCustoEve
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCdEvento.Text
            vValorTot = .CalcValorTotal(1)
        End With

        fBuscaCusto = vValorTot

    End Function
	
	''' <summary>
	''' An empty code column cancels any edit. Otherwise the row's matricula and person code go into
	''' T_TRN, and the participant is loaded for editing.
	''' </summary>
	Private Sub grPart_Click() Handles grPart.Click
		
        With grPart
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancela)
            Else
                ' Busca dados da Pessoa e do Evento/Item Custo
                T_TRN.T_evpMatricula = CInt(.Text)
                .Col = 3
                ' Column 3 is the person code stored by sCarregaParticipantes.
                T_TRN.T_evpCodPessoa = CInt(.Text)

                liModoEdicao = 0
                sBuscaParticipante()

                ' Controla alteração da turma pelo evento e por tempo
                If (CR77LibLogin.HSIS.CustomID = "CST0228") And (CR77LibLogin.HSIS.UsrNivel > 0) Then

                    ' Verifica se o evento a ser inserido tem data definida na turma de destino
                    If VB6Methods.IsDate6(oEve.DataInicio) And VB6Methods.IsDate6(oEve.DataTermino) Then

                        ' Testa se pode fazer editar o registro ou se obriga o usuário a solicitar reabertura

                        If Not CR77Lib.CR_f76ChecaUsrPriv(CR77Lib.CR_f76BuscaPrivilegios(6, "M08.02.016.000", 1), CRSegMgr80.crEnumPrivilegios.daImprimir, 1) Then
                            ' Não possui privilégio

                            ' Verifica se já se passou mais de 5 dias da data de Término do evento
                            If VB6VariantMethods.DateDiff6("d", Today, VB6VariantMethods.DateAdd6("d", 5, oEve.DataTermino), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then

                                VB6Methods.MsgBox6("Data de término do curso ocorreu a 5 ou mais dias em relação à data atual! Clique em 'Reabertura de Turma' " & _
                                           "e peça para usuário autorizado a informar usuário e senha para editar o registro.", MsgBoxStyle.Critical, "Crítica")

                                cmdReabTurma.Enabled = True
                                frEdicao.Enabled = False

                            End If

                        End If

                    Else
                        VB6Methods.MsgBox6("Evento não possui datas de realização! Inclusão no evento não efetuada", MsgBoxStyle.Critical, "Crítica")
                        ' Leaving here skips the row highlight and the toolbar update below.
                        Exit Sub
                    End If

                End If

                .Col = 0
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("201210122")
            End If
        End With
		
	End Sub
	
    ''' <summary>
    ''' Resets and restarts the selector for employees (Index 0) or candidates. The company code is
    ''' cut from the combo text the same way as in sBuscaParticipante, and the form unloads if the
    ''' selector fails to start.
    ''' </summary>
    Private Sub opCand_Click(ByRef Index As Short)

        Dim lfRetVal As Boolean

        CRMATR1.CR_Reset()
        With CRLibMatric.MATRIC
            .Candidato = Index
            .Cadastro = CRSelMat80.crEnumTipoCadastro.cadAmbos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.pesFuncionario
            .Situacao = CRSelMat80.crEnumUltimaSituacao.ultNenhuma
            .PermiteSelecao = True
        End With
        lfRetVal = CRLibMatric.CR_fStartMATRIC(CRMATR1)
        If Not lfRetVal Then
            VB6Methods.Unload6(Me)
        End If
        CRMATR1.CR_iCodEmpresa = Mid(cbEmpresa.Text, 1, InStr(1, cbEmpresa.Text, "-", CompareMethod.Binary) - 2)
        If Index = 0 Then
            CRMATR1.CR_iCandidato = False
        Else
            CRMATR1.CR_iCandidato = True
        End If
        CRMATR1.CR_Inicializa()

	End Sub
	
    ''' <summary>
    ''' Receives the picklist result. Index 1 fills the concept and index 2 the course, and enables
    ''' the event button. Any other index loads the chosen event, its cost and its participants.
    ''' When nothing is chosen (Status False), the fields for that index are cleared.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        On Error Resume Next

        If Status Then
            If Indice = 1 Then
                txAproveitam.Text = CStr(PL1.Retorno1)
                lblConceito.Caption = CStr(PL1.Retorno2)
            ElseIf Indice = 2 Then 'Curso
                txCodCurso.Text = CStr(PL1.Retorno1)
                T_TRN.T_evpCodCurso = txCodCurso.Text
                lblCurso.Caption = CStr(PL1.Retorno2)
                cmdPlist(0).Enabled = True
            Else
                txCdEvento.Text = CStr(PL1.Retorno1)
                T_TRN.T_evpCodEvento = txCdEvento.Text
                lblEvento.Caption = CStr(PL1.Retorno2)

                ' Altera a tela para comportar o evento e custos digitados
                sSetEvento()

                ' Dropping to one row and then back to the height-based count discards the extra
                ' rows a longer previous list added.
                grPart.Rows = 1
                grPart.Rows = Me.grPart.Height / 230

                sCarregaParticipantes()
                cmdDocumentos.Enabled = True
                cmdReabTurma.Enabled = False
                CRTBAR1.CR_SetBarra("102220111")
            End If
        Else
            If Indice = 0 Then
                txCdEvento.Text = ""
                lblEvento.Caption = ""
            ElseIf Indice = 2 Then
                txCdEvento.Text = ""
                cmdPlist(0).Enabled = False
                lblEvento.Caption = ""
            Else
                txAproveitam.Text = ""
                lblConceito.Caption = ""
            End If
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Any user edit of the concept puts the toolbar into its edited pattern.
    ''' </summary>
    Private Sub txAproveitam_Change() Handles txAproveitam.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("202110222")
        End If
    End Sub

    ''' <summary>
    ''' The text already holds the new code, so the cost is written to the snapshot codes of the
    ''' event that was loaded. An empty code also disables the documents and reopening buttons.
    ''' </summary>
    Private Sub txCdEvento_Change() Handles txCdEvento.Change

        If lfAltCusto And lblNroPart.Caption <> "" Then
            If Trim(txCodCurso.Text) <> "" And Trim(txCdEvento.Text) <> "" Then
                ' Atualiza Custos do Rateio
                With oEve
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = CdCurso
                    .CodEvento = CdEvento
                    .AtualizaCustos(CShort(lblNroPart.Caption), lValorEvento, T_TRN.T_evpRateioIndiv)
                End With
            End If
        End If
        If txCdEvento.Text = "" Then
            lblEvento.Caption = ""
            cmdDocumentos.Enabled = False
            cmdReabTurma.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Enter loads the typed event the same way as choosing it from the picklist; an empty code
    ''' shows message 45 instead.
    ''' </summary>
    Private Sub txCdEvento_KeyPress(ByRef KeyAscii As Short) Handles txCdEvento.KeyPress
        If KeyAscii = 13 Then 'Enter

            If txCdEvento.Text <> "" Then ' Entrar no grid (update/detalhe)

                T_TRN.T_evpCodEvento = (txCdEvento.Text)

                ' The event title is read from DenomEvento after the course and event codes are
                ' set.
                With T_TRN.T_PlnCap
                    .Curso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    lblEvento.Caption = (.DenomEvento)
                End With

                ' Altera a tela para comportar o evento e custos digitados
                sSetEvento()
                grPart.Rows = 1
                grPart.Rows = Me.grPart.Height / 230
                sCarregaParticipantes()

                cmdDocumentos.Enabled = True
                cmdReabTurma.Enabled = False
                CRTBAR1.CR_SetBarra("102220111")
            Else
                CR77Lib.oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If

    End Sub

    ''' <summary>
    ''' As in txCdEvento_Change, the cost goes to the previously loaded event. Clearing the course
    ''' also clears the event code, which runs txCdEvento_Change.
    ''' </summary>
    Private Sub txCodCurso_Change() Handles txCodCurso.Change

        If lfAltCusto And lblNroPart.Caption <> "" Then
            If Trim(txCodCurso.Text) <> "" And Trim(txCdEvento.Text) <> "" Then
                ' Atualiza Custos do Rateio
                With oEve
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = CdCurso
                    .CodEvento = CdEvento
                    .AtualizaCustos(CShort(lblNroPart.Caption), lValorEvento, T_TRN.T_evpRateioIndiv)
                End With
            End If
        End If
        If Trim(txCodCurso.Text) = "" Then
            txCdEvento.Text = ""
            lblCurso.Caption = ""
            cmdDocumentos.Enabled = False
            cmdReabTurma.Enabled = False
        End If

    End Sub

    Private Sub txCodCurso_KeyPress(ByRef KeyAscii As Short) Handles txCodCurso.KeyPress
        If KeyAscii = 13 Then 'Enter
            ' An empty name means the course was not found, so message 45 is shown and nothing
            ' else changes.
            lblCurso.Caption = T_Main.oTRNObj.TRN_fGetNomeCurso(txCodCurso.Text)
            If lblCurso.Caption <> "" Then
                T_TRN.T_evpCodCurso = (txCodCurso.Text)
                ' Any previous event is dropped from T_PlnCap, the course's CH is loaded, and
                ' focus moves to the event code.
                With T_TRN.T_PlnCap
                    .Curso = (txCodCurso.Text)
                    .CodEvento = ""
                    .DenomEvento = ""
                    .CHCurso = T_Main.oTRNObj.TRN_fGetCHCurso(txCodCurso.Text)
                    cmdPlist(0).Enabled = True
                End With
                txCdEvento.SetFocus()
            Else
                CR77Lib.oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If
    End Sub

#End Region

End Class
