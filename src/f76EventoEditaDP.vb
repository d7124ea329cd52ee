' Creates or edits one training event of the current course. It loads the record through oEvento
' and its helper objects, lets the user pick a location, evaluation form or state through the PL1
' picklist, validates and saves the event, and opens modal subforms for dates, costs, resources
' and instructors, reloading the screen after each. The record is identified by the globals
' P_EmpCurso, T_eveCodCurso and T_eveCodEvento, and txCdEvento_Change keeps the last one equal to
' the code box. While lfLoading is nonzero the change handlers stay quiet; otherwise any edit
' activates the save button, which serves as the pending-edit marker. On close, Form_QueryUnload
' either offers to save pending edits or, when none are pending, writes the dates and cost totals
' back to the event.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

''' <summary>
''' The active state of the save button doubles as the unsaved-changes marker. Every edit handler
''' turns it on only while lfLoading is 0, and the save and reset paths hide it again. lfModoEdicao
''' is 1 while a new event is being included and 0 once a stored event is shown. It is passed
''' straight to oEvento.Salva, and sCarregaDatas resets it to 0 each time it runs.
''' </summary>
Friend Class f76EventoEditaDP
	Inherits VBLibrary.VB6Form
	
	'Flag utilizado para indicar se o botão CANCELAR foi pressionado ou não
	Dim lfCancela As Short
	'Flag que indica modo edição ou inclusão
	Dim lfModoEdicao As Short
	'Flag utilizado caso o botão cancelar seja pressionado para manter
	'o browse na posição atual correta
	Dim lfTbVz As Short
	'flag utilizado para ambientes com controle de situação
	Dim lfHabilitado As Short
	
	'flag utilizado para sinalizar que os dados estão carregando...
	Dim lfLoading As Short
	' variavel para guardar nro de participantes no evento
	Dim liNroPartic As Short
	' variavel para guardar capacidade da sala
	Dim liCapSala As Short
	'Data de término do evento
	Dim ldDataTermino As Object
	' valor total do evento
	Dim lnValorEvento As Double
	' valor total do evento antes de acrescimo/deducao
	Dim lnCustoAnt As Double
	
	'handle para a classe de Eventos
	Private oEvento As New o76TrnEventos
	''' <summary>
	''' oDtEve acts as a cursor over the event's dates. sCarregaDatas walks its rows with LeProximo,
	''' and sGravaDatas reuses it for two single-date lookups, so its key is set again before each
	''' use.
	''' </summary>
	Private oDtEve As New oDatasEvento
	''' <summary>
	''' oCustoEve is used only to total the event cost when the screen is reloaded.
	''' </summary>
	Private oCustoEve As New oCustosEvento
	''' <summary>
	''' oEvePart is read once in Form_Load, and the participant count it returns is not refreshed
	''' when the subforms close.
	''' </summary>
	Private oEvePart As New oEventoPartic
	''' <summary>
	''' oCurso supplies both the course vacancy count and the due-date periodicity that sGravaDatas
	''' reads.
	''' </summary>
	Private oCurso As New o76TrnCursos
	
	''' <summary>
	''' Called after a location is picked. It fills the city and the upper-cased state from the
	''' location record, and any error drops silently to Saida.
	''' </summary>
	Private Sub sBuscaDadosLocal()

        '*********************************************************************
        'OBJETIVO: Buscar dados do local escolhido
        '*********************************************************************
        On Error GoTo TrataErro

        Dim oDadosLocal As New oDadosLocal

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oDadosLocal
            .BD = CR77LibLogin.HSIS.BDConexao
            .CodLocal = txCdLocal.Text
            .MontaSet()

            If .Retorno = 0 Then
                txCidade.Text = .EndMunicipio
                txEstado.Text = UCase(.EndEstado)
            End If

        End With

        ' The country is set even when the lookup returned a nonzero Retorno.
        txPais.Text = "Brasil"

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        Resume Saida

	End Sub
	
	''' <summary>
	''' Runs only from Form_QueryUnload when no edit is pending. It stores the date from
	''' sBuscaEspecif(1) as the start date and the date from sBuscaEspecif(2) as the end date, then
	''' derives a due date. Each step ends the routine on a nonzero Retorno, so a failed start-date
	''' lookup also leaves the end and due dates unwritten.
	''' </summary>
	Private Sub sGravaDatas()

        On Error GoTo TrataErro

        Dim iRetorno As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oDtEve
            .CodEmpresa = P_EmpCurso
            ' oDtEve is keyed by the global event code, while oEvento below uses the text box;
            ' txCdEvento_Change keeps the two equal.
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .sBuscaEspecif(1)

            If .Retorno <> 0 Then
                GoTo Saida
            End If

        End With

        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = txCdEvento.Text
            .DataInicio = oDtEve.Data
            .SalvaEsp(1)

            If .Retorno <> 0 Then
                GoTo Saida
            End If
        End With

        With oDtEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .sBuscaEspecif(2)

            If .Retorno <> 0 Then
                GoTo Saida
            End If

        End With

        With oEvento

            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = txCdEvento.Text
            .DataTermino = oDtEve.Data
            'Carrega a Data de Vencimento
            If .DataTermino <> "" Then
                ' A due date is derived only when there is an end date; otherwise DataVencimento
                ' keeps whatever oEvento already held when SalvaEsp(2) runs.
                With oCurso
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .TotalSet = False
                    .MontaSet(0, "")
                    ' Periodicity 0 clears the due date, 1 and 2 add three and six months to the
                    ' end date, and 3 to 7 add one to five years. For example, periodicity 4 puts
                    ' the due date two years after the end date. Any other value leaves
                    ' DataVencimento untouched.
                    Select Case .PeriodicidadeVencimento
                        Case 0
                            oEvento.DataVencimento = ""
                        Case 1
                            ' The end date is first formatted as day/month/year text, then shifted
                            ' by DateAdd6, and the result is stored back as a string.
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("m", 3, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 2
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("m", 6, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 3
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("yyyy", 1, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 4
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("yyyy", 2, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 5
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("yyyy", 3, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 6
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("yyyy", 4, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 7
                            oEvento.DataVencimento = CStr(VB6VariantMethods.DateAdd6("yyyy", 5, VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                    End Select
                End With
            End If

            .SalvaEsp(2)

            If .Retorno <> 0 Then
                GoTo Saida
            End If

        End With

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        ' CR_TrataErros decides the recovery: a result of 5 continues with the statement after the
        ' failing one, and anything else abandons the remaining steps.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 00, "Grava Datas")

        If iRetorno = 5 Then
            Resume Next
        End If

        Resume Saida

	End Sub
	
	''' <summary>
	''' Picking a status counts as an edit, except while the screen is being filled.
	''' </summary>
	Private Sub cbSituacao_Click() Handles cbSituacao.Click
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	''' <summary>
	''' Opens the costs form modally, then reloads the whole screen so the total cost and the
	''' per-participant share reflect its changes.
	''' </summary>
	Private Sub cmdCustos_Click() Handles cmdCustos.Click
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		My.Forms.fEventoValores.Show(1, Nothing)
		
		sMostraTela((0))
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' The dates form receives the current location code before it opens. Afterwards only the date
	''' list is reloaded, which also resets lfModoEdicao to 0.
	''' </summary>
	Private Sub cmdDatas_Click() Handles cmdDatas.Click
        My.Forms.fEventoDatasDP.CodLocal = Trim(txCdLocal.Text)
        My.Forms.fEventoDatasDP.Show(1, Nothing)
        sCarregaDatas()
	End Sub
	
	''' <summary>
	''' Follows the cmdCustos pattern: the instructors form opens modally, then the screen is fully
	''' reloaded.
	''' </summary>
	Private Sub cmdInstrut_Click() Handles cmdInstrut.Click
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		My.Forms.f76EventoInstrutores.Show(1, Nothing)
		
		sMostraTela((0))
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Configures the shared picklist PL1 for the requested lookup and opens it; the chosen row
	''' comes back through PL1_Change with the same Index. Index 0 lists evaluation forms, 1 lists
	''' locations with their capacity, and 3 switches to a string list of states. For any other
	''' index the Select sets nothing, so Ativa runs with whatever PL1 already holds.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With PL1
			.DBClasse = CR77LibLogin.HSIS.BDClasse
			.DBConexao = CR77LibLogin.HSIS.BDConexao
			.Tipo = CRPLst80.crEnumTipoPickList.PCKCARACTERISTICA
			.Indice = Index
			Select Case Index
				Case 0
					.Titulo = "Fichas de Aval. Reação"
					.Campo1 = "fahCodFicha"
					.Campo2 = "fahDenominacao"
					.Sql = "TRN_AVALREACAO_FICHAHDR"
					.SqlOrdCod = "ORDER BY fahCodFicha ASC"
					.SqlOrdAlfa = "ORDER BY fahDenominacao ASC"
					
				Case 1
					.Titulo = "Locais"
					.Campo1 = "locCodLocal"
					.Campo2 = "locDenominacao"
					' This third column reaches liCapSala through PL1.Retorno3 when a location is
					' chosen.
					.Campo3 = "locCapacidade"
					.TituloCol3 = "Capac."
					
					.Sql = "TRN_LOCAL"
					.SqlOrdCod = "ORDER BY locCodLocal ASC"
					.SqlOrdAlfa = "ORDER BY locDenominacao ASC"
					
				Case 3 'picklist de estados
					.Tipo = CRPLst80.crEnumTipoPickList.PCKSTRING
					.Titulo = "Estados"
					.Sql = "ESTADO "
				Case Else
			End Select
			
			.Ativa()
			
		End With
		
	End Sub
	
	''' <summary>
	''' Same modal-then-reload pattern, for the resources form.
	''' </summary>
	Private Sub cmdRecursos_Click() Handles cmdRecursos.Click
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		My.Forms.fEventoRecursos.Show(1, Nothing)
		
		sMostraTela((0))
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Returns the course vacancy count, or 0 when the course is not found or an error occurs,
	''' because the result is never assigned on those paths. The TrataErro label is also reached on
	''' success and simply exits.
	''' </summary>
	Private Function fBuscaNVagasCurso() As Short

        On Error GoTo TrataErro

        With oCurso
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .TotalSet = False
            .MontaSet(0, "")

            If .Retorno = 0 Then
                fBuscaNVagasCurso = .NumeroVagas
            End If
        End With

TrataErro:
        Exit Function

	End Function
	
	''' <summary>
	''' Returns the capacity of a location, or 0 when it is not found or the lookup fails. With a
	''' zero capacity, the save check treats any positive vacancy count as exceeding it.
	''' </summary>
	Private Function fGetCapacLocal(ByVal pCdLocal As String) As Short
		
		Dim oLocal As oLocal
        oLocal = New oLocal()
		
		On Error GoTo TrataErro
		
		oLocal.BD = CR77LibLogin.HSIS.BDConexao
		fGetCapacLocal = 0
		
		With oLocal
			.CodLocal = pCdLocal
			.TotalSet = False
			.MontaSet()
			
			If .Retorno = 0 Then
				fGetCapacLocal = .Capacidade
			End If
			
		End With
		
TrataErro: 
		Exit Function
		
	End Function
	
	''' <summary>
	''' SAI and CANCELA both unload the form, which passes through Form_QueryUnload. INCLUI, EDITA
	''' and EXCLUI do nothing here, and SALVA checks the privilege, validates and stores the event.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim iRetorno As Short
        Dim sHelpMsgDescr As String
        Dim sHelpMsgSugest As String

        Select Case button.Key
            Case "SAI"
                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI"
                GoTo Saida

            Case "SALVA"
                ' Without this privilege the save is abandoned, and the form stays open with the
                ' save button still active.
                If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, 02, 0) Then
                    Exit Sub
                End If
                GoTo Gravar

            Case "CANCELA"
                GoTo Cancela

        End Select

        GoTo Saida

' Each validation failure shows its message, moves focus to the offending control and exits with
' the save button still active, so closing the form will still ask about pending changes.
Gravar:

        'Dados de Efetivação (Ativação)
        If VB6Methods.Len6(txCdEvento.Text) = 0 Then
            oErr.CR_Msg((424), (16), "Crítica")
            txCdEvento.SetFocus()
            Exit Sub

        End If

        If Trim(txTitulo.Text) = "" Then
            oErr.CR_Msg((425), (16), "Crítica")
            txTitulo.SetFocus()
            Exit Sub
        End If

        If Trim(txCdLocal.Text) = "" Then
            oErr.CR_Msg((405), (16), "Crítica")
            ' An empty location moves focus to the location picklist button, index 1.
            cmdPlist(1).SetFocus()
            Exit Sub
        End If

        ' A typed state must be known to the ESTADO lookup; an empty state skips the check.
        If Trim(txEstado.Text) <> "" Then
            If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                oErr.CR_Msg((24), (16), "Crítica")
                txEstado.SetFocus()
                Exit Sub

            End If
        End If

        ' A blank vacancy count is saved as 0 instead of failing the numeric test below.
        If Trim(txNroVagas.Text) = "" Then
            txNroVagas.Text = CStr(0)
        End If

        If Not VB6Methods.IsNumeric6(txNroVagas.Text) Then
            oErr.CR_Msg((168), (16), "Crítica")
            txNroVagas.SetFocus()
            Exit Sub
        End If

        ' Exceeding the location capacity only asks for confirmation: 25 vacancies against a
        ' capacity of 20 prompts, and No aborts the save. A count beyond the Short range makes
        ' CShort raise an error, which goes to TrataErro.
        If CShort(txNroVagas.Text) > liCapSala Then
            If VB6Methods.MsgBox6("Número de Vagas no evento > que capacidade do Local! Continua?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmação") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = txCdEvento.Text
            .TituloEvento = txTitulo.Text
            .CodLocal = txCdLocal.Text
            ' Option 0 of optAdm maps to Escopo 0 and any other selection to 1; the reload maps
            ' these back the same way.
            If optAdm(0).Value Then
                .Escopo = 0
            Else
                .Escopo = 1
            End If
            .Responsavel = txRespons.Text
            ' The list position is stored directly as the status, so the item order built in
            ' Form_Load must match the stored values.
            .Situacao = cbSituacao.ListIndex
            .Cidade = txCidade.Text
            .Estado = txEstado.Text
            .Pais = txPais.Text
            .CodigoFicha = txCodFicha.Text
            .NumeroVagas = CShort(txNroVagas.Text)
            .HrEvento = txHrEvento.Text
            If optRevisao(0).Value Then
                .Revisao = 0
            Else
                .Revisao = 1
            End If

            ' lfModoEdicao chooses between insert (1) and update (0).
            .Salva(lfModoEdicao)

            ' On success the event is reloaded from the database through sMostraTela(3), which
            ' also switches to edit mode, and T_Retorno is set for the caller. Retorno values 1
            ' and 2 show nothing and leave the screen as it is.
            If .Retorno = 0 Then
                oAudit.CR_Registra("Eventos/" & Me.Caption & "/Curso:" & T_eveCodCurso & "/Evento:" & txCdEvento.Text)
                sMostraTela((3))
                T_Retorno = True
            ElseIf .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, (16), "Atualização")
                ' A failed save hides the save button. In edit mode sMostraTela(4) then reloads
                ' the stored values, discarding the edits; in inclusion mode the typed values
                ' stay.
                sMostraTela((4))
                T_Retorno = False
            End If

        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        GoTo Saida

Cancela:
        lfCancela = True
        VB6Methods.Unload6(Me)
        Exit Sub

Saida:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Any runtime error is shown, and the routine leaves through Saida.
        iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Saida

	End Sub
	
	''' <summary>
	''' Wires every data object to the session connection and reads the participant count and course
	''' capacity once. It then fills the status list and opens the screen in edit mode when
	''' T_ModoOperacao is 0, or in inclusion mode otherwise.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0002000")

        ' The event-hour field is shown for only one custom installation, and another installation
        ' renames the captions from event to agenda.
        If CR77LibLogin.HSIS.CustomID <> "CST0065" Then
            lblHrEvento.Visible = False
            txHrEvento.Visible = False
        End If

		If CR77LibLogin.HSIS.CustomID = "CST0068" Then
			Me.Caption = "Agenda"
			lblTit.Caption = "Inclui/Edita Agenda"
			lblTitDesc.Caption = "Manuten"	& "çã" & "o da agenda de treinamentos."
			lblTitEvento.Caption = "Agenda"
		End If
		
        With oCurso
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oEvento
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .CdCustom = CR77LibLogin.HSIS.CustomID
        End With

		
        With oDtEve
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
		
        With oCustoEve
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
		
        With oEvePart
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            ' The participant count is read only here. It feeds the per-participant share and the
            ' cost update on close.
            liNroPartic = .NroParticiantes()
            lblPartic.Caption = CStr(liNroPartic)
        End With

        lblCapCurso.Caption = "Cap. Curso: " & CStr(fBuscaNVagasCurso())
		
		cmdCustos.Enabled = True
		
		lblLocal.Caption = ""
		lblFichaAR.Caption = ""
		
		T_Retorno = False
		
		'alimenta combo de situação
		'alimenta combo de "ST" (situação)
        cbSituacao.AddItem("Desabilitado", -1)
        cbSituacao.AddItem("Habilitado", -1)
        cbSituacao.AddItem("Concluído", -1)
        cbSituacao.AddItem("Cancelado", -1)

        If T_ModoOperacao = 0 Then
            'modo atualização

            If CR77LibLogin.HSIS.CustomID = "CST0068" Then
                Me.Caption = "Edita Agenda"
            Else
                Me.Caption = "Edita Evento"
            End If

            ' In edit mode the key comes from the global and is locked before the record is
            ' loaded.
            txCdEvento.Text = T_eveCodEvento
            txCdEvento.Enabled = False

            sMostraTela((0))

        Else
            'modo inclusão

            If CR77LibLogin.HSIS.CustomID = "CST0068" Then
                Me.Caption = "Inclui Agenda"
            Else
                Me.Caption = "Inclui Evento"
            End If

            ' Inclusion starts from a blank form, and the event is only read back after its first
            ' successful save.
            sMostraTela((1))

        End If
		
	End Sub
	
	''' <summary>
	''' Rebuilds the date combo with one line per event date, showing the date and its morning and
	''' afternoon hours, then selects the first line. Its exit path always resets lfModoEdicao to 0,
	''' even when there are no dates.
	''' </summary>
	Private Sub sCarregaDatas()

        '*********************************************************************
        'OBJETIVO: carregar a lista de datas
        '*********************************************************************

        Dim sLinha As String = ""

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Call cbDatas.Clear()

        With oDtEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .TotalSet = True
            .MontaSet()

            If .Retorno <> 0 Then
                GoTo Saida

            End If

        End With

        ' LeProximo advances oDtEve, and the loop ends when its Retorno becomes nonzero.
        Do While oDtEve.Retorno = 0

            sLinha = VB6Methods.Format6(oDtEve.HoraInicioManha, "0#:0#", 0, 0)

            ' Each later hour is appended only when present, so a morning-only day shows a single
            ' span; a slash separates the morning part from the afternoon part.
            If oDtEve.HoraTerminoManha <> "" Then
                sLinha = sLinha & " " & "às" & " " & VB6Methods.Format6(oDtEve.HoraTerminoManha, "0#:0#", 0, 0)
            End If

            If oDtEve.HoraInicioTarde <> "" Then
                sLinha = sLinha & "/" & VB6Methods.Format6(oDtEve.HoraInicioTarde, "0#:0#", 0, 0)
            End If

            If oDtEve.HoraTerminoTarde <> "" Then
                sLinha = sLinha & " " & "às" & " " & VB6Methods.Format6(oDtEve.HoraTerminoTarde, "0#:0#", 0, 0)
            End If


            cbDatas.AddItem(VB6Methods.Format6(oDtEve.Data, "dd/mm/yyyy", 0, 0) & " - " & sLinha, -1)

            oDtEve.LeProximo()

        Loop

        If cbDatas.ListCount > 0 Then
            cbDatas.ListIndex = 0
        End If

Saida:
        lfModoEdicao = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        Dim iRetorno As Short
        ' A result of 5 continues after the failing statement; otherwise the list keeps the lines
        ' added so far.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 00, "Exibição da Tela")

        If iRetorno = 5 Then
            Resume Next

        End If

        Resume Saida

	End Sub
	
	''' <summary>
	''' Modes 1 and 2 return early: 1 blanks the form for inclusion and 2 clears everything. Mode 3,
	''' used after a successful save, and mode 0, which has no case of its own, fall through to
	''' reload the stored event. Mode 4, used after a failed save, reloads only in edit mode.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)

        'pOper
        '2 - Inicialização de variáveis
        '3 - Leitura de dados
        On Error GoTo TrataErro

        Dim iRetorno As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper

            Case 1
                lfModoEdicao = 1
                lfLoading = 0
                txCdEvento.Text = ""
                lblLocal.Caption = ""
                txTitulo.Text = T_eveNomeCurso
                txRespons.Text = ""
                txCidade.Text = ""
                txPais.Text = ""
                txEstado.Text = ""
                txHrEvento.Text = ""
                optAdm(0).Value = True
                lfHabilitado = 0
                ' A new event starts at the configured default status, and the combo stays
                ' disabled, so no other status can be chosen during inclusion.
                cbSituacao.ListIndex = T_Opcoes.SitDefaultEvento
                cbSituacao.Enabled = False
                ' The vacancy count defaults to the course's vacancy count.
                txNroVagas.Text = CStr(fBuscaNVagasCurso())
                optRevisao(0).Value = True
                cmdCustos.Enabled = False
                txCdEvento.Enabled = True
                txCustoTotal.Text = ""
                ' Dates, resources, instructors and costs stay disabled until the first successful
                ' save reloads the event and enables them.
                cmdDatas.Enabled = False
                cmdRecursos.Enabled = False
                cmdInstrut.Enabled = False
                txCdEvento.SetFocus()

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            Case 2
                lfTbVz = True 'segura o browse na posição correta
                lfLoading = -1 'inicia carga da tela
                txCdEvento.Text = ""
                txCdLocal.Text = ""
                lblLocal.Caption = ""
                txTitulo.Text = ""
                txRespons.Text = ""
                txCidade.Text = ""
                txPais.Text = ""
                txEstado.Text = ""
                txHrEvento.Text = ""
                txNroVagas.Text = ""
                optAdm(0).Value = True
                optRevisao(0).Value = True
                lfHabilitado = 0
                cbSituacao.ListIndex = -1
                cbSituacao.Enabled = False
                txCdEvento.Enabled = False

                cmdCustos.Enabled = False
                txCustoTotal.Text = ""
                txCustoTotal.Enabled = True

                ' After clearing there is no pending edit, so the save button is hidden and edit
                ' mode is set.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTOCULTO)
                lfModoEdicao = False
                lfLoading = 0

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                Exit Sub

            ' This case has no Exit Sub at its end, so in edit mode execution continues into the
            ' reload below.
            Case 4
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTOCULTO)
                If lfModoEdicao = 1 Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If

            Case 3
                lfTbVz = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTOCULTO)
                lfModoEdicao = 0

        End Select
        ' From here on, the change handlers ignore every control update until lfLoading returns to
        ' 0.
        lfLoading = -1

        'Dados da primeira Etapa
        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .TotalSet = False
            ' The event is read by the global code. If it is not found, the screen keeps its
            ' current values and the subform buttons are left as they were.
            .MontaSet()

            If .Retorno <> 0 Then GoTo Saida

            txCdEvento.Text = .CodEvento
            ' The code, location and title read back are also copied into globals.
            T_eveCodEvento = txCdEvento.Text
            txCdLocal.Text = .CodLocal

            T_locCodLocal = txCdLocal.Text

            ' The capacity read here is the limit that the save check compares the vacancies
            ' against.
            liCapSala = fGetCapacLocal(txCdLocal.Text)
            lblLocal.Caption = oTRNObj.TRN_fGetNomeLocal(txCdLocal.Text)

            txTitulo.Text = .TituloEvento
            T_eveTitulo = txTitulo.Text
            If .Escopo = 0 Then
                optAdm(0).Value = True
            Else
                optAdm(1).Value = True
            End If
            txRespons.Text = .Responsavel
            txCidade.Text = .Cidade
            txPais.Text = .Pais
            txEstado.Text = .Estado

            cmdCustos.Enabled = True

            With oCustoEve
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = txCdEvento.Text

                ' The total is written into the text box and then parsed back for the share. For
                ' example, a total of 1500 over 3 participants shows 500.00.
                lnValorEvento = .CalcValorTotal(1) 'calcula valor total s/ fator

            End With

            txCustoTotal.Text = VB6Methods.Format6(lnValorEvento, "#,##0.00", 0, 0)

            ' This guard keeps a zero participant count from dividing; the share then shows 0.
            If liNroPartic > 0 Then
                lblRateio.Caption = VB6Methods.Format6(CDbl(txCustoTotal.Text) / liNroPartic, "#,##0.00", 0, 0)
            Else
                lblRateio.Caption = CStr(0)

            End If
            'situacao do evento
            If .Situacao = 0 Then
                lfHabilitado = 0
            Else
                lfHabilitado = -1
                cmdCustos.Enabled = True
            End If
            txCodFicha.Text = .CodigoFicha
            lblFichaAR.Caption = oTRNObj.TRN_fGetNomeFichaAR(txCodFicha.Text)
            sCarregaDatas()

            ldDataTermino = .DataTermino
            ' Any Change or Click raised while these controls are filled is ignored, because
            ' lfLoading is still nonzero.
            cbSituacao.ListIndex = .Situacao
            txNroVagas.Text = CStr(.NumeroVagas)
            txHrEvento.Text = VB6Methods.Format6(.HrEvento, "00#:0#", 0, 0)
            ' Revisao indexes the optRevisao array directly, mirroring how the save maps option 0
            ' to 0 and any other option to 1.
            optRevisao(.Revisao).Value = True

        End With

        cmdDatas.Enabled = True
        cmdRecursos.Enabled = True
        cmdInstrut.Enabled = True
        txCdEvento.Enabled = False

        lfTbVz = False
        lfLoading = 0

Saida:
        ' lfLoading is cleared on every exit, including a failed read, so later edits activate the
        ' save button again.
        lfLoading = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 00, "Exibição da Tela")

        If iRetorno = 5 Then
            Resume Next
        End If

        Resume Saida
	End Sub
	
	''' <summary>
	''' Runs on every close. With a pending edit, Yes (6) cancels the close and presses the save
	''' button, while No lets the form close without saving. With no pending edit, the dates and
	''' cost totals are written back to the event.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim iRetorno As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA) Then
            ' Style 36 shows a question with Yes and No buttons.
            iRetorno = oErr.CR_Msg((1), (36), "Saída")

            If iRetorno = 6 Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA)
                Exit Sub
            End If
        Else

            ' Dates are stored before the costs; sGravaDatas handles its own failures, so a
            ' failure there does not stop the cost update.
            Call sGravaDatas()

            With oEvento
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = txCdEvento.Text
                ' The per-participant share is parsed back from its label, so it is the value
                ' shown at the last reload.
                .AtualizaCustos(liNroPartic, lnValorEvento, CDbl(lblRateio.Caption))

            End With
        End If

    End Sub
	
	Private Sub optAdm_Click(ByRef Index As Short)
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub optRevisao_Click(ByRef Index As Short)
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	''' <summary>
	''' Status False means the picklist was closed without a choice. Writing the chosen code into
	''' its text box raises that box's Change handler, which marks the form as edited.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		If Not Status Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			
			Case 0
				txCodFicha.Text = PL1.Retorno1
				lblFichaAR.Caption = PL1.Retorno2
				
			Case 1
				txCdLocal.Text = PL1.Retorno1
				lblLocal.Caption = PL1.Retorno2
				' The capacity comes from the picklist's third column, so the vacancy check uses
				' it without another lookup.
				liCapSala = PL1.Retorno3
				' City, state and country are then overwritten from the location record.
				sBuscaDadosLocal()
				
			Case 3
				txEstado.Text = PL1.Retorno1
			Case Else
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Picklist errors are only reported here, and the hourglass pointer is reset.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		Dim iRetorno As Short
		iRetorno = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' This handler does not mark the form as edited. It only keeps the global event code equal to
	''' the text box, because that global keys the date, cost and reload lookups.
	''' </summary>
	Private Sub txCdEvento_Change() Handles txCdEvento.Change
		T_eveCodEvento = txCdEvento.Text
	End Sub
	
	Private Sub txCdLocal_Change() Handles txCdLocal.Change
		' Like the other edit handlers, any change made outside a screen load activates the save
		' button, which is the pending-edit marker checked on close.
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub txCidade_Change() Handles txCidade.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub txCodFicha_Change() Handles txCodFicha.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	''' <summary>
	''' Swallows Enter; the vacancy box does the same.
	''' </summary>
	Private Sub txCustoTotal_KeyPress(ByRef KeyAscii As Short) Handles txCustoTotal.KeyPress
		
		'cancela acionamento da tecla ENTER para qualquer textbox...
		If KeyAscii = 13 Then
			KeyAscii = 0
		End If
		
	End Sub
	
	Private Sub txEstado_Change() Handles txEstado.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub txNroVagas_Change() Handles txNroVagas.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub txNroVagas_KeyPress(ByRef KeyAscii As Short) Handles txNroVagas.KeyPress
		
		'cancela acionamento da tecla ENTER para qualquer textbox...
		If KeyAscii = 13 Then
			KeyAscii = 0
		End If
		
	End Sub
	
	Private Sub txPais_Change() Handles txPais.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	''' <summary>
	''' The hour field counts as an edit too, even where Form_Load hides it.
	''' </summary>
	Private Sub txHrEvento_Change() Handles txHrEvento.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	Private Sub txRespons_Change() Handles txRespons.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
	''' <summary>
	''' On inclusion the title is prefilled from the course name while lfLoading is 0, so if that
	''' changes the text, this handler already activates the save button.
	''' </summary>
	Private Sub txTitulo_Change() Handles txTitulo.Change
		If lfLoading = 0 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAOSALVA, CRToolBar80.crEnumTBBotaoStatus.TBSTATBOTEMUSO)
		End If
	End Sub
	
End Class
