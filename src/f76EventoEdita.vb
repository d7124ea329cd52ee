' Edits one training event of a course. Form_Load connects the shared data objects, counts the
' participants and then either clears the screen for a new event or loads the event named by
' T_eveCodEvento through sMostraTela. Every editable control's change handler enables the toolbar
' Save button unless lfLoading is set. The SALVA button validates the fields, writes them through
' oEvento.Salva and reloads the screen. Modal child forms edit costs, dates, resources and
' instructors, and the screen is refreshed when each one closes. On unload, unsaved changes can
' trigger a save; otherwise sGravaDatas and AtualizaCustos store the event's dates and cost split.
Option Strict Off
Option Explicit On

Friend Class f76EventoEdita
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Set to True (-1 in a Short) just before the form unloads from the SAI or CANCELA buttons.
    ''' </summary>
    Dim lfCancela As Short
    ''' <summary>
    ''' Holds 1 while a new event is being included (sMostraTela(1)) and False (0) after a load, a
    ''' clear or a date reload. It is passed to oEvento.Salva, and sMostraTela(4) checks it to
    ''' decide whether to skip reloading the record.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim lfTbVz As Short 'flag de 1a passagem pela barra de botoes

    ' membro de dado que controla se o Evento já foi hablitado, para que possa haver a
    ' inclusão de valores.
    '
    Dim lfHabilitado As Short

    ' Flag para controle de loading form... então quando for a primeira vez que a tela carrega
    ' o botao de Salvar não fica ativo
    Dim lfLoading As Short

    ' Membro para armazenar a quantidade de participantes no evento
    Dim liNroPartic As Short

    ' Membro para armazenar a capacidade da sala de treinamento na tela
    Dim liCapSala As Short

    ''' <summary>
    ''' Receives the event's DataTermino each time sMostraTela loads a record. It is declared as
    ''' Object, so it takes whatever value the class returns without conversion.
    ''' </summary>
    Dim ldDataTermino As Object

    ' Membro para guardar o valor original do Evento, para poder zerar relacionamento com
    ' Empresas
    Dim lnValorEvento As Double

    ' Membro para guardar valor Antigo do evento
    ' 1. no modo de edição, é zerado o membro quando se troca Cód. de evento
    Dim lnCustoAnt As Double

    ''' <summary>
    ''' These data objects are shared by every method and get their connection once in Form_Load.
    ''' Because the same instance is reused for reads and writes, each caller sets CodEmpresa,
    ''' CodCurso and CodEvento again before every call.
    ''' </summary>
    Dim oEvento As New NorlaVia.o76TrnEventos
    Dim oDtEve As New NorlaVia.oDatasEvento
    Dim oCustoEve As New NorlaVia.oCustosEvento
    Dim oEvePart As New NorlaVia.oEventoPartic
    Dim oCurso As New NorlaVia.o76TrnCursos

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optRevisao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRevisao_000, optRevisao_001})
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_000, cmdPlist_001, cmdPlist_003})
        optAdm = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optAdm_001, optAdm_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Fills city and state from the local whose code is in txCdLocal. It is called right after a
    ''' local is picked, so those fields follow the chosen local.
    ''' </summary>
    Private Sub sBuscaDadosLocal()
        On Error GoTo Trata_Erro
        Dim oLocal As New NorlaVia.oDadosLocal

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With oLocal
            .BD = HSIS.BDConexao
            .CodLocal = txCdLocal.Text
            .MontaSet()
            ' Retorno 0 means the local was found. Retorno 2 (not registered) and any other value
            ' leave the city and state boxes as they were.
            Select Case .Retorno
                Case 0
                    txCidade.Text = .EndMunicipio
                    txEstado.Text = UCase(.EndEstado)

                Case 2
                    ' local não cadastrado
            End Select
        End With

        ' País = Brasil
        '
        txPais.Text = "Brasil"

' The country is written only when MontaSet returns without raising. An error jumps here through
' Resume Sai and skips it.
Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Resume Sai
    End Sub

    ''' <summary>
    ''' Copies the event's first and last dates, held in oDtEve, into the event header, and derives
    ''' the due date from the course periodicity. Both are saved with separate SalvaEsp calls.
    ''' Form_QueryUnload calls it when there are no pending edits.
    ''' </summary>
    Private Sub sGravaDatas()
        On Error GoTo Trata_Erro
        Dim mResp As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Trata datas do Evento
        ' Data Início
        With oDtEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            ' sBuscaEspecif(1) fetches the start date. Any nonzero Retorno here, or in the steps
            ' below, jumps to Sai and skips every remaining write. So a missing start date also
            ' leaves the end date and the due date unsaved.
            .sBuscaEspecif(1)
            Select Case .Retorno
                Case 0
                Case Else
                    GoTo Sai
            End Select
        End With

        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            ' The dates are read by T_eveCodEvento but saved under txCdEvento.Text.
            ' txCdEvento_Change copies the text into T_eveCodEvento, which keeps both keys equal.
            .CodEvento = txCdEvento.Text
            .DataInicio = CStr(oDtEve.Data)
            .SalvaEsp(1)
            Select Case .Retorno
                Case 0
                Case Else
                    GoTo Sai
            End Select
        End With

        ' Data Término
        With oDtEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .sBuscaEspecif(2)
            Select Case .Retorno
                Case 0
                Case Else
                    GoTo Sai
            End Select
        End With

        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = txCdEvento.Text
            .DataTermino = CStr(oDtEve.Data)
            If .DataTermino <> "" Then
                ' Se existir data de término, calcula o vencimento do evento
                ' a partir da data de término:
                ' - Treinamento Interno - data venc. = Data Termino do Evento (Apuração da Avaliação de Impacto)
                ' - Treinamento Externo - data venc. = Calculado a partir da Periodicidade de Vencimento do Curso
                With oCurso
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .TotalSet = False
                    .MontaSet(0, "")

                    ' The periodicity code picks the interval added to the term end: 1 adds 3
                    ' months, 2 adds 6 months, and 3 through 7 add 1 through 5 years. For example,
                    ' code 4 on a term end of 10/05 of some year gives 10/05 two years later. A
                    ' code outside 0 to 7 assigns nothing here, so DataVencimento keeps whatever
                    ' value oEvento already held.
                    Select Case .PeriodicidadeVencimento
                        Case 0
                            ' Evento Interno - Cálculo no padrão 3 meses
                            '..feito anteriormente na classe - Evento Interno - data venc. = datatermino + 3 meses (fim)
                            oEvento.DataVencimento = ""
                        Case 1
                            ' The term end is first formatted as dd/mm/yyyy and then handed to
                            ' DateAdd6, and the result is stored back as a string.
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("m", 3, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 2
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("m", 6, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 3
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 1, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 4
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 2, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 5
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 3, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 6
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 4, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                        Case 7
                            oEvento.DataVencimento = CStr(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 5, VBLibrary.VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)))
                    End Select
                End With
            End If
            ' SalvaEsp(2) runs even when DataTermino is empty. In that case the due date was not
            ' recalculated in this call.
            .SalvaEsp(2)
            Select Case .Retorno
                Case 0
                Case Else
                    GoTo Sai
            End Select
        End With

Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' When CR_TrataErros returns 5, the statement after the failing one runs next. Any other
        ' answer abandons the procedure through Sai.
        mResp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Grava Datas")
        If mResp = 5 Then
            Resume Next
        End If
        Resume Sai
    End Sub

    ''' <summary>
    ''' Like the other change and click handlers, it enables Save only outside a load, so values
    ''' filled in by code do not mark the screen as changed.
    ''' </summary>
    Private Sub cbSituacao_Click() Handles cbSituacao.Click
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' The costs form is shown modally. The whole record is then reloaded with sMostraTela(0), so
    ''' the total cost and the per-participant split reflect what was edited there.
    ''' </summary>
    Private Sub cmdCustos_Click() Handles cmdCustos.Click
        '
        ' Exibe Tela de Valores do Evento.
        '
        Me.MousePointer = 11
        fEventoValores.Show(1, Nothing)
        sMostraTela(0)
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Only the dates combo is refreshed after the modal dates form closes, because the rest of the
    ''' screen does not depend on the dates.
    ''' </summary>
    Private Sub cmdDatas_Click() Handles cmdDatas.Click
        '
        ' Exibe tela de cadastro de Datas de Evento
        '
        fEventoDatas.Show(1, Nothing)
        sCarregaDatas()
    End Sub

    Private Sub cmdInstrut_Click() Handles cmdInstrut.Click
        Me.MousePointer = 11
        f76EventoInstrutores.Show(1, Nothing)
        sMostraTela(0)
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the button pressed. The index is stored in PL1.Indice
    ''' so that PL1_Change can route the chosen row to the matching fields.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Me.MousePointer = 11
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickListSQL
        '
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Titulo = "Fichas de Aval. Reação"
                PL1.Campo1 = "fahCodFicha"
                PL1.Campo2 = "fahDenominacao"
                PL1.Sql = "TRN_AVALREACAO_FICHAHDR"
                PL1.SqlOrdCod = "ORDER BY fahCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY fahDenominacao ASC"
            Case 1
                PL1.Titulo = "Locais"
                PL1.Campo1 = "locCodLocal"
                PL1.Campo2 = "locDenominacao"
                PL1.Campo3 = "locCapacidade"
                PL1.TituloCol3 = "Capac."
                PL1.Sql = "TRN_LOCAL"
                PL1.SqlOrdCod = "ORDER BY locCodLocal ASC"
                PL1.SqlOrdAlfa = "ORDER BY locDenominacao ASC"
            ' Index 3 overrides the SQL type set above with the BD picklist type, and it sets no
            ' column names.
            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickListBD
                PL1.Titulo = "Estados"
                PL1.Sql = "ESTADO "
        End Select
        PL1.Ativa()
    End Sub

    Private Sub cmdRecursos_Click() Handles cmdRecursos.Click
        Me.MousePointer = 11
        fEventoRecursos.Show(1, Nothing)
        sMostraTela(0)
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Returns the course's number of vacancies, or 0 when the course is not found. Because
    ''' Trata_Erro is the last line, an error just returns the value assigned so far.
    ''' </summary>
    Private Function fBuscaNVagasCurso() As Short
        On Error GoTo Trata_Erro

        fBuscaNVagasCurso = 0

        With oCurso
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .TotalSet = False
            .MontaSet(0, "")
            Select Case .Retorno
                Case 0
                    fBuscaNVagasCurso = .NumeroVagas
            End Select
        End With

Trata_Erro:
    End Function

    ''' <summary>
    ''' Returns the capacity of the given local, or 0 when the local is not found or the lookup
    ''' raises. The handler label sits at the end, so errors simply fall out of the function.
    ''' </summary>
    Private Function fGetCapacLocal(ByVal pCdLocal As String) As Short
        Dim oLocal As New NorlaVia.oLocal

        On Error GoTo Trata_Erro

        oLocal.BD = HSIS.BDConexao

        fGetCapacLocal = 0
        With oLocal
            .CodLocal = pCdLocal
            .TotalSet = False
            .MontaSet()
            Select Case .Retorno
                Case 0
                    fGetCapacLocal = .Capacidade
            End Select
        End With

Trata_Erro:
    End Function

    ''' <summary>
    ''' Dispatches the toolbar buttons by key. Only SALVA does work here; INCLUI, EDITA and EXCLUI
    ''' are accepted and ignored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim mResp As Short
        On Error GoTo Trata_Erro
        Select Case button.Key
            Case "SAI"
                lfCancela = True
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI"
                'nada
            Case "SALVA"
                ' Without the change privilege on the agenda, the save is dropped with no further
                ' message from this method.
                If CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) <> True Then
                    Exit Sub
                End If
                ' Checks run in a fixed order: event code, title, local, state, then vacancies.
                ' Each failure shows a message, moves the focus to the offending control and stops
                ' at the first failure.
                If VBLibrary.VB6Methods.Len6(txCdEvento.Text) = 0 Then
                    oErr.CR_Msg(424, vbCritical + vbOKOnly, "Crítica")
                    txCdEvento.SetFocus()
                    Exit Sub
                End If
                If Trim(txTitulo.Text) = "" Then
                    oErr.CR_Msg(425, vbCritical + vbOKOnly, "Crítica")
                    txTitulo.SetFocus()
                    Exit Sub
                End If
                If Trim(txCdLocal.Text) = "" Then
                    oErr.CR_Msg(405, 16, "Crítica")
                    cmdPlist(1).SetFocus()
                    Exit Sub
                End If

                ' Verifica se UF digitada existe...
                '
                If Trim(txEstado.Text) <> "" Then
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                        oErr.CR_Msg(24, vbCritical, "Crítica")
                        txEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                ' A blank vacancies box is saved as 0. A numeric value outside the Short range
                ' makes CShort raise, which is reported through Trata_Erro.
                If Trim(txNroVagas.Text) = "" Then
                    txNroVagas.Text = 0
                End If
                If Not VBLibrary.VB6Methods.IsNumeric6(txNroVagas.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txNroVagas.SetFocus()
                    Exit Sub
                End If
                ' Verifica se o número de vagas ultrapassou a capacidade da sala do Local selecionado

                If CShort(txNroVagas.Text) > liCapSala Then
                    ' liCapSala comes from the loaded record or from the local picklist. For
                    ' example, 30 vacancies against a capacity of 25 asks for confirmation, and
                    ' answering No cancels the save. A local that was typed rather than picked
                    ' keeps the previous capacity, which is 0 on a new event.
                    If VBLibrary.VB6Methods.MsgBox6("Número de Vagas no evento > que capacidade do Local! Continua?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmação") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                Me.MousePointer = 11
                With oEvento
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .CodEvento = txCdEvento.Text
                    .TituloEvento = txTitulo.Text
                    .CodLocal = txCdLocal.Text
                    ' The optAdm array lists optAdm_001 before optAdm_000, so optAdm(0) is the
                    ' optAdm_001 control and maps to Escopo 0.
                    .Escopo = CShort(If(optAdm(0).Value = True, 0, 1))
                    .Responsavel = txRespons.Text
                    ' Situacao is the combo position, so the order of items added in Form_Load
                    ' defines the codes. For example, "Concluído" is saved as 2.
                    .Situacao = CShort(cbSituacao.ListIndex)
                    .Cidade = txCidade.Text
                    .Estado = txEstado.Text
                    .Pais = txPais.Text
                    .CodigoFicha = txCodFicha.Text
                    .NumeroVagas = CShort(txNroVagas.Text)
                    ' Duracao do Treinamento
                    .HrEvento = txHrEvento.Text
                    '
                    .Revisao = CShort(If(optRevisao(0).Value = True, 0, 1))
                    ' lfModoEdicao tells Salva whether this is a new event (1) or an existing one.
                    .Salva(lfModoEdicao)
                    ' On success the change is audited and the record is reloaded. A Retorno above
                    ' 2 shows that code as a message and calls sMostraTela(4). Retorno 1 or 2
                    ' matches no branch, so nothing is shown and T_Retorno is left unchanged.
                    Select Case .Retorno
                        Case 0
                            oAudit.CR_Registra("Eventos/" & Me.Caption & "/Curso:" & T_eveCodCurso & "/Evento:" & txCdEvento.Text)
                            sMostraTela(3)
                            T_Retorno = True
                        Case Is > 2
                            oErr.CR_Msg(.Retorno, vbCritical + vbOKOnly, "Atualização")
                            sMostraTela(4)
                            T_Retorno = False
                    End Select
                End With
                Me.MousePointer = 0

            Case "CANCELA"
                lfCancela = True
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

Sai:
        Me.MousePointer = 0
        Exit Sub

Trata_Erro:
        ' Any runtime error in the handler is shown, and the mouse pointer is reset at Sai.
        mResp = oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' The order of the steps matters. The data objects get their connections before sMostraTela
    ''' uses them, and liNroPartic is counted before the per-participant split is computed. The
    ''' situation items are added before sMostraTela selects one by index.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0002000")

        ' Duração Treinamento
        '
        If HSIS.CustomID <> "CST0065" Then      ' fora desta customização, invisibiliza a duração do treinamento
            ' The duration fields are visible only under the CST0065 custom ID.
            Me.lblHrEvento.Visible = False
            Me.txHrEvento.Visible = False
        End If

        ' Under CST0068 the form relabels the event as an agenda. The include and edit captions
        ' below follow the same check.
        If HSIS.CustomID = "CST0068" Then       ' customização de cliente
            Me.Caption = "Agenda"
            Me.lblTit.Caption = "Inclui/Edita Agenda"
            Me.lblTitDesc.Caption = "Manutenção da agenda de treinamentos."
            Me.lblTitEvento.Caption = "Agenda"
        End If

        ' Inicializa objetos de dados
        With Me.oCurso
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With Me.oEvento
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CdCustom = HSIS.CustomID
        End With
        With Me.oDtEve
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With Me.oCustoEve
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oEvePart
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            ' The participant count is read once, when the form loads. Later reloads reuse it for
            ' the cost split and for AtualizaCustos.
            liNroPartic = .NroParticiantes()
            Me.lblPartic.Caption = "" & liNroPartic
        End With

        ' Exibe Capacidade do Curso na Tela
        '
        Me.lblCapCurso.Caption = "Cap. Curso: " & fBuscaNVagasCurso()

        Me.cmdCustos.Enabled = True

        ' Limpa Label de Local e Ficha de Avaliação
        '
        Me.lblLocal.Caption = ""
        Me.lblFichaAR.Caption = ""
        T_Retorno = False

        ' Carrega caracteristica de situações de evento
        '
        Me.cbSituacao.AddItem("Desabilitado", -1)
        Me.cbSituacao.AddItem("Habilitado", -1)
        Me.cbSituacao.AddItem("Concluído", -1)
        Me.cbSituacao.AddItem("Cancelado", -1)

        ' T_ModoOperacao 0 opens an existing event with its code locked, and any other value
        ' starts a new inclusion.
        If T_ModoOperacao = 0 Then ' edição
            If HSIS.CustomID = "CST0068" Then   ' customização de cliente
                Me.Caption = "Edita Agenda"
            Else
                Me.Caption = "Edita Evento"
            End If
            txCdEvento.Text = T_eveCodEvento
            txCdEvento.Enabled = False
            sMostraTela(0)
        Else
            If HSIS.CustomID = "CST0068" Then   ' customização de cliente
                Me.Caption = "Inclui Agenda"
            Else
                Me.Caption = "Inclui Evento"
            End If
            sMostraTela(1)
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the dates combo from every date row of the current event. Each row becomes
    ''' "dd/mm/yyyy - schedule", and the first entry is selected when any rows exist.
    ''' </summary>
    Private Sub sCarregaDatas()
        Dim Horario As String = ""
        Dim mResp As Short

        On Error GoTo Trata_Erro

        Me.MousePointer = 11
        '
        ' Apaga combo de datas
        '
        Me.cbDatas.Clear()
        With oDtEve               ' Exibe DATA/HORARIO
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .TotalSet = True
            .MontaSet()

            Select Case .Retorno
                Case 0
                    ' MontaSet with TotalSet True loads the first row. LeProximo then advances
                    ' through the rows until Retorno becomes nonzero.
                    Do Until .Retorno <> 0
                        ' With formatted hours A, B, C and D, the schedule reads "A às B/C às D".
                        ' An empty morning end drops " às B", and an empty afternoon start drops
                        ' "/C". The morning start is always included.
                        Horario = VBLibrary.VB6Methods.Format6(.HoraInicioManha, "0#:0#", 0, 0)
                        If .HoraTerminoManha <> "" Then
                            Horario = Horario & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoManha, "0#:0#", 0, 0)
                        End If
                        If .HoraInicioTarde <> "" Then
                            Horario = Horario & "/" & VBLibrary.VB6Methods.Format6(.HoraInicioTarde, "0#:0#", 0, 0)
                        End If
                        If .HoraTerminoTarde <> "" Then
                            Horario = Horario & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoTarde, "0#:0#", 0, 0)
                        End If
                        Me.cbDatas.AddItem(VBLibrary.VB6Methods.Format6(.Data, "dd/mm/yyyy", 0, 0) & " - " & Horario, -1)
                        .LeProximo()
                    Loop
                    If Me.cbDatas.ListCount > 0 Then
                        Me.cbDatas.ListIndex = 0
                    End If
                Case 2
                    ' nada!
            End Select
        End With

Sai:
        ' lfModoEdicao is reset to False on each exit through Sai, including when this runs from
        ' sMostraTela during a load.
        lfModoEdicao = False
        Me.MousePointer = 0
        Exit Sub

Trata_Erro:
        mResp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If mResp = 5 Then
            Resume Next
        End If
        Resume Sai
    End Sub

    ''' <summary>
    ''' pOper chooses the action. 1 prepares a blank new event and returns, and 2 clears the screen
    ''' and returns. 3 and 4 disable Save, and then, like any other value, go on to reload the event
    ''' from the database.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        ' ------------------------------------------------------------------------------
        ' Preenche os text box da tela com o conteudo da Classe
        ' ------------------------------------------------------------------------------
        Dim mResp As Short
        On Error GoTo Trata_Erro

        Me.MousePointer = 11
        Select Case pOper
            ' The new-event screen starts with course defaults and with the dates, resources,
            ' instructors and costs buttons disabled until a record exists.
            Case 1 ' inicializa tela para uma nova inclusão
                lfModoEdicao = 1
                lfLoading = False
                txCdEvento.Text = ""
                lblLocal.Caption = ""
                txTitulo.Text = T_eveNomeCurso
                txRespons.Text = ""
                txCidade.Text = ""
                txPais.Text = ""
                txEstado.Text = ""
                txHrEvento.Text = ""
                optAdm(0).Value = True
                lfHabilitado = False
                ' The initial situation comes from the default set in T_Opcoes, and the combo
                ' stays disabled while including.
                cbSituacao.ListIndex = T_Opcoes.SitDefaultEvento
                cbSituacao.Enabled = False
                ' The vacancies box defaults to the course's number of vacancies, or 0 when the
                ' course is not found.
                txNroVagas.Text = fBuscaNVagasCurso()
                optRevisao(0).Value = True

                cmdCustos.Enabled = False
                txCdEvento.Enabled = True
                txCustoTotal.Text = ""
                cmdDatas.Enabled = False
                cmdRecursos.Enabled = False
                cmdInstrut.Enabled = False
                txCdEvento.SetFocus()

                Me.MousePointer = 0
                Exit Sub

            ' Clearing sets lfLoading around the resets, so blanking the boxes does not enable
            ' Save. Save is then disabled explicitly.
            Case 2 'limpeza de tela
                lfTbVz = True
                lfLoading = True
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
                lfHabilitado = False
                cbSituacao.ListIndex = -1
                cbSituacao.Enabled = False
                txCdEvento.Enabled = False
                cmdCustos.Enabled = False
                txCustoTotal.Text = ""
                txCustoTotal.Enabled = True
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatDesabilitado)
                lfModoEdicao = False
                lfLoading = False
                Me.MousePointer = 0
                Exit Sub

            ' With lfModoEdicao 1, the unsaved new event is not reloaded. In any other mode,
            ' control falls through to the reload below.
            Case 4 ' Tela no estado ou View ou Editar...mas sem dados
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatDesabilitado)
                If lfModoEdicao = 1 Then
                    Me.MousePointer = 0
                    Exit Sub
                End If

            ' Resets the edit mode and disables Save, then reloads the record that was just saved.
            Case 3 ' usuário clicou botao sair mas foi efetuado alteração na tela, entao aborta a saída. 
                lfTbVz = 0
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatDesabilitado)
                lfModoEdicao = False

        End Select
        ' Set before filling the controls, so their Change handlers do not enable Save. It is
        ' reset to False at Sai, also when the event is not found or the load fails.
        lfLoading = True
        With oEvento
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .TotalSet = False
            .MontaSet()
            Select Case .Retorno
                Case 0
                    ' The loaded codes are also copied into the global T_ variables that the child
                    ' forms and other methods read.
                    txCdEvento.Text = .CodEvento
                    T_eveCodEvento = txCdEvento.Text
                    txCdLocal.Text = .CodLocal
                    T_locCodLocal = txCdLocal.Text

                    ' Obtem Capacidade do Local
                    '
                    liCapSala = fGetCapacLocal(txCdLocal.Text)

                    ' Exibe Local
                    '
                    lblLocal.Caption = oTRNObj.TRN_fGetNomeLocal(txCdLocal.Text)

                    txTitulo.Text = .TituloEvento
                    T_eveTitulo = txTitulo.Text

                    ' Escopo False selects optAdm(0), which matches the 0 written when saving.
                    If .Escopo = False Then
                        optAdm(0).Value = True               ' Pratica administrativa interna
                    Else
                        optAdm(1).Value = True               ' Pratica administrativa externa
                    End If
                    txRespons.Text = .Responsavel
                    txCidade.Text = .Cidade
                    txPais.Text = .Pais
                    txEstado.Text = .Estado
                    Me.cmdCustos.Enabled = True

                    With oCustoEve  ' Obtem valor total do evento para exibição
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_eveCodCurso
                        .CodEvento = txCdEvento.Text
                        ' The total comes from CalcValorTotal(1) and is kept in lnValorEvento for
                        ' AtualizaCustos on unload.
                        lnValorEvento = .CalcValorTotal(1)
                    End With

                    ' EXIBE VALORES DE CUSTO DO EVENTO E RATEIO
                    '
                    txCustoTotal.Text = VBLibrary.VB6Methods.Format6(lnValorEvento, "#,##0.00", 0, 0)
                    ' The split divides the displayed total by the participant count. For example,
                    ' a total of 1500 with 4 participants shows 375 with two decimals. With no
                    ' participants, the split is shown as 0 instead of dividing by zero.
                    If liNroPartic > 0 Then
                        Me.lblRateio.Caption = VBLibrary.VB6Methods.Format6(CDbl(txCustoTotal.Text) / liNroPartic, "#,##0.00", 0, 0)
                    Else
                        Me.lblRateio.Caption = CStr(0)
                    End If

                    ' Proteção para curso definitivo
                    '
                    If .Situacao = 0 Then
                        ' Situacao 0 (the first combo item) marks the event as not enabled. Any
                        ' other situation marks it as enabled.
                        lfHabilitado = False

                    Else
                        lfHabilitado = True
                        cmdCustos.Enabled = True

                    End If

                    txCodFicha.Text = .CodigoFicha
                    ' Exibe Denominação da Ficha de Avaliação de Reação selecionada
                    lblFichaAR.Caption = oTRNObj.TRN_fGetNomeFichaAR(txCodFicha.Text)

                    ' The dates are reloaded before the situation and vacancies are filled.
                    ' sCarregaDatas also resets lfModoEdicao.
                    sCarregaDatas()
                    ldDataTermino = .DataTermino
                    cbSituacao.ListIndex = .Situacao
                    txNroVagas.Text = CStr(.NumeroVagas)
                    ' Duração do Treinamento
                    txHrEvento.Text = VBLibrary.VB6Methods.Format6(.HrEvento, "00#:0#", 0, 0)
                    ' Revisao is used directly as the option index, so it is expected to be 0 or
                    ' 1.
                    optRevisao(.Revisao).Value = True
                    '
                    ' Habilita botoes
                    '
                    cmdDatas.Enabled = True
                    cmdRecursos.Enabled = True
                    cmdInstrut.Enabled = True
                    txCdEvento.Enabled = False
                    lfTbVz = False
                    lfLoading = False
            End Select
        End With

Sai:
        lfLoading = False
        Me.MousePointer = 0
        Exit Sub

Trata_Erro:
        mResp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If mResp = 5 Then
            Resume Next
        End If
        Resume Sai
    End Sub

    ''' <summary>
    ''' With Save enabled and a Yes answer, the unload is cancelled and Save is clicked instead. Any
    ''' other answer lets the form close without saving. With Save disabled, the dates and cost
    ''' split are written on each close.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '
        ' Evento de saida do formulario
        '
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crBotSalva) Then
            ' Evento ainda não foi salvo
            If oErr.CR_Msg(1, 36, "Saída") = vbYes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotSalva)
                Exit Sub
            End If
        Else
            ' This runs even when no event was loaded. In that case sGravaDatas stops at the first
            ' nonzero Retorno.
            sGravaDatas()
            With oEvento
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = txCdEvento.Text
                ' The rateio is converted back from the label text. That text holds either the
                ' formatted split or "0".
                .AtualizaCustos(liNroPartic, lnValorEvento, CDbl(Me.lblRateio.Caption))
            End With
        End If
    End Sub

    Private Sub optAdm_Click(ByRef Index As Short)
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub optRevisao_Click(ByRef Index As Short)
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Status False means the picklist was closed without a choice, so no field is changed.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = 0
            Exit Sub
        End If
        Select Case Indice
            Case 0
                txCodFicha.Text = PL1.Retorno1
                lblFichaAR.Caption = PL1.Retorno2
            Case 1
                txCdLocal.Text = PL1.Retorno1
                lblLocal.Caption = PL1.Retorno2
                ' The capacity comes from the third picklist column, and the city, state and
                ' country are then refreshed from the local's record.
                liCapSala = CShort(PL1.Retorno3)
                sBuscaDadosLocal()
            Case 3
                txEstado.Text = PL1.Retorno1
        End Select
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Picklist errors are reported through the shared error handler, and the mouse pointer is
    ''' reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Keeps T_eveCodEvento equal to the typed code, because the date methods key their reads on
    ''' that global. Unlike the other boxes, it does not enable Save.
    ''' </summary>
    Private Sub txCdEvento_Change() Handles txCdEvento.Change
        T_eveCodEvento = Me.txCdEvento.Text
    End Sub

    ''' <summary>
    ''' Enables Save for user edits only. Loads and clears set lfLoading first.
    ''' </summary>
    Private Sub txCdLocal_Change() Handles txCdLocal.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub txCidade_Change() Handles txCidade.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub txCodFicha_Change() Handles txCodFicha.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Setting KeyAscii to 0 discards the Enter key in this box. txNroVagas_KeyPress does the same
    ''' for the vacancies box.
    ''' </summary>
    Private Sub txCustoTotal_KeyPress(ByRef KeyAscii As Short) Handles txCustoTotal.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub

    Private Sub txEstado_Change() Handles txEstado.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Marks the screen as changed so that the QueryUnload prompt offers to save.
    ''' </summary>
    Private Sub txNroVagas_Change() Handles txNroVagas.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub txNroVagas_KeyPress(ByRef KeyAscii As Short) Handles txNroVagas.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub

    Private Sub txPais_Change() Handles txPais.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub txHrEvento_Change() Handles txHrEvento.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    Private Sub txRespons_Change() Handles txRespons.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' The title is prefilled with the course name on inclusion, and editing it enables Save.
    ''' </summary>
    Private Sub txTitulo_Change() Handles txTitulo.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crStatHabilitado)
        End If
    End Sub
End Class
