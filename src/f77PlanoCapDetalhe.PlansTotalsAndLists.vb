' Builds and maintains a capacitation-plan screen for one person and the summary totals for the
' whole plan. A person is chosen through the picklist or a double-click on List2, which sets
' llCodPessoa and calls sCarregaPlanos. sCarregaPlanos fills TVPlanos from the rows of oPlnCapDet,
' adds the realized events from oHstTrn when tracking is checked, and then calls sCalculaTotais.
' sCalculaTotais uses fCalcNroHabilidades and o76HistTreinamem, filtered by Opc, the cargo/lotação
' choice set in optSelecao_Click. OrcamTotal is written by the totals and copied into
' T_TRN.T_pcpOrcamento when the form unloads.
Imports VBLibrary

Partial Class f77PlanoCapDetalhe
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Rebuilds the whole tree for llCodPessoa and exits without changes when the code is below 1.
    ''' Node keys are "Root", "PES"+person, "HAB"+person+skill and
    ''' "EVE"+person+skill+course+"|"+event. Each child names its parent by key, so the parent must
    ''' already have been added.
    ''' </summary>
    Private Sub sCarregaPlanos()
        Dim NodoPlano As VBLibrary.VB6Node

        Dim lsCodPlano As String, liRetorno As Short, lsSitPessoa As String, lsObsPessoa As String, liImage As Short
        Dim llLastPessoa As Integer, lsPrioridade As String
        On Error GoTo VB_ErrorHandler

        If llCodPessoa < 1 Then Exit Sub
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Counts the person nodes created in this load.
        llContPessoas = 0

        lsCodPlano = "Plano para " & lblNome.Caption
        With TVPlanos
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = 1
            .ImageList = MDITrein.ImageList1

            ' The tree was cleared just above, so the "Root" key is free to be added again on
            ' every reload.
            NodoPlano = .Nodes.Add(, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", lsCodPlano, 0, 0)
            NodoPlano.Image = 10
            NodoPlano.Expanded = True
        End With

        With oPlnCapDet
            .CodEmpresaAtual = lsCodEmpresa
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .VERSAO = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao
            .CodPessoa = llCodPessoa
            .OrdemSet = 0
            .TotalSet = True

            ' After MontaSet the properties of oPlnCapDet describe the current row, and Retorno 0
            ' means a row is available; the loop below advances with LeProximo(0).
            .MontaSet(4, "")

            ' Retorno 1 means the person has no plan rows. For a plan whose status is not 1, the
            ' form switches to inclusion mode on tab 0, prefills the plan lotação with the
            ' person's current lotação and disables alteration. Otherwise message 544 is shown.
            ' Both paths jump to VB_Saida and skip the mode captions and the totals.
            If .Retorno = 1 Then
                If T_TRN.T_pcpStatus <> 1 Then
                    SSTab1.Tab = 0
                    lblMODO.Caption = "MODO INCLUSÃO"
                    liModoOper = 1
                    sSetModOper(1)
                    txCodHabil.SetFocus()
                    If CR77Lib.oModObj.CR_fGetLotacaoPessoa(llCodPessoa, CR77Lib.P_EmpLotac, lsCodLotacao, lsNomeLotacao) = True Then
                        lsCodLotPlano = lsCodLotacao
                        Me.lblLotPlano.Caption = lsNomeLotacao
                    End If
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERACAO, CRToolBar80.crEnumTBBotaoStatus.TB_STAT_INATIVO)
                Else
                    liRetorno = CR77Lib.oErr.CR_Msg(544, 16, "Busca Matrícula")
                End If
                GoTo VB_Saida
            End If

            ' With -1 as the sentinel, the first row always creates a person node. After that a
            ' person node is added only when CodPessoa changes, so rows of one person must arrive
            ' consecutively.
            llLastPessoa = -1

            Do While .Retorno = 0
                If .CodPessoa <> llLastPessoa Then
                    liImage = 14
                    lsObsPessoa = ""

                    ' The plan's initial lotação is compared below with the person's current
                    ' lotação to detect a transfer.
                    lsCodLotPlano = .CodLotInicial
                    Me.lblLotPlano.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, lsCodLotPlano)

                    liRetorno = CR77Lib.oModObj.CR_fGetLotacaoPessoa(llCodPessoa, CR77Lib.P_EmpLotac, lsCodLotacao, lsNomeLotacao)

                    ' Situation "03" shows Demitido with image 22. Any other code except "01"
                    ' shows its description with image 15. A "01" person whose current lotação
                    ' differs from the plan's is marked Transferido with image 15. Otherwise the
                    ' observation stays blank with image 14.
                    lsSitPessoa = CR77Lib.oModObj.CR_fGetSitFuncPessoa(llCodPessoa)
                    'Identificar Situação do Funcionário
                    If lsSitPessoa = "03" Then
                        lsObsPessoa = " (Demitido)"
                        liImage = 22
                    ElseIf lsSitPessoa <> "01" Then
                        lsObsPessoa = " (" & CR77Lib.oModObj.CR_fGetDescrCarac("SITUACAO", lsSitPessoa) & ")"
                        liImage = 15
                    Else
                        If lsCodLotacao <> lsCodLotPlano Then
                            lsObsPessoa = " (Transferido)"
                            liImage = 15
                        End If
                    End If

                    ' Text is matricula, " - ", name and the observation, e.g. matricula 1234 with
                    ' situation "03" gives "1234 - <nome> (Demitido)".
                    NodoPlano = TVPlanos.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "PES" & .CodPessoa, CStr(.Matricula) & " - " & .NomePessoa & lsObsPessoa, 0, 0)
                    NodoPlano.Tag = .CodPessoa
                    NodoPlano.Expanded = True
                    NodoPlano.Image = liImage
                    llLastPessoa = .CodPessoa

                    llContPessoas = llContPessoas + 1
                End If

                ' Prioridade 0 maps to Alta and 1 to Media; any other value, including negatives,
                ' maps to Baixa.
                Select Case .Prioridade
                    Case 0
                        lsPrioridade = " (Alta)"
                    Case 1
                        lsPrioridade = " (Media)"
                    Case Else
                        lsPrioridade = " (Baixa)"
                End Select

                NodoPlano = TVPlanos.Nodes.Add("PES" & CStr(.CodPessoa), MSComctlLib.TreeRelationshipConstants.tvwChild, "HAB" & CStr(.CodPessoa) & .CodHabilConhecimento, .CodHabilConhecimento & " - " & .DenomHabil & lsPrioridade, 0, 0)
                ' The tag packs skill code and priority as code@priority, e.g. "H01@1" for a Media
                ' skill.
                NodoPlano.Tag = .CodHabilConhecimento & "@" & CShort(.Prioridade)

                ' With tracking checked, the skill icon is 18 when at least one realized event
                ' exists and 17 when none does, and each event becomes a child of the skill node.
                ' Without tracking the icon is always 17.
                If chkPlanoAcomp.Value = VBRUN.CheckBoxConstants.vbChecked Then
                    With oHstTrn
                        .CodPlanoEmpresa = CR77Lib.P_EmpCurso
                        .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
                        .VersaoPlano = T_TRN.T_pcpVersao
                        .RevisaoPlano = T_TRN.T_pcpRevisao
                        .CodPessoa = oPlnCapDet.CodPessoa
                        .CodHabilConhecim = oPlnCapDet.CodHabilConhecimento

                        .BuscaRealizado(CR77Lib.P_EmpCurso)

                        If .Retorno = 0 Then
                            NodoPlano.Image = 18
                        Else
                            NodoPlano.Image = 17
                        End If

                        Do While .Retorno = 0
                            ' The "|" keeps keys distinct when course and event codes are
                            ' concatenated, e.g. course "12" with event "3" gives "12|3", while
                            ' course "1" with event "23" gives "1|23".
                            NodoPlano = TVPlanos.Nodes.Add("HAB" & oHstTrn.CodPessoa & oHstTrn.CodHabilConhecim, MSComctlLib.TreeRelationshipConstants.tvwChild, "EVE" & oHstTrn.CodPessoa & oHstTrn.CodHabilConhecim & .CodCurso & "|" & .CodEvento,
                                                          .CodCurso & "/" & .CodEvento & "-" & .EventoDenominacao, 0, 0)
                            NodoPlano.Tag = .CodEvento
                            NodoPlano.Image = 8
                            .LeProximo(1)
                        Loop
                    End With
                Else
                    NodoPlano.Image = 17
                End If

                ' Advances the outer plan set; the inner event loop advances oHstTrn separately
                ' with LeProximo(1).
                .LeProximo(0)
            Loop
        End With

        ' A plan with status 1 is read-only; any other status allows maintenance and enables skill
        ' inclusion. liModoOper returns to 0 in both cases.
        If T_TRN.T_pcpStatus <> 1 Then
            cmdIncluiHabil.Enabled = True
            lblMODO.Caption = "MODO MANUTENÇÃO"
        Else
            lblMODO.Caption = "MODO CONSULTA"
        End If
        liModoOper = 0

        ' Nodes is one-based, so item 2 is the first node after the root, i.e. the first person.
        If TVPlanos.Nodes.Count > 1 Then
            TVPlanos.SelectedItem = TVPlanos.Nodes.Item(2)
        End If

        TVPlanos.SetFocus()

        ' Totals are computed only when at least one row replaced the -1 sentinel with a person
        ' code.
        If llLastPessoa > 0 Then
            sCalculaTotais()
        End If

VB_Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

VB_ErrorHandler:

        ' A handler result of 5 resumes at the statement after the failing one; any other result
        ' leaves through VB_Saida so the cursor is restored.
        liRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If liRetorno = 5 Then
            Resume Next
        End If

        Resume VB_Saida
    End Sub

    ''' <summary>
    ''' Returns an untyped count for the whole plan. With Opc 1 the filter is the cargo text;
    ''' otherwise the lotação text is passed, and after optSelecao_Click that text is empty unless
    ''' lotação is selected. Total False gives the skill count and True the collaborator count. On
    ''' error the result is never assigned.
    ''' </summary>
    Private Function fCalcNroHabilidades(ByVal Total As Boolean)
        On Error GoTo VB_ErrorHandler

        With oPlnCapDet
            .CodEmpresaAtual = lsCodEmpresa
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .VERSAO = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao

            fCalcNroHabilidades = .CalcNroHabil(Me.Opc, If(Me.Opc = 1, txSelCodCargo.Text, txCodLotacao.Text), Total)
        End With

VB_Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

VB_ErrorHandler:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cálculo Nro. Habilidades")
        Resume VB_Saida
    End Function

    ''' <summary>
    ''' Computes the summary tab for the plan, not for the person loaded in the tree, using the same
    ''' Opc filter as fCalcNroHabilidades.
    ''' </summary>
    Private Sub sCalculaTotais()
        Dim lfOrcada As Double, llRealizado As Double, lfPercentual As Single, llQRealizada As Integer
        Dim llTotColab As Integer
        Dim lfValorPendente As Double
        Dim lfFreqPendente As Double

        On Error GoTo VB_ErrorHandler

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Inicializando variáveis
        lblColabTreinados.Caption = ""
        ' Blanking first means that any calculation returning False leaves empty labels instead of
        ' values from a previous run.
        lblQHEstimada.Caption = ""
        lblQHRealizada.Caption = ""
        lblAtivRealizada.Caption = ""
        lblPercRealiz.Caption = ""
        lblOrcado.Caption = ""
        lblInvest.Caption = ""
        lblSaldo.Caption = ""

        ' Calculo para o número de habilidades
        lblNroHabilidades.Caption = fCalcNroHabilidades(False)
        lblNroColab.Caption = fCalcNroHabilidades(True)

        ' The collaborator count is read back from the caption and later used as the percentage
        ' denominator.
        llTotColab = lblNroColab.Caption

        With oPlnCapDet
            .CodEmpresaAtual = lsCodEmpresa
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .VERSAO = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao

            ' When the estimated values cannot be computed, only the two counts above stay filled.
            If .CalcValoresEstimados(Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text)) = True Then
                lfValorPendente = .ValorPendente
                lfFreqPendente = .FreqPendente
                Me.lblQHEstimada.Caption = .CargaHorariaEstimada

                ' Without tracking there is no realized value, so the investment is 0 and the
                ' balance equals the budget, which is the pending estimated value.
                If chkPlanoAcomp.Value = VBRUN.CheckBoxConstants.vbUnchecked Then ' Checando se o Box de Aco. Plano(chkPlanoAcomp) esta desabilidado, se sim realiza os seguintes calculos.
                    Me.lblAtivRealizada.Caption = ""
                    Me.lblInvest.Caption = VBLibrary.VB6Methods.Format6(0, "#,##0.00", 0, 0)
                    Me.lblPercRealiz.Caption = ""
                    lfOrcada = lfValorPendente

                    Me.lblOrcado.Caption = VBLibrary.VB6Methods.Format6(lfOrcada, "#,##0.00", 0, 0)

                    ' Only the unfiltered selection stores the budget in OrcamTotal; a cargo or
                    ' lotação filter stores 0. Whatever OrcamTotal holds at unload becomes the
                    ' plan budget.
                    If optSelecao(0).Value = True Then
                        OrcamTotal = lfOrcada
                    Else
                        OrcamTotal = 0
                    End If

                    Me.lblSaldo.Caption = VBLibrary.VB6Methods.Format6(lfOrcada, "#,##0.00;(#,##0.00)", 0, 0)

                Else
                    ' The tracking branch uses a fresh history object on the login connection.
                    ' Each step is nested, so a False result stops all later labels from being
                    ' filled.
                    With New o76HistTreinamem
                        .BDConexao = CR77LibLogin.HSIS.BDConexao
                        .BDClasse = CR77LibLogin.HSIS.BDClasse
                        .CodEmpresaAtual = lsCodEmpresa
                        .CodPlanoEmpresa = CR77Lib.P_EmpCurso
                        .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
                        .VersaoPlano = T_TRN.T_pcpVersao
                        .RevisaoPlano = T_TRN.T_pcpRevisao
                        If .CalcValoresAcomp(Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text)) = True Then
                            llRealizado = .ValorRealizado
                            Me.lblInvest.Caption = VBLibrary.VB6Methods.Format6(llRealizado, "#,##0.00", 0, 0)

                            ' The same call is made twice: with False its FreqRealizado is the
                            ' realized-activity count, and with True it is the number of trained
                            ' collaborators.
                            If .CalcAtividadesRealizadas(Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text), False) = True Then
                                Me.lblAtivRealizada.Caption = .FreqRealizado
                                If .CalcAtividadesRealizadas(Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text), True) = True Then
                                    llQRealizada = .FreqRealizado
                                    Me.lblColabTreinados.Caption = llQRealizada
                                    Me.lblQHRealizada.Caption = .CalcQHRealizada(CR77Lib.P_EmpCurso, Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text))

                                    If llQRealizada > 0 Then
                                        ' Percentage of collaborators trained, e.g. 15 trained out
                                        ' of 60 gives 25.00%. It is skipped when nobody is
                                        ' trained.
                                        lfPercentual = ((llQRealizada * 100) / llTotColab)
                                        Me.lblPercRealiz.Caption = VBLibrary.VB6Methods.Format6(lfPercentual, "#,##0.00", 0, 0) & "%"
                                    Else
                                        Me.lblPercRealiz.Caption = ""
                                    End If

                                    ' With no filter the budget is the plan's stored budget; with
                                    ' a filter it is the pending estimated value for that cargo or
                                    ' lotação.
                                    If optSelecao(0).Value = True Then
                                        lfOrcada = T_TRN.T_pcpOrcamento
                                    Else
                                        lfOrcada = lfValorPendente
                                    End If

                                    Me.lblOrcado.Caption = VBLibrary.VB6Methods.Format6(lfOrcada, "#,##0.00", 0, 0)
                                    ' The second format section wraps negatives in parentheses,
                                    ' e.g. a budget of 1000 with 1250 realized shows (250.00).
                                    Me.lblSaldo.Caption = VBLibrary.VB6Methods.Format6(lfOrcada - llRealizado, "#,##0.00;(#,##0.00)", 0, 0)
                                End If
                            End If
                        End If
                    End With
                End If
            End If
        End With

VB_Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

VB_ErrorHandler:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cálculo de Valores")
        Resume VB_Saida
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        ' Copies the last computed OrcamTotal back into the plan's budget when the form closes.
        T_TRN.T_pcpOrcamento = OrcamTotal
    End Sub

    Private Sub List1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles List1.KeyDown
        ' Key code 46 is Delete; the selected skill is dropped from the generation list only when
        ' an item is selected.
        If KeyCode = 46 And List1.ListIndex >= 0 Then
            List1.RemoveItem(List1.ListIndex)
        End If
    End Sub

    ''' <summary>
    ''' List2 items are "matricula-name" with the person code in ItemData. Text before the first
    ''' hyphen goes to txMatric and text after it to lblNome, e.g. "123-&lt;nome&gt;" splits into
    ''' "123" and "&lt;nome&gt;".
    ''' </summary>
    Private Sub List2_DblClick() Handles List2.DblClick
        If List2.ListCount = 0 Then Exit Sub

        SSTab3.Tab = 0

        Me.llCodPessoa = List2.ItemData(List2.ListIndex)
        Me.lblNome.Caption = Mid(List2.Text, InStr(List2.Text, "-") + 1)

        txMatric.Text = Strings.Left(List2.Text, InStr(List2.Text, "-") - 1)

        sCarregaPlanos()
    End Sub

    Private Sub List3_Click() Handles List3.Click
        ' Publishes the selected person code in the shared CR77Lib field and then enables
        ' cmdDados.
        CR77Lib.FLASH_lCodPessoa = List3.ItemData(List3.ListIndex)
        cmdDados.Enabled = True
    End Sub

    ''' <summary>
    ''' Every field is reset first, then option 0, 1 or 2 sets liModoLimpa to the same number; -1
    ''' remains when no option is set. Option 1 enables cargo input and picklist 11, option 2
    ''' enables lotação input and picklist 10, matching cases 11 and 10 of PL1_Change.
    ''' </summary>
    Private Sub optLimpeza_Click(ByRef Index As Short)
        On Error Resume Next

        cmdPList(10).Enabled = False
        cmdPList(11).Enabled = False

        liModoLimpa = -1

        txHCInicial.Text = ""
        txHCFinal.Text = ""
        lblHCInicial.Caption = ""
        lblHCFinal.Caption = ""

        txCdCargoLimp.Text = ""
        txCdCargoLimp.Enabled = False
        txCdLotacLimp.Text = ""
        txCdLotacLimp.Enabled = False

        lblCargoLimp.Caption = ""
        lblLotLimp.Caption = ""

        If optLimpeza(0).Value Then
            liModoLimpa = 0
        ElseIf optLimpeza(1).Value Then
            liModoLimpa = 1
            cmdPList(11).Enabled = True
            txCdCargoLimp.Enabled = True
        ElseIf optLimpeza(2).Value Then
            liModoLimpa = 2
            cmdPList(10).Enabled = True
            txCdLotacLimp.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets Opc, which filters every total: 1 with cargo input and picklist 3, 2 with lotação input
    ''' and picklist 4, 0 for no filter. Both filter fields are emptied on every change.
    ''' </summary>
    Private Sub optSelecao_Click(ByRef Index As Short)
        On Error Resume Next

        cmdPList(3).Enabled = False
        cmdPList(4).Enabled = False

        txSelCodCargo.Text = ""
        txSelCodCargo.Enabled = False
        txCodLotacao.Text = ""
        txCodLotacao.Enabled = False

        lblSelCargo.Caption = ""
        lblLotacao.Caption = ""

        If optSelecao(1).Value Then
            Opc = 1
            cmdPList(3).Enabled = True
            txSelCodCargo.Enabled = True

        ElseIf optSelecao(2).Value Then
            cmdPList(4).Enabled = True
            txCodLotacao.Enabled = True
            Opc = 2
        Else
            Opc = 0
        End If
    End Sub

    Private Sub optVerif_Click(ByRef Index As Short)

        On Error Resume Next

        ' Restores the default options first, so only option 2 needs its own settings below.
        cmdResturaVerif_Click() ' Limpando opções e Retornando opção Contratados Ativos
        cmdResturaVerif.Enabled = True  'Habilitando botões Visualizar, Próximo Bloco, Imprimir , que foram desabilitados devido a opção Demitidos
        cmdProxBlocoVerif.Enabled = True
        cmdImpVerif.Enabled = True
        txTamBlocoVerif.Enabled = True  'Habilitando opção Tamanho do Bloco
        txeDataVerif.Top = 1020
        cmdDemitidos.Visible = False

        ' Option 2 disables block viewing, the next block and printing, moves the date field down
        ' and shows cmdDemitidos instead.
        If optVerif(2).Value Then
            txeDataVerif.Top = 1320
            cmdResturaVerif.Enabled = False
            cmdProxBlocoVerif.Enabled = False
            cmdImpVerif.Enabled = False
            txTamBlocoVerif.Enabled = False
            cmdDemitidos.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Indice matches the picklist button that was used. With Status True, Retorno1 and Retorno2
    ''' carry code and description. With Status False only some indexes clear their pair, but
    ''' picklist 5 is always disabled.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then
            Select Case Indice
                Case 0 'Funcao
                    txCodCargo.Text = CStr(PL1.Retorno1) : lblCargo.Caption = CStr(PL1.Retorno2)
                    cmdPList(5).Enabled = True
                    If chkHabilCargo.Value = VBRUN.CheckBoxConstants.vbChecked Then
                        fBuscaHabilCargo()
                    End If

                Case 1 'Chapa
                    txMatric.Text = CStr(PL1.Retorno1) : lblNome.Caption = CStr(PL1.Retorno2)

                    ' Resolves the typed matricula to a person code. The filial argument is 0 when
                    ' P_InsNumMatr is 1, and lfDemitido selects 1 instead of 3. A result of -1
                    ' shows message 45 and skips the reload.
                    Me.llCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(lsCodEmpresa, CShort(If(CR77Lib.P_InsNumMatr = 1, 0, liNroFilial)), lsCodAgrupMatr, 0, txMatric.Text, If(lfDemitido = True, 1, 3), 2)
                    If llCodPessoa = -1 Then
                        Call CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
                        Exit Select
                    End If

                    sCarregaPlanos()

                Case 2 'Habilidade
                    txCodHabil.Text = CStr(PL1.Retorno1) : lblHabil.Caption = CStr(PL1.Retorno2)
                    CRTBAR1.CR_SetBarra("000110")
                    cbPrioridade.ListIndex = 0

                Case 3 'Funcao Filtro
                    txSelCodCargo.Text = CStr(PL1.Retorno1) : lblSelCargo.Caption = CStr(PL1.Retorno2)

                Case 4 'Lotacao Filtro
                    txCodLotacao.Text = CStr(PL1.Retorno1) : lblLotacao.Caption = CStr(PL1.Retorno2)

                Case 5 'Lotação Cargo de Habilidades
                    ' Retorno3 carries the group factor that sInsereHabil shows in parentheses.
                    sInsereHabil(PL1.Retorno1, PL1.Retorno2, PL1.Retorno3)

                Case 6 'lotação inicial
                    txLotacI.Text = CStr(PL1.Retorno1) : lblLotacInicial.Caption = CStr(PL1.Retorno2)
                    cmdPList(5).Enabled = True

                Case 7 'lotação Final
                    txLotacF.Text = CStr(PL1.Retorno1) : lblLotacFinal.Caption = CStr(PL1.Retorno2)

                Case 8 'hc Inicial
                    txHCInicial.Text = CStr(PL1.Retorno1) : lblHCInicial.Caption = CStr(PL1.Retorno2)

                Case 9 'hc Final
                    txHCFinal.Text = CStr(PL1.Retorno1) : lblHCFinal.Caption = CStr(PL1.Retorno2)

                Case 10
                    txCdLotacLimp.Text = CStr(PL1.Retorno1) : lblLotLimp.Caption = CStr(PL1.Retorno2)

                Case 11
                    txCdCargoLimp.Text = CStr(PL1.Retorno1) : lblCargoLimp.Caption = CStr(PL1.Retorno2)

                Case 12 'Evento
                    txCodEvento.Text = CStr(PL1.Retorno1)
                    cmdRegistra.Enabled = True

                Case 13 'Curso
                    txCodCurso.Text = CStr(PL1.Retorno1)
                    cmdPList(12).Enabled = True

                Case 14 ' Curso Cargo
                    txCodCursoCargo.Text = CStr(PL1.Retorno1) : lblCursoCargo.Caption = CStr(PL1.Retorno2)
                    cmdPList(5).Enabled = True

                Case Else
            End Select
        Else
            Select Case Indice
                Case 0
                    txCodCargo.Text = "" : lblCargo.Caption = ""
                Case 6
                    txLotacI.Text = "" : lblLotacInicial.Caption = ""
                Case 7
                    txLotacF.Text = "" : lblLotacFinal.Caption = ""
                Case 8
                    txHCInicial.Text = "" : lblHCInicial.Caption = ""
                Case 9
                    txHCFinal.Text = "" : lblHCFinal.Caption = ""
                Case 10
                    txCdLotacLimp.Text = "" : lblLotLimp.Caption = ""
                Case 11
                    txCdCargoLimp.Text = "" : lblCargoLimp.Caption = ""
                Case 14 ' Curso Cargo
                    txCodCursoCargo.Text = "" : lblCursoCargo.Caption = ""
            End Select

            cmdPList(5).Enabled = False
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Adds a skill as "code - denomination  - (group)", with "Local" used for a blank group, and
    ''' selects it. Duplicates are found by comparing the trimmed text before each item's first
    ''' hyphen with pCodHab, e.g. "H01 - Solda  - (Local)" matches "H01"; a duplicate is ignored.
    ''' </summary>
    Private Sub sInsereHabil(ByVal pCodHab As String, ByVal pDenom As String, ByVal pCodGrupoFator As String)
        Dim liCont As Short
        Dim lsGrupoFator As String
        Dim lbAchei As Boolean

        lsGrupoFator = ""

        If Trim(pCodGrupoFator) = "" Then
            lsGrupoFator = "Local"
        Else
            lsGrupoFator = pCodGrupoFator
        End If

        If List1.ListCount = 0 Then
            List1.AddItem(pCodHab & " - " & pDenom & "  - " & "(" & lsGrupoFator & ")", -1)
            List1.Selected(List1.NewIndex) = True
            Exit Sub
        Else
            lbAchei = False

            For liCont = 0 To List1.ListCount - 1
                If Trim(Strings.Left(List1.List(liCont), InStr(List1.List(liCont), "-") - 1)) = pCodHab Then
                    lbAchei = True
                    Exit For
                End If
            Next

            If lbAchei = False Then
                List1.AddItem(pCodHab & " - " & pDenom & "  - " & "(" & lsGrupoFator & ")", -1)
                List1.Selected(List1.NewIndex) = True
            End If
        End If
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim liResp As Short

        ' Picklist failures use the shared handler, and the cursor is reset in case the picklist
        ' left the hourglass showing.
        liResp = CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Opening tab 2 resets skill generation: first sub-tab, skills by cargo checked, cargo
        ' cleared and List1 emptied.
        If SSTab1.Tab = 2 Then
            SSTab2.Tab = 0
            chkHabilCargo.Value = VBRUN.CheckBoxConstants.vbChecked
            cmdPList(5).Enabled = False

            txCodCargo.Text = ""
            lblCargo.Caption = ""
            List1.Clear()
        End If

        ' The summary tab is recomputed every time it is opened, so it reflects the current Opc
        ' filter.
        If SSTab1.Tab = 3 Then
            sCalculaTotais()
        End If

        If SSTab1.Tab = 4 Then
            optLimpeza(2).Value = True
        End If
    End Sub

    Private Sub SSTab2_Click(ByRef PreviousTab As Short) Handles SSTab2.Click
        ' Sub-tabs 0, 1 and 3 set liModoGera to the same number, and any other tab sets 2. Tabs 0
        ' and 2 enable picklist 5; tab 1 clears the lotação range.
        If SSTab2.Tab = 0 Then
            liModoGera = 0

            cmdPList(5).Enabled = True
        ElseIf SSTab2.Tab = 1 Then
            txLotacI.Text = ""
            txLotacF.Text = ""

            lblLotacInicial.Caption = ""
            lblLotacFinal.Caption = ""

            liModoGera = 1

        ElseIf SSTab2.Tab = 3 Then
            liModoGera = 3
        Else
            liModoGera = 2

            cmdPList(5).Enabled = True
        End If
    End Sub

End Class
